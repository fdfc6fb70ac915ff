Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Class SyukeiGaibuRiyouGataControl
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim NumberIntegerPartDisplayField10 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_16 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_23 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField11 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_15 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_24 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField12 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_17 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_25 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SyukeiGaibuRiyouGataControl))
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer()
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer()
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim CustomSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin()
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType_44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType_45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberIntegerPartDisplayField8 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField7 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_13 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_19 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_5 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_5 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_4 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField5 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_2 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField6 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_14 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_20 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_11 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_17 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_10 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_18 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField9 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_9 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_21 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField13 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess_12 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange_22 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim AutoItemHeightComboBoxColumn1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Me.inm_PublicExpenseUserWeightedAmount2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_BenefitRate2 = New System.Windows.Forms.Label()
        Me.inm_PublicExpenseUserWeightedAmount1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_BenefitRate1 = New System.Windows.Forms.Label()
        Me.lbl_UnitPrice = New System.Windows.Forms.Label()
        Me.lbl_BenefitRate3 = New System.Windows.Forms.Label()
        Me.inm_PublicExpenseUserWeightedAmount3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton()
        Me.tab_List = New GrapeCity.Win.Containers.GcTabControl()
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage()
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser()
        Me.tab_p_Service = New GrapeCity.Win.Containers.GcTabPage()
        Me.spr_List = New FarPoint.Win.Spread.FpSpread()
        Me.spr_List_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grp_Kouhi = New System.Windows.Forms.GroupBox()
        Me.lbl_OwnBurdenAmount1 = New System.Windows.Forms.Label()
        Me.lbl_OwnBurdenAmount2 = New System.Windows.Forms.Label()
        Me.lbl_OwnBurdenAmount3 = New System.Windows.Forms.Label()
        Me.lbl_LawNo1 = New System.Windows.Forms.Label()
        Me.lbl_LawNo2 = New System.Windows.Forms.Label()
        Me.lbl_LawNo3 = New System.Windows.Forms.Label()
        Me.lbl_Kyuhuritsu = New System.Windows.Forms.Label()
        Me.lbl_Honninfutan = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu = New System.Windows.Forms.Label()
        Me.ctrl_ScreenSwitchControl = New ScreenSwitchControl()
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ctrl_Title = New TitleControl()
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator()
        Me.inm_GaibuKyufuLimit = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_InsuranceUserWeightedAmount = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseAmountClaimed3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseAmountClaimed2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseAmountClaimed1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_InsuranceAmountClaimed = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_Kouhi3_KasanTani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton18 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi2_KasanTani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton17 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi1_KasanTani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton16 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Hoken_KasanTani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton15 = New GrapeCity.Win.Editors.DropDownButton()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.lbl_GaibuLimitKanriTaisyo = New System.Windows.Forms.Label()
        Me.lbl_IHeader3 = New System.Windows.Forms.Label()
        Me.lbl_IHeader4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl_GRituHkn = New System.Windows.Forms.Label()
        Me.lbl_GRituKh1 = New System.Windows.Forms.Label()
        Me.lbl_GRituKh2 = New System.Windows.Forms.Label()
        Me.lbl_GRituKh3 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lbl_totalUnitage = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lbl_publicExpenseUnitPrice1 = New System.Windows.Forms.Label()
        Me.lbl_TotalLawNo3 = New System.Windows.Forms.Label()
        Me.lbl_TotalLawNo2 = New System.Windows.Forms.Label()
        Me.lbl_TotalLawNo1 = New System.Windows.Forms.Label()
        Me.lbl_publicExpenseUnitPrice2 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lbl_publicExpenseUnitPrice3 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.grp_Info = New System.Windows.Forms.GroupBox()
        Me.lbl_GaibuLimitKanriTaisyoGai = New System.Windows.Forms.Label()
        Me.lbl_IHeader5 = New System.Windows.Forms.Label()
        Me.lbl_Comment2 = New System.Windows.Forms.Label()
        Me.lbl_Comment1 = New System.Windows.Forms.Label()
        Me.btn_FReviseButton = New System.Windows.Forms.Button()
        Me.btn_KReviseButton = New System.Windows.Forms.Button()
        Me.grp_Shukei = New System.Windows.Forms.GroupBox()
        Me.btn_AutoButton = New System.Windows.Forms.Button()
        Me.icmb_Code = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_ServiceKindCode = New System.Windows.Forms.Label()
        Me.grp_KouhiKasan = New System.Windows.Forms.GroupBox()
        Me.btn_SyGuReviseButton = New System.Windows.Forms.Button()
        Me.lbl_Hoken_Kasan = New System.Windows.Forms.Label()
        Me.lbl_Kasan_Level = New System.Windows.Forms.Label()
        Me.lbl_Kouhi3_Kasan = New System.Windows.Forms.Label()
        Me.lbl_Kouhi2_Kasan = New System.Windows.Forms.Label()
        Me.lbl_Kouhi1_Kasan = New System.Windows.Forms.Label()
        CType(Me.inm_PublicExpenseUserWeightedAmount2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_List.SuspendLayout()
        Me.tab_p_Guide.SuspendLayout()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_Service.SuspendLayout()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Kouhi.SuspendLayout()
        CType(Me.inm_GaibuKyufuLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_InsuranceUserWeightedAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseAmountClaimed3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseAmountClaimed2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseAmountClaimed1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_InsuranceAmountClaimed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi3_KasanTani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi2_KasanTani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi1_KasanTani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Hoken_KasanTani, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.grp_Info.SuspendLayout()
        Me.grp_Shukei.SuspendLayout()
        CType(Me.icmb_Code, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_KouhiKasan.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeaderRenderer1
        '
        ColumnHeaderRenderer1.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'RowHeaderRenderer1
        '
        RowHeaderRenderer1.Name = "RowHeaderRenderer1"
        RowHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer1
        '
        EnhancedColumnHeaderRenderer1.Name = "EnhancedColumnHeaderRenderer1"
        EnhancedColumnHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer2
        '
        EnhancedColumnHeaderRenderer2.Name = "EnhancedColumnHeaderRenderer2"
        EnhancedColumnHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer1
        '
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer1"
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'inm_PublicExpenseUserWeightedAmount2
        '
        Me.inm_PublicExpenseUserWeightedAmount2.BackColor = System.Drawing.Color.White
        Me.inm_PublicExpenseUserWeightedAmount2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PublicExpenseUserWeightedAmount2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseUserWeightedAmount2.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField10.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseUserWeightedAmount2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField10})
        Me.inm_PublicExpenseUserWeightedAmount2.DropDown.AllowDrop = False
        Me.inm_PublicExpenseUserWeightedAmount2.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.IntegerPart.MinDigits = 1
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PublicExpenseUserWeightedAmount2.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_PublicExpenseUserWeightedAmount2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseUserWeightedAmount2.HighlightText = True
        Me.inm_PublicExpenseUserWeightedAmount2.Location = New System.Drawing.Point(257, 112)
        Me.inm_PublicExpenseUserWeightedAmount2.Name = "inm_PublicExpenseUserWeightedAmount2"
        Me.inm_PublicExpenseUserWeightedAmount2.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PublicExpenseUserWeightedAmount2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PublicExpenseUserWeightedAmount2}, New String() {"SetZero"}))
        Me.inm_PublicExpenseUserWeightedAmount2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.inm_PublicExpenseUserWeightedAmount2.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseUserWeightedAmount2.Spin.Increment = 0
        Me.inm_PublicExpenseUserWeightedAmount2.Spin.SpinOnKeys = False
        Me.inm_PublicExpenseUserWeightedAmount2.TabIndex = 25
        ValueProcess_16.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PublicExpenseUserWeightedAmount2).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_16})
        InvalidRange_23.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange_23.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PublicExpenseUserWeightedAmount2).AddRange(New Object() {InvalidRange_23})
        Me.inm_PublicExpenseUserWeightedAmount2.Value = Nothing
        Me.inm_PublicExpenseUserWeightedAmount2.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton8
        '
        Me.DropDownButton8.Name = "DropDownButton8"
        Me.DropDownButton8.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'lbl_BenefitRate2
        '
        Me.lbl_BenefitRate2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_BenefitRate2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitRate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_BenefitRate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_BenefitRate2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_BenefitRate2.Location = New System.Drawing.Point(136, 42)
        Me.lbl_BenefitRate2.Name = "lbl_BenefitRate2"
        Me.lbl_BenefitRate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BenefitRate2.Size = New System.Drawing.Size(51, 20)
        Me.lbl_BenefitRate2.TabIndex = 6
        Me.lbl_BenefitRate2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'inm_PublicExpenseUserWeightedAmount1
        '
        Me.inm_PublicExpenseUserWeightedAmount1.BackColor = System.Drawing.Color.White
        Me.inm_PublicExpenseUserWeightedAmount1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PublicExpenseUserWeightedAmount1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseUserWeightedAmount1.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField11.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseUserWeightedAmount1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField11})
        Me.inm_PublicExpenseUserWeightedAmount1.DropDown.AllowDrop = False
        Me.inm_PublicExpenseUserWeightedAmount1.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.IntegerPart.MinDigits = 1
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PublicExpenseUserWeightedAmount1.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_PublicExpenseUserWeightedAmount1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseUserWeightedAmount1.HighlightText = True
        Me.inm_PublicExpenseUserWeightedAmount1.Location = New System.Drawing.Point(188, 112)
        Me.inm_PublicExpenseUserWeightedAmount1.Name = "inm_PublicExpenseUserWeightedAmount1"
        Me.inm_PublicExpenseUserWeightedAmount1.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PublicExpenseUserWeightedAmount1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PublicExpenseUserWeightedAmount1}, New String() {"SetZero"}))
        Me.inm_PublicExpenseUserWeightedAmount1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.inm_PublicExpenseUserWeightedAmount1.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseUserWeightedAmount1.Spin.Increment = 0
        Me.inm_PublicExpenseUserWeightedAmount1.Spin.SpinOnKeys = False
        Me.inm_PublicExpenseUserWeightedAmount1.TabIndex = 23
        ValueProcess_15.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PublicExpenseUserWeightedAmount1).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_15})
        InvalidRange_24.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange_24.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PublicExpenseUserWeightedAmount1).AddRange(New Object() {InvalidRange_24})
        Me.inm_PublicExpenseUserWeightedAmount1.Value = Nothing
        Me.inm_PublicExpenseUserWeightedAmount1.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'lbl_BenefitRate1
        '
        Me.lbl_BenefitRate1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_BenefitRate1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitRate1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_BenefitRate1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_BenefitRate1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_BenefitRate1.Location = New System.Drawing.Point(84, 42)
        Me.lbl_BenefitRate1.Name = "lbl_BenefitRate1"
        Me.lbl_BenefitRate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BenefitRate1.Size = New System.Drawing.Size(51, 20)
        Me.lbl_BenefitRate1.TabIndex = 5
        Me.lbl_BenefitRate1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_UnitPrice
        '
        Me.lbl_UnitPrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UnitPrice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UnitPrice.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_UnitPrice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_UnitPrice.Location = New System.Drawing.Point(119, 52)
        Me.lbl_UnitPrice.Name = "lbl_UnitPrice"
        Me.lbl_UnitPrice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_UnitPrice.Size = New System.Drawing.Size(69, 20)
        Me.lbl_UnitPrice.TabIndex = 10
        Me.lbl_UnitPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_BenefitRate3
        '
        Me.lbl_BenefitRate3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_BenefitRate3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitRate3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_BenefitRate3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_BenefitRate3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_BenefitRate3.Location = New System.Drawing.Point(188, 42)
        Me.lbl_BenefitRate3.Name = "lbl_BenefitRate3"
        Me.lbl_BenefitRate3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BenefitRate3.Size = New System.Drawing.Size(51, 20)
        Me.lbl_BenefitRate3.TabIndex = 7
        Me.lbl_BenefitRate3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'inm_PublicExpenseUserWeightedAmount3
        '
        Me.inm_PublicExpenseUserWeightedAmount3.BackColor = System.Drawing.Color.White
        Me.inm_PublicExpenseUserWeightedAmount3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PublicExpenseUserWeightedAmount3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseUserWeightedAmount3.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField12.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseUserWeightedAmount3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField12})
        Me.inm_PublicExpenseUserWeightedAmount3.DropDown.AllowDrop = False
        Me.inm_PublicExpenseUserWeightedAmount3.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.IntegerPart.MinDigits = 1
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PublicExpenseUserWeightedAmount3.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_PublicExpenseUserWeightedAmount3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseUserWeightedAmount3.HighlightText = True
        Me.inm_PublicExpenseUserWeightedAmount3.Location = New System.Drawing.Point(326, 112)
        Me.inm_PublicExpenseUserWeightedAmount3.Name = "inm_PublicExpenseUserWeightedAmount3"
        Me.inm_PublicExpenseUserWeightedAmount3.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PublicExpenseUserWeightedAmount3, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PublicExpenseUserWeightedAmount3}, New String() {"SetZero"}))
        Me.inm_PublicExpenseUserWeightedAmount3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.inm_PublicExpenseUserWeightedAmount3.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseUserWeightedAmount3.Spin.Increment = 0
        Me.inm_PublicExpenseUserWeightedAmount3.Spin.SpinOnKeys = False
        Me.inm_PublicExpenseUserWeightedAmount3.TabIndex = 27
        ValueProcess_17.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PublicExpenseUserWeightedAmount3).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_17})
        InvalidRange_25.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange_25.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PublicExpenseUserWeightedAmount3).AddRange(New Object() {InvalidRange_25})
        Me.inm_PublicExpenseUserWeightedAmount3.Value = Nothing
        Me.inm_PublicExpenseUserWeightedAmount3.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton10
        '
        Me.DropDownButton10.Name = "DropDownButton10"
        Me.DropDownButton10.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'tab_List
        '
        Me.tab_List.Location = New System.Drawing.Point(0, 1)
        Me.tab_List.Name = "tab_List"
        Me.tab_List.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, CType(2, GrapeCity.Win.Containers.VisualStyle), CType(81922, GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_List.Size = New System.Drawing.Size(270, 626)
        Me.tab_List.SizeMode = CType(1, GrapeCity.Win.Containers.TabSizeMode)
        Me.tab_List.TabIndex = 9
        Me.tab_List.TabPages.Add(Me.tab_p_Guide)
        Me.tab_List.TabPages.Add(Me.tab_p_Service)
        Me.tab_List.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, CType(0, GrapeCity.Win.Common.TextEffect), CType(0, GrapeCity.Win.Common.TextHAlign), CType(0, GrapeCity.Win.Common.TextVAlign), CType(0, GrapeCity.Win.Common.ImageAlign), CType(0, GrapeCity.Win.Common.TextWrapMode), CType(0, GrapeCity.Win.Common.EllipsisMode), Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 18))
        Me.tab_List.TransparentBackground = True
        '
        'tab_p_Guide
        '
        Me.tab_p_Guide.Controls.Add(Me.WebBrowser)
        Me.tab_p_Guide.Location = New System.Drawing.Point(4, 22)
        Me.tab_p_Guide.Name = "tab_p_Guide"
        Me.tab_p_Guide.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_p_Guide.Size = New System.Drawing.Size(262, 600)
        Me.tab_p_Guide.TabIndex = 0
        Me.tab_p_Guide.Text = "入力のヒント"
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Enabled = True
        Me.WebBrowser.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser.Size = New System.Drawing.Size(256, 594)
        Me.WebBrowser.TabIndex = 0
        Me.WebBrowser.TabStop = False
        '
        'tab_p_Service
        '
        Me.tab_p_Service.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_p_Service.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tab_p_Service.Controls.Add(Me.spr_List)
        Me.tab_p_Service.Controls.Add(Me.grp_Kouhi)
        Me.tab_p_Service.Location = New System.Drawing.Point(4, 22)
        Me.tab_p_Service.Name = "tab_p_Service"
        Me.tab_p_Service.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_p_Service.Size = New System.Drawing.Size(262, 600)
        Me.tab_p_Service.TabIndex = 1
        Me.tab_p_Service.Text = "サービス種類"
        '
        'spr_List
        '
        Me.spr_List.AccessibleDescription = ""
        Me.spr_List.AllowUserZoom = False
        Me.spr_List.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_List.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_List.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_List.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_List.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spr_List.Location = New System.Drawing.Point(3, 10)
        Me.spr_List.Name = "spr_List"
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
        Me.spr_List.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.spr_List.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_List_Sheet1})
        Me.spr_List.Size = New System.Drawing.Size(248, 334)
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
        CustomSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer()
        Me.spr_List.Skin = CustomSkin1
        Me.spr_List.TabIndex = 0
        Me.spr_List.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spr_List.SetActiveViewport(0, -1, -1)
        '
        'spr_List_Sheet1
        '
        Me.spr_List_Sheet1.Reset()
        Me.spr_List_Sheet1.SheetName = "Sheet1"
        Me.spr_List_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_List_Sheet1.ColumnCount = 3
        Me.spr_List_Sheet1.RowCount = 0
        Me.spr_List_Sheet1.RowHeader.ColumnCount = 0
        Me.spr_List_Sheet1.ActiveColumnIndex = -1
        Me.spr_List_Sheet1.ActiveRowIndex = -1
        Me.spr_List_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ｺｰﾄﾞ"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "サービス種類"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "集計済"
        Me.spr_List_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.spr_List_Sheet1.Columns.Get(0).CellType = TextCellType_44
        Me.spr_List_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(0).Label = "ｺｰﾄﾞ"
        Me.spr_List_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_List_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(0).Width = 40.0!
        TextCellType_45.MaxLength = 32
        Me.spr_List_Sheet1.Columns.Get(1).CellType = TextCellType_45
        Me.spr_List_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_List_Sheet1.Columns.Get(1).Label = "サービス種類"
        Me.spr_List_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_List_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(1).Width = 143.0!
        Me.spr_List_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(2).Label = "集計済"
        Me.spr_List_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_List_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_List_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_List_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_List_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_List_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_List_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grp_Kouhi
        '
        Me.grp_Kouhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Kouhi.Controls.Add(Me.lbl_OwnBurdenAmount1)
        Me.grp_Kouhi.Controls.Add(Me.lbl_OwnBurdenAmount2)
        Me.grp_Kouhi.Controls.Add(Me.lbl_OwnBurdenAmount3)
        Me.grp_Kouhi.Controls.Add(Me.lbl_BenefitRate1)
        Me.grp_Kouhi.Controls.Add(Me.lbl_BenefitRate2)
        Me.grp_Kouhi.Controls.Add(Me.lbl_BenefitRate3)
        Me.grp_Kouhi.Controls.Add(Me.lbl_LawNo1)
        Me.grp_Kouhi.Controls.Add(Me.lbl_LawNo2)
        Me.grp_Kouhi.Controls.Add(Me.lbl_LawNo3)
        Me.grp_Kouhi.Controls.Add(Me.lbl_Kyuhuritsu)
        Me.grp_Kouhi.Controls.Add(Me.lbl_Honninfutan)
        Me.grp_Kouhi.Controls.Add(Me.lbl_Houbetsu)
        Me.grp_Kouhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Kouhi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Kouhi.Location = New System.Drawing.Point(5, 354)
        Me.grp_Kouhi.Name = "grp_Kouhi"
        Me.grp_Kouhi.Size = New System.Drawing.Size(246, 94)
        Me.grp_Kouhi.TabIndex = 1
        Me.grp_Kouhi.TabStop = False
        Me.grp_Kouhi.Text = "公費情報"
        '
        'lbl_OwnBurdenAmount1
        '
        Me.lbl_OwnBurdenAmount1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_OwnBurdenAmount1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_OwnBurdenAmount1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_OwnBurdenAmount1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_OwnBurdenAmount1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_OwnBurdenAmount1.Location = New System.Drawing.Point(84, 64)
        Me.lbl_OwnBurdenAmount1.Name = "lbl_OwnBurdenAmount1"
        Me.lbl_OwnBurdenAmount1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_OwnBurdenAmount1.Size = New System.Drawing.Size(51, 20)
        Me.lbl_OwnBurdenAmount1.TabIndex = 9
        Me.lbl_OwnBurdenAmount1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_OwnBurdenAmount2
        '
        Me.lbl_OwnBurdenAmount2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_OwnBurdenAmount2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_OwnBurdenAmount2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_OwnBurdenAmount2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_OwnBurdenAmount2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_OwnBurdenAmount2.Location = New System.Drawing.Point(136, 64)
        Me.lbl_OwnBurdenAmount2.Name = "lbl_OwnBurdenAmount2"
        Me.lbl_OwnBurdenAmount2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_OwnBurdenAmount2.Size = New System.Drawing.Size(51, 20)
        Me.lbl_OwnBurdenAmount2.TabIndex = 10
        Me.lbl_OwnBurdenAmount2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_OwnBurdenAmount3
        '
        Me.lbl_OwnBurdenAmount3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_OwnBurdenAmount3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_OwnBurdenAmount3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_OwnBurdenAmount3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_OwnBurdenAmount3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_OwnBurdenAmount3.Location = New System.Drawing.Point(188, 64)
        Me.lbl_OwnBurdenAmount3.Name = "lbl_OwnBurdenAmount3"
        Me.lbl_OwnBurdenAmount3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_OwnBurdenAmount3.Size = New System.Drawing.Size(51, 20)
        Me.lbl_OwnBurdenAmount3.TabIndex = 11
        Me.lbl_OwnBurdenAmount3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_LawNo1
        '
        Me.lbl_LawNo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_LawNo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_LawNo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_LawNo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_LawNo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LawNo1.Location = New System.Drawing.Point(84, 20)
        Me.lbl_LawNo1.Name = "lbl_LawNo1"
        Me.lbl_LawNo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_LawNo1.Size = New System.Drawing.Size(51, 20)
        Me.lbl_LawNo1.TabIndex = 1
        Me.lbl_LawNo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LawNo2
        '
        Me.lbl_LawNo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_LawNo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_LawNo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_LawNo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_LawNo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LawNo2.Location = New System.Drawing.Point(136, 20)
        Me.lbl_LawNo2.Name = "lbl_LawNo2"
        Me.lbl_LawNo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_LawNo2.Size = New System.Drawing.Size(51, 20)
        Me.lbl_LawNo2.TabIndex = 2
        Me.lbl_LawNo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LawNo3
        '
        Me.lbl_LawNo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_LawNo3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_LawNo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_LawNo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_LawNo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LawNo3.Location = New System.Drawing.Point(188, 20)
        Me.lbl_LawNo3.Name = "lbl_LawNo3"
        Me.lbl_LawNo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_LawNo3.Size = New System.Drawing.Size(51, 20)
        Me.lbl_LawNo3.TabIndex = 3
        Me.lbl_LawNo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kyuhuritsu
        '
        Me.lbl_Kyuhuritsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kyuhuritsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kyuhuritsu.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kyuhuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kyuhuritsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kyuhuritsu.Location = New System.Drawing.Point(4, 42)
        Me.lbl_Kyuhuritsu.Name = "lbl_Kyuhuritsu"
        Me.lbl_Kyuhuritsu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kyuhuritsu.Size = New System.Drawing.Size(79, 20)
        Me.lbl_Kyuhuritsu.TabIndex = 4
        Me.lbl_Kyuhuritsu.Text = "給付率"
        Me.lbl_Kyuhuritsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Honninfutan
        '
        Me.lbl_Honninfutan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Honninfutan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Honninfutan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Honninfutan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Honninfutan.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Honninfutan.Location = New System.Drawing.Point(4, 64)
        Me.lbl_Honninfutan.Name = "lbl_Honninfutan"
        Me.lbl_Honninfutan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Honninfutan.Size = New System.Drawing.Size(79, 20)
        Me.lbl_Honninfutan.TabIndex = 8
        Me.lbl_Honninfutan.Text = "本人負担額"
        Me.lbl_Honninfutan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Houbetsu
        '
        Me.lbl_Houbetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Houbetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Houbetsu.Location = New System.Drawing.Point(4, 20)
        Me.lbl_Houbetsu.Name = "lbl_Houbetsu"
        Me.lbl_Houbetsu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Houbetsu.Size = New System.Drawing.Size(79, 20)
        Me.lbl_Houbetsu.TabIndex = 0
        Me.lbl_Houbetsu.Text = "法別番号"
        Me.lbl_Houbetsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctrl_ScreenSwitchControl
        '
        Me.ctrl_ScreenSwitchControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_ScreenSwitchControl.btn_EndEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_NextEnabled = False
        Me.ctrl_ScreenSwitchControl.CurrentMode = PageMode.Creation
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(447, 599)
        Me.ctrl_ScreenSwitchControl.MaxPage = 3
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = ScreenSwitchControl.ScreenType.Syukei
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(354, 21)
        Me.ctrl_ScreenSwitchControl.TabIndex = 8
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_Title.Location = New System.Drawing.Point(278, 4)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(531, 36)
        Me.ctrl_Title.TabIndex = 10
        Me.ctrl_Title.TabStop = False
        '
        'inm_GaibuKyufuLimit
        '
        Me.inm_GaibuKyufuLimit.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_GaibuKyufuLimit.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_GaibuKyufuLimit.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField8.GroupSizes = New Integer() {3, 0}
        Me.inm_GaibuKyufuLimit.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField8})
        Me.inm_GaibuKyufuLimit.DropDown.AllowDrop = False
        Me.inm_GaibuKyufuLimit.Fields.DecimalPart.MaxDigits = 0
        Me.inm_GaibuKyufuLimit.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_GaibuKyufuLimit.Fields.IntegerPart.MaxDigits = 6
        Me.inm_GaibuKyufuLimit.Fields.IntegerPart.MinDigits = 1
        Me.inm_GaibuKyufuLimit.Fields.SignPrefix.NegativePattern = ""
        Me.inm_GaibuKyufuLimit.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_GaibuKyufuLimit.Location = New System.Drawing.Point(154, 12)
        Me.inm_GaibuKyufuLimit.Name = "inm_GaibuKyufuLimit"
        Me.inm_GaibuKyufuLimit.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_GaibuKyufuLimit, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_GaibuKyufuLimit}, New String() {"SetZero"}))
        Me.inm_GaibuKyufuLimit.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.inm_GaibuKyufuLimit.Size = New System.Drawing.Size(50, 20)
        Me.inm_GaibuKyufuLimit.Spin.Increment = 0
        Me.inm_GaibuKyufuLimit.Spin.SpinOnKeys = False
        Me.inm_GaibuKyufuLimit.TabIndex = 1
        ValueProcess_1.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_GaibuKyufuLimit).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_1})
        InvalidRange_1.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange_1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_GaibuKyufuLimit).AddRange(New Object() {InvalidRange_1})
        Me.inm_GaibuKyufuLimit.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'inm_InsuranceUserWeightedAmount
        '
        Me.inm_InsuranceUserWeightedAmount.BackColor = System.Drawing.Color.White
        Me.inm_InsuranceUserWeightedAmount.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_InsuranceUserWeightedAmount.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_InsuranceUserWeightedAmount.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField7.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_InsuranceUserWeightedAmount.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField7})
        Me.inm_InsuranceUserWeightedAmount.DropDown.AllowDrop = False
        Me.inm_InsuranceUserWeightedAmount.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_InsuranceUserWeightedAmount.Fields.DecimalPart.MaxDigits = 0
        Me.inm_InsuranceUserWeightedAmount.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_InsuranceUserWeightedAmount.Fields.IntegerPart.MaxDigits = 7
        Me.inm_InsuranceUserWeightedAmount.Fields.IntegerPart.MinDigits = 1
        Me.inm_InsuranceUserWeightedAmount.Fields.SignPrefix.NegativePattern = ""
        Me.inm_InsuranceUserWeightedAmount.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_InsuranceUserWeightedAmount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_InsuranceUserWeightedAmount.HighlightText = True
        Me.inm_InsuranceUserWeightedAmount.Location = New System.Drawing.Point(119, 112)
        Me.inm_InsuranceUserWeightedAmount.Name = "inm_InsuranceUserWeightedAmount"
        Me.inm_InsuranceUserWeightedAmount.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_InsuranceUserWeightedAmount, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_InsuranceUserWeightedAmount}, New String() {"SetZero"}))
        Me.inm_InsuranceUserWeightedAmount.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.inm_InsuranceUserWeightedAmount.Size = New System.Drawing.Size(69, 20)
        Me.inm_InsuranceUserWeightedAmount.Spin.Increment = 0
        Me.inm_InsuranceUserWeightedAmount.Spin.SpinOnKeys = False
        Me.inm_InsuranceUserWeightedAmount.TabIndex = 21
        ValueProcess_13.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_InsuranceUserWeightedAmount).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_13})
        InvalidRange_19.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange_19.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_InsuranceUserWeightedAmount).AddRange(New Object() {InvalidRange_19})
        Me.inm_InsuranceUserWeightedAmount.Value = Nothing
        Me.inm_InsuranceUserWeightedAmount.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'inm_PublicExpenseAmountClaimed3
        '
        Me.inm_PublicExpenseAmountClaimed3.BackColor = System.Drawing.Color.White
        Me.inm_PublicExpenseAmountClaimed3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PublicExpenseAmountClaimed3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseAmountClaimed3.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseAmountClaimed3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField3})
        Me.inm_PublicExpenseAmountClaimed3.DropDown.AllowDrop = False
        Me.inm_PublicExpenseAmountClaimed3.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseAmountClaimed3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseAmountClaimed3.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseAmountClaimed3.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseAmountClaimed3.Fields.IntegerPart.MinDigits = 1
        Me.inm_PublicExpenseAmountClaimed3.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PublicExpenseAmountClaimed3.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_PublicExpenseAmountClaimed3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseAmountClaimed3.HighlightText = True
        Me.inm_PublicExpenseAmountClaimed3.Location = New System.Drawing.Point(326, 92)
        Me.inm_PublicExpenseAmountClaimed3.Name = "inm_PublicExpenseAmountClaimed3"
        Me.inm_PublicExpenseAmountClaimed3.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PublicExpenseAmountClaimed3, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PublicExpenseAmountClaimed3}, New String() {"SetZero"}))
        Me.inm_PublicExpenseAmountClaimed3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.inm_PublicExpenseAmountClaimed3.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseAmountClaimed3.Spin.Increment = 0
        Me.inm_PublicExpenseAmountClaimed3.Spin.SpinOnKeys = False
        Me.inm_PublicExpenseAmountClaimed3.TabIndex = 26
        ValueProcess_5.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PublicExpenseAmountClaimed3).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_5})
        InvalidRange_5.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange_5.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PublicExpenseAmountClaimed3).AddRange(New Object() {InvalidRange_5})
        Me.inm_PublicExpenseAmountClaimed3.Value = Nothing
        Me.inm_PublicExpenseAmountClaimed3.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton9
        '
        Me.DropDownButton9.Name = "DropDownButton9"
        Me.DropDownButton9.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'inm_PublicExpenseAmountClaimed2
        '
        Me.inm_PublicExpenseAmountClaimed2.BackColor = System.Drawing.Color.White
        Me.inm_PublicExpenseAmountClaimed2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PublicExpenseAmountClaimed2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseAmountClaimed2.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField4.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseAmountClaimed2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField4})
        Me.inm_PublicExpenseAmountClaimed2.DropDown.AllowDrop = False
        Me.inm_PublicExpenseAmountClaimed2.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseAmountClaimed2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseAmountClaimed2.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseAmountClaimed2.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseAmountClaimed2.Fields.IntegerPart.MinDigits = 1
        Me.inm_PublicExpenseAmountClaimed2.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PublicExpenseAmountClaimed2.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_PublicExpenseAmountClaimed2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseAmountClaimed2.HighlightText = True
        Me.inm_PublicExpenseAmountClaimed2.Location = New System.Drawing.Point(257, 92)
        Me.inm_PublicExpenseAmountClaimed2.Name = "inm_PublicExpenseAmountClaimed2"
        Me.inm_PublicExpenseAmountClaimed2.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PublicExpenseAmountClaimed2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PublicExpenseAmountClaimed2}, New String() {"SetZero"}))
        Me.inm_PublicExpenseAmountClaimed2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.inm_PublicExpenseAmountClaimed2.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseAmountClaimed2.Spin.Increment = 0
        Me.inm_PublicExpenseAmountClaimed2.Spin.SpinOnKeys = False
        Me.inm_PublicExpenseAmountClaimed2.TabIndex = 24
        ValueProcess_4.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PublicExpenseAmountClaimed2).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_4})
        InvalidRange_4.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange_4.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PublicExpenseAmountClaimed2).AddRange(New Object() {InvalidRange_4})
        Me.inm_PublicExpenseAmountClaimed2.Value = Nothing
        Me.inm_PublicExpenseAmountClaimed2.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Name = "DropDownButton7"
        Me.DropDownButton7.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'inm_PublicExpenseAmountClaimed1
        '
        Me.inm_PublicExpenseAmountClaimed1.BackColor = System.Drawing.Color.White
        Me.inm_PublicExpenseAmountClaimed1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PublicExpenseAmountClaimed1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseAmountClaimed1.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField5.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseAmountClaimed1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField5})
        Me.inm_PublicExpenseAmountClaimed1.DropDown.AllowDrop = False
        Me.inm_PublicExpenseAmountClaimed1.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseAmountClaimed1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseAmountClaimed1.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseAmountClaimed1.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseAmountClaimed1.Fields.IntegerPart.MinDigits = 1
        Me.inm_PublicExpenseAmountClaimed1.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PublicExpenseAmountClaimed1.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_PublicExpenseAmountClaimed1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseAmountClaimed1.HighlightText = True
        Me.inm_PublicExpenseAmountClaimed1.Location = New System.Drawing.Point(188, 92)
        Me.inm_PublicExpenseAmountClaimed1.Name = "inm_PublicExpenseAmountClaimed1"
        Me.inm_PublicExpenseAmountClaimed1.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PublicExpenseAmountClaimed1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PublicExpenseAmountClaimed1}, New String() {"SetZero"}))
        Me.inm_PublicExpenseAmountClaimed1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.inm_PublicExpenseAmountClaimed1.Size = New System.Drawing.Size(69, 22)
        Me.inm_PublicExpenseAmountClaimed1.Spin.Increment = 0
        Me.inm_PublicExpenseAmountClaimed1.Spin.SpinOnKeys = False
        Me.inm_PublicExpenseAmountClaimed1.TabIndex = 22
        ValueProcess_2.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PublicExpenseAmountClaimed1).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_2})
        InvalidRange_2.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange_2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PublicExpenseAmountClaimed1).AddRange(New Object() {InvalidRange_2})
        Me.inm_PublicExpenseAmountClaimed1.Value = Nothing
        Me.inm_PublicExpenseAmountClaimed1.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'inm_InsuranceAmountClaimed
        '
        Me.inm_InsuranceAmountClaimed.BackColor = System.Drawing.Color.White
        Me.inm_InsuranceAmountClaimed.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_InsuranceAmountClaimed.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_InsuranceAmountClaimed.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField6.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_InsuranceAmountClaimed.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField6})
        Me.inm_InsuranceAmountClaimed.DropDown.AllowDrop = False
        Me.inm_InsuranceAmountClaimed.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_InsuranceAmountClaimed.Fields.DecimalPart.MaxDigits = 0
        Me.inm_InsuranceAmountClaimed.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_InsuranceAmountClaimed.Fields.IntegerPart.MaxDigits = 7
        Me.inm_InsuranceAmountClaimed.Fields.IntegerPart.MinDigits = 1
        Me.inm_InsuranceAmountClaimed.Fields.SignPrefix.NegativePattern = ""
        Me.inm_InsuranceAmountClaimed.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_InsuranceAmountClaimed.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_InsuranceAmountClaimed.HighlightText = True
        Me.inm_InsuranceAmountClaimed.Location = New System.Drawing.Point(119, 92)
        Me.inm_InsuranceAmountClaimed.Name = "inm_InsuranceAmountClaimed"
        Me.inm_InsuranceAmountClaimed.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_InsuranceAmountClaimed, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_InsuranceAmountClaimed}, New String() {"SetZero"}))
        Me.inm_InsuranceAmountClaimed.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.inm_InsuranceAmountClaimed.Size = New System.Drawing.Size(69, 20)
        Me.inm_InsuranceAmountClaimed.Spin.Increment = 0
        Me.inm_InsuranceAmountClaimed.Spin.SpinOnKeys = False
        Me.inm_InsuranceAmountClaimed.TabIndex = 20
        ValueProcess_14.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_InsuranceAmountClaimed).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_14})
        InvalidRange_20.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange_20.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_InsuranceAmountClaimed).AddRange(New Object() {InvalidRange_20})
        Me.inm_InsuranceAmountClaimed.Value = Nothing
        Me.inm_InsuranceAmountClaimed.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'inm_Kouhi3_KasanTani
        '
        Me.inm_Kouhi3_KasanTani.BackColor = System.Drawing.Color.White
        Me.inm_Kouhi3_KasanTani.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Kouhi3_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi3_KasanTani.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi3_KasanTani.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField1})
        Me.inm_Kouhi3_KasanTani.DropDown.AllowDrop = False
        Me.inm_Kouhi3_KasanTani.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kouhi3_KasanTani.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi3_KasanTani.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi3_KasanTani.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi3_KasanTani.Fields.IntegerPart.MinDigits = 1
        Me.inm_Kouhi3_KasanTani.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Kouhi3_KasanTani.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_Kouhi3_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kouhi3_KasanTani.HighlightText = True
        Me.inm_Kouhi3_KasanTani.Location = New System.Drawing.Point(339, 38)
        Me.inm_Kouhi3_KasanTani.Name = "inm_Kouhi3_KasanTani"
        Me.inm_Kouhi3_KasanTani.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Kouhi3_KasanTani, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Kouhi3_KasanTani}, New String() {"SetZero"}))
        Me.inm_Kouhi3_KasanTani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton18})
        Me.inm_Kouhi3_KasanTani.Size = New System.Drawing.Size(70, 20)
        Me.inm_Kouhi3_KasanTani.TabIndex = 17
        ValueProcess_11.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Kouhi3_KasanTani).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_11})
        InvalidRange_17.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange_17.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Kouhi3_KasanTani).AddRange(New Object() {InvalidRange_17})
        Me.inm_Kouhi3_KasanTani.Value = Nothing
        Me.inm_Kouhi3_KasanTani.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton18
        '
        Me.DropDownButton18.Name = "DropDownButton18"
        Me.DropDownButton18.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'inm_Kouhi2_KasanTani
        '
        Me.inm_Kouhi2_KasanTani.BackColor = System.Drawing.Color.White
        Me.inm_Kouhi2_KasanTani.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Kouhi2_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi2_KasanTani.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi2_KasanTani.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField2})
        Me.inm_Kouhi2_KasanTani.DropDown.AllowDrop = False
        Me.inm_Kouhi2_KasanTani.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kouhi2_KasanTani.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi2_KasanTani.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi2_KasanTani.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi2_KasanTani.Fields.IntegerPart.MinDigits = 1
        Me.inm_Kouhi2_KasanTani.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Kouhi2_KasanTani.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_Kouhi2_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kouhi2_KasanTani.HighlightText = True
        Me.inm_Kouhi2_KasanTani.Location = New System.Drawing.Point(270, 38)
        Me.inm_Kouhi2_KasanTani.Name = "inm_Kouhi2_KasanTani"
        Me.inm_Kouhi2_KasanTani.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Kouhi2_KasanTani, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Kouhi2_KasanTani}, New String() {"SetZero"}))
        Me.inm_Kouhi2_KasanTani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton17})
        Me.inm_Kouhi2_KasanTani.Size = New System.Drawing.Size(70, 20)
        Me.inm_Kouhi2_KasanTani.TabIndex = 16
        ValueProcess_10.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Kouhi2_KasanTani).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_10})
        InvalidRange_18.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange_18.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Kouhi2_KasanTani).AddRange(New Object() {InvalidRange_18})
        Me.inm_Kouhi2_KasanTani.Value = Nothing
        Me.inm_Kouhi2_KasanTani.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton17
        '
        Me.DropDownButton17.Name = "DropDownButton17"
        Me.DropDownButton17.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'inm_Kouhi1_KasanTani
        '
        Me.inm_Kouhi1_KasanTani.BackColor = System.Drawing.Color.White
        Me.inm_Kouhi1_KasanTani.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Kouhi1_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi1_KasanTani.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField9.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi1_KasanTani.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField9})
        Me.inm_Kouhi1_KasanTani.DropDown.AllowDrop = False
        Me.inm_Kouhi1_KasanTani.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kouhi1_KasanTani.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi1_KasanTani.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi1_KasanTani.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi1_KasanTani.Fields.IntegerPart.MinDigits = 1
        Me.inm_Kouhi1_KasanTani.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Kouhi1_KasanTani.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_Kouhi1_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kouhi1_KasanTani.HighlightText = True
        Me.inm_Kouhi1_KasanTani.Location = New System.Drawing.Point(201, 38)
        Me.inm_Kouhi1_KasanTani.Name = "inm_Kouhi1_KasanTani"
        Me.inm_Kouhi1_KasanTani.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Kouhi1_KasanTani, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Kouhi1_KasanTani}, New String() {"SetZero"}))
        Me.inm_Kouhi1_KasanTani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton16})
        Me.inm_Kouhi1_KasanTani.Size = New System.Drawing.Size(70, 20)
        Me.inm_Kouhi1_KasanTani.TabIndex = 15
        ValueProcess_9.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Kouhi1_KasanTani).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_9})
        InvalidRange_21.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange_21.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Kouhi1_KasanTani).AddRange(New Object() {InvalidRange_21})
        Me.inm_Kouhi1_KasanTani.Value = Nothing
        Me.inm_Kouhi1_KasanTani.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton16
        '
        Me.DropDownButton16.Name = "DropDownButton16"
        Me.DropDownButton16.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'inm_Hoken_KasanTani
        '
        Me.inm_Hoken_KasanTani.BackColor = System.Drawing.Color.White
        Me.inm_Hoken_KasanTani.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Hoken_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Hoken_KasanTani.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField13.GroupSizes = New Integer() {3, 0}
        Me.inm_Hoken_KasanTani.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField13})
        Me.inm_Hoken_KasanTani.DropDown.AllowDrop = False
        Me.inm_Hoken_KasanTani.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Hoken_KasanTani.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Hoken_KasanTani.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Hoken_KasanTani.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Hoken_KasanTani.Fields.IntegerPart.MinDigits = 1
        Me.inm_Hoken_KasanTani.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Hoken_KasanTani.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_Hoken_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Hoken_KasanTani.HighlightText = True
        Me.inm_Hoken_KasanTani.Location = New System.Drawing.Point(132, 38)
        Me.inm_Hoken_KasanTani.Name = "inm_Hoken_KasanTani"
        Me.inm_Hoken_KasanTani.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Hoken_KasanTani, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Hoken_KasanTani}, New String() {"SetZero"}))
        Me.inm_Hoken_KasanTani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton15})
        Me.inm_Hoken_KasanTani.Size = New System.Drawing.Size(70, 20)
        Me.inm_Hoken_KasanTani.TabIndex = 14
        ValueProcess_12.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Hoken_KasanTani).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess_12})
        InvalidRange_22.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange_22.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Hoken_KasanTani).AddRange(New Object() {InvalidRange_22})
        Me.inm_Hoken_KasanTani.Value = Nothing
        Me.inm_Hoken_KasanTani.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton15
        '
        Me.DropDownButton15.Name = "DropDownButton15"
        Me.DropDownButton15.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'lbl_GaibuLimitKanriTaisyo
        '
        Me.lbl_GaibuLimitKanriTaisyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GaibuLimitKanriTaisyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GaibuLimitKanriTaisyo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GaibuLimitKanriTaisyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GaibuLimitKanriTaisyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GaibuLimitKanriTaisyo.Location = New System.Drawing.Point(154, 33)
        Me.lbl_GaibuLimitKanriTaisyo.Name = "lbl_GaibuLimitKanriTaisyo"
        Me.lbl_GaibuLimitKanriTaisyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GaibuLimitKanriTaisyo.Size = New System.Drawing.Size(50, 20)
        Me.lbl_GaibuLimitKanriTaisyo.TabIndex = 3
        Me.lbl_GaibuLimitKanriTaisyo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IHeader3
        '
        Me.lbl_IHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_IHeader3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader3.Location = New System.Drawing.Point(8, 12)
        Me.lbl_IHeader3.Name = "lbl_IHeader3"
        Me.lbl_IHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader3.Size = New System.Drawing.Size(145, 20)
        Me.lbl_IHeader3.TabIndex = 0
        Me.lbl_IHeader3.Text = "外部利用型給付上限"
        Me.lbl_IHeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader4
        '
        Me.lbl_IHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_IHeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader4.Location = New System.Drawing.Point(8, 33)
        Me.lbl_IHeader4.Name = "lbl_IHeader4"
        Me.lbl_IHeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader4.Size = New System.Drawing.Size(145, 20)
        Me.lbl_IHeader4.TabIndex = 2
        Me.lbl_IHeader4.Text = "外部利用型上限管理対象"
        Me.lbl_IHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.lbl_UnitPrice)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount3)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount2)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount1)
        Me.GroupBox2.Controls.Add(Me.inm_InsuranceUserWeightedAmount)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseAmountClaimed3)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseAmountClaimed2)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseAmountClaimed1)
        Me.GroupBox2.Controls.Add(Me.inm_InsuranceAmountClaimed)
        Me.GroupBox2.Controls.Add(Me.lbl_GRituHkn)
        Me.GroupBox2.Controls.Add(Me.lbl_GRituKh1)
        Me.GroupBox2.Controls.Add(Me.lbl_GRituKh2)
        Me.GroupBox2.Controls.Add(Me.lbl_GRituKh3)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.lbl_totalUnitage)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.lbl_publicExpenseUnitPrice1)
        Me.GroupBox2.Controls.Add(Me.lbl_TotalLawNo3)
        Me.GroupBox2.Controls.Add(Me.lbl_TotalLawNo2)
        Me.GroupBox2.Controls.Add(Me.lbl_TotalLawNo1)
        Me.GroupBox2.Controls.Add(Me.lbl_publicExpenseUnitPrice2)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.lbl_publicExpenseUnitPrice3)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 102)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(404, 138)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'lbl_GRituHkn
        '
        Me.lbl_GRituHkn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituHkn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituHkn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GRituHkn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituHkn.Location = New System.Drawing.Point(119, 72)
        Me.lbl_GRituHkn.Name = "lbl_GRituHkn"
        Me.lbl_GRituHkn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituHkn.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GRituHkn.TabIndex = 13
        Me.lbl_GRituHkn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GRituKh1
        '
        Me.lbl_GRituKh1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituKh1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituKh1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GRituKh1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituKh1.Location = New System.Drawing.Point(188, 72)
        Me.lbl_GRituKh1.Name = "lbl_GRituKh1"
        Me.lbl_GRituKh1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituKh1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GRituKh1.TabIndex = 14
        Me.lbl_GRituKh1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GRituKh2
        '
        Me.lbl_GRituKh2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituKh2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituKh2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GRituKh2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GRituKh2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituKh2.Location = New System.Drawing.Point(257, 72)
        Me.lbl_GRituKh2.Name = "lbl_GRituKh2"
        Me.lbl_GRituKh2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituKh2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GRituKh2.TabIndex = 15
        Me.lbl_GRituKh2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GRituKh3
        '
        Me.lbl_GRituKh3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituKh3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituKh3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GRituKh3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituKh3.Location = New System.Drawing.Point(326, 72)
        Me.lbl_GRituKh3.Name = "lbl_GRituKh3"
        Me.lbl_GRituKh3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituKh3.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GRituKh3.TabIndex = 16
        Me.lbl_GRituKh3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(119, 12)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(69, 20)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "保険"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(8, 52)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(110, 20)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "単位数単価"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_totalUnitage
        '
        Me.lbl_totalUnitage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_totalUnitage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_totalUnitage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_totalUnitage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_totalUnitage.Location = New System.Drawing.Point(119, 32)
        Me.lbl_totalUnitage.Name = "lbl_totalUnitage"
        Me.lbl_totalUnitage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_totalUnitage.Size = New System.Drawing.Size(69, 20)
        Me.lbl_totalUnitage.TabIndex = 5
        Me.lbl_totalUnitage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(8, 32)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(110, 20)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "給付単位数"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_publicExpenseUnitPrice1
        '
        Me.lbl_publicExpenseUnitPrice1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_publicExpenseUnitPrice1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_publicExpenseUnitPrice1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_publicExpenseUnitPrice1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_publicExpenseUnitPrice1.Location = New System.Drawing.Point(188, 32)
        Me.lbl_publicExpenseUnitPrice1.Name = "lbl_publicExpenseUnitPrice1"
        Me.lbl_publicExpenseUnitPrice1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_publicExpenseUnitPrice1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_publicExpenseUnitPrice1.TabIndex = 6
        Me.lbl_publicExpenseUnitPrice1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_TotalLawNo3
        '
        Me.lbl_TotalLawNo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TotalLawNo3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TotalLawNo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_TotalLawNo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_TotalLawNo3.Location = New System.Drawing.Point(326, 12)
        Me.lbl_TotalLawNo3.Name = "lbl_TotalLawNo3"
        Me.lbl_TotalLawNo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_TotalLawNo3.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TotalLawNo3.TabIndex = 3
        Me.lbl_TotalLawNo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TotalLawNo2
        '
        Me.lbl_TotalLawNo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TotalLawNo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TotalLawNo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_TotalLawNo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_TotalLawNo2.Location = New System.Drawing.Point(257, 12)
        Me.lbl_TotalLawNo2.Name = "lbl_TotalLawNo2"
        Me.lbl_TotalLawNo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_TotalLawNo2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TotalLawNo2.TabIndex = 2
        Me.lbl_TotalLawNo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TotalLawNo1
        '
        Me.lbl_TotalLawNo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TotalLawNo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TotalLawNo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_TotalLawNo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_TotalLawNo1.Location = New System.Drawing.Point(188, 12)
        Me.lbl_TotalLawNo1.Name = "lbl_TotalLawNo1"
        Me.lbl_TotalLawNo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_TotalLawNo1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TotalLawNo1.TabIndex = 1
        Me.lbl_TotalLawNo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_publicExpenseUnitPrice2
        '
        Me.lbl_publicExpenseUnitPrice2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_publicExpenseUnitPrice2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_publicExpenseUnitPrice2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_publicExpenseUnitPrice2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_publicExpenseUnitPrice2.Location = New System.Drawing.Point(257, 32)
        Me.lbl_publicExpenseUnitPrice2.Name = "lbl_publicExpenseUnitPrice2"
        Me.lbl_publicExpenseUnitPrice2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_publicExpenseUnitPrice2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_publicExpenseUnitPrice2.TabIndex = 7
        Me.lbl_publicExpenseUnitPrice2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(8, 92)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(110, 20)
        Me.Label43.TabIndex = 17
        Me.Label43.Text = "請求額"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(8, 112)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(110, 20)
        Me.Label44.TabIndex = 18
        Me.Label44.Text = "負担額"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.ForeColor = System.Drawing.Color.Blue
        Me.Label45.Location = New System.Drawing.Point(8, 72)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(110, 20)
        Me.Label45.TabIndex = 12
        Me.Label45.Text = "給付率"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_publicExpenseUnitPrice3
        '
        Me.lbl_publicExpenseUnitPrice3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_publicExpenseUnitPrice3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_publicExpenseUnitPrice3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_publicExpenseUnitPrice3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_publicExpenseUnitPrice3.Location = New System.Drawing.Point(326, 32)
        Me.lbl_publicExpenseUnitPrice3.Name = "lbl_publicExpenseUnitPrice3"
        Me.lbl_publicExpenseUnitPrice3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_publicExpenseUnitPrice3.Size = New System.Drawing.Size(69, 20)
        Me.lbl_publicExpenseUnitPrice3.TabIndex = 8
        Me.lbl_publicExpenseUnitPrice3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(192, 56)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(71, 12)
        Me.Label47.TabIndex = 11
        Me.Label47.Text = "（円/単位）"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Info
        '
        Me.grp_Info.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Info.Controls.Add(Me.lbl_GaibuLimitKanriTaisyoGai)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader5)
        Me.grp_Info.Controls.Add(Me.inm_GaibuKyufuLimit)
        Me.grp_Info.Controls.Add(Me.lbl_GaibuLimitKanriTaisyo)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader4)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader3)
        Me.grp_Info.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Info.Location = New System.Drawing.Point(12, 18)
        Me.grp_Info.Name = "grp_Info"
        Me.grp_Info.Size = New System.Drawing.Size(404, 80)
        Me.grp_Info.TabIndex = 2
        Me.grp_Info.TabStop = False
        '
        'lbl_GaibuLimitKanriTaisyoGai
        '
        Me.lbl_GaibuLimitKanriTaisyoGai.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GaibuLimitKanriTaisyoGai.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GaibuLimitKanriTaisyoGai.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GaibuLimitKanriTaisyoGai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GaibuLimitKanriTaisyoGai.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GaibuLimitKanriTaisyoGai.Location = New System.Drawing.Point(154, 53)
        Me.lbl_GaibuLimitKanriTaisyoGai.Name = "lbl_GaibuLimitKanriTaisyoGai"
        Me.lbl_GaibuLimitKanriTaisyoGai.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GaibuLimitKanriTaisyoGai.Size = New System.Drawing.Size(50, 20)
        Me.lbl_GaibuLimitKanriTaisyoGai.TabIndex = 5
        Me.lbl_GaibuLimitKanriTaisyoGai.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IHeader5
        '
        Me.lbl_IHeader5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_IHeader5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader5.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader5.Location = New System.Drawing.Point(8, 53)
        Me.lbl_IHeader5.Name = "lbl_IHeader5"
        Me.lbl_IHeader5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader5.Size = New System.Drawing.Size(145, 20)
        Me.lbl_IHeader5.TabIndex = 4
        Me.lbl_IHeader5.Text = "外部利用型外単位数"
        Me.lbl_IHeader5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Comment2
        '
        Me.lbl_Comment2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Comment2.Location = New System.Drawing.Point(462, 167)
        Me.lbl_Comment2.Name = "lbl_Comment2"
        Me.lbl_Comment2.Size = New System.Drawing.Size(25, 18)
        Me.lbl_Comment2.TabIndex = 7
        Me.lbl_Comment2.Text = "↓"
        Me.lbl_Comment2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Comment1
        '
        Me.lbl_Comment1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Comment1.Location = New System.Drawing.Point(462, 84)
        Me.lbl_Comment1.Name = "lbl_Comment1"
        Me.lbl_Comment1.Size = New System.Drawing.Size(25, 18)
        Me.lbl_Comment1.TabIndex = 5
        Me.lbl_Comment1.Text = "↓"
        Me.lbl_Comment1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_FReviseButton
        '
        Me.btn_FReviseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_FReviseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_FReviseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_FReviseButton.Location = New System.Drawing.Point(428, 200)
        Me.btn_FReviseButton.Name = "btn_FReviseButton"
        Me.btn_FReviseButton.Size = New System.Drawing.Size(92, 25)
        Me.btn_FReviseButton.TabIndex = 8
        Me.btn_FReviseButton.Text = "負担額 補正"
        Me.btn_FReviseButton.UseVisualStyleBackColor = False
        '
        'btn_KReviseButton
        '
        Me.btn_KReviseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_KReviseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_KReviseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_KReviseButton.Location = New System.Drawing.Point(428, 119)
        Me.btn_KReviseButton.Name = "btn_KReviseButton"
        Me.btn_KReviseButton.Size = New System.Drawing.Size(92, 25)
        Me.btn_KReviseButton.TabIndex = 6
        Me.btn_KReviseButton.Text = "公費情報 補正"
        Me.btn_KReviseButton.UseVisualStyleBackColor = False
        '
        'grp_Shukei
        '
        Me.grp_Shukei.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Shukei.Controls.Add(Me.lbl_Comment2)
        Me.grp_Shukei.Controls.Add(Me.lbl_Comment1)
        Me.grp_Shukei.Controls.Add(Me.btn_FReviseButton)
        Me.grp_Shukei.Controls.Add(Me.btn_KReviseButton)
        Me.grp_Shukei.Controls.Add(Me.btn_AutoButton)
        Me.grp_Shukei.Controls.Add(Me.grp_Info)
        Me.grp_Shukei.Controls.Add(Me.GroupBox2)
        Me.grp_Shukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Shukei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Shukei.Location = New System.Drawing.Point(278, 147)
        Me.grp_Shukei.Name = "grp_Shukei"
        Me.grp_Shukei.Size = New System.Drawing.Size(531, 429)
        Me.grp_Shukei.TabIndex = 7
        Me.grp_Shukei.TabStop = False
        Me.grp_Shukei.Text = "集計情報"
        '
        'btn_AutoButton
        '
        Me.btn_AutoButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_AutoButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AutoButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_AutoButton.Location = New System.Drawing.Point(428, 37)
        Me.btn_AutoButton.Name = "btn_AutoButton"
        Me.btn_AutoButton.Size = New System.Drawing.Size(92, 25)
        Me.btn_AutoButton.TabIndex = 4
        Me.btn_AutoButton.Text = "自動計算"
        Me.btn_AutoButton.UseVisualStyleBackColor = False
        '
        'icmb_Code
        '
        Me.icmb_Code.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Code.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Code.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Code.DropDown.AllowResize = False
        Me.icmb_Code.DropDownMaxHeight = 98
        Me.icmb_Code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Code.Enabled = False
        Me.icmb_Code.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.icmb_Code.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Code.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Code.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Code.ListHeaderPane.Height = 19
        Me.icmb_Code.ListHeaderPane.Visible = False
        AutoItemHeightComboBoxColumn1.AutoItemHeight = False
        AutoItemHeightComboBoxColumn1.Height = 12
        Me.icmb_Code.ListItemTemplates.Add(AutoItemHeightComboBoxColumn1)
        Me.icmb_Code.Location = New System.Drawing.Point(392, 44)
        Me.icmb_Code.Name = "icmb_Code"
        Me.icmb_Code.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Code.Size = New System.Drawing.Size(195, 20)
        Me.icmb_Code.TabIndex = 5
        Me.DropDownButton1.Enabled = False
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'lbl_ServiceKindCode
        '
        Me.lbl_ServiceKindCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceKindCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceKindCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_ServiceKindCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ServiceKindCode.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceKindCode.Location = New System.Drawing.Point(278, 44)
        Me.lbl_ServiceKindCode.Name = "lbl_ServiceKindCode"
        Me.lbl_ServiceKindCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_ServiceKindCode.Size = New System.Drawing.Size(113, 20)
        Me.lbl_ServiceKindCode.TabIndex = 4
        Me.lbl_ServiceKindCode.Text = "サービス種類"
        Me.lbl_ServiceKindCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_KouhiKasan
        '
        Me.grp_KouhiKasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi3_KasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi2_KasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi1_KasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Hoken_KasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.btn_SyGuReviseButton)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Hoken_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kasan_Level)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kouhi3_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kouhi2_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kouhi1_Kasan)
        Me.grp_KouhiKasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_KouhiKasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_KouhiKasan.Location = New System.Drawing.Point(278, 70)
        Me.grp_KouhiKasan.Name = "grp_KouhiKasan"
        Me.grp_KouhiKasan.Size = New System.Drawing.Size(531, 68)
        Me.grp_KouhiKasan.TabIndex = 6
        Me.grp_KouhiKasan.TabStop = False
        Me.grp_KouhiKasan.Text = "明細情報追加分"
        '
        'btn_SyGuReviseButton
        '
        Me.btn_SyGuReviseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_SyGuReviseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_SyGuReviseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_SyGuReviseButton.Location = New System.Drawing.Point(428, 17)
        Me.btn_SyGuReviseButton.Name = "btn_SyGuReviseButton"
        Me.btn_SyGuReviseButton.Size = New System.Drawing.Size(92, 25)
        Me.btn_SyGuReviseButton.TabIndex = 18
        Me.btn_SyGuReviseButton.Text = "単位数 補正"
        Me.btn_SyGuReviseButton.UseVisualStyleBackColor = False
        '
        'lbl_Hoken_Kasan
        '
        Me.lbl_Hoken_Kasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hoken_Kasan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hoken_Kasan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Hoken_Kasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hoken_Kasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Hoken_Kasan.Location = New System.Drawing.Point(132, 17)
        Me.lbl_Hoken_Kasan.Name = "lbl_Hoken_Kasan"
        Me.lbl_Hoken_Kasan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Hoken_Kasan.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Hoken_Kasan.TabIndex = 9
        Me.lbl_Hoken_Kasan.Text = "保険"
        Me.lbl_Hoken_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kasan_Level
        '
        Me.lbl_Kasan_Level.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kasan_Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kasan_Level.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kasan_Level.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kasan_Level.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kasan_Level.Location = New System.Drawing.Point(21, 38)
        Me.lbl_Kasan_Level.Name = "lbl_Kasan_Level"
        Me.lbl_Kasan_Level.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kasan_Level.Size = New System.Drawing.Size(110, 20)
        Me.lbl_Kasan_Level.TabIndex = 13
        Me.lbl_Kasan_Level.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kouhi3_Kasan
        '
        Me.lbl_Kouhi3_Kasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi3_Kasan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi3_Kasan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kouhi3_Kasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kouhi3_Kasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi3_Kasan.Location = New System.Drawing.Point(339, 17)
        Me.lbl_Kouhi3_Kasan.Name = "lbl_Kouhi3_Kasan"
        Me.lbl_Kouhi3_Kasan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi3_Kasan.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Kouhi3_Kasan.TabIndex = 12
        Me.lbl_Kouhi3_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi2_Kasan
        '
        Me.lbl_Kouhi2_Kasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi2_Kasan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi2_Kasan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kouhi2_Kasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kouhi2_Kasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi2_Kasan.Location = New System.Drawing.Point(270, 17)
        Me.lbl_Kouhi2_Kasan.Name = "lbl_Kouhi2_Kasan"
        Me.lbl_Kouhi2_Kasan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi2_Kasan.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Kouhi2_Kasan.TabIndex = 11
        Me.lbl_Kouhi2_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi1_Kasan
        '
        Me.lbl_Kouhi1_Kasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi1_Kasan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi1_Kasan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kouhi1_Kasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kouhi1_Kasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi1_Kasan.Location = New System.Drawing.Point(201, 17)
        Me.lbl_Kouhi1_Kasan.Name = "lbl_Kouhi1_Kasan"
        Me.lbl_Kouhi1_Kasan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi1_Kasan.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Kouhi1_Kasan.TabIndex = 10
        Me.lbl_Kouhi1_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SyukeiGaibuRiyouGataControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_KouhiKasan)
        Me.Controls.Add(Me.icmb_Code)
        Me.Controls.Add(Me.lbl_ServiceKindCode)
        Me.Controls.Add(Me.tab_List)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.grp_Shukei)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "SyukeiGaibuRiyouGataControl"
        Me.Size = New System.Drawing.Size(814, 628)
        CType(Me.inm_PublicExpenseUserWeightedAmount2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_List.ResumeLayout(False)
        Me.tab_p_Guide.ResumeLayout(False)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_Service.ResumeLayout(False)
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Kouhi.ResumeLayout(False)
        CType(Me.inm_GaibuKyufuLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_InsuranceUserWeightedAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseAmountClaimed3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseAmountClaimed2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseAmountClaimed1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_InsuranceAmountClaimed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi3_KasanTani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi2_KasanTani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi1_KasanTani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Hoken_KasanTani, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grp_Info.ResumeLayout(False)
        Me.grp_Shukei.ResumeLayout(False)
        CType(Me.icmb_Code, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_KouhiKasan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
