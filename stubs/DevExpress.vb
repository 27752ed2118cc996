' Stand-in for the DevExpress WinForms controls (not served by any registry): only the members
' that the program's forms call, built over plain Windows Forms.
Imports System.ComponentModel

Namespace DevExpress.Utils
    Public Class AppearanceOptions
        Public Property UseFont As Boolean
    End Class

    Public Class AppearanceObject
        Public ReadOnly Property Options As New AppearanceOptions
    End Class
End Namespace

Namespace DevExpress.XtraEditors

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
    End Class

    Public NotInheritable Class XtraMessageBox
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    Public Class XtraOpenFileDialog
        Inherits Component
        Public Property FileName As String = ""

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    ''' <summary>
    ''' A drop-down list of the rows of Properties.DataSource, shown by DisplayMember. EditValue is
    ''' the ValueMember value of the chosen row, Nothing until one is chosen.
    ''' </summary>
    Public Class LookUpEdit
        Inherits ComboBox

        Private _editValue As Object
        Private _filling As Boolean

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            DrawMode = DrawMode.OwnerDrawFixed
            Properties = New Repository.RepositoryItemLookUpEdit(Me)
        End Sub

        Public ReadOnly Property Properties As Repository.RepositoryItemLookUpEdit

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(ByVal value As Object)
                Dim rows As DataTable = Properties.Table
                Dim index As Integer = -1
                If rows IsNot Nothing AndAlso value IsNot Nothing Then
                    For i As Integer = 0 To rows.Rows.Count - 1
                        If Object.Equals(rows.Rows(i)(Properties.ValueMember), value) Then index = i : Exit For
                    Next
                End If
                _filling = True
                SelectedIndex = index
                _filling = False
                ChangeEditValue(value)
            End Set
        End Property

        ''' <summary>Lists the rows again; EditValue goes back to Nothing without raising the event.</summary>
        Friend Sub Fill()
            _filling = True
            Items.Clear()
            Dim rows As DataTable = Properties.Table
            If rows IsNot Nothing AndAlso rows.Columns.Contains(Properties.DisplayMember) Then
                For Each row As DataRow In rows.Rows
                    Items.Add(row(Properties.DisplayMember).ToString())
                Next
            End If
            SelectedIndex = -1
            _editValue = Nothing
            _filling = False
        End Sub

        ''' <summary>Mono's ComboBox in DropDownList style draws no Thai text, so the items are drawn here.</summary>
        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then TextRenderer.DrawText(e.Graphics, Items(e.Index).ToString(), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.VerticalCenter)
            MyBase.OnDrawItem(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If _filling OrElse SelectedIndex < 0 Then Return
            ChangeEditValue(Properties.Table.Rows(SelectedIndex)(Properties.ValueMember))
        End Sub

        Private Sub ChangeEditValue(ByVal value As Object)
            If Object.Equals(_editValue, value) Then Return
            _editValue = value
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItemLookUpEdit
        Implements ISupportInitialize

        Private ReadOnly _owner As LookUpEdit

        Friend Sub New(ByVal owner As LookUpEdit)
            _owner = owner
        End Sub

        Public Property DataSource As Object
        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""
        Public Property ShowHeader As Boolean = True
        ''' <summary>
        ''' NullText is stored but never drawn: with no row chosen this stub shows an empty box,
        ''' while DevExpress shows the NullText there.
        ''' </summary>
        Public Property NullText As String = ""
        Public ReadOnly Property Buttons As New Controls.EditorButtonCollection
        Public ReadOnly Property Columns As New LookUp.LookUpColumnInfoCollection

        Friend ReadOnly Property Table As DataTable
            Get
                Return TryCast(DataSource, DataTable)
            End Get
        End Property

        ''' <summary>Takes DataSource and DisplayMember: the rows are listed again.</summary>
        Public Sub ForceInitialize()
            _owner.Fill()
        End Sub

        ''' <summary>One column for each column of the DataSource, all visible.</summary>
        Public Sub PopulateColumns()
            Columns.Clear()
            If Table Is Nothing Then Return
            For Each column As DataColumn In Table.Columns
                Columns.Add(New LookUp.LookUpColumnInfo(column.ColumnName))
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Combo
    End Enum

    Public Class EditorButton
        Public ReadOnly Property Kind As ButtonPredefines

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

End Namespace

Namespace DevExpress.XtraEditors.LookUp
    Public Class LookUpColumnInfo
        Public ReadOnly Property FieldName As String
        Public Property Visible As Boolean = True

        Public Sub New(ByVal fieldName As String)
            Me.FieldName = fieldName
        End Sub
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits List(Of LookUpColumnInfo)
    End Class
End Namespace

Namespace DevExpress.XtraWaitForm
    Public Class WaitForm
        Inherits Form
    End Class
End Namespace

Namespace DevExpress.XtraSplashScreen

    ''' <summary>Shows an instance of the wait form type over its parent while work runs.</summary>
    Public Class SplashScreenManager
        Inherits Component

        Private ReadOnly _parent As Form
        Private ReadOnly _formType As Type
        Private _waitForm As Form

        Public Property ClosingDelay As Integer

        ''' <summary>
        ''' useFadeIn and useFadeOut are ignored and ClosingDelay is never read, whereas DevExpress
        ''' uses them to fade the wait form in and out and to delay its closing.
        ''' </summary>
        Public Sub New(ByVal parentForm As Form, ByVal formType As Type, ByVal useFadeIn As Boolean, ByVal useFadeOut As Boolean)
            _parent = parentForm
            _formType = formType
        End Sub

        ''' <summary>
        ''' The wait form is created and shown on the calling thread, so it repaints only when that
        ''' thread is free; DevExpress shows its wait form on a separate thread.
        ''' </summary>
        Public Sub ShowWaitForm()
            _waitForm = CType(Activator.CreateInstance(_formType), Form)
            _waitForm.StartPosition = FormStartPosition.CenterParent
            _waitForm.Show(_parent)
            _waitForm.Refresh()
        End Sub

        Public Sub CloseWaitForm()
            If _waitForm Is Nothing Then Return
            _waitForm.Close()
            _waitForm = Nothing
        End Sub
    End Class

End Namespace
