' Stand-in for FarPoint Spread for Windows Forms (FarPoint.Win.Spread.Model), written from the program's calls.
' The data model keeps the sheet's rows: each row holds one value per column, plus the settings of its cells.

Namespace FarPoint.Win.Spread.Model

    ''' <summary>The values of a sheet, by row and column (SheetView.Models.Data).</summary>
    Public Interface ISheetDataModel
        ''' <summary>
        ''' ISheetDataModel here has only RowCount, GetValue and SetValue. Spread's interface also
        ''' carries ColumnCount, so code that holds Models.Data cannot read the column count through
        ''' it in this stub.
        ''' </summary>
        Property RowCount() As Integer
        Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object
        Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
    End Interface

    ''' <summary>A block of cells. -1 as Row or Column means all rows or all columns.</summary>
    Public Class CellRange
        Private ReadOnly _row As Integer
        Private ReadOnly _column As Integer
        Private ReadOnly _rowCount As Integer
        Private ReadOnly _columnCount As Integer

        Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            _row = row
            _column = column
            _rowCount = rowCount
            _columnCount = columnCount
        End Sub

        Public ReadOnly Property Row() As Integer
            Get
                Return _row
            End Get
        End Property

        Friend Function ContainsRow(ByVal r As Integer) As Boolean
            Return _row = -1 OrElse (r >= _row AndAlso r < _row + Math.Max(_rowCount, 1))
        End Function

        Friend Function Contains(ByVal r As Integer, ByVal c As Integer) As Boolean
            Return ContainsRow(r) AndAlso (_column = -1 OrElse (c >= _column AndAlso c < _column + Math.Max(_columnCount, 1)))
        End Function

        Friend Function SameAs(ByVal other As CellRange) As Boolean
            Return other IsNot Nothing AndAlso other._row = _row AndAlso other._column = _column _
                AndAlso other._rowCount = _rowCount AndAlso other._columnCount = _columnCount
        End Function
    End Class

    ''' <summary>Settings of one cell that differ from its column's.</summary>
    Friend Class CellInfo
        Public Value As Object
        Public ColumnSpan As Integer = 1
        Public HorizontalAlignment As Nullable(Of CellHorizontalAlignment)
    End Class

    ''' <summary>One row: its values, its cells' settings, its height and visibility.</summary>
    Friend Class RowData
        Public Values As Object()
        Public Cells As CellInfo()
        Public Height As Single = -1
        Public Visible As Boolean = True

        Public Sub New(ByVal columnCount As Integer)
            Values = New Object(columnCount - 1) {}
            Cells = New CellInfo(columnCount - 1) {}
        End Sub

        Public Sub Resize(ByVal columnCount As Integer)
            ReDim Preserve Values(columnCount - 1)
            ReDim Preserve Cells(columnCount - 1)
        End Sub
    End Class

    ''' <summary>The data model of a SheetView: a list of rows of ColumnCount values.</summary>
    Public Class DefaultSheetDataModel
        Implements ISheetDataModel

        Friend ReadOnly Rows As New List(Of RowData)
        Private _columnCount As Integer
        Friend Sheet As SheetView

        ''' <summary>
        ''' This property is Friend here, so code outside the stub can change the width only through
        ''' SheetView.ColumnCount. Spread's DefaultSheetDataModel exposes ColumnCount publicly.
        ''' </summary>
        Friend Property ColumnCount() As Integer
            Get
                Return _columnCount
            End Get
            Set(ByVal value As Integer)
                _columnCount = Math.Max(0, value)
                For Each r As RowData In Rows
                    r.Resize(_columnCount)
                Next
                Changed()
            End Set
        End Property

        Public Property RowCount() As Integer Implements ISheetDataModel.RowCount
            Get
                Return Rows.Count
            End Get
            Set(ByVal value As Integer)
                value = Math.Max(0, value)
                If value > Rows.Count Then
                    AddRows(Rows.Count, value - Rows.Count)
                ElseIf value < Rows.Count Then
                    RemoveRows(value, Rows.Count - value)
                End If
            End Set
        End Property

        Public Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object Implements ISheetDataModel.GetValue
            If row < 0 OrElse row >= Rows.Count OrElse column < 0 OrElse column >= _columnCount Then
                Return Nothing
            End If
            Return Rows(row).Values(column)
        End Function

        Public Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object) Implements ISheetDataModel.SetValue
            If row < 0 OrElse row >= Rows.Count OrElse column < 0 OrElse column >= _columnCount Then
                Return
            End If
            Rows(row).Values(column) = value
            Changed()
        End Sub

        Friend Sub AddRows(ByVal row As Integer, ByVal count As Integer)
            row = Math.Max(0, Math.Min(row, Rows.Count))
            For i As Integer = 1 To count
                Rows.Insert(row, New RowData(_columnCount))
            Next
            If Sheet IsNot Nothing Then Sheet.RowsInserted(row, count)
            Changed()
        End Sub

        Friend Sub RemoveRows(ByVal row As Integer, ByVal count As Integer)
            If row < 0 OrElse row >= Rows.Count Then Return
            count = Math.Min(count, Rows.Count - row)
            Rows.RemoveRange(row, count)
            If Sheet IsNot Nothing Then Sheet.RowsRemoved(row, count)
            Changed()
        End Sub

        Friend Sub Changed()
            If Sheet IsNot Nothing Then Sheet.Changed()
        End Sub
    End Class

End Namespace
