' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors.GcMask), written from the program's calls:
' a masked editor on a TextBox. Value holds the characters typed into the pattern fields; the text
' shows them with the literal fields between them (a postal code "1234567" shows as "123-4567").

Imports System.ComponentModel
Imports System.Text
Imports GrapeCity.Win.Editors.Fields

Namespace GrapeCity.Win.Editors

    Public Class GcMask
        Inherits FieldsEditorControl

        Private _value As String = String.Empty
        Private _showing As Boolean
        Private ReadOnly _fields As New MaskFieldCollection()

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>The characters of the pattern fields, without literals ("" when empty).</summary>
        Public Property Value() As String
            Get
                Return _value
            End Get
            Set(ByVal value As String)
                _value = ReadInput(If(value, String.Empty))
                ShowValue()
            End Set
        End Property

        Public ReadOnly Property Fields() As MaskFieldCollection
            Get
                Return _fields
            End Get
        End Property

        ''' <summary>Character that stands for an empty position in typed text; it is not part of Value.</summary>
        Public Property PromptChar() As Char = "_"c

        ''' <summary>None keeps the caret; any other value selects the text when the box gets the focus.</summary>
        Public Property HighlightText() As HighlightText = HighlightText.None

        ''' <summary>
        ''' Reads text field by field: literals are skipped where the text has them, each pattern field
        ''' takes up to MaxLength characters it accepts. Without pattern fields the text is kept as is.
        ''' </summary>
        Private Function ReadInput(ByVal text As String) As String
            If _fields.Count = 0 Then Return text
            Dim result As New StringBuilder()
            Dim pos As Integer = 0
            For i As Integer = 0 To _fields.Count - 1
                Dim literal As MaskLiteralField = TryCast(_fields(i), MaskLiteralField)
                If literal IsNot Nothing Then
                    If literal.Text.Length > 0 AndAlso String.CompareOrdinal(text, pos, literal.Text, 0, literal.Text.Length) = 0 Then
                        pos += literal.Text.Length
                    End If
                    Continue For
                End If
                Dim field As MaskPatternField = DirectCast(_fields(i), MaskPatternField)
                Dim taken As Integer = 0
                Dim nextLiteral As String = NextLiteralText(i)
                While pos < text.Length AndAlso taken < field.MaxLength
                    If nextLiteral.Length > 0 AndAlso String.CompareOrdinal(text, pos, nextLiteral, 0, nextLiteral.Length) = 0 Then Exit While
                    Dim c As Char = text(pos)
                    If c = PromptChar AndAlso Not field.Accepts(c) Then
                        pos += 1
                        Continue While
                    End If
                    If Not field.Accepts(c) Then Exit While
                    result.Append(c)
                    taken += 1
                    pos += 1
                End While
            Next
            Return result.ToString()
        End Function

        Private Function NextLiteralText(ByVal index As Integer) As String
            If index + 1 < _fields.Count Then
                Dim literal As MaskLiteralField = TryCast(_fields(index + 1), MaskLiteralField)
                If literal IsNot Nothing Then Return literal.Text
            End If
            Return String.Empty
        End Function

        ''' <summary>Value with the literal fields put back between the pattern fields.</summary>
        Private Function FormatValue() As String
            If _fields.Count = 0 OrElse _value.Length = 0 Then Return _value
            Dim sb As New StringBuilder()
            Dim pos As Integer = 0
            Dim pendingLiteral As New StringBuilder()
            For Each f As MaskField In _fields
                Dim literal As MaskLiteralField = TryCast(f, MaskLiteralField)
                If literal IsNot Nothing Then
                    pendingLiteral.Append(literal.Text)
                    Continue For
                End If
                Dim field As MaskPatternField = DirectCast(f, MaskPatternField)
                Dim n As Integer = Math.Min(field.MaxLength, _value.Length - pos)
                If n <= 0 Then Exit For
                sb.Append(pendingLiteral.ToString())
                pendingLiteral.Length = 0
                sb.Append(_value, pos, n)
                pos += n
            Next
            Return sb.ToString()
        End Function

        Private Sub ShowValue()
            _showing = True
            Try
                MyBase.Text = FormatValue()
            Finally
                _showing = False
            End Try
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not _showing AndAlso _fields IsNot Nothing Then _value = ReadInput(MyBase.Text)
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            ShowValue()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If HighlightText <> HighlightText.None Then SelectAll()
        End Sub

        ' A typed character must fit one of the pattern fields (literal characters pass as well).
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse _fields.Count = 0 Then Return
            For Each f As MaskField In _fields
                Dim literal As MaskLiteralField = TryCast(f, MaskLiteralField)
                If literal IsNot Nothing AndAlso literal.Text.IndexOf(e.KeyChar) >= 0 Then Return
                Dim field As MaskPatternField = TryCast(f, MaskPatternField)
                If field IsNot Nothing AndAlso field.Accepts(e.KeyChar) Then Return
                If field IsNot Nothing AndAlso field.Accepts(CharClass.ToNarrow(e.KeyChar)) Then
                    e.KeyChar = CharClass.ToNarrow(e.KeyChar)
                    Return
                End If
            Next
            e.Handled = True
        End Sub

    End Class

End Namespace
