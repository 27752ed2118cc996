Imports MySql.Data.MySqlClient
Imports System.IO

''' <summary>
''' Loads a TMT concept file (tab-separated, a header line, then TMTID and FSN first on each line)
''' into l_tmt of the database that ClsDataAccess names; frmAdminUpdate points it at "his43".
''' </summary>
Public Class frmImportTMT
    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "TMT files (*.txt)|*.txt|All files (*.*)|*.*"
        ' RestoreDirectory puts the process's current directory back after the dialog closes.
        openFileDialog1.RestoreDirectory = True
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            txtFilename.Text = openFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' All lines go through one transaction on one connection. If reading or any insert throws
    ''' before Commit, the uncommitted transaction is rolled back when it is disposed, so nothing
    ''' from that file is kept and no count is shown.
    ''' </summary>
    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        If txtFilename.Text = "" Then
            MessageBox.Show("ระบุ Path ไฟล์ TMT ก่อน!!!", vProgram, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim Count As Integer = 0
        Using Conn As New MySqlConnection(ClsDataAccess.ConnectionString())
            Conn.Open()
            ' REPLACE overwrites the FSN of a TMTID already in l_tmt, so importing a newer file
            ' updates concepts instead of failing on the key.
            Using Trans As MySqlTransaction = Conn.BeginTransaction(),
                  Cmd As New MySqlCommand("REPLACE INTO l_tmt(TMTID,FSN) VALUES(@TMTID,@FSN)", Conn, Trans)
                ' The two parameters are created once; only their values change for each line.
                Cmd.Parameters.Add("@TMTID", MySqlDbType.VarChar)
                Cmd.Parameters.Add("@FSN", MySqlDbType.Text)
                ' ReadLines streams the file line by line; Skip(1) drops the header.
                For Each Line As String In File.ReadLines(txtFilename.Text).Skip(1)
                    Dim Fields() As String = Line.Split(ControlChars.Tab)
                    ' Blank lines and lines without a tab are skipped and not counted; columns
                    ' after FSN are ignored.
                    If Fields.Length < 2 Then Continue For
                    Cmd.Parameters("@TMTID").Value = Fields(0).Trim
                    Cmd.Parameters("@FSN").Value = Fields(1).Trim
                    Cmd.ExecuteNonQuery()
                    Count += 1
                Next
                Trans.Commit()
            End Using
        End Using
        ' Count is the number of lines written: a header plus two data lines gives "2", and
        ' "#,##0" groups thousands, as in "12,345".
        MessageBox.Show("นำเข้าข้อมูล TMT " & Count.ToString("#,##0") & " รายการ", vProgram, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
