Imports MySql.Data.MySqlClient

Public Class ClsBusinessEntity
    Public Shared Lc_BusinessEntity As New ClsBusinessEntity

    Private Sub Execute(ByVal Sql As String)
        Using Conn As New MySqlConnection(ClsDataAccess.ConnectionString())
            Conn.Open()
            Using Cmd As New MySqlCommand(Sql, Conn)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Runs INSERT INTO table(columns) VALUES(values).</summary>
    Public Sub Insertm_table(ByVal table As String, ByVal values As String)
        Execute("INSERT INTO " & table & " VALUES(" & values & ")")
    End Sub

    Public Sub Updatem_table(ByVal table As String, ByVal setValues As String, ByVal condition As String)
        Execute("UPDATE " & table & " SET " & setValues & " WHERE " & condition)
    End Sub

    ''' <summary>
    ''' Raises the server's max_allowed_packet to its largest value and empties the connection
    ''' pool, so that the next connection (cmdSave's) starts with the new limit and can send a
    ''' whole update file in one packet.
    ''' </summary>
    Public Sub SetGlobal()
        Execute("SET GLOBAL max_allowed_packet = 1073741824")
        MySqlConnection.ClearAllPools()
    End Sub
End Class
