Imports MySql.Data.MySqlClient

Public Class ClsBusiness
    ''' <summary>
    ''' Shared instance, so callers reach SELECT_TABLE through ClsBusiness.Lc_Business without
    ''' creating one.
    ''' </summary>
    Public Shared Lc_Business As New ClsBusiness

    ''' <summary>Runs "SELECT fields FROM tables condition" on the current settings.</summary>
    Public Function SELECT_TABLE(ByVal fields As String, ByVal tables As String, ByVal condition As String) As DataSet
        Dim ds As New DataSet
        ' The condition is appended after a space exactly as given, so it carries its own WHERE or
        ' ORDER BY; Fill opens and closes the connection itself.
        Using Adapter As New MySqlDataAdapter("SELECT " & fields & " FROM " & tables & " " & condition, ClsDataAccess.ConnectionString())
            Adapter.Fill(ds)
        End Using
        Return ds
    End Function
End Class
