' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors.GcShortcut), written from the program's calls:
' keys given to a control run an action on a target editor: SetZero (value 0), ShortcutClear / Clear
' (empty the editor), SetNow (today's date). ApplyRecommendedValue applies nothing, as no editor of the
' program is given a recommended value.

Imports System.ComponentModel

Namespace GrapeCity.Win.Editors

    ''' <summary>Keys, the editor each one acts on and the name of its action.</summary>
    Public Class ShortcutCollection
        ''' <summary>
        ''' SetShortcuts hooks a control's KeyDown once and stores or replaces its
        ''' ShortcutCollection, whose parallel arrays of keys, targets and action names are read by
        ''' the same index. On a key equal to KeyData, the first matching entry's target (or the
        ''' control itself when absent or Nothing) gets the named action, and the key is suppressed
        ''' only when Run applied it.
        ''' </summary>
        Friend ReadOnly Keys As Keys()
        Friend ReadOnly Targets As Object()
        Friend ReadOnly Actions As String()

        Public Sub New(ByVal keys As Keys(), ByVal targets As Object(), ByVal actions As String())
            Me.Keys = keys
            Me.Targets = targets
            Me.Actions = actions
        End Sub
    End Class

    Public Class GcShortcut
        Inherits Component

        Private ReadOnly _shortcuts As New Dictionary(Of Control, ShortcutCollection)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub SetShortcuts(ByVal control As Control, ByVal shortcuts As ShortcutCollection)
            If Not _shortcuts.ContainsKey(control) Then AddHandler control.KeyDown, AddressOf Control_KeyDown
            _shortcuts(control) = shortcuts
        End Sub

        Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Dim shortcuts As ShortcutCollection = Nothing
            If Not _shortcuts.TryGetValue(DirectCast(sender, Control), shortcuts) Then Return
            For i As Integer = 0 To shortcuts.Keys.Length - 1
                If shortcuts.Keys(i) = e.KeyData Then
                    Dim target As Object = If(i < shortcuts.Targets.Length, shortcuts.Targets(i), sender)
                    Dim action As String = If(i < shortcuts.Actions.Length, shortcuts.Actions(i), String.Empty)
                    If Run(If(target, sender), action) Then
                        e.Handled = True
                        e.SuppressKeyPress = True
                    End If
                    Return
                End If
            Next
        End Sub

        Private Shared Function Run(ByVal target As Object, ByVal action As String) As Boolean
            Select Case action
                Case "SetZero"
                    If TypeOf target Is GcNumber Then
                        DirectCast(target, GcNumber).Value = 0D
                        Return True
                    End If
                Case "ShortcutClear", "Clear"
                    If TypeOf target Is GcNumber Then
                        DirectCast(target, GcNumber).Value = Nothing
                    ElseIf TypeOf target Is GcDateTime Then
                        DirectCast(target, GcDateTime).Value = Nothing
                    ElseIf TypeOf target Is GcMask Then
                        DirectCast(target, GcMask).Value = String.Empty
                    ElseIf TypeOf target Is GcComboBox Then
                        DirectCast(target, GcComboBox).Clear()
                    ElseIf TypeOf target Is TextBoxBase Then
                        DirectCast(target, TextBoxBase).Text = String.Empty
                    Else
                        Return False
                    End If
                    Return True
                Case "SetNow"
                    If TypeOf target Is GcDateTime Then
                        DirectCast(target, GcDateTime).Value = Date.Now
                        Return True
                    End If
            End Select
            Return False
        End Function

    End Class

End Namespace
