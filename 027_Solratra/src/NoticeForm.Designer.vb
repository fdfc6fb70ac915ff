<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NoticeForm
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Chk_NoticeHyoji = New System.Windows.Forms.CheckBox
        Me.btn_Close = New System.Windows.Forms.Button
        Me.ied_Notice = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Chk_NoticeHyoji
        '
        Me.Chk_NoticeHyoji.AutoSize = True
        Me.Chk_NoticeHyoji.Location = New System.Drawing.Point(12, 575)
        Me.Chk_NoticeHyoji.Name = "Chk_NoticeHyoji"
        Me.Chk_NoticeHyoji.Size = New System.Drawing.Size(216, 16)
        Me.Chk_NoticeHyoji.TabIndex = 0
        Me.Chk_NoticeHyoji.Text = "今月はこのメッセージを表示しない"
        Me.Chk_NoticeHyoji.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Close.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.btn_Close.Location = New System.Drawing.Point(696, 575)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(88, 26)
        Me.btn_Close.TabIndex = 1
        Me.btn_Close.Text = "閉じる"
        '
        'ied_Notice
        '
        Me.ied_Notice.BackColor = System.Drawing.Color.White
        Me.ied_Notice.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Notice.Location = New System.Drawing.Point(12, 12)
        Me.ied_Notice.Multiline = True
        Me.ied_Notice.Name = "ied_Notice"
        Me.ied_Notice.ReadOnly = True
        Me.ied_Notice.Size = New System.Drawing.Size(786, 540)
        Me.ied_Notice.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Enabled = False
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 594)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(281, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "（チェックをつけても、翌月に再度表示されます）"
        '
        'NoticeForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(807, 624)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ied_Notice)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.Chk_NoticeHyoji)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NoticeForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "お知らせ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Chk_NoticeHyoji As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents ied_Notice As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
