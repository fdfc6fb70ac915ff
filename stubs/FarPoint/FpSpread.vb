' Stand-in for FarPoint Spread for Windows Forms (FarPoint.Win.Spread.FpSpread), written from the program's calls.
' A Control that draws its active sheet (column header, row header, cells), scrolls, keeps the active
' cell and the selection, lets the user edit unlocked cells (a text box, or an FpCheckBox for check box
' cells) and raises CellClick, CellDoubleClick, SelectionChanged, EditModeOn and EditModeOff from the
' user's clicks and keys.

Imports System.ComponentModel
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>Arguments of CellClick and CellDoubleClick. Cancel stops the grid's own handling of the click.</summary>
    Public Class CellClickEventArgs
        Inherits EventArgs

        Private ReadOnly _row As Integer
        Private ReadOnly _columnHeader As Boolean

        Friend Sub New(ByVal row As Integer, ByVal columnHeader As Boolean)
            _row = row
            _columnHeader = columnHeader
        End Sub

        ''' <summary>
        ''' Only the row and the column-header flag are carried here; Spread's own click arguments
        ''' also report the column, the mouse button and the click position, which this stub does
        ''' not offer.
        ''' </summary>
        Public ReadOnly Property Row() As Integer
            Get
                Return _row
            End Get
        End Property

        ''' <summary>True when the click was on the column header.</summary>
        Public ReadOnly Property ColumnHeader() As Boolean
            Get
                Return _columnHeader
            End Get
        End Property

        Public Property Cancel() As Boolean
    End Class

    ''' <summary>Arguments of SelectionChanged: the block the user selected.</summary>
    Public Class SelectionChangedEventArgs
        Inherits EventArgs

        Private ReadOnly _range As CellRange

        Friend Sub New(ByVal range As CellRange)
            _range = range
        End Sub

        Public ReadOnly Property Range() As CellRange
            Get
                Return _range
            End Get
        End Property
    End Class

    ''' <summary>The sheets of a spread.</summary>
    Public Class SheetViewCollection
        Private ReadOnly _owner As FpSpread
        Private ReadOnly _items As New List(Of SheetView)

        Friend Sub New(ByVal owner As FpSpread)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal sheets As SheetView())
            For Each s As SheetView In sheets
                s.Owner = _owner
                _items.Add(s)
            Next
            _owner.SheetChanged(_owner.ActiveSheet)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As SheetView
            Get
                Return _items(index)
            End Get
        End Property

        Friend ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property
    End Class

    ''' <summary>The spread grid control.</summary>
    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Private Const DefaultRowHeight As Integer = 20
        Private Const DefaultHeaderHeight As Integer = 20

        Private ReadOnly _sheets As SheetViewCollection
        Private ReadOnly _namedStyles As New NamedStyleCollection()
        Private ReadOnly _vScroll As New VScrollBar()
        Private ReadOnly _hScroll As New HScrollBar()
        Private _topRow As Integer
        Private _leftColumn As Integer
        Private _initializing As Boolean
        Private _updatingBars As Boolean
        Private _editor As Control
        Private _editRow As Integer
        Private _editColumn As Integer
        Private _endingEdit As Boolean
        Private _layoutDirty As Boolean

        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)
        Public Event SelectionChanged As EventHandler(Of SelectionChangedEventArgs)
        Public Event EditModeOn As EventHandler
        Public Event EditModeOff As EventHandler

        Public Sub New()
            _sheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint _
                     Or ControlStyles.Selectable Or ControlStyles.ResizeRedraw, True)
            _vScroll.Visible = False
            _hScroll.Visible = False
            AddHandler _vScroll.ValueChanged, AddressOf ScrollBarMoved
            AddHandler _hScroll.ValueChanged, AddressOf ScrollBarMoved
            Controls.Add(_vScroll)
            Controls.Add(_hScroll)
        End Sub

#Region " Settings "
        Public ReadOnly Property Sheets() As SheetViewCollection
            Get
                Return _sheets
            End Get
        End Property

        ''' <summary>
        ''' This always gives the first sheet and cannot be set, unlike Spread, where ActiveSheet
        ''' (and ActiveSheetIndex) can be set to make any sheet in Sheets the active one.
        ''' </summary>
        Public ReadOnly Property ActiveSheet() As SheetView
            Get
                Return If(_sheets.Count > 0, _sheets(0), Nothing)
            End Get
        End Property

        Public ReadOnly Property NamedStyles() As NamedStyleCollection
            Get
                Return _namedStyles
            End Get
        End Property

        ''' <summary>
        ''' These settings are only stored. Apart from Skin, which painting reads, none of them
        ''' changes what this stub draws or how it reacts, unlike Spread, where they govern zoom,
        ''' split boxes, scroll bar tracking, selection blocks and scroll tips.
        ''' </summary>
        Public Property Skin() As SpreadSkin
        Public Property FocusRenderer() As Object
        Public Property AllowUserZoom() As Boolean
        Public Property ColumnSplitBoxPolicy() As SplitBoxPolicy
        Public Property RowSplitBoxPolicy() As SplitBoxPolicy
        Public Property ScrollBarTrackPolicy() As ScrollBarTrackPolicy
        Public Property SelectionBlockOptions() As SelectionBlockOptions
        Public Property ScrollTipPolicy() As ScrollTipPolicy

        Private _hPolicy As ScrollBarPolicy
        Private _vPolicy As ScrollBarPolicy

        Public Property HorizontalScrollBarPolicy() As ScrollBarPolicy
            Get
                Return _hPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                _hPolicy = value
                UpdateView()
            End Set
        End Property

        Public Property VerticalScrollBarPolicy() As ScrollBarPolicy
            Get
                Return _vPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                _vPolicy = value
                UpdateView()
            End Set
        End Property

        ''' <summary>The control the active cell is being edited with (Nothing when not editing).</summary>
        Public ReadOnly Property EditingControl() As Control
            Get
                Return _editor
            End Get
        End Property
#End Region

#Region " Viewport "
        ''' <summary>
        ''' All three arguments are ignored, unlike Spread, which can split the view into several
        ''' row and column viewports and makes the chosen one active.
        ''' </summary>
        Public Sub SetActiveViewport(ByVal sheetIndex As Integer, ByVal rowViewportIndex As Integer, ByVal columnViewportIndex As Integer)
            ' The grid has one viewport.
        End Sub

        ''' <summary>
        ''' The viewport index is ignored and the one scroll position comes back for any index,
        ''' whereas Spread returns the top row of the viewport asked for.
        ''' </summary>
        Public Function GetViewportTopRow(ByVal rowViewportIndex As Integer) As Integer
            If _layoutDirty Then Relayout()
            Return _topRow
        End Function

        Public Sub SetViewportTopRow(ByVal rowViewportIndex As Integer, ByVal row As Integer)
            _topRow = row
            UpdateView()
        End Sub

        ''' <summary>
        ''' The sheet index is ignored and the scroll position of the one view changes, unlike
        ''' Spread, where the index picks the sheet whose viewport scrolls.
        ''' </summary>
        Public Sub SetViewportTopRow(ByVal sheetIndex As Integer, ByVal rowViewportIndex As Integer, ByVal row As Integer)
            SetViewportTopRow(rowViewportIndex, row)
        End Sub

        Public Sub SetViewportLeftColumn(ByVal columnViewportIndex As Integer, ByVal column As Integer)
            _leftColumn = column
            UpdateView()
        End Sub

        Public Sub SetViewportLeftColumn(ByVal sheetIndex As Integer, ByVal columnViewportIndex As Integer, ByVal column As Integer)
            SetViewportLeftColumn(columnViewportIndex, column)
        End Sub

        ''' <summary>Scrolls so that the active cell shows.</summary>
        Public Sub ShowActiveCell(ByVal vertical As VerticalPosition, ByVal horizontal As HorizontalPosition)
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing Then Return
            ScrollTo(sheet.ActiveRowIndex, sheet.ActiveColumnIndex, vertical = VerticalPosition.Bottom, horizontal = HorizontalPosition.Right)
        End Sub

        Private Sub ScrollTo(ByVal row As Integer, ByVal column As Integer, ByVal rowAtBottom As Boolean, ByVal columnAtRight As Boolean)
            If _layoutDirty Then Relayout()
            Dim sheet As SheetView = ActiveSheet
            If row >= 0 AndAlso row < sheet.RowCount Then
                Dim fit As Integer = RowsThatFit(row, -1)
                If rowAtBottom OrElse row >= _topRow + RowsThatFit(_topRow, 1) Then
                    _topRow = row - fit + 1
                ElseIf row < _topRow Then
                    _topRow = row
                End If
            End If
            If column >= 0 AndAlso column < sheet.ColumnCount Then
                If Hidden(column) Then
                    _leftColumn = column
                ElseIf columnAtRight OrElse ColumnRight(column) > DataRight() Then
                    While _leftColumn < column AndAlso ColumnRight(column) > DataRight()
                        _leftColumn += 1
                    End While
                End If
            End If
            UpdateView()
        End Sub
#End Region

#Region " Layout "
        Private Function RowHeight(ByVal sheet As SheetView, ByVal row As Integer) As Integer
            Dim data As RowData = sheet.DataModel.Rows(row)
            If Not data.Visible Then Return 0
            Return If(data.Height > 0, CInt(data.Height), DefaultRowHeight)
        End Function

        Private Function ColumnWidth(ByVal sheet As SheetView, ByVal column As Integer) As Integer
            Dim c As Column = sheet.Columns.Get(column)
            Return If(c.Visible, CInt(c.Width), 0)
        End Function

        Private Function RowHeaderWidth() As Integer
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing OrElse Not sheet.RowHeader.Visible Then Return 0
            Dim w As Integer = 0
            For i As Integer = 0 To sheet.RowHeader.ColumnCount - 1
                w += CInt(sheet.RowHeader.Columns.Get(i).Width)
            Next
            Return w
        End Function

        Private Function HeaderRowHeight(ByVal row As Integer) As Integer
            Dim h As Single = ActiveSheet.ColumnHeader.Rows.Get(row).Height
            Return If(h > 0, CInt(h), DefaultHeaderHeight)
        End Function

        Private Function ColumnHeaderHeight() As Integer
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing Then Return 0
            Dim h As Integer = 0
            For r As Integer = 0 To sheet.ColumnHeader.RowCount - 1
                h += HeaderRowHeight(r)
            Next
            Return h
        End Function

        Private Function DataRight() As Integer
            Return ClientSize.Width - If(_vScroll.Visible, _vScroll.Width, 0)
        End Function

        Private Function DataBottom() As Integer
            Return ClientSize.Height - If(_hScroll.Visible, _hScroll.Height, 0)
        End Function

        ''' <summary>Right edge of a column as drawn from the current left column.</summary>
        Private Function ColumnRight(ByVal column As Integer) As Integer
            Dim x As Integer = RowHeaderWidth()
            For c As Integer = 0 To column
                If Not Hidden(c) Then x += ColumnWidth(ActiveSheet, c)
            Next
            Return x
        End Function

        ''' <summary>A column scrolled out of view: the frozen columns (FrozenColumnCount) stay in view left of the scrolled ones.</summary>
        Private Function Hidden(ByVal column As Integer) As Boolean
            Return column >= ActiveSheet.FrozenColumnCount AndAlso column < _leftColumn
        End Function

        ''' <summary>The first column drawn.</summary>
        Private Function FirstColumn() As Integer
            Return If(ActiveSheet.FrozenColumnCount > 0, 0, _leftColumn)
        End Function

        ''' <summary>How many rows fit from a row, going down (direction 1) or up (direction -1).</summary>
        Private Function RowsThatFit(ByVal fromRow As Integer, ByVal direction As Integer) As Integer
            Dim sheet As SheetView = ActiveSheet
            Dim room As Integer = DataBottom() - ColumnHeaderHeight()
            Dim n As Integer = 0
            Dim r As Integer = fromRow
            While r >= 0 AndAlso r < sheet.RowCount
                room -= RowHeight(sheet, r)
                If room < 0 Then Exit While
                n += 1
                r += direction
            End While
            Return Math.Max(1, n)
        End Function

        Private Function TotalColumnsWidth(ByVal sheet As SheetView) As Integer
            Dim w As Integer = RowHeaderWidth()
            For c As Integer = 0 To sheet.ColumnCount - 1
                w += ColumnWidth(sheet, c)
            Next
            Return w
        End Function

        Private Function TotalRowsHeight(ByVal sheet As SheetView) As Integer
            Dim h As Integer = ColumnHeaderHeight()
            For r As Integer = 0 To sheet.RowCount - 1
                h += RowHeight(sheet, r)
            Next
            Return h
        End Function

        Private Sub UpdateView()
            Relayout()
            Invalidate()
        End Sub

        ''' <summary>Clamps the scroll position and shows or hides the scroll bars.</summary>
        Private Sub Relayout()
            Dim sheet As SheetView = ActiveSheet
            If _initializing OrElse sheet Is Nothing Then Return
            _layoutDirty = False
            _topRow = Math.Max(0, Math.Min(_topRow, sheet.RowCount - 1))
            _leftColumn = Math.Max(0, Math.Min(_leftColumn, sheet.ColumnCount - 1))
            _updatingBars = True
            Try
                Dim needV As Boolean = TotalRowsHeight(sheet) > ClientSize.Height
                Dim needH As Boolean = TotalColumnsWidth(sheet) > ClientSize.Width - If(needV, _vScroll.Width, 0)
                _vScroll.Visible = _vPolicy = ScrollBarPolicy.Always OrElse (_vPolicy = ScrollBarPolicy.AsNeeded AndAlso needV)
                _hScroll.Visible = _hPolicy = ScrollBarPolicy.Always OrElse (_hPolicy = ScrollBarPolicy.AsNeeded AndAlso needH)
                Dim barW As Integer = If(_vScroll.Visible, _vScroll.Width, 0)
                Dim barH As Integer = If(_hScroll.Visible, _hScroll.Height, 0)
                _vScroll.SetBounds(ClientSize.Width - _vScroll.Width, 0, _vScroll.Width, Math.Max(0, ClientSize.Height - barH))
                _hScroll.SetBounds(0, ClientSize.Height - _hScroll.Height, Math.Max(0, ClientSize.Width - barW), _hScroll.Height)
                Dim pageRows As Integer = RowsThatFit(_topRow, 1)
                _vScroll.Minimum = 0
                _vScroll.LargeChange = pageRows
                _vScroll.SmallChange = 1
                _vScroll.Maximum = Math.Max(0, sheet.RowCount - 1)
                _vScroll.Value = Math.Min(_topRow, _vScroll.Maximum)
                _hScroll.Minimum = 0
                _hScroll.LargeChange = 1
                _hScroll.SmallChange = 1
                _hScroll.Maximum = Math.Max(0, sheet.ColumnCount - 1)
                _hScroll.Value = Math.Min(_leftColumn, _hScroll.Maximum)
            Finally
                _updatingBars = False
            End Try
            If _editor IsNot Nothing Then _editor.Bounds = Rectangle.Inflate(CellBounds(_editRow, _editColumn), -1, -1)
        End Sub

        Private Sub ScrollBarMoved(ByVal sender As Object, ByVal e As EventArgs)
            If _updatingBars Then Return
            If sender Is _vScroll Then _topRow = _vScroll.Value Else _leftColumn = _hScroll.Value
            UpdateView()
        End Sub

        ''' <summary>Called by a sheet whenever its data, structure or selection changes: lays out again at the next paint.</summary>
        Friend Sub SheetChanged(ByVal sheet As SheetView)
            If sheet IsNot Nothing AndAlso sheet Is ActiveSheet Then
                _layoutDirty = True
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            UpdateView()
        End Sub

        ''' <summary>The first column of the span that covers a cell (the cell itself when none does).</summary>
        Private Function SpanStart(ByVal sheet As SheetView, ByVal row As Integer, ByVal column As Integer) As Integer
            For k As Integer = column - 1 To 0 Step -1
                Dim info As CellInfo = sheet.GetInfo(row, k, False)
                If info IsNot Nothing AndAlso info.ColumnSpan > column - k Then Return k
            Next
            Return column
        End Function

        Private Function CellBounds(ByVal row As Integer, ByVal column As Integer) As Rectangle
            Dim sheet As SheetView = ActiveSheet
            Dim y As Integer = ColumnHeaderHeight()
            For r As Integer = _topRow To row - 1
                y += RowHeight(sheet, r)
            Next
            Dim x As Integer = RowHeaderWidth()
            For c As Integer = 0 To column - 1
                If Not Hidden(c) Then x += ColumnWidth(sheet, c)
            Next
            Dim w As Integer = 0
            Dim info As CellInfo = sheet.GetInfo(row, column, False)
            Dim span As Integer = If(info Is Nothing, 1, info.ColumnSpan)
            For c As Integer = column To Math.Min(sheet.ColumnCount, column + span) - 1
                w += ColumnWidth(sheet, c)
            Next
            Return New Rectangle(x, y, w, RowHeight(sheet, row))
        End Function

        Private Enum Area
            None
            ColumnHeader
            RowHeader
            Corner
            Cell
        End Enum

        Private Function HitTest(ByVal p As Point, ByRef row As Integer, ByRef column As Integer) As Area
            If _layoutDirty Then Relayout()
            Dim sheet As SheetView = ActiveSheet
            row = -1
            column = -1
            If sheet Is Nothing OrElse p.X >= DataRight() OrElse p.Y >= DataBottom() Then Return Area.None
            Dim headerH As Integer = ColumnHeaderHeight()
            Dim rowHeaderW As Integer = RowHeaderWidth()
            If p.X >= rowHeaderW Then
                Dim x As Integer = rowHeaderW
                For c As Integer = 0 To sheet.ColumnCount - 1
                    If Hidden(c) Then Continue For
                    Dim w As Integer = ColumnWidth(sheet, c)
                    If p.X >= x AndAlso p.X < x + w Then
                        column = c
                        Exit For
                    End If
                    x += w
                Next
                If column < 0 Then Return Area.None
            End If
            If p.Y < headerH Then
                Dim y As Integer = 0
                For r As Integer = 0 To sheet.ColumnHeader.RowCount - 1
                    y += HeaderRowHeight(r)
                    If p.Y < y Then
                        row = r
                        Exit For
                    End If
                Next
                Return If(column < 0, Area.Corner, Area.ColumnHeader)
            End If
            Dim top As Integer = headerH
            For r As Integer = _topRow To sheet.RowCount - 1
                Dim h As Integer = RowHeight(sheet, r)
                If p.Y >= top AndAlso p.Y < top + h Then
                    row = r
                    Exit For
                End If
                top += h
            Next
            If row < 0 Then Return Area.None
            If column < 0 Then Return Area.RowHeader
            column = SpanStart(sheet, row, column)
            Return Area.Cell
        End Function
#End Region

#Region " Painting "
        Private Function StyleColor(ByVal style As NamedStyle, ByVal fallback As Color) As Color
            If style IsNot Nothing AndAlso Not style.BackColor.IsEmpty Then Return style.BackColor
            Return fallback
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If _layoutDirty Then Relayout()
            Dim g As Graphics = e.Graphics
            Dim sheet As SheetView = ActiveSheet
            Dim ui As EnhancedInterfaceRenderer = If(Skin Is Nothing, Nothing, TryCast(Skin.InterfaceRenderer, EnhancedInterfaceRenderer))
            g.Clear(If(ui IsNot Nothing AndAlso Not ui.GrayAreaColor.IsEmpty, ui.GrayAreaColor, BackColor))
            If sheet Is Nothing Then
                MyBase.OnPaint(e)
                Return
            End If
            Dim headerBack As Color = StyleColor(If(Skin Is Nothing, _namedStyles.Find("HeaderDefault"), Skin.ColumnHeaderDefaultStyle), SystemColors.Control)
            Dim rowHeaderBack As Color = StyleColor(If(Skin Is Nothing, _namedStyles.Find("RowHeaderDefault"), Skin.RowHeaderDefaultStyle), SystemColors.Control)
            Dim cellBack As Color = StyleColor(If(Skin Is Nothing, _namedStyles.Find("DataAreaDefault"), Skin.DefaultStyle), SystemColors.Window)
            Dim right As Integer = DataRight()
            Dim bottom As Integer = DataBottom()
            Dim headerH As Integer = ColumnHeaderHeight()
            Dim rowHeaderW As Integer = RowHeaderWidth()
            Dim gridPen As New Pen(Color.FromArgb(192, 192, 192))
            g.SetClip(New Rectangle(0, 0, right, bottom))

            ' Corner and column header: header cell values, else the column label on the last header row.
            DrawBox(g, New Rectangle(0, 0, rowHeaderW, headerH), rowHeaderBack, "", Font, CellHorizontalAlignment.Center)
            Dim y As Integer = 0
            For r As Integer = 0 To sheet.ColumnHeader.RowCount - 1
                Dim h As Integer = HeaderRowHeight(r)
                Dim x As Integer = rowHeaderW
                Dim c As Integer = FirstColumn()
                While c < sheet.ColumnCount AndAlso x < right
                    Dim span As Integer = Math.Max(1, sheet.ColumnHeader.Cells.Get(r, c).ColumnSpan)
                    Dim w As Integer = 0
                    For k As Integer = c To Math.Min(sheet.ColumnCount, c + span) - 1
                        w += ColumnWidth(sheet, k)
                    Next
                    If w > 0 Then
                        Dim v As Object = sheet.ColumnHeader.Cells.Get(r, c).Value
                        Dim text As String = If(v IsNot Nothing, v.ToString(), If(r = sheet.ColumnHeader.RowCount - 1, sheet.Columns.Get(c).Label, ""))
                        DrawBox(g, New Rectangle(x, y, w, h), headerBack, text, Font, CellHorizontalAlignment.Center)
                    End If
                    x += w
                    c += span
                    If Hidden(c) Then c = _leftColumn
                End While
                y += h
            Next

            ' Rows: row header (row number) and cells.
            y = headerH
            Dim row As Integer = _topRow
            While row < sheet.RowCount AndAlso y < bottom
                Dim h As Integer = RowHeight(sheet, row)
                If h > 0 Then
                    If rowHeaderW > 0 Then
                        DrawBox(g, New Rectangle(0, y, rowHeaderW, h), rowHeaderBack, (row + 1).ToString(), Font, CellHorizontalAlignment.Center)
                    End If
                    Dim back As Color = cellBack
                    Dim alternating As List(Of AlternatingRow) = sheet.AlternatingRows.Items
                    If alternating.Count > 0 AndAlso Not alternating(row Mod alternating.Count).BackColor.IsEmpty Then
                        back = alternating(row Mod alternating.Count).BackColor
                    End If
                    Dim x As Integer = rowHeaderW
                    Dim c As Integer = SpanStart(sheet, row, FirstColumn())
                    If c < FirstColumn() Then
                        For k As Integer = c To FirstColumn() - 1
                            x -= ColumnWidth(sheet, k)
                        Next
                    End If
                    While c < sheet.ColumnCount AndAlso x < right
                        Dim info As CellInfo = sheet.GetInfo(row, c, False)
                        Dim span As Integer = If(info Is Nothing, 1, info.ColumnSpan)
                        Dim w As Integer = 0
                        For k As Integer = c To Math.Min(sheet.ColumnCount, c + span) - 1
                            w += ColumnWidth(sheet, k)
                        Next
                        If w > 0 Then DrawCell(g, sheet, row, c, New Rectangle(x, y, w, h), back, gridPen)
                        x += w
                        c += span
                        If Hidden(c) Then c = _leftColumn
                    End While
                    y += h
                End If
                row += 1
            End While
            gridPen.Dispose()
            g.ResetClip()
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawBox(ByVal g As Graphics, ByVal r As Rectangle, ByVal back As Color, ByVal text As String, _
                            ByVal f As Font, ByVal align As CellHorizontalAlignment)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using b As New SolidBrush(back)
                g.FillRectangle(b, r)
            End Using
            ControlPaint.DrawBorder3D(g, r, Border3DStyle.Etched)
            DrawText(g, r, text, f, ForeColor, align)
        End Sub

        Private Shared Sub DrawText(ByVal g As Graphics, ByVal r As Rectangle, ByVal text As String, ByVal f As Font, _
                                    ByVal color As Color, ByVal align As CellHorizontalAlignment)
            If String.IsNullOrEmpty(text) Then Return
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix
            Select Case align
                Case CellHorizontalAlignment.Center
                    flags = flags Or TextFormatFlags.HorizontalCenter
                Case CellHorizontalAlignment.Right
                    flags = flags Or TextFormatFlags.Right
                Case Else
                    flags = flags Or TextFormatFlags.Left
            End Select
            TextRenderer.DrawText(g, text, f, Rectangle.Inflate(r, -2, 0), color, flags)
        End Sub

        Private Sub DrawCell(ByVal g As Graphics, ByVal sheet As SheetView, ByVal row As Integer, ByVal column As Integer, _
                             ByVal r As Rectangle, ByVal back As Color, ByVal gridPen As Pen)
            Dim col As Column = sheet.Columns.Get(column)
            If sheet.SelectionStyle <> SelectionStyles.None AndAlso sheet.IsSelected(row, column) Then
                back = If(sheet.SelectionBackColor.IsEmpty, SystemColors.Highlight, sheet.SelectionBackColor)
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, r)
            End Using
            g.DrawRectangle(gridPen, r.X, r.Y, r.Width - 1, r.Height - 1)
            Dim value As Object = sheet.GetValue(row, column)
            Dim type As BaseCellType = sheet.CellTypeAt(row, column)
            If TypeOf type Is CheckBoxCellType Then
                Dim box As New Rectangle(r.X + (r.Width - 13) \ 2, r.Y + (r.Height - 13) \ 2, 13, 13)
                ControlPaint.DrawCheckBox(g, box, If(CheckBoxCellType.IsChecked(value), ButtonState.Checked, ButtonState.Normal) _
                                          Or If(sheet.CanEdit(row, column), ButtonState.Flat, ButtonState.Inactive))
            Else
                Dim info As CellInfo = sheet.GetInfo(row, column, False)
                Dim align As CellHorizontalAlignment = col.HorizontalAlignment
                If info IsNot Nothing AndAlso info.HorizontalAlignment.HasValue Then align = info.HorizontalAlignment.Value
                If align = CellHorizontalAlignment.General Then
                    align = If(If(type, BaseCellType.General).AlignsRight(value), CellHorizontalAlignment.Right, CellHorizontalAlignment.Left)
                End If
                DrawText(g, r, BaseCellType.FormatFor(type, value), If(col.Font, Font), ForeColor, align)
            End If
            If Focused AndAlso _editor Is Nothing AndAlso row = sheet.ActiveRowIndex AndAlso column = sheet.ActiveColumnIndex _
                AndAlso sheet.OperationMode = OperationMode.Normal Then
                ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(r, -1, -1))
            End If
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub
#End Region

#Region " Mouse and keys "
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not Focused AndAlso CanFocus Then Focus()
            Dim row, column As Integer
            Dim area As Area = HitTest(e.Location, row, column)
            If area = Area.None OrElse area = Area.Corner Then Return
            If _editor IsNot Nothing AndAlso Not (area = Area.Cell AndAlso row = _editRow AndAlso column = _editColumn) Then EndEdit(True)
            Dim args As New CellClickEventArgs(row, area = Area.ColumnHeader)
            RaiseEvent CellClick(Me, args)
            If args.Cancel OrElse area = Area.ColumnHeader Then Return
            Dim sheet As SheetView = ActiveSheet
            MoveActiveCell(row, If(column < 0, 0, column))
            If area = Area.Cell AndAlso e.Button = MouseButtons.Left AndAlso TypeOf sheet.CellTypeAt(row, column) Is CheckBoxCellType _
                AndAlso sheet.CanEdit(row, column) Then
                If _editor Is Nothing Then StartEdit(row, column, Nothing)
                Dim box As FarPoint.Win.FpCheckBox = TryCast(_editor, FarPoint.Win.FpCheckBox)
                If box IsNot Nothing Then box.Checked = Not box.Checked
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim row, column As Integer
            Dim area As Area = HitTest(e.Location, row, column)
            If area <> Area.Cell AndAlso area <> Area.ColumnHeader AndAlso area <> Area.RowHeader Then Return
            Dim args As New CellClickEventArgs(row, area = Area.ColumnHeader)
            RaiseEvent CellDoubleClick(Me, args)
            If args.Cancel OrElse area <> Area.Cell Then Return
            If ActiveSheet.CanEdit(row, column) AndAlso Not TypeOf ActiveSheet.CellTypeAt(row, column) Is CheckBoxCellType Then
                StartEdit(row, column, Nothing)
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing OrElse sheet.RowCount = 0 Then Return
            _topRow = Math.Min(_topRow - Math.Sign(e.Delta) * 3, sheet.RowCount - RowsThatFit(sheet.RowCount - 1, -1))
            UpdateView()
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim sheet As SheetView = ActiveSheet
            If e.Handled OrElse sheet Is Nothing OrElse sheet.RowCount = 0 Then Return
            Dim row As Integer = Math.Max(0, sheet.ActiveRowIndex)
            Dim column As Integer = Math.Max(0, sheet.ActiveColumnIndex)
            ' Shift with an arrow key moves the active cell and selects one cell or row here,
            ' instead of extending the selection as Spread does by default.
            Select Case e.KeyCode
                Case Keys.Up : row -= 1
                Case Keys.Down : row += 1
                Case Keys.PageUp : row -= RowsThatFit(row, -1)
                Case Keys.PageDown : row += RowsThatFit(row, 1)
                Case Keys.Home : row = 0
                Case Keys.End : row = sheet.RowCount - 1
                Case Keys.Left : column -= 1
                Case Keys.Right : column += 1
                Case Keys.F2
                    If sheet.CanEdit(row, column) Then StartEdit(row, column, Nothing)
                    Return
                Case Keys.Space
                    If sheet.CanEdit(row, column) AndAlso TypeOf sheet.CellTypeAt(row, column) Is CheckBoxCellType Then
                        If _editor Is Nothing Then StartEdit(row, column, Nothing)
                        Dim box As FarPoint.Win.FpCheckBox = TryCast(_editor, FarPoint.Win.FpCheckBox)
                        If box IsNot Nothing Then box.Checked = Not box.Checked
                        e.Handled = True
                    End If
                    Return
                Case Else
                    Return
            End Select
            e.Handled = True
            MoveActiveCell(Math.Max(0, Math.Min(row, sheet.RowCount - 1)), Math.Max(0, Math.Min(column, sheet.ColumnCount - 1)))
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim sheet As SheetView = ActiveSheet
            If e.Handled OrElse sheet Is Nothing OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = " "c Then Return
            Dim row As Integer = sheet.ActiveRowIndex
            Dim column As Integer = sheet.ActiveColumnIndex
            If sheet.CanEdit(row, column) AndAlso Not TypeOf sheet.CellTypeAt(row, column) Is CheckBoxCellType Then
                StartEdit(row, column, e.KeyChar.ToString())
                e.Handled = True
            End If
        End Sub

        ''' <summary>Makes a cell active as the user asked and selects it (its row in the row-selecting modes).</summary>
        Private Sub MoveActiveCell(ByVal row As Integer, ByVal column As Integer)
            Dim sheet As SheetView = ActiveSheet
            If row <> _editRow OrElse column <> _editColumn Then EndEdit(True)
            sheet.ActiveRowIndex = row
            sheet.ActiveColumnIndex = column
            If sheet.OperationMode <> OperationMode.ReadOnly Then
                Dim range As CellRange = If(sheet.SelectsRows(), New CellRange(row, -1, 1, -1), New CellRange(row, column, 1, 1))
                If sheet.Selections.Count <> 1 OrElse Not sheet.Selections(0).SameAs(range) Then
                    sheet.Selections.Clear()
                    sheet.Selections.Add(range)
                    RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(range))
                End If
            End If
            ScrollTo(row, column, False, False)
        End Sub
#End Region

#Region " Editing "
        ''' <summary>Puts an editor over the cell and raises EditModeOn.</summary>
        Private Sub StartEdit(ByVal row As Integer, ByVal column As Integer, ByVal typed As String)
            Dim sheet As SheetView = ActiveSheet
            EndEdit(True)
            If sheet.ActiveRowIndex <> row OrElse sheet.ActiveColumnIndex <> column Then MoveActiveCell(row, column)
            Dim type As BaseCellType = sheet.CellTypeAt(row, column)
            Dim value As Object = sheet.GetValue(row, column)
            If TypeOf type Is CheckBoxCellType Then
                Dim box As New FarPoint.Win.FpCheckBox()
                box.Checked = CheckBoxCellType.IsChecked(value)
                box.CheckAlign = ContentAlignment.MiddleCenter
                AddHandler box.CheckedChanged, AddressOf CheckBoxEdited
                _editor = box
            Else
                Dim box As New TextBox()
                box.BorderStyle = BorderStyle.None
                If TypeOf type Is TextCellType Then box.MaxLength = CType(type, TextCellType).MaxLength
                box.Text = If(typed, If(value Is Nothing, "", If(TypeOf type Is NumberCellType OrElse TypeOf type Is CurrencyCellType, _
                                                                  Convert.ToString(value), BaseCellType.FormatFor(type, value))))
                AddHandler box.KeyDown, AddressOf TextEditorKeyDown
                _editor = box
            End If
            _editRow = row
            _editColumn = column
            _editor.Font = If(sheet.Columns.Get(column).Font, Font)
            _editor.Bounds = Rectangle.Inflate(CellBounds(row, column), -1, -1)
            AddHandler _editor.Leave, AddressOf EditorLeave
            Controls.Add(_editor)
            _editor.Focus()
            If TypeOf _editor Is TextBox Then CType(_editor, TextBox).SelectionStart = CType(_editor, TextBox).TextLength
            RaiseEvent EditModeOn(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Stores the text typed (when commit is set), raises EditModeOff and takes the editor away.</summary>
        Friend Sub EndEdit(ByVal commit As Boolean)
            If _editor Is Nothing OrElse _endingEdit Then Return
            _endingEdit = True
            Try
                Dim sheet As SheetView = ActiveSheet
                If commit AndAlso TypeOf _editor Is TextBox AndAlso sheet IsNot Nothing Then
                    Dim text As String = _editor.Text
                    sheet.SetCellValue(_editRow, _editColumn, If(text.Length = 0, Nothing, BaseCellType.ParseFor(sheet.CellTypeAt(_editRow, _editColumn), text)))
                End If
                RaiseEvent EditModeOff(Me, EventArgs.Empty)
                Dim editor As Control = _editor
                Dim hadFocus As Boolean = editor.ContainsFocus
                _editor = Nothing
                Controls.Remove(editor)
                editor.Dispose()
                If hadFocus AndAlso CanFocus Then Focus()
            Finally
                _endingEdit = False
            End Try
            Invalidate()
        End Sub

        Private Sub CheckBoxEdited(ByVal sender As Object, ByVal e As EventArgs)
            If sender Is _editor Then ActiveSheet.SetCellValue(_editRow, _editColumn, CType(sender, CheckBox).Checked)
        End Sub

        Private Sub TextEditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Enter
                    EndEdit(True)
                    e.Handled = True
                Case Keys.Escape
                    EndEdit(False)
                    e.Handled = True
                Case Keys.Up, Keys.Down
                    EndEdit(True)
                    OnKeyDown(e)
            End Select
        End Sub

        Private Sub EditorLeave(ByVal sender As Object, ByVal e As EventArgs)
            ' Ends the edit once focus has settled outside the editor (a click on the grid ends it itself).
            Dim editor As Control = CType(sender, Control)
            If IsHandleCreated Then
                BeginInvoke(New MethodInvoker(Sub()
                                                  If _editor Is editor AndAlso Not editor.ContainsFocus Then EndEdit(True)
                                              End Sub))
            End If
        End Sub
#End Region

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            UpdateView()
        End Sub

    End Class

End Namespace
