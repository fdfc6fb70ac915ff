Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Class SyukeiHoumonTsuusyoControl
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim ColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer2 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer6 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SyukeiHoumonTsuusyoControl))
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
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess3 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange3 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange4 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField5 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess5 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange5 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField6 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess6 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange6 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField7 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberDecimalSeparatorDisplayField1 As GrapeCity.Win.Editors.Fields.NumberDecimalSeparatorDisplayField = New GrapeCity.Win.Editors.Fields.NumberDecimalSeparatorDisplayField()
        Dim NumberDecimalPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberDecimalPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberDecimalPartDisplayField()
        Dim ValueProcess7 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange7 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField8 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess8 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange8 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField9 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess9 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange9 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField10 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess10 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange10 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField11 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess11 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange11 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField12 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess12 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange12 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField13 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess13 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange13 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField14 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess14 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange14 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField15 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess15 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange15 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField16 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess16 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange16 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim ListItem1 As GrapeCity.Win.Editors.ListItem = New GrapeCity.Win.Editors.ListItem()
        Dim SubItem1 As GrapeCity.Win.Editors.SubItem = New GrapeCity.Win.Editors.SubItem()
        Dim ListItem2 As GrapeCity.Win.Editors.ListItem = New GrapeCity.Win.Editors.ListItem()
        Dim SubItem2 As GrapeCity.Win.Editors.SubItem = New GrapeCity.Win.Editors.SubItem()
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Me.lbl_OwnBurdenAmount1 = New System.Windows.Forms.Label()
        Me.lbl_OwnBurdenAmount2 = New System.Windows.Forms.Label()
        Me.lbl_OwnBurdenAmount3 = New System.Windows.Forms.Label()
        Me.tab_List = New GrapeCity.Win.Containers.GcTabControl()
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage()
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser()
        Me.tab_p_Service = New GrapeCity.Win.Containers.GcTabPage()
        Me.spr_List = New FarPoint.Win.Spread.FpSpread()
        Me.spr_List_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grp_Kouhi = New System.Windows.Forms.GroupBox()
        Me.lbl_BenefitRate1 = New System.Windows.Forms.Label()
        Me.lbl_BenefitRate2 = New System.Windows.Forms.Label()
        Me.lbl_BenefitRate3 = New System.Windows.Forms.Label()
        Me.lbl_LawNo1 = New System.Windows.Forms.Label()
        Me.lbl_LawNo2 = New System.Windows.Forms.Label()
        Me.lbl_LawNo3 = New System.Windows.Forms.Label()
        Me.lbl_Kyuhuritsu = New System.Windows.Forms.Label()
        Me.lbl_Honninfutan = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu = New System.Windows.Forms.Label()
        Me.ctrl_Title = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.TitleControl()
        Me.lbl_GRituKh3 = New System.Windows.Forms.Label()
        Me.lbl_Hoken = New System.Windows.Forms.Label()
        Me.lbl_GHeader2 = New System.Windows.Forms.Label()
        Me.lbl_GHeader1 = New System.Windows.Forms.Label()
        Me.lbl_Kouhi3 = New System.Windows.Forms.Label()
        Me.lbl_Kouhi2 = New System.Windows.Forms.Label()
        Me.lbl_Kouhi1 = New System.Windows.Forms.Label()
        Me.lbl_GHeader4 = New System.Windows.Forms.Label()
        Me.lbl_GHeader5 = New System.Windows.Forms.Label()
        Me.lbl_GHeader3 = New System.Windows.Forms.Label()
        Me.lbl_Tani = New System.Windows.Forms.Label()
        Me.lbl_TotalUnitage = New System.Windows.Forms.Label()
        Me.lbl_GTniKh1 = New System.Windows.Forms.Label()
        Me.lbl_GTniKh2 = New System.Windows.Forms.Label()
        Me.lbl_GTniKh3 = New System.Windows.Forms.Label()
        Me.lbl_Comment2 = New System.Windows.Forms.Label()
        Me.lbl_Comment1 = New System.Windows.Forms.Label()
        Me.btn_FReviseButton = New System.Windows.Forms.Button()
        Me.grp_TKRiyosyaFtnGaku = New System.Windows.Forms.GroupBox()
        Me.lbl_TKRFSyokuhiKyojuhi = New System.Windows.Forms.Label()
        Me.inm_foodCostUserWeightedTotal = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ctrl_ScreenSwitchControl = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl()
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator()
        Me.inm_IKeikakuTani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_ServiceDays = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseUserWeightedAmount3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton14 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseUserWeightedAmount2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton12 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseUserWeightedAmount1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Tanka = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_InsuranceUserWeightedAmount = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseAmountClaimed3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton13 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseAmountClaimed2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton11 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseAmountClaimed1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_InsuranceAmountClaimed = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Hoken_KasanTani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton15 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi1_KasanTani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton16 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi2_KasanTani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton17 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi3_KasanTani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton18 = New GrapeCity.Win.Editors.DropDownButton()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.btn_KReviseButton = New System.Windows.Forms.Button()
        Me.btn_AutoButton = New System.Windows.Forms.Button()
        Me.grp_Info = New System.Windows.Forms.GroupBox()
        Me.lbl_ILmtOut = New System.Windows.Forms.Label()
        Me.lbl_ILmtIn = New System.Windows.Forms.Label()
        Me.lbl_IHeader4 = New System.Windows.Forms.Label()
        Me.lbl_IHeader3 = New System.Windows.Forms.Label()
        Me.lbl_IHeader1 = New System.Windows.Forms.Label()
        Me.lbl_IHeader2 = New System.Windows.Forms.Label()
        Me.lbl_GRituKh2 = New System.Windows.Forms.Label()
        Me.icmb_GTanka = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.grp_Gaku = New System.Windows.Forms.GroupBox()
        Me.lbl_GRituHkn = New System.Windows.Forms.Label()
        Me.lbl_GRituKh1 = New System.Windows.Forms.Label()
        Me.grp_Shukei = New System.Windows.Forms.GroupBox()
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
        Me.tab_List.SuspendLayout()
        Me.tab_p_Guide.SuspendLayout()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_Service.SuspendLayout()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Kouhi.SuspendLayout()
        Me.grp_TKRiyosyaFtnGaku.SuspendLayout()
        CType(Me.inm_foodCostUserWeightedTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_IKeikakuTani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_ServiceDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Tanka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_InsuranceUserWeightedAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseAmountClaimed3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseAmountClaimed2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseAmountClaimed1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_InsuranceAmountClaimed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Hoken_KasanTani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi1_KasanTani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi2_KasanTani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi3_KasanTani, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Info.SuspendLayout()
        CType(Me.icmb_GTanka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Gaku.SuspendLayout()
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
        'ColumnHeaderRenderer2
        '
        ColumnHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer2.Name = "ColumnHeaderRenderer2"
        ColumnHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'RowHeaderRenderer2
        '
        RowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer2.Name = "RowHeaderRenderer2"
        RowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer3
        '
        EnhancedColumnHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer3.Name = "EnhancedColumnHeaderRenderer3"
        EnhancedColumnHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer3.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer4
        '
        EnhancedColumnHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer4.Name = "EnhancedColumnHeaderRenderer4"
        EnhancedColumnHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer4.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer2
        '
        EnhancedRowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer2.Name = "EnhancedRowHeaderRenderer2"
        EnhancedRowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer5
        '
        EnhancedColumnHeaderRenderer5.Name = "EnhancedColumnHeaderRenderer5"
        EnhancedColumnHeaderRenderer5.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer6
        '
        EnhancedColumnHeaderRenderer6.Name = "EnhancedColumnHeaderRenderer6"
        EnhancedColumnHeaderRenderer6.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer3
        '
        EnhancedRowHeaderRenderer3.Name = "EnhancedRowHeaderRenderer3"
        EnhancedRowHeaderRenderer3.TextRotationAngle = 0.0R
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
        'tab_List
        '
        Me.tab_List.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tab_List.Location = New System.Drawing.Point(0, 1)
        Me.tab_List.Name = "tab_List"
        Me.tab_List.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, GrapeCity.Win.Containers.VisualStyle.Office2007, CType(81922, GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_List.Size = New System.Drawing.Size(270, 626)
        Me.tab_List.SizeMode = GrapeCity.Win.Containers.TabSizeMode.Fixed
        Me.tab_List.TabIndex = 11
        Me.tab_List.TabPages.Add(Me.tab_p_Guide)
        Me.tab_List.TabPages.Add(Me.tab_p_Service)
        Me.tab_List.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, CType(Nothing, System.Drawing.Font), GrapeCity.Win.Common.TextEffect.Flat, GrapeCity.Win.Common.TextHAlign.Left, GrapeCity.Win.Common.TextVAlign.Top, GrapeCity.Win.Common.ImageAlign.Left, GrapeCity.Win.Common.TextWrapMode.None, GrapeCity.Win.Common.EllipsisMode.None, CType(Nothing, GrapeCity.Win.Common.PatternEffect), CType(Nothing, GrapeCity.Win.Common.GradientEffect), New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 18))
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
        Me.WebBrowser.Name = "WebBrowser"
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
        Me.spr_List.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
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
        NamedStyle1.Renderer = ColumnHeaderRenderer2
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Renderer = RowHeaderRenderer2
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
        NamedStyle4.Renderer = EnhancedColumnHeaderRenderer6
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Renderer = EnhancedColumnHeaderRenderer5
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Renderer = EnhancedRowHeaderRenderer3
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
        Me.spr_List.Size = New System.Drawing.Size(251, 334)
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
        Me.spr_List_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr_List_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(0).Label = "ｺｰﾄﾞ"
        Me.spr_List_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_List_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(0).Width = 40.0!
        TextCellType2.MaxLength = 32
        Me.spr_List_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.spr_List_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_List_Sheet1.Columns.Get(1).Label = "サービス種類"
        Me.spr_List_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_List_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(1).Width = 146.0!
        Me.spr_List_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(2).Label = "集計済"
        Me.spr_List_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_List_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_List_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_List_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_List_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_List_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_List_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_List_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grp_Kouhi
        '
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
        Me.grp_Kouhi.Size = New System.Drawing.Size(249, 94)
        Me.grp_Kouhi.TabIndex = 1
        Me.grp_Kouhi.TabStop = False
        Me.grp_Kouhi.Text = "公費情報"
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
        'lbl_BenefitRate2
        '
        Me.lbl_BenefitRate2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_BenefitRate2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitRate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_BenefitRate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_BenefitRate2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_BenefitRate2.Location = New System.Drawing.Point(136, 42)
        Me.lbl_BenefitRate2.Name = "lbl_BenefitRate2"
        Me.lbl_BenefitRate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BenefitRate2.Size = New System.Drawing.Size(51, 20)
        Me.lbl_BenefitRate2.TabIndex = 6
        Me.lbl_BenefitRate2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_BenefitRate3
        '
        Me.lbl_BenefitRate3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_BenefitRate3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitRate3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_BenefitRate3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_BenefitRate3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_BenefitRate3.Location = New System.Drawing.Point(188, 42)
        Me.lbl_BenefitRate3.Name = "lbl_BenefitRate3"
        Me.lbl_BenefitRate3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BenefitRate3.Size = New System.Drawing.Size(51, 20)
        Me.lbl_BenefitRate3.TabIndex = 7
        Me.lbl_BenefitRate3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_Title.Location = New System.Drawing.Point(278, 4)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(531, 34)
        Me.ctrl_Title.TabIndex = 12
        Me.ctrl_Title.TabStop = False
        '
        'lbl_GRituKh3
        '
        Me.lbl_GRituKh3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituKh3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituKh3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GRituKh3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituKh3.Location = New System.Drawing.Point(326, 77)
        Me.lbl_GRituKh3.Name = "lbl_GRituKh3"
        Me.lbl_GRituKh3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituKh3.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GRituKh3.TabIndex = 17
        Me.lbl_GRituKh3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Hoken
        '
        Me.lbl_Hoken.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hoken.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hoken.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Hoken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Hoken.Location = New System.Drawing.Point(119, 14)
        Me.lbl_Hoken.Name = "lbl_Hoken"
        Me.lbl_Hoken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Hoken.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Hoken.TabIndex = 0
        Me.lbl_Hoken.Text = "保険"
        Me.lbl_Hoken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_GHeader2
        '
        Me.lbl_GHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GHeader2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GHeader2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GHeader2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_GHeader2.Location = New System.Drawing.Point(8, 56)
        Me.lbl_GHeader2.Name = "lbl_GHeader2"
        Me.lbl_GHeader2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GHeader2.Size = New System.Drawing.Size(110, 20)
        Me.lbl_GHeader2.TabIndex = 9
        Me.lbl_GHeader2.Text = "単位数単価"
        Me.lbl_GHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GHeader1
        '
        Me.lbl_GHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GHeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GHeader1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GHeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_GHeader1.Location = New System.Drawing.Point(8, 35)
        Me.lbl_GHeader1.Name = "lbl_GHeader1"
        Me.lbl_GHeader1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GHeader1.Size = New System.Drawing.Size(110, 20)
        Me.lbl_GHeader1.TabIndex = 4
        Me.lbl_GHeader1.Text = "給付単位数"
        Me.lbl_GHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kouhi3
        '
        Me.lbl_Kouhi3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kouhi3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi3.Location = New System.Drawing.Point(326, 14)
        Me.lbl_Kouhi3.Name = "lbl_Kouhi3"
        Me.lbl_Kouhi3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi3.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Kouhi3.TabIndex = 3
        Me.lbl_Kouhi3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi2
        '
        Me.lbl_Kouhi2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kouhi2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi2.Location = New System.Drawing.Point(257, 14)
        Me.lbl_Kouhi2.Name = "lbl_Kouhi2"
        Me.lbl_Kouhi2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Kouhi2.TabIndex = 2
        Me.lbl_Kouhi2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi1
        '
        Me.lbl_Kouhi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kouhi1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi1.Location = New System.Drawing.Point(188, 14)
        Me.lbl_Kouhi1.Name = "lbl_Kouhi1"
        Me.lbl_Kouhi1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Kouhi1.TabIndex = 1
        Me.lbl_Kouhi1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_GHeader4
        '
        Me.lbl_GHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GHeader4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GHeader4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GHeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GHeader4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_GHeader4.Location = New System.Drawing.Point(8, 98)
        Me.lbl_GHeader4.Name = "lbl_GHeader4"
        Me.lbl_GHeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GHeader4.Size = New System.Drawing.Size(110, 20)
        Me.lbl_GHeader4.TabIndex = 18
        Me.lbl_GHeader4.Text = "請求額"
        Me.lbl_GHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GHeader5
        '
        Me.lbl_GHeader5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GHeader5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GHeader5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GHeader5.ForeColor = System.Drawing.Color.Blue
        Me.lbl_GHeader5.Location = New System.Drawing.Point(8, 119)
        Me.lbl_GHeader5.Name = "lbl_GHeader5"
        Me.lbl_GHeader5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GHeader5.Size = New System.Drawing.Size(110, 20)
        Me.lbl_GHeader5.TabIndex = 23
        Me.lbl_GHeader5.Text = "負担額"
        Me.lbl_GHeader5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GHeader3
        '
        Me.lbl_GHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GHeader3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GHeader3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GHeader3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_GHeader3.Location = New System.Drawing.Point(8, 77)
        Me.lbl_GHeader3.Name = "lbl_GHeader3"
        Me.lbl_GHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GHeader3.Size = New System.Drawing.Size(110, 20)
        Me.lbl_GHeader3.TabIndex = 13
        Me.lbl_GHeader3.Text = "給付率"
        Me.lbl_GHeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Tani
        '
        Me.lbl_Tani.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tani.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Tani.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Tani.Location = New System.Drawing.Point(180, 60)
        Me.lbl_Tani.Name = "lbl_Tani"
        Me.lbl_Tani.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Tani.Size = New System.Drawing.Size(72, 12)
        Me.lbl_Tani.TabIndex = 11
        Me.lbl_Tani.Text = "（円/単位）"
        Me.lbl_Tani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TotalUnitage
        '
        Me.lbl_TotalUnitage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_TotalUnitage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TotalUnitage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_TotalUnitage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_TotalUnitage.Location = New System.Drawing.Point(119, 35)
        Me.lbl_TotalUnitage.Name = "lbl_TotalUnitage"
        Me.lbl_TotalUnitage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_TotalUnitage.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TotalUnitage.TabIndex = 5
        Me.lbl_TotalUnitage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GTniKh1
        '
        Me.lbl_GTniKh1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GTniKh1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GTniKh1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GTniKh1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GTniKh1.Location = New System.Drawing.Point(188, 35)
        Me.lbl_GTniKh1.Name = "lbl_GTniKh1"
        Me.lbl_GTniKh1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GTniKh1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GTniKh1.TabIndex = 6
        Me.lbl_GTniKh1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GTniKh2
        '
        Me.lbl_GTniKh2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GTniKh2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GTniKh2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GTniKh2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GTniKh2.Location = New System.Drawing.Point(257, 35)
        Me.lbl_GTniKh2.Name = "lbl_GTniKh2"
        Me.lbl_GTniKh2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GTniKh2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GTniKh2.TabIndex = 7
        Me.lbl_GTniKh2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GTniKh3
        '
        Me.lbl_GTniKh3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GTniKh3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GTniKh3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GTniKh3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GTniKh3.Location = New System.Drawing.Point(326, 35)
        Me.lbl_GTniKh3.Name = "lbl_GTniKh3"
        Me.lbl_GTniKh3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GTniKh3.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GTniKh3.TabIndex = 8
        Me.lbl_GTniKh3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Comment2
        '
        Me.lbl_Comment2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Comment2.Location = New System.Drawing.Point(462, 163)
        Me.lbl_Comment2.Name = "lbl_Comment2"
        Me.lbl_Comment2.Size = New System.Drawing.Size(25, 18)
        Me.lbl_Comment2.TabIndex = 8
        Me.lbl_Comment2.Text = "↓"
        Me.lbl_Comment2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Comment1
        '
        Me.lbl_Comment1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Comment1.Location = New System.Drawing.Point(462, 80)
        Me.lbl_Comment1.Name = "lbl_Comment1"
        Me.lbl_Comment1.Size = New System.Drawing.Size(25, 18)
        Me.lbl_Comment1.TabIndex = 6
        Me.lbl_Comment1.Text = "↓"
        Me.lbl_Comment1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_FReviseButton
        '
        Me.btn_FReviseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_FReviseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_FReviseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_FReviseButton.Location = New System.Drawing.Point(428, 196)
        Me.btn_FReviseButton.Name = "btn_FReviseButton"
        Me.btn_FReviseButton.Size = New System.Drawing.Size(92, 25)
        Me.btn_FReviseButton.TabIndex = 9
        Me.btn_FReviseButton.Text = "負担額 補正"
        Me.btn_FReviseButton.UseVisualStyleBackColor = False
        '
        'grp_TKRiyosyaFtnGaku
        '
        Me.grp_TKRiyosyaFtnGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.lbl_TKRFSyokuhiKyojuhi)
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.inm_foodCostUserWeightedTotal)
        Me.grp_TKRiyosyaFtnGaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TKRiyosyaFtnGaku.Location = New System.Drawing.Point(12, 298)
        Me.grp_TKRiyosyaFtnGaku.Name = "grp_TKRiyosyaFtnGaku"
        Me.grp_TKRiyosyaFtnGaku.Size = New System.Drawing.Size(404, 46)
        Me.grp_TKRiyosyaFtnGaku.TabIndex = 4
        Me.grp_TKRiyosyaFtnGaku.TabStop = False
        Me.grp_TKRiyosyaFtnGaku.Text = "社会福祉法人用 利用者負担額"
        Me.grp_TKRiyosyaFtnGaku.Visible = False
        '
        'lbl_TKRFSyokuhiKyojuhi
        '
        Me.lbl_TKRFSyokuhiKyojuhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKRFSyokuhiKyojuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKRFSyokuhiKyojuhi.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKRFSyokuhiKyojuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKRFSyokuhiKyojuhi.Location = New System.Drawing.Point(8, 16)
        Me.lbl_TKRFSyokuhiKyojuhi.Name = "lbl_TKRFSyokuhiKyojuhi"
        Me.lbl_TKRFSyokuhiKyojuhi.Size = New System.Drawing.Size(110, 20)
        Me.lbl_TKRFSyokuhiKyojuhi.TabIndex = 0
        Me.lbl_TKRFSyokuhiKyojuhi.Text = "食費・居住費"
        Me.lbl_TKRFSyokuhiKyojuhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_foodCostUserWeightedTotal
        '
        Me.inm_foodCostUserWeightedTotal.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_foodCostUserWeightedTotal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_foodCostUserWeightedTotal.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_foodCostUserWeightedTotal.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField1})
        Me.inm_foodCostUserWeightedTotal.DropDown.AllowDrop = False
        Me.inm_foodCostUserWeightedTotal.Fields.DecimalPart.MaxDigits = 0
        Me.inm_foodCostUserWeightedTotal.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_foodCostUserWeightedTotal.Fields.IntegerPart.MaxDigits = 8
        Me.inm_foodCostUserWeightedTotal.Fields.IntegerPart.MinDigits = 1
        Me.inm_foodCostUserWeightedTotal.Fields.SignPrefix.NegativePattern = ""
        Me.inm_foodCostUserWeightedTotal.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_foodCostUserWeightedTotal.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_foodCostUserWeightedTotal.HighlightText = True
        Me.inm_foodCostUserWeightedTotal.Location = New System.Drawing.Point(119, 16)
        Me.inm_foodCostUserWeightedTotal.Name = "inm_foodCostUserWeightedTotal"
        Me.inm_foodCostUserWeightedTotal.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_foodCostUserWeightedTotal, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_foodCostUserWeightedTotal}, New String() {"SetZero"}))
        Me.inm_foodCostUserWeightedTotal.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.inm_foodCostUserWeightedTotal.Size = New System.Drawing.Size(70, 20)
        Me.inm_foodCostUserWeightedTotal.Spin.Increment = 0
        Me.inm_foodCostUserWeightedTotal.Spin.SpinOnKeys = False
        Me.inm_foodCostUserWeightedTotal.TabIndex = 1
        ValueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_foodCostUserWeightedTotal).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        InvalidRange1.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_foodCostUserWeightedTotal).AddRange(New Object() {InvalidRange1})
        Me.inm_foodCostUserWeightedTotal.Value = Nothing
        Me.inm_foodCostUserWeightedTotal.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ctrl_ScreenSwitchControl
        '
        Me.ctrl_ScreenSwitchControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_ScreenSwitchControl.btn_EndEnabled = False
        Me.ctrl_ScreenSwitchControl.btn_NextEnabled = True
        Me.ctrl_ScreenSwitchControl.CurrentMode = Solratra.Zalvaria.Jigyosyo.UI.Invoice.PageMode.Creation
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(447, 599)
        Me.ctrl_ScreenSwitchControl.MaxPage = 4
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl.ScreenType.Syukei
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(354, 21)
        Me.ctrl_ScreenSwitchControl.TabIndex = 10
        '
        'inm_IKeikakuTani
        '
        Me.inm_IKeikakuTani.BackColor = System.Drawing.Color.White
        Me.inm_IKeikakuTani.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_IKeikakuTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_IKeikakuTani.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {3, 0}
        Me.inm_IKeikakuTani.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField2})
        Me.inm_IKeikakuTani.DropDown.AllowDrop = False
        Me.inm_IKeikakuTani.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_IKeikakuTani.Fields.DecimalPart.MaxDigits = 0
        Me.inm_IKeikakuTani.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_IKeikakuTani.Fields.IntegerPart.MaxDigits = 6
        Me.inm_IKeikakuTani.Fields.IntegerPart.MinDigits = 1
        Me.inm_IKeikakuTani.Fields.SignPrefix.NegativePattern = ""
        Me.inm_IKeikakuTani.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_IKeikakuTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_IKeikakuTani.HighlightText = True
        Me.inm_IKeikakuTani.Location = New System.Drawing.Point(119, 35)
        Me.inm_IKeikakuTani.Name = "inm_IKeikakuTani"
        Me.inm_IKeikakuTani.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_IKeikakuTani, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_IKeikakuTani}, New String() {"SetZero"}))
        Me.inm_IKeikakuTani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.inm_IKeikakuTani.Size = New System.Drawing.Size(60, 20)
        Me.inm_IKeikakuTani.Spin.Increment = 0
        Me.inm_IKeikakuTani.Spin.SpinOnKeys = False
        Me.inm_IKeikakuTani.TabIndex = 3
        ValueProcess2.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_IKeikakuTani).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        InvalidRange2.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_IKeikakuTani).AddRange(New Object() {InvalidRange2})
        Me.inm_IKeikakuTani.Value = Nothing
        Me.inm_IKeikakuTani.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_ServiceDays
        '
        Me.inm_ServiceDays.BackColor = System.Drawing.Color.White
        Me.inm_ServiceDays.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_ServiceDays.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_ServiceDays.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {0}
        Me.inm_ServiceDays.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField3})
        Me.inm_ServiceDays.DropDown.AllowDrop = False
        Me.inm_ServiceDays.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_ServiceDays.Fields.DecimalPart.MaxDigits = 0
        Me.inm_ServiceDays.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_ServiceDays.Fields.IntegerPart.MaxDigits = 2
        Me.inm_ServiceDays.Fields.IntegerPart.MinDigits = 1
        Me.inm_ServiceDays.Fields.SignPrefix.NegativePattern = ""
        Me.inm_ServiceDays.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_ServiceDays.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_ServiceDays.HighlightText = True
        Me.inm_ServiceDays.Location = New System.Drawing.Point(119, 14)
        Me.inm_ServiceDays.Name = "inm_ServiceDays"
        Me.inm_ServiceDays.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_ServiceDays, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_ServiceDays}, New String() {"SetZero"}))
        Me.inm_ServiceDays.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.inm_ServiceDays.Size = New System.Drawing.Size(29, 20)
        Me.inm_ServiceDays.TabIndex = 1
        ValueProcess3.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_ServiceDays).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess3})
        InvalidRange3.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        InvalidRange3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_ServiceDays).AddRange(New Object() {InvalidRange3})
        Me.inm_ServiceDays.Value = Nothing
        Me.inm_ServiceDays.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_PublicExpenseUserWeightedAmount3
        '
        Me.inm_PublicExpenseUserWeightedAmount3.BackColor = System.Drawing.Color.White
        Me.inm_PublicExpenseUserWeightedAmount3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PublicExpenseUserWeightedAmount3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseUserWeightedAmount3.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField4.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseUserWeightedAmount3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField4})
        Me.inm_PublicExpenseUserWeightedAmount3.DropDown.AllowDrop = False
        Me.inm_PublicExpenseUserWeightedAmount3.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.IntegerPart.MinDigits = 1
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PublicExpenseUserWeightedAmount3.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_PublicExpenseUserWeightedAmount3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseUserWeightedAmount3.HighlightText = True
        Me.inm_PublicExpenseUserWeightedAmount3.Location = New System.Drawing.Point(326, 119)
        Me.inm_PublicExpenseUserWeightedAmount3.Name = "inm_PublicExpenseUserWeightedAmount3"
        Me.inm_PublicExpenseUserWeightedAmount3.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PublicExpenseUserWeightedAmount3, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PublicExpenseUserWeightedAmount3}, New String() {"SetZero"}))
        Me.inm_PublicExpenseUserWeightedAmount3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton14})
        Me.inm_PublicExpenseUserWeightedAmount3.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseUserWeightedAmount3.Spin.Increment = 0
        Me.inm_PublicExpenseUserWeightedAmount3.Spin.SpinOnKeys = False
        Me.inm_PublicExpenseUserWeightedAmount3.TabIndex = 27
        ValueProcess4.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PublicExpenseUserWeightedAmount3).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess4})
        InvalidRange4.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange4.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PublicExpenseUserWeightedAmount3).AddRange(New Object() {InvalidRange4})
        Me.inm_PublicExpenseUserWeightedAmount3.Value = Nothing
        Me.inm_PublicExpenseUserWeightedAmount3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton14
        '
        Me.DropDownButton14.Name = "DropDownButton14"
        Me.DropDownButton14.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_PublicExpenseUserWeightedAmount2
        '
        Me.inm_PublicExpenseUserWeightedAmount2.BackColor = System.Drawing.Color.White
        Me.inm_PublicExpenseUserWeightedAmount2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PublicExpenseUserWeightedAmount2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseUserWeightedAmount2.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField5.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseUserWeightedAmount2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField5})
        Me.inm_PublicExpenseUserWeightedAmount2.DropDown.AllowDrop = False
        Me.inm_PublicExpenseUserWeightedAmount2.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.IntegerPart.MinDigits = 1
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PublicExpenseUserWeightedAmount2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_PublicExpenseUserWeightedAmount2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseUserWeightedAmount2.HighlightText = True
        Me.inm_PublicExpenseUserWeightedAmount2.Location = New System.Drawing.Point(257, 119)
        Me.inm_PublicExpenseUserWeightedAmount2.Name = "inm_PublicExpenseUserWeightedAmount2"
        Me.inm_PublicExpenseUserWeightedAmount2.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PublicExpenseUserWeightedAmount2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PublicExpenseUserWeightedAmount2}, New String() {"SetZero"}))
        Me.inm_PublicExpenseUserWeightedAmount2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton12})
        Me.inm_PublicExpenseUserWeightedAmount2.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseUserWeightedAmount2.Spin.Increment = 0
        Me.inm_PublicExpenseUserWeightedAmount2.Spin.SpinOnKeys = False
        Me.inm_PublicExpenseUserWeightedAmount2.TabIndex = 26
        ValueProcess5.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PublicExpenseUserWeightedAmount2).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess5})
        InvalidRange5.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange5.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PublicExpenseUserWeightedAmount2).AddRange(New Object() {InvalidRange5})
        Me.inm_PublicExpenseUserWeightedAmount2.Value = Nothing
        Me.inm_PublicExpenseUserWeightedAmount2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton12
        '
        Me.DropDownButton12.Name = "DropDownButton12"
        Me.DropDownButton12.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_PublicExpenseUserWeightedAmount1
        '
        Me.inm_PublicExpenseUserWeightedAmount1.BackColor = System.Drawing.Color.White
        Me.inm_PublicExpenseUserWeightedAmount1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PublicExpenseUserWeightedAmount1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseUserWeightedAmount1.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField6.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseUserWeightedAmount1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField6})
        Me.inm_PublicExpenseUserWeightedAmount1.DropDown.AllowDrop = False
        Me.inm_PublicExpenseUserWeightedAmount1.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.IntegerPart.MinDigits = 1
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PublicExpenseUserWeightedAmount1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_PublicExpenseUserWeightedAmount1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseUserWeightedAmount1.HighlightText = True
        Me.inm_PublicExpenseUserWeightedAmount1.Location = New System.Drawing.Point(188, 119)
        Me.inm_PublicExpenseUserWeightedAmount1.Name = "inm_PublicExpenseUserWeightedAmount1"
        Me.inm_PublicExpenseUserWeightedAmount1.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PublicExpenseUserWeightedAmount1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PublicExpenseUserWeightedAmount1}, New String() {"SetZero"}))
        Me.inm_PublicExpenseUserWeightedAmount1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.inm_PublicExpenseUserWeightedAmount1.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseUserWeightedAmount1.Spin.Increment = 0
        Me.inm_PublicExpenseUserWeightedAmount1.Spin.SpinOnKeys = False
        Me.inm_PublicExpenseUserWeightedAmount1.TabIndex = 25
        ValueProcess6.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PublicExpenseUserWeightedAmount1).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess6})
        InvalidRange6.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange6.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PublicExpenseUserWeightedAmount1).AddRange(New Object() {InvalidRange6})
        Me.inm_PublicExpenseUserWeightedAmount1.Value = Nothing
        Me.inm_PublicExpenseUserWeightedAmount1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton10
        '
        Me.DropDownButton10.Name = "DropDownButton10"
        Me.DropDownButton10.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Tanka
        '
        Me.inm_Tanka.BackColor = System.Drawing.Color.White
        Me.inm_Tanka.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Tanka.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tanka.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField7.GroupSizes = New Integer() {0}
        NumberDecimalPartDisplayField1.MaxDigits = 2
        NumberDecimalPartDisplayField1.MinDigits = 2
        Me.inm_Tanka.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField7, NumberDecimalSeparatorDisplayField1, NumberDecimalPartDisplayField1})
        Me.inm_Tanka.DropDown.AllowDrop = False
        Me.inm_Tanka.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Tanka.Fields.DecimalPart.MaxDigits = 2
        Me.inm_Tanka.Fields.DecimalPart.MinDigits = 2
        Me.inm_Tanka.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_Tanka.Fields.IntegerPart.MaxDigits = 2
        Me.inm_Tanka.Fields.IntegerPart.MinDigits = 1
        Me.inm_Tanka.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Tanka.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Tanka.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Tanka.HighlightText = True
        Me.inm_Tanka.Location = New System.Drawing.Point(256, 56)
        Me.inm_Tanka.Name = "inm_Tanka"
        Me.inm_Tanka.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Tanka, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Tanka}, New String() {"SetZero"}))
        Me.inm_Tanka.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.inm_Tanka.Size = New System.Drawing.Size(69, 20)
        Me.inm_Tanka.Spin.Increment = 0
        Me.inm_Tanka.Spin.SpinOnKeys = False
        Me.inm_Tanka.TabIndex = 12
        ValueProcess7.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Tanka).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess7})
        InvalidRange7.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        InvalidRange7.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Tanka).AddRange(New Object() {InvalidRange7})
        Me.inm_Tanka.Value = Nothing
        Me.inm_Tanka.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_InsuranceUserWeightedAmount
        '
        Me.inm_InsuranceUserWeightedAmount.BackColor = System.Drawing.Color.White
        Me.inm_InsuranceUserWeightedAmount.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_InsuranceUserWeightedAmount.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_InsuranceUserWeightedAmount.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField8.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_InsuranceUserWeightedAmount.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField8})
        Me.inm_InsuranceUserWeightedAmount.DropDown.AllowDrop = False
        Me.inm_InsuranceUserWeightedAmount.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_InsuranceUserWeightedAmount.Fields.DecimalPart.MaxDigits = 0
        Me.inm_InsuranceUserWeightedAmount.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_InsuranceUserWeightedAmount.Fields.IntegerPart.MaxDigits = 7
        Me.inm_InsuranceUserWeightedAmount.Fields.IntegerPart.MinDigits = 1
        Me.inm_InsuranceUserWeightedAmount.Fields.SignPrefix.NegativePattern = ""
        Me.inm_InsuranceUserWeightedAmount.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_InsuranceUserWeightedAmount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_InsuranceUserWeightedAmount.HighlightText = True
        Me.inm_InsuranceUserWeightedAmount.Location = New System.Drawing.Point(119, 119)
        Me.inm_InsuranceUserWeightedAmount.Name = "inm_InsuranceUserWeightedAmount"
        Me.inm_InsuranceUserWeightedAmount.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_InsuranceUserWeightedAmount, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_InsuranceUserWeightedAmount}, New String() {"SetZero"}))
        Me.inm_InsuranceUserWeightedAmount.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.inm_InsuranceUserWeightedAmount.Size = New System.Drawing.Size(69, 20)
        Me.inm_InsuranceUserWeightedAmount.Spin.Increment = 0
        Me.inm_InsuranceUserWeightedAmount.Spin.SpinOnKeys = False
        Me.inm_InsuranceUserWeightedAmount.TabIndex = 24
        ValueProcess8.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_InsuranceUserWeightedAmount).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess8})
        InvalidRange8.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange8.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_InsuranceUserWeightedAmount).AddRange(New Object() {InvalidRange8})
        Me.inm_InsuranceUserWeightedAmount.Value = Nothing
        Me.inm_InsuranceUserWeightedAmount.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton8
        '
        Me.DropDownButton8.Name = "DropDownButton8"
        Me.DropDownButton8.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_PublicExpenseAmountClaimed3
        '
        Me.inm_PublicExpenseAmountClaimed3.BackColor = System.Drawing.Color.White
        Me.inm_PublicExpenseAmountClaimed3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PublicExpenseAmountClaimed3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseAmountClaimed3.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField9.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseAmountClaimed3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField9})
        Me.inm_PublicExpenseAmountClaimed3.DropDown.AllowDrop = False
        Me.inm_PublicExpenseAmountClaimed3.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseAmountClaimed3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseAmountClaimed3.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseAmountClaimed3.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseAmountClaimed3.Fields.IntegerPart.MinDigits = 1
        Me.inm_PublicExpenseAmountClaimed3.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PublicExpenseAmountClaimed3.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_PublicExpenseAmountClaimed3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseAmountClaimed3.HighlightText = True
        Me.inm_PublicExpenseAmountClaimed3.Location = New System.Drawing.Point(326, 98)
        Me.inm_PublicExpenseAmountClaimed3.Name = "inm_PublicExpenseAmountClaimed3"
        Me.inm_PublicExpenseAmountClaimed3.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PublicExpenseAmountClaimed3, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PublicExpenseAmountClaimed3}, New String() {"SetZero"}))
        Me.inm_PublicExpenseAmountClaimed3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton13})
        Me.inm_PublicExpenseAmountClaimed3.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseAmountClaimed3.Spin.Increment = 0
        Me.inm_PublicExpenseAmountClaimed3.Spin.SpinOnKeys = False
        Me.inm_PublicExpenseAmountClaimed3.TabIndex = 22
        ValueProcess9.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PublicExpenseAmountClaimed3).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess9})
        InvalidRange9.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange9.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PublicExpenseAmountClaimed3).AddRange(New Object() {InvalidRange9})
        Me.inm_PublicExpenseAmountClaimed3.Value = Nothing
        Me.inm_PublicExpenseAmountClaimed3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton13
        '
        Me.DropDownButton13.Name = "DropDownButton13"
        Me.DropDownButton13.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_PublicExpenseAmountClaimed2
        '
        Me.inm_PublicExpenseAmountClaimed2.BackColor = System.Drawing.Color.White
        Me.inm_PublicExpenseAmountClaimed2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PublicExpenseAmountClaimed2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseAmountClaimed2.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField10.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseAmountClaimed2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField10})
        Me.inm_PublicExpenseAmountClaimed2.DropDown.AllowDrop = False
        Me.inm_PublicExpenseAmountClaimed2.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseAmountClaimed2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseAmountClaimed2.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseAmountClaimed2.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseAmountClaimed2.Fields.IntegerPart.MinDigits = 1
        Me.inm_PublicExpenseAmountClaimed2.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PublicExpenseAmountClaimed2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_PublicExpenseAmountClaimed2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseAmountClaimed2.HighlightText = True
        Me.inm_PublicExpenseAmountClaimed2.Location = New System.Drawing.Point(257, 98)
        Me.inm_PublicExpenseAmountClaimed2.Name = "inm_PublicExpenseAmountClaimed2"
        Me.inm_PublicExpenseAmountClaimed2.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PublicExpenseAmountClaimed2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PublicExpenseAmountClaimed2}, New String() {"SetZero"}))
        Me.inm_PublicExpenseAmountClaimed2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton11})
        Me.inm_PublicExpenseAmountClaimed2.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseAmountClaimed2.Spin.Increment = 0
        Me.inm_PublicExpenseAmountClaimed2.Spin.SpinOnKeys = False
        Me.inm_PublicExpenseAmountClaimed2.TabIndex = 21
        ValueProcess10.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PublicExpenseAmountClaimed2).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess10})
        InvalidRange10.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange10.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PublicExpenseAmountClaimed2).AddRange(New Object() {InvalidRange10})
        Me.inm_PublicExpenseAmountClaimed2.Value = Nothing
        Me.inm_PublicExpenseAmountClaimed2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton11
        '
        Me.DropDownButton11.Name = "DropDownButton11"
        Me.DropDownButton11.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_PublicExpenseAmountClaimed1
        '
        Me.inm_PublicExpenseAmountClaimed1.BackColor = System.Drawing.Color.White
        Me.inm_PublicExpenseAmountClaimed1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PublicExpenseAmountClaimed1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseAmountClaimed1.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField11.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseAmountClaimed1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField11})
        Me.inm_PublicExpenseAmountClaimed1.DropDown.AllowDrop = False
        Me.inm_PublicExpenseAmountClaimed1.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseAmountClaimed1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseAmountClaimed1.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_PublicExpenseAmountClaimed1.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseAmountClaimed1.Fields.IntegerPart.MinDigits = 1
        Me.inm_PublicExpenseAmountClaimed1.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PublicExpenseAmountClaimed1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_PublicExpenseAmountClaimed1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PublicExpenseAmountClaimed1.HighlightText = True
        Me.inm_PublicExpenseAmountClaimed1.Location = New System.Drawing.Point(188, 98)
        Me.inm_PublicExpenseAmountClaimed1.Name = "inm_PublicExpenseAmountClaimed1"
        Me.inm_PublicExpenseAmountClaimed1.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PublicExpenseAmountClaimed1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PublicExpenseAmountClaimed1}, New String() {"SetZero"}))
        Me.inm_PublicExpenseAmountClaimed1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.inm_PublicExpenseAmountClaimed1.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseAmountClaimed1.Spin.Increment = 0
        Me.inm_PublicExpenseAmountClaimed1.Spin.SpinOnKeys = False
        Me.inm_PublicExpenseAmountClaimed1.TabIndex = 20
        ValueProcess11.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PublicExpenseAmountClaimed1).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess11})
        InvalidRange11.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange11.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PublicExpenseAmountClaimed1).AddRange(New Object() {InvalidRange11})
        Me.inm_PublicExpenseAmountClaimed1.Value = Nothing
        Me.inm_PublicExpenseAmountClaimed1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton9
        '
        Me.DropDownButton9.Name = "DropDownButton9"
        Me.DropDownButton9.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_InsuranceAmountClaimed
        '
        Me.inm_InsuranceAmountClaimed.BackColor = System.Drawing.Color.White
        Me.inm_InsuranceAmountClaimed.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_InsuranceAmountClaimed.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_InsuranceAmountClaimed.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField12.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_InsuranceAmountClaimed.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField12})
        Me.inm_InsuranceAmountClaimed.DropDown.AllowDrop = False
        Me.inm_InsuranceAmountClaimed.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_InsuranceAmountClaimed.Fields.DecimalPart.MaxDigits = 0
        Me.inm_InsuranceAmountClaimed.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_InsuranceAmountClaimed.Fields.IntegerPart.MaxDigits = 7
        Me.inm_InsuranceAmountClaimed.Fields.IntegerPart.MinDigits = 1
        Me.inm_InsuranceAmountClaimed.Fields.SignPrefix.NegativePattern = ""
        Me.inm_InsuranceAmountClaimed.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_InsuranceAmountClaimed.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_InsuranceAmountClaimed.HighlightText = True
        Me.inm_InsuranceAmountClaimed.Location = New System.Drawing.Point(119, 98)
        Me.inm_InsuranceAmountClaimed.Name = "inm_InsuranceAmountClaimed"
        Me.inm_InsuranceAmountClaimed.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_InsuranceAmountClaimed, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_InsuranceAmountClaimed}, New String() {"SetZero"}))
        Me.inm_InsuranceAmountClaimed.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.inm_InsuranceAmountClaimed.Size = New System.Drawing.Size(69, 20)
        Me.inm_InsuranceAmountClaimed.Spin.Increment = 0
        Me.inm_InsuranceAmountClaimed.Spin.SpinOnKeys = False
        Me.inm_InsuranceAmountClaimed.TabIndex = 19
        ValueProcess12.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_InsuranceAmountClaimed).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess12})
        InvalidRange12.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        InvalidRange12.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_InsuranceAmountClaimed).AddRange(New Object() {InvalidRange12})
        Me.inm_InsuranceAmountClaimed.Value = Nothing
        Me.inm_InsuranceAmountClaimed.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Name = "DropDownButton7"
        Me.DropDownButton7.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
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
        Me.inm_Hoken_KasanTani.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Hoken_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Hoken_KasanTani.HighlightText = True
        Me.inm_Hoken_KasanTani.Location = New System.Drawing.Point(132, 38)
        Me.inm_Hoken_KasanTani.Name = "inm_Hoken_KasanTani"
        Me.inm_Hoken_KasanTani.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Hoken_KasanTani, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Hoken_KasanTani}, New String() {"SetZero"}))
        Me.inm_Hoken_KasanTani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton15})
        Me.inm_Hoken_KasanTani.Size = New System.Drawing.Size(70, 20)
        Me.inm_Hoken_KasanTani.TabIndex = 14
        ValueProcess13.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Hoken_KasanTani).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess13})
        InvalidRange13.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange13.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Hoken_KasanTani).AddRange(New Object() {InvalidRange13})
        Me.inm_Hoken_KasanTani.Value = Nothing
        Me.inm_Hoken_KasanTani.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton15
        '
        Me.DropDownButton15.Name = "DropDownButton15"
        Me.DropDownButton15.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Kouhi1_KasanTani
        '
        Me.inm_Kouhi1_KasanTani.BackColor = System.Drawing.Color.White
        Me.inm_Kouhi1_KasanTani.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Kouhi1_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi1_KasanTani.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField14.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi1_KasanTani.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField14})
        Me.inm_Kouhi1_KasanTani.DropDown.AllowDrop = False
        Me.inm_Kouhi1_KasanTani.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kouhi1_KasanTani.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi1_KasanTani.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi1_KasanTani.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi1_KasanTani.Fields.IntegerPart.MinDigits = 1
        Me.inm_Kouhi1_KasanTani.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Kouhi1_KasanTani.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Kouhi1_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kouhi1_KasanTani.HighlightText = True
        Me.inm_Kouhi1_KasanTani.Location = New System.Drawing.Point(201, 38)
        Me.inm_Kouhi1_KasanTani.Name = "inm_Kouhi1_KasanTani"
        Me.inm_Kouhi1_KasanTani.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Kouhi1_KasanTani, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Kouhi1_KasanTani}, New String() {"SetZero"}))
        Me.inm_Kouhi1_KasanTani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton16})
        Me.inm_Kouhi1_KasanTani.Size = New System.Drawing.Size(70, 20)
        Me.inm_Kouhi1_KasanTani.TabIndex = 15
        ValueProcess14.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Kouhi1_KasanTani).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess14})
        InvalidRange14.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange14.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Kouhi1_KasanTani).AddRange(New Object() {InvalidRange14})
        Me.inm_Kouhi1_KasanTani.Value = Nothing
        Me.inm_Kouhi1_KasanTani.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton16
        '
        Me.DropDownButton16.Name = "DropDownButton16"
        Me.DropDownButton16.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Kouhi2_KasanTani
        '
        Me.inm_Kouhi2_KasanTani.BackColor = System.Drawing.Color.White
        Me.inm_Kouhi2_KasanTani.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Kouhi2_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi2_KasanTani.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField15.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi2_KasanTani.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField15})
        Me.inm_Kouhi2_KasanTani.DropDown.AllowDrop = False
        Me.inm_Kouhi2_KasanTani.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kouhi2_KasanTani.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi2_KasanTani.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi2_KasanTani.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi2_KasanTani.Fields.IntegerPart.MinDigits = 1
        Me.inm_Kouhi2_KasanTani.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Kouhi2_KasanTani.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Kouhi2_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kouhi2_KasanTani.HighlightText = True
        Me.inm_Kouhi2_KasanTani.Location = New System.Drawing.Point(270, 38)
        Me.inm_Kouhi2_KasanTani.Name = "inm_Kouhi2_KasanTani"
        Me.inm_Kouhi2_KasanTani.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Kouhi2_KasanTani, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Kouhi2_KasanTani}, New String() {"SetZero"}))
        Me.inm_Kouhi2_KasanTani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton17})
        Me.inm_Kouhi2_KasanTani.Size = New System.Drawing.Size(70, 20)
        Me.inm_Kouhi2_KasanTani.TabIndex = 16
        ValueProcess15.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Kouhi2_KasanTani).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess15})
        InvalidRange15.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange15.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Kouhi2_KasanTani).AddRange(New Object() {InvalidRange15})
        Me.inm_Kouhi2_KasanTani.Value = Nothing
        Me.inm_Kouhi2_KasanTani.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton17
        '
        Me.DropDownButton17.Name = "DropDownButton17"
        Me.DropDownButton17.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Kouhi3_KasanTani
        '
        Me.inm_Kouhi3_KasanTani.BackColor = System.Drawing.Color.White
        Me.inm_Kouhi3_KasanTani.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Kouhi3_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi3_KasanTani.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField16.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi3_KasanTani.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField16})
        Me.inm_Kouhi3_KasanTani.DropDown.AllowDrop = False
        Me.inm_Kouhi3_KasanTani.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kouhi3_KasanTani.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi3_KasanTani.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi3_KasanTani.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi3_KasanTani.Fields.IntegerPart.MinDigits = 1
        Me.inm_Kouhi3_KasanTani.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Kouhi3_KasanTani.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Kouhi3_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kouhi3_KasanTani.HighlightText = True
        Me.inm_Kouhi3_KasanTani.Location = New System.Drawing.Point(339, 38)
        Me.inm_Kouhi3_KasanTani.Name = "inm_Kouhi3_KasanTani"
        Me.inm_Kouhi3_KasanTani.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Kouhi3_KasanTani, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Kouhi3_KasanTani}, New String() {"SetZero"}))
        Me.inm_Kouhi3_KasanTani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton18})
        Me.inm_Kouhi3_KasanTani.Size = New System.Drawing.Size(70, 20)
        Me.inm_Kouhi3_KasanTani.TabIndex = 17
        ValueProcess16.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Kouhi3_KasanTani).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess16})
        InvalidRange16.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange16.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Kouhi3_KasanTani).AddRange(New Object() {InvalidRange16})
        Me.inm_Kouhi3_KasanTani.Value = Nothing
        Me.inm_Kouhi3_KasanTani.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton18
        '
        Me.DropDownButton18.Name = "DropDownButton18"
        Me.DropDownButton18.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'btn_KReviseButton
        '
        Me.btn_KReviseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_KReviseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_KReviseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_KReviseButton.Location = New System.Drawing.Point(428, 115)
        Me.btn_KReviseButton.Name = "btn_KReviseButton"
        Me.btn_KReviseButton.Size = New System.Drawing.Size(92, 25)
        Me.btn_KReviseButton.TabIndex = 7
        Me.btn_KReviseButton.Text = "公費情報 補正"
        Me.btn_KReviseButton.UseVisualStyleBackColor = False
        '
        'btn_AutoButton
        '
        Me.btn_AutoButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_AutoButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AutoButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_AutoButton.Location = New System.Drawing.Point(428, 33)
        Me.btn_AutoButton.Name = "btn_AutoButton"
        Me.btn_AutoButton.Size = New System.Drawing.Size(92, 25)
        Me.btn_AutoButton.TabIndex = 5
        Me.btn_AutoButton.Text = "自動計算"
        Me.btn_AutoButton.UseVisualStyleBackColor = False
        '
        'grp_Info
        '
        Me.grp_Info.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Info.Controls.Add(Me.inm_IKeikakuTani)
        Me.grp_Info.Controls.Add(Me.inm_ServiceDays)
        Me.grp_Info.Controls.Add(Me.lbl_ILmtOut)
        Me.grp_Info.Controls.Add(Me.lbl_ILmtIn)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader4)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader3)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader1)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader2)
        Me.grp_Info.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Info.Location = New System.Drawing.Point(12, 18)
        Me.grp_Info.Name = "grp_Info"
        Me.grp_Info.Size = New System.Drawing.Size(404, 110)
        Me.grp_Info.TabIndex = 2
        Me.grp_Info.TabStop = False
        '
        'lbl_ILmtOut
        '
        Me.lbl_ILmtOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ILmtOut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ILmtOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_ILmtOut.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ILmtOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_ILmtOut.Location = New System.Drawing.Point(119, 79)
        Me.lbl_ILmtOut.Name = "lbl_ILmtOut"
        Me.lbl_ILmtOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_ILmtOut.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ILmtOut.TabIndex = 7
        Me.lbl_ILmtOut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_ILmtIn
        '
        Me.lbl_ILmtIn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ILmtIn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ILmtIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_ILmtIn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ILmtIn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_ILmtIn.Location = New System.Drawing.Point(119, 58)
        Me.lbl_ILmtIn.Name = "lbl_ILmtIn"
        Me.lbl_ILmtIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_ILmtIn.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ILmtIn.TabIndex = 5
        Me.lbl_ILmtIn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IHeader4
        '
        Me.lbl_IHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_IHeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader4.Location = New System.Drawing.Point(8, 79)
        Me.lbl_IHeader4.Name = "lbl_IHeader4"
        Me.lbl_IHeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader4.Size = New System.Drawing.Size(110, 20)
        Me.lbl_IHeader4.TabIndex = 6
        Me.lbl_IHeader4.Text = "限度額管理対象外"
        Me.lbl_IHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader3
        '
        Me.lbl_IHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_IHeader3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader3.Location = New System.Drawing.Point(8, 58)
        Me.lbl_IHeader3.Name = "lbl_IHeader3"
        Me.lbl_IHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader3.Size = New System.Drawing.Size(110, 20)
        Me.lbl_IHeader3.TabIndex = 4
        Me.lbl_IHeader3.Text = "限度額管理対象"
        Me.lbl_IHeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader1
        '
        Me.lbl_IHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_IHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader1.Location = New System.Drawing.Point(8, 14)
        Me.lbl_IHeader1.Name = "lbl_IHeader1"
        Me.lbl_IHeader1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader1.Size = New System.Drawing.Size(110, 20)
        Me.lbl_IHeader1.TabIndex = 0
        Me.lbl_IHeader1.Text = "サービス実日数"
        Me.lbl_IHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader2
        '
        Me.lbl_IHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_IHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader2.Location = New System.Drawing.Point(8, 35)
        Me.lbl_IHeader2.Name = "lbl_IHeader2"
        Me.lbl_IHeader2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader2.Size = New System.Drawing.Size(110, 20)
        Me.lbl_IHeader2.TabIndex = 2
        Me.lbl_IHeader2.Text = "計画単位数"
        Me.lbl_IHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GRituKh2
        '
        Me.lbl_GRituKh2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituKh2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituKh2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GRituKh2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituKh2.Location = New System.Drawing.Point(257, 77)
        Me.lbl_GRituKh2.Name = "lbl_GRituKh2"
        Me.lbl_GRituKh2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituKh2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GRituKh2.TabIndex = 16
        Me.lbl_GRituKh2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'icmb_GTanka
        '
        Me.icmb_GTanka.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.icmb_GTanka.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_GTanka.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_GTanka.DropDown.AllowResize = False
        Me.icmb_GTanka.DropDownMaxHeight = 98
        Me.icmb_GTanka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_GTanka.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_GTanka.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_GTanka.ListHeaderPane.Height = 19
        Me.icmb_GTanka.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_GTanka.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_GTanka.Location = New System.Drawing.Point(119, 56)
        Me.icmb_GTanka.Name = "icmb_GTanka"
        Me.icmb_GTanka.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.icmb_GTanka.Size = New System.Drawing.Size(69, 20)
        Me.icmb_GTanka.Spin.Increment = 0
        Me.icmb_GTanka.Spin.SpinOnKeys = False
        Me.icmb_GTanka.TabIndex = 10
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'grp_Gaku
        '
        Me.grp_Gaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Gaku.Controls.Add(Me.inm_Tanka)
        Me.grp_Gaku.Controls.Add(Me.icmb_GTanka)
        Me.grp_Gaku.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount3)
        Me.grp_Gaku.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount2)
        Me.grp_Gaku.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount1)
        Me.grp_Gaku.Controls.Add(Me.inm_InsuranceUserWeightedAmount)
        Me.grp_Gaku.Controls.Add(Me.inm_PublicExpenseAmountClaimed3)
        Me.grp_Gaku.Controls.Add(Me.inm_PublicExpenseAmountClaimed2)
        Me.grp_Gaku.Controls.Add(Me.inm_PublicExpenseAmountClaimed1)
        Me.grp_Gaku.Controls.Add(Me.inm_InsuranceAmountClaimed)
        Me.grp_Gaku.Controls.Add(Me.lbl_GRituHkn)
        Me.grp_Gaku.Controls.Add(Me.lbl_GRituKh1)
        Me.grp_Gaku.Controls.Add(Me.lbl_GRituKh2)
        Me.grp_Gaku.Controls.Add(Me.lbl_GRituKh3)
        Me.grp_Gaku.Controls.Add(Me.lbl_Hoken)
        Me.grp_Gaku.Controls.Add(Me.lbl_GHeader2)
        Me.grp_Gaku.Controls.Add(Me.lbl_GHeader1)
        Me.grp_Gaku.Controls.Add(Me.lbl_Kouhi3)
        Me.grp_Gaku.Controls.Add(Me.lbl_Kouhi2)
        Me.grp_Gaku.Controls.Add(Me.lbl_Kouhi1)
        Me.grp_Gaku.Controls.Add(Me.lbl_GHeader4)
        Me.grp_Gaku.Controls.Add(Me.lbl_GHeader5)
        Me.grp_Gaku.Controls.Add(Me.lbl_GHeader3)
        Me.grp_Gaku.Controls.Add(Me.lbl_Tani)
        Me.grp_Gaku.Controls.Add(Me.lbl_TotalUnitage)
        Me.grp_Gaku.Controls.Add(Me.lbl_GTniKh1)
        Me.grp_Gaku.Controls.Add(Me.lbl_GTniKh2)
        Me.grp_Gaku.Controls.Add(Me.lbl_GTniKh3)
        Me.grp_Gaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Gaku.Location = New System.Drawing.Point(12, 136)
        Me.grp_Gaku.Name = "grp_Gaku"
        Me.grp_Gaku.Size = New System.Drawing.Size(404, 153)
        Me.grp_Gaku.TabIndex = 3
        Me.grp_Gaku.TabStop = False
        '
        'lbl_GRituHkn
        '
        Me.lbl_GRituHkn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituHkn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituHkn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GRituHkn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GRituHkn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituHkn.Location = New System.Drawing.Point(119, 77)
        Me.lbl_GRituHkn.Name = "lbl_GRituHkn"
        Me.lbl_GRituHkn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituHkn.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GRituHkn.TabIndex = 14
        Me.lbl_GRituHkn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GRituKh1
        '
        Me.lbl_GRituKh1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituKh1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituKh1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GRituKh1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituKh1.Location = New System.Drawing.Point(188, 77)
        Me.lbl_GRituKh1.Name = "lbl_GRituKh1"
        Me.lbl_GRituKh1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituKh1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GRituKh1.TabIndex = 15
        Me.lbl_GRituKh1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Shukei
        '
        Me.grp_Shukei.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Shukei.Controls.Add(Me.grp_TKRiyosyaFtnGaku)
        Me.grp_Shukei.Controls.Add(Me.lbl_Comment2)
        Me.grp_Shukei.Controls.Add(Me.lbl_Comment1)
        Me.grp_Shukei.Controls.Add(Me.btn_FReviseButton)
        Me.grp_Shukei.Controls.Add(Me.btn_KReviseButton)
        Me.grp_Shukei.Controls.Add(Me.btn_AutoButton)
        Me.grp_Shukei.Controls.Add(Me.grp_Info)
        Me.grp_Shukei.Controls.Add(Me.grp_Gaku)
        Me.grp_Shukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Shukei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Shukei.Location = New System.Drawing.Point(278, 147)
        Me.grp_Shukei.Name = "grp_Shukei"
        Me.grp_Shukei.Size = New System.Drawing.Size(531, 429)
        Me.grp_Shukei.TabIndex = 9
        Me.grp_Shukei.TabStop = False
        Me.grp_Shukei.Text = "集計情報"
        '
        'icmb_Code
        '
        Me.icmb_Code.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Code.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Code.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Code.DropDown.AllowResize = False
        Me.icmb_Code.DropDownMaxHeight = 98
        Me.icmb_Code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Code.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_Code.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        SubItem1.Value = "11 : 訪問介護"
        ListItem1.SubItems.AddRange(New GrapeCity.Win.Editors.SubItem() {SubItem1})
        SubItem2.Value = "44444"
        ListItem2.SubItems.AddRange(New GrapeCity.Win.Editors.SubItem() {SubItem2})
        Me.icmb_Code.Items.AddRange(New GrapeCity.Win.Editors.ListItem() {ListItem1, ListItem2})
        Me.icmb_Code.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Code.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Code.ListHeaderPane.Height = 19
        Me.icmb_Code.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_Code.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_Code.Location = New System.Drawing.Point(392, 44)
        Me.icmb_Code.Name = "icmb_Code"
        Me.icmb_Code.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Code.Size = New System.Drawing.Size(195, 20)
        Me.icmb_Code.TabIndex = 7
        '
        'DropDownButton1
        '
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
        Me.lbl_ServiceKindCode.TabIndex = 6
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
        Me.grp_KouhiKasan.Location = New System.Drawing.Point(277, 70)
        Me.grp_KouhiKasan.Name = "grp_KouhiKasan"
        Me.grp_KouhiKasan.Size = New System.Drawing.Size(531, 68)
        Me.grp_KouhiKasan.TabIndex = 8
        Me.grp_KouhiKasan.TabStop = False
        Me.grp_KouhiKasan.Text = "明細情報追加分"
        '
        'btn_SyGuReviseButton
        '
        Me.btn_SyGuReviseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_SyGuReviseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_SyGuReviseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_SyGuReviseButton.Location = New System.Drawing.Point(429, 17)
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
        'SyukeiHoumonTsuusyoControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_KouhiKasan)
        Me.Controls.Add(Me.icmb_Code)
        Me.Controls.Add(Me.lbl_ServiceKindCode)
        Me.Controls.Add(Me.tab_List)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Controls.Add(Me.grp_Shukei)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "SyukeiHoumonTsuusyoControl"
        Me.Size = New System.Drawing.Size(814, 628)
        Me.tab_List.ResumeLayout(False)
        Me.tab_p_Guide.ResumeLayout(False)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_Service.ResumeLayout(False)
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Kouhi.ResumeLayout(False)
        Me.grp_TKRiyosyaFtnGaku.ResumeLayout(False)
        CType(Me.inm_foodCostUserWeightedTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_IKeikakuTani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_ServiceDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Tanka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_InsuranceUserWeightedAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseAmountClaimed3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseAmountClaimed2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseAmountClaimed1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_InsuranceAmountClaimed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Hoken_KasanTani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi1_KasanTani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi2_KasanTani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi3_KasanTani, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Info.ResumeLayout(False)
        CType(Me.icmb_GTanka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Gaku.ResumeLayout(False)
        Me.grp_Shukei.ResumeLayout(False)
        CType(Me.icmb_Code, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_KouhiKasan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
