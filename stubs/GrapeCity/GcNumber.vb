' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors.GcNumber), written from the program's calls:
' a numeric editor on a TextBox holding a Nullable Decimal Value, shown with the digit grouping and
' decimals of its Fields; typing is limited to what the Fields and ValueSign allow.

Imports System.ComponentModel
Imports System.Globalization
Imports GrapeCity.Win.Editors.Fields

Namespace GrapeCity.Win.Editors

    ''' <summary>
    ''' Holds a nullable Decimal: setting Value goes through SetValue, which raises ValueChanged
    ''' only when the value differs, then ShowValue writes the formatted text with _showing set so
    ''' OnTextChanged does not parse it back. Typed text is parsed on every change (commas dropped,
    ''' a leading minus or the SignPrefix negative pattern marks a negative) and reformatted on
    ''' Leave. FormatValue builds a pattern from the Fields, e.g. MinDigits 1, group size 3 and 0 to
    ''' 2 decimals give "#,0.##", so 1234.5 shows as "1,234.5". OnKeyPress refuses keys that break
    ''' digit counts, MaxValue or the sign rule; OnKeyDown steps by Spin.Increment.
    ''' </summary>
    Public Class GcNumber
        Inherits FieldsEditorControl

        Private _value As Decimal?
        Private _showing As Boolean
        Private ReadOnly _fields As New NumberFieldCollection()
        Private ReadOnly _displayFields As New NumberDisplayFieldCollection()
        Private ReadOnly _dropDown As New DropDownOptions()
        Private ReadOnly _spin As New SpinOptions()
        Private ReadOnly _dropDownCalculator As New DropDownCalculatorOptions()

        ''' <summary>Raised when Value changes, by typing or by code.</summary>
        Public Event ValueChanged As EventHandler

        Public Sub New()
            MyBase.New()
            ContentAlignment = Drawing.ContentAlignment.MiddleRight
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

#Region "Properties"
        ''' <summary>The number, or Nothing when the box is empty.</summary>
        Public Property Value() As Decimal?
            Get
                Return _value
            End Get
            Set(ByVal value As Decimal?)
                SetValue(value)
                ShowValue()
            End Set
        End Property

        ''' <summary>Largest value that can be typed.</summary>
        Public Property MaxValue() As Decimal = Decimal.MaxValue
        ''' <summary>Smallest value that can be typed.</summary>
        Public Property MinValue() As Decimal = Decimal.MinValue

        Public ReadOnly Property Fields() As NumberFieldCollection
            Get
                Return _fields
            End Get
        End Property

        Public ReadOnly Property DisplayFields() As NumberDisplayFieldCollection
            Get
                Return _displayFields
            End Get
        End Property

        Public ReadOnly Property DropDown() As DropDownOptions
            Get
                Return _dropDown
            End Get
        End Property

        Public ReadOnly Property Spin() As SpinOptions
            Get
                Return _spin
            End Get
        End Property

        Public ReadOnly Property DropDownCalculator() As DropDownCalculatorOptions
            Get
                Return _dropDownCalculator
            End Get
        End Property

        ''' <summary>Selects the whole text when the box gets the focus.</summary>
        Public Property HighlightText() As Boolean

        ''' <summary>Both: any sign; Positive / Plus: no negative values can be typed.</summary>
        Public Property ValueSign() As ValueSignControl = ValueSignControl.Both

        Public Property NegativeColor() As Color = Color.Empty
#End Region

#Region "Value and text"
        Private Sub SetValue(ByVal v As Decimal?)
            Dim changed As Boolean = Not Nullable.Equals(_value, v)
            _value = v
            If changed Then OnValueChanged(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnValueChanged(ByVal e As EventArgs)
            RaiseEvent ValueChanged(Me, e)
        End Sub

        ''' <summary>Writes Value into the box in the format of the Fields.</summary>
        Private Sub ShowValue()
            _showing = True
            Try
                MyBase.Text = FormatValue()
            Finally
                _showing = False
            End Try
        End Sub

        Private Function FormatValue() As String
            If Not _value.HasValue Then Return String.Empty
            Dim v As Decimal = _value.Value
            Dim maxDec As Integer = Math.Max(0, _fields.DecimalPart.MaxDigits)
            Dim minDec As Integer = Math.Max(0, Math.Min(_fields.DecimalPart.MinDigits, maxDec))
            Dim nfi As NumberFormatInfo = DirectCast(CultureInfo.InvariantCulture.NumberFormat.Clone(), NumberFormatInfo)
            Dim groups As Integer() = _fields.IntegerPart.GroupSizes
            Dim grouped As Boolean = groups IsNot Nothing AndAlso groups.Length > 0 AndAlso groups(0) > 0
            If grouped Then nfi.NumberGroupSizes = groups
            Dim intDigits As Integer = Math.Max(1, _fields.IntegerPart.MinDigits)
            Dim pattern As String = New String("0"c, intDigits)
            If grouped Then pattern = "#," & pattern
            If maxDec > 0 Then pattern &= "." & New String("0"c, minDec) & New String("#"c, maxDec - minDec)
            Dim text As String = Math.Abs(v).ToString(pattern, nfi)
            If v < 0 Then text = If(_fields.SignPrefix.NegativePattern, String.Empty) & text
            Return text
        End Function

        Private Function ParseText(ByVal text As String) As Decimal?
            Dim s As String = text.Replace(",", "").Trim()
            Dim negative As Boolean = False
            Dim prefix As String = _fields.SignPrefix.NegativePattern
            If s.StartsWith("-") Then
                negative = True
                s = s.Substring(1)
            ElseIf Not String.IsNullOrEmpty(prefix) AndAlso s.StartsWith(prefix) Then
                negative = True
                s = s.Substring(prefix.Length)
            End If
            Dim d As Decimal
            If s.Length = 0 OrElse Not Decimal.TryParse(s, NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, d) Then
                Return Nothing
            End If
            Return If(negative, -d, d)
        End Function

        ' Typed text (or text set by code) gives the Value at once; it is shown formatted on Leave.
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not _showing AndAlso _fields IsNot Nothing Then SetValue(ParseText(MyBase.Text))
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            ShowValue()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If HighlightText Then SelectAll()
        End Sub
#End Region

#Region "Keys"
        ' Digits (full-width ones are converted), one decimal point where the Fields have decimals,
        ' and a leading minus where ValueSign allows it; digit counts stay within the Fields.
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            Dim c As Char = CharClass.ToNarrow(e.KeyChar)
            Dim current As String = MyBase.Text
            Dim candidate As String = current.Substring(0, SelectionStart) & c & current.Substring(SelectionStart + SelectionLength)
            Dim ok As Boolean
            If Char.IsDigit(c) AndAlso c <= "9"c Then
                Dim plain As String = candidate.Replace(",", "").TrimStart("-"c)
                Dim dot As Integer = plain.IndexOf("."c)
                Dim intPart As String = If(dot >= 0, plain.Substring(0, dot), plain)
                Dim decPart As String = If(dot >= 0, plain.Substring(dot + 1), String.Empty)
                ok = intPart.Length <= _fields.IntegerPart.MaxDigits AndAlso decPart.Length <= _fields.DecimalPart.MaxDigits
                Dim typed As Decimal? = ParseText(candidate)
                If ok AndAlso typed.HasValue Then ok = typed.Value <= MaxValue AndAlso (typed.Value >= 0 OrElse typed.Value >= MinValue)
            ElseIf c = "."c Then
                ok = _fields.DecimalPart.MaxDigits > 0 AndAlso current.IndexOf("."c) < 0
            ElseIf c = "-"c Then
                ok = ValueSign = ValueSignControl.Both AndAlso SelectionStart = 0 AndAlso current.IndexOf("-"c) < 0
            End If
            If ok Then
                e.KeyChar = c
            Else
                e.Handled = True
            End If
        End Sub

        ' Up / Down step the value by Spin.Increment when SpinOnKeys is set.
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse Not _spin.SpinOnKeys OrElse _spin.Increment = 0 OrElse Me.ReadOnly Then Return
            If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
                Dim stepValue As Decimal = If(e.KeyCode = Keys.Up, _spin.Increment, -_spin.Increment)
                Dim v As Decimal = If(_value, 0D) + stepValue
                If v < 0 AndAlso ValueSign <> ValueSignControl.Both Then v = 0
                Value = v
                e.Handled = True
            End If
        End Sub
#End Region

    End Class

End Namespace
