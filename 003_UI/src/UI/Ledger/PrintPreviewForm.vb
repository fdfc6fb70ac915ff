Namespace UI.Ledger
''' <summary>
''' A print preview form that swallows the Alt+F4 keystroke so it cannot close the window; every
''' other message reaches the base form.
''' </summary>
Public Class PrintPreviewForm

#Region "メソッド"

    Public Shadows Sub Show()
        MyBase.Show()
    End Sub
#End Region


#Region "ウィンドウメッセージの処理"
    ''' <summary>
    ''' &amp;H104 is WM_SYSKEYDOWN, sent for keys pressed with Alt held, and &amp;H73 is the
    ''' virtual-key code for F4.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        'Alt+F4 が押された時以外ならWndProcを実行
        If (m.Msg <> &H104) OrElse (m.WParam.ToInt32() <> &H73) Then
            MyBase.WndProc(m)
        Else
            'Alt+F4 での「閉じる」は無効にする
            m.Result = System.IntPtr.Zero
        End If
    End Sub
#End Region

End Class
End Namespace
