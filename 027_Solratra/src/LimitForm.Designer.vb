<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LimitForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LimitForm))
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.lbl_CautionTitle = New System.Windows.Forms.Label()
        Me.txt_CautionMessage = New System.Windows.Forms.TextBox()
        Me.chk_Hyouji = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btn_Close
        '
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_Close.ForeColor = System.Drawing.Color.Black
        Me.btn_Close.Location = New System.Drawing.Point(453, 382)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(114, 30)
        Me.btn_Close.TabIndex = 2
        Me.btn_Close.Text = "閉じる"
        Me.btn_Close.UseVisualStyleBackColor = True
        '
        'lbl_CautionTitle
        '
        Me.lbl_CautionTitle.BackColor = System.Drawing.Color.Yellow
        Me.lbl_CautionTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_CautionTitle.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_CautionTitle.Location = New System.Drawing.Point(34, 9)
        Me.lbl_CautionTitle.Name = "lbl_CautionTitle"
        Me.lbl_CautionTitle.Size = New System.Drawing.Size(494, 30)
        Me.lbl_CautionTitle.TabIndex = 2
        Me.lbl_CautionTitle.Text = "基準費用額(食費)引き上げ・負担限度額(多床室)の細分化について"
        Me.lbl_CautionTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_CautionMessage
        '
        Me.txt_CautionMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txt_CautionMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_CautionMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.txt_CautionMessage.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_CautionMessage.Location = New System.Drawing.Point(6, 25)
        Me.txt_CautionMessage.Multiline = True
        Me.txt_CautionMessage.Name = "txt_CautionMessage"
        Me.txt_CautionMessage.ReadOnly = True
        Me.txt_CautionMessage.Size = New System.Drawing.Size(561, 348)
        Me.txt_CautionMessage.TabIndex = 3
        Me.txt_CautionMessage.Text = resources.GetString("txt_CautionMessage.Text")
        '
        'chk_Hyouji
        '
        Me.chk_Hyouji.AutoSize = True
        Me.chk_Hyouji.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Hyouji.ForeColor = System.Drawing.Color.Black
        Me.chk_Hyouji.Location = New System.Drawing.Point(6, 390)
        Me.chk_Hyouji.Name = "chk_Hyouji"
        Me.chk_Hyouji.Size = New System.Drawing.Size(264, 17)
        Me.chk_Hyouji.TabIndex = 4
        Me.chk_Hyouji.Text = "次回からこのメッセージを表示しない"
        Me.chk_Hyouji.UseVisualStyleBackColor = True
        '
        'LimitForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(578, 422)
        Me.ControlBox = False
        Me.Controls.Add(Me.chk_Hyouji)
        Me.Controls.Add(Me.lbl_CautionTitle)
        Me.Controls.Add(Me.txt_CautionMessage)
        Me.Controls.Add(Me.btn_Close)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.Red
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LimitForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "令和8年8月報酬改定に関する注意事項"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents lbl_CautionTitle As System.Windows.Forms.Label
    Friend WithEvents txt_CautionMessage As System.Windows.Forms.TextBox

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
    Friend WithEvents chk_Hyouji As System.Windows.Forms.CheckBox
End Class
