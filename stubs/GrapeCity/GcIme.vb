' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors.GcIme), written from the program's calls:
' raises ResultString with the characters typed into each control given SetCausesImeEvent(True), so a
' reading (furigana) can be built from what the input method hands over. The reading is the text as
' typed: no input method on this platform reports the kana behind converted kanji.

Imports System.ComponentModel

Namespace GrapeCity.Win.Editors

    Public Class ResultStringEventArgs
        Inherits EventArgs

        Private ReadOnly _readString As String

        Friend Sub New(ByVal readString As String)
            _readString = readString
        End Sub

        ''' <summary>The reading of the text the input method entered.</summary>
        Public ReadOnly Property ReadString() As String
            Get
                Return _readString
            End Get
        End Property
    End Class

    Public Class GcIme
        Inherits Component

        Private ReadOnly _controls As New List(Of Control)

        Public Event ResultString As EventHandler(Of ResultStringEventArgs)

        Public Sub SetCausesImeEvent(ByVal control As Control, ByVal value As Boolean)
            If value AndAlso Not _controls.Contains(control) Then
                _controls.Add(control)
                AddHandler control.KeyPress, AddressOf Control_KeyPress
            ElseIf Not value AndAlso _controls.Remove(control) Then
                RemoveHandler control.KeyPress, AddressOf Control_KeyPress
            End If
        End Sub

        Private Sub Control_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            RaiseEvent ResultString(sender, New ResultStringEventArgs(e.KeyChar.ToString()))
        End Sub
    End Class

End Namespace
