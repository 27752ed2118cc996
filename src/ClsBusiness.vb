Imports MySql.Data.MySqlClient

Public Class ClsBusiness
    Public Shared Lc_Business As New ClsBusiness

    ''' <summary>Runs "SELECT fields FROM tables condition" on the current settings.</summary>
    Public Function SELECT_TABLE(ByVal fields As String, ByVal tables As String, ByVal condition As String) As DataSet
        Dim ds As New DataSet
        Using Adapter As New MySqlDataAdapter("SELECT " & fields & " FROM " & tables & " " & condition, ClsDataAccess.ConnectionString())
            Adapter.Fill(ds)
        End Using
        Return ds
    End Function

    ''' <summary>The server's current time as yyyyMMddHHmmss with the Buddhist-era year.</summary>
    Public Function MySQL_Sysdate() As String
        Dim ds As DataSet = SELECT_TABLE("DATE_FORMAT(NOW(), '%Y%m%d%H%i%s') AS SYSDATE", "DUAL", "")
        Dim Sysdate As String = ds.Tables(0).Rows(0)("SYSDATE").ToString
        Return CStr(CInt(Sysdate.Substring(0, 4)) + 543) & Sysdate.Substring(4)
    End Function
End Class
