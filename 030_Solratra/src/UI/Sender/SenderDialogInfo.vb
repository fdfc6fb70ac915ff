' Holds one dialog outcome: the chosen path and whether the user confirmed. These default to an
' empty string and False until the setters are called.
Namespace UI.Sender
Public Class SenderDialogInfo
    Private path As String = String.Empty
    Private result As Boolean = False

    Public Function GetPath() As String
        Return Me.path
    End Function

    Public Function IsResult() As Boolean
        Return Me.result
    End Function

    Public Sub SetPath(ByVal path As String)
        Me.path = path
    End Sub

    Public Sub SetResult(ByVal result As Boolean)
        Me.result = result
    End Sub
End Class
End Namespace
