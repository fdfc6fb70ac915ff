Namespace UI.Promotion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserPrintForm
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
        Me.components = New System.ComponentModel.Container()
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim ItemTemplate3 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Me.icmb_ServiceMonth = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_PwiNo = New System.Windows.Forms.Label()
        Me.btn_Print = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_Reset = New System.Windows.Forms.Button()
        Me.icmb_ClaimMonth = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.grp_MakeSituation = New System.Windows.Forms.GroupBox()
        Me.btn_Set = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.icmb_Style = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        CType(Me.icmb_ServiceMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.icmb_ClaimMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_MakeSituation.SuspendLayout()
        CType(Me.icmb_Style, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'icmb_ServiceMonth
        '
        Me.icmb_ServiceMonth.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_ServiceMonth.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceMonth.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_ServiceMonth.DropDown.AllowResize = False
        Me.icmb_ServiceMonth.DropDownMaxHeight = 1202
        Me.icmb_ServiceMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ServiceMonth.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_ServiceMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_ServiceMonth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.icmb_ServiceMonth.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceMonth.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_ServiceMonth.ListHeaderPane.Height = 19
        Me.icmb_ServiceMonth.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_ServiceMonth.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_ServiceMonth.Location = New System.Drawing.Point(116, 30)
        Me.icmb_ServiceMonth.Name = "icmb_ServiceMonth"
        Me.icmb_ServiceMonth.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.icmb_ServiceMonth.Size = New System.Drawing.Size(112, 20)
        Me.icmb_ServiceMonth.TabIndex = 1
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        '
        'lbl_PwiNo
        '
        Me.lbl_PwiNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_PwiNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PwiNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_PwiNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PwiNo.Location = New System.Drawing.Point(26, 26)
        Me.lbl_PwiNo.Name = "lbl_PwiNo"
        Me.lbl_PwiNo.Size = New System.Drawing.Size(88, 20)
        Me.lbl_PwiNo.TabIndex = 0
        Me.lbl_PwiNo.Text = "様式"
        Me.lbl_PwiNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Print
        '
        Me.btn_Print.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Print.Location = New System.Drawing.Point(144, 245)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(80, 25)
        Me.btn_Print.TabIndex = 9
        Me.btn_Print.Text = "印刷"
        '
        'btn_Close
        '
        Me.btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Close.Location = New System.Drawing.Point(230, 245)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(80, 25)
        Me.btn_Close.TabIndex = 10
        Me.btn_Close.Text = "閉じる"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(28, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "提供年月"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.icmb_ServiceMonth)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(26, 159)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(284, 72)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "サービス提供年月"
        '
        'btn_Reset
        '
        Me.btn_Reset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Reset.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Reset.Location = New System.Drawing.Point(186, 88)
        Me.btn_Reset.Name = "btn_Reset"
        Me.btn_Reset.Size = New System.Drawing.Size(80, 25)
        Me.btn_Reset.TabIndex = 4
        Me.btn_Reset.Text = "リセット"
        '
        'icmb_ClaimMonth
        '
        Me.icmb_ClaimMonth.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_ClaimMonth.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ClaimMonth.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_ClaimMonth.DropDown.AllowResize = False
        Me.icmb_ClaimMonth.DropDownMaxHeight = 1202
        Me.icmb_ClaimMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ClaimMonth.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_ClaimMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_ClaimMonth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.icmb_ClaimMonth.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ClaimMonth.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_ClaimMonth.ListHeaderPane.Height = 19
        Me.icmb_ClaimMonth.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_ClaimMonth.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_ClaimMonth.Location = New System.Drawing.Point(114, 52)
        Me.icmb_ClaimMonth.Name = "icmb_ClaimMonth"
        Me.icmb_ClaimMonth.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.icmb_ClaimMonth.Size = New System.Drawing.Size(112, 20)
        Me.icmb_ClaimMonth.TabIndex = 2
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'grp_MakeSituation
        '
        Me.grp_MakeSituation.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_MakeSituation.Controls.Add(Me.btn_Set)
        Me.grp_MakeSituation.Controls.Add(Me.btn_Reset)
        Me.grp_MakeSituation.Controls.Add(Me.icmb_ClaimMonth)
        Me.grp_MakeSituation.Controls.Add(Me.Label1)
        Me.grp_MakeSituation.Controls.Add(Me.icmb_Style)
        Me.grp_MakeSituation.Controls.Add(Me.lbl_PwiNo)
        Me.grp_MakeSituation.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_MakeSituation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_MakeSituation.Location = New System.Drawing.Point(26, 15)
        Me.grp_MakeSituation.Name = "grp_MakeSituation"
        Me.grp_MakeSituation.Size = New System.Drawing.Size(284, 130)
        Me.grp_MakeSituation.TabIndex = 7
        Me.grp_MakeSituation.TabStop = False
        Me.grp_MakeSituation.Text = "対象様式"
        '
        'btn_Set
        '
        Me.btn_Set.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Set.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Set.Location = New System.Drawing.Point(100, 88)
        Me.btn_Set.Name = "btn_Set"
        Me.btn_Set.Size = New System.Drawing.Size(80, 25)
        Me.btn_Set.TabIndex = 3
        Me.btn_Set.Text = "設定"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(26, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "請求年月"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_Style
        '
        Me.icmb_Style.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Style.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Style.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Style.DropDown.AllowResize = False
        Me.icmb_Style.DropDownMaxHeight = 1202
        Me.icmb_Style.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Style.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_Style.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.icmb_Style.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Style.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Style.ListHeaderPane.Height = 19
        Me.icmb_Style.ListHeaderPane.Visible = False
        ItemTemplate3.AutoItemHeight = False
        ItemTemplate3.Height = 12
        Me.icmb_Style.ListItemTemplates.Add(ItemTemplate3)
        Me.icmb_Style.Location = New System.Drawing.Point(114, 26)
        Me.icmb_Style.Name = "icmb_Style"
        Me.icmb_Style.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Style.Size = New System.Drawing.Size(142, 20)
        Me.icmb_Style.TabIndex = 1
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'UserPrintForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(336, 288)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Print)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grp_MakeSituation)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UserPrintForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "社会福祉法人軽減額一覧印刷画面"
        CType(Me.icmb_ServiceMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.icmb_ClaimMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_MakeSituation.ResumeLayout(False)
        CType(Me.icmb_Style, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents icmb_ServiceMonth As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_PwiNo As System.Windows.Forms.Label
    Friend WithEvents btn_Print As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Reset As System.Windows.Forms.Button
    Friend WithEvents icmb_ClaimMonth As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_MakeSituation As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Set As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents icmb_Style As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
End Class
End Namespace
