Namespace UI.Sender
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvoiceListPrintForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvoiceListPrintForm))
        Me.btn_select = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.grp_Sort = New System.Windows.Forms.GroupBox
        Me.rdo_HiHokensyaNo = New System.Windows.Forms.RadioButton
        Me.rdo_SyokisaiHokensyaNo = New System.Windows.Forms.RadioButton
        Me.rdo_Kana = New System.Windows.Forms.RadioButton
        Me.grp_Sender = New System.Windows.Forms.GroupBox
        Me.grp_after = New System.Windows.Forms.GroupBox
        Me.icmb_Style_After = New CustomControl.CustomComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.rdo_After = New System.Windows.Forms.RadioButton
        Me.grp_SakuseiJokyo = New System.Windows.Forms.GroupBox
        Me.icmb_Style = New CustomControl.CustomComboBox
        Me.lbl_Style = New System.Windows.Forms.Label
        Me.rdo_Before = New System.Windows.Forms.RadioButton
        Me.grp_Sort.SuspendLayout()
        Me.grp_Sender.SuspendLayout()
        Me.grp_after.SuspendLayout()
        Me.grp_SakuseiJokyo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_select
        '
        Me.btn_select.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_select.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_select.Location = New System.Drawing.Point(103, 309)
        Me.btn_select.Name = "btn_select"
        Me.btn_select.Size = New System.Drawing.Size(100, 30)
        Me.btn_select.TabIndex = 8
        Me.btn_select.Text = "印刷"
        Me.btn_select.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(209, 310)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btn_Cancel.TabIndex = 9
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'grp_Sort
        '
        Me.grp_Sort.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Sort.Controls.Add(Me.rdo_HiHokensyaNo)
        Me.grp_Sort.Controls.Add(Me.rdo_SyokisaiHokensyaNo)
        Me.grp_Sort.Controls.Add(Me.rdo_Kana)
        Me.grp_Sort.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Sort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Sort.Location = New System.Drawing.Point(12, 204)
        Me.grp_Sort.Name = "grp_Sort"
        Me.grp_Sort.Size = New System.Drawing.Size(297, 99)
        Me.grp_Sort.TabIndex = 4
        Me.grp_Sort.TabStop = False
        Me.grp_Sort.Text = "印刷順"
        '
        'rdo_HiHokensyaNo
        '
        Me.rdo_HiHokensyaNo.AutoSize = True
        Me.rdo_HiHokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_HiHokensyaNo.Location = New System.Drawing.Point(48, 47)
        Me.rdo_HiHokensyaNo.Name = "rdo_HiHokensyaNo"
        Me.rdo_HiHokensyaNo.Size = New System.Drawing.Size(14, 13)
        Me.rdo_HiHokensyaNo.TabIndex = 6
        Me.rdo_HiHokensyaNo.UseVisualStyleBackColor = True
        '
        'rdo_SyokisaiHokensyaNo
        '
        Me.rdo_SyokisaiHokensyaNo.AutoSize = True
        Me.rdo_SyokisaiHokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_SyokisaiHokensyaNo.Location = New System.Drawing.Point(48, 70)
        Me.rdo_SyokisaiHokensyaNo.Name = "rdo_SyokisaiHokensyaNo"
        Me.rdo_SyokisaiHokensyaNo.Size = New System.Drawing.Size(14, 13)
        Me.rdo_SyokisaiHokensyaNo.TabIndex = 7
        Me.rdo_SyokisaiHokensyaNo.UseVisualStyleBackColor = True
        '
        'rdo_Kana
        '
        Me.rdo_Kana.Checked = True
        Me.rdo_Kana.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Kana.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_Kana.Location = New System.Drawing.Point(48, 24)
        Me.rdo_Kana.Name = "rdo_Kana"
        Me.rdo_Kana.Size = New System.Drawing.Size(243, 17)
        Me.rdo_Kana.TabIndex = 5
        Me.rdo_Kana.TabStop = True
        Me.rdo_Kana.UseVisualStyleBackColor = True
        '
        'grp_Sender
        '
        Me.grp_Sender.Controls.Add(Me.grp_after)
        Me.grp_Sender.Controls.Add(Me.grp_SakuseiJokyo)
        Me.grp_Sender.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_Sender.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Sender.Location = New System.Drawing.Point(12, 5)
        Me.grp_Sender.Name = "grp_Sender"
        Me.grp_Sender.Size = New System.Drawing.Size(297, 188)
        Me.grp_Sender.TabIndex = 1
        Me.grp_Sender.TabStop = False
        '
        'grp_after
        '
        Me.grp_after.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_after.Controls.Add(Me.icmb_Style_After)
        Me.grp_after.Controls.Add(Me.Label1)
        Me.grp_after.Controls.Add(Me.rdo_After)
        Me.grp_after.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_after.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_after.Location = New System.Drawing.Point(9, 100)
        Me.grp_after.Name = "grp_after"
        Me.grp_after.Size = New System.Drawing.Size(275, 76)
        Me.grp_after.TabIndex = 3
        Me.grp_after.TabStop = False
        '
        'icmb_Style_After
        '
        Me.icmb_Style_After.AllowSpace = CustomControl.CustomComboBox.DataType.All
        Me.icmb_Style_After.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Style_After.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Style_After.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Style_After.FormattingEnabled = True
        Me.icmb_Style_After.IntegralHeight = False
        Me.icmb_Style_After.Location = New System.Drawing.Point(114, 30)
        Me.icmb_Style_After.Name = "icmb_Style_After"
        Me.icmb_Style_After.Size = New System.Drawing.Size(144, 21)
        Me.icmb_Style_After.SubItems = CType(resources.GetObject("icmb_Style_After.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Style_After.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(26, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "印刷様式"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo_After
        '
        Me.rdo_After.AutoSize = True
        Me.rdo_After.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_After.Location = New System.Drawing.Point(6, 0)
        Me.rdo_After.Name = "rdo_After"
        Me.rdo_After.Size = New System.Drawing.Size(160, 17)
        Me.rdo_After.TabIndex = 3
        Me.rdo_After.Text = "送付ファイル作成済"
        Me.rdo_After.UseVisualStyleBackColor = True
        '
        'grp_SakuseiJokyo
        '
        Me.grp_SakuseiJokyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_SakuseiJokyo.Controls.Add(Me.icmb_Style)
        Me.grp_SakuseiJokyo.Controls.Add(Me.lbl_Style)
        Me.grp_SakuseiJokyo.Controls.Add(Me.rdo_Before)
        Me.grp_SakuseiJokyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_SakuseiJokyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_SakuseiJokyo.Location = New System.Drawing.Point(9, 18)
        Me.grp_SakuseiJokyo.Name = "grp_SakuseiJokyo"
        Me.grp_SakuseiJokyo.Size = New System.Drawing.Size(275, 76)
        Me.grp_SakuseiJokyo.TabIndex = 2
        Me.grp_SakuseiJokyo.TabStop = False
        '
        'icmb_Style
        '
        Me.icmb_Style.AllowSpace = CustomControl.CustomComboBox.DataType.All
        Me.icmb_Style.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Style.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Style.FormattingEnabled = True
        Me.icmb_Style.IntegralHeight = False
        Me.icmb_Style.Location = New System.Drawing.Point(114, 30)
        Me.icmb_Style.Name = "icmb_Style"
        Me.icmb_Style.Size = New System.Drawing.Size(144, 21)
        Me.icmb_Style.SubItems = CType(resources.GetObject("icmb_Style.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Style.TabIndex = 2
        '
        'lbl_Style
        '
        Me.lbl_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Style.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Style.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Style.Location = New System.Drawing.Point(26, 31)
        Me.lbl_Style.Name = "lbl_Style"
        Me.lbl_Style.Size = New System.Drawing.Size(86, 20)
        Me.lbl_Style.TabIndex = 5
        Me.lbl_Style.Text = "印刷様式"
        Me.lbl_Style.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo_Before
        '
        Me.rdo_Before.AutoSize = True
        Me.rdo_Before.Checked = True
        Me.rdo_Before.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_Before.Location = New System.Drawing.Point(6, 0)
        Me.rdo_Before.Name = "rdo_Before"
        Me.rdo_Before.Size = New System.Drawing.Size(175, 17)
        Me.rdo_Before.TabIndex = 1
        Me.rdo_Before.TabStop = True
        Me.rdo_Before.Text = "送付ファイル作成対象"
        Me.rdo_Before.UseVisualStyleBackColor = True
        '
        'InvoiceListPrintForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(319, 352)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_Sort)
        Me.Controls.Add(Me.btn_select)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.grp_Sender)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InvoiceListPrintForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "請求内容一覧印刷"
        Me.grp_Sort.ResumeLayout(False)
        Me.grp_Sort.PerformLayout()
        Me.grp_Sender.ResumeLayout(False)
        Me.grp_after.ResumeLayout(False)
        Me.grp_after.PerformLayout()
        Me.grp_SakuseiJokyo.ResumeLayout(False)
        Me.grp_SakuseiJokyo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_select As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents grp_Sort As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_HiHokensyaNo As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Kana As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_SyokisaiHokensyaNo As System.Windows.Forms.RadioButton
    Friend WithEvents grp_Sender As System.Windows.Forms.GroupBox
    Friend WithEvents grp_after As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_After As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grp_SakuseiJokyo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Style As System.Windows.Forms.Label
    Friend WithEvents rdo_Before As System.Windows.Forms.RadioButton
    Friend WithEvents icmb_Style As CustomControl.CustomComboBox
    Friend WithEvents icmb_Style_After As CustomControl.CustomComboBox
End Class
End Namespace
