' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors list items), written from the program's calls:
' the items of a GcComboBox. Each item has sub-items (columns); the first one is the text shown.

Imports System.Collections.ObjectModel

Namespace GrapeCity.Win.Editors.Items

    ''' <summary>An item of a combo box with its sub-items.</summary>
    Public Class ComboBoxItem
        Private ReadOnly _subItems As New SubItemCollection()

        Public ReadOnly Property SubItems() As SubItemCollection
            Get
                Return _subItems
            End Get
        End Property
    End Class

End Namespace

Namespace GrapeCity.Win.Editors

    ''' <summary>One column value of a list item.</summary>
    Public Class SubItem
        Public Property Value() As Object
    End Class

    Public Class SubItemCollection
        Inherits Collection(Of SubItem)

        ''' <summary>Adds a sub-item holding value.</summary>
        Public Overloads Function Add(ByVal value As Object) As SubItem
            Dim s As SubItem = TryCast(value, SubItem)
            If s Is Nothing Then s = New SubItem() With {.Value = value}
            MyBase.Add(s)
            Return s
        End Function

        Public Sub AddRange(ByVal subItems As SubItem())
            For Each s As SubItem In subItems
                MyBase.Add(s)
            Next
        End Sub
    End Class

    ''' <summary>A row of a GcComboBox list: its text is the value of the first sub-item.</summary>
    Public Class ListItem
        Inherits Items.ComboBoxItem

        Public Property Visible() As Boolean = True
        Public Property Checked() As Boolean
        Public Property ToolTipText() As String = String.Empty

        Public Property Text() As String
            Get
                If SubItems.Count = 0 OrElse SubItems(0).Value Is Nothing Then Return String.Empty
                Return SubItems(0).Value.ToString()
            End Get
            Set(ByVal value As String)
                If SubItems.Count = 0 Then
                    SubItems.Add(value)
                Else
                    SubItems(0).Value = value
                End If
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>
    ''' The items of a GcComboBox, kept in step with the WinForms ComboBox list that shows them.
    ''' With ListSortColumnIndex set, items are placed in the order of that column.
    ''' </summary>
    Public Class ListItemCollection
        Implements IEnumerable

        Private ReadOnly _owner As GcComboBox
        Private ReadOnly _list As New List(Of ListItem)

        Friend Sub New(ByVal owner As GcComboBox)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As ListItem
            Get
                Return _list(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _list.Count
            End Get
        End Property

        ''' <summary>Adds an item whose first sub-item is text; returns its index.</summary>
        Public Function Add(ByVal text As String) As Integer
            Dim item As New ListItem()
            item.SubItems.Add(text)
            Return Add(item)
        End Function

        Public Function Add(ByVal item As ListItem) As Integer
            Dim index As Integer = _owner.InsertIndexFor(item, _list)
            _list.Insert(index, item)
            _owner.BaseItems.Insert(index, item)
            Return index
        End Function

        Public Sub AddRange(ByVal items As ListItem())
            For Each i As ListItem In items
                Add(i)
            Next
        End Sub

        Public Sub Clear()
            _list.Clear()
            _owner.BaseItems.Clear()
        End Sub

        Public Sub RemoveAt(ByVal index As Integer)
            _list.RemoveAt(index)
            _owner.BaseItems.RemoveAt(index)
        End Sub

        Friend Function IndexOf(ByVal item As ListItem) As Integer
            Return _list.IndexOf(item)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

#Region "List settings"
    ''' <summary>Caption of a list column.</summary>
    Public Class ListColumnHeader
        Public Property Text() As String = String.Empty
    End Class

    ''' <summary>Default look of the sub-items of a column.</summary>
    Public Class DefaultSubItem
        Public Property Padding() As Padding
    End Class

    ''' <summary>A column of the drop-down list of a GcComboBox.</summary>
    Public Class ListColumn
        Private ReadOnly _header As New ListColumnHeader()
        Private _defaultSubItem As New DefaultSubItem()

        Public ReadOnly Property Header() As ListColumnHeader
            Get
                Return _header
            End Get
        End Property

        Public Property DefaultSubItem() As DefaultSubItem
            Get
                Return _defaultSubItem
            End Get
            Set(ByVal value As DefaultSubItem)
                _defaultSubItem = value
            End Set
        End Property

        Public Property AutoWidth() As Boolean
        Public Property Width() As Integer = 100
        Public Property Visible() As Boolean = True
        Public Property SortOrder() As SortOrder = SortOrder.None
    End Class

    Public Class ListColumnCollection
        Inherits Collection(Of ListColumn)

        Public Sub AddRange(ByVal columns As ListColumn())
            For Each c As ListColumn In columns
                Add(c)
            Next
        End Sub
    End Class

    ''' <summary>Height and font of the rows of the drop-down list.</summary>
    Public Class ItemTemplate
        Public Property AutoItemHeight() As Boolean = True
        Public Property Height() As Integer = 15
        Public Property Font() As Font
    End Class

    Public Class ItemTemplateCollection
        Inherits Collection(Of ItemTemplate)
    End Class

    ''' <summary>A grid line of the drop-down list.</summary>
    Public Class Line
        Friend ReadOnly Style As LineStyle
        Friend ReadOnly Color As Color

        Public Sub New(ByVal style As LineStyle, ByVal color As Color)
            Me.Style = style
            Me.Color = color
        End Sub
    End Class

    Public Class ListGridLines
        Public Property VerticalLines() As Line = New Line(LineStyle.None, Color.Empty)
    End Class

    Public Class ListHeaderPane
        Public Property Height() As Integer = 19
        Public Property Visible() As Boolean = True
    End Class

    ''' <summary>Colours of list items that are disabled.</summary>
    Public Class ListItemStyle
        Public Property BackColor() As Color = Color.Empty
        Public Property ForeColor() As Color = Color.Empty
    End Class

    ''' <summary>Settings that apply to every list column.</summary>
    Public Class ListDefaultColumn
        Public Property AutoWidth() As Boolean
        Public Property DefaultSubItem() As DefaultSubItem = New DefaultSubItem()
    End Class
#End Region

End Namespace
