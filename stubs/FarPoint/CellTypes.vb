' Stand-in for FarPoint Spread for Windows Forms (FarPoint.Win.Spread.CellType), written from the program's calls.
' Cell types keep their settings and turn a cell's value into the text shown (and typed text back into a value).

Imports System.Globalization

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>Base of the cell types: formats a value for display and parses typed text.</summary>
    Public MustInherit Class BaseCellType

        Friend Overridable Function Format(ByVal value As Object) As String
            Return If(value Is Nothing OrElse value Is DBNull.Value, "", Convert.ToString(value, CultureInfo.CurrentCulture))
        End Function

        Friend Overridable Function Parse(ByVal text As String) As Object
            Return text
        End Function

        ''' <summary>Right-aligned when the column asks for General alignment.</summary>
        Friend Overridable Function AlignsRight(ByVal value As Object) As Boolean
            Return value IsNot Nothing AndAlso (TypeOf value Is Decimal OrElse TypeOf value Is Double OrElse TypeOf value Is Integer _
                OrElse TypeOf value Is Long OrElse TypeOf value Is Single OrElse TypeOf value Is Short)
        End Function

        Friend Shared ReadOnly General As New GeneralCellType()

        Friend Shared Function FormatFor(ByVal type As BaseCellType, ByVal value As Object) As String
            Return If(type, General).Format(value)
        End Function

        Friend Shared Function ParseFor(ByVal type As BaseCellType, ByVal text As String) As Object
            Return If(type, General).Parse(text)
        End Function
    End Class

    ''' <summary>Shows a value as it is.</summary>
    Public Class GeneralCellType
        Inherits BaseCellType
    End Class

    ''' <summary>Text cell; MaxLength limits what the user types.</summary>
    Public Class TextCellType
        Inherits BaseCellType

        Public Property MaxLength() As Integer = 255
        Public Property CharacterSet() As CharacterSet
    End Class

    ''' <summary>Number cell: shows numbers with DecimalPlaces decimals and, with ShowSeparator, digit grouping.</summary>
    Public Class NumberCellType
        Inherits BaseCellType

        Public Property DecimalPlaces() As Integer = NumberFormatInfo.CurrentInfo.NumberDecimalDigits
        Public Property FixedPoint() As Boolean = True
        Public Property ShowSeparator() As Boolean
        Public Property Separator() As String = NumberFormatInfo.CurrentInfo.NumberGroupSeparator
        Public Property MaximumValue() As Double = 99999999999999.0R
        Public Property MinimumValue() As Double = -99999999999999.0R
        Public Property SpinDecimalIncrement() As Single
        Public Property SpinIntegerIncrement() As Single

        Friend Overrides Function Format(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is String OrElse Not IsNumeric(value) Then Return MyBase.Format(value)
            Return FormatNumber(CDbl(value), DecimalPlaces, FixedPoint, ShowSeparator, Separator, "")
        End Function

        Friend Overrides Function Parse(ByVal text As String) As Object
            Dim d As Double
            If Double.TryParse(If(text, "").Replace(Separator, ""), NumberStyles.Float, CultureInfo.CurrentCulture, d) Then
                Return Math.Max(MinimumValue, Math.Min(MaximumValue, d))
            End If
            Return Nothing
        End Function

        Friend Overrides Function AlignsRight(ByVal value As Object) As Boolean
            Return True
        End Function

        Friend Shared Function FormatNumber(ByVal d As Double, ByVal decimals As Integer, ByVal fixedPoint As Boolean, _
                                            ByVal separator As Boolean, ByVal separatorText As String, ByVal symbol As String) As String
            Dim pattern As String = If(separator, "#,##0", "0")
            If decimals > 0 Then pattern &= "." & New String(If(fixedPoint, "0"c, "#"c), decimals)
            Dim nfi As NumberFormatInfo = CType(NumberFormatInfo.CurrentInfo.Clone(), NumberFormatInfo)
            If Not String.IsNullOrEmpty(separatorText) Then nfi.NumberGroupSeparator = separatorText
            Return symbol & d.ToString(pattern, nfi)
        End Function
    End Class

    ''' <summary>Currency cell: like a number cell, with the currency symbol when ShowCurrencySymbol is set.</summary>
    Public Class CurrencyCellType
        Inherits BaseCellType

        Public Property DecimalPlaces() As Integer = NumberFormatInfo.CurrentInfo.CurrencyDecimalDigits
        Public Property FixedPoint() As Boolean = True
        Public Property ShowSeparator() As Boolean
        Public Property Separator() As String = NumberFormatInfo.CurrentInfo.CurrencyGroupSeparator
        Public Property ShowCurrencySymbol() As Boolean = True
        Public Property MaximumValue() As Decimal = 99999999999999D
        Public Property MinimumValue() As Decimal = -99999999999999D

        Friend Overrides Function Format(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is String OrElse Not IsNumeric(value) Then Return MyBase.Format(value)
            Return NumberCellType.FormatNumber(CDbl(value), DecimalPlaces, FixedPoint, ShowSeparator, Separator, _
                                               If(ShowCurrencySymbol, NumberFormatInfo.CurrentInfo.CurrencySymbol, ""))
        End Function

        Friend Overrides Function Parse(ByVal text As String) As Object
            Dim d As Decimal
            Dim t As String = If(text, "").Replace(Separator, "").Replace(NumberFormatInfo.CurrentInfo.CurrencySymbol, "")
            If Decimal.TryParse(t, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then
                Return Math.Max(MinimumValue, Math.Min(MaximumValue, d))
            End If
            Return Nothing
        End Function

        Friend Overrides Function AlignsRight(ByVal value As Object) As Boolean
            Return True
        End Function
    End Class

    ''' <summary>Check box cell: its value is a Boolean.</summary>
    Public Class CheckBoxCellType
        Inherits BaseCellType

        Friend Shared Function IsChecked(ByVal value As Object) As Boolean
            If value Is Nothing OrElse value Is DBNull.Value Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim b As Boolean
            If Boolean.TryParse(value.ToString(), b) Then Return b
            Return IsNumeric(value) AndAlso CDbl(value) <> 0
        End Function

        Friend Overrides Function Format(ByVal value As Object) As String
            ' This stub turns the check state into the text True or False, whereas the Spread
            ' check box cell draws a check box.
            Return If(IsChecked(value), "True", "False")
        End Function

        Friend Overrides Function Parse(ByVal text As String) As Object
            Return IsChecked(text)
        End Function
    End Class

    ''' <summary>Header renderers: buttons the header is drawn like (colours and font are stored).</summary>
    Public Class ColumnHeaderRenderer
        Inherits FarPoint.Win.FpButton
    End Class

    Public Class RowHeaderRenderer
        Inherits FarPoint.Win.FpButton
    End Class

    Public Class EnhancedColumnHeaderRenderer
        Inherits FarPoint.Win.FpButton
    End Class

    Public Class EnhancedRowHeaderRenderer
        Inherits FarPoint.Win.FpButton
    End Class

    ''' <summary>Renderers of the sheet corner (only constructed by the program).</summary>
    Public Class CornerRenderer
    End Class

    ''' <summary>
    ''' Both corner renderers here are empty classes that hold and draw nothing, unlike the Spread
    ''' renderers, which paint the sheet corner.
    ''' </summary>
    Public Class EnhancedCornerRenderer
    End Class

End Namespace
