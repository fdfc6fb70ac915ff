Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SumPrintForm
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
        Me.rdo_Kana = New System.Windows.Forms.RadioButton
        Me.grp_Taisyo = New System.Windows.Forms.GroupBox
        Me.rdo_SyokisaiHokensyaNo = New System.Windows.Forms.RadioButton
        Me.rdo_HiHokensyaNo = New System.Windows.Forms.RadioButton
        Me.btn_Print = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.grp_Taisyo.SuspendLayout()
        Me.SuspendLayout()
        '
        'rdo_Kana
        '
        Me.rdo_Kana.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Kana.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_Kana.Location = New System.Drawing.Point(42, 18)
        Me.rdo_Kana.Name = "rdo_Kana"
        Me.rdo_Kana.Size = New System.Drawing.Size(220, 20)
        Me.rdo_Kana.TabIndex = 0
        '
        'grp_Taisyo
        '
        Me.grp_Taisyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Taisyo.Controls.Add(Me.rdo_SyokisaiHokensyaNo)
        Me.grp_Taisyo.Controls.Add(Me.rdo_Kana)
        Me.grp_Taisyo.Controls.Add(Me.rdo_HiHokensyaNo)
        Me.grp_Taisyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Taisyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Taisyo.Location = New System.Drawing.Point(9, 12)
        Me.grp_Taisyo.Name = "grp_Taisyo"
        Me.grp_Taisyo.Size = New System.Drawing.Size(308, 106)
        Me.grp_Taisyo.TabIndex = 6
        Me.grp_Taisyo.TabStop = False
        Me.grp_Taisyo.Text = "印刷順"
        '
        'rdo_SyokisaiHokensyaNo
        '
        Me.rdo_SyokisaiHokensyaNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_SyokisaiHokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_SyokisaiHokensyaNo.Location = New System.Drawing.Point(42, 70)
        Me.rdo_SyokisaiHokensyaNo.Name = "rdo_SyokisaiHokensyaNo"
        Me.rdo_SyokisaiHokensyaNo.Size = New System.Drawing.Size(220, 20)
        Me.rdo_SyokisaiHokensyaNo.TabIndex = 2
        '
        'rdo_HiHokensyaNo
        '
        Me.rdo_HiHokensyaNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_HiHokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_HiHokensyaNo.Location = New System.Drawing.Point(42, 44)
        Me.rdo_HiHokensyaNo.Name = "rdo_HiHokensyaNo"
        Me.rdo_HiHokensyaNo.Size = New System.Drawing.Size(220, 20)
        Me.rdo_HiHokensyaNo.TabIndex = 1
        '
        'btn_Print
        '
        Me.btn_Print.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Print.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Print.Location = New System.Drawing.Point(111, 129)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(100, 30)
        Me.btn_Print.TabIndex = 9
        Me.btn_Print.Text = "印刷"
        Me.btn_Print.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(217, 129)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btn_Cancel.TabIndex = 10
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'SumPrintForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(327, 167)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_Taisyo)
        Me.Controls.Add(Me.btn_Print)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SumPrintForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "請求明細書 一括印刷"
        Me.grp_Taisyo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdo_Kana As System.Windows.Forms.RadioButton
    Friend WithEvents grp_Taisyo As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_HiHokensyaNo As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Print As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents rdo_SyokisaiHokensyaNo As System.Windows.Forms.RadioButton

End Class
End Namespace
