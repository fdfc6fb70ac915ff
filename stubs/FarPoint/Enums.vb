' Stand-in for FarPoint Spread for Windows Forms (FarPoint.Win.Spread), written from the program's calls.
' Enumerations the program names; only the members it uses (plus Normal and Cell, the defaults the grid falls back on).

Namespace FarPoint.Win

    ''' <summary>Visual style setting of headers and cells (stored only).</summary>
    Public Enum VisualStyles
        Inherit
        Off
    End Enum

End Namespace

Namespace FarPoint.Win.Spread

    ''' <summary>Horizontal alignment of a cell's text. General: numbers right, text left.</summary>
    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    ''' <summary>Vertical alignment of a cell's text.</summary>
    Public Enum CellVerticalAlignment
        Center
    End Enum

    ''' <summary>How the user selects and edits. Normal (default): cells edited; the others select rows.</summary>
    Public Enum OperationMode
        Normal
        [ReadOnly]
        RowMode
        SingleSelect
    End Enum

    ''' <summary>When a scroll bar shows.</summary>
    Public Enum ScrollBarPolicy
        AsNeeded
        Always
        Never
    End Enum

    ''' <summary>Scroll bars that scroll while the thumb is dragged (stored only).</summary>
    Public Enum ScrollBarTrackPolicy
        Vertical
        Horizontal
        Both
    End Enum

    ''' <summary>Scroll tips (stored only).</summary>
    Public Enum ScrollTipPolicy
        Both
    End Enum

    ''' <summary>Split boxes (stored only).</summary>
    Public Enum SplitBoxPolicy
        Always
        Never
    End Enum

    ''' <summary>What the user may select with the mouse.</summary>
    <Flags()> Public Enum SelectionBlockOptions
        None = 0
        Cells = 1
        Rows = 2
        Columns = 4
        Sheet = 8
    End Enum

    ''' <summary>How selected cells are drawn.</summary>
    Public Enum SelectionStyles
        None
        SelectionColors
    End Enum

    ''' <summary>Where ShowActiveCell places the active cell vertically.</summary>
    Public Enum VerticalPosition
        Nearest
        Bottom
    End Enum

    ''' <summary>Where ShowActiveCell places the active cell horizontally.</summary>
    Public Enum HorizontalPosition
        Nearest
        Right
    End Enum

    ''' <summary>Automatic header text. Blank: none (the header shows the labels set by the program).</summary>
    Public Enum HeaderAutoText
        Blank
    End Enum

End Namespace

Namespace FarPoint.Win.Spread.Model

    ''' <summary>Formula reference style (stored only).</summary>
    Public Enum ReferenceStyle
        [Default]
        A1
        R1C1
    End Enum

    ''' <summary>How many ranges may be selected.</summary>
    Public Enum SelectionPolicy
        [Single]
    End Enum

    ''' <summary>What a selection takes in.</summary>
    Public Enum SelectionUnit
        Cell
        Row
    End Enum

End Namespace

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>Characters a text cell accepts (stored only).</summary>
    Public Enum CharacterSet
        AllIME
    End Enum

End Namespace
