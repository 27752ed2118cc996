Imports DevExpress.XtraEditors
Imports System.IO

''' <summary>
''' Sets the database that the program uses: the values are checked with a connection, then
''' written to dc.ini beside the program, each through Encode, as frmAdminUpdate's Load reads them.
''' </summary>
Public Class frmConnectDB
    Private Sub frmConnectDB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtHost.Text = ClsDataAccess.G_DBIPServer
        txtPort.Text = ClsDataAccess.G_DBPortServer
        txtUser.Text = ClsDataAccess.G_DBUserName
        txtPassword.Text = ClsDataAccess.G_DBPassword
        txtDbName.Text = ClsDataAccess.G_DBName
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ClsDataAccess.G_DBIPServer = txtHost.Text
        ClsDataAccess.G_DBPortServer = txtPort.Text
        ClsDataAccess.G_DBUserName = txtUser.Text
        ClsDataAccess.G_DBPassword = txtPassword.Text
        ClsDataAccess.G_DBName = txtDbName.Text
        If ClsDataAccess.Lc_DataAcc.getDB_Conn = False Then
            XtraMessageBox.Show("ไม่สามารถทำการเชื่อมต่อ database ได้", vProgram, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        File.WriteAllText(Application.StartupPath & "\dc.ini", "[Database]" & vbCrLf &
                          "Host=" & Encode(txtHost.Text) & vbCrLf &
                          "Port=" & Encode(txtPort.Text) & vbCrLf &
                          "User=" & Encode(txtUser.Text) & vbCrLf &
                          "Pwd=" & Encode(txtPassword.Text) & vbCrLf &
                          "DbName=" & Encode(txtDbName.Text) & vbCrLf)
        Close()
    End Sub
End Class
