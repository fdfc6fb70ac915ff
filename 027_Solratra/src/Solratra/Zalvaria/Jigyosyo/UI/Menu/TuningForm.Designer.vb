Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TuningForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnl_Frame = New System.Windows.Forms.Panel
        Me.lbl_Message = New System.Windows.Forms.Label
        Me.pnl_Frame.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_Frame
        '
        Me.pnl_Frame.BackColor = System.Drawing.Color.RoyalBlue
        Me.pnl_Frame.Controls.Add(Me.lbl_Message)
        Me.pnl_Frame.Location = New System.Drawing.Point(17, 13)
        Me.pnl_Frame.Name = "pnl_Frame"
        Me.pnl_Frame.Size = New System.Drawing.Size(220, 70)
        Me.pnl_Frame.TabIndex = 0
        '
        'lbl_Message
        '
        Me.lbl_Message.BackColor = System.Drawing.Color.LightBlue
        Me.lbl_Message.Location = New System.Drawing.Point(5, 5)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(210, 60)
        Me.lbl_Message.TabIndex = 1
        Me.lbl_Message.Text = "最適化中です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "しばらくお待ちください。"
        Me.lbl_Message.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TuningForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(254, 97)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnl_Frame)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TuningForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "簡易入力ソフト　最適化中..."
        Me.pnl_Frame.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl_Frame As System.Windows.Forms.Panel
    Friend WithEvents lbl_Message As System.Windows.Forms.Label

End Class
End Namespace
