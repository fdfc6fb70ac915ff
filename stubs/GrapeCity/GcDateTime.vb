' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors.GcDateTime), written from the program's calls:
' a date editor on a TextBox holding a Nullable Date Value, shown in the pattern of its Fields with
' Japanese era names ("令和07年10月"). Typed or assigned text is read back into Value: an era name or
' its letter (M T S H R, else the era of today) and the numbers in the order of the Fields.
' An era-name literal right before the era year (the Designer files write "平成") stands for the era
' of the date.

Imports System.ComponentModel
Imports System.Text
Imports GrapeCity.Win.Editors.Fields

Namespace GrapeCity.Win.Editors

    Public Class GcDateTime
        Inherits FieldsEditorControl

        Private _value As Date?
        Private _showing As Boolean
        Private ReadOnly _fields As New DateFieldCollection()
        Private ReadOnly _displayFields As New DateDisplayFieldCollection()
        Private ReadOnly _dropDown As New DropDownOptions()
        Private ReadOnly _dropDownCalendar As New DropDownCalendarOptions()

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

#Region "Properties"
        ''' <summary>The date, or Nothing when the box is empty.</summary>
        Public Property Value() As Date?
            Get
                Return _value
            End Get
            Set(ByVal value As Date?)
                _value = value
                ShowValue()
            End Set
        End Property

        ''' <summary>The value as a number of the form yyyyMMddHHmmss (0 when empty).</summary>
        Public Property Number() As Long
            Get
                If Not _value.HasValue Then Return 0
                Return CLng(_value.Value.ToString("yyyyMMddHHmmss"))
            End Get
            Set(ByVal value As Long)
                Dim s As String = value.ToString("00000000000000")
                Dim d As Date
                If Date.TryParseExact(s, "yyyyMMddHHmmss", Globalization.CultureInfo.InvariantCulture, _
                                      Globalization.DateTimeStyles.None, d) Then
                    Me.Value = d
                Else
                    Me.Value = Nothing
                End If
            End Set
        End Property

        Public ReadOnly Property Fields() As DateFieldCollection
            Get
                Return _fields
            End Get
        End Property

        Public ReadOnly Property DisplayFields() As DateDisplayFieldCollection
            Get
                Return _displayFields
            End Get
        End Property

        Public ReadOnly Property DropDown() As DropDownOptions
            Get
                Return _dropDown
            End Get
        End Property

        Public ReadOnly Property DropDownCalendar() As DropDownCalendarOptions
            Get
                Return _dropDownCalendar
            End Get
        End Property

        ''' <summary>None keeps the caret; any other value selects the text when the box gets the focus.</summary>
        Public Property HighlightText() As HighlightText = HighlightText.None
#End Region

#Region "Format and parse"
        ' The parts of the input fields; an era-name literal before the era year counts as the era.
        Private Function Parts() As List(Of KeyValuePair(Of DatePart, String))
            Dim result As New List(Of KeyValuePair(Of DatePart, String))
            If _fields.Count = 0 Then
                result.Add(New KeyValuePair(Of DatePart, String)(DatePart.Era, String.Empty))
                result.Add(New KeyValuePair(Of DatePart, String)(DatePart.EraYear, String.Empty))
                result.Add(New KeyValuePair(Of DatePart, String)(DatePart.Literal, "年"))
                result.Add(New KeyValuePair(Of DatePart, String)(DatePart.Month, String.Empty))
                result.Add(New KeyValuePair(Of DatePart, String)(DatePart.Literal, "月"))
                result.Add(New KeyValuePair(Of DatePart, String)(DatePart.Day, String.Empty))
                result.Add(New KeyValuePair(Of DatePart, String)(DatePart.Literal, "日"))
                Return result
            End If
            For i As Integer = 0 To _fields.Count - 1
                Dim f As DateField = _fields(i)
                Dim part As DatePart = f.Part
                If part = DatePart.Literal AndAlso JapaneseEras.IsEraName(f.LiteralText) _
                   AndAlso i + 1 < _fields.Count AndAlso _fields(i + 1).Part = DatePart.EraYear Then
                    part = DatePart.Era
                End If
                result.Add(New KeyValuePair(Of DatePart, String)(part, f.LiteralText))
            Next
            Return result
        End Function

        Private Function FormatValue() As String
            If Not _value.HasValue Then Return String.Empty
            Dim d As Date = _value.Value
            Dim sb As New StringBuilder()
            For Each p As KeyValuePair(Of DatePart, String) In Parts()
                Select Case p.Key
                    Case DatePart.Literal : sb.Append(p.Value)
                    Case DatePart.Era : sb.Append(JapaneseEras.Names(JapaneseEras.EraOf(d)))
                    Case DatePart.EraYear : sb.Append(JapaneseEras.EraYearOf(d).ToString("00"))
                    Case DatePart.Month : sb.Append(d.Month.ToString("00"))
                    Case DatePart.Day : sb.Append(d.Day.ToString("00"))
                End Select
            Next
            Return sb.ToString()
        End Function

        Private Function ParseText(ByVal text As String) As Date?
            Dim narrow As New StringBuilder()
            For Each c As Char In If(text, String.Empty)
                narrow.Append(CharClass.ToNarrow(c))
            Next
            Dim s As String = narrow.ToString()
            Dim numbers As New List(Of String)
            Dim run As New StringBuilder()
            For Each c As Char In s & " "
                If c >= "0"c AndAlso c <= "9"c Then
                    run.Append(c)
                ElseIf run.Length > 0 Then
                    numbers.Add(run.ToString())
                    run.Length = 0
                End If
            Next
            If numbers.Count = 0 Then Return Nothing

            Dim slots As New List(Of DatePart)
            For Each p As KeyValuePair(Of DatePart, String) In Parts()
                If p.Key = DatePart.EraYear OrElse p.Key = DatePart.Month OrElse p.Key = DatePart.Day Then slots.Add(p.Key)
            Next
            ' One run of digits is cut into two-digit fields ("071001" = era year 07, month 10, day 01).
            If numbers.Count = 1 AndAlso slots.Count > 1 AndAlso numbers(0).Length = slots.Count * 2 Then
                Dim joined As String = numbers(0)
                numbers.Clear()
                For k As Integer = 0 To slots.Count - 1
                    numbers.Add(joined.Substring(k * 2, 2))
                Next
            End If
            ' Numbers beyond the fields (a day given to a year-month box) are left out.
            If numbers.Count < slots.Count OrElse slots.Count = 0 Then Return Nothing

            Dim era As Integer = JapaneseEras.FindEra(s)
            If era < 0 Then era = JapaneseEras.EraOf(Date.Today)
            Dim eraYear As Integer = 1, month As Integer = 1, day As Integer = 1
            For k As Integer = 0 To slots.Count - 1
                Dim n As Integer
                If Not Integer.TryParse(numbers(k), n) Then Return Nothing
                Select Case slots(k)
                    Case DatePart.EraYear : eraYear = n
                    Case DatePart.Month : month = n
                    Case DatePart.Day : day = n
                End Select
            Next
            Dim year As Integer = JapaneseEras.Starts(era).Year + eraYear - 1
            If eraYear < 1 OrElse year > 9999 OrElse month < 1 OrElse month > 12 OrElse day < 1 OrElse day > Date.DaysInMonth(year, month) Then
                Return Nothing
            End If
            Return New Date(year, month, day)
        End Function

        Private Sub ShowValue()
            _showing = True
            Try
                MyBase.Text = FormatValue()
            Finally
                _showing = False
            End Try
        End Sub

        ' Typed text (or text set by code) gives the Value at once; it is shown in the pattern on Leave.
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not _showing AndAlso _fields IsNot Nothing Then _value = ParseText(MyBase.Text)
            MyBase.OnTextChanged(e)
        End Sub

        ' On Leave a date is written in the pattern; text with numbers that make no date is cleared.
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            If _value.HasValue OrElse MyBase.Text.IndexOfAny("0123456789０１２３４５６７８９".ToCharArray()) >= 0 Then ShowValue()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If HighlightText <> HighlightText.None Then SelectAll()
        End Sub
#End Region

    End Class

End Namespace
