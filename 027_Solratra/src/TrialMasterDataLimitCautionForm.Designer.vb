<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrialMasterDataLimitCautionForm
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
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.txt_TriLmtMsg = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_LinkUrl = New System.Windows.Forms.LinkLabel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Close
        '
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Close.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.btn_Close.Location = New System.Drawing.Point(375, 225)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(88, 33)
        Me.btn_Close.TabIndex = 2
        Me.btn_Close.Text = "閉じる"
        '
        'txt_TriLmtMsg
        '
        Me.txt_TriLmtMsg.BackColor = System.Drawing.Color.White
        Me.txt_TriLmtMsg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_TriLmtMsg.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_TriLmtMsg.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_TriLmtMsg.Location = New System.Drawing.Point(61, 31)
        Me.txt_TriLmtMsg.MaxLength = 14
        Me.txt_TriLmtMsg.Multiline = True
        Me.txt_TriLmtMsg.Name = "txt_TriLmtMsg"
        Me.txt_TriLmtMsg.ReadOnly = True
        Me.txt_TriLmtMsg.Size = New System.Drawing.Size(387, 168)
        Me.txt_TriLmtMsg.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label1.Location = New System.Drawing.Point(-3, 212)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(477, 58)
        Me.Label1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(23, 31)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'lbl_LinkUrl
        '
        Me.lbl_LinkUrl.AutoSize = True
        Me.lbl_LinkUrl.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_LinkUrl.LinkArea = New System.Windows.Forms.LinkArea(0, 45)
        Me.lbl_LinkUrl.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lbl_LinkUrl.LinkColor = System.Drawing.Color.Blue
        Me.lbl_LinkUrl.Location = New System.Drawing.Point(99, 173)
        Me.lbl_LinkUrl.Name = "lbl_LinkUrl"
        Me.lbl_LinkUrl.Size = New System.Drawing.Size(312, 25)
        Me.lbl_LinkUrl.TabIndex = 0
        Me.lbl_LinkUrl.TabStop = True
        Me.lbl_LinkUrl.Text = "https://www.kokuho.or.jp/system/master.html"
        Me.lbl_LinkUrl.UseCompatibleTextRendering = True
        Me.lbl_LinkUrl.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'TrialMasterDataLimitCautionForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(474, 270)
        Me.Controls.Add(Me.lbl_LinkUrl)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txt_TriLmtMsg)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TrialMasterDataLimitCautionForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "情報"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents txt_TriLmtMsg As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_LinkUrl As System.Windows.Forms.LinkLabel
End Class
