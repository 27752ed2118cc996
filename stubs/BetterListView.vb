' Stand-in for ComponentOwl.BetterListView (not served by any registry): only the members that
' the program's forms call, built over a Windows Forms ListView in Details view. It never sorts.
Imports System.ComponentModel

Namespace ComponentOwl.BetterListView

    Public Enum TextAlignmentHorizontal
        [Default]
        Left
        Center
    End Enum

    Public Enum BetterListViewImageAlignmentHorizontal
        Center
        Right
    End Enum

    Public Enum BetterListViewColumnHeaderAutoResizeStyle
        ColumnContent
        ContentAndHeader
    End Enum

    Public Enum BetterListViewHeaderStyle
        Clickable
    End Enum

    Public Class BetterListViewSelectedItemsChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class BetterListView
        Inherits ListView
        Implements ISupportInitialize

        Public Event SelectedItemsChanged(ByVal sender As Object, ByVal eventArgs As BetterListViewSelectedItemsChangedEventArgs)

        Public Sub New()
            View = View.Details
            FullRowSelect = True
            SmallImageList = New ImageList()
            Columns = New BetterListViewColumnHeaderCollection(Me)
            Items = New BetterListViewItemCollection(Me)
        End Sub

        Public Shadows ReadOnly Property Columns As BetterListViewColumnHeaderCollection
        Public Shadows ReadOnly Property Items As BetterListViewItemCollection

        Friend ReadOnly Property ListItems As ListViewItemCollection
            Get
                Return MyBase.Items
            End Get
        End Property

        ''' <summary>
        ''' The getter always returns Clickable, and the setter ignores its value and sets
        ''' Clickable, whereas the library's property keeps whatever style it is given.
        ''' </summary>
        Public Shadows Property HeaderStyle As BetterListViewHeaderStyle
            Get
                Return BetterListViewHeaderStyle.Clickable
            End Get
            Set(ByVal value As BetterListViewHeaderStyle)
                MyBase.HeaderStyle = ColumnHeaderStyle.Clickable
            End Set
        End Property

        Public Sub SuspendSort()
        End Sub

        Public Sub ResumeSort(ByVal sortNow As Boolean)
        End Sub

        Public Overloads Sub AutoResizeColumn(ByVal columnIndex As Integer, ByVal style As BetterListViewColumnHeaderAutoResizeStyle)
            ' ContentAndHeader maps to HeaderSize, which in Windows Forms sizes a column to its
            ' header text alone, not to the wider of header and contents as the library's
            ' ContentAndHeader does.
            MyBase.AutoResizeColumn(columnIndex, If(style = BetterListViewColumnHeaderAutoResizeStyle.ColumnContent, ColumnHeaderAutoResizeStyle.ColumnContent, ColumnHeaderAutoResizeStyle.HeaderSize))
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedItemsChanged(Me, New BetterListViewSelectedItemsChangedEventArgs())
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class BetterListViewColumnHeader
        Inherits ColumnHeader

        Public Property AlignHorizontal As TextAlignmentHorizontal
            Get
                Return If(TextAlign = HorizontalAlignment.Center, TextAlignmentHorizontal.Center, TextAlignmentHorizontal.Left)
            End Get
            Set(ByVal value As TextAlignmentHorizontal)
                TextAlign = If(value = TextAlignmentHorizontal.Center, HorizontalAlignment.Center, HorizontalAlignment.Left)
            End Set
        End Property
    End Class

    Public Class BetterListViewColumnHeaderCollection
        Private ReadOnly _owner As ListView

        Friend Sub New(ByVal owner As ListView)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As BetterListViewColumnHeader
            Get
                Return CType(_owner.Columns(index), BetterListViewColumnHeader)
            End Get
        End Property

        ''' <summary>Appends a new column; the index names it as the caller counts.</summary>
        Public Function Add(ByVal index As Integer) As BetterListViewColumnHeader
            Dim column As New BetterListViewColumnHeader()
            _owner.Columns.Add(column)
            Return column
        End Function
    End Class

    Public Class BetterListViewItem
        Inherits ListViewItem

        Public Property AlignHorizontalImage As BetterListViewImageAlignmentHorizontal

        Public Sub New(ByVal text As String)
            MyBase.New(text)
            SubItems = New BetterListViewSubItemCollection(Me)
        End Sub

        Public Shadows ReadOnly Property SubItems As BetterListViewSubItemCollection
    End Class

    Public Class BetterListViewSubItem
        Inherits ListViewItem.ListViewSubItem

        Public Property AlignHorizontal As TextAlignmentHorizontal

        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub
    End Class

    ''' <summary>SubItems(0) is the item's own text; Add appends a column's text.</summary>
    Public Class BetterListViewSubItemCollection
        Private ReadOnly _owner As ListViewItem

        Friend Sub New(ByVal owner As ListViewItem)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As ListViewItem.ListViewSubItem
            Get
                Return _owner.SubItems(index)
            End Get
        End Property

        Public Function Add(ByVal text As String) As BetterListViewSubItem
            Dim subItem As New BetterListViewSubItem(text)
            _owner.SubItems.Add(subItem)
            Return subItem
        End Function
    End Class

    Public Class BetterListViewItemCollection
        Private ReadOnly _owner As BetterListView

        Friend Sub New(ByVal owner As BetterListView)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As BetterListViewItem
            Get
                Return CType(_owner.ListItems(index), BetterListViewItem)
            End Get
        End Property

        Public Function Add(ByVal image As Image) As BetterListViewItem
            Return Add(image, "")
        End Function

        ''' <summary>Adds an item that shows the image and the text in the first column.</summary>
        Public Function Add(ByVal image As Image, ByVal text As String) As BetterListViewItem
            Dim item As New BetterListViewItem(text)
            _owner.SmallImageList.Images.Add(image)
            item.ImageIndex = _owner.SmallImageList.Images.Count - 1
            _owner.ListItems.Add(item)
            Return item
        End Function

        Public Sub Clear()
            _owner.ListItems.Clear()
            _owner.SmallImageList.Images.Clear()
        End Sub
    End Class

End Namespace
