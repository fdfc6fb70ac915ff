' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors.FieldsEditorControl), written from the
' program's calls: the TextBox-based editor the program casts GcNumber to, holding the settings that
' GcNumber, GcDateTime, GcMask and GcTextBox share (colours shown while disabled, alignment, flat
' style, side buttons) and the ISupportInitialize that the Designer files call.

Imports System.ComponentModel

Namespace GrapeCity.Win.Editors

    Public Class FieldsEditorControl
        Inherits TextBox
        Implements ISupportInitialize

        Private ReadOnly _colors As EditorColors
        Private _contentAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Private ReadOnly _sideButtons As New SideButtonCollection()

        Public Sub New()
            _colors = New EditorColors(Me)
        End Sub

        ''' <summary>Background colour while enabled (the control shows DisabledBackColor while disabled).</summary>
        Public Shadows Property BackColor() As Color
            Get
                Return _colors.BackColor
            End Get
            Set(ByVal value As Color)
                _colors.BackColor = value
            End Set
        End Property

        ''' <summary>Text colour while enabled (the control shows DisabledForeColor while disabled).</summary>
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

        ''' <summary>Placement of the text; the horizontal part sets the TextBox's TextAlign.</summary>
        Public Property ContentAlignment() As ContentAlignment
            Get
                Return _contentAlignment
            End Get
            Set(ByVal value As ContentAlignment)
                _contentAlignment = value
                Select Case value
                    Case Drawing.ContentAlignment.TopRight, Drawing.ContentAlignment.MiddleRight, Drawing.ContentAlignment.BottomRight
                        MyBase.TextAlign = HorizontalAlignment.Right
                    Case Drawing.ContentAlignment.TopCenter, Drawing.ContentAlignment.MiddleCenter, Drawing.ContentAlignment.BottomCenter
                        MyBase.TextAlign = HorizontalAlignment.Center
                    Case Else
                        MyBase.TextAlign = HorizontalAlignment.Left
                End Select
            End Set
        End Property

        ''' <summary>Border style; Flat and Popup draw a single line, the others a 3D border.</summary>
        Public Property FlatStyle() As FlatStyleEx
            Get
                Return _flatStyle
            End Get
            Set(ByVal value As FlatStyleEx)
                _flatStyle = value
                MyBase.BorderStyle = If(value = FlatStyleEx.Flat OrElse value = FlatStyleEx.Popup, _
                                        Windows.Forms.BorderStyle.FixedSingle, Windows.Forms.BorderStyle.Fixed3D)
            End Set
        End Property
        Private _flatStyle As FlatStyleEx = FlatStyleEx.Default

        Public ReadOnly Property SideButtons() As SideButtonCollection
            Get
                Return _sideButtons
            End Get
        End Property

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

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Keeps the colours an editor was given and shows DisabledBackColor / DisabledForeColor on the
    ''' WinForms control while it is disabled.
    ''' </summary>
    Friend NotInheritable Class EditorColors
        Private ReadOnly _control As Control
        Private _applying As Boolean
        Private _backColor As Color
        Private _foreColor As Color
        Private _disabledBackColor As Color = Color.Empty
        Private _disabledForeColor As Color = Color.Empty

        Friend Sub New(ByVal control As Control)
            _control = control
            _backColor = control.BackColor
            _foreColor = control.ForeColor
        End Sub

        Friend Property BackColor() As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
                Apply()
            End Set
        End Property

        Friend Property ForeColor() As Color
            Get
                Return _foreColor
            End Get
            Set(ByVal value As Color)
                _foreColor = value
                Apply()
            End Set
        End Property

        Friend Property DisabledBackColor() As Color
            Get
                Return _disabledBackColor
            End Get
            Set(ByVal value As Color)
                _disabledBackColor = value
                Apply()
            End Set
        End Property

        Friend Property DisabledForeColor() As Color
            Get
                Return _disabledForeColor
            End Get
            Set(ByVal value As Color)
                _disabledForeColor = value
                Apply()
            End Set
        End Property

        ''' <summary>Shows the colours that fit the control's Enabled state.</summary>
        Friend Sub Apply()
            _applying = True
            Try
                Dim disabled As Boolean = Not _control.Enabled
                _control.BackColor = If(disabled AndAlso Not _disabledBackColor.IsEmpty, _disabledBackColor, _backColor)
                _control.ForeColor = If(disabled AndAlso Not _disabledForeColor.IsEmpty, _disabledForeColor, _foreColor)
            Finally
                _applying = False
            End Try
        End Sub

        ' A colour set through a plain Control reference becomes the enabled colour.
        Friend Sub OnBaseBackColorChanged()
            If Not _applying Then
                _backColor = _control.BackColor
                If Not _control.Enabled Then Apply()
            End If
        End Sub

        Friend Sub OnBaseForeColorChanged()
            If Not _applying Then
                _foreColor = _control.ForeColor
                If Not _control.Enabled Then Apply()
            End If
        End Sub
    End Class

End Namespace
