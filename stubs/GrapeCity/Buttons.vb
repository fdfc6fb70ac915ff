' Stand-in for GrapeCity InputMan (GrapeCity.Win.Buttons.GcLabel), written from the program's calls:
' a WinForms Label whose text is placed by TextHAlign / TextVAlign.

Imports GrapeCity.Win.Common

Namespace GrapeCity.Win.Buttons

    Public Class GcLabel
        Inherits Label

        Private _hAlign As TextHAlign = TextHAlign.Default
        Private _vAlign As TextVAlign = TextVAlign.Default

        Public Property TextHAlign() As TextHAlign
            Get
                Return _hAlign
            End Get
            Set(ByVal value As TextHAlign)
                _hAlign = value
                MyBase.TextAlign = AlignmentMapper.ToContentAlignment(_hAlign, _vAlign)
            End Set
        End Property

        Public Property TextVAlign() As TextVAlign
            Get
                Return _vAlign
            End Get
            Set(ByVal value As TextVAlign)
                _vAlign = value
                MyBase.TextAlign = AlignmentMapper.ToContentAlignment(_hAlign, _vAlign)
            End Set
        End Property
    End Class

End Namespace
