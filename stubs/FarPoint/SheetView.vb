' Stand-in for FarPoint Spread for Windows Forms (FarPoint.Win.Spread.SheetView), written from the program's calls.
' A sheet keeps its values in a DefaultSheetDataModel (rows of values), its columns, headers, active cell
' and selection. The FpSpread that shows it repaints whenever the sheet changes.

Imports System.ComponentModel
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>Cells that hand out Cell objects: the data area of a sheet and its column header.</summary>
    Friend Interface ICellOwner
        Function GetInfo(ByVal row As Integer, ByVal column As Integer, ByVal create As Boolean) As CellInfo
        Function GetCellValue(ByVal row As Integer, ByVal column As Integer) As Object
        Sub SetCellValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
        Function CellTypeAt(ByVal row As Integer, ByVal column As Integer) As BaseCellType
        Sub Changed()
    End Interface

    ''' <summary>One sheet of a spread.</summary>
    Public Class SheetView
        Inherits Component
        Implements ISupportInitialize, ICellOwner

        Friend Owner As FpSpread
        Private _model As DefaultSheetDataModel
        Private _models As SheetViewModels
        Private _columns As ColumnCollection
        Private _rows As RowCollection
        Private _cells As Cells
        Private _columnHeader As ColumnHeader
        Private _rowHeader As RowHeader
        Private _columnFooter As ColumnFooter
        Private _filterBar As FilterBar
        Private _alternatingRows As AlternatingRowCollection
        Friend ReadOnly Selections As New List(Of CellRange)
        Private _activeRow As Integer
        Private _activeColumn As Integer
        Private _initializing As Boolean

        Public Sub New()
            Reset()
        End Sub

        ''' <summary>Puts the sheet back to an empty sheet with default settings.</summary>
        Public Sub Reset()
            _model = New DefaultSheetDataModel()
            _model.Sheet = Me
            _models = New SheetViewModels(_model)
            _columns = New ColumnCollection()
            _rows = New RowCollection(Me)
            _cells = New Cells(Me)
            _columnHeader = New ColumnHeader(Me)
            _rowHeader = New RowHeader()
            _columnFooter = New ColumnFooter()
            _filterBar = New FilterBar()
            _alternatingRows = New AlternatingRowCollection()
            Selections.Clear()
            _activeRow = 0
            _activeColumn = 0
            SheetName = ""
            Protect = True
            OperationMode = OperationMode.Normal
            SelectionStyle = SelectionStyles.SelectionColors
            SelectionBackColor = Color.Empty
            Changed()
        End Sub

#Region " Settings "
        Public Property SheetName() As String
        Public Property ReferenceStyle() As ReferenceStyle
        Public Property VisualStyles() As FarPoint.Win.VisualStyles
        ''' <summary>When True (default), locked cells and columns can't be edited.</summary>
        Public Property Protect() As Boolean
        Public Property FrozenColumnCount() As Integer
        Public Property FrozenRowCount() As Integer
        Public Property OperationMode() As OperationMode
        Public Property SelectionStyle() As SelectionStyles
        Public Property SelectionBackColor() As Color
        Public Property SelectionPolicy() As SelectionPolicy
        Public Property SelectionUnit() As SelectionUnit
#End Region

#Region " Structure "
        Public ReadOnly Property Models() As SheetViewModels
            Get
                Return _models
            End Get
        End Property

        Public Property ColumnCount() As Integer
            Get
                Return _model.ColumnCount
            End Get
            Set(ByVal value As Integer)
                _columns.EnsureCount(value)
                _model.ColumnCount = value
                If _activeColumn >= value Then _activeColumn = value - 1
            End Set
        End Property

        Public Property RowCount() As Integer
            Get
                Return _model.RowCount
            End Get
            Set(ByVal value As Integer)
                _model.RowCount = value
            End Set
        End Property

        Public ReadOnly Property Columns() As ColumnCollection
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property Rows() As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Cells() As Cells
            Get
                Return _cells
            End Get
        End Property

        Public ReadOnly Property ColumnHeader() As ColumnHeader
            Get
                Return _columnHeader
            End Get
        End Property

        Public ReadOnly Property RowHeader() As RowHeader
            Get
                Return _rowHeader
            End Get
        End Property

        Public ReadOnly Property ColumnFooter() As ColumnFooter
            Get
                Return _columnFooter
            End Get
        End Property

        Public ReadOnly Property FilterBar() As FilterBar
            Get
                Return _filterBar
            End Get
        End Property

        Public ReadOnly Property AlternatingRows() As AlternatingRowCollection
            Get
                Return _alternatingRows
            End Get
        End Property

        Public Sub AddRows(ByVal row As Integer, ByVal count As Integer)
            _model.AddRows(row, count)
        End Sub

        Public Sub RemoveRows(ByVal row As Integer, ByVal count As Integer)
            _model.RemoveRows(row, count)
        End Sub

        Public Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object
            Return _model.GetValue(row, column)
        End Function

        ''' <summary>The cell type that applies to a cell: its own, else its column's (Nothing: general).</summary>
        Public Function GetCellType(ByVal row As Integer, ByVal column As Integer) As BaseCellType
            ' Only the column's cell type is looked up, and the row argument is ignored, because
            ' cells and rows here have no CellType of their own. In Spread, a type set on the cell
            ' or its row takes precedence over the column's.
            Return CellTypeAt(row, column)
        End Function
#End Region

#Region " Active cell and selection "
        Public Property ActiveRowIndex() As Integer
            Get
                Return _activeRow
            End Get
            Set(ByVal value As Integer)
                If _activeRow <> value Then
                    If Owner IsNot Nothing Then Owner.EndEdit(True)
                    _activeRow = value
                    Changed()
                End If
            End Set
        End Property

        Public Property ActiveColumnIndex() As Integer
            Get
                Return _activeColumn
            End Get
            Set(ByVal value As Integer)
                If _activeColumn <> value Then
                    If Owner IsNot Nothing Then Owner.EndEdit(True)
                    _activeColumn = value
                    Changed()
                End If
            End Set
        End Property

        ''' <summary>Selects a block of cells. The sheet keeps one selection (single selection policy).</summary>
        Public Sub AddSelection(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            ' SelectionPolicy is stored but never read, so every call replaces the earlier block,
            ' even under a multi-range policy. In Spread, AddSelection adds the block to the ones
            ' already selected.
            Selections.Clear()
            Selections.Add(New CellRange(row, column, rowCount, columnCount))
            Changed()
        End Sub

        Public Sub ClearSelection()
            Selections.Clear()
            Changed()
        End Sub

        ''' <summary>Drops the selected blocks that take in any of the given rows.</summary>
        Public Sub RemoveSelection(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            ' The column and columnCount arguments are ignored, and each block that touches any of
            ' the rows is dropped whole. Spread deselects only the cells of the given range.
            Selections.RemoveAll(Function(r) Enumerable.Range(row, Math.Max(rowCount, 1)).Any(Function(i) r.ContainsRow(i)))
            Changed()
        End Sub

        Public ReadOnly Property SelectionCount() As Integer
            Get
                Return Selections.Count
            End Get
        End Property

        Public Function IsAnyCellInRowSelected(ByVal row As Integer) As Boolean
            Return Selections.Any(Function(r) r.ContainsRow(row))
        End Function

        ''' <summary>True when the cell is drawn as selected (whole rows in the row-selecting modes).</summary>
        Friend Function IsSelected(ByVal row As Integer, ByVal column As Integer) As Boolean
            If SelectsRows() Then Return IsAnyCellInRowSelected(row)
            Return Selections.Any(Function(r) r.Contains(row, column))
        End Function

        Friend Function SelectsRows() As Boolean
            Return SelectionUnit = SelectionUnit.Row OrElse OperationMode = OperationMode.SingleSelect _
                OrElse OperationMode = OperationMode.RowMode
        End Function
#End Region

#Region " Internal "
        Friend ReadOnly Property DataModel() As DefaultSheetDataModel
            Get
                Return _model
            End Get
        End Property

        Friend Function CellTypeAt(ByVal row As Integer, ByVal column As Integer) As BaseCellType Implements ICellOwner.CellTypeAt
            If column < 0 OrElse column >= ColumnCount Then Return Nothing
            Return _columns.Get(column).CellType
        End Function

        Friend Function GetInfo(ByVal row As Integer, ByVal column As Integer, ByVal create As Boolean) As CellInfo Implements ICellOwner.GetInfo
            If row < 0 OrElse row >= _model.Rows.Count OrElse column < 0 OrElse column >= ColumnCount Then Return Nothing
            Dim data As RowData = _model.Rows(row)
            If data.Cells(column) Is Nothing AndAlso create Then data.Cells(column) = New CellInfo()
            Return data.Cells(column)
        End Function

        Friend Function GetCellValue(ByVal row As Integer, ByVal column As Integer) As Object Implements ICellOwner.GetCellValue
            Return _model.GetValue(row, column)
        End Function

        Friend Sub SetCellValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object) Implements ICellOwner.SetCellValue
            _model.SetValue(row, column, value)
        End Sub

        ''' <summary>True when the user may edit the cell.</summary>
        Friend Function CanEdit(ByVal row As Integer, ByVal column As Integer) As Boolean
            If OperationMode <> OperationMode.Normal AndAlso OperationMode <> OperationMode.RowMode Then Return False
            If row < 0 OrElse row >= RowCount OrElse column < 0 OrElse column >= ColumnCount Then Return False
            Return Not (Protect AndAlso _columns.Get(column).Locked)
        End Function

        Friend Sub RowsInserted(ByVal row As Integer, ByVal count As Integer)
            If Owner IsNot Nothing Then Owner.EndEdit(True)
        End Sub

        Friend Sub RowsRemoved(ByVal row As Integer, ByVal count As Integer)
            If Owner IsNot Nothing Then Owner.EndEdit(False)
            If _activeRow >= RowCount Then _activeRow = RowCount - 1
            Selections.RemoveAll(Function(r) r.Row >= RowCount)
        End Sub

        Friend Sub Changed() Implements ICellOwner.Changed
            If Not _initializing AndAlso Owner IsNot Nothing Then Owner.SheetChanged(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Changed()
        End Sub
#End Region

    End Class

    ''' <summary>The models of a sheet (SheetView.Models).</summary>
    Public Class SheetViewModels
        Private ReadOnly _data As ISheetDataModel

        Friend Sub New(ByVal data As ISheetDataModel)
            _data = data
        End Sub

        Public ReadOnly Property Data() As ISheetDataModel
            Get
                Return _data
            End Get
        End Property
    End Class

    ''' <summary>A cell of a sheet or of its column header, by row and column.</summary>
    Public Class Cell
        Private ReadOnly _owner As ICellOwner
        Private ReadOnly _row As Integer
        Private ReadOnly _column As Integer

        Friend Sub New(ByVal owner As ICellOwner, ByVal row As Integer, ByVal column As Integer)
            _owner = owner
            _row = row
            _column = column
        End Sub

        Public Property Value() As Object
            Get
                Return _owner.GetCellValue(_row, _column)
            End Get
            Set(ByVal value As Object)
                _owner.SetCellValue(_row, _column, value)
            End Set
        End Property

        ''' <summary>The value as the cell type formats it; set, the text is parsed by the cell type.</summary>
        Public Property Text() As String
            Get
                Return BaseCellType.FormatFor(_owner.CellTypeAt(_row, _column), Value)
            End Get
            Set(ByVal value As String)
                Me.Value = BaseCellType.ParseFor(_owner.CellTypeAt(_row, _column), value)
            End Set
        End Property

        Public Property ColumnSpan() As Integer
            Get
                Dim info As CellInfo = _owner.GetInfo(_row, _column, False)
                Return If(info Is Nothing, 1, info.ColumnSpan)
            End Get
            Set(ByVal value As Integer)
                Dim info As CellInfo = _owner.GetInfo(_row, _column, True)
                If info IsNot Nothing Then
                    info.ColumnSpan = Math.Max(1, value)
                    _owner.Changed()
                End If
            End Set
        End Property

        Public Property HorizontalAlignment() As CellHorizontalAlignment
            Get
                Dim info As CellInfo = _owner.GetInfo(_row, _column, False)
                Return If(info Is Nothing OrElse Not info.HorizontalAlignment.HasValue, CellHorizontalAlignment.General, info.HorizontalAlignment.Value)
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                Dim info As CellInfo = _owner.GetInfo(_row, _column, True)
                If info IsNot Nothing Then
                    info.HorizontalAlignment = value
                    _owner.Changed()
                End If
            End Set
        End Property
    End Class

    ''' <summary>The cells of a sheet or header: Cells(row, column) and Cells.Get(row, column).</summary>
    Public Class Cells
        Private ReadOnly _owner As ICellOwner

        Friend Sub New(ByVal owner As ICellOwner)
            _owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Cell
            Get
                Return New Cell(_owner, row, column)
            End Get
        End Property

        Public Function [Get](ByVal row As Integer, ByVal column As Integer) As Cell
            Return New Cell(_owner, row, column)
        End Function
    End Class

    ''' <summary>A column: its header label, width, alignment, cell type and lock.</summary>
    Public Class Column
        Private _width As Single = 60.0!
        Private _visible As Boolean = True

        Public Property Label() As String
        Public Property Resizable() As Boolean = True
        Public Property VerticalAlignment() As CellVerticalAlignment
        Public Property HorizontalAlignment() As CellHorizontalAlignment
        Public Property CellType() As BaseCellType
        Public Property Locked() As Boolean
        Public Property Font() As Font
        Public Property TabStop() As Boolean = True
        Public Property VisualStyles() As FarPoint.Win.VisualStyles

        Public Property Width() As Single
            Get
                Return _width
            End Get
            Set(ByVal value As Single)
                _width = Math.Max(0, value)
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
            End Set
        End Property
    End Class

    ''' <summary>The columns of a sheet or header area: Get(index) and the Default column settings.</summary>
    Public Class ColumnCollection
        Private ReadOnly _items As New List(Of Column)
        Private ReadOnly _default As New Column()

        Public Function [Get](ByVal index As Integer) As Column
            EnsureCount(index + 1)
            Return _items(index)
        End Function

        Public ReadOnly Property [Default]() As Column
            Get
                Return _default
            End Get
        End Property

        Friend Sub EnsureCount(ByVal count As Integer)
            While _items.Count < count
                Dim c As New Column()
                c.Resizable = _default.Resizable
                _items.Add(c)
            End While
        End Sub
    End Class

    ''' <summary>A row: height and visibility. Rows of a sheet keep these with the row's data.</summary>
    Public Class Row
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _index As Integer
        Private _height As Single = -1
        Private _visible As Boolean = True

        Friend Sub New(ByVal sheet As SheetView, ByVal index As Integer)
            _sheet = sheet
            _index = index
        End Sub

        ''' <summary>
        ''' For sheet rows these settings live only on the Row object. Get builds a new Row on each
        ''' call, so a value set through Rows(i) is gone on the next Rows(i). In Spread it stays
        ''' with the row.
        ''' </summary>
        Public Property Resizable() As Boolean = True
        Public Property TabStop() As Boolean = True
        Public Property VisualStyles() As FarPoint.Win.VisualStyles

        Private ReadOnly Property Data() As RowData
            Get
                If _sheet Is Nothing OrElse _index < 0 OrElse _index >= _sheet.DataModel.Rows.Count Then Return Nothing
                Return _sheet.DataModel.Rows(_index)
            End Get
        End Property

        ''' <summary>Height in pixels (-1 until set: the default height).</summary>
        Public Property Height() As Single
            Get
                Dim d As RowData = Data
                Return If(d Is Nothing, _height, d.Height)
            End Get
            Set(ByVal value As Single)
                Dim d As RowData = Data
                If d Is Nothing Then _height = value Else d.Height = value
                If _sheet IsNot Nothing Then _sheet.Changed()
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Dim d As RowData = Data
                Return If(d Is Nothing, _visible, d.Visible)
            End Get
            Set(ByVal value As Boolean)
                Dim d As RowData = Data
                If d Is Nothing Then _visible = value Else d.Visible = value
                If _sheet IsNot Nothing Then _sheet.Changed()
            End Set
        End Property
    End Class

    ''' <summary>The rows of a sheet (backed by its data) or of a header area (kept here).</summary>
    Public Class RowCollection
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _items As New List(Of Row)
        Private ReadOnly _default As New Row(Nothing, -1)

        Friend Sub New(ByVal sheet As SheetView)
            _sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                Return [Get](index)
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As Row
            If _sheet IsNot Nothing Then Return New Row(_sheet, index)
            While _items.Count <= index
                _items.Add(New Row(Nothing, -1))
            End While
            Return _items(index)
        End Function

        Public ReadOnly Property [Default]() As Row
            Get
                Return _default
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                ' For a header area, Count is the number of rows fetched so far through Get, not
                ' the header's RowCount, and Remove does nothing there. In Spread,
                ' ColumnHeader.Rows.Count follows ColumnHeader.RowCount.
                Return If(_sheet Is Nothing, _items.Count, _sheet.RowCount)
            End Get
        End Property

        Public Sub Remove(ByVal row As Integer, ByVal count As Integer)
            If _sheet IsNot Nothing Then _sheet.RemoveRows(row, count)
        End Sub
    End Class

    ''' <summary>Back colours that alternate from row to row: row i takes entry (i Mod Count).</summary>
    Public Class AlternatingRowCollection
        Friend ReadOnly Items As New List(Of AlternatingRow)

        Public Function [Get](ByVal index As Integer) As AlternatingRow
            While Items.Count <= index
                Items.Add(New AlternatingRow())
            End While
            Return Items(index)
        End Function
    End Class

    Public Class AlternatingRow
        Public Property BackColor() As Color
    End Class

    ''' <summary>The column header area: header cells (labels), header rows and their settings.</summary>
    Public Class ColumnHeader
        Implements ICellOwner

        Private ReadOnly _sheet As SheetView
        Private ReadOnly _cells As Cells
        Private ReadOnly _info As New Dictionary(Of Long, CellInfo)
        Private ReadOnly _rows As New RowCollection(Nothing)
        Private ReadOnly _columns As New ColumnCollection()
        Private ReadOnly _defaultStyle As New NamedStyle()
        Private _rowCount As Integer = 1

        Friend Sub New(ByVal sheet As SheetView)
            _sheet = sheet
            _cells = New Cells(Me)
        End Sub

        Public ReadOnly Property Cells() As Cells
            Get
                Return _cells
            End Get
        End Property

        Public ReadOnly Property Rows() As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Columns() As ColumnCollection
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property DefaultStyle() As NamedStyle
            Get
                Return _defaultStyle
            End Get
        End Property

        Public Property AutoText() As HeaderAutoText

        Public Property RowCount() As Integer
            Get
                Return _rowCount
            End Get
            Set(ByVal value As Integer)
                _rowCount = Math.Max(0, value)
                Changed()
            End Set
        End Property

        Friend Function GetInfo(ByVal row As Integer, ByVal column As Integer, ByVal create As Boolean) As CellInfo Implements ICellOwner.GetInfo
            If row < 0 OrElse column < 0 Then Return Nothing
            Dim key As Long = CLng(row) * 100000L + column
            Dim info As CellInfo = Nothing
            If Not _info.TryGetValue(key, info) AndAlso create Then
                info = New CellInfo()
                _info(key) = info
            End If
            Return info
        End Function

        Friend Function GetCellValue(ByVal row As Integer, ByVal column As Integer) As Object Implements ICellOwner.GetCellValue
            Dim info As CellInfo = GetInfo(row, column, False)
            Return If(info Is Nothing, Nothing, info.Value)
        End Function

        Friend Sub SetCellValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object) Implements ICellOwner.SetCellValue
            Dim info As CellInfo = GetInfo(row, column, True)
            If info IsNot Nothing Then
                info.Value = value
                Changed()
            End If
        End Sub

        Friend Function CellTypeAt(ByVal row As Integer, ByVal column As Integer) As BaseCellType Implements ICellOwner.CellTypeAt
            Return Nothing
        End Function

        Friend Sub Changed() Implements ICellOwner.Changed
            _sheet.Changed()
        End Sub
    End Class

    ''' <summary>The row header area (row numbers).</summary>
    Public Class RowHeader
        Private ReadOnly _columns As New ColumnCollection()
        Private ReadOnly _rows As New RowCollection(Nothing)

        Friend Sub New()
            _columns.Get(0).Width = 35
        End Sub

        Public ReadOnly Property Columns() As ColumnCollection
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property Rows() As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public Property Visible() As Boolean = True
        Public Property ColumnCount() As Integer = 1
    End Class

    ''' <summary>The column footer area (not shown).</summary>
    Public Class ColumnFooter
        Private ReadOnly _columns As New ColumnCollection()

        Public ReadOnly Property Columns() As ColumnCollection
            Get
                Return _columns
            End Get
        End Property
    End Class

    ''' <summary>The filter bar area (not shown).</summary>
    Public Class FilterBar
        Private ReadOnly _defaultStyle As New NamedStyle()

        Public ReadOnly Property DefaultStyle() As NamedStyle
            Get
                Return _defaultStyle
            End Get
        End Property
    End Class

End Namespace
