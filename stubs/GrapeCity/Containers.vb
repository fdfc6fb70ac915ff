' Stand-in for GrapeCity InputMan (GrapeCity.Win.Containers), written from the program's calls:
' GcTabControl on a WinForms TabControl (its own Selecting event and SizeMode), GcTabPage on
' TabPage, GcContainer on Panel, and the tab and navigator styles the Designer files set.

Imports System.ComponentModel
Imports GrapeCity.Win.Common

Namespace GrapeCity.Win.Containers

#Region "Enums"
    Public Enum TabSizeMode
        FillToRight = 0
        Fixed = 1
        Fill = 2
        FillInEqually = 3
    End Enum

    Public Enum VisualStyle
        [Default] = 0
        [System] = 1
        Office2003 = 2
        Office2007Style = 3
        MicrosoftOutlook2003 = 4
        Office2007 = 5
        Office2010Blue = 6
        Custom = 7
    End Enum

    <Flags()> _
    Public Enum TabNavigatorType
        Enabled = &H2
        MoveTabScroll = &H4
        Menu = &H8
        Large = &H10
        Box = &H20
        Arrow = &H40
        Horizontal = &H80
        Chevron = &H100
        BalloonWithCustomImage = &H200
        Spin = &H400
        DropDownList = &H800
    End Enum

    Public Enum NavigatorAlignment
        Stretch = &H10000
    End Enum

    Public Enum NavigatorPosition
        Top = &H4000
    End Enum
#End Region

#Region "Styles"
    ''' <summary>Colors, font, text placement and size of the tabs of a GcTabControl.</summary>
    Public Class TabStyle
        Friend ReadOnly ForeColor As Color
        Friend ReadOnly BackColor As Color
        Friend ReadOnly BorderColor As Color
        Friend ReadOnly Font As Font
        Friend ReadOnly TextEffect As TextEffect
        Friend ReadOnly TextHAlign As TextHAlign
        Friend ReadOnly TextVAlign As TextVAlign
        Friend ReadOnly ImageAlign As ImageAlign
        Friend ReadOnly TextWrapMode As TextWrapMode
        Friend ReadOnly EllipsisMode As EllipsisMode
        Friend ReadOnly PatternEffect As PatternEffect
        Friend ReadOnly GradientEffect As GradientEffect
        Friend ReadOnly Margins As Margins
        Friend ReadOnly Size As Size

        Public Sub New(ByVal foreColor As Color, ByVal backColor As Color, ByVal font As Font, _
                       ByVal textEffect As TextEffect, ByVal textHAlign As TextHAlign, ByVal textVAlign As TextVAlign, _
                       ByVal imageAlign As ImageAlign, ByVal textWrapMode As TextWrapMode, ByVal ellipsisMode As EllipsisMode, _
                       ByVal patternEffect As PatternEffect, ByVal gradientEffect As GradientEffect, _
                       ByVal margins As Margins, ByVal size As Size)
            Me.New(foreColor, backColor, Color.Empty, font, textEffect, textHAlign, textVAlign, imageAlign, _
                   textWrapMode, ellipsisMode, patternEffect, gradientEffect, margins, size)
        End Sub

        Public Sub New(ByVal foreColor As Color, ByVal backColor As Color, ByVal borderColor As Color, ByVal font As Font, _
                       ByVal textEffect As TextEffect, ByVal textHAlign As TextHAlign, ByVal textVAlign As TextVAlign, _
                       ByVal imageAlign As ImageAlign, ByVal textWrapMode As TextWrapMode, ByVal ellipsisMode As EllipsisMode, _
                       ByVal patternEffect As PatternEffect, ByVal gradientEffect As GradientEffect, _
                       ByVal margins As Margins, ByVal size As Size)
            Me.ForeColor = foreColor
            Me.BackColor = backColor
            Me.BorderColor = borderColor
            Me.Font = font
            Me.TextEffect = textEffect
            Me.TextHAlign = textHAlign
            Me.TextVAlign = textVAlign
            Me.ImageAlign = imageAlign
            Me.TextWrapMode = textWrapMode
            Me.EllipsisMode = ellipsisMode
            Me.PatternEffect = patternEffect
            Me.GradientEffect = gradientEffect
            Me.Margins = margins
            Me.Size = size
        End Sub
    End Class

    ''' <summary>Look of the tab navigator (scroll buttons) of a GcTabControl.</summary>
    Public Class NavigatorStyle
        Friend ReadOnly ForeColor As Color
        Friend ReadOnly BackColor As Color
        Friend ReadOnly VisualStyle As VisualStyle
        Friend ReadOnly NavigatorType As TabNavigatorType
        Friend ReadOnly ButtonSize As Size
        Friend ReadOnly ToolTipTexts As String()

        Public Sub New(ByVal foreColor As Color, ByVal backColor As Color, ByVal visualStyle As VisualStyle, _
                       ByVal navigatorType As TabNavigatorType, ByVal buttonSize As Size, _
                       ByVal toolTip1 As String, ByVal toolTip2 As String, ByVal toolTip3 As String, ByVal toolTip4 As String)
            Me.ForeColor = foreColor
            Me.BackColor = backColor
            Me.VisualStyle = visualStyle
            Me.NavigatorType = navigatorType
            Me.ButtonSize = buttonSize
            Me.ToolTipTexts = New String() {toolTip1, toolTip2, toolTip3, toolTip4}
        End Sub
    End Class
#End Region

    ''' <summary>Arguments of GcTabControl.Selecting: setting Cancel keeps the current tab.</summary>
    Public Class TabControlCancelEventArgs
        Inherits CancelEventArgs

        Private ReadOnly _tabPageIndex As Integer

        Friend Sub New(ByVal tabPageIndex As Integer, ByVal cancel As Boolean)
            MyBase.New(cancel)
            _tabPageIndex = tabPageIndex
        End Sub

        Public ReadOnly Property TabPageIndex() As Integer
            Get
                Return _tabPageIndex
            End Get
        End Property
    End Class

    ''' <summary>Tab control of InputMan, on a WinForms TabControl.</summary>
    Public Class GcTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private _tabStyle As TabStyle
        Private _sizeMode As TabSizeMode = TabSizeMode.FillToRight

        ''' <summary>Raised before another tab is selected; Cancel keeps the current one.</summary>
        Public Shadows Event Selecting As EventHandler(Of TabControlCancelEventArgs)

        Public Property TabStyle() As TabStyle
            Get
                Return _tabStyle
            End Get
            Set(ByVal value As TabStyle)
                _tabStyle = value
                ApplyTabStyle()
            End Set
        End Property

        ''' <summary>
        ''' This is stored only, and no navigator is drawn from it in this stub. InputMan shows its
        ''' navigator buttons with this style.
        ''' </summary>
        Public Property NavigatorStyle() As NavigatorStyle

        Public Property TransparentBackground() As Boolean

        Public Property TextOrientation() As TextOrientation

        Public Shadows Property SizeMode() As TabSizeMode
            Get
                Return _sizeMode
            End Get
            Set(ByVal value As TabSizeMode)
                _sizeMode = value
                ApplyTabStyle()
            End Set
        End Property

        ' The tab size of the style is the fixed size of each tab when SizeMode is Fixed.
        Private Sub ApplyTabStyle()
            ' Only the Size of the tab style is applied here, and only when SizeMode is Fixed and
            ' both sides are positive. Its colours, font, text placement and margins are kept but
            ' never drawn in this stub, whereas InputMan paints the tabs with them. Fill and
            ' FillInEqually both fall back to the WinForms FillToRight.
            If _sizeMode = TabSizeMode.Fixed AndAlso _tabStyle IsNot Nothing _
               AndAlso _tabStyle.Size.Width > 0 AndAlso _tabStyle.Size.Height > 0 Then
                MyBase.ItemSize = _tabStyle.Size
                MyBase.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
            ElseIf _sizeMode = TabSizeMode.Fixed Then
                MyBase.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
            Else
                MyBase.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
            End If
        End Sub

        Protected Overrides Sub OnSelecting(ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            Dim args As New TabControlCancelEventArgs(e.TabPageIndex, e.Cancel)
            RaiseEvent Selecting(Me, args)
            e.Cancel = args.Cancel
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Page of a GcTabControl.</summary>
    Public Class GcTabPage
        Inherits TabPage
    End Class

    ''' <summary>Container panel of InputMan.</summary>
    Public Class GcContainer
        Inherits Panel
    End Class

End Namespace
