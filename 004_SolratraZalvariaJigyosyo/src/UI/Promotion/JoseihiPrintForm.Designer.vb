Namespace UI.Promotion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JoseihiPrintForm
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
        Me.components = New System.ComponentModel.Container()
        Dim itemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.btn_Print = New System.Windows.Forms.Button()
        Me.btn_Close = New System.Windows.Forms.Button()
        Me.lbl_PwiNo = New System.Windows.Forms.Label()
        Me.grp_MakeSituation = New System.Windows.Forms.GroupBox()
        Me.icmb_Insurance = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.ListColumn1 = New GrapeCity.Win.Editors.ListColumn()
        Me.grp_MakeSituation.SuspendLayout()
        CType(Me.icmb_Insurance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'btn_Print
        '
        Me.btn_Print.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Print.Location = New System.Drawing.Point(134, 107)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(80, 25)
        Me.btn_Print.TabIndex = 8
        Me.btn_Print.Text = "印刷"
        '
        'btn_Close
        '
        Me.btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Close.Location = New System.Drawing.Point(220, 107)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(80, 25)
        Me.btn_Close.TabIndex = 9
        Me.btn_Close.Text = "閉じる"
        '
        'lbl_PwiNo
        '
        Me.lbl_PwiNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_PwiNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PwiNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_PwiNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PwiNo.Location = New System.Drawing.Point(16, 24)
        Me.lbl_PwiNo.Name = "lbl_PwiNo"
        Me.lbl_PwiNo.Size = New System.Drawing.Size(88, 20)
        Me.lbl_PwiNo.TabIndex = 0
        Me.lbl_PwiNo.Text = "請求先保険者"
        Me.lbl_PwiNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_MakeSituation
        '
        Me.grp_MakeSituation.Controls.Add(Me.icmb_Insurance)
        Me.grp_MakeSituation.Controls.Add(Me.lbl_PwiNo)
        Me.grp_MakeSituation.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_MakeSituation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_MakeSituation.Location = New System.Drawing.Point(18, 17)
        Me.grp_MakeSituation.Name = "grp_MakeSituation"
        Me.grp_MakeSituation.Size = New System.Drawing.Size(280, 68)
        Me.grp_MakeSituation.TabIndex = 7
        Me.grp_MakeSituation.TabStop = False
        Me.grp_MakeSituation.Text = "作成状況"
        '
        'icmb_Insurance
        '
        Me.icmb_Insurance.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Insurance.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.icmb_Insurance.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.icmb_Insurance.DropDown.AllowResize = False
        Me.icmb_Insurance.DropDownMaxHeight = 1202
        Me.icmb_Insurance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Insurance.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_Insurance.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_Insurance.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.icmb_Insurance.ListColumns.AddRange(New GrapeCity.Win.Editors.ListColumn() {Me.ListColumn1})
        Me.icmb_Insurance.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.icmb_Insurance.ListDisabledItemStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.icmb_Insurance.ListGridLines.VerticalLines = New GrapeCity.Win.Editors.Line(GrapeCity.Win.Editors.LineStyle.None, System.Drawing.Color.Empty)
        Me.icmb_Insurance.ListHeaderPane.Height = 19
        Me.icmb_Insurance.ListHeaderPane.Visible = False
        itemTemplate1.AutoItemHeight = False
        itemTemplate1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        itemTemplate1.Height = 12
        Me.icmb_Insurance.ListItemTemplates.Add(itemTemplate1)
        Me.icmb_Insurance.ListSortColumnIndex = -1
        Me.icmb_Insurance.Location = New System.Drawing.Point(106, 24)
        Me.icmb_Insurance.Name = "icmb_Insurance"
        Me.icmb_Insurance.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Insurance.Size = New System.Drawing.Size(156, 20)
        Me.icmb_Insurance.TabIndex = 1
        '
        'ListColumn1
        '
        Me.ListColumn1.DefaultSubItem.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.ListColumn1.Header.Text = "Column1"
        Me.ListColumn1.SortOrder = System.Windows.Forms.SortOrder.Ascending
        Me.ListColumn1.Width = 600
        '
        'JoseihiPrintForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(318, 152)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Print)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.grp_MakeSituation)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "JoseihiPrintForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "社会福祉法人軽減市町村助成費印刷画面"
        Me.grp_MakeSituation.ResumeLayout(False)
        CType(Me.icmb_Insurance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Print As System.Windows.Forms.Button
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents lbl_PwiNo As System.Windows.Forms.Label
    Friend WithEvents grp_MakeSituation As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_Insurance As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents ListColumn1 As GrapeCity.Win.Editors.ListColumn
End Class
End Namespace
