''' <summary>
''' Tests choosing and storing an update package from the main window. The file name must be MyPCU
''' followed by the version and .zip, and saving puts the version and the file's bytes into
''' l_version row 1.
''' </summary>
Public Class UploadTests
    Inherits ProgramTest

    Private Shared Function ZipFile(ByVal name As String) As String
        Dim FilePath As String = Path.Combine(Path.GetTempPath(), name)
        ' 70000 bytes in a pattern that repeats every 251 bytes, so a cut or shifted copy would
        ' not compare equal.
        File.WriteAllBytes(FilePath, Enumerable.Range(0, 70000).Select(Function(i) CByte(i Mod 251)).ToArray())
        Return FilePath
    End Function

    <Fact>
    Public Sub Browse_TakesTheVersionFromARightName_AndRefusesAWrongOne()
        Dim Main As frmAdminUpdate = StartMain()
        ' The file dialog blocks inside PerformClick, so its answer is set up before the click.
        WhenFileDialog(ZipFile("MyPCU123456.zip"))
        Main.cmdBrowse.PerformClick()
        Assert.Equal("123456", Main.txtVersion.Text)
        Assert.Equal("MyPCU123456.zip", Main.txtFilename.Text)
        Assert.True(Main.cmdSave.Enabled)

        WhenFileDialog(ZipFile("abc.zip"))
        Dim Messages = WhenMessage()
        Main.cmdBrowse.PerformClick()
        Assert.Equal({"กำหนดไฟล์ไม่ถูกต้อง!!!"}, Messages)
        Assert.Equal("", Main.txtVersion.Text)
        Assert.Equal("", Main.txtFilename.Text)
        Assert.False(Main.cmdSave.Enabled)

        WhenFileDialog(ZipFile("MyPCU123456.zip"))
        Main.cmdBrowse.PerformClick()
        ' A refused name disables Save again, even after an accepted one.
        WhenFileDialog(ZipFile("MyPCU_wrong_name.zip"))
        Main.cmdBrowse.PerformClick()
        Assert.False(Main.cmdSave.Enabled)
    End Sub

    <Fact>
    Public Sub Save_WritesVersionAndFileBytesIntoRowOne()
        Dim Main As frmAdminUpdate = StartMain()
        Dim FilePath As String = ZipFile("MyPCU654321.zip")
        WhenFileDialog(FilePath)
        Main.cmdBrowse.PerformClick()

        Main.cmdSave.PerformClick()

        Assert.Equal("654321", Scalar("SELECT VERSION FROM l_version WHERE ROWID = '1'"))
        Assert.Equal(File.ReadAllBytes(FilePath), CType(Scalar("SELECT PROGRAM_FILE FROM l_version WHERE ROWID = '1'"), Byte()))
        ' After saving, the server's global max_allowed_packet must be 1 GiB.
        Assert.Equal(1073741824UL, Convert.ToUInt64(Scalar("SELECT @@GLOBAL.max_allowed_packet")))
        Assert.Equal("", Main.txtVersion.Text)
        Assert.Equal("", Main.txtFilename.Text)
    End Sub
End Class
