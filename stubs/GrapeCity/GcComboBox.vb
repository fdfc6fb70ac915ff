' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors.GcComboBox), written from the program's calls:
' a WinForms ComboBox whose Items are ListItems with sub-items (columns). The list shows the first
' sub-item; SelectedItem is the ListItem, SelectedValue its first sub-item's value. Items made
' invisible are skipped when the user moves the selection.

Imports System.ComponentModel

Namespace GrapeCity.Win.Editors

    Public Class GcComboBox
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly _items As ListItemCollection
        Private ReadOnly _colors As EditorColors
        Private ReadOnly _sideButtons As New SideButtonCollection()
        Private ReadOnly _dropDown As New DropDownOptions()
        Private ReadOnly _spin As New SpinOptions()
        ''' <summary>
        ''' The list column, template, grid-line, header-pane, disabled-item and default-column
        ''' settings are only stored in this stub and never used to draw the drop-down, whereas
        ''' InputMan's GcComboBox draws its list with these columns and headers.
        ''' </summary>
        Private ReadOnly _listColumns As New ListColumnCollection()
        Private ReadOnly _listItemTemplates As New ItemTemplateCollection()
        Private ReadOnly _listGridLines As New ListGridLines()
        Private ReadOnly _listHeaderPane As New ListHeaderPane()
        Private ReadOnly _listDisabledItemStyle As New ListItemStyle()
        Private ReadOnly _listDefaultColumn As New ListDefaultColumn()
        Private _flatStyle As FlatStyleEx = FlatStyleEx.Default
        Private _byCode As Boolean
        Private _lastIndex As Integer = -1
        Private _toolTip As ToolTip

        Public Sub New()
            MyBase.New()
            _items = New ListItemCollection(Me)
            _colors = New EditorColors(Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

#Region "Items and selection"
        Public Shadows ReadOnly Property Items() As ListItemCollection
            Get
                Return _items
            End Get
        End Property

        Friend ReadOnly Property BaseItems() As ObjectCollection
            Get
                Return MyBase.Items
            End Get
        End Property

        Public Shadows Property SelectedIndex() As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                _byCode = True
                Try
                    MyBase.SelectedIndex = value
                Finally
                    _byCode = False
                End Try
            End Set
        End Property

        Public Shadows Property SelectedItem() As ListItem
            Get
                Dim index As Integer = MyBase.SelectedIndex
                If index < 0 OrElse index >= _items.Count Then Return Nothing
                Return _items(index)
            End Get
            Set(ByVal value As ListItem)
                SelectedIndex = If(value Is Nothing, -1, _items.IndexOf(value))
            End Set
        End Property

        ''' <summary>Value of the first sub-item of the selected item; setting it selects the item holding it.</summary>
        Public Shadows Property SelectedValue() As Object
            Get
                Dim item As ListItem = SelectedItem
                If item Is Nothing OrElse item.SubItems.Count = 0 Then Return Nothing
                Return item.SubItems(0).Value
            End Get
            Set(ByVal value As Object)
                For i As Integer = 0 To _items.Count - 1
                    If _items(i).SubItems.Count > 0 AndAlso Object.Equals(_items(i).SubItems(0).Value, value) Then
                        SelectedIndex = i
                        Return
                    End If
                Next
                SelectedIndex = -1
            End Set
        End Property

        ''' <summary>Text of the box; setting it selects the item with that text, "" clears the selection.</summary>
        Public Overrides Property Text() As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                If _items Is Nothing Then
                    MyBase.Text = value
                    Return
                End If
                If String.IsNullOrEmpty(value) Then
                    SelectedIndex = -1
                    MyBase.Text = String.Empty
                    Return
                End If
                For i As Integer = 0 To _items.Count - 1
                    If String.Equals(_items(i).Text, value, StringComparison.Ordinal) Then
                        SelectedIndex = i
                        Return
                    End If
                Next
                MyBase.Text = value
            End Set
        End Property

        ''' <summary>Clears the selection and the text.</summary>
        Public Sub Clear()
            SelectedIndex = -1
            If DropDownStyle <> ComboBoxStyle.DropDownList Then MyBase.Text = String.Empty
        End Sub

        ' An invisible item picked by the user gives way to the next visible one in the direction moved
        ' (or to the item selected before).
        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            Dim index As Integer = MyBase.SelectedIndex
            If _items Is Nothing Then
                MyBase.OnSelectedIndexChanged(e)
                Return
            End If
            If Not _byCode AndAlso index >= 0 AndAlso index < _items.Count AndAlso Not _items(index).Visible Then
                Dim stepDir As Integer = If(index >= _lastIndex, 1, -1)
                Dim target As Integer = _lastIndex
                Dim i As Integer = index + stepDir
                While i >= 0 AndAlso i < _items.Count
                    If _items(i).Visible Then
                        target = i
                        Exit While
                    End If
                    i += stepDir
                End While
                SelectedIndex = target
                Return
            End If
            _lastIndex = index
            If ShowItemTip Then
                If _toolTip Is Nothing Then _toolTip = New ToolTip()
                Dim item As ListItem = SelectedItem
                _toolTip.SetToolTip(Me, If(item Is Nothing, String.Empty, item.ToolTipText))
            End If
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        ''' <summary>Where a new item goes: at the end, or in the order of the sorted list column.</summary>
        Friend Function InsertIndexFor(ByVal item As ListItem, ByVal list As List(Of ListItem)) As Integer
            Dim col As Integer = ListSortColumnIndex
            If col < 0 OrElse col >= _listColumns.Count OrElse _listColumns(col).SortOrder = SortOrder.None Then Return list.Count
            Dim sign As Integer = If(_listColumns(col).SortOrder = SortOrder.Descending, -1, 1)
            Dim key As String = SubItemText(item, col)
            For i As Integer = 0 To list.Count - 1
                If sign * String.CompareOrdinal(key, SubItemText(list(i), col)) < 0 Then Return i
            Next
            Return list.Count
        End Function

        Private Shared Function SubItemText(ByVal item As ListItem, ByVal col As Integer) As String
            If col >= item.SubItems.Count OrElse item.SubItems(col).Value Is Nothing Then Return String.Empty
            Return item.SubItems(col).Value.ToString()
        End Function
#End Region

#Region "Look and settings"
        Public Shadows Property BackColor() As Color
            Get
                Return _colors.BackColor
            End Get
            Set(ByVal value As Color)
                _colors.BackColor = value
            End Set
        End Property

        Public Shadows Property ForeColor() As Color
            Get
                Return _colors.ForeColor
            End Get
            Set(ByVal value As Color)
                _colors.ForeColor = value
            End Set
        End Property

        Public Property DisabledBackColor() As Color
            Get
                Return _colors.DisabledBackColor
            End Get
            Set(ByVal value As Color)
                _colors.DisabledBackColor = value
            End Set
        End Property

        Public Property DisabledForeColor() As Color
            Get
                Return _colors.DisabledForeColor
            End Get
            Set(ByVal value As Color)
                _colors.DisabledForeColor = value
            End Set
        End Property

        Public Property ContentAlignment() As ContentAlignment = Drawing.ContentAlignment.MiddleLeft

        Public Shadows Property FlatStyle() As FlatStyleEx
            Get
                Return _flatStyle
            End Get
            Set(ByVal value As FlatStyleEx)
                _flatStyle = value
                Select Case value
                    Case FlatStyleEx.Flat : MyBase.FlatStyle = Windows.Forms.FlatStyle.Flat
                    Case FlatStyleEx.Popup : MyBase.FlatStyle = Windows.Forms.FlatStyle.Popup
                    Case FlatStyleEx.System : MyBase.FlatStyle = Windows.Forms.FlatStyle.System
                    Case Else : MyBase.FlatStyle = Windows.Forms.FlatStyle.Standard
                End Select
            End Set
        End Property

        ''' <summary>Allowed-character format of the edit part (kept; the list decides what can be chosen).</summary>
        Public Shadows Property Format() As String = String.Empty

        Public Shadows ReadOnly Property DropDown() As DropDownOptions
            Get
                Return _dropDown
            End Get
        End Property

        ''' <summary>Largest height of the drop-down list.</summary>
        Public Property DropDownMaxHeight() As Integer
            Get
                Return MyBase.DropDownHeight
            End Get
            Set(ByVal value As Integer)
                If value > 0 Then MyBase.DropDownHeight = value
            End Set
        End Property

        Public ReadOnly Property SideButtons() As SideButtonCollection
            Get
                Return _sideButtons
            End Get
        End Property

        Public ReadOnly Property Spin() As SpinOptions
            Get
                Return _spin
            End Get
        End Property

        Public ReadOnly Property ListColumns() As ListColumnCollection
            Get
                Return _listColumns
            End Get
        End Property

        Public ReadOnly Property ListItemTemplates() As ItemTemplateCollection
            Get
                Return _listItemTemplates
            End Get
        End Property

        Public ReadOnly Property ListGridLines() As ListGridLines
            Get
                Return _listGridLines
            End Get
        End Property

        Public ReadOnly Property ListHeaderPane() As ListHeaderPane
            Get
                Return _listHeaderPane
            End Get
        End Property

        Public ReadOnly Property ListDisabledItemStyle() As ListItemStyle
            Get
                Return _listDisabledItemStyle
            End Get
        End Property

        Public ReadOnly Property ListDefaultColumn() As ListDefaultColumn
            Get
                Return _listDefaultColumn
            End Get
        End Property

        ''' <summary>Column whose values order the items as they are added (-1: in the order added).</summary>
        Public Property ListSortColumnIndex() As Integer = -1

        Public Property AutoConvert() As Boolean = True

        Public Property ScrollBars() As ScrollBars = ScrollBars.Vertical

        ''' <summary>Shows the ToolTipText of the selected item as the box's tool tip.</summary>
        Public Property ShowItemTip() As Boolean

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            If _colors IsNot Nothing Then _colors.Apply()
            MyBase.OnEnabledChanged(e)
        End Sub

        Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
            ' The WinForms base constructor sets colours before this class is initialised.
            If _colors IsNot Nothing Then _colors.OnBaseBackColorChanged()
            MyBase.OnBackColorChanged(e)
        End Sub

        Protected Overrides Sub OnForeColorChanged(ByVal e As EventArgs)
            If _colors IsNot Nothing Then _colors.OnBaseForeColorChanged()
            MyBase.OnForeColorChanged(e)
        End Sub
#End Region

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
