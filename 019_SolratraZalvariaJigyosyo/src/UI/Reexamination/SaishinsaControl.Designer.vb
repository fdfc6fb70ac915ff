Namespace UI.Reexamination
Partial Class SaishinsaControl
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaishinsaControl))
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim CustomSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberSignDisplayField1 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberSignDisplayField2 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberSignDisplayField3 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess3 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange3 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim ValueProcess4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange4 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim ItemTemplate3 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim DefaultFocusIndicatorRenderer2 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle10 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle11 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer2 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle12 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle13 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle14 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle15 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer2 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle16 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim CustomSkin2 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim EnhancedInterfaceRenderer2 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ItemTemplate4 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim DefaultSubItem1 As GrapeCity.Win.Editors.DefaultSubItem = New GrapeCity.Win.Editors.DefaultSubItem
        Dim ItemTemplate5 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Me.ied_InsuredNo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_InsuranceNo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_Right = New System.Windows.Forms.Button
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Print = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep3 = New System.Windows.Forms.ToolBarButton
        Me.ied_UserName = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_TitleRequestUnitage = New System.Windows.Forms.Label
        Me.lbl_TitleRequestReason = New System.Windows.Forms.Label
        Me.lbl_TitleRequestTargetItem = New System.Windows.Forms.Label
        Me.icmb_RequestTargetItem = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_TitleUserName = New System.Windows.Forms.Label
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        Me.lbl_TitleExaminationYM = New System.Windows.Forms.Label
        Me.tab_Information = New GrapeCity.Win.Containers.GcTabControl
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage
        Me.tab_p2_UnitageNotification = New GrapeCity.Win.Containers.GcTabPage
        Me.icmb_ExaminationYM = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.spr_UnitageNotification = New FarPoint.Win.Spread.FpSpread
        Me.spr_UnitageNotification_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator
        Me.inm_FixationUnitage = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton11 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_ClaimUnitage = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_RequestUnitage = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.idt_ServiceYM = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.btn_Fixation = New System.Windows.Forms.Button
        Me.grp_Reexamination1 = New System.Windows.Forms.GroupBox
        Me.lbl_TitleInsuredNo = New System.Windows.Forms.Label
        Me.lbl_TitleInsuranceNo = New System.Windows.Forms.Label
        Me.lbl_TitleServiceYM = New System.Windows.Forms.Label
        Me.btn_Delete = New System.Windows.Forms.Button
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_ExplanationFixationUnitage = New System.Windows.Forms.Label
        Me.lbl_TitleFixationUnitage = New System.Windows.Forms.Label
        Me.lbl_TitleClaimUnitage = New System.Windows.Forms.Label
        Me.icmb_RequestReason = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton
        Me.grp_ReexaminationList = New System.Windows.Forms.GroupBox
        Me.lbl_TitleRegistrationNumber = New System.Windows.Forms.Label
        Me.lbl_Kensu = New System.Windows.Forms.Label
        Me.spr_Reexamination = New FarPoint.Win.Spread.FpSpread
        Me.spr_Reexamination_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.grp_Reexamination2 = New System.Windows.Forms.GroupBox
        Me.lbl_TitleServiceKind = New System.Windows.Forms.Label
        Me.icmb_ServiceKind = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.lbl_TitleServiceItem = New System.Windows.Forms.Label
        Me.icmb_ServiceItem = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.btn_Down = New System.Windows.Forms.Button
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator
        Me.DropDownButton12 = New GrapeCity.Win.Editors.DropDownButton
        Me.lcolServiceName = New GrapeCity.Win.Editors.ListColumn
        Me.lcolServiceItemCode = New GrapeCity.Win.Editors.ListColumn
        CType(Me.ied_InsuredNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_InsuranceNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_UserName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_RequestTargetItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tab_Information, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Information.SuspendLayout()
        Me.tab_p_Guide.SuspendLayout()
        Me.tab_p2_UnitageNotification.SuspendLayout()
        CType(Me.icmb_ExaminationYM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_UnitageNotification, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_UnitageNotification_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_FixationUnitage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_ClaimUnitage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_RequestUnitage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_ServiceYM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Reexamination1.SuspendLayout()
        CType(Me.icmb_RequestReason, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_ReexaminationList.SuspendLayout()
        CType(Me.spr_Reexamination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Reexamination_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Reexamination2.SuspendLayout()
        CType(Me.icmb_ServiceKind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_ServiceItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ColumnHeaderRenderer1
        '
        ColumnHeaderRenderer1.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer1.TextRotationAngle = 0
        '
        'RowHeaderRenderer1
        '
        RowHeaderRenderer1.Name = "RowHeaderRenderer1"
        RowHeaderRenderer1.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer1
        '
        EnhancedColumnHeaderRenderer1.Name = "EnhancedColumnHeaderRenderer1"
        EnhancedColumnHeaderRenderer1.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer2
        '
        EnhancedColumnHeaderRenderer2.Name = "EnhancedColumnHeaderRenderer2"
        EnhancedColumnHeaderRenderer2.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer1
        '
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer1"
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0
        '
        'ied_InsuredNo
        '
        Me.ied_InsuredNo.AllowSpace = GrapeCity.Win.Editors.AllowSpace.No
        Me.ied_InsuredNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_InsuredNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_InsuredNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_InsuredNo.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_InsuredNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.ied_InsuredNo.Format = "A9"
        Me.ied_InsuredNo.HighlightText = True
        Me.ied_InsuredNo.Location = New System.Drawing.Point(116, 34)
        Me.ied_InsuredNo.MaxLength = 10
        Me.ied_InsuredNo.Name = "ied_InsuredNo"
        Me.GcShortcut1.SetShortcuts(Me.ied_InsuredNo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_InsuredNo}, New String() {"ShortcutClear"}))
        Me.ied_InsuredNo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.ied_InsuredNo.Size = New System.Drawing.Size(68, 20)
        Me.ied_InsuredNo.TabIndex = 3
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'ied_InsuranceNo
        '
        Me.ied_InsuranceNo.AllowSpace = GrapeCity.Win.Editors.AllowSpace.No
        Me.ied_InsuranceNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_InsuranceNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_InsuranceNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_InsuranceNo.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_InsuranceNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.ied_InsuranceNo.Format = "9"
        Me.ied_InsuranceNo.HighlightText = True
        Me.ied_InsuranceNo.Location = New System.Drawing.Point(116, 14)
        Me.ied_InsuranceNo.MaxLength = 6
        Me.ied_InsuranceNo.Name = "ied_InsuranceNo"
        Me.GcShortcut1.SetShortcuts(Me.ied_InsuranceNo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_InsuranceNo}, New String() {"ShortcutClear"}))
        Me.ied_InsuranceNo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_InsuranceNo.Size = New System.Drawing.Size(44, 20)
        Me.ied_InsuranceNo.TabIndex = 1
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.ImageIndex = 6
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "      戻る      "
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "Meu1")
        Me.ImageList1.Images.SetKeyName(7, "Meu2")
        Me.ImageList1.Images.SetKeyName(8, "Meu5")
        '
        'btn_Right
        '
        Me.btn_Right.Image = CType(resources.GetObject("btn_Right.Image"), System.Drawing.Image)
        Me.btn_Right.Location = New System.Drawing.Point(284, 168)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(33, 33)
        Me.btn_Right.TabIndex = 10
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_New, Me.tlb_Sep2, Me.tlb_btn_Print, Me.tlb_Sep3})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(0, 0)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(814, 57)
        Me.tlb_Menu.TabIndex = 15
        Me.tlb_Menu.TabStop = True
        '
        'tlb_Sep1
        '
        Me.tlb_Sep1.Name = "tlb_Sep1"
        Me.tlb_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_New
        '
        Me.tlb_btn_New.ImageIndex = 7
        Me.tlb_btn_New.Name = "tlb_btn_New"
        Me.tlb_btn_New.Text = "新規作成"
        '
        'tlb_Sep2
        '
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Print
        '
        Me.tlb_btn_Print.ImageIndex = 8
        Me.tlb_btn_Print.Name = "tlb_btn_Print"
        Me.tlb_btn_Print.Text = "印刷"
        '
        'tlb_Sep3
        '
        Me.tlb_Sep3.Name = "tlb_Sep3"
        Me.tlb_Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ied_UserName
        '
        Me.ied_UserName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_UserName.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_UserName.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_UserName.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_UserName.Enabled = False
        Me.ied_UserName.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.ied_UserName.HighlightText = True
        Me.ied_UserName.Location = New System.Drawing.Point(116, 56)
        Me.ied_UserName.Name = "ied_UserName"
        Me.GcShortcut1.SetShortcuts(Me.ied_UserName, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_UserName}, New String() {"ShortcutClear"}))
        Me.ied_UserName.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.ied_UserName.Size = New System.Drawing.Size(198, 20)
        Me.ied_UserName.TabIndex = 5
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Enabled = False
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'lbl_TitleRequestUnitage
        '
        Me.lbl_TitleRequestUnitage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TitleRequestUnitage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TitleRequestUnitage.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TitleRequestUnitage.Location = New System.Drawing.Point(20, 212)
        Me.lbl_TitleRequestUnitage.Name = "lbl_TitleRequestUnitage"
        Me.lbl_TitleRequestUnitage.Size = New System.Drawing.Size(105, 20)
        Me.lbl_TitleRequestUnitage.TabIndex = 9
        Me.lbl_TitleRequestUnitage.Text = "申立単位数"
        Me.lbl_TitleRequestUnitage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TitleRequestReason
        '
        Me.lbl_TitleRequestReason.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TitleRequestReason.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TitleRequestReason.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TitleRequestReason.Location = New System.Drawing.Point(20, 254)
        Me.lbl_TitleRequestReason.Name = "lbl_TitleRequestReason"
        Me.lbl_TitleRequestReason.Size = New System.Drawing.Size(105, 20)
        Me.lbl_TitleRequestReason.TabIndex = 13
        Me.lbl_TitleRequestReason.Text = "申立理由"
        Me.lbl_TitleRequestReason.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TitleRequestTargetItem
        '
        Me.lbl_TitleRequestTargetItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TitleRequestTargetItem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TitleRequestTargetItem.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TitleRequestTargetItem.Location = New System.Drawing.Point(20, 232)
        Me.lbl_TitleRequestTargetItem.Name = "lbl_TitleRequestTargetItem"
        Me.lbl_TitleRequestTargetItem.Size = New System.Drawing.Size(105, 20)
        Me.lbl_TitleRequestTargetItem.TabIndex = 11
        Me.lbl_TitleRequestTargetItem.Text = "申立対象項目"
        Me.lbl_TitleRequestTargetItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_RequestTargetItem
        '
        Me.icmb_RequestTargetItem.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_RequestTargetItem.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_RequestTargetItem.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_RequestTargetItem.DropDown.AllowResize = False
        Me.icmb_RequestTargetItem.DropDownMaxHeight = 98
        Me.icmb_RequestTargetItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_RequestTargetItem.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Popup
        Me.icmb_RequestTargetItem.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_RequestTargetItem.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_RequestTargetItem.ListHeaderPane.Height = 19
        Me.icmb_RequestTargetItem.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_RequestTargetItem.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_RequestTargetItem.Location = New System.Drawing.Point(126, 232)
        Me.icmb_RequestTargetItem.Name = "icmb_RequestTargetItem"
        Me.icmb_RequestTargetItem.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.icmb_RequestTargetItem.Size = New System.Drawing.Size(340, 20)
        Me.icmb_RequestTargetItem.TabIndex = 12
        '
        'DropDownButton8
        '
        Me.DropDownButton8.Name = "DropDownButton8"
        '
        'lbl_TitleUserName
        '
        Me.lbl_TitleUserName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TitleUserName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TitleUserName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TitleUserName.Location = New System.Drawing.Point(10, 56)
        Me.lbl_TitleUserName.Name = "lbl_TitleUserName"
        Me.lbl_TitleUserName.Size = New System.Drawing.Size(105, 20)
        Me.lbl_TitleUserName.TabIndex = 4
        Me.lbl_TitleUserName.Text = "氏名(ｶﾅ)"
        Me.lbl_TitleUserName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Enabled = True
        Me.WebBrowser.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser.Size = New System.Drawing.Size(256, 526)
        Me.WebBrowser.TabIndex = 0
        Me.WebBrowser.TabStop = False
        '
        'lbl_TitleExaminationYM
        '
        Me.lbl_TitleExaminationYM.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TitleExaminationYM.Location = New System.Drawing.Point(8, 6)
        Me.lbl_TitleExaminationYM.Name = "lbl_TitleExaminationYM"
        Me.lbl_TitleExaminationYM.Size = New System.Drawing.Size(54, 20)
        Me.lbl_TitleExaminationYM.TabIndex = 0
        Me.lbl_TitleExaminationYM.Text = "審査年月"
        Me.lbl_TitleExaminationYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tab_Information
        '
        Me.tab_Information.Cursor = System.Windows.Forms.Cursors.Default
        Me.tab_Information.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tab_Information.Location = New System.Drawing.Point(0, 67)
        Me.tab_Information.Name = "tab_Information"
        Me.tab_Information.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, GrapeCity.Win.Containers.VisualStyle.System, CType(81922, GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_Information.Size = New System.Drawing.Size(270, 558)
        Me.tab_Information.SizeMode = GrapeCity.Win.Containers.TabSizeMode.FillToRight
        Me.tab_Information.TabIndex = 9
        Me.tab_Information.TabPages.Add(Me.tab_p_Guide)
        Me.tab_Information.TabPages.Add(Me.tab_p2_UnitageNotification)
        Me.tab_Information.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.None, GrapeCity.Win.Common.TextHAlign.Left, GrapeCity.Win.Common.TextVAlign.Center, GrapeCity.Win.Common.ImageAlign.Left, GrapeCity.Win.Common.TextWrapMode.None, GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 18))
        Me.tab_Information.TransparentBackground = True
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
        'tab_p2_UnitageNotification
        '
        Me.tab_p2_UnitageNotification.Controls.Add(Me.lbl_TitleExaminationYM)
        Me.tab_p2_UnitageNotification.Controls.Add(Me.icmb_ExaminationYM)
        Me.tab_p2_UnitageNotification.Controls.Add(Me.spr_UnitageNotification)
        Me.tab_p2_UnitageNotification.Location = New System.Drawing.Point(4, 22)
        Me.tab_p2_UnitageNotification.Name = "tab_p2_UnitageNotification"
        Me.tab_p2_UnitageNotification.Size = New System.Drawing.Size(262, 532)
        Me.tab_p2_UnitageNotification.TabIndex = 1
        Me.tab_p2_UnitageNotification.Text = "増減単位数通知書"
        '
        'icmb_ExaminationYM
        '
        Me.icmb_ExaminationYM.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_ExaminationYM.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ExaminationYM.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_ExaminationYM.DropDown.AllowResize = False
        Me.icmb_ExaminationYM.DropDownMaxHeight = 98
        Me.icmb_ExaminationYM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ExaminationYM.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Popup
        Me.icmb_ExaminationYM.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.icmb_ExaminationYM.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ExaminationYM.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_ExaminationYM.ListHeaderPane.Height = 19
        Me.icmb_ExaminationYM.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_ExaminationYM.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_ExaminationYM.Location = New System.Drawing.Point(68, 6)
        Me.icmb_ExaminationYM.Name = "icmb_ExaminationYM"
        Me.icmb_ExaminationYM.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_ExaminationYM.Size = New System.Drawing.Size(100, 20)
        Me.icmb_ExaminationYM.TabIndex = 1
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'spr_UnitageNotification
        '
        Me.spr_UnitageNotification.AccessibleDescription = "spr_UnitageNotification, Sheet1, Row 0, Column 0, "
        Me.spr_UnitageNotification.AllowUserZoom = False
        Me.spr_UnitageNotification.BackColor = System.Drawing.SystemColors.Control
        Me.spr_UnitageNotification.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_UnitageNotification.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_UnitageNotification.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_UnitageNotification.Location = New System.Drawing.Point(4, 30)
        Me.spr_UnitageNotification.Name = "spr_UnitageNotification"
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Renderer = ColumnHeaderRenderer1
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Renderer = RowHeaderRenderer1
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle3.BackColor = System.Drawing.SystemColors.Control
        NamedStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Renderer = CornerRenderer1
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle4.Renderer = EnhancedColumnHeaderRenderer2
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Renderer = EnhancedColumnHeaderRenderer1
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Renderer = EnhancedRowHeaderRenderer1
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Renderer = EnhancedCornerRenderer1
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle8.BackColor = System.Drawing.SystemColors.Window
        NamedStyle8.CellType = GeneralCellType1
        NamedStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Renderer = GeneralCellType1
        Me.spr_UnitageNotification.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.spr_UnitageNotification.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_UnitageNotification.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_UnitageNotification.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_UnitageNotification_Sheet1})
        Me.spr_UnitageNotification.Size = New System.Drawing.Size(252, 502)
        CustomSkin1.ColumnFooterDefaultStyle = NamedStyle5
        CustomSkin1.ColumnHeaderDefaultStyle = NamedStyle4
        CustomSkin1.CornerDefaultStyle = NamedStyle7
        CustomSkin1.DefaultStyle = NamedStyle8
        CustomSkin1.FocusRenderer = DefaultFocusIndicatorRenderer1
        EnhancedInterfaceRenderer1.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer1.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        CustomSkin1.InterfaceRenderer = EnhancedInterfaceRenderer1
        CustomSkin1.Name = "CustomSkin1"
        CustomSkin1.RowHeaderDefaultStyle = NamedStyle6
        CustomSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        CustomSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_UnitageNotification.Skin = CustomSkin1
        Me.spr_UnitageNotification.TabIndex = 2
        '
        'spr_UnitageNotification_Sheet1
        '
        Me.spr_UnitageNotification_Sheet1.Reset()
        Me.spr_UnitageNotification_Sheet1.SheetName = "Sheet1"
        Me.spr_UnitageNotification_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.spr_UnitageNotification_Sheet1.ColumnCount = 5
        Me.spr_UnitageNotification_Sheet1.RowCount = 0
        Me.spr_UnitageNotification_Sheet1.ActiveColumnIndex = -1
        Me.spr_UnitageNotification_Sheet1.ActiveRowIndex = -1
        Me.spr_UnitageNotification_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_UnitageNotification_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "提供年月"
        Me.spr_UnitageNotification_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "被保険者No."
        Me.spr_UnitageNotification_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "氏名(ｶﾅ)"
        Me.spr_UnitageNotification_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "ｺｰﾄﾞ"
        Me.spr_UnitageNotification_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "増減単位数通知書オブジェクト<Hidden>"
        Me.spr_UnitageNotification_Sheet1.ColumnHeader.Rows.Get(0).Height = 30
        Me.spr_UnitageNotification_Sheet1.Columns.Get(0).Label = "提供年月"
        Me.spr_UnitageNotification_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_UnitageNotification_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_UnitageNotification_Sheet1.Columns.Get(0).Width = 41
        Me.spr_UnitageNotification_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.spr_UnitageNotification_Sheet1.Columns.Get(1).Label = "被保険者No."
        Me.spr_UnitageNotification_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_UnitageNotification_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_UnitageNotification_Sheet1.Columns.Get(1).Width = 67
        Me.spr_UnitageNotification_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_UnitageNotification_Sheet1.Columns.Get(2).Label = "氏名(ｶﾅ)"
        Me.spr_UnitageNotification_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_UnitageNotification_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_UnitageNotification_Sheet1.Columns.Get(2).Width = 74
        Me.spr_UnitageNotification_Sheet1.Columns.Get(3).Label = "ｺｰﾄﾞ"
        Me.spr_UnitageNotification_Sheet1.Columns.Get(3).Resizable = False
        Me.spr_UnitageNotification_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_UnitageNotification_Sheet1.Columns.Get(3).Width = 49
        Me.spr_UnitageNotification_Sheet1.Columns.Get(4).Label = "増減単位数通知書オブジェクト<Hidden>"
        Me.spr_UnitageNotification_Sheet1.Columns.Get(4).Visible = False
        Me.spr_UnitageNotification_Sheet1.Columns.Get(4).Width = 241
        Me.spr_UnitageNotification_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_UnitageNotification_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_UnitageNotification_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_UnitageNotification_Sheet1.RowHeader.Visible = False
        Me.spr_UnitageNotification_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_UnitageNotification_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_UnitageNotification_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_UnitageNotification_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_UnitageNotification_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.Default
        '
        'inm_FixationUnitage
        '
        Me.inm_FixationUnitage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_FixationUnitage.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_FixationUnitage.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_FixationUnitage.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField1, NumberIntegerPartDisplayField1})
        Me.inm_FixationUnitage.Enabled = False
        Me.inm_FixationUnitage.Fields.DecimalPart.MaxDigits = 0
        Me.inm_FixationUnitage.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_FixationUnitage.Fields.IntegerPart.MaxDigits = 8
        Me.inm_FixationUnitage.Fields.IntegerPart.MinDigits = 1
        Me.inm_FixationUnitage.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_FixationUnitage.HighlightText = True
        Me.inm_FixationUnitage.Location = New System.Drawing.Point(126, 186)
        Me.inm_FixationUnitage.Name = "inm_FixationUnitage"
        Me.GcShortcut1.SetShortcuts(Me.inm_FixationUnitage, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_FixationUnitage}, New String() {"SetZero"}))
        Me.inm_FixationUnitage.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton11})
        Me.inm_FixationUnitage.Size = New System.Drawing.Size(84, 20)
        Me.inm_FixationUnitage.TabIndex = 7
        ValueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Validation
        Me.GcNumberValidator1.GetValidateActions(Me.inm_FixationUnitage).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        InvalidRange1.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange1.MinValue = New Decimal(New Integer() {9999999, 0, 0, -2147483648})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_FixationUnitage).AddRange(New Object() {InvalidRange1})
        Me.inm_FixationUnitage.Value = Nothing
        '
        'DropDownButton11
        '
        Me.DropDownButton11.Enabled = False
        Me.DropDownButton11.Name = "DropDownButton11"
        Me.DropDownButton11.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'inm_ClaimUnitage
        '
        Me.inm_ClaimUnitage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_ClaimUnitage.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_ClaimUnitage.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ClaimUnitage.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField2, NumberIntegerPartDisplayField2})
        Me.inm_ClaimUnitage.Enabled = False
        Me.inm_ClaimUnitage.Fields.DecimalPart.MaxDigits = 0
        Me.inm_ClaimUnitage.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ClaimUnitage.Fields.IntegerPart.MaxDigits = 8
        Me.inm_ClaimUnitage.Fields.IntegerPart.MinDigits = 1
        Me.inm_ClaimUnitage.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_ClaimUnitage.HighlightText = True
        Me.inm_ClaimUnitage.Location = New System.Drawing.Point(126, 166)
        Me.inm_ClaimUnitage.Name = "inm_ClaimUnitage"
        Me.GcShortcut1.SetShortcuts(Me.inm_ClaimUnitage, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_ClaimUnitage}, New String() {"SetZero"}))
        Me.inm_ClaimUnitage.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.inm_ClaimUnitage.Size = New System.Drawing.Size(84, 20)
        Me.inm_ClaimUnitage.TabIndex = 5
        ValueProcess2.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Validation
        Me.GcNumberValidator1.GetValidateActions(Me.inm_ClaimUnitage).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        InvalidRange2.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange2.MinValue = New Decimal(New Integer() {9999999, 0, 0, -2147483648})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_ClaimUnitage).AddRange(New Object() {InvalidRange2})
        Me.inm_ClaimUnitage.Value = Nothing
        '
        'DropDownButton10
        '
        Me.DropDownButton10.Enabled = False
        Me.DropDownButton10.Name = "DropDownButton10"
        Me.DropDownButton10.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'inm_RequestUnitage
        '
        Me.inm_RequestUnitage.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_RequestUnitage.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_RequestUnitage.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_RequestUnitage.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField3, NumberIntegerPartDisplayField3})
        Me.inm_RequestUnitage.DropDown.AllowDrop = False
        Me.inm_RequestUnitage.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_RequestUnitage.Fields.DecimalPart.MaxDigits = 0
        Me.inm_RequestUnitage.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_RequestUnitage.Fields.IntegerPart.MaxDigits = 8
        Me.inm_RequestUnitage.Fields.IntegerPart.MinDigits = 1
        Me.inm_RequestUnitage.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_RequestUnitage.HighlightText = True
        Me.inm_RequestUnitage.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_RequestUnitage.Location = New System.Drawing.Point(126, 212)
        Me.inm_RequestUnitage.Name = "inm_RequestUnitage"
        Me.inm_RequestUnitage.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_RequestUnitage, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_RequestUnitage}, New String() {"SetZero"}))
        Me.inm_RequestUnitage.Size = New System.Drawing.Size(84, 20)
        Me.inm_RequestUnitage.TabIndex = 10
        ValueProcess3.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Validation
        Me.GcNumberValidator1.GetValidateActions(Me.inm_RequestUnitage).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess3})
        InvalidRange3.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange3.MinValue = New Decimal(New Integer() {9999999, 0, 0, -2147483648})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_RequestUnitage).AddRange(New Object() {InvalidRange3})
        Me.inm_RequestUnitage.Value = Nothing
        '
        'idt_ServiceYM
        '
        Me.idt_ServiceYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_ServiceYM.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_ServiceYM.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_ServiceYM.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        Me.idt_ServiceYM.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3})
        Me.idt_ServiceYM.DropDown.AllowDrop = False
        Me.idt_ServiceYM.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        Me.idt_ServiceYM.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3})
        Me.idt_ServiceYM.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.idt_ServiceYM.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_ServiceYM.HighlightText = GrapeCity.Win.Editors.HighlightText.AllField
        Me.idt_ServiceYM.Location = New System.Drawing.Point(116, 76)
        Me.idt_ServiceYM.Name = "idt_ServiceYM"
        Me.GcShortcut1.SetShortcuts(Me.idt_ServiceYM, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.F5}, New Object() {Me.idt_ServiceYM, Me.idt_ServiceYM}, New String() {"ShortcutClear", "SetNow"}))
        Me.idt_ServiceYM.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.idt_ServiceYM.Size = New System.Drawing.Size(88, 20)
        Me.idt_ServiceYM.TabIndex = 7
        ValueProcess4.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Validation
        Me.GcDateValidator1.GetValidateActions(Me.idt_ServiceYM).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess4})
        Me.GcDateValidator1.GetValidateItems(Me.idt_ServiceYM).AddRange(New Object() {InvalidRange4})
        Me.idt_ServiceYM.Value = Nothing
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'btn_Fixation
        '
        Me.btn_Fixation.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Fixation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Fixation.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Fixation.Location = New System.Drawing.Point(325, 72)
        Me.btn_Fixation.Name = "btn_Fixation"
        Me.btn_Fixation.Size = New System.Drawing.Size(80, 25)
        Me.btn_Fixation.TabIndex = 8
        Me.btn_Fixation.Text = "確定"
        Me.btn_Fixation.UseVisualStyleBackColor = False
        '
        'grp_Reexamination1
        '
        Me.grp_Reexamination1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Reexamination1.Controls.Add(Me.lbl_TitleInsuredNo)
        Me.grp_Reexamination1.Controls.Add(Me.ied_UserName)
        Me.grp_Reexamination1.Controls.Add(Me.lbl_TitleInsuranceNo)
        Me.grp_Reexamination1.Controls.Add(Me.lbl_TitleServiceYM)
        Me.grp_Reexamination1.Controls.Add(Me.idt_ServiceYM)
        Me.grp_Reexamination1.Controls.Add(Me.ied_InsuredNo)
        Me.grp_Reexamination1.Controls.Add(Me.ied_InsuranceNo)
        Me.grp_Reexamination1.Controls.Add(Me.lbl_TitleUserName)
        Me.grp_Reexamination1.Controls.Add(Me.btn_Fixation)
        Me.grp_Reexamination1.Location = New System.Drawing.Point(342, 76)
        Me.grp_Reexamination1.Name = "grp_Reexamination1"
        Me.grp_Reexamination1.Size = New System.Drawing.Size(458, 106)
        Me.grp_Reexamination1.TabIndex = 17
        Me.grp_Reexamination1.TabStop = False
        '
        'lbl_TitleInsuredNo
        '
        Me.lbl_TitleInsuredNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TitleInsuredNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TitleInsuredNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TitleInsuredNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TitleInsuredNo.Location = New System.Drawing.Point(10, 34)
        Me.lbl_TitleInsuredNo.Name = "lbl_TitleInsuredNo"
        Me.lbl_TitleInsuredNo.Size = New System.Drawing.Size(105, 20)
        Me.lbl_TitleInsuredNo.TabIndex = 2
        Me.lbl_TitleInsuredNo.Text = "被保険者番号"
        Me.lbl_TitleInsuredNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TitleInsuranceNo
        '
        Me.lbl_TitleInsuranceNo.AccessibleRole = System.Windows.Forms.AccessibleRole.Dial
        Me.lbl_TitleInsuranceNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TitleInsuranceNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TitleInsuranceNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TitleInsuranceNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TitleInsuranceNo.Location = New System.Drawing.Point(10, 14)
        Me.lbl_TitleInsuranceNo.Name = "lbl_TitleInsuranceNo"
        Me.lbl_TitleInsuranceNo.Size = New System.Drawing.Size(105, 20)
        Me.lbl_TitleInsuranceNo.TabIndex = 0
        Me.lbl_TitleInsuranceNo.Text = "保険者"
        Me.lbl_TitleInsuranceNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TitleServiceYM
        '
        Me.lbl_TitleServiceYM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TitleServiceYM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TitleServiceYM.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TitleServiceYM.Location = New System.Drawing.Point(10, 76)
        Me.lbl_TitleServiceYM.Name = "lbl_TitleServiceYM"
        Me.lbl_TitleServiceYM.Size = New System.Drawing.Size(105, 20)
        Me.lbl_TitleServiceYM.TabIndex = 6
        Me.lbl_TitleServiceYM.Text = "提供年月"
        Me.lbl_TitleServiceYM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Delete
        '
        Me.btn_Delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete.Location = New System.Drawing.Point(667, 357)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(80, 25)
        Me.btn_Delete.TabIndex = 14
        Me.btn_Delete.Text = "行削除"
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Name = "DropDownButton7"
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Name = "DropDownButton6"
        '
        'lbl_ExplanationFixationUnitage
        '
        Me.lbl_ExplanationFixationUnitage.Location = New System.Drawing.Point(214, 186)
        Me.lbl_ExplanationFixationUnitage.Name = "lbl_ExplanationFixationUnitage"
        Me.lbl_ExplanationFixationUnitage.Size = New System.Drawing.Size(166, 20)
        Me.lbl_ExplanationFixationUnitage.TabIndex = 8
        Me.lbl_ExplanationFixationUnitage.Text = "（請求単位数＋増減単位数）"
        Me.lbl_ExplanationFixationUnitage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TitleFixationUnitage
        '
        Me.lbl_TitleFixationUnitage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TitleFixationUnitage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TitleFixationUnitage.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TitleFixationUnitage.Location = New System.Drawing.Point(20, 186)
        Me.lbl_TitleFixationUnitage.Name = "lbl_TitleFixationUnitage"
        Me.lbl_TitleFixationUnitage.Size = New System.Drawing.Size(105, 20)
        Me.lbl_TitleFixationUnitage.TabIndex = 6
        Me.lbl_TitleFixationUnitage.Text = "確定単位数"
        Me.lbl_TitleFixationUnitage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TitleClaimUnitage
        '
        Me.lbl_TitleClaimUnitage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TitleClaimUnitage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TitleClaimUnitage.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TitleClaimUnitage.Location = New System.Drawing.Point(20, 166)
        Me.lbl_TitleClaimUnitage.Name = "lbl_TitleClaimUnitage"
        Me.lbl_TitleClaimUnitage.Size = New System.Drawing.Size(105, 20)
        Me.lbl_TitleClaimUnitage.TabIndex = 4
        Me.lbl_TitleClaimUnitage.Text = "請求単位数"
        Me.lbl_TitleClaimUnitage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_RequestReason
        '
        Me.icmb_RequestReason.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_RequestReason.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_RequestReason.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_RequestReason.DropDown.AllowResize = False
        Me.icmb_RequestReason.DropDownMaxHeight = 98
        Me.icmb_RequestReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_RequestReason.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Popup
        Me.icmb_RequestReason.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_RequestReason.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_RequestReason.ListHeaderPane.Height = 19
        Me.icmb_RequestReason.ListHeaderPane.Visible = False
        ItemTemplate3.AutoItemHeight = False
        ItemTemplate3.Height = 12
        Me.icmb_RequestReason.ListItemTemplates.Add(ItemTemplate3)
        Me.icmb_RequestReason.Location = New System.Drawing.Point(126, 254)
        Me.icmb_RequestReason.Name = "icmb_RequestReason"
        Me.icmb_RequestReason.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.icmb_RequestReason.Size = New System.Drawing.Size(340, 20)
        Me.icmb_RequestReason.TabIndex = 14
        '
        'DropDownButton9
        '
        Me.DropDownButton9.ButtonWidth = 19
        Me.DropDownButton9.Name = "DropDownButton9"
        '
        'grp_ReexaminationList
        '
        Me.grp_ReexaminationList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_ReexaminationList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_ReexaminationList.Controls.Add(Me.lbl_TitleRegistrationNumber)
        Me.grp_ReexaminationList.Controls.Add(Me.lbl_Kensu)
        Me.grp_ReexaminationList.Controls.Add(Me.spr_Reexamination)
        Me.grp_ReexaminationList.Location = New System.Drawing.Point(332, 384)
        Me.grp_ReexaminationList.Name = "grp_ReexaminationList"
        Me.grp_ReexaminationList.Size = New System.Drawing.Size(478, 234)
        Me.grp_ReexaminationList.TabIndex = 13
        Me.grp_ReexaminationList.TabStop = False
        '
        'lbl_TitleRegistrationNumber
        '
        Me.lbl_TitleRegistrationNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_TitleRegistrationNumber.Location = New System.Drawing.Point(418, 16)
        Me.lbl_TitleRegistrationNumber.Name = "lbl_TitleRegistrationNumber"
        Me.lbl_TitleRegistrationNumber.Size = New System.Drawing.Size(48, 16)
        Me.lbl_TitleRegistrationNumber.TabIndex = 1
        Me.lbl_TitleRegistrationNumber.Text = "0 件"
        Me.lbl_TitleRegistrationNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Kensu
        '
        Me.lbl_Kensu.Location = New System.Drawing.Point(360, 16)
        Me.lbl_Kensu.Name = "lbl_Kensu"
        Me.lbl_Kensu.Size = New System.Drawing.Size(67, 16)
        Me.lbl_Kensu.TabIndex = 2
        Me.lbl_Kensu.Text = "登録件数："
        Me.lbl_Kensu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spr_Reexamination
        '
        Me.spr_Reexamination.AccessibleDescription = "spr_Reexamination, Sheet1, Row 0, Column 0, "
        Me.spr_Reexamination.AllowUserZoom = False
        Me.spr_Reexamination.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spr_Reexamination.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_Reexamination.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Reexamination.FocusRenderer = DefaultFocusIndicatorRenderer2
        Me.spr_Reexamination.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.spr_Reexamination.Location = New System.Drawing.Point(8, 36)
        Me.spr_Reexamination.Name = "spr_Reexamination"
        NamedStyle9.BackColor = System.Drawing.SystemColors.Control
        NamedStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle9.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle9.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle9.Renderer = ColumnHeaderRenderer1
        NamedStyle9.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle10.BackColor = System.Drawing.SystemColors.Control
        NamedStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle10.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle10.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle10.Renderer = RowHeaderRenderer1
        NamedStyle10.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle11.BackColor = System.Drawing.SystemColors.Control
        NamedStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle11.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle11.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle11.Renderer = CornerRenderer2
        NamedStyle11.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle12.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle12.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle12.Renderer = EnhancedColumnHeaderRenderer2
        NamedStyle12.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle13.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle13.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle13.Renderer = EnhancedColumnHeaderRenderer1
        NamedStyle13.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle14.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle14.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle14.Renderer = EnhancedRowHeaderRenderer1
        NamedStyle14.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle15.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle15.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle15.Renderer = EnhancedCornerRenderer2
        NamedStyle15.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle16.BackColor = System.Drawing.SystemColors.Window
        NamedStyle16.CellType = GeneralCellType2
        NamedStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle16.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle16.Renderer = GeneralCellType2
        Me.spr_Reexamination.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle9, NamedStyle10, NamedStyle11, NamedStyle12, NamedStyle13, NamedStyle14, NamedStyle15, NamedStyle16})
        Me.spr_Reexamination.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_Reexamination.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Reexamination.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Reexamination_Sheet1})
        Me.spr_Reexamination.Size = New System.Drawing.Size(462, 186)
        CustomSkin2.ColumnFooterDefaultStyle = NamedStyle13
        CustomSkin2.ColumnHeaderDefaultStyle = NamedStyle12
        CustomSkin2.CornerDefaultStyle = NamedStyle15
        CustomSkin2.DefaultStyle = NamedStyle16
        CustomSkin2.FocusRenderer = DefaultFocusIndicatorRenderer2
        EnhancedInterfaceRenderer2.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer2.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer2.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        CustomSkin2.InterfaceRenderer = EnhancedInterfaceRenderer2
        CustomSkin2.Name = "CustomSkin1"
        CustomSkin2.RowHeaderDefaultStyle = NamedStyle14
        CustomSkin2.ScrollBarRenderer = EnhancedScrollBarRenderer2
        CustomSkin2.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_Reexamination.Skin = CustomSkin2
        Me.spr_Reexamination.TabIndex = 0
        Me.spr_Reexamination.SetActiveViewport(0, -1, -1)
        '
        'spr_Reexamination_Sheet1
        '
        Me.spr_Reexamination_Sheet1.Reset()
        Me.spr_Reexamination_Sheet1.SheetName = "Sheet1"
        Me.spr_Reexamination_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.spr_Reexamination_Sheet1.ColumnCount = 8
        Me.spr_Reexamination_Sheet1.RowCount = 0
        Me.spr_Reexamination_Sheet1.ActiveColumnIndex = -1
        Me.spr_Reexamination_Sheet1.ActiveRowIndex = -1
        Me.spr_Reexamination_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_Reexamination_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "保険者番号"
        Me.spr_Reexamination_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "被保険者No."
        Me.spr_Reexamination_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "提供年月"
        Me.spr_Reexamination_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "ｺｰﾄﾞ"
        Me.spr_Reexamination_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "単位数"
        Me.spr_Reexamination_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "申立事由"
        Me.spr_Reexamination_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "請求年月順次番号<Hidden>"
        Me.spr_Reexamination_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "再審査申立書明細オブジェクト<Hidden>"
        Me.spr_Reexamination_Sheet1.ColumnHeader.Rows.Get(0).Height = 19
        Me.spr_Reexamination_Sheet1.Columns.Get(0).CellType = TextCellType2
        Me.spr_Reexamination_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Reexamination_Sheet1.Columns.Get(0).Label = "保険者番号"
        Me.spr_Reexamination_Sheet1.Columns.Get(0).Locked = False
        Me.spr_Reexamination_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_Reexamination_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Reexamination_Sheet1.Columns.Get(0).Width = 73
        Me.spr_Reexamination_Sheet1.Columns.Get(1).CellType = TextCellType3
        Me.spr_Reexamination_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Reexamination_Sheet1.Columns.Get(1).Label = "被保険者No."
        Me.spr_Reexamination_Sheet1.Columns.Get(1).Locked = False
        Me.spr_Reexamination_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_Reexamination_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Reexamination_Sheet1.Columns.Get(1).Width = 86
        Me.spr_Reexamination_Sheet1.Columns.Get(2).CellType = TextCellType4
        Me.spr_Reexamination_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Reexamination_Sheet1.Columns.Get(2).Label = "提供年月"
        Me.spr_Reexamination_Sheet1.Columns.Get(2).Locked = False
        Me.spr_Reexamination_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_Reexamination_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Reexamination_Sheet1.Columns.Get(2).Width = 85
        Me.spr_Reexamination_Sheet1.Columns.Get(3).CellType = TextCellType5
        Me.spr_Reexamination_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Reexamination_Sheet1.Columns.Get(3).Label = "ｺｰﾄﾞ"
        Me.spr_Reexamination_Sheet1.Columns.Get(3).Locked = False
        Me.spr_Reexamination_Sheet1.Columns.Get(3).Resizable = False
        Me.spr_Reexamination_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Reexamination_Sheet1.Columns.Get(3).Width = 65
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 99999999.0R
        NumberCellType1.MinimumValue = -9999999.0R
        NumberCellType1.ShowSeparator = True
        Me.spr_Reexamination_Sheet1.Columns.Get(4).CellType = NumberCellType1
        Me.spr_Reexamination_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Reexamination_Sheet1.Columns.Get(4).Label = "単位数"
        Me.spr_Reexamination_Sheet1.Columns.Get(4).Locked = False
        Me.spr_Reexamination_Sheet1.Columns.Get(4).Resizable = False
        Me.spr_Reexamination_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Reexamination_Sheet1.Columns.Get(4).Width = 72
        Me.spr_Reexamination_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.spr_Reexamination_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Reexamination_Sheet1.Columns.Get(5).Label = "申立事由"
        Me.spr_Reexamination_Sheet1.Columns.Get(5).Locked = False
        Me.spr_Reexamination_Sheet1.Columns.Get(5).Resizable = False
        Me.spr_Reexamination_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Reexamination_Sheet1.Columns.Get(5).Width = 59
        Me.spr_Reexamination_Sheet1.Columns.Get(6).Label = "請求年月順次番号<Hidden>"
        Me.spr_Reexamination_Sheet1.Columns.Get(6).Visible = False
        Me.spr_Reexamination_Sheet1.Columns.Get(6).Width = 112
        Me.spr_Reexamination_Sheet1.Columns.Get(7).Label = "再審査申立書明細オブジェクト<Hidden>"
        Me.spr_Reexamination_Sheet1.Columns.Get(7).Visible = False
        Me.spr_Reexamination_Sheet1.Columns.Get(7).Width = 188
        Me.spr_Reexamination_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_Reexamination_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_Reexamination_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_Reexamination_Sheet1.RowHeader.Visible = False
        Me.spr_Reexamination_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_Reexamination_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_Reexamination_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_Reexamination_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_Reexamination_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.Default
        '
        'grp_Reexamination2
        '
        Me.grp_Reexamination2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Reexamination2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Reexamination2.Controls.Add(Me.inm_FixationUnitage)
        Me.grp_Reexamination2.Controls.Add(Me.inm_ClaimUnitage)
        Me.grp_Reexamination2.Controls.Add(Me.lbl_ExplanationFixationUnitage)
        Me.grp_Reexamination2.Controls.Add(Me.lbl_TitleFixationUnitage)
        Me.grp_Reexamination2.Controls.Add(Me.lbl_TitleClaimUnitage)
        Me.grp_Reexamination2.Controls.Add(Me.icmb_RequestReason)
        Me.grp_Reexamination2.Controls.Add(Me.inm_RequestUnitage)
        Me.grp_Reexamination2.Controls.Add(Me.lbl_TitleRequestUnitage)
        Me.grp_Reexamination2.Controls.Add(Me.lbl_TitleRequestReason)
        Me.grp_Reexamination2.Controls.Add(Me.lbl_TitleRequestTargetItem)
        Me.grp_Reexamination2.Controls.Add(Me.icmb_RequestTargetItem)
        Me.grp_Reexamination2.Controls.Add(Me.lbl_TitleServiceKind)
        Me.grp_Reexamination2.Controls.Add(Me.icmb_ServiceKind)
        Me.grp_Reexamination2.Controls.Add(Me.lbl_TitleServiceItem)
        Me.grp_Reexamination2.Controls.Add(Me.icmb_ServiceItem)
        Me.grp_Reexamination2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Reexamination2.ForeColor = System.Drawing.Color.Black
        Me.grp_Reexamination2.Location = New System.Drawing.Point(332, 67)
        Me.grp_Reexamination2.Name = "grp_Reexamination2"
        Me.grp_Reexamination2.Size = New System.Drawing.Size(478, 284)
        Me.grp_Reexamination2.TabIndex = 11
        Me.grp_Reexamination2.TabStop = False
        '
        'lbl_TitleServiceKind
        '
        Me.lbl_TitleServiceKind.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TitleServiceKind.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TitleServiceKind.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TitleServiceKind.Location = New System.Drawing.Point(20, 124)
        Me.lbl_TitleServiceKind.Name = "lbl_TitleServiceKind"
        Me.lbl_TitleServiceKind.Size = New System.Drawing.Size(105, 20)
        Me.lbl_TitleServiceKind.TabIndex = 0
        Me.lbl_TitleServiceKind.Text = "サービス種類"
        Me.lbl_TitleServiceKind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_ServiceKind
        '
        Me.icmb_ServiceKind.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceKind.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_ServiceKind.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceKind.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_ServiceKind.DropDown.AllowResize = False
        Me.icmb_ServiceKind.DropDownMaxHeight = 98
        Me.icmb_ServiceKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ServiceKind.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Popup
        Me.icmb_ServiceKind.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceKind.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_ServiceKind.ListHeaderPane.Height = 19
        Me.icmb_ServiceKind.ListHeaderPane.Visible = False
        ItemTemplate4.AutoItemHeight = False
        ItemTemplate4.Height = 12
        Me.icmb_ServiceKind.ListItemTemplates.Add(ItemTemplate4)
        Me.icmb_ServiceKind.Location = New System.Drawing.Point(126, 124)
        Me.icmb_ServiceKind.Name = "icmb_ServiceKind"
        Me.icmb_ServiceKind.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.icmb_ServiceKind.Size = New System.Drawing.Size(340, 20)
        Me.icmb_ServiceKind.TabIndex = 1
        '
        'lbl_TitleServiceItem
        '
        Me.lbl_TitleServiceItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TitleServiceItem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TitleServiceItem.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TitleServiceItem.Location = New System.Drawing.Point(20, 144)
        Me.lbl_TitleServiceItem.Name = "lbl_TitleServiceItem"
        Me.lbl_TitleServiceItem.Size = New System.Drawing.Size(105, 20)
        Me.lbl_TitleServiceItem.TabIndex = 2
        Me.lbl_TitleServiceItem.Text = "サービス項目"
        Me.lbl_TitleServiceItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_ServiceItem
        '
        Me.icmb_ServiceItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceItem.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_ServiceItem.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceItem.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_ServiceItem.DropDown.AllowResize = False
        Me.icmb_ServiceItem.DropDownMaxHeight = 98
        Me.icmb_ServiceItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ServiceItem.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Popup
        Me.icmb_ServiceItem.ListColumns.AddRange(New GrapeCity.Win.Editors.ListColumn() {Me.lcolServiceName, Me.lcolServiceItemCode})
        Me.icmb_ServiceItem.ListDefaultColumn.AutoWidth = True
        DefaultSubItem1.Padding = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.icmb_ServiceItem.ListDefaultColumn.DefaultSubItem = DefaultSubItem1
        Me.icmb_ServiceItem.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceItem.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_ServiceItem.ListGridLines.VerticalLines = New GrapeCity.Win.Editors.Line(GrapeCity.Win.Editors.LineStyle.Solid, System.Drawing.SystemColors.ControlDark)
        Me.icmb_ServiceItem.ListHeaderPane.Height = 19
        Me.icmb_ServiceItem.ListHeaderPane.Visible = False
        ItemTemplate5.AutoItemHeight = False
        ItemTemplate5.Height = 12
        Me.icmb_ServiceItem.ListItemTemplates.Add(ItemTemplate5)
        Me.icmb_ServiceItem.Location = New System.Drawing.Point(126, 144)
        Me.icmb_ServiceItem.Name = "icmb_ServiceItem"
        Me.icmb_ServiceItem.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.icmb_ServiceItem.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.icmb_ServiceItem.Size = New System.Drawing.Size(340, 20)
        Me.icmb_ServiceItem.TabIndex = 3
        '
        'btn_Down
        '
        Me.btn_Down.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Down.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btn_Down.Image = CType(resources.GetObject("btn_Down.Image"), System.Drawing.Image)
        Me.btn_Down.Location = New System.Drawing.Point(554, 353)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(33, 33)
        Me.btn_Down.TabIndex = 12
        Me.btn_Down.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Down.UseVisualStyleBackColor = False
        '
        'DropDownButton12
        '
        Me.DropDownButton12.Name = "DropDownButton12"
        '
        'lcolServiceName
        '
        Me.lcolServiceName.AutoWidth = True
        Me.lcolServiceName.Header.Text = "Column1"
        '
        'lcolServiceItemCode
        '
        Me.lcolServiceItemCode.AutoWidth = False
        Me.lcolServiceItemCode.Header.Text = "Column2"
        Me.lcolServiceItemCode.Visible = False
        '
        'SaishinsaControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.btn_Right)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Controls.Add(Me.tab_Information)
        Me.Controls.Add(Me.grp_Reexamination1)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.grp_ReexaminationList)
        Me.Controls.Add(Me.grp_Reexamination2)
        Me.Controls.Add(Me.btn_Down)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(105, 0)
        Me.Name = "SaishinsaControl"
        Me.Size = New System.Drawing.Size(814, 628)
        CType(Me.ied_InsuredNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_InsuranceNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_UserName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_RequestTargetItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tab_Information, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Information.ResumeLayout(False)
        Me.tab_p_Guide.ResumeLayout(False)
        Me.tab_p2_UnitageNotification.ResumeLayout(False)
        CType(Me.icmb_ExaminationYM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_UnitageNotification, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_UnitageNotification_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_FixationUnitage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_ClaimUnitage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_RequestUnitage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_ServiceYM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Reexamination1.ResumeLayout(False)
        CType(Me.icmb_RequestReason, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_ReexaminationList.ResumeLayout(False)
        CType(Me.spr_Reexamination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Reexamination_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Reexamination2.ResumeLayout(False)
        CType(Me.icmb_ServiceKind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_ServiceItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
