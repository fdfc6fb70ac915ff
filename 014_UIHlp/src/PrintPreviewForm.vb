''' <summary>
''' Preview window that ignores Alt+F4 (system key-down message 0x104 with virtual key F4, 0x73), so
''' that shortcut cannot close it.
''' </summary>
Public Class PrintPreviewForm
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Overloads Sub Show()
        MyBase.Show()
    End Sub


    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = &H104 Then
            If m.WParam.ToInt32() = &H73 Then
                m.Result = IntPtr.Zero
                Return
            End If
        End If
        MyBase.WndProc(m)
    End Sub

End Class
