Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SupportLimitNoticeForm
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
        Me.lbl_Message = New System.Windows.Forms.Label
        Me.chk_NotShow = New System.Windows.Forms.CheckBox
        Me.btn_Close = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_Message
        '
        Me.lbl_Message.BackColor = System.Drawing.Color.White
        Me.lbl_Message.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Message.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Message.Location = New System.Drawing.Point(16, 16)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Padding = New System.Windows.Forms.Padding(8)
        Me.lbl_Message.Size = New System.Drawing.Size(440, 112)
        Me.lbl_Message.TabIndex = 2
        Me.lbl_Message.Text = "簡易入力ソフトのサポート期間は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2018年4月30日をもって終了します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "サポート期間終了後のお問い合わせには" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "対応できませんので、ご了承ください。"
        '
        'chk_NotShow
        '
        Me.chk_NotShow.AutoSize = True
        Me.chk_NotShow.Location = New System.Drawing.Point(16, 145)
        Me.chk_NotShow.Name = "chk_NotShow"
        Me.chk_NotShow.Size = New System.Drawing.Size(216, 16)
        Me.chk_NotShow.TabIndex = 1
        Me.chk_NotShow.Text = "次回からこのメッセージを表示しない"
        Me.chk_NotShow.UseVisualStyleBackColor = True
        '
        'btn_Close
        '
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Close.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.btn_Close.Location = New System.Drawing.Point(368, 140)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(88, 26)
        Me.btn_Close.TabIndex = 0
        Me.btn_Close.Text = "閉じる"
        '
        'SupportLimitNoticeForm
        '
        Me.AcceptButton = Me.btn_Close
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(472, 180)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.chk_NotShow)
        Me.Controls.Add(Me.lbl_Message)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SupportLimitNoticeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "サポート期間終了のお知らせ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents chk_NotShow As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Close As System.Windows.Forms.Button
End Class
End Namespace
