Imports GrapeCity.Win.Editors

Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender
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
        Me.components = New System.ComponentModel.Container
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Me.icmb_Style = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Style = New System.Windows.Forms.Label
        Me.grp_SakuseiJokyo = New System.Windows.Forms.GroupBox
        Me.btn_select = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.grp_Sort = New System.Windows.Forms.GroupBox
        Me.rdo_HiHokensyaNo = New System.Windows.Forms.RadioButton
        Me.rdo_Kana = New System.Windows.Forms.RadioButton
        CType(Me.icmb_Style, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_SakuseiJokyo.SuspendLayout()
        Me.grp_Sort.SuspendLayout()
        Me.SuspendLayout()
        '
        'icmb_Style
        '
        Me.icmb_Style.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Style.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Style.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Style.DropDown.AllowResize = False
        Me.icmb_Style.DropDownMaxHeight = 98
        Me.icmb_Style.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Style.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard3D
        Me.icmb_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Style.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Style.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Style.ListHeaderPane.Height = 19
        Me.icmb_Style.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_Style.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_Style.Location = New System.Drawing.Point(102, 31)
        Me.icmb_Style.Name = "icmb_Style"
        Me.icmb_Style.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Style.Size = New System.Drawing.Size(134, 20)
        Me.icmb_Style.TabIndex = 1
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'lbl_Style
        '
        Me.lbl_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Style.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Style.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Style.Location = New System.Drawing.Point(14, 31)
        Me.lbl_Style.Name = "lbl_Style"
        Me.lbl_Style.Size = New System.Drawing.Size(86, 20)
        Me.lbl_Style.TabIndex = 5
        Me.lbl_Style.Text = "印刷様式"
        Me.lbl_Style.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_SakuseiJokyo
        '
        Me.grp_SakuseiJokyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_SakuseiJokyo.Controls.Add(Me.icmb_Style)
        Me.grp_SakuseiJokyo.Controls.Add(Me.lbl_Style)
        Me.grp_SakuseiJokyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_SakuseiJokyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_SakuseiJokyo.Location = New System.Drawing.Point(12, 6)
        Me.grp_SakuseiJokyo.Name = "grp_SakuseiJokyo"
        Me.grp_SakuseiJokyo.Size = New System.Drawing.Size(350, 76)
        Me.grp_SakuseiJokyo.TabIndex = 25
        Me.grp_SakuseiJokyo.TabStop = False
        Me.grp_SakuseiJokyo.Text = "印刷対象"
        '
        'btn_select
        '
        Me.btn_select.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_select.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_select.Location = New System.Drawing.Point(192, 156)
        Me.btn_select.Name = "btn_select"
        Me.btn_select.Size = New System.Drawing.Size(80, 25)
        Me.btn_select.TabIndex = 26
        Me.btn_select.Text = "印刷"
        Me.btn_select.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(282, 156)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 25)
        Me.btn_Cancel.TabIndex = 27
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'grp_Sort
        '
        Me.grp_Sort.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Sort.Controls.Add(Me.rdo_HiHokensyaNo)
        Me.grp_Sort.Controls.Add(Me.rdo_Kana)
        Me.grp_Sort.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Sort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Sort.Location = New System.Drawing.Point(12, 90)
        Me.grp_Sort.Name = "grp_Sort"
        Me.grp_Sort.Size = New System.Drawing.Size(350, 54)
        Me.grp_Sort.TabIndex = 26
        Me.grp_Sort.TabStop = False
        Me.grp_Sort.Text = "並べ替え"
        '
        'rdo_HiHokensyaNo
        '
        Me.rdo_HiHokensyaNo.AutoSize = True
        Me.rdo_HiHokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_HiHokensyaNo.Location = New System.Drawing.Point(200, 24)
        Me.rdo_HiHokensyaNo.Name = "rdo_HiHokensyaNo"
        Me.rdo_HiHokensyaNo.Size = New System.Drawing.Size(95, 16)
        Me.rdo_HiHokensyaNo.TabIndex = 1
        Me.rdo_HiHokensyaNo.Text = "被保険者番号"
        Me.rdo_HiHokensyaNo.UseVisualStyleBackColor = True
        '
        'rdo_Kana
        '
        Me.rdo_Kana.AutoSize = True
        Me.rdo_Kana.Checked = True
        Me.rdo_Kana.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_Kana.Location = New System.Drawing.Point(48, 24)
        Me.rdo_Kana.Name = "rdo_Kana"
        Me.rdo_Kana.Size = New System.Drawing.Size(71, 16)
        Me.rdo_Kana.TabIndex = 0
        Me.rdo_Kana.TabStop = True
        Me.rdo_Kana.Text = "フリガナ"
        Me.rdo_Kana.UseVisualStyleBackColor = True
        '
        'InvoiceListPrintForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(378, 193)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_Sort)
        Me.Controls.Add(Me.grp_SakuseiJokyo)
        Me.Controls.Add(Me.btn_select)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InvoiceListPrintForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "請求内容一覧印刷"
        CType(Me.icmb_Style, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_SakuseiJokyo.ResumeLayout(False)
        Me.grp_Sort.ResumeLayout(False)
        Me.grp_Sort.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents icmb_Style As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Style As System.Windows.Forms.Label
    Friend WithEvents grp_SakuseiJokyo As System.Windows.Forms.GroupBox
    Friend WithEvents btn_select As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents grp_Sort As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_HiHokensyaNo As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Kana As System.Windows.Forms.RadioButton
End Class
End Namespace
