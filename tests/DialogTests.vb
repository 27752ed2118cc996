''' <summary>
''' Drives frmAdminUpdate and its dialogs end to end against a MySQL database and checks both what
''' the forms show and what lands in the tables. Each test opens the main window with StartMain,
''' sets up the actions for a dialog with WhenOpen and then presses the main-window button for that
''' dialog. Message boxes are captured with WhenMessage, and results are read from the list rows,
''' the labels and direct SELECTs through Scalar. The tests share dc.ini and the shared
''' ClsDataAccess settings, and the seeded data holds three units in mypcu2020 plus a his43
''' database.
''' </summary>
Public Class DialogTests
    Inherits ProgramTest

    <Fact>
    Public Sub DatabaseSettings_SaveChecksTheValues_ThenWritesDcIni()
        Dim Main As frmAdminUpdate = StartMain()
        WhenOpen(Of frmConnectDB)(Sub(f)
                                      ' These are the values frmConnectDB_Load copies from
                                      ' ClsDataAccess, as read from the test's dc.ini.
                                      Assert.Equal("127.0.0.1", f.txtHost.Text)
                                      Assert.Equal("mypcu2020", f.txtDbName.Text)
                                      ' dc.ini is deleted first, so the restart below can only
                                      ' connect if cmdSave writes the file again.
                                      File.Delete(DcIni)
                                      f.cmdSave.PerformClick()
                                      ' Hidden because cmdSave_Click reached Close after
                                      ' getDB_Conn succeeded.
                                      Assert.False(f.Visible)
                                  End Sub)
        Main.Button1.PerformClick()
        Main.Close()

        ' A second main window reads the rewritten dc.ini, and its list still counts the three
        ' seeded units.
        Main = StartMain()
        Assert.True(Main.ToolStripStatusLabel2.Visible)
        Assert.Equal("จำนวน 3 รายการ", Main.Label4.Text)
    End Sub

    <Fact>
    Public Sub DatabaseSettings_WrongPassword_SaysSo_AndLeavesDcIni()
        Dim Main As frmAdminUpdate = StartMain()
        Dim Before As String = File.ReadAllText(DcIni)
        Dim Messages As List(Of String) = Nothing
        WhenOpen(Of frmConnectDB)(Sub(f)
                                      ' With a wrong password getDB_Conn returns False, so
                                      ' cmdSave_Click shows its error and exits before writing
                                      ' dc.ini or closing.
                                      f.txtPassword.Text = "wrong"
                                      Messages = WhenMessage()
                                      f.cmdSave.PerformClick()
                                      Assert.True(f.Visible)
                                  End Sub)
        Main.Button1.PerformClick()

        Assert.Equal({"ไม่สามารถทำการเชื่อมต่อ database ได้"}, Messages)
        ' The file must hold exactly the text it had before the dialog opened.
        Assert.Equal(Before, File.ReadAllText(DcIni))
    End Sub

    <Fact>
    Public Sub AddUnit_ShowsItInTheListAfterTheDialogCloses()
        Dim Main As frmAdminUpdate = StartMain()
        WhenOpen(Of frmAddHosp)(Sub(f)
                                    f.txtHospcode.Text = "00004"
                                    ' The name appears only because txtHospcode_TextChanged looked
                                    ' the code up in l_hospitals.
                                    Assert.Equal("รพ.สต.สี่", f.txtHospname.Text)
                                    f.txtHospsize.Text = "XL"
                                    f.dtpDateStart.Value = New Date(2025, 1, 2)
                                    ' Checked must be set as well, since DateValue saves NULL for
                                    ' an unchecked picker.
                                    f.dtpDateStart.Checked = True
                                    f.chkActivate.Checked = True
                                    f.cmdSave.PerformClick()
                                End Sub)
        Main.Button2.PerformClick()
        ' Waits until the count moves from 3 to 4 before reading the rows.
        PumpUntil(Function() Main.Label4.Text = "จำนวน 4 รายการ")

        Dim Row As String() = Rows(Main.BetterListView1).Single(Function(r) r(1) = "00004")
        ' 2 Jan 2025 is stored as "20250102" and shown with the Buddhist-era year, 2025 + 543 =
        ' 2568. chkPayment was left unchecked, so PAYMENT is "0" and the unpaid text shows.
        Assert.Equal({"รพ.สต.สี่", "กรุงเทพมหานคร", "พระนคร", "XL", "2 Jan 2568", "ยังไม่ชำระเงิน", ""}, Row.Skip(2).Take(7))
        ' D_UPDATE is DATE_FORMAT(NOW(),'%Y%m%d%H%i%s'), which gives 4 + 2 + 2 + 2 + 2 + 2 = 14
        ' characters.
        Assert.Equal(14, Row(10).Length)
        Assert.Equal("1", Scalar("SELECT STATUS_AF FROM m_mypcu2020 WHERE HOSPCODE = '00004'"))
    End Sub

    <Fact>
    Public Sub AddUnit_CodeThatLHospitalsLacks_SavesNothing()
        Dim Main As frmAdminUpdate = StartMain()
        Dim Messages As List(Of String) = Nothing
        WhenOpen(Of frmAddHosp)(Sub(f)
                                    ' 99999 is absent from l_hospitals, so HospName gives Nothing
                                    ' and cmdSave_Click shows its error before any write.
                                    f.txtHospcode.Text = "99999"
                                    Messages = WhenMessage()
                                    f.cmdSave.PerformClick()
                                End Sub)
        Main.Button2.PerformClick()

        Assert.Equal({"ไม่พบรหัสหน่วยบริการ!!!"}, Messages)
        ' Convert.ToInt64 accepts whichever numeric type Scalar returns for COUNT(*).
        Assert.Equal(0L, Convert.ToInt64(Scalar("SELECT COUNT(*) FROM m_mypcu2020 WHERE HOSPCODE = '99999'")))
    End Sub

    <Fact>
    Public Sub EditUnit_FromADoubleClick_ShowsTheNewValuesInTheSameView()
        Dim Main As frmAdminUpdate = StartMain()
        ' An amphoe is picked under one province and then the province changes, so the later list
        ' must hold exactly 00001 and 00002 after this sequence.
        Main.cboProvince.SelectedIndex = Main.cboProvince.Items.IndexOf("กรุงเทพมหานคร")
        Main.cboAmp.SelectedIndex = Main.cboAmp.Items.IndexOf("พระนคร")
        Main.cboProvince.SelectedIndex = Main.cboProvince.Items.IndexOf("เชียงใหม่")
        WhenOpen(Of frmAddHosp)(Sub(f)
                                    ' The dialog opens on unit 00002, so ShowDate has parsed its
                                    ' DATE_START back to 1 Jan 2024.
                                    Assert.Equal("00002", f.txtHospcode.Text)
                                    Assert.Equal(New Date(2024, 1, 1), f.dtpDateStart.Value.Date)
                                    Assert.False(f.chkPayment.Checked)
                                    f.chkActivate.Checked = True
                                    f.chkPayment.Checked = True
                                    f.cmdSave.PerformClick()
                                End Sub)

        ' The stub's Items offers no enumerator, so the cast reaches ListView.Items to find and
        ' select the row whose second column is 00002.
        CType(Main.BetterListView1, ListView).Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "00002").Selected = True
        ' OnDoubleClick is protected on Control, so it is passed by name as text.
        Click(Main.BetterListView1, "OnDoubleClick")

        Dim List = Rows(Main.BetterListView1)
        Assert.Equal({"00001", "00002"}, List.Select(Function(r) r(1)).OrderBy(Function(c) c))
        ' Column 7 now shows the paid text because PAYMENT was saved as "1".
        Assert.Equal("ชำระเงินแล้ว", List.Single(Function(r) r(1) = "00002")(7))
        Assert.Equal("1", Scalar("SELECT STATUS_AF FROM m_mypcu2020 WHERE HOSPCODE = '00002'"))
    End Sub

    <Fact>
    Public Sub ImportTMT_WritesConceptsIntoHis43_ThenDcIniSettingsReturn()
        Dim Main As frmAdminUpdate = StartMain()
        Dim First As String = Path.Combine(Path.GetTempPath(), "tmt1.txt")
        Dim Second As String = Path.Combine(Path.GetTempPath(), "tmt2.txt")
        ' First holds a header and two concepts; Second holds a header and one concept that
        ' changes the FSN of 100002.
        File.WriteAllText(First, "TMTID" & vbTab & "FSN" & vbLf & "100001" & vbTab & "paracetamol 500 mg tablet" & vbLf & "100002" & vbTab & "aspirin 81 mg tablet" & vbLf)
        File.WriteAllText(Second, "TMTID" & vbTab & "FSN" & vbLf & "100002" & vbTab & "aspirin 81 mg enteric-coated tablet" & vbLf)
        Dim Messages As New List(Of String)
        WhenOpen(Of frmImportTMT)(Sub(f)
                                      ' While the dialog is open the settings point at his43, so
                                      ' l_tmt is written there.
                                      Assert.Equal("his43", ClsDataAccess.G_DBName)
                                      ' The Nothing entry skips the browse step, so cmdImport sees
                                      ' an empty path and shows the path error.
                                      For Each FilePath As String In {Nothing, First, Second}
                                          If FilePath IsNot Nothing Then
                                              WhenFileDialog(FilePath)
                                              f.cmdBrowse.PerformClick()
                                          End If
                                          Dim Shown = WhenMessage()
                                          f.cmdImport.PerformClick()
                                          Messages.AddRange(Shown)
                                      Next
                                  End Sub)
        Main.Button3.PerformClick()

        ' The counts follow the data lines, 2 in the first file and 1 in the second; the header is
        ' never counted.
        Assert.Equal({"ระบุ Path ไฟล์ TMT ก่อน!!!", "นำเข้าข้อมูล TMT 2 รายการ", "นำเข้าข้อมูล TMT 1 รายการ"}, Messages)
        Assert.Equal("paracetamol 500 mg tablet", Scalar("SELECT FSN FROM his43.l_tmt WHERE TMTID = '100001'"))
        ' REPLACE let the second file overwrite the first file's FSN for 100002.
        Assert.Equal("aspirin 81 mg enteric-coated tablet", Scalar("SELECT FSN FROM his43.l_tmt WHERE TMTID = '100002'"))
        ' After the dialog closes, the database name is back to mypcu2020 as read from dc.ini.
        Assert.Equal("mypcu2020", ClsDataAccess.G_DBName)
    End Sub
End Class
