Imports DevExpress.XtraEditors
Imports DevExpress.XtraDialogs

Public Class frmNursingDataCode

    ''' <summary>
    ''' Shared state between the event handlers: BetterListView1_Click fills the hospital and
    ''' data-type fields, GenCode fills the code, checksum, record-number and standard-type fields,
    ''' and cmdSave_Click reads both groups when it writes.
    ''' </summary>
    Dim tmpDataType As String = ""
    Dim tmpHosID As String = ""
    Dim tmpHospCode As String = ""
    Dim tmpGencode As String = ""
    Dim tmpCheckSum As String = ""
    Dim tmpRecNO As String = ""
    ''' <summary>
    ''' Holds "1" or "2", set only by GenCode, and is written as STDTYPE by cmdSave_Click, so
    ''' GenCode must run after the type is ticked and before saving.
    ''' </summary>
    Dim tmpStdType As String = ""
    ''' <summary>
    ''' Verhoeff tables: group multiplication (10x10), position permutations (8x10) and group
    ''' inverses (10), read by CheckSum.
    ''' </summary>
    Private Shared _multiplicationTable As Integer(,)
    Private Shared _permutationTable As Integer(,)
    Private Shared _inverseTable As Integer()
    ''' <summary>
    ''' Runs once, before the first use of any Shared member, so CheckSum can be called without a
    ''' form instance and always finds the tables filled.
    ''' </summary>
    Shared Sub New()
        _multiplicationTable = New Integer(9, 9) {}
        _permutationTable = New Integer(7, 9) {}
        _inverseTable = New Integer(9) {}
        _multiplicationTable(0, 0) = 0
        _multiplicationTable(0, 1) = 1
        _multiplicationTable(0, 2) = 2
        _multiplicationTable(0, 3) = 3
        _multiplicationTable(0, 4) = 4
        _multiplicationTable(0, 5) = 5
        _multiplicationTable(0, 6) = 6
        _multiplicationTable(0, 7) = 7
        _multiplicationTable(0, 8) = 8
        _multiplicationTable(0, 9) = 9
        _multiplicationTable(1, 0) = 1
        _multiplicationTable(1, 1) = 2
        _multiplicationTable(1, 2) = 3
        _multiplicationTable(1, 3) = 4
        _multiplicationTable(1, 4) = 0
        _multiplicationTable(1, 5) = 6
        _multiplicationTable(1, 6) = 7
        _multiplicationTable(1, 7) = 8
        _multiplicationTable(1, 8) = 9
        _multiplicationTable(1, 9) = 5
        _multiplicationTable(2, 0) = 2
        _multiplicationTable(2, 1) = 3
        _multiplicationTable(2, 2) = 4
        _multiplicationTable(2, 3) = 0
        _multiplicationTable(2, 4) = 1
        _multiplicationTable(2, 5) = 7
        _multiplicationTable(2, 6) = 8
        _multiplicationTable(2, 7) = 9
        _multiplicationTable(2, 8) = 5
        _multiplicationTable(2, 9) = 6
        _multiplicationTable(3, 0) = 3
        _multiplicationTable(3, 1) = 4
        _multiplicationTable(3, 2) = 0
        _multiplicationTable(3, 3) = 1
        _multiplicationTable(3, 4) = 2
        _multiplicationTable(3, 5) = 8
        _multiplicationTable(3, 6) = 9
        _multiplicationTable(3, 7) = 5
        _multiplicationTable(3, 8) = 6
        _multiplicationTable(3, 9) = 7
        _multiplicationTable(4, 0) = 4
        _multiplicationTable(4, 1) = 0
        _multiplicationTable(4, 2) = 1
        _multiplicationTable(4, 3) = 2
        _multiplicationTable(4, 4) = 3
        _multiplicationTable(4, 5) = 9
        _multiplicationTable(4, 6) = 5
        _multiplicationTable(4, 7) = 6
        _multiplicationTable(4, 8) = 7
        _multiplicationTable(4, 9) = 8
        _multiplicationTable(5, 0) = 5
        _multiplicationTable(5, 1) = 9
        _multiplicationTable(5, 2) = 8
        _multiplicationTable(5, 3) = 7
        _multiplicationTable(5, 4) = 6
        _multiplicationTable(5, 5) = 0
        _multiplicationTable(5, 6) = 4
        _multiplicationTable(5, 7) = 3
        _multiplicationTable(5, 8) = 2
        _multiplicationTable(5, 9) = 1
        _multiplicationTable(6, 0) = 6
        _multiplicationTable(6, 1) = 5
        _multiplicationTable(6, 2) = 9
        _multiplicationTable(6, 3) = 8
        _multiplicationTable(6, 4) = 7
        _multiplicationTable(6, 5) = 1
        _multiplicationTable(6, 6) = 0
        _multiplicationTable(6, 7) = 4
        _multiplicationTable(6, 8) = 3
        _multiplicationTable(6, 9) = 2
        _multiplicationTable(7, 0) = 7
        _multiplicationTable(7, 1) = 6
        _multiplicationTable(7, 2) = 5
        _multiplicationTable(7, 3) = 9
        _multiplicationTable(7, 4) = 8
        _multiplicationTable(7, 5) = 2
        _multiplicationTable(7, 6) = 1
        _multiplicationTable(7, 7) = 0
        _multiplicationTable(7, 8) = 4
        _multiplicationTable(7, 9) = 3
        _multiplicationTable(8, 0) = 8
        _multiplicationTable(8, 1) = 7
        _multiplicationTable(8, 2) = 6
        _multiplicationTable(8, 3) = 5
        _multiplicationTable(8, 4) = 9
        _multiplicationTable(8, 5) = 3
        _multiplicationTable(8, 6) = 2
        _multiplicationTable(8, 7) = 1
        _multiplicationTable(8, 8) = 0
        _multiplicationTable(8, 9) = 4
        _multiplicationTable(9, 0) = 9
        _multiplicationTable(9, 1) = 8
        _multiplicationTable(9, 2) = 7
        _multiplicationTable(9, 3) = 6
        _multiplicationTable(9, 4) = 5
        _multiplicationTable(9, 5) = 4
        _multiplicationTable(9, 6) = 3
        _multiplicationTable(9, 7) = 2
        _multiplicationTable(9, 8) = 1
        _multiplicationTable(9, 9) = 0

        ' Each row applies the base permutation once more than the row above it; CheckSum picks a
        ' row by (position + 1) Mod 8, so the pattern repeats every eight digits.
        _permutationTable(0, 0) = 0
        _permutationTable(0, 1) = 1
        _permutationTable(0, 2) = 2
        _permutationTable(0, 3) = 3
        _permutationTable(0, 4) = 4
        _permutationTable(0, 5) = 5
        _permutationTable(0, 6) = 6
        _permutationTable(0, 7) = 7
        _permutationTable(0, 8) = 8
        _permutationTable(0, 9) = 9
        _permutationTable(1, 0) = 1
        _permutationTable(1, 1) = 5
        _permutationTable(1, 2) = 7
        _permutationTable(1, 3) = 6
        _permutationTable(1, 4) = 2
        _permutationTable(1, 5) = 8
        _permutationTable(1, 6) = 3
        _permutationTable(1, 7) = 0
        _permutationTable(1, 8) = 9
        _permutationTable(1, 9) = 4
        _permutationTable(2, 0) = 5
        _permutationTable(2, 1) = 8
        _permutationTable(2, 2) = 0
        _permutationTable(2, 3) = 3
        _permutationTable(2, 4) = 7
        _permutationTable(2, 5) = 9
        _permutationTable(2, 6) = 6
        _permutationTable(2, 7) = 1
        _permutationTable(2, 8) = 4
        _permutationTable(2, 9) = 2
        _permutationTable(3, 0) = 8
        _permutationTable(3, 1) = 9
        _permutationTable(3, 2) = 1
        _permutationTable(3, 3) = 6
        _permutationTable(3, 4) = 0
        _permutationTable(3, 5) = 4
        _permutationTable(3, 6) = 3
        _permutationTable(3, 7) = 5
        _permutationTable(3, 8) = 2
        _permutationTable(3, 9) = 7
        _permutationTable(4, 0) = 9
        _permutationTable(4, 1) = 4
        _permutationTable(4, 2) = 5
        _permutationTable(4, 3) = 3
        _permutationTable(4, 4) = 1
        _permutationTable(4, 5) = 2
        _permutationTable(4, 6) = 6
        _permutationTable(4, 7) = 8
        _permutationTable(4, 8) = 7
        _permutationTable(4, 9) = 0
        _permutationTable(5, 0) = 4
        _permutationTable(5, 1) = 2
        _permutationTable(5, 2) = 8
        _permutationTable(5, 3) = 6
        _permutationTable(5, 4) = 5
        _permutationTable(5, 5) = 7
        _permutationTable(5, 6) = 3
        _permutationTable(5, 7) = 9
        _permutationTable(5, 8) = 0
        _permutationTable(5, 9) = 1
        _permutationTable(6, 0) = 2
        _permutationTable(6, 1) = 7
        _permutationTable(6, 2) = 9
        _permutationTable(6, 3) = 3
        _permutationTable(6, 4) = 8
        _permutationTable(6, 5) = 0
        _permutationTable(6, 6) = 6
        _permutationTable(6, 7) = 4
        _permutationTable(6, 8) = 1
        _permutationTable(6, 9) = 5
        _permutationTable(7, 0) = 7
        _permutationTable(7, 1) = 0
        _permutationTable(7, 2) = 4
        _permutationTable(7, 3) = 6
        _permutationTable(7, 4) = 9
        _permutationTable(7, 5) = 1
        _permutationTable(7, 6) = 3
        _permutationTable(7, 7) = 2
        _permutationTable(7, 8) = 5
        _permutationTable(7, 9) = 8

        ' Inverse of each element under _multiplicationTable: d(c, inv(c)) = 0, e.g. d(1,4) = 0,
        ' which is how the appended digit makes the whole code check to zero.
        _inverseTable(0) = 0
        _inverseTable(1) = 4
        _inverseTable(2) = 3
        _inverseTable(3) = 2
        _inverseTable(4) = 1
        _inverseTable(5) = 5
        _inverseTable(6) = 6
        _inverseTable(7) = 7
        _inverseTable(8) = 8
        _inverseTable(9) = 9
    End Sub

    ''' <summary>
    ''' Builds the columns of both lists, then leaves the first database query to Timer1 so it
    ''' starts after the form has loaded instead of inside the Load handler.
    ''' </summary>
    Private Sub frmNursingDataCode_Load(sender As Object, e As EventArgs) Handles Me.Load

        With BetterListView1
            ' Column 0 holds only the type icon; BetterDisplayData and BetterListView1_Click rely
            ' on the subitem indexes fixed by this column order.
            .Columns.Add(0).Text = ""
            .Columns.Item(0).Width = 30
            .Columns.Item(0).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left

            .Columns.Add(1).Text = "รายละเอียด"
            .Columns.Item(1).Width = 200
            .Columns.Item(1).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left

            .Columns.Add(2).Text = "หน่วยบริการ"
            .Columns.Item(2).Width = 150
            .Columns.Item(2).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left

            .Columns.Add(3).Text = "จังหวัด"
            .Columns.Item(3).Width = 150
            .Columns.Item(3).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left

            .Columns.Add(4).Text = "อำเภอ"
            .Columns.Item(4).Width = 150
            .Columns.Item(4).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left

            ' Columns 5 to 7 have zero width: they stay hidden and only carry HOSPCODE, HOSPID and
            ' DATA_TYPE for BetterListView1_Click to read back as subitems 5, 6 and 7.
            .Columns.Add(5).Text = "HOSPCODE"
            .Columns.Item(5).Width = 0
            .Columns.Item(5).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left

            .Columns.Add(6).Text = "DATAID"
            .Columns.Item(6).Width = 0
            .Columns.Item(6).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left

            .Columns.Add(7).Text = "DATA_TYPE"
            .Columns.Item(7).Width = 0
            .Columns.Item(7).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left

        End With

        With BetterListView2
            .Columns.Add(0).Text = ""
            .Columns.Item(0).Width = 30
            .Columns.Item(0).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left

            .Columns.Add(1).Text = "รหัส"
            .Columns.Item(1).Width = 100
            .Columns.Item(1).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left

            .Columns.Add(2).Text = "รายละเอียด"
            .Columns.Item(2).Width = 200
            .Columns.Item(2).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left


        End With

        ' First tick uses the designer's interval; Timer1_Tick then sets 100 ms for later
        ' refreshes started by cmdSave_Click.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' One-shot: the timer switches itself off before ShowData so each enable gives exactly one
    ''' refresh.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Interval = 100
        Timer1.Enabled = False

        ShowData()
    End Sub
    ''' <summary>
    ''' Lists hospital nursing-data groups that still have no standard code, filtered by the ticked
    ''' data-type box.
    ''' </summary>
    Private Sub ShowData()


        Dim sql_a As String = ""

        ' chkAll adds no filter; if no box is ticked the result is the same as chkAll.
        If chkAll.Checked = True Then
            sql_a = ""

        ElseIf chk1.Checked = True Then
            sql_a = " AND DATA_TYPE = '1' "

        ElseIf chk2.Checked = True Then
            sql_a = " AND DATA_TYPE = '2' "

        End If

        ' Rows with an empty or NULL STD_CODE are shown, one per HOSPCODE and HOSPID pair; the
        ' joins add hospital name and the province and district names, so a row with no matching
        ' hospital or area record is left out.
        Dim ds100 As DataSet = ClsBusiness.Lc_Business.SELECT_TABLE("DATA_TYPE,DETAIL,AMPHUR_NAME,PROVINCE_NAME,HOSPNAME,a.HOSPCODE,a.HOSPID", _
                                                            " m_nursing_data a JOIN l_hospitals b ON(a.HOSPCODE = b.HOSPCODE) JOIN l_cat c ON(b.PROVINCE_ID = c.PROVINCE_ID AND b.AMP = c.AMPHUR_ID) ", _
                                                            " WHERE IFNULL(STD_CODE,'') = '' " & sql_a & " GROUP BY a.HOSPCODE,a.HOSPID ")

        If ds100.Tables(0).Rows.Count > 0 Then
            BetterDisplayData(ds100)
            ' Count shown with thousand separators, e.g. 1234 rows gives "1,234".
            Label4.Text = "จำนวน " & ds100.Tables(0).Rows.Count.ToString("#,##0") & " รายการ"
        Else
            BetterListView1.Items.Clear()
            Label4.Text = "จำนวน 0 รายการ"
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds BetterListView1 from the first table of ds, one item per row in query order, with
    ''' redraw and sorting held off until all rows are added.
    ''' </summary>
    Private Sub BetterDisplayData(ByVal ds As DataSet)
        Dim item As DataRow
        Try
            ' Clearing first keeps item index i equal to row index i, which the Items(i) calls
            ' below depend on.
            BetterListView1.Items.Clear()
            BetterListView1.BeginUpdate()
            BetterListView1.SuspendSort()

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                item = ds.Tables(0).Rows(i)

                ' Type "1" gets image 0; any other value, including "2", gets image 1.
                If item("DATA_TYPE") = "1" Then
                    BetterListView1.Items.Add(Me.ImageList1.Images(0)).AlignHorizontalImage = ComponentOwl.BetterListView.BetterListViewImageAlignmentHorizontal.Right
                Else
                    BetterListView1.Items.Add(Me.ImageList1.Images(1)).AlignHorizontalImage = ComponentOwl.BetterListView.BetterListViewImageAlignmentHorizontal.Right
                End If

                ' Subitems are appended in column order, so DETAIL lands at 1 and DATA_TYPE at 7,
                ' matching the indexes read in BetterListView1_Click.
                BetterListView1.Items(i).SubItems.Add(item("DETAIL").ToString).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Default
                BetterListView1.Items(i).SubItems.Add(item("HOSPNAME").ToString).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Default
                BetterListView1.Items(i).SubItems.Add(item("PROVINCE_NAME").ToString).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left
                BetterListView1.Items(i).SubItems.Add(item("AMPHUR_NAME").ToString).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left
                BetterListView1.Items(i).SubItems.Add(item("HOSPCODE").ToString).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left
                BetterListView1.Items(i).SubItems.Add(item("HOSPID").ToString).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left
                BetterListView1.Items(i).SubItems.Add(item("DATA_TYPE").ToString).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left

                ' Shades even rows (0, 2, 4, ...) for alternating stripes.
                If i Mod 2 = 0 Then
                    BetterListView1.Items(i).BackColor = Color.WhiteSmoke
                End If
            Next

            ' Only the visible text columns are fitted; the hidden columns 5 to 7 keep width 0.
            BetterListView1.AutoResizeColumn(1, ComponentOwl.BetterListView.BetterListViewColumnHeaderAutoResizeStyle.ColumnContent)
            BetterListView1.AutoResizeColumn(2, ComponentOwl.BetterListView.BetterListViewColumnHeaderAutoResizeStyle.ColumnContent)
            BetterListView1.AutoResizeColumn(3, ComponentOwl.BetterListView.BetterListViewColumnHeaderAutoResizeStyle.ColumnContent)
            BetterListView1.AutoResizeColumn(4, ComponentOwl.BetterListView.BetterListViewColumnHeaderAutoResizeStyle.ColumnContent)

            BetterListView1.ResumeSort(True)
            BetterListView1.EndUpdate()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString, "Error002", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' chk1, chk2 and chkAll act as one radio group: each click ticks its own box, clears the other
    ''' two and re-queries.
    ''' </summary>
    Private Sub chk1_Click(sender As Object, e As EventArgs) Handles chk1.Click
        chk1.Checked = True
        chk2.Checked = False
        chkAll.Checked = False

        ShowData()
    End Sub

    Private Sub chk2_Click(sender As Object, e As EventArgs) Handles chk2.Click
        chk1.Checked = False
        chk2.Checked = True
        chkAll.Checked = False

        ShowData()
    End Sub

    Private Sub chkAll_Click(sender As Object, e As EventArgs) Handles chkAll.Click
        chk1.Checked = False
        chk2.Checked = False
        chkAll.Checked = True

        ShowData()
    End Sub

    ''' <summary>
    ''' Copies the selected hospital row into the edit fields and shared state so GenCode and
    ''' cmdSave_Click can use it.
    ''' </summary>
    Private Sub BetterListView1_Click(sender As Object, e As EventArgs) Handles BetterListView1.Click
        Dim item As ComponentOwl.BetterListView.BetterListViewItem

        ' With several rows selected, the last one processed wins; with none, the shared fields
        ' keep their earlier values.
        For i As Integer = 0 To BetterListView1.SelectedItems.Count - 1
            item = BetterListView1.SelectedItems(i)

            ' DETAIL also becomes the search text, so Button3 then looks for standards whose text
            ' contains it.
            txtDetail.Text = item.SubItems(1).Text
            txtSearch.Text = item.SubItems(1).Text
            tmpHosID = item.SubItems(6).Text
            tmpHospCode = item.SubItems(5).Text
            tmpDataType = item.SubItems(7).Text

        Next

        ' Syncs the standard-type boxes with the row's type; any value other than "1" is treated
        ' as type 2.
        If tmpDataType = "1" Then
            chk1_2.Checked = True
            chk2_2.Checked = False
        Else
            chk2_2.Checked = True
            chk1_2.Checked = False
        End If


    End Sub


    ''' <summary>
    ''' Runs the standard search on demand; the type boxes alone never trigger it.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        SearchStd()
    End Sub

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal; Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        ' Backslashes are doubled before quotes, e.g. a\b'c becomes a\\b''c; % and _ are left as
        ' they are, so inside LIKE they still act as wildcards.
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fills BetterListView2 with standards that are not 'Inactive', whose text contains txtSearch,
    ''' optionally limited to the ticked type, sorted by text.
    ''' </summary>
    Private Sub SearchStd()

        Dim sql_a As String = ""

        ' With neither type box ticked both types are returned.
        If chk1_2.Checked = True Then
            sql_a = " AND STDTYPE = '1' "

        ElseIf chk2_2.Checked = True Then
            sql_a = " AND STDTYPE = '2' "

        End If

        Dim ds100 As DataSet = ClsBusiness.Lc_Business.SELECT_TABLE("STDCODE,STDTYPE,STDTEXT,FIRST_RELEASE,LAST_RELEASE,VERSION", _
                                                            " l_nursing_data ", _
                                                            " WHERE STATUS_AF <> 'Inactive' AND STDTEXT LIKE '%" & SqlText(txtSearch.Text) & "%'" & sql_a & " ORDER BY STDTEXT ")

        ' An empty result clears the list instead of leaving old matches on screen.
        If ds100.Tables(0).Rows.Count > 0 Then
            BetterDisplayData2(ds100)
        Else
            BetterListView2.Items.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Same rebuild pattern as BetterDisplayData but for the standard list: icon, STDCODE, STDTEXT.
    ''' </summary>
    Private Sub BetterDisplayData2(ByVal ds As DataSet)
        Dim item As DataRow
        Try
            BetterListView2.Items.Clear()
            BetterListView2.BeginUpdate()
            BetterListView2.SuspendSort()

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                item = ds.Tables(0).Rows(i)

                ' Type "1" gets image 0 and anything else image 1, as in the first list.
                If item("STDTYPE") = "1" Then
                    BetterListView2.Items.Add(Me.ImageList1.Images(0)).AlignHorizontalImage = ComponentOwl.BetterListView.BetterListViewImageAlignmentHorizontal.Right
                Else
                    BetterListView2.Items.Add(Me.ImageList1.Images(1)).AlignHorizontalImage = ComponentOwl.BetterListView.BetterListViewImageAlignmentHorizontal.Right
                End If

                BetterListView2.Items(i).SubItems.Add(item("STDCODE").ToString).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Left
                BetterListView2.Items(i).SubItems.Add(item("STDTEXT").ToString).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Default

                If i Mod 2 = 0 Then
                    BetterListView2.Items(i).BackColor = Color.WhiteSmoke
                End If
            Next

            ' Only the text column is fitted to its content; the code column keeps width 100.
            BetterListView2.AutoResizeColumn(2, ComponentOwl.BetterListView.BetterListViewColumnHeaderAutoResizeStyle.ColumnContent)

            BetterListView2.ResumeSort(True)
            BetterListView2.EndUpdate()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString, "Error002", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' chk1_2 and chk2_2 form a two-way radio pair; unlike chk1 and chk2 they do not re-run a
    ''' query.
    ''' </summary>
    Private Sub chk1_2_Click(sender As Object, e As EventArgs) Handles chk1_2.Click
        chk1_2.Checked = True
        chk2_2.Checked = False


    End Sub

    Private Sub chk2_2_Click(sender As Object, e As EventArgs) Handles chk2_2.Click
        chk1_2.Checked = False
        chk2_2.Checked = True

    End Sub

    ''' <summary>
    ''' Issues the next code for the ticked type and shows it; the code is stored only when
    ''' cmdSave_Click runs.
    ''' </summary>
    Private Sub cmdGenCode_Click(sender As Object, e As EventArgs) Handles cmdGenCode.Click

        GenCode()
        txtCode.Text = tmpGencode

    End Sub
    ''' <summary>
    ''' Builds the next code as type prefix plus next record number plus one check digit, and keeps
    ''' RECNO and the type for saving.
    ''' </summary>
    Private Sub GenCode()
        Dim sql_a As String = ""

        ' The code and RECNO are issued for the ticked type, so that type is the one saved with them.
        If chk1_2.Checked = True Then
            sql_a = " WHERE STDTYPE = '1' "
            tmpStdType = "1"

        ElseIf chk2_2.Checked = True Then
            sql_a = " WHERE STDTYPE = '2' "
            tmpStdType = "2"

        End If


        ' Takes the highest RECNO of that type; an empty result means no standard of that type
        ' exists yet.
        Dim ds200 As DataSet = ClsBusiness.Lc_Business.SELECT_TABLE("RECNO", _
                                                            " l_nursing_data ", _
                                                            "" & sql_a & "  ORDER BY RECNO DESC LIMIT 1  ")

        If ds200.Tables(0).Rows.Count > 0 Then

            If chk1_2.Checked = True Then
                ' The Integer sum is stored as text, e.g. RECNO 41 of type 1 gives 100042; the
                ' leading 1 or 2 marks the type.
                tmpGencode = 100000 + CInt(ds200.Tables(0).Rows(0)("RECNO")) + 1

            ElseIf chk2_2.Checked = True Then
                tmpGencode = 200000 + CInt(ds200.Tables(0).Rows(0)("RECNO")) + 1

            End If

            ' The check digit is computed on the six-digit base and appended, so a stored code has
            ' seven digits.
            tmpCheckSum = CheckSum(tmpGencode)
            tmpGencode = tmpGencode & tmpCheckSum

            ' RECNO increases by one per type, matching the number built into the code.
            tmpRecNO = CInt(ds200.Tables(0).Rows(0)("RECNO")) + 1

        Else

            ' First code of a type: record 1, base 100001 or 200001, e.g. 100001 gets check digit
            ' 5 and becomes 1000015.
            If chk1_2.Checked = True Then
                tmpGencode = "100001"
                tmpCheckSum = CheckSum(tmpGencode)
                tmpGencode = "100001" & tmpCheckSum
                tmpRecNO = 1

            ElseIf chk2_2.Checked = True Then
                tmpGencode = "200001"
                tmpCheckSum = CheckSum(tmpGencode)
                tmpGencode = "200001" & tmpCheckSum
                tmpRecNO = 1

            End If
        End If

    End Sub

    ''' <summary>
    ''' Verhoeff check digit for a string of decimal digits: appending it makes the whole number
    ''' validate, catching any single wrong digit and any swap of two adjacent digits.
    ''' </summary>
    Public Shared Function CheckSum(number As String) As Integer
        Dim c As Integer = 0
        Dim len As Integer = number.Length
        Dim i As Integer = 0

        ' Digits are walked right to left, the rightmost getting permutation row 1; an empty
        ' string leaves c at 0 and returns 0.
        While i <= len - 1
            ' Each character must be 0 to 9; any other character gives an index outside the tables
            ' and throws.
            c = _multiplicationTable(c, _permutationTable((i + 1) Mod 8, Convert.ToInt32(number(len - i - 1)) - Convert.ToInt32("0"c)))
            i += 1
        End While

        ' Tracing 100001: c goes 5, 0, 8, 4, 3, 5, and the inverse of 5 is 5, so the check digit
        ' is 5.
        Return _inverseTable(c)
    End Function

    ''' <summary>
    ''' Stores the code as a new standard, links the selected hospital's nursing data to it, then
    ''' refreshes both lists.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' Needs a code in txtCode and a hospital row picked in BetterListView1; STDTYPE and RECNO
        ' come from the last GenCode call.
        If txtCode.Text = "" Or tmpHospCode = "" Then Exit Sub
        ' STDTEXT is taken from txtSearch, not txtDetail; the new row gets status 'New' and a
        ' year-first timestamp at minute resolution.
        ClsBusinessEntity.Lc_BusinessEntity.Insertm_table("l_nursing_data(STDCODE,STDTYPE,STDTEXT,STATUS_AF,D_UPDATE,RECNO)", _
                                                      "'" & SqlText(txtCode.Text) & "','" & tmpStdType & "','" & SqlText(txtSearch.Text) & "','New',DATE_FORMAT(Now(), '%Y%m%d%H%i'),'" & tmpRecNO & "'")


        ' Setting STD_CODE on every row of that HOSPCODE and HOSPID pair is what removes the group
        ' from ShowData's list of uncoded data.
        ClsBusinessEntity.Lc_BusinessEntity.Updatem_table("m_nursing_data", _
                                                          " STD_CODE = '" & SqlText(txtCode.Text) & "'", _
                                                          " HOSPCODE = '" & tmpHospCode & "' AND HOSPID = '" & tmpHosID & "'")

        ' Runs while txtSearch still holds the saved text, so the new standard shows up in
        ' BetterListView2 before the fields are cleared.
        SearchStd()

        txtCode.Text = ""
        txtDetail.Text = ""
        txtSearch.Text = ""

        ' The uncoded list is reloaded by the one-shot timer about 100 ms later instead of by a
        ' direct ShowData call.
        Timer1.Enabled = True

    End Sub


End Class
