<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddHosp
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtHospcode = New System.Windows.Forms.TextBox()
        Me.txtHospname = New System.Windows.Forms.Label()
        Me.txtHospsize = New System.Windows.Forms.TextBox()
        Me.dtpDateStart = New System.Windows.Forms.DateTimePicker()
        Me.dtpDateMaStart = New System.Windows.Forms.DateTimePicker()
        Me.dtpDateMaEnd = New System.Windows.Forms.DateTimePicker()
        Me.chkActivate = New System.Windows.Forms.CheckBox()
        Me.chkPayment = New System.Windows.Forms.CheckBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Labels
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Text = "รหัสหน่วยบริการ"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 77)
        Me.Label2.Text = "ขนาด"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 108)
        Me.Label3.Text = "วันที่เริ่ม Activate"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 139)
        Me.Label4.Text = "เริ่ม MA"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 170)
        Me.Label5.Text = "สิ้นสุด Activate"
        '
        'txtHospcode
        '
        Me.txtHospcode.Location = New System.Drawing.Point(130, 12)
        Me.txtHospcode.MaxLength = 5
        Me.txtHospcode.Name = "txtHospcode"
        Me.txtHospcode.Size = New System.Drawing.Size(80, 25)
        '
        'txtHospname
        '
        Me.txtHospname.BackColor = System.Drawing.Color.Beige
        Me.txtHospname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHospname.Location = New System.Drawing.Point(130, 43)
        Me.txtHospname.Name = "txtHospname"
        Me.txtHospname.Size = New System.Drawing.Size(260, 24)
        '
        'txtHospsize
        '
        Me.txtHospsize.Location = New System.Drawing.Point(130, 74)
        Me.txtHospsize.Name = "txtHospsize"
        Me.txtHospsize.Size = New System.Drawing.Size(80, 25)
        '
        'Date pickers: unchecked means no date
        '
        Me.dtpDateStart.CustomFormat = "dd/MM/yyyy"
        Me.dtpDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateStart.Location = New System.Drawing.Point(130, 105)
        Me.dtpDateStart.Name = "dtpDateStart"
        Me.dtpDateStart.ShowCheckBox = True
        Me.dtpDateStart.Checked = False
        Me.dtpDateStart.Size = New System.Drawing.Size(150, 25)
        Me.dtpDateMaStart.CustomFormat = "dd/MM/yyyy"
        Me.dtpDateMaStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateMaStart.Location = New System.Drawing.Point(130, 136)
        Me.dtpDateMaStart.Name = "dtpDateMaStart"
        Me.dtpDateMaStart.ShowCheckBox = True
        Me.dtpDateMaStart.Checked = False
        Me.dtpDateMaStart.Size = New System.Drawing.Size(150, 25)
        Me.dtpDateMaEnd.CustomFormat = "dd/MM/yyyy"
        Me.dtpDateMaEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateMaEnd.Location = New System.Drawing.Point(130, 167)
        Me.dtpDateMaEnd.Name = "dtpDateMaEnd"
        Me.dtpDateMaEnd.ShowCheckBox = True
        Me.dtpDateMaEnd.Checked = False
        Me.dtpDateMaEnd.Size = New System.Drawing.Size(150, 25)
        '
        'chkActivate
        '
        Me.chkActivate.AutoSize = True
        Me.chkActivate.Location = New System.Drawing.Point(130, 200)
        Me.chkActivate.Name = "chkActivate"
        Me.chkActivate.Text = "Activate"
        Me.chkActivate.UseVisualStyleBackColor = True
        '
        'chkPayment
        '
        Me.chkPayment.AutoSize = True
        Me.chkPayment.Location = New System.Drawing.Point(230, 200)
        Me.chkPayment.Name = "chkPayment"
        Me.chkPayment.Text = "ชำระเงินแล้ว"
        Me.chkPayment.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Image = Global.MyPCU_Update.My.Resources.Resources.a_save
        Me.cmdSave.Location = New System.Drawing.Point(294, 232)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(96, 30)
        Me.cmdSave.Text = "บันทึก"
        Me.cmdSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'frmAddHosp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 274)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.txtHospcode, Me.txtHospname, Me.txtHospsize, Me.dtpDateStart, Me.dtpDateMaStart, Me.dtpDateMaEnd, Me.chkActivate, Me.chkPayment, Me.cmdSave})
        Me.Font = New System.Drawing.Font("Leelawadee UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmAddHosp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "หน่วยบริการ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtHospcode As System.Windows.Forms.TextBox
    Friend WithEvents txtHospname As System.Windows.Forms.Label
    Friend WithEvents txtHospsize As System.Windows.Forms.TextBox
    Friend WithEvents dtpDateStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDateMaStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDateMaEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkActivate As System.Windows.Forms.CheckBox
    Friend WithEvents chkPayment As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
End Class
