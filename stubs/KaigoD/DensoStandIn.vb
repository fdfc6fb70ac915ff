' Stand-in for the transmission software kaigo_d.exe (伝送通信ソフト), which is not to be had here.
' It only shows that it stands in for that program and ends when its window is closed, so that
' the menu of kaigo_l.exe, which waits for the process to exit, is unlocked again.

''' <summary>
''' 伝送通信ソフトの代わりの画面
''' </summary>
Public Class DensoStandIn
    Inherits Form

    Public Sub New()
        Me.Text = "伝送通信ソフト（代替）"
        Me.ClientSize = New Size(420, 140)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen

        Dim lbl As New Label()
        lbl.Text = "このプログラムは伝送通信ソフト（kaigo_d.exe）の代わりです。" & Environment.NewLine & _
                   "伝送の機能はありません。閉じると終了します。"
        lbl.Location = New Point(16, 16)
        lbl.Size = New Size(390, 60)
        Me.Controls.Add(lbl)

        Dim btn As New Button()
        btn.Name = "btn_Close"
        btn.Text = "閉じる"
        btn.Location = New Point(310, 95)
        btn.Size = New Size(90, 28)
        AddHandler btn.Click, Sub(sender As Object, e As EventArgs) Me.Close()
        Me.Controls.Add(btn)
        Me.AcceptButton = btn
    End Sub

    <STAThread()>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New DensoStandIn())
    End Sub

End Class
