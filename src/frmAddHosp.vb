Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Imports System.Globalization

''' <summary>
''' Adds a unit to m_mypcu2020, or edits the one that vTmpHcode names. Dates are kept as yyyyMMdd
''' with the Gregorian year; Thaidate turns them into the Buddhist era when the list shows them.
''' </summary>
Public Class frmAddHosp
    ''' <summary>
    ''' When vTmpHcode has no row in m_mypcu2020, as when adding a unit, every control is left as it
    ''' was; otherwise the row's values fill the form.
    ''' </summary>
    Private Sub frmAddHosp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Unit As DataTable = MySqlHelper.ExecuteDataset(ClsDataAccess.ConnectionString(), "SELECT * FROM m_mypcu2020 WHERE HOSPCODE = @HOSPCODE", New MySqlParameter("@HOSPCODE", vTmpHcode)).Tables(0)
        If Unit.Rows.Count = 0 Then Exit Sub

        Dim Row As DataRow = Unit.Rows(0)
        ' Setting the code raises txtHospcode_TextChanged, which looks the name up in l_hospitals
        ' and fills txtHospname.
        txtHospcode.Text = Row("HOSPCODE").ToString
        txtHospsize.Text = Row("HOSPSIZE").ToString
        ShowDate(dtpDateStart, Row("DATE_START").ToString)
        ShowDate(dtpDateMaStart, Row("DATE_MA_START").ToString)
        ShowDate(dtpDateMaEnd, Row("DATE_MA_END").ToString)
        ' Only the text "1" checks a box; "0", any other value and NULL (whose ToString is empty)
        ' leave it unchecked.
        chkActivate.Checked = (Row("STATUS_AF").ToString = "1")
        chkPayment.Checked = (Row("PAYMENT").ToString = "1")
    End Sub

    ''' <summary>
    ''' An empty or NULL column leaves the picker untouched. Otherwise "20240101" becomes 1 Jan 2024
    ''' and the picker is checked, so that DateValue saves the date again. Text in any other format
    ''' makes ParseExact throw out of Load.
    ''' </summary>
    Private Sub ShowDate(ByVal Picker As DateTimePicker, ByVal Value As String)
        If Value = "" Then Exit Sub
        Picker.Value = Date.ParseExact(Value, "yyyyMMdd", CultureInfo.InvariantCulture)
        Picker.Checked = True
    End Sub

    ''' <summary>
    ''' An unchecked picker saves NULL and a checked one saves the Gregorian yyyyMMdd. Because
    ''' InvariantCulture is passed, 2 Jan 2025 gives "20250102" even when the machine's culture uses
    ''' the Buddhist calendar.
    ''' </summary>
    Private Function DateValue(ByVal Picker As DateTimePicker) As Object
        If Not Picker.Checked Then Return DBNull.Value
        Return Picker.Value.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' ExecuteScalar gives Nothing when l_hospitals has no such code. cmdSave_Click uses that to
    ''' refuse the save, and TextChanged turns it into an empty name.
    ''' </summary>
    Private Function HospName(ByVal Hcode As String) As Object
        Return MySqlHelper.ExecuteScalar(ClsDataAccess.ConnectionString(), "SELECT HOSPNAME FROM l_hospitals WHERE HOSPCODE = @HOSPCODE", New MySqlParameter("@HOSPCODE", Hcode))
    End Function

    Private Sub txtHospcode_TextChanged(sender As Object, e As EventArgs) Handles txtHospcode.TextChanged
        ' One query runs for every change of the text, so typing a five-character code queries
        ' five times; partial codes show an empty name.
        txtHospname.Text = If(HospName(txtHospcode.Text), "").ToString
    End Sub

    ''' <summary>
    ''' Checks the code, then writes the form in one upsert. D_UPDATE comes from the server's clock
    ''' as yyyyMMddHHmmss, 14 characters such as "20250102093015", on insert and on update alike.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Trimmed so that spaces around the code do not produce a second key.
        Dim Hcode As String = txtHospcode.Text.Trim
        ' The list joins m_mypcu2020 to l_hospitals, so a code that l_hospitals lacks would never show.
        If Hcode = "" OrElse HospName(Hcode) Is Nothing Then
            XtraMessageBox.Show("ไม่พบรหัสหน่วยบริการ!!!", vProgram, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' HOSPCODE is the key: a new code inserts the unit, a known one updates it.
        MySqlHelper.ExecuteNonQuery(ClsDataAccess.ConnectionString(),
                                    "INSERT INTO m_mypcu2020(HOSPCODE,HOSPSIZE,DATE_START,DATE_MA_START,DATE_MA_END,STATUS_AF,PAYMENT,D_UPDATE) VALUES(@HOSPCODE,@HOSPSIZE,@DATE_START,@DATE_MA_START,@DATE_MA_END,@STATUS_AF,@PAYMENT,DATE_FORMAT(NOW(),'%Y%m%d%H%i%s')) " &
                                    "ON DUPLICATE KEY UPDATE HOSPSIZE = VALUES(HOSPSIZE),DATE_START = VALUES(DATE_START),DATE_MA_START = VALUES(DATE_MA_START),DATE_MA_END = VALUES(DATE_MA_END),STATUS_AF = VALUES(STATUS_AF),PAYMENT = VALUES(PAYMENT),D_UPDATE = VALUES(D_UPDATE)",
                                    New MySqlParameter("@HOSPCODE", Hcode),
                                    New MySqlParameter("@HOSPSIZE", txtHospsize.Text),
                                    New MySqlParameter("@DATE_START", DateValue(dtpDateStart)),
                                    New MySqlParameter("@DATE_MA_START", DateValue(dtpDateMaStart)),
                                    New MySqlParameter("@DATE_MA_END", DateValue(dtpDateMaEnd)),
                                    New MySqlParameter("@STATUS_AF", If(chkActivate.Checked, "1", "0")),
                                    New MySqlParameter("@PAYMENT", If(chkPayment.Checked, "1", "0")))
        ' Reached only when the write succeeded; a database error escapes the handler and leaves
        ' the form open with its values.
        Close()
    End Sub
End Class
