Imports MySql.Data.MySqlClient

''' <summary>
''' The database settings that frmAdminUpdate reads from dc.ini, shared by the whole program.
''' </summary>
Public Class ClsDataAccess
    Public Shared G_DBIPServer As String = ""
    Public Shared G_DBPortServer As String = ""
    Public Shared G_DBUserName As String = ""
    Public Shared G_DBPassword As String = ""
    Public Shared G_DBName As String = ""
    Public Shared Lc_DataAcc As New ClsDataAccess

    ''' <summary>The connection string for the current settings, used by every connection the program opens.</summary>
    Public Shared Function ConnectionString() As String
        Return "Data Source=" & G_DBIPServer & ";port=" & G_DBPortServer & ";Database=" & G_DBName & ";user id=" & G_DBUserName & ";password=" & G_DBPassword & ""
    End Function

    ''' <summary>True when a connection with the current settings opens.</summary>
    Public Function getDB_Conn() As Boolean
        Try
            Using Conn As New MySqlConnection(ConnectionString())
                Conn.Open()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
