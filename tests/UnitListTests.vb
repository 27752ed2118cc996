''' <summary>
''' Checks how the main window's status, unpaid, province, district and all-units controls narrow or
''' restore the unit list, using the seeded flags and places of units 00001 to 00003.
''' </summary>
Public Class UnitListTests
    Inherits ProgramTest

    Private Shared Function Codes(ByVal Main As frmAdminUpdate) As String()
        ' Sorted so the checks ignore the list's own highest-code-first order.
        Return Rows(Main.BetterListView1).Select(Function(r) r(1)).OrderBy(Function(c) c).ToArray()
    End Function

    <Fact>
    Public Sub StatusBoxes_AndUnpaidBox_FilterTheList()
        Dim Main As frmAdminUpdate = StartMain()

        Click(Main.chkActivate)
        ' Units 00001 and 00003 carry '1' in the first of their two flag columns, while 00002
        ' carries '0'.
        Assert.Equal({"00001", "00003"}, Codes(Main))
        Click(Main.chkInactivate)
        Assert.Equal({"00002"}, Codes(Main))
        Assert.False(Main.chkActivate.Checked)
        ' With the unpaid box and all statuses ticked, the units whose second flag is '0' remain:
        ' 00002 and 00003.
        Click(Main.CheckBox2)
        Click(Main.chkAll)
        Assert.Equal({"00002", "00003"}, Codes(Main))
        Assert.Equal("จำนวน 2 รายการ", Main.Label4.Text)
    End Sub

    <Fact>
    Public Sub Province_ListsItsUnits_AndItsDistricts()
        Dim Main As frmAdminUpdate = StartMain()
        Assert.Equal({"กรุงเทพมหานคร", "เชียงใหม่"}, Main.cboProvince.Items.Cast(Of String).OrderBy(Function(s) s, StringComparer.Ordinal))

        Main.cboProvince.SelectedIndex = Main.cboProvince.Items.IndexOf("เชียงใหม่")

        Assert.Equal("50", Main.cboProvince.EditValue)
        ' Province code 50 holds districts 01 and 02, which contain units 00001 and 00002.
        Assert.Equal({"00001", "00002"}, Codes(Main))
        Assert.Equal({"จอมทอง", "เมืองเชียงใหม่"}, Main.cboAmp.Items.Cast(Of String).OrderBy(Function(s) s, StringComparer.Ordinal))
        Assert.False(Main.CheckBox1.Checked)
    End Sub

    <Fact>
    Public Sub District_ListsTheUnitsOfThatDistrict()
        Dim Main As frmAdminUpdate = StartMain()
        Main.cboProvince.SelectedIndex = Main.cboProvince.Items.IndexOf("เชียงใหม่")

        Main.cboAmp.SelectedIndex = Main.cboAmp.Items.IndexOf("จอมทอง")

        Assert.Equal({"00002"}, Codes(Main))
        Assert.Equal("จำนวน 1 รายการ", Main.Label4.Text)
    End Sub

    <Fact>
    Public Sub AllUnitsBox_ListsEveryUnitAgain()
        Dim Main As frmAdminUpdate = StartMain()
        Main.cboProvince.SelectedIndex = Main.cboProvince.Items.IndexOf("กรุงเทพมหานคร")
        Assert.Equal({"00003"}, Codes(Main))

        ' Ticking the all-units box drops the province filter.
        Click(Main.CheckBox1)

        Assert.Equal({"00001", "00002", "00003"}, Codes(Main))
    End Sub
End Class
