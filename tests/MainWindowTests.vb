''' <summary>
''' Drives the admin main window against the seeded rows. With a dc.ini it connects and lists the
''' three units that have an m_mypcu2020 row (00004 has none), highest code first. With dc.ini
''' deleted it reports that it cannot connect and opens frmConnectDB.
''' </summary>
Public Class MainWindowTests
    Inherits ProgramTest

    <Fact>
    Public Sub Start_ReadsDcIni_ShowsConnected_AndListsUnits()
        Dim Main As frmAdminUpdate = StartMain()

        Assert.Equal("MyPCU 2020 Update for Admin", Main.Text)
        Assert.True(Main.ToolStripStatusLabel2.Visible)
        Assert.False(Main.ToolStripStatusLabel1.Visible)
        Assert.Equal("จำนวน 3 รายการ", Main.Label4.Text)
        Dim List = Rows(Main.BetterListView1)
        Assert.Equal({"00003", "00002", "00001"}, List.Select(Function(r) r(1)))
        ' Row 3 is unit 00001, and its dates 20240315 and 20250314 are shown with Buddhist years:
        ' 2024 + 543 = 2567.
        Assert.Equal({"3", "00001", "รพ.สต.หนึ่ง", "เชียงใหม่", "เมืองเชียงใหม่", "S", "15 Mar 2567", "ชำระเงินแล้ว", "14 Mar 2568", "650101", "20240315093000"}, List(2))
        Assert.Equal("ยังไม่ชำระเงิน", List(0)(7))
    End Sub

    <Fact>
    Public Sub Start_WithoutDcIni_SaysItCannotConnect_ThenOpensDatabaseSettings()
        File.Delete(DcIni)
        Dim Messages = WhenMessage()
        Dim Settings As frmConnectDB = Nothing
        WhenOpen(Of frmConnectDB)(Sub(f) Settings = f)

        Dim Main As New frmAdminUpdate
        Main.Show()

        Assert.Equal({"ไม่สามารถทำการเชื่อมต่อ database ได้"}, Messages)
        Assert.NotNull(Settings)
        Assert.Equal(0, CType(Main.BetterListView1, ListView).Columns.Count)
    End Sub
End Class
