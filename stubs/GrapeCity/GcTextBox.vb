' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors.GcTextBox), written from the program's calls:
' a TextBox whose typed characters are limited by Format and AllowSpace (converted to the allowed
' width or case where that makes them fit), with overwrite typing and select-on-focus.

Imports System.ComponentModel

Namespace GrapeCity.Win.Editors

    Public Class GcTextBox
        Inherits FieldsEditorControl

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>
        ''' Characters allowed: 9 digits, A upper-case and a lower-case letters, K half-width katakana,
        ''' H any half-width character, Ｚ any full-width character; "^" followed by characters excludes
        ''' them. Empty: any character.
        ''' </summary>
        Public Property Format() As String = String.Empty

        Public Property AllowSpace() As AllowSpace = AllowSpace.Both

        Public Property EditMode() As EditMode = EditMode.Insert

        ''' <summary>Selects the whole text when the box gets the focus.</summary>
        Public Property HighlightText() As Boolean

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If HighlightText Then SelectAll()
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            Dim c As Char = e.KeyChar
            If c = " "c OrElse c = ChrW(&H3000) Then
                If AllowSpace = AllowSpace.None OrElse AllowSpace = AllowSpace.No OrElse _
                   (AllowSpace = AllowSpace.Narrow AndAlso c <> " "c) Then
                    e.Handled = True
                    Return
                End If
            End If
            If Not String.IsNullOrEmpty(Format) Then
                Dim fitted As Char? = Fit(c)
                If Not fitted.HasValue Then
                    e.Handled = True
                    Return
                End If
                e.KeyChar = fitted.Value
            End If
            ' Overwrite: the typed character replaces the one after the caret.
            If EditMode = EditMode.Overwrite AndAlso SelectionLength = 0 AndAlso SelectionStart < TextLength Then
                SelectionLength = 1
            End If
        End Sub

        ''' <summary>The character, or its other width or case, that Format allows; Nothing if none.</summary>
        Private Function Fit(ByVal c As Char) As Char?
            Dim candidates As Char() = {c, CharClass.ToNarrow(c), CharClass.ToWide(c), _
                                        Char.ToUpperInvariant(CharClass.ToNarrow(c)), Char.ToLowerInvariant(CharClass.ToNarrow(c))}
            For Each k As Char In candidates
                If Allows(k) Then Return k
            Next
            Return Nothing
        End Function

        Private Function Allows(ByVal c As Char) As Boolean
            Dim fmt As String = Format
            Dim caret As Integer = fmt.IndexOf("^"c)
            If caret >= 0 Then
                If fmt.Substring(caret + 1).IndexOf(c) >= 0 Then Return False
                fmt = fmt.Substring(0, caret)
            End If
            For Each k As Char In fmt
                Select Case k
                    Case "9"c : If c >= "0"c AndAlso c <= "9"c Then Return True
                    Case "A"c : If c >= "A"c AndAlso c <= "Z"c Then Return True
                    Case "a"c : If c >= "a"c AndAlso c <= "z"c Then Return True
                    Case "K"c : If c >= ChrW(&HFF61) AndAlso c <= ChrW(&HFF9F) Then Return True
                    Case "H"c : If CharClass.IsHalfWidth(c) Then Return True
                    Case "Ｚ"c : If Not CharClass.IsHalfWidth(c) Then Return True
                End Select
            Next
            ' Spaces are governed by AllowSpace, not by Format.
            Return c = " "c OrElse c = ChrW(&H3000)
        End Function

    End Class

End Namespace
