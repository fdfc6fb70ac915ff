Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class TradingVolumeForm
        Inherits System.Windows.Forms.Form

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

        Friend WithEvents btn_Back As System.Windows.Forms.Button
        Friend WithEvents btn_Tokutei As System.Windows.Forms.Button
        Friend WithEvents btn_Kinkyu As System.Windows.Forms.Button
        Friend WithEvents lbl_Back6 As System.Windows.Forms.Label
        Friend WithEvents lbl_Back5 As System.Windows.Forms.Label
        Friend WithEvents lbl_Back2 As System.Windows.Forms.Label
        Friend WithEvents lbl_Back1 As System.Windows.Forms.Label
        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
        'Windows フォーム デザイナを使用して変更できます。  
        'コード エディタを使って変更しないでください。
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TradingVolumeForm))
            Me.btn_Back = New System.Windows.Forms.Button()
            Me.btn_Tokutei = New System.Windows.Forms.Button()
            Me.btn_Kinkyu = New System.Windows.Forms.Button()
            Me.lbl_Back6 = New System.Windows.Forms.Label()
            Me.lbl_Back5 = New System.Windows.Forms.Label()
            Me.lbl_Back2 = New System.Windows.Forms.Label()
            Me.lbl_Back1 = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            '
            'btn_Back
            '
            Me.btn_Back.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btn_Back.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btn_Back.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.btn_Back.ForeColor = System.Drawing.Color.Blue
            Me.btn_Back.Location = New System.Drawing.Point(222, 120)
            Me.btn_Back.Name = "btn_Back"
            Me.btn_Back.Size = New System.Drawing.Size(80, 25)
            Me.btn_Back.TabIndex = 9
            Me.btn_Back.Text = "戻る"
            '
            'btn_Tokutei
            '
            Me.btn_Tokutei.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.btn_Tokutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.btn_Tokutei.ForeColor = System.Drawing.Color.Blue
            Me.btn_Tokutei.Image = CType(resources.GetObject("btn_Tokutei.Image"), System.Drawing.Image)
            Me.btn_Tokutei.ImageAlign = System.Drawing.ContentAlignment.TopCenter
            Me.btn_Tokutei.Location = New System.Drawing.Point(159, 27)
            Me.btn_Tokutei.Name = "btn_Tokutei"
            Me.btn_Tokutei.Size = New System.Drawing.Size(120, 70)
            Me.btn_Tokutei.TabIndex = 8
            Me.btn_Tokutei.Text = "特別療養"
            Me.btn_Tokutei.TextAlign = System.Drawing.ContentAlignment.BottomCenter
            Me.btn_Tokutei.UseVisualStyleBackColor = False
            '
            'btn_Kinkyu
            '
            Me.btn_Kinkyu.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.btn_Kinkyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.btn_Kinkyu.ForeColor = System.Drawing.Color.Blue
            Me.btn_Kinkyu.Image = CType(resources.GetObject("btn_Kinkyu.Image"), System.Drawing.Image)
            Me.btn_Kinkyu.ImageAlign = System.Drawing.ContentAlignment.TopCenter
            Me.btn_Kinkyu.Location = New System.Drawing.Point(29, 27)
            Me.btn_Kinkyu.Name = "btn_Kinkyu"
            Me.btn_Kinkyu.Size = New System.Drawing.Size(120, 70)
            Me.btn_Kinkyu.TabIndex = 7
            Me.btn_Kinkyu.Text = "緊急時"
            Me.btn_Kinkyu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
            Me.btn_Kinkyu.UseVisualStyleBackColor = False
            '
            'lbl_Back6
            '
            Me.lbl_Back6.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(160, Byte), Integer))
            Me.lbl_Back6.Location = New System.Drawing.Point(22, 20)
            Me.lbl_Back6.Name = "lbl_Back6"
            Me.lbl_Back6.Size = New System.Drawing.Size(264, 83)
            Me.lbl_Back6.TabIndex = 10
            '
            'lbl_Back5
            '
            Me.lbl_Back5.BackColor = System.Drawing.Color.Teal
            Me.lbl_Back5.Location = New System.Drawing.Point(20, 18)
            Me.lbl_Back5.Name = "lbl_Back5"
            Me.lbl_Back5.Size = New System.Drawing.Size(268, 87)
            Me.lbl_Back5.TabIndex = 11
            '
            'lbl_Back2
            '
            Me.lbl_Back2.BackColor = System.Drawing.Color.White
            Me.lbl_Back2.Location = New System.Drawing.Point(10, 10)
            Me.lbl_Back2.Name = "lbl_Back2"
            Me.lbl_Back2.Size = New System.Drawing.Size(288, 103)
            Me.lbl_Back2.TabIndex = 12
            '
            'lbl_Back1
            '
            Me.lbl_Back1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.lbl_Back1.Location = New System.Drawing.Point(8, 8)
            Me.lbl_Back1.Name = "lbl_Back1"
            Me.lbl_Back1.Size = New System.Drawing.Size(292, 107)
            Me.lbl_Back1.TabIndex = 13
            '
            'TradingVolumeForm
            '
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
            Me.ClientSize = New System.Drawing.Size(311, 152)
            Me.ControlBox = False
            Me.Controls.Add(Me.btn_Back)
            Me.Controls.Add(Me.btn_Tokutei)
            Me.Controls.Add(Me.btn_Kinkyu)
            Me.Controls.Add(Me.lbl_Back6)
            Me.Controls.Add(Me.lbl_Back5)
            Me.Controls.Add(Me.lbl_Back2)
            Me.Controls.Add(Me.lbl_Back1)
            Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "TradingVolumeForm"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "出来高選択画面"
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace
