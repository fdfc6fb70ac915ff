' Stand-in for FarPoint Spread for Windows Forms (FarPoint.Win.Spread styles, skins and renderers),
' written from the program's calls. The grid draws headers and cells with the colours kept here.

Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>A named set of appearance settings (headers, corner, data area).</summary>
    Public Class NamedStyle
        Private ReadOnly _name As String

        Friend Sub New()
            Me.New("")
        End Sub

        Public Sub New(ByVal name As String)
            _name = name
        End Sub

        Friend ReadOnly Property Name() As String
            Get
                Return _name
            End Get
        End Property

        Public Property BackColor() As Color
        Public Property ForeColor() As Color
        Public Property NoteIndicatorColor() As Color
        ''' <summary>The renderer (a header renderer or a cell type).</summary>
        Public Property Renderer() As Object
        Public Property HorizontalAlignment() As CellHorizontalAlignment
        Public Property VerticalAlignment() As CellVerticalAlignment
        Public Property CellType() As BaseCellType
        ''' <summary>Name of the style this one is based on.</summary>
        Public Property Parent() As String
        Public Property VisualStyles() As FarPoint.Win.VisualStyles
    End Class

    ''' <summary>The named styles of a spread.</summary>
    Public Class NamedStyleCollection
        Private ReadOnly _items As New List(Of NamedStyle)

        Public Sub AddRange(ByVal styles As NamedStyle())
            _items.AddRange(styles)
        End Sub

        Friend Function Find(ByVal name As String) As NamedStyle
            Return _items.FirstOrDefault(Function(s) s.Name = name)
        End Function
    End Class

    ''' <summary>A skin: default styles of the header, corner and data areas plus renderers.</summary>
    Public Class SpreadSkin
        Public Property Name() As String
        Public Property ColumnFooterDefaultStyle() As NamedStyle
        Public Property ColumnHeaderDefaultStyle() As NamedStyle
        Public Property CornerDefaultStyle() As NamedStyle
        Public Property DefaultStyle() As NamedStyle
        Public Property RowHeaderDefaultStyle() As NamedStyle
        Public Property FocusRenderer() As Object
        Public Property InterfaceRenderer() As Object
        Public Property ScrollBarRenderer() As Object
        Public Property SelectionRenderer() As Object
    End Class

    ''' <summary>Colours of the area around the sheet; GrayAreaColor fills the empty part of the grid.</summary>
    Public Class EnhancedInterfaceRenderer
        Public Property GrayAreaColor() As Color
        Public Property ScrollBoxBackgroundColor() As Color
        Public Property SheetTabLowerActiveColor() As Color
        Public Property SheetTabLowerNormalColor() As Color
        Public Property SheetTabUpperActiveColor() As Color
        Public Property SheetTabUpperNormalColor() As Color
        Public Property TabStripBackgroundColor() As Color
    End Class

    ''' <summary>Renderers the program only constructs and hands to the spread or skin.</summary>
    Public Class EnhancedScrollBarRenderer
    End Class

    Public Class DefaultFocusIndicatorRenderer
    End Class

    Public Class EnhancedFocusIndicatorRenderer
    End Class

    Public Class DefaultSelectionRenderer
    End Class

End Namespace
