Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDBUpdateForm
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
        Me.components = New System.ComponentModel.Container
        Me.lbl_Message = New System.Windows.Forms.Label
        Me.prg_Update = New System.Windows.Forms.ProgressBar
        Me.lbl_Count = New System.Windows.Forms.Label
        Me.btn_Update = New System.Windows.Forms.Button
        Me.btn_Close = New System.Windows.Forms.Button
        Me.tmr_Progress = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lbl_Message
        '
        Me.lbl_Message.Location = New System.Drawing.Point(16, 16)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(360, 36)
        Me.lbl_Message.TabIndex = 3
        Me.lbl_Message.Text = "データベースを更新します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "［実行］ボタンを押してください。"
        '
        'prg_Update
        '
        Me.prg_Update.Location = New System.Drawing.Point(16, 60)
        Me.prg_Update.Name = "prg_Update"
        Me.prg_Update.Size = New System.Drawing.Size(360, 20)
        Me.prg_Update.TabIndex = 4
        '
        'lbl_Count
        '
        Me.lbl_Count.Location = New System.Drawing.Point(216, 86)
        Me.lbl_Count.Name = "lbl_Count"
        Me.lbl_Count.Size = New System.Drawing.Size(160, 16)
        Me.lbl_Count.TabIndex = 5
        Me.lbl_Count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Update
        '
        Me.btn_Update.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Update.Location = New System.Drawing.Point(196, 112)
        Me.btn_Update.Name = "btn_Update"
        Me.btn_Update.Size = New System.Drawing.Size(88, 26)
        Me.btn_Update.TabIndex = 0
        Me.btn_Update.Text = "実行"
        '
        'btn_Close
        '
        Me.btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Close.Location = New System.Drawing.Point(288, 112)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(88, 26)
        Me.btn_Close.TabIndex = 1
        Me.btn_Close.Text = "閉じる"
        '
        'tmr_Progress
        '
        Me.tmr_Progress.Interval = 200
        '
        'MDBUpdateForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(392, 152)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.btn_Update)
        Me.Controls.Add(Me.lbl_Count)
        Me.Controls.Add(Me.prg_Update)
        Me.Controls.Add(Me.lbl_Message)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MDBUpdateForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MDB更新"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents prg_Update As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_Count As System.Windows.Forms.Label
    Friend WithEvents btn_Update As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents tmr_Progress As System.Windows.Forms.Timer
End Class
End Namespace
