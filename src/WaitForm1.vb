''' <summary>The wait form that SplashScreenManager2 shows while the unit list loads.</summary>
Public Class WaitForm1
    Inherits DevExpress.XtraWaitForm.WaitForm

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        ShowInTaskbar = False
        ClientSize = New Size(240, 60)
        Controls.Add(New Label With {.Text = "กำลังโหลดข้อมูล กรุณารอสักครู่...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .BorderStyle = BorderStyle.FixedSingle})
    End Sub
End Class
