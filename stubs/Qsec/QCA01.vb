' Stand-in for the Qsec character-check library (Qsec.QCA01), written from the program's calls.
' The callers (UIDataValidator.CheckUnicodeCharacterInclude; 041's CustomComboBox and CustomTextBox) want to
' know whether a text holds characters outside the Shift_JIS character set, which the program's files and
' reports can't carry, and which.

Imports System.Globalization
Imports System.Text

Namespace Qsec

    ''' <summary>Character checks.</summary>
    Public Class QCA01

        ''' <summary>
        ''' Finds the characters of a text that Shift_JIS (code page 932) can't represent.
        ''' Returns 0 when the check ran (any other value: it could not run, reason in message).
        ''' found is 1 when there are such characters, else 0; positions (1-based, counted in characters)
        ''' and characters list them in order.
        ''' </summary>
        Public Function GetCharacterCode02(ByVal text As String, ByRef found As Integer, ByRef positions As Integer(), _
                                           ByRef characters As String(), ByRef message As String) As Integer
            found = 0
            positions = New Integer() {}
            characters = New String() {}
            message = Nothing
            Dim sjis As Encoding
            Try
                sjis = Encoding.GetEncoding(932)
            Catch ex As Exception
                message = "Shift_JIS (932): " & ex.Message
                Return 1
            End Try
            Dim badPositions As New List(Of Integer)
            Dim badCharacters As New List(Of String)
            Dim position As Integer = 0
            Dim elements As TextElementEnumerator = StringInfo.GetTextElementEnumerator(If(text, ""))
            While elements.MoveNext()
                position += 1
                Dim element As String = elements.GetTextElement()
                For Each ch As String In CodePoints(element)
                    If Not Representable(sjis, ch) Then
                        badPositions.Add(position)
                        badCharacters.Add(element)
                        Exit For
                    End If
                Next
            End While
            If badPositions.Count > 0 Then
                found = 1
                positions = badPositions.ToArray()
                characters = badCharacters.ToArray()
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Whether a text holds characters that Shift_JIS (code page 932) can't represent.
        ''' Returns 0 when the check ran (any other value: it could not run, reason in message);
        ''' found is 1 when there are such characters, else 0.
        ''' </summary>
        Public Function GetCharacterCode01(ByVal text As String, ByRef found As Integer, ByRef message As String) As Integer
            Dim positions As Integer() = Nothing
            Dim characters As String() = Nothing
            Return GetCharacterCode02(text, found, positions, characters, message)
        End Function

        ''' <summary>True when the code point comes back unchanged from Shift_JIS (none above U+FFFF does).</summary>
        Private Shared Function Representable(ByVal sjis As Encoding, ByVal ch As String) As Boolean
            If ch.Length <> 1 Then Return False
            Try
                Return sjis.GetString(sjis.GetBytes(ch)) = ch
            Catch ex As ArgumentException
                Return False
            End Try
        End Function

        ''' <summary>The code points of a text element (a surrogate pair stays one).</summary>
        Private Shared Iterator Function CodePoints(ByVal element As String) As IEnumerable(Of String)
            Dim i As Integer = 0
            While i < element.Length
                Dim n As Integer = If(Char.IsSurrogatePair(element, i), 2, 1)
                Yield element.Substring(i, n)
                i += n
            End While
        End Function

    End Class

End Namespace
