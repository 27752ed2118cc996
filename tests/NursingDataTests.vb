''' <summary>
''' Tests the nursing-data form: listing m_nursing_data items that still lack a standard code,
''' filtering them by type, issuing a code, and saving it into l_nursing_data and onto the item. It
''' also covers searching standards. A code is the type digit, then a five-digit record number one
''' past the last RECNO of that type, then the Verhoeff check digit of those six digits; type 1 with
''' record 1 gives 100001 and check digit 5, so 1000015.
''' </summary>
Public Class NursingDataTests
    Inherits ProgramTest

    ''' <summary>Opens frmNursingDataCode from the main window's button and runs body on it once its list has loaded.</summary>
    Private Sub WithNursingData(ByVal body As Action(Of frmNursingDataCode))
        Dim Main As frmAdminUpdate = StartMain()
        ' The form is shown from inside PerformClick, so the watcher is set up first. body runs
        ' once the count label is filled, and a failed assert inside it is kept by WhenOpen and
        ' rethrown when the test is disposed.
        WhenOpen(Of frmNursingDataCode)(Sub(f)
                                            PumpUntil(Function() f.Label4.Text.EndsWith("รายการ"))
                                            body(f)
                                        End Sub)
        Main.cmdNursingData.PerformClick()
    End Sub

    Private Shared Function Details(ByVal f As frmNursingDataCode) As String()
        ' Sorted by ordinal comparison so the assertions do not depend on the order in which the
        ' form lists rows.
        Return Rows(f.BetterListView1).Select(Function(r) r(1)).OrderBy(Function(s) s, StringComparer.Ordinal).ToArray()
    End Function

    Private Shared Sub ChooseItem(ByVal f As frmNursingDataCode, ByVal detail As String)
        ' Setting Selected alone raises no click, so the list's OnClick is raised afterwards to
        ' run the form's selection handling.
        CType(f.BetterListView1, ListView).Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = detail).Selected = True
        Click(f.BetterListView1)
    End Sub

    <Fact>
    Public Sub List_ShowsItemsWithoutCode_FilteredByType()
        Dim Counts As New List(Of String)
        WithNursingData(Sub(f)
                            Assert.Equal({"ความดันโลหิตสูง", "ปวดศีรษะ", "ไข้สูง"}, Details(f))
                            Counts.Add(f.Label4.Text)
                            Click(f.chk1)
                            Assert.Equal({"ปวดศีรษะ", "ไข้สูง"}, Details(f))
                            Click(f.chk2)
                            Assert.Equal({"ความดันโลหิตสูง"}, Details(f))
                            Counts.Add(f.Label4.Text)
                        End Sub)
        ' Both counts are read inside the form and checked here: 3 before filtering, and 1 after
        ' chk2 leaves only the type 2 item.
        Assert.Equal({"จำนวน 3 รายการ", "จำนวน 1 รายการ"}, Counts)
    End Sub

    <Fact>
    Public Sub IssueCode_FirstOfItsType_IsStoredAndTheItemLeavesTheList()
        WithNursingData(Sub(f)
                            ChooseItem(f, "ปวดศีรษะ")
                            Assert.Equal("ปวดศีรษะ", f.txtDetail.Text)
                            Assert.Equal("ปวดศีรษะ", f.txtSearch.Text)
                            ' The chosen item's type, 1, ticks the first issuing box.
                            Assert.True(f.chk1_2.Checked)
                            Assert.False(f.chk2_2.Checked)

                            f.cmdGenCode.PerformClick()
                            Assert.Equal("1000015", f.txtCode.Text)
                            f.cmdSave.PerformClick()

                            Assert.Equal({"1000015"}, Rows(f.BetterListView2).Select(Function(r) r(1)))
                            PumpUntil(Function() f.Label4.Text = "จำนวน 2 รายการ")
                            Assert.Equal({"ความดันโลหิตสูง", "ไข้สูง"}, Details(f))
                        End Sub)
        Assert.Equal("1|ปวดศีรษะ|New|1|12", Scalar("SELECT CONCAT_WS('|',STDTYPE,STDTEXT,STATUS_AF,RECNO,LENGTH(D_UPDATE)) FROM l_nursing_data WHERE STDCODE = '1000015'"))
        Assert.Equal("1000015", Scalar("SELECT STD_CODE FROM m_nursing_data WHERE HOSPCODE = '00001' AND HOSPID = '1'"))
    End Sub

    <Fact>
    Public Sub IssueCode_FollowsTheLastRecnoOfItsType()
        ' A type 1 row with RECNO 5 makes the next type 1 record 6, so 100006 plus check digit 2.
        Exec("INSERT INTO l_nursing_data (STDCODE,STDTYPE,STDTEXT,STATUS_AF,RECNO) VALUES ('1000054','1','ไข้ต่ำ','New',5)")
        Dim Code As String = ""
        WithNursingData(Sub(f)
                            ChooseItem(f, "ไข้สูง")
                            f.cmdGenCode.PerformClick()
                            Code = f.txtCode.Text
                        End Sub)
        Assert.Equal("1000062", Code)
    End Sub

    <Fact>
    Public Sub IssueCode_OfTheTickedType_IsStoredWithThatType()
        WithNursingData(Sub(f)
                            ChooseItem(f, "ปวดศีรษะ")
                            Click(f.chk2_2)
                            f.cmdGenCode.PerformClick()
                            f.cmdSave.PerformClick()
                        End Sub)
        ' The item is type 1, but chk2_2 picks type 2, whose rows have RECNO 1 and 2 (one of them
        ' Inactive). Record 3 gives 200003 plus check digit 8.
        Assert.Equal("2|3", Scalar("SELECT CONCAT_WS('|',STDTYPE,RECNO) FROM l_nursing_data WHERE STDCODE = '2000038'"))
    End Sub

    <Fact>
    Public Sub Search_FindsActiveStandardsOfTheChosenType()
        Dim Found As New List(Of String())
        WithNursingData(Sub(f)
                            ChooseItem(f, "ความดันโลหิตสูง")
                            f.txtSearch.Text = "ความดัน"
                            f.Button3.PerformClick()
                            Found.Add(Rows(f.BetterListView2).Select(Function(r) r(1)).ToArray())
                            Click(f.chk1_2)
                            f.Button3.PerformClick()
                            Found.Add(Rows(f.BetterListView2).Select(Function(r) r(1)).ToArray())
                        End Sub)
        ' Both seeded type 2 standards contain the search text, but only the New one, 2000017, is
        ' found; with type 1 ticked nothing matches.
        Assert.Equal({"2000017"}, Found(0))
        Assert.Empty(Found(1))
    End Sub

    <Fact>
    Public Sub CheckSum_IsTheVerhoeffCheckDigit()
        Assert.Equal(3, frmNursingDataCode.CheckSum("236"))
        Assert.Equal(5, frmNursingDataCode.CheckSum("100001"))
    End Sub
End Class
