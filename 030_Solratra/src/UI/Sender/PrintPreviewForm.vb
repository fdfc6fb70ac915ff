' Acts as a form whose Show only calls the base Show, and whose message handler swallows Alt+F4 so
' that the keystroke cannot close the window.
Imports System.Windows.Forms

Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender
Public Class PrintPreviewForm

    Public Sub Show()

        MyBase.Show()

    End Sub
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = &H104 Then 'WM_SYSKEYDOWN
            If m.WParam.ToInt32() = &H73 Then 'F4
                'Alt+F4を押しても何も起きない
                m.Result = IntPtr.Zero
                Return
            End If
        End If
        MyBase.WndProc(m)
    End Sub

End Class
End Namespace
