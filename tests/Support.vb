Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts from the same database rows and a dc.ini beside the test host (the program
''' reads Application.StartupPath &amp; "\dc.ini"), and closes every form it left open.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Const ConnStr As String = "server=127.0.0.1;port=3306;database=mypcu2020;user id=mypcu;password=mypcu2020"
    Protected Shared ReadOnly DcIni As String = Path.Combine(Application.StartupPath, "dc.ini")
    Private ReadOnly Failures As New List(Of Exception)

    Protected Sub New()
        Exec("DELETE FROM m_mypcu2020; DELETE FROM l_hospitals; DELETE FROM l_cat; DELETE FROM m_nursing_data; DELETE FROM l_nursing_data; DELETE FROM his43.l_tmt;" &
             "UPDATE l_version SET VERSION = NULL, PROGRAM_FILE = NULL;" &
             "INSERT INTO l_cat VALUES ('50','01','เชียงใหม่','เมืองเชียงใหม่'),('50','02','เชียงใหม่','จอมทอง'),('10','01','กรุงเทพมหานคร','พระนคร');" &
             "INSERT INTO l_hospitals VALUES ('00001','รพ.สต.หนึ่ง','50','01'),('00002','รพ.สต.สอง','50','02'),('00003','รพ.สต.สาม','10','01'),('00004','รพ.สต.สี่','10','01');" &
             "INSERT INTO m_mypcu2020 VALUES ('00001','S','20240315',NULL,'20250314','1','1','650101','20240315093000'),('00002','M','20240101',NULL,NULL,'0','0',NULL,NULL),('00003','L',NULL,NULL,NULL,'1','0',NULL,NULL);" &
             "INSERT INTO m_nursing_data VALUES ('00001','1','1','ปวดศีรษะ',NULL),('00002','7','1','ไข้สูง',NULL),('00001','2','2','ความดันโลหิตสูง',NULL),('00003','9','1','มีรหัสแล้ว','2000017');" &
             "INSERT INTO l_nursing_data (STDCODE,STDTYPE,STDTEXT,STATUS_AF,RECNO) VALUES ('2000017','2','ความดันโลหิตต่ำ','New',1),('2000020','2','ความดันโลหิตเดิม','Inactive',2);")
        WriteDcIni("mypcu2020")
        vTmpHcode = ""
    End Sub

    Protected Shared Sub WriteDcIni(ByVal password As String)
        File.WriteAllText(DcIni, "[Database]" & vbCrLf & "Host=" & Encode("127.0.0.1") & vbCrLf & "Port=" & Encode("3306") & vbCrLf &
                          "User=" & Encode("mypcu") & vbCrLf & "Pwd=" & Encode(password) & vbCrLf & "DbName=" & Encode("mypcu2020") & vbCrLf)
    End Sub

    Protected Shared Sub Exec(ByVal sql As String, ParamArray values() As MySqlParameter)
        MySqlHelper.ExecuteNonQuery(ConnStr, sql, values)
    End Sub

    Protected Shared Function Scalar(ByVal sql As String) As Object
        Return MySqlHelper.ExecuteScalar(ConnStr, sql)
    End Function

    ''' <summary>Shows the main window as the program's start does and waits for its list.</summary>
    Protected Shared Function StartMain() As frmAdminUpdate
        Dim Main As New frmAdminUpdate
        Main.Show()
        PumpUntil(Function() Main.Label4.Text.EndsWith("รายการ"))
        Return Main
    End Function

    Protected Shared Sub PumpUntil(ByVal condition As Func(Of Boolean))
        Dim Limit As Date = Date.Now.AddSeconds(20)
        Do Until condition()
            If Date.Now > Limit Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Raises OnClick (or another On... handler) as the mouse does; a check box toggles first.</summary>
    Protected Shared Sub Click(ByVal target As Control, Optional ByVal handler As String = "OnClick")
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(target, {EventArgs.Empty})
    End Sub

    ''' <summary>The rows of a list, each as its column texts.</summary>
    Protected Shared Function Rows(ByVal list As ListView) As List(Of String())
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray()).ToList()
    End Function

    ''' <summary>
    ''' Runs answer on the next visible form that matches, from inside the loop that shows it (a
    ''' dialog or message box), then closes that form if it is still open.
    ''' </summary>
    Protected Sub WhenOpen(ByVal match As Func(Of Form, Boolean), ByVal answer As Action(Of Form))
        Dim Tick As New Timer With {.Interval = 50}
        AddHandler Tick.Tick, Sub()
                                  Dim Found As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso match(f))
                                  If Found Is Nothing Then Exit Sub
                                  Tick.Stop()
                                  Try
                                      answer(Found)
                                  Catch ex As Exception
                                      Failures.Add(ex)
                                  End Try
                                  If Found.Visible Then Found.Close()
                              End Sub
        Tick.Start()
    End Sub

    Protected Sub WhenOpen(Of T As Form)(ByVal answer As Action(Of T))
        WhenOpen(Function(f) TypeOf f Is T, Sub(f) answer(CType(f, T)))
    End Sub

    ''' <summary>Answers the next message box and adds its text to the list it returns.</summary>
    Protected Function WhenMessage() As List(Of String)
        Dim Texts As New List(Of String)
        WhenOpen(Function(f) f.GetType().Name = "MessageBoxForm",
                 Sub(f) Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))))
        Return Texts
    End Function

    ''' <summary>Answers the next file dialog with the given path, as a user types it and presses Open.</summary>
    Protected Sub WhenFileDialog(ByVal fileName As String)
        WhenOpen(Function(f) f.GetType().Name = "DialogForm",
                 Sub(f)
                     f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                     f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                 End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Application.DoEvents()
        If Failures.Count > 0 Then Throw New AggregateException(Failures)
    End Sub
End Class
