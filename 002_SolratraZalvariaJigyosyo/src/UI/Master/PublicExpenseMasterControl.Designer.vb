Namespace UI.Master
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PublicExpenseMasterControl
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateLiteralDisplayField5 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateEraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralField4 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateLiteralField5 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateEraYearField2 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateMonthField2 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tlb_sep_Sep = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton
        Me.tlb_sep_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tab_Guide = New GrapeCity.Win.Containers.GcTabControl
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        Me.grp_List = New System.Windows.Forms.GroupBox
        Me.spr_List = New FarPoint.Win.Spread.FpSpread
        Me.spr_List_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.grp_Input = New System.Windows.Forms.GroupBox
        Me.lbl_LawNo = New System.Windows.Forms.Label
        Me.ied_LawNo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_Name = New System.Windows.Forms.Label
        Me.ied_Name = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_FullName = New System.Windows.Forms.Label
        Me.ied_FullName = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_StartMonth = New System.Windows.Forms.Label
        Me.idt_StartMonth = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.lbl_EndMonth = New System.Windows.Forms.Label
        Me.idt_EndMonth = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.lbl_BenefitsRate = New System.Windows.Forms.Label
        Me.inm_BenefitsRate = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.lbl_Priority = New System.Windows.Forms.Label
        Me.inm_Priority = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.chk_Burden = New System.Windows.Forms.CheckBox
        Me.chk_OnlyLifeInsurance = New System.Windows.Forms.CheckBox
        Me.spr_Service = New FarPoint.Win.Spread.FpSpread
        Me.spr_Service_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btn_Right = New System.Windows.Forms.Button
        Me.btn_Left = New System.Windows.Forms.Button
        Me.tab_Guide.SuspendLayout()
        CType(Me.tab_Guide, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_Guide.SuspendLayout()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_List.SuspendLayout()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Input.SuspendLayout()
        CType(Me.ied_LawNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_FullName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_StartMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_EndMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_BenefitsRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Priority, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Service, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Service_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_sep_Sep, Me.tlb_btn_New, Me.tlb_btn_Delete, Me.tlb_sep_Sep1})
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
        'tlb_sep_Sep
        '
        Me.tlb_sep_Sep.Name = "tlb_sep_Sep"
        Me.tlb_sep_Sep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_New
        '
        Me.tlb_btn_New.Name = "tlb_btn_New"
        Me.tlb_btn_New.Text = "新規"
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        '
        'tlb_sep_Sep1
        '
        Me.tlb_sep_Sep1.Name = "tlb_sep_Sep1"
        Me.tlb_sep_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tab_Guide
        '
        Me.tab_Guide.Cursor = System.Windows.Forms.Cursors.Default
        Me.tab_Guide.Location = New System.Drawing.Point(0, 67)
        Me.tab_Guide.Name = "tab_Guide"
        Me.tab_Guide.Size = New System.Drawing.Size(270, 558)
        Me.tab_Guide.SizeMode = GrapeCity.Win.Containers.TabSizeMode.Fixed
        Me.tab_Guide.TabIndex = 4
        Me.tab_Guide.TabPages.Add(Me.tab_p_Guide)
        Me.tab_Guide.TransparentBackground = True
        '
        'tab_p_Guide
        '
        Me.tab_p_Guide.Controls.Add(Me.WebBrowser)
        Me.tab_p_Guide.Location = New System.Drawing.Point(4, 22)
        Me.tab_p_Guide.Name = "tab_p_Guide"
        Me.tab_p_Guide.Size = New System.Drawing.Size(262, 532)
        Me.tab_p_Guide.TabIndex = 0
        Me.tab_p_Guide.Text = "入力のヒント"
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Enabled = True
        Me.WebBrowser.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(256, 526)
        Me.WebBrowser.TabIndex = 0
        Me.WebBrowser.TabStop = False
        '
        'grp_List
        '
        Me.grp_List.Controls.Add(Me.spr_List)
        Me.grp_List.Location = New System.Drawing.Point(279, 62)
        Me.grp_List.Name = "grp_List"
        Me.grp_List.Size = New System.Drawing.Size(530, 200)
        Me.grp_List.TabIndex = 1
        Me.grp_List.TabStop = False
        Me.grp_List.Text = "登録済みの公費"
        '
        'spr_List
        '
        Me.spr_List.AccessibleDescription = "spr_List, Sheet1"
        Me.spr_List.AllowUserZoom = False
        Me.spr_List.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.spr_List.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_List.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_List.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spr_List.Location = New System.Drawing.Point(6, 18)
        Me.spr_List.Name = "spr_List"
        Me.spr_List.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_List.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.None
        Me.spr_List.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_List_Sheet1})
        Me.spr_List.Size = New System.Drawing.Size(518, 174)
        Me.spr_List.TabIndex = 0
        Me.spr_List.TabStop = False
        '
        'spr_List_Sheet1
        '
        Me.spr_List_Sheet1.Reset()
        Me.spr_List_Sheet1.SheetName = "Sheet1"
        Me.spr_List_Sheet1.ColumnCount = 7
        Me.spr_List_Sheet1.RowCount = 0
        Me.spr_List_Sheet1.ActiveColumnIndex = -1
        Me.spr_List_Sheet1.ActiveRowIndex = -1
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "法別"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "名称"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "給付率"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "優先順位"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "適用開始"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "適用終了"
        Me.spr_List_Sheet1.Columns.Get(0).Label = "法別"
        Me.spr_List_Sheet1.Columns.Get(0).Locked = True
        Me.spr_List_Sheet1.Columns.Get(0).Width = 40.0!
        Me.spr_List_Sheet1.Columns.Get(1).Label = "名称"
        Me.spr_List_Sheet1.Columns.Get(1).Locked = True
        Me.spr_List_Sheet1.Columns.Get(1).Width = 150.0!
        Me.spr_List_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_List_Sheet1.Columns.Get(2).Label = "給付率"
        Me.spr_List_Sheet1.Columns.Get(2).Locked = True
        Me.spr_List_Sheet1.Columns.Get(2).Width = 50.0!
        Me.spr_List_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_List_Sheet1.Columns.Get(3).Label = "優先順位"
        Me.spr_List_Sheet1.Columns.Get(3).Locked = True
        Me.spr_List_Sheet1.Columns.Get(3).Width = 60.0!
        Me.spr_List_Sheet1.Columns.Get(4).Label = "適用開始"
        Me.spr_List_Sheet1.Columns.Get(4).Locked = True
        Me.spr_List_Sheet1.Columns.Get(4).Width = 90.0!
        Me.spr_List_Sheet1.Columns.Get(5).Label = "適用終了"
        Me.spr_List_Sheet1.Columns.Get(5).Locked = True
        Me.spr_List_Sheet1.Columns.Get(5).Width = 90.0!
        Me.spr_List_Sheet1.Columns.Get(6).Locked = True
        Me.spr_List_Sheet1.Columns.Get(6).Visible = False
        Me.spr_List_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_List_Sheet1.RowHeader.Visible = False
        Me.spr_List_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_List_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_List_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_List_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        '
        'grp_Input
        '
        Me.grp_Input.Controls.Add(Me.lbl_LawNo)
        Me.grp_Input.Controls.Add(Me.ied_LawNo)
        Me.grp_Input.Controls.Add(Me.lbl_Name)
        Me.grp_Input.Controls.Add(Me.ied_Name)
        Me.grp_Input.Controls.Add(Me.lbl_FullName)
        Me.grp_Input.Controls.Add(Me.ied_FullName)
        Me.grp_Input.Controls.Add(Me.lbl_StartMonth)
        Me.grp_Input.Controls.Add(Me.idt_StartMonth)
        Me.grp_Input.Controls.Add(Me.lbl_EndMonth)
        Me.grp_Input.Controls.Add(Me.idt_EndMonth)
        Me.grp_Input.Controls.Add(Me.lbl_BenefitsRate)
        Me.grp_Input.Controls.Add(Me.inm_BenefitsRate)
        Me.grp_Input.Controls.Add(Me.lbl_Priority)
        Me.grp_Input.Controls.Add(Me.inm_Priority)
        Me.grp_Input.Controls.Add(Me.chk_Burden)
        Me.grp_Input.Controls.Add(Me.chk_OnlyLifeInsurance)
        Me.grp_Input.Controls.Add(Me.spr_Service)
        Me.grp_Input.Location = New System.Drawing.Point(279, 300)
        Me.grp_Input.Name = "grp_Input"
        Me.grp_Input.Size = New System.Drawing.Size(530, 325)
        Me.grp_Input.TabIndex = 3
        Me.grp_Input.TabStop = False
        Me.grp_Input.Text = "公費情報"
        '
        'lbl_LawNo
        '
        Me.lbl_LawNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_LawNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_LawNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_LawNo.Location = New System.Drawing.Point(12, 20)
        Me.lbl_LawNo.Name = "lbl_LawNo"
        Me.lbl_LawNo.Size = New System.Drawing.Size(110, 20)
        Me.lbl_LawNo.TabIndex = 0
        Me.lbl_LawNo.Text = "法別番号"
        Me.lbl_LawNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_LawNo
        '
        Me.ied_LawNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_LawNo.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_LawNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_LawNo.HighlightText = True
        Me.ied_LawNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_LawNo.Location = New System.Drawing.Point(123, 20)
        Me.ied_LawNo.MaxLength = 2
        Me.ied_LawNo.Name = "ied_LawNo"
        Me.ied_LawNo.Size = New System.Drawing.Size(30, 20)
        Me.ied_LawNo.TabIndex = 1
        '
        'lbl_Name
        '
        Me.lbl_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Name.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Name.Location = New System.Drawing.Point(12, 44)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(110, 20)
        Me.lbl_Name.TabIndex = 2
        Me.lbl_Name.Text = "名称"
        Me.lbl_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_Name
        '
        Me.ied_Name.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Name.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Name.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Name.HighlightText = True
        Me.ied_Name.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Name.Location = New System.Drawing.Point(123, 44)
        Me.ied_Name.MaxLength = 10
        Me.ied_Name.Name = "ied_Name"
        Me.ied_Name.Size = New System.Drawing.Size(150, 20)
        Me.ied_Name.TabIndex = 3
        '
        'lbl_FullName
        '
        Me.lbl_FullName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_FullName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_FullName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_FullName.Location = New System.Drawing.Point(12, 68)
        Me.lbl_FullName.Name = "lbl_FullName"
        Me.lbl_FullName.Size = New System.Drawing.Size(110, 20)
        Me.lbl_FullName.TabIndex = 4
        Me.lbl_FullName.Text = "正式名称"
        Me.lbl_FullName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_FullName
        '
        Me.ied_FullName.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_FullName.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_FullName.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_FullName.HighlightText = True
        Me.ied_FullName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_FullName.Location = New System.Drawing.Point(123, 68)
        Me.ied_FullName.MaxLength = 50
        Me.ied_FullName.Name = "ied_FullName"
        Me.ied_FullName.Size = New System.Drawing.Size(380, 20)
        Me.ied_FullName.TabIndex = 5
        '
        'lbl_StartMonth
        '
        Me.lbl_StartMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_StartMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StartMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_StartMonth.Location = New System.Drawing.Point(12, 92)
        Me.lbl_StartMonth.Name = "lbl_StartMonth"
        Me.lbl_StartMonth.Size = New System.Drawing.Size(110, 20)
        Me.lbl_StartMonth.TabIndex = 6
        Me.lbl_StartMonth.Text = "適用開始年月"
        Me.lbl_StartMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'idt_StartMonth
        '
        Me.idt_StartMonth.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_StartMonth.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        Me.idt_StartMonth.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3})
        Me.idt_StartMonth.DropDown.AllowDrop = False
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        Me.idt_StartMonth.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3})
        Me.idt_StartMonth.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.idt_StartMonth.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_StartMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_StartMonth.Location = New System.Drawing.Point(123, 92)
        Me.idt_StartMonth.Name = "idt_StartMonth"
        Me.idt_StartMonth.Size = New System.Drawing.Size(90, 20)
        Me.idt_StartMonth.TabIndex = 7
        Me.idt_StartMonth.Value = Nothing
        '
        'lbl_EndMonth
        '
        Me.lbl_EndMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_EndMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EndMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_EndMonth.Location = New System.Drawing.Point(262, 92)
        Me.lbl_EndMonth.Name = "lbl_EndMonth"
        Me.lbl_EndMonth.Size = New System.Drawing.Size(110, 20)
        Me.lbl_EndMonth.TabIndex = 8
        Me.lbl_EndMonth.Text = "適用終了年月"
        Me.lbl_EndMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'idt_EndMonth
        '
        Me.idt_EndMonth.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_EndMonth.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField5.Text = "年"
        DateMonthDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField6.Text = "月"
        Me.idt_EndMonth.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField4, DateEraYearDisplayField2, DateLiteralDisplayField5, DateMonthDisplayField2, DateLiteralDisplayField6})
        Me.idt_EndMonth.DropDown.AllowDrop = False
        DateLiteralField5.Text = "年"
        DateLiteralField6.Text = "月"
        Me.idt_EndMonth.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField4, DateEraYearField2, DateLiteralField5, DateMonthField2, DateLiteralField6})
        Me.idt_EndMonth.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.idt_EndMonth.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_EndMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_EndMonth.Location = New System.Drawing.Point(373, 92)
        Me.idt_EndMonth.Name = "idt_EndMonth"
        Me.idt_EndMonth.Size = New System.Drawing.Size(90, 20)
        Me.idt_EndMonth.TabIndex = 9
        Me.idt_EndMonth.Value = Nothing
        '
        'lbl_BenefitsRate
        '
        Me.lbl_BenefitsRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_BenefitsRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitsRate.ForeColor = System.Drawing.Color.Blue
        Me.lbl_BenefitsRate.Location = New System.Drawing.Point(12, 116)
        Me.lbl_BenefitsRate.Name = "lbl_BenefitsRate"
        Me.lbl_BenefitsRate.Size = New System.Drawing.Size(110, 20)
        Me.lbl_BenefitsRate.TabIndex = 10
        Me.lbl_BenefitsRate.Text = "給付率(%)"
        Me.lbl_BenefitsRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_BenefitsRate
        '
        Me.inm_BenefitsRate.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_BenefitsRate.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_BenefitsRate.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_BenefitsRate.Fields.DecimalPart.MaxDigits = 0
        Me.inm_BenefitsRate.Fields.IntegerPart.MaxDigits = 3
        Me.inm_BenefitsRate.Fields.IntegerPart.MinDigits = 1
        Me.inm_BenefitsRate.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_BenefitsRate.HighlightText = True
        Me.inm_BenefitsRate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_BenefitsRate.Location = New System.Drawing.Point(123, 116)
        Me.inm_BenefitsRate.Name = "inm_BenefitsRate"
        Me.inm_BenefitsRate.Size = New System.Drawing.Size(40, 20)
        Me.inm_BenefitsRate.TabIndex = 11
        Me.inm_BenefitsRate.Value = Nothing
        Me.inm_BenefitsRate.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_Priority
        '
        Me.lbl_Priority.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Priority.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Priority.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Priority.Location = New System.Drawing.Point(262, 116)
        Me.lbl_Priority.Name = "lbl_Priority"
        Me.lbl_Priority.Size = New System.Drawing.Size(110, 20)
        Me.lbl_Priority.TabIndex = 12
        Me.lbl_Priority.Text = "適用優先順位"
        Me.lbl_Priority.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_Priority
        '
        Me.inm_Priority.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Priority.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Priority.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_Priority.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Priority.Fields.IntegerPart.MaxDigits = 2
        Me.inm_Priority.Fields.IntegerPart.MinDigits = 1
        Me.inm_Priority.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Priority.HighlightText = True
        Me.inm_Priority.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_Priority.Location = New System.Drawing.Point(373, 116)
        Me.inm_Priority.Name = "inm_Priority"
        Me.inm_Priority.Size = New System.Drawing.Size(40, 20)
        Me.inm_Priority.TabIndex = 13
        Me.inm_Priority.Value = Nothing
        Me.inm_Priority.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'chk_Burden
        '
        Me.chk_Burden.Location = New System.Drawing.Point(12, 140)
        Me.chk_Burden.Name = "chk_Burden"
        Me.chk_Burden.Size = New System.Drawing.Size(150, 20)
        Me.chk_Burden.TabIndex = 14
        Me.chk_Burden.Text = "本人負担あり"
        Me.chk_Burden.UseVisualStyleBackColor = True
        '
        'chk_OnlyLifeInsurance
        '
        Me.chk_OnlyLifeInsurance.Location = New System.Drawing.Point(262, 140)
        Me.chk_OnlyLifeInsurance.Name = "chk_OnlyLifeInsurance"
        Me.chk_OnlyLifeInsurance.Size = New System.Drawing.Size(150, 20)
        Me.chk_OnlyLifeInsurance.TabIndex = 15
        Me.chk_OnlyLifeInsurance.Text = "生活保護単独でも利用"
        Me.chk_OnlyLifeInsurance.UseVisualStyleBackColor = True
        '
        'spr_Service
        '
        Me.spr_Service.AccessibleDescription = "spr_Service, Sheet1"
        Me.spr_Service.AllowUserZoom = False
        Me.spr_Service.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.spr_Service.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_Service.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spr_Service.Location = New System.Drawing.Point(6, 164)
        Me.spr_Service.Name = "spr_Service"
        Me.spr_Service.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Service.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.None
        Me.spr_Service.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Service_Sheet1})
        Me.spr_Service.Size = New System.Drawing.Size(518, 155)
        Me.spr_Service.TabIndex = 16
        Me.spr_Service.TabStop = True
        '
        'spr_Service_Sheet1
        '
        Me.spr_Service_Sheet1.Reset()
        Me.spr_Service_Sheet1.SheetName = "Sheet1"
        Me.spr_Service_Sheet1.ColumnCount = 8
        Me.spr_Service_Sheet1.RowCount = 0
        Me.spr_Service_Sheet1.ActiveColumnIndex = -1
        Me.spr_Service_Sheet1.ActiveRowIndex = -1
        Me.spr_Service_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "サービス種類"
        Me.spr_Service_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "対象"
        Me.spr_Service_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "明細"
        Me.spr_Service_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "緊急時"
        Me.spr_Service_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "特定診療"
        Me.spr_Service_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "食事"
        Me.spr_Service_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "特定入所"
        Me.spr_Service_Sheet1.Columns.Get(0).Label = "サービス種類"
        Me.spr_Service_Sheet1.Columns.Get(0).Locked = True
        Me.spr_Service_Sheet1.Columns.Get(0).Width = 190.0!
        Me.spr_Service_Sheet1.Columns.Get(1).CellType = CheckBoxCellType1
        Me.spr_Service_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Service_Sheet1.Columns.Get(1).Label = "対象"
        Me.spr_Service_Sheet1.Columns.Get(1).Locked = False
        Me.spr_Service_Sheet1.Columns.Get(1).Width = 40.0!
        Me.spr_Service_Sheet1.Columns.Get(2).CellType = CheckBoxCellType1
        Me.spr_Service_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Service_Sheet1.Columns.Get(2).Label = "明細"
        Me.spr_Service_Sheet1.Columns.Get(2).Locked = False
        Me.spr_Service_Sheet1.Columns.Get(2).Width = 40.0!
        Me.spr_Service_Sheet1.Columns.Get(3).CellType = CheckBoxCellType1
        Me.spr_Service_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Service_Sheet1.Columns.Get(3).Label = "緊急時"
        Me.spr_Service_Sheet1.Columns.Get(3).Locked = False
        Me.spr_Service_Sheet1.Columns.Get(3).Width = 45.0!
        Me.spr_Service_Sheet1.Columns.Get(4).CellType = CheckBoxCellType1
        Me.spr_Service_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Service_Sheet1.Columns.Get(4).Label = "特定診療"
        Me.spr_Service_Sheet1.Columns.Get(4).Locked = False
        Me.spr_Service_Sheet1.Columns.Get(4).Width = 55.0!
        Me.spr_Service_Sheet1.Columns.Get(5).CellType = CheckBoxCellType1
        Me.spr_Service_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Service_Sheet1.Columns.Get(5).Label = "食事"
        Me.spr_Service_Sheet1.Columns.Get(5).Locked = False
        Me.spr_Service_Sheet1.Columns.Get(5).Width = 40.0!
        Me.spr_Service_Sheet1.Columns.Get(6).CellType = CheckBoxCellType1
        Me.spr_Service_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Service_Sheet1.Columns.Get(6).Label = "特定入所"
        Me.spr_Service_Sheet1.Columns.Get(6).Locked = False
        Me.spr_Service_Sheet1.Columns.Get(6).Width = 55.0!
        Me.spr_Service_Sheet1.Columns.Get(7).Locked = True
        Me.spr_Service_Sheet1.Columns.Get(7).Visible = False
        Me.spr_Service_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
        Me.spr_Service_Sheet1.RowHeader.Visible = False
        '
        'btn_Right
        '
        Me.btn_Right.Location = New System.Drawing.Point(613, 267)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(95, 28)
        Me.btn_Right.TabIndex = 2
        Me.btn_Right.Text = "編集 ▼"
        Me.btn_Right.UseVisualStyleBackColor = True
        '
        'btn_Left
        '
        Me.btn_Left.Location = New System.Drawing.Point(714, 267)
        Me.btn_Left.Name = "btn_Left"
        Me.btn_Left.Size = New System.Drawing.Size(95, 28)
        Me.btn_Left.TabIndex = 2
        Me.btn_Left.Text = "登録 ▲"
        Me.btn_Left.UseVisualStyleBackColor = True
        '
        'PublicExpenseMasterControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_Input)
        Me.Controls.Add(Me.btn_Left)
        Me.Controls.Add(Me.btn_Right)
        Me.Controls.Add(Me.grp_List)
        Me.Controls.Add(Me.tab_Guide)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(105, 0)
        Me.Name = "PublicExpenseMasterControl"
        Me.Size = New System.Drawing.Size(814, 628)
        Me.tab_Guide.ResumeLayout(False)
        CType(Me.tab_Guide, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_Guide.ResumeLayout(False)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_List.ResumeLayout(False)
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Input.ResumeLayout(False)
        CType(Me.ied_LawNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_FullName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_StartMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_EndMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_BenefitsRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Priority, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Service, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Service_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_sep_Sep As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_sep_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tab_Guide As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents grp_List As System.Windows.Forms.GroupBox
    Friend WithEvents spr_List As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_List_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grp_Input As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_LawNo As System.Windows.Forms.Label
    Friend WithEvents ied_LawNo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    Friend WithEvents ied_Name As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents lbl_FullName As System.Windows.Forms.Label
    Friend WithEvents ied_FullName As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents lbl_StartMonth As System.Windows.Forms.Label
    Friend WithEvents idt_StartMonth As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents lbl_EndMonth As System.Windows.Forms.Label
    Friend WithEvents idt_EndMonth As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents lbl_BenefitsRate As System.Windows.Forms.Label
    Friend WithEvents inm_BenefitsRate As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents lbl_Priority As System.Windows.Forms.Label
    Friend WithEvents inm_Priority As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents chk_Burden As System.Windows.Forms.CheckBox
    Friend WithEvents chk_OnlyLifeInsurance As System.Windows.Forms.CheckBox
    Friend WithEvents spr_Service As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Service_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btn_Right As System.Windows.Forms.Button
    Friend WithEvents btn_Left As System.Windows.Forms.Button

End Class
End Namespace
