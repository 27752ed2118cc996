' Lets an administrator store a zipped program update in row 1 of l_version and browse the service
' units listed in m_mypcu2020, joined to l_hospitals and l_cat. On load, the form reads connection
' settings from dc.ini into the ClsDataAccess globals, builds the list columns, fills the province
' lookup and enables Timer1, so the first full listing runs after the form appears. Three queries
' fill the list, all through BetterDisplayData: Showdata (status and payment filter),
' ShowdataProvince and ShowAmpurAction. CheckBox1 and tmpAmpurAction record which query filled the
' list last, so returning from an edit reloads the same view. Selecting or double-clicking a row
' stores its code in the shared vTmpHcode before frmAddHosp opens.
Imports MadMilkman.Ini
Imports MySql.Data.MySqlClient
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports DevExpress.Data.Filtering
Imports DevExpress.Export
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Text.RegularExpressions
Imports ComponentOwl.BetterListView

Public Class frmAdminUpdate
    ''' <summary>
    ''' Only ever cleared after a save; nothing in this form reads it.
    ''' </summary>
    Dim tmpROWID As String
    ''' <summary>
    ''' Set by cmdBrowse_Click together with tmpFilepath; cmdSave_Click reads the file from
    ''' tmpFilepath, not from the text box.
    ''' </summary>
    Dim tmpFilename As String = ""
    Dim tmpFilepath As String = ""
    Dim tmpVersion As String = ""
    ''' <summary>
    ''' True once ShowAmpurAction has filled the list with at least one row. A province change or a
    ''' CheckBox1 click sets it back to False, and the double-click handler uses it to choose which
    ''' query to rerun.
    ''' </summary>
    Dim tmpAmpurAction As Boolean = False
    Private Sub frmAdminUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolStripStatusLabel2.Visible = False
        ToolStripStatusLabel1.Visible = False
        cmdSave.Enabled = False

        Try

            ' The settings file sits next to the executable. If loading or reading it throws, the
            ' handler shows an error, opens frmConnectDB and leaves Load early, so the list
            ' columns, the province lookup and the timer are never set up.
            Dim Path = Application.StartupPath & "\dc.ini"
            Dim IniFile As New IniFile
            IniFile.Load(Path)

            ClsDataAccess.G_DBIPServer = Decode(IniFile.Sections("Database").Keys("Host").Value)
            ClsDataAccess.G_DBPortServer = Decode(IniFile.Sections("Database").Keys("Port").Value)
            ClsDataAccess.G_DBUserName = Decode(IniFile.Sections("Database").Keys("User").Value)
            ClsDataAccess.G_DBPassword = Decode(IniFile.Sections("Database").Keys("Pwd").Value)
            ClsDataAccess.G_DBName = Decode(IniFile.Sections("Database").Keys("DbName").Value)
        Catch ex As Exception
            XtraMessageBox.Show("ไม่สามารถทำการเชื่อมต่อ database ได้", vProgram, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim Frm As New frmConnectDB : Frm.ShowDialog()
            Exit Sub
        End Try

        ' Both status labels start hidden; exactly one is shown here, Label1 when getDB_Conn
        ' returns False and Label2 otherwise.
        If ClsDataAccess.Lc_DataAcc.getDB_Conn = False Then
            ToolStripStatusLabel2.Visible = False
            ToolStripStatusLabel1.Visible = True
        Else
            ToolStripStatusLabel2.Visible = True
            ToolStripStatusLabel1.Visible = False
        End If
        ' Column order must match the order in which BetterDisplayData adds subitems; column 0
        ' holds the status image and the running row number, and column 1 holds the code that the
        ' selection handlers read.
        With BetterListView1
            'Set column header text, width, alignment
            .Columns.Add(0).Text = ""
            .Columns(0).Width = 60
            .Columns(0).AlignHorizontal = TextAlignmentHorizontal.Center
            .Columns.Add(1).Text = "รหัส"
            .Columns(1).Width = 80
            .Columns(1).AlignHorizontal = TextAlignmentHorizontal.Center
            .Columns.Add(2).Text = "หน่วยบริการ"
            .Columns(2).Width = 150
            .Columns(2).AlignHorizontal = TextAlignmentHorizontal.Center
            .Columns.Add(3).Text = "จังหวัด"
            .Columns(3).Width = 150
            .Columns(3).AlignHorizontal = TextAlignmentHorizontal.Center
            .Columns.Add(4).Text = "อำเภอ"
            .Columns(4).Width = 150
            .Columns(4).AlignHorizontal = TextAlignmentHorizontal.Center
            .Columns.Add(5).Text = "ขนาด"
            .Columns(5).Width = 60
            .Columns(5).AlignHorizontal = TextAlignmentHorizontal.Center
            .Columns.Add(6).Text = "วันที่เริ่ม Activate"
            .Columns(6).Width = 120
            .Columns(6).AlignHorizontal = TextAlignmentHorizontal.Center
            .Columns.Add(7).Text = "การชำระเงิน"
            .Columns(7).Width = 120
            .Columns(7).AlignHorizontal = TextAlignmentHorizontal.Center
            .Columns.Add(8).Text = "สิ้นสุด Activate"
            .Columns(8).Width = 120
            .Columns(8).AlignHorizontal = TextAlignmentHorizontal.Center
            .Columns.Add(9).Text = "Version"
            .Columns(9).Width = 120
            .Columns(9).AlignHorizontal = TextAlignmentHorizontal.Center
            .Columns.Add(10).Text = "วันที่บันทึก/ปรับปรุง"
            .Columns(10).Width = 120
            .Columns(10).AlignHorizontal = TextAlignmentHorizontal.Center
        End With

        ' The province lookup is filled here, but the hospital list itself is loaded later by the
        ' first Timer1 tick.
        ProvinceAction()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Nothing and DBNull become an empty string; any other value is converted to text and escaped
    ''' with MySqlHelper.EscapeString so it can sit between the single quotes in the WHERE fragments
    ''' below.
    ''' </summary>
    Private Function SqlValue(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return MySqlHelper.EscapeString(value.ToString())
    End Function

    ''' <summary>
    ''' Offers only provinces that have at least one unit in m_mypcu2020 with a matching l_cat row,
    ''' one row per PROVINCE_ID. Hiding Columns(1) depends on the select list order (name first, id
    ''' second).
    ''' </summary>
    Private Sub ProvinceAction()
        Dim dsProv As DataSet = ClsBusiness.Lc_Business.SELECT_TABLE("PROVINCE_NAME,b.PROVINCE_ID", " m_mypcu2020 a JOIN l_hospitals b ON(a.HOSPCODE = b.HOSPCODE) JOIN l_cat c ON(b.PROVINCE_ID = c.PROVINCE_ID AND b.AMP = c.AMPHUR_ID) ", " GROUP BY b.PROVINCE_ID ")
        With cboProvince
            .Properties.DataSource = dsProv.Tables(0)
            .Properties.DisplayMember = "PROVINCE_NAME"
            .Properties.ValueMember = "PROVINCE_ID"
            .Properties.ForceInitialize()
            .Properties.PopulateColumns()
            .Properties.Columns(1).Visible = False
            .Properties.ShowHeader = False
            .Properties.NullText = ""
        End With
    End Sub

    ''' <summary>
    ''' Lists the districts of the province chosen in cboProvince, one row per AMP. With no province
    ''' chosen, the filter becomes PROVINCE_ID = '' through SqlValue.
    ''' </summary>
    Private Sub AmpurAction()
        Dim ds As DataSet = ClsBusiness.Lc_Business.SELECT_TABLE("AMPHUR_NAME,b.AMP", " m_mypcu2020 a JOIN l_hospitals b ON(a.HOSPCODE = b.HOSPCODE) JOIN l_cat c ON(b.PROVINCE_ID = c.PROVINCE_ID AND b.AMP = c.AMPHUR_ID) ", " WHERE b.PROVINCE_ID = '" & SqlValue(cboProvince.EditValue) & "' GROUP BY b.AMP ")
        With cboAmp
            .Properties.DataSource = ds.Tables(0)
            .Properties.DisplayMember = "AMPHUR_NAME"
            .Properties.ValueMember = "AMP"
            .Properties.ForceInitialize()
            .Properties.PopulateColumns()
            .Properties.Columns(1).Visible = False
            .Properties.ShowHeader = False
            .Properties.NullText = ""
        End With
    End Sub

    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "zip files (*.zip)|*.*|zip files (*.zip)|*.zip"
        openFileDialog1.FilterIndex = 0
        openFileDialog1.RestoreDirectory = True
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim path As String = openFileDialog1.FileName
            Dim fl As New System.IO.FileInfo(path)

            txtFilename.Text = fl.Name
            tmpFilename = fl.Name
            tmpFilepath = openFileDialog1.FileName
            ' The version is the file name with "MyPCU" and ".zip" removed; for example,
            ' "MyPCU123456.zip" gives "123456", which is the value cmdSave_Click stores.
            txtVersion.Text = fl.Name.Replace("MyPCU", "").Replace(".zip", "")
        End If

        Try
            ' The name must be at least 15 characters, start with "MyPCU" and have ".zip" at index
            ' 11, as in "MyPCU123456.zip". A shorter name makes Substring throw, and the catch
            ' then clears both labels and disables saving; a longer name that breaks the rule, or
            ' none, only disables saving. This check also runs when the dialog is cancelled and
            ' re-tests the name already shown.
            If txtFilename.Text <> "" AndAlso (txtFilename.Text.Substring(0, 5) = "MyPCU" And txtFilename.Text.Substring(11, 4) = ".zip") Then
                cmdSave.Enabled = True
            Else
                cmdSave.Enabled = False
            End If
        Catch ex As Exception
            cmdSave.Enabled = False
            XtraMessageBox.Show("กำหนดไฟล์ไม่ถูกต้อง!!!", vProgram, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtVersion.Text = ""
            txtFilename.Text = ""
        End Try

    End Sub

    ''' <summary>
    ''' Reads the whole chosen file into memory and writes it, together with the version text, into
    ''' the l_version row whose ROWID is '1', passing both as command parameters.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If txtFilename.Text = "" Then
            MessageBox.Show("ระบุ Path ไฟล์ Update ก่อน!!!", vProgram, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ClsBusinessEntity.Lc_BusinessEntity.SetGlobal()
        Dim Sql As String = ""
        Dim Conn As New MySqlConnection
        Dim Cmd As New MySqlCommand
        If txtFilename.Text <> "" Then
            Dim fileBytes() As Byte = File.ReadAllBytes(tmpFilepath)
            Dim Version = txtVersion.Text

            Sql = "UPDATE l_version SET VERSION = @VERSION_CODE,PROGRAM_FILE = @FILE_UPDATE WHERE ROWID = '1'"
            Conn.ConnectionString = ClsDataAccess.ConnectionString()
            Conn.Open()
            ' Finally closes the connection even when ExecuteNonQuery throws; the exception still
            ' reaches the caller.
            Try
                Cmd.Connection = Conn
                Cmd.CommandText = Sql
                Cmd.Parameters.AddWithValue("@VERSION_CODE", Version)
                Cmd.Parameters.AddWithValue("@FILE_UPDATE", fileBytes)
                Cmd.ExecuteNonQuery()
            Finally
                Conn.Close()
            End Try
        End If

        ' Clears the entry fields after a write so the same file is not stored twice by accident.
        tmpROWID = ""
        txtVersion.Text = ""
        txtFilename.Text = ""
        tmpVersion = ""
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Frm As New frmConnectDB : Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Enabling Timer1 after frmAddHosp closes causes one full Showdata reload on the next tick.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Frm As New frmAddHosp : Frm.ShowDialog()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' The timer turns itself off on each tick, so every enable produces exactly one refresh. The
    ''' wait form stays up while the query runs.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Interval = 100
        Timer1.Enabled = False
        SplashScreenManager2.ShowWaitForm()
        Showdata()
        SplashScreenManager2.CloseWaitForm()
    End Sub

    ''' <summary>
    ''' chkActivate, chkInactivate and chkAll work as one choice. For example, chkActivate with
    ''' CheckBox2 checked gives " WHERE STATUS_AF = '1'  AND PAYMENT = '0' ", and chkAll adds no
    ''' status filter. Rows come back ordered by DATE_START.
    ''' </summary>
    Private Sub Showdata()
        Dim dsFilter As String = ""
        Dim payFilter As String = ""
        If chkActivate.Checked = True Then
            dsFilter = " WHERE STATUS_AF = '1' "
        ElseIf chkInactivate.Checked = True Then
            dsFilter = " WHERE STATUS_AF = '0' "
        ElseIf chkAll.Checked = True Then
            dsFilter = " "
        End If

        If CheckBox2.Checked = True Then
            payFilter = " AND PAYMENT = '0' "
        Else
            payFilter = ""
        End If

        ' IFNULL turns missing DATE_START and DATE_MA_END values into '', so the empty-string
        ' tests in BetterDisplayData compare strings rather than DBNull.
        Dim ds As DataSet = ClsBusiness.Lc_Business.SELECT_TABLE("a.HOSPCODE,b.HOSPNAME,HOSPSIZE,IFNULL(DATE_START,'') AS DATE_START,DATE_MA_START,IFNULL(DATE_MA_END,'') AS DATE_MA_END,STATUS_AF,AMPHUR_NAME,PROVINCE_NAME,VERSION,D_UPDATE,PAYMENT", " m_mypcu2020 a JOIN l_hospitals b ON(a.HOSPCODE = b.HOSPCODE) JOIN l_cat c ON(b.PROVINCE_ID = c.PROVINCE_ID AND b.AMP = c.AMPHUR_ID) ", " " & dsFilter & payFilter & " GROUP BY a.HOSPCODE ORDER BY DATE_START ")
        If ds.Tables(0).Rows.Count > 0 Then
            BetterDisplayData(ds)

            Label4.Text = "จำนวน " & ds.Tables(0).Rows.Count.ToString("#,##0") & " รายการ"
        Else
            BetterListView1.Items.Clear()
            Label4.Text = "จำนวน 0 รายการ"
        End If
    End Sub

    ''' <summary>
    ''' The list is cleared first so that Items(i) is the item just added for row i; each row's
    ''' subitems follow the column order set up in Load. BeginUpdate and SuspendSort hold off
    ''' redraws and sorting until every row is in.
    ''' </summary>
    Private Sub BetterDisplayData(ByVal ds As DataSet)
        Dim drow As DataRow

        Try

            BetterListView1.Items.Clear()

            With BetterListView1
                .BeginUpdate()
                .SuspendSort()
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    'Add rows
                    drow = ds.Tables(0).Rows(i)
                    ' A STATUS_AF of "1" shows image 0, and any other value shows image 1; the
                    ' first cell also holds the row number i + 1.
                    If drow("STATUS_AF") = "1" Then
                        .Items.Add(ImageList1.Images(0), CStr(i + 1)).AlignHorizontalImage = BetterListViewImageAlignmentHorizontal.Center
                    Else
                        .Items.Add(ImageList1.Images(1), CStr(i + 1)).AlignHorizontalImage = BetterListViewImageAlignmentHorizontal.Center
                    End If

                    'Add subitems
                    .Items(i).SubItems.Add(drow("HOSPCODE").ToString).AlignHorizontal = TextAlignmentHorizontal.Center
                    .Items(i).SubItems.Add(drow("HOSPNAME").ToString).AlignHorizontal = TextAlignmentHorizontal.Left
                    .Items(i).SubItems.Add(drow("PROVINCE_NAME").ToString).AlignHorizontal = TextAlignmentHorizontal.Center
                    .Items(i).SubItems.Add(drow("AMPHUR_NAME").ToString).AlignHorizontal = TextAlignmentHorizontal.Center
                    .Items(i).SubItems.Add(drow("HOSPSIZE").ToString).AlignHorizontal = TextAlignmentHorizontal.Center
                    ' Dates go through Thaidate only when present; an empty cell is still added so
                    ' later subitems stay in their own columns.
                    If drow("DATE_START") <> "" Then
                        .Items(i).SubItems.Add(Thaidate(drow("DATE_START"))).AlignHorizontal = TextAlignmentHorizontal.Center
                    Else
                        .Items(i).SubItems.Add("").AlignHorizontal = TextAlignmentHorizontal.Center
                    End If
                    If drow("PAYMENT") = "1" Then
                        .Items(i).SubItems.Add("ชำระเงินแล้ว").AlignHorizontal = TextAlignmentHorizontal.Center
                    Else
                        .Items(i).SubItems.Add("ยังไม่ชำระเงิน").AlignHorizontal = TextAlignmentHorizontal.Center
                    End If
                    If drow("DATE_MA_END") <> "" Then
                        .Items(i).SubItems.Add(Thaidate(drow("DATE_MA_END"))).AlignHorizontal = TextAlignmentHorizontal.Center
                    Else
                        .Items(i).SubItems.Add("").AlignHorizontal = TextAlignmentHorizontal.Center
                    End If
                    .Items(i).SubItems.Add(drow("VERSION").ToString).AlignHorizontal = TextAlignmentHorizontal.Left
                    .Items(i).SubItems.Add(drow("D_UPDATE").ToString).AlignHorizontal = TextAlignmentHorizontal.Left
                    ' Even indexes get a tinted background, so displayed rows 1, 3, 5 and so on
                    ' are shaded.
                    If (i) Mod 2 = 0 Then
                        .Items(i).BackColor = Color.WhiteSmoke
                    End If
                Next
                ' Columns 2 to 4 (unit name, province, district) are resized to fit their content
                ' and header once all rows are added.
                BetterListView1.AutoResizeColumn(2, BetterListViewColumnHeaderAutoResizeStyle.ContentAndHeader)
                BetterListView1.AutoResizeColumn(3, BetterListViewColumnHeaderAutoResizeStyle.ContentAndHeader)
                BetterListView1.AutoResizeColumn(4, BetterListViewColumnHeaderAutoResizeStyle.ContentAndHeader)
                .ResumeSort(True)
                .EndUpdate()
            End With

        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, "Error002", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Choosing a province leaves the all-units mode, reloads the district lookup for that
    ''' province, and lists every unit in it.
    ''' </summary>
    Private Sub cboProvince_EditValueChanged(sender As Object, e As EventArgs) Handles cboProvince.EditValueChanged
        CheckBox1.Checked = False
        tmpAmpurAction = False
        AmpurAction()
        ShowdataProvince()
    End Sub

    ''' <summary>
    ''' Uses the same select list as Showdata, limited to one province and with no status or payment
    ''' filter.
    ''' </summary>
    Private Sub ShowdataProvince()
        Dim ds As DataSet = ClsBusiness.Lc_Business.SELECT_TABLE("a.HOSPCODE,b.HOSPNAME,HOSPSIZE,IFNULL(DATE_START,'') AS DATE_START,DATE_MA_START,IFNULL(DATE_MA_END,'') AS DATE_MA_END,STATUS_AF,AMPHUR_NAME,PROVINCE_NAME,VERSION,D_UPDATE,PAYMENT", " m_mypcu2020 a JOIN l_hospitals b ON(a.HOSPCODE = b.HOSPCODE) JOIN l_cat c ON(b.PROVINCE_ID = c.PROVINCE_ID AND b.AMP = c.AMPHUR_ID) ", " WHERE b.PROVINCE_ID = '" & SqlValue(cboProvince.EditValue) & "' GROUP BY a.HOSPCODE ")
        If ds.Tables(0).Rows.Count > 0 Then
            BetterDisplayData(ds)
            Label4.Text = "จำนวน " & ds.Tables(0).Rows.Count.ToString("#,##0") & " รายการ"
        Else
            BetterListView1.Items.Clear()
            Label4.Text = "จำนวน 0 รายการ"
        End If
    End Sub

    ''' <summary>
    ''' Reacts only when the click leaves CheckBox1 checked; unchecking it does not change the list.
    ''' </summary>
    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click
        If CheckBox1.Checked = True Then
            tmpAmpurAction = False
            Showdata()
        End If
    End Sub

    Private Sub cboAmp_EditValueChanged(sender As Object, e As EventArgs) Handles cboAmp.EditValueChanged
        ShowAmpurAction()
    End Sub

    ''' <summary>
    ''' tmpAmpurAction becomes True only when rows are found; an empty result clears the list but
    ''' keeps the flag's earlier value.
    ''' </summary>
    Private Sub ShowAmpurAction()
        Dim ds As DataSet = ClsBusiness.Lc_Business.SELECT_TABLE("a.HOSPCODE,b.HOSPNAME,HOSPSIZE,IFNULL(DATE_START,'') AS DATE_START,DATE_MA_START,IFNULL(DATE_MA_END,'') AS DATE_MA_END,STATUS_AF,AMPHUR_NAME,PROVINCE_NAME,VERSION,D_UPDATE,PAYMENT", " m_mypcu2020 a JOIN l_hospitals b ON(a.HOSPCODE = b.HOSPCODE) JOIN l_cat c ON(b.PROVINCE_ID = c.PROVINCE_ID AND b.AMP = c.AMPHUR_ID) ", " WHERE b.PROVINCE_ID = '" & SqlValue(cboProvince.EditValue) & "' AND b.AMP  = '" & SqlValue(cboAmp.EditValue) & "' GROUP BY a.HOSPCODE ")
        If ds.Tables(0).Rows.Count > 0 Then
            tmpAmpurAction = True
            BetterDisplayData(ds)
            Label4.Text = "จำนวน " & ds.Tables(0).Rows.Count.ToString("#,##0") & " รายการ"
        Else
            BetterListView1.Items.Clear()
            Label4.Text = "จำนวน 0 รายการ"
        End If
    End Sub

    ''' <summary>
    ''' Each status box forces the other two off and checks CheckBox1, so the double-click reload
    ''' afterwards goes through Showdata.
    ''' </summary>
    Private Sub chkActivate_Click(sender As Object, e As EventArgs) Handles chkActivate.Click
        chkActivate.Checked = True
        chkInactivate.Checked = False
        chkAll.Checked = False
        CheckBox1.Checked = True
        Showdata()
    End Sub

    Private Sub chkInactivate_Click(sender As Object, e As EventArgs) Handles chkInactivate.Click
        chkActivate.Checked = False
        chkInactivate.Checked = True
        chkAll.Checked = False
        CheckBox1.Checked = True
        Showdata()
    End Sub

    Private Sub chkAll_Click(sender As Object, e As EventArgs) Handles chkAll.Click
        chkActivate.Checked = False
        chkInactivate.Checked = False
        chkAll.Checked = True
        CheckBox1.Checked = True
        Showdata()
    End Sub

    ''' <summary>
    ''' With several rows selected, the last one in SelectedItems sets vTmpHcode. After frmAddHosp
    ''' closes, the list reruns the query that produced it: Showdata when CheckBox1 is checked,
    ''' otherwise the district or province query chosen by tmpAmpurAction.
    ''' </summary>
    Private Sub BetterListView1_DoubleClick(sender As Object, e As EventArgs) Handles BetterListView1.DoubleClick
        For Each items As BetterListViewItem In BetterListView1.SelectedItems
            vTmpHcode = items.SubItems(1).Text
        Next

        Dim Frm As New frmAddHosp : Frm.ShowDialog()
        If CheckBox1.Checked = True Then
            Showdata()
        Else
            If tmpAmpurAction = True Then
                ShowAmpurAction()
            Else
                ShowdataProvince()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Keeps vTmpHcode in step with the selection; when nothing is selected, the loop does not run
    ''' and the previous code stays.
    ''' </summary>
    Private Sub BetterListView1_SelectedItemsChanged(ByVal sender As Object, ByVal eventArgs As BetterListViewSelectedItemsChangedEventArgs) Handles BetterListView1.SelectedItemsChanged
        For Each items As BetterListViewItem In BetterListView1.SelectedItems
            vTmpHcode = items.SubItems(1).Text
        Next
    End Sub

    ''' <summary>
    ''' Switches the database name to his43 while frmImportTMT is open, then reloads every
    ''' connection setting from dc.ini. If that reload throws, frmConnectDB is shown instead.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ClsDataAccess.G_DBName = "his43"
        Dim Frm As New frmImportTMT : Frm.ShowDialog()


        Try

            Dim Path = Application.StartupPath & "\dc.ini"
            Dim IniFile As New IniFile
            IniFile.Load(Path)
            ClsDataAccess.G_DBIPServer = Decode(IniFile.Sections("Database").Keys("Host").Value)
            ClsDataAccess.G_DBPortServer = Decode(IniFile.Sections("Database").Keys("Port").Value)
            ClsDataAccess.G_DBUserName = Decode(IniFile.Sections("Database").Keys("User").Value)
            ClsDataAccess.G_DBPassword = Decode(IniFile.Sections("Database").Keys("Pwd").Value)
            ClsDataAccess.G_DBName = Decode(IniFile.Sections("Database").Keys("DbName").Value)
        Catch ex As Exception
            XtraMessageBox.Show("ไม่สามารถทำการเชื่อมต่อ database ได้", vProgram, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim Frm2 As New frmConnectDB : Frm2.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmNursingDataCode modally; this form's list is not refreshed afterwards.
    ''' </summary>
    Private Sub cmdNursingData_Click(sender As Object, e As EventArgs) Handles cmdNursingData.Click
        Dim frmNsCode As New frmNursingDataCode : frmNsCode.ShowDialog()
    End Sub
End Class
