' Stand-in for GrapeCity InputMan (GrapeCity.Win.Common), written from the program's calls:
' the margins, effects and alignment values that the tab styles and GcLabel are built with.

Namespace GrapeCity.Win.Common

    ''' <summary>Margins of a tab caption (left, top, right, bottom).</summary>
    Public Class Margins
        Friend ReadOnly Left As Integer
        Friend ReadOnly Top As Integer
        Friend ReadOnly Right As Integer
        Friend ReadOnly Bottom As Integer

        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
    End Class

    ''' <summary>Gradient painting of a tab (passed as Nothing by the program).</summary>
    Public Class GradientEffect
    End Class

    ''' <summary>Pattern painting of a tab (passed as Nothing by the program).</summary>
    Public Class PatternEffect
    End Class

    Public Enum TextEffect
        None = 0
        Normal = 1
        Flat = 2
        Exact = 3
    End Enum

    Public Enum TextHAlign
        [Default] = 0
        Left = 1
        Near = 2
        Center = 3
    End Enum

    Public Enum TextVAlign
        [Default] = 0
        Top = 1
        Near = 2
        Middle = 3
        Center = 4
    End Enum

    Public Enum ImageAlign
        [Default] = 0
        Left = 1
        MiddleLeft = 2
        Top = 3
        Near = 4
    End Enum

    Public Enum TextWrapMode
        None = 0
        NoWrap = 1
        [False] = 2
    End Enum

    Public Enum EllipsisMode
        None = 0
    End Enum

    Public Enum TextOrientation
        Horizontal = 0
    End Enum

    ''' <summary>Maps the horizontal and vertical alignments onto a WinForms ContentAlignment.</summary>
    Friend Module AlignmentMapper
        Friend Function ToContentAlignment(ByVal h As TextHAlign, ByVal v As TextVAlign) As ContentAlignment
            Dim col As Integer = If(h = TextHAlign.Center, 1, 0)
            Dim row As Integer
            Select Case v
                Case TextVAlign.Top, TextVAlign.Near
                    row = 0
                Case Else
                    row = 1
            End Select
            Dim table As ContentAlignment(,) = {
                {ContentAlignment.TopLeft, ContentAlignment.TopCenter},
                {ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter}}
            Return table(row, col)
        End Function
    End Module

End Namespace
