' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors.Fields), written from the program's calls:
' the input and display fields that the Designer files give GcNumber, GcDateTime and GcMask.

Imports System.Collections.ObjectModel

Namespace GrapeCity.Win.Editors.Fields

#Region "GcNumber input fields"
    ''' <summary>Integer part of a GcNumber: digit limits and digit grouping.</summary>
    Public Class NumberIntegerPartField
        Public Property MaxDigits() As Integer = 9
        Public Property MinDigits() As Integer = 0
        Public Property GroupSizes() As Integer() = New Integer() {3}
    End Class

    ''' <summary>Decimal part of a GcNumber.</summary>
    Public Class NumberDecimalPartField
        Public Property MaxDigits() As Integer = 2
        Public Property MinDigits() As Integer = 0
    End Class

    ''' <summary>Sign prefix of a GcNumber: the text written before a negative value.</summary>
    Public Class NumberSignField
        Public Property NegativePattern() As String = "-"
    End Class

    ''' <summary>The input fields of a GcNumber.</summary>
    Public Class NumberFieldCollection
        Private ReadOnly _integerPart As New NumberIntegerPartField()
        Private ReadOnly _decimalPart As New NumberDecimalPartField()
        Private ReadOnly _signPrefix As New NumberSignField()

        Public ReadOnly Property IntegerPart() As NumberIntegerPartField
            Get
                Return _integerPart
            End Get
        End Property

        Public ReadOnly Property DecimalPart() As NumberDecimalPartField
            Get
                Return _decimalPart
            End Get
        End Property

        Public ReadOnly Property SignPrefix() As NumberSignField
            Get
                Return _signPrefix
            End Get
        End Property
    End Class
#End Region

#Region "GcNumber display fields"
    Public MustInherit Class NumberDisplayField
    End Class

    Public Class NumberIntegerPartDisplayField
        Inherits NumberDisplayField
        Public Property GroupSizes() As Integer() = New Integer() {3}
        Public Property MinDigits() As Integer = 0
    End Class

    Public Class NumberDecimalPartDisplayField
        Inherits NumberDisplayField
        Public Property MaxDigits() As Integer = 2
        Public Property MinDigits() As Integer = 0
    End Class

    Public Class NumberSignDisplayField
        Inherits NumberDisplayField
    End Class

    Public Class NumberDecimalSeparatorDisplayField
        Inherits NumberDisplayField
    End Class

    Public Class NumberDisplayFieldCollection
        Inherits Collection(Of NumberDisplayField)

        Public Sub AddRange(ByVal fields As NumberDisplayField())
            For Each f As NumberDisplayField In fields
                Add(f)
            Next
        End Sub
    End Class
#End Region

#Region "GcDateTime fields"
    ''' <summary>What a date field stands for.</summary>
    Friend Enum DatePart
        Literal
        Era
        EraYear
        Month
        Day
    End Enum

    ''' <summary>An input field of a GcDateTime.</summary>
    Public MustInherit Class DateField
        Friend MustOverride ReadOnly Property Part() As DatePart
        Friend Overridable ReadOnly Property LiteralText() As String
            Get
                Return String.Empty
            End Get
        End Property
    End Class

    Public Class DateLiteralField
        Inherits DateField
        Public Property Text() As String = String.Empty
        Friend Overrides ReadOnly Property Part() As DatePart
            Get
                Return DatePart.Literal
            End Get
        End Property
        Friend Overrides ReadOnly Property LiteralText() As String
            Get
                Return Text
            End Get
        End Property
    End Class

    Public Class DateEraField
        Inherits DateField
        Friend Overrides ReadOnly Property Part() As DatePart
            Get
                Return DatePart.Era
            End Get
        End Property
    End Class

    Public Class DateEraYearField
        Inherits DateField
        Friend Overrides ReadOnly Property Part() As DatePart
            Get
                Return DatePart.EraYear
            End Get
        End Property
    End Class

    Public Class DateMonthField
        Inherits DateField
        Friend Overrides ReadOnly Property Part() As DatePart
            Get
                Return DatePart.Month
            End Get
        End Property
    End Class

    Public Class DateDayField
        Inherits DateField
        Friend Overrides ReadOnly Property Part() As DatePart
            Get
                Return DatePart.Day
            End Get
        End Property
    End Class

    ''' <summary>A display field of a GcDateTime.</summary>
    Public MustInherit Class DateDisplayField
    End Class

    Public Class DateLiteralDisplayField
        Inherits DateDisplayField
        Public Property Text() As String = String.Empty
    End Class

    Public Class DateEraDisplayField
        Inherits DateDisplayField
    End Class

    Public Class DateEraYearDisplayField
        Inherits DateDisplayField
        Public Property ShowLeadingZero() As Boolean
    End Class

    Public Class DateMonthDisplayField
        Inherits DateDisplayField
        Public Property ShowLeadingZero() As Boolean
    End Class

    Public Class DateDayDisplayField
        Inherits DateDisplayField
        Public Property ShowLeadingZero() As Boolean
    End Class

    ''' <summary>
    ''' Splits a date pattern such as "平成ee年MM月dd日" into parts: g = era name, e = era year,
    ''' M = month, d = day; any other text is a literal.
    ''' </summary>
    Friend Module DatePattern
        Friend Function Split(ByVal pattern As String) As List(Of KeyValuePair(Of DatePart, String))
            Dim result As New List(Of KeyValuePair(Of DatePart, String))
            Dim literal As New System.Text.StringBuilder()
            Dim i As Integer = 0
            While i < pattern.Length
                Dim c As Char = pattern(i)
                Dim part As DatePart = DatePart.Literal
                ' Only g, e, M and d start a field here, and every other letter, such as y for the
                ' year, is kept as literal text, whereas InputMan's field patterns also have year
                ' fields.
                Select Case c
                    Case "g"c : part = DatePart.Era
                    Case "e"c : part = DatePart.EraYear
                    Case "M"c : part = DatePart.Month
                    Case "d"c : part = DatePart.Day
                End Select
                If part = DatePart.Literal Then
                    literal.Append(c)
                    i += 1
                Else
                    If literal.Length > 0 Then
                        result.Add(New KeyValuePair(Of DatePart, String)(DatePart.Literal, literal.ToString()))
                        literal.Length = 0
                    End If
                    While i < pattern.Length AndAlso pattern(i) = c
                        i += 1
                    End While
                    result.Add(New KeyValuePair(Of DatePart, String)(part, String.Empty))
                End If
            End While
            If literal.Length > 0 Then
                result.Add(New KeyValuePair(Of DatePart, String)(DatePart.Literal, literal.ToString()))
            End If
            Return result
        End Function
    End Module

    ''' <summary>The input fields of a GcDateTime.</summary>
    Public Class DateFieldCollection
        Inherits Collection(Of DateField)

        Public Sub AddRange(ByVal fields As DateField())
            For Each f As DateField In fields
                Add(f)
            Next
        End Sub

        ''' <summary>Adds the fields of a pattern such as "平成ee年MM月dd日".</summary>
        Public Sub AddRange(ByVal pattern As String)
            For Each p As KeyValuePair(Of DatePart, String) In DatePattern.Split(pattern)
                Select Case p.Key
                    Case DatePart.Literal : Add(New DateLiteralField() With {.Text = p.Value})
                    Case DatePart.Era : Add(New DateEraField())
                    Case DatePart.EraYear : Add(New DateEraYearField())
                    Case DatePart.Month : Add(New DateMonthField())
                    Case DatePart.Day : Add(New DateDayField())
                End Select
            Next
        End Sub
    End Class

    ''' <summary>The display fields of a GcDateTime.</summary>
    Public Class DateDisplayFieldCollection
        Inherits Collection(Of DateDisplayField)

        Public Sub AddRange(ByVal fields As DateDisplayField())
            For Each f As DateDisplayField In fields
                Add(f)
            Next
        End Sub

        ''' <summary>Adds the display fields of a pattern such as "平成ee年MM月dd日".</summary>
        Public Sub AddRange(ByVal pattern As String)
            For Each p As KeyValuePair(Of DatePart, String) In DatePattern.Split(pattern)
                Select Case p.Key
                    Case DatePart.Literal : Add(New DateLiteralDisplayField() With {.Text = p.Value})
                    Case DatePart.Era : Add(New DateEraDisplayField())
                    Case DatePart.EraYear : Add(New DateEraYearDisplayField() With {.ShowLeadingZero = True})
                    Case DatePart.Month : Add(New DateMonthDisplayField() With {.ShowLeadingZero = True})
                    Case DatePart.Day : Add(New DateDayDisplayField() With {.ShowLeadingZero = True})
                End Select
            Next
        End Sub
    End Class
#End Region

#Region "GcMask fields"
    ''' <summary>A field of a GcMask.</summary>
    Public MustInherit Class MaskField
    End Class

    ''' <summary>Fixed text of a mask, such as the "-" of a postal code.</summary>
    Public Class MaskLiteralField
        Inherits MaskField
        Public Property Text() As String = String.Empty
    End Class

    ''' <summary>
    ''' Input part of a mask. Pattern: \D digit, \H any half-width character, \Z any full-width
    ''' character, \A upper-case letter, \a lower-case letter; "^" followed by characters (or \ooo
    ''' octal codes) excludes them. MinLength..MaxLength characters.
    ''' </summary>
    Public Class MaskPatternField
        Inherits MaskField
        Public Property Pattern() As String = String.Empty
        Public Property MinLength() As Integer = 0
        Public Property MaxLength() As Integer = 1

        Friend Function Accepts(ByVal c As Char) As Boolean
            Dim classes As New List(Of Char)
            Dim excluded As New List(Of Char)
            Dim inExclusion As Boolean = False
            Dim i As Integer = 0
            Dim p As String = If(Pattern, String.Empty)
            While i < p.Length
                Dim ch As Char = p(i)
                If ch = "^"c Then
                    inExclusion = True
                    i += 1
                    Continue While
                End If
                Dim literal As Char
                If ch = "\"c AndAlso IsOctal(p, i + 1) Then
                    literal = ChrW(Convert.ToInt32(p.Substring(i + 1, 3), 8))
                    i += 4
                ElseIf ch = "\"c AndAlso i + 1 < p.Length Then
                    If inExclusion Then
                        literal = p(i + 1)
                    Else
                        classes.Add(p(i + 1))
                        i += 2
                        Continue While
                    End If
                    i += 2
                Else
                    literal = ch
                    i += 1
                End If
                If inExclusion Then excluded.Add(literal)
            End While
            If excluded.Contains(c) Then Return False
            ' Only the classes D, H, Z, A and a are tested, and any other class letter after a
            ' backslash matches nothing in this stub, whereas InputMan's mask patterns also have
            ' other classes, such as katakana and hiragana.
            For Each k As Char In classes
                Select Case k
                    Case "D"c : If c >= "0"c AndAlso c <= "9"c Then Return True
                    Case "H"c : If CharClass.IsHalfWidth(c) Then Return True
                    Case "Z"c : If Not CharClass.IsHalfWidth(c) Then Return True
                    Case "A"c : If c >= "A"c AndAlso c <= "Z"c Then Return True
                    Case "a"c : If c >= "a"c AndAlso c <= "z"c Then Return True
                End Select
            Next
            Return False
        End Function

        Private Shared Function IsOctal(ByVal s As String, ByVal start As Integer) As Boolean
            If start + 3 > s.Length Then Return False
            For k As Integer = start To start + 2
                If s(k) < "0"c OrElse s(k) > "7"c Then Return False
            Next
            Return True
        End Function
    End Class

    ''' <summary>The fields of a GcMask.</summary>
    Public Class MaskFieldCollection
        Inherits Collection(Of MaskField)

        Public Sub AddRange(ByVal fields As MaskField())
            For Each f As MaskField In fields
                Add(f)
            Next
        End Sub
    End Class
#End Region

End Namespace
