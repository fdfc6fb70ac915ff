Namespace Solratra.Zalvaria.Jigyosyo.UI.Benefit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AbstractUserListControl
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.components = New System.ComponentModel.Container
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Open = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep3 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep4 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Print = New System.Windows.Forms.ToolBarButton
        Me.grp_TeikyoNengetsu = New System.Windows.Forms.GroupBox
        Me.lbl_Teikyo = New System.Windows.Forms.Label
        Me.idt_Date = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.btn_Settei = New System.Windows.Forms.Button
        Me.btn_Reset = New System.Windows.Forms.Button
        Me.grp_SakuseiYoushiki = New System.Windows.Forms.GroupBox
        Me.lbl_SakuseiYoushiki = New System.Windows.Forms.Label
        Me.icmb_Youshiki = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.btn_Kakutei = New System.Windows.Forms.Button
        Me.grp_Riyousya = New System.Windows.Forms.GroupBox
        Me.lbl_Ninzu = New System.Windows.Forms.Label
        Me.lbl_Count = New System.Windows.Forms.Label
        Me.spr_List = New FarPoint.Win.Spread.FpSpread
        Me.spr_List_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.grp_TeikyoNengetsu.SuspendLayout()
        CType(Me.idt_Date, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_SakuseiYoushiki.SuspendLayout()
        CType(Me.icmb_Youshiki, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Riyousya.SuspendLayout()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_New, Me.tlb_Sep2, Me.tlb_btn_Open, Me.tlb_Sep3, Me.tlb_btn_Delete, Me.tlb_Sep4, Me.tlb_btn_Print})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.Location = New System.Drawing.Point(0, 0)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(814, 56)
        Me.tlb_Menu.TabIndex = 0
        Me.tlb_Menu.TabStop = True
        '
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "      戻る      "
        '
        'tlb_Sep1
        '
        Me.tlb_Sep1.Name = "tlb_Sep1"
        Me.tlb_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_New
        '
        Me.tlb_btn_New.Name = "tlb_btn_New"
        Me.tlb_btn_New.Text = "新規作成"
        '
        'tlb_Sep2
        '
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Open
        '
        Me.tlb_btn_Open.Name = "tlb_btn_Open"
        Me.tlb_btn_Open.Text = "開く"
        '
        'tlb_Sep3
        '
        Me.tlb_Sep3.Name = "tlb_Sep3"
        Me.tlb_Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        '
        'tlb_Sep4
        '
        Me.tlb_Sep4.Name = "tlb_Sep4"
        Me.tlb_Sep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Print
        '
        Me.tlb_btn_Print.Name = "tlb_btn_Print"
        Me.tlb_btn_Print.Text = "印刷"
        '
        'grp_TeikyoNengetsu
        '
        Me.grp_TeikyoNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TeikyoNengetsu.Controls.Add(Me.lbl_Teikyo)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.idt_Date)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.btn_Settei)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.btn_Reset)
        Me.grp_TeikyoNengetsu.Location = New System.Drawing.Point(10, 66)
        Me.grp_TeikyoNengetsu.Name = "grp_TeikyoNengetsu"
        Me.grp_TeikyoNengetsu.Size = New System.Drawing.Size(246, 82)
        Me.grp_TeikyoNengetsu.TabIndex = 1
        Me.grp_TeikyoNengetsu.TabStop = False
        '
        'lbl_Teikyo
        '
        Me.lbl_Teikyo.Location = New System.Drawing.Point(8, 16)
        Me.lbl_Teikyo.Name = "lbl_Teikyo"
        Me.lbl_Teikyo.Size = New System.Drawing.Size(64, 20)
        Me.lbl_Teikyo.TabIndex = 0
        Me.lbl_Teikyo.Text = "提供年月"
        Me.lbl_Teikyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'idt_Date
        '
        Me.idt_Date.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_Date.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_Date.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        Me.idt_Date.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3})
        Me.idt_Date.DropDown.AllowDrop = False
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        Me.idt_Date.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3})
        Me.idt_Date.HighlightText = GrapeCity.Win.Editors.HighlightText.Input
        Me.idt_Date.Location = New System.Drawing.Point(74, 16)
        Me.idt_Date.Name = "idt_Date"
        Me.idt_Date.Size = New System.Drawing.Size(80, 20)
        Me.idt_Date.TabIndex = 1
        '
        'btn_Settei
        '
        Me.btn_Settei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Settei.Location = New System.Drawing.Point(74, 44)
        Me.btn_Settei.Name = "btn_Settei"
        Me.btn_Settei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Settei.TabIndex = 2
        Me.btn_Settei.Text = "設定"
        '
        'btn_Reset
        '
        Me.btn_Reset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Reset.Location = New System.Drawing.Point(158, 44)
        Me.btn_Reset.Name = "btn_Reset"
        Me.btn_Reset.Size = New System.Drawing.Size(80, 25)
        Me.btn_Reset.TabIndex = 3
        Me.btn_Reset.Text = "リセット"
        '
        'grp_SakuseiYoushiki
        '
        Me.grp_SakuseiYoushiki.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_SakuseiYoushiki.Controls.Add(Me.lbl_SakuseiYoushiki)
        Me.grp_SakuseiYoushiki.Controls.Add(Me.icmb_Youshiki)
        Me.grp_SakuseiYoushiki.Controls.Add(Me.btn_Kakutei)
        Me.grp_SakuseiYoushiki.Location = New System.Drawing.Point(10, 156)
        Me.grp_SakuseiYoushiki.Name = "grp_SakuseiYoushiki"
        Me.grp_SakuseiYoushiki.Size = New System.Drawing.Size(246, 82)
        Me.grp_SakuseiYoushiki.TabIndex = 2
        Me.grp_SakuseiYoushiki.TabStop = False
        '
        'lbl_SakuseiYoushiki
        '
        Me.lbl_SakuseiYoushiki.Location = New System.Drawing.Point(8, 16)
        Me.lbl_SakuseiYoushiki.Name = "lbl_SakuseiYoushiki"
        Me.lbl_SakuseiYoushiki.Size = New System.Drawing.Size(64, 20)
        Me.lbl_SakuseiYoushiki.TabIndex = 0
        Me.lbl_SakuseiYoushiki.Text = "作成様式"
        Me.lbl_SakuseiYoushiki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_Youshiki
        '
        Me.icmb_Youshiki.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Youshiki.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Youshiki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Youshiki.Enabled = False
        Me.icmb_Youshiki.Location = New System.Drawing.Point(74, 16)
        Me.icmb_Youshiki.Name = "icmb_Youshiki"
        Me.icmb_Youshiki.Size = New System.Drawing.Size(162, 20)
        Me.icmb_Youshiki.TabIndex = 1
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Location = New System.Drawing.Point(158, 44)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Kakutei.TabIndex = 2
        Me.btn_Kakutei.Text = "表示"
        '
        'grp_Riyousya
        '
        Me.grp_Riyousya.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Riyousya.Controls.Add(Me.lbl_Ninzu)
        Me.grp_Riyousya.Controls.Add(Me.lbl_Count)
        Me.grp_Riyousya.Controls.Add(Me.spr_List)
        Me.grp_Riyousya.Location = New System.Drawing.Point(275, 63)
        Me.grp_Riyousya.Name = "grp_Riyousya"
        Me.grp_Riyousya.Size = New System.Drawing.Size(527, 562)
        Me.grp_Riyousya.TabIndex = 3
        Me.grp_Riyousya.TabStop = False
        Me.grp_Riyousya.Text = "利用者一覧"
        '
        'lbl_Ninzu
        '
        Me.lbl_Ninzu.Location = New System.Drawing.Point(8, 19)
        Me.lbl_Ninzu.Name = "lbl_Ninzu"
        Me.lbl_Ninzu.Size = New System.Drawing.Size(91, 16)
        Me.lbl_Ninzu.TabIndex = 0
        Me.lbl_Ninzu.Text = "作成対象人数："
        Me.lbl_Ninzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Count
        '
        Me.lbl_Count.Location = New System.Drawing.Point(100, 19)
        Me.lbl_Count.Name = "lbl_Count"
        Me.lbl_Count.Size = New System.Drawing.Size(60, 16)
        Me.lbl_Count.TabIndex = 1
        Me.lbl_Count.Text = "0 名"
        Me.lbl_Count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'spr_List
        '
        Me.spr_List.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_List.Enabled = False
        Me.spr_List.Location = New System.Drawing.Point(8, 43)
        Me.spr_List.Name = "spr_List"
        Me.spr_List.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_List_Sheet1})
        Me.spr_List.Size = New System.Drawing.Size(507, 505)
        Me.spr_List.TabIndex = 2
        '
        'spr_List_Sheet1
        '
        Me.spr_List_Sheet1.Reset()
        Me.spr_List_Sheet1.SheetName = "Sheet1"
        Me.spr_List_Sheet1.ColumnCount = 5
        Me.spr_List_Sheet1.RowCount = 0
        Me.spr_List_Sheet1.RowHeader.ColumnCount = 0
        Me.spr_List_Sheet1.ActiveColumnIndex = -1
        Me.spr_List_Sheet1.ActiveRowIndex = -1
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "氏名"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "被保険者No."
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "作成済"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "送付ファイル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "作成済"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "UR"
        Me.spr_List_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.spr_List_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_List_Sheet1.Columns.Get(0).Label = "氏名"
        Me.spr_List_Sheet1.Columns.Get(0).Width = 227.0!
        Me.spr_List_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.spr_List_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(1).Label = "被保険者No."
        Me.spr_List_Sheet1.Columns.Get(1).Width = 87.0!
        Me.spr_List_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(2).Label = "作成済"
        Me.spr_List_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(3).Label = "送付ファイル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "作成済"
        Me.spr_List_Sheet1.Columns.Get(3).Width = 110.0!
        Me.spr_List_Sheet1.Columns.Get(4).Label = "UR"
        Me.spr_List_Sheet1.Columns.Get(4).Visible = False
        Me.spr_List_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_List_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_List_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        '
        'AbstractUserListControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_Riyousya)
        Me.Controls.Add(Me.grp_SakuseiYoushiki)
        Me.Controls.Add(Me.grp_TeikyoNengetsu)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(105, 0)
        Me.Name = "AbstractUserListControl"
        Me.Size = New System.Drawing.Size(814, 628)
        Me.grp_TeikyoNengetsu.ResumeLayout(False)
        CType(Me.idt_Date, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_SakuseiYoushiki.ResumeLayout(False)
        CType(Me.icmb_Youshiki, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Riyousya.ResumeLayout(False)
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Open As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents grp_TeikyoNengetsu As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Teikyo As System.Windows.Forms.Label
    Friend WithEvents idt_Date As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents btn_Settei As System.Windows.Forms.Button
    Friend WithEvents btn_Reset As System.Windows.Forms.Button
    Friend WithEvents grp_SakuseiYoushiki As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_SakuseiYoushiki As System.Windows.Forms.Label
    Friend WithEvents icmb_Youshiki As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents grp_Riyousya As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Ninzu As System.Windows.Forms.Label
    Friend WithEvents lbl_Count As System.Windows.Forms.Label
    Friend WithEvents spr_List As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_List_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
End Namespace
