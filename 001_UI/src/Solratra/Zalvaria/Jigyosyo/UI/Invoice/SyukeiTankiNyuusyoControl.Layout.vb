Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField5 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField6 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField7 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField8 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField9 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField10 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField11 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField12 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField13 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField14 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField15 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField16 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField17 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField18 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField19 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField20 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField21 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField22 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField23 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField24 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField25 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField26 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField27 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField28 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField29 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField30 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Me.lbl_GRituHkn = New System.Windows.Forms.Label()
        Me.lbl_GRituKh1 = New System.Windows.Forms.Label()
        Me.lbl_GRituKh2 = New System.Windows.Forms.Label()
        Me.lbl_GRituKh3 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lbl_totalUnitage = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lbl_publicExpenseUnitPrice1 = New System.Windows.Forms.Label()
        Me.lbl_UnitPrice = New System.Windows.Forms.Label()
        Me.lbl_TotalLawNo3 = New System.Windows.Forms.Label()
        Me.lbl_TotalLawNo2 = New System.Windows.Forms.Label()
        Me.lbl_TotalLawNo1 = New System.Windows.Forms.Label()
        Me.lbl_publicExpenseUnitPrice2 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lbl_publicExpenseUnitPrice3 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lbl_OwnBurdenAmount1 = New System.Windows.Forms.Label()
        Me.lbl_OwnBurdenAmount2 = New System.Windows.Forms.Label()
        Me.lbl_OwnBurdenAmount3 = New System.Windows.Forms.Label()
        Me.lbl_BenefitRate1 = New System.Windows.Forms.Label()
        Me.lbl_BenefitRate2 = New System.Windows.Forms.Label()
        Me.lbl_BenefitRate3 = New System.Windows.Forms.Label()
        Me.lbl_LawNo1 = New System.Windows.Forms.Label()
        Me.lbl_LawNo2 = New System.Windows.Forms.Label()
        Me.lbl_LawNo3 = New System.Windows.Forms.Label()
        Me.lbl_Kyuhuritsu = New System.Windows.Forms.Label()
        Me.lbl_Honninfutan = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_ILmtIn = New System.Windows.Forms.Label()
        Me.lbl_ILmtOut = New System.Windows.Forms.Label()
        Me.lbl_IHeader4 = New System.Windows.Forms.Label()
        Me.lbl_IHeader3 = New System.Windows.Forms.Label()
        Me.lbl_IHeader2 = New System.Windows.Forms.Label()
        Me.lbl_TokuteiGRituHkn = New System.Windows.Forms.Label()
        Me.lbl_TokuteiGRituKh1 = New System.Windows.Forms.Label()
        Me.lbl_TokuteiGRituKh2 = New System.Windows.Forms.Label()
        Me.lbl_TokuteiGRituKh3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_insuranceTradingVolumeUnitPrice = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl_publicExpenseTradingVolumeUnitPrice1 = New System.Windows.Forms.Label()
        Me.lbl_TokuteiTotalLawNo3 = New System.Windows.Forms.Label()
        Me.lbl_TokuteiTotalLawNo2 = New System.Windows.Forms.Label()
        Me.lbl_TokuteiTotalLawNo1 = New System.Windows.Forms.Label()
        Me.lbl_publicExpenseTradingVolumeUnitPrice2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lbl_publicExpenseTradingVolumeUnitPrice3 = New System.Windows.Forms.Label()
        Me.lbl_Hoken_Kasan = New System.Windows.Forms.Label()
        Me.lbl_Kouhi3_Kasan = New System.Windows.Forms.Label()
        Me.lbl_Kouhi2_Kasan = New System.Windows.Forms.Label()
        Me.lbl_Kouhi1_Kasan = New System.Windows.Forms.Label()
        Me.inm_PublicExpenseAmountClaimed1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator()
        Me.inm_InsuranceAmountClaimed = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseAmountClaimed2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseUserWeightedAmount2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseUserWeightedAmount3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.inm_PublicExpenseUserWeightedAmount1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_InsuranceUserWeightedAmount = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseAmountClaimed3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ctrl_Title = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.TitleControl()
        Me.tab_List = New GrapeCity.Win.Containers.GcTabControl()
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage()
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser()
        Me.tab_p_Service = New GrapeCity.Win.Containers.GcTabPage()
        Me.spr_List = New FarPoint.Win.Spread.FpSpread()
        Me.spr_List_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grp_Kouhi = New System.Windows.Forms.GroupBox()
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton16 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_insuranceTradingVolumeUserWeightedAmount = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton14 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton17 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_publicExpenseTradingVolumeAmountClaimed3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton13 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_foodCostUserWeightedTotal = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton18 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton15 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_publicExpenseTradingVolumeAmountClaimed1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton11 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_IKeikakuTani = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_publicExpenseTradingVolumeAmountClaimed2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton12 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_insuranceTradingVolumeAmountClaimed = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ctrl_ScreenSwitchControl = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl()
        Me.ttp_Buttons = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_KinkyuTokutei = New System.Windows.Forms.Button()
        Me.btn_TokuteiNyusyo = New System.Windows.Forms.Button()
        Me.lbl_Comment2 = New System.Windows.Forms.Label()
        Me.lbl_Comment1 = New System.Windows.Forms.Label()
        Me.btn_FReviseButton = New System.Windows.Forms.Button()
        Me.btn_KReviseButton = New System.Windows.Forms.Button()
        Me.btn_AutoButton = New System.Windows.Forms.Button()
        Me.grp_Info = New System.Windows.Forms.GroupBox()
        Me.lbl_TKRFSyokuhiKyojuhi = New System.Windows.Forms.Label()
        Me.grp_Shukei = New System.Windows.Forms.GroupBox()
        Me.grp_TKRiyosyaFtnGaku = New System.Windows.Forms.GroupBox()
        Me.grp_TradingVolume = New System.Windows.Forms.GroupBox()
        Me.icmb_Kasan_m2 = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton24 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi1_KasanTani_m2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton25 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi2_KasanTani_m2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton26 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Hoken_KasanTani_m2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton28 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi3_KasanTani_m2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton29 = New GrapeCity.Win.Editors.DropDownButton()
        Me.icmb_Kasan_m3 = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton30 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi1_KasanTani_m3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton31 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi2_KasanTani_m3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton32 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Hoken_KasanTani_m3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton33 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi3_KasanTani_m3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton34 = New GrapeCity.Win.Editors.DropDownButton()
        Me.Lbl_ToMakeScrollBarShow = New System.Windows.Forms.Label()
        Me.icmb_Kasan_m1 = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton27 = New GrapeCity.Win.Editors.DropDownButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.inm_Kouhi3_KasanTani_m1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton20 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi2_KasanTani_m1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton21 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kouhi1_KasanTani_m1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton22 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Hoken_KasanTani_m1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton23 = New GrapeCity.Win.Editors.DropDownButton()
        Me.icmb_Code = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton19 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_ServiceKindCode = New System.Windows.Forms.Label()
        Me.grp_KouhiKasan = New System.Windows.Forms.GroupBox()
        Me.btn_SyGuReviseButton = New System.Windows.Forms.Button()
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Code, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Kasan_m1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Hoken_KasanTani_m1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi1_KasanTani_m1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi2_KasanTani_m1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi3_KasanTani_m1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Kasan_m2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Hoken_KasanTani_m2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi1_KasanTani_m2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi2_KasanTani_m2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi3_KasanTani_m2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Kasan_m3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Hoken_KasanTani_m3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi1_KasanTani_m3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi2_KasanTani_m3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kouhi3_KasanTani_m3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_IKeikakuTani, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_InsuranceAmountClaimed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseAmountClaimed1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseAmountClaimed2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseAmountClaimed3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_InsuranceUserWeightedAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_insuranceTradingVolumeAmountClaimed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_publicExpenseTradingVolumeAmountClaimed1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_publicExpenseTradingVolumeAmountClaimed2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_publicExpenseTradingVolumeAmountClaimed3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_insuranceTradingVolumeUserWeightedAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_publicExpenseTradingVolumeUserWeightedAmount1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_publicExpenseTradingVolumeUserWeightedAmount2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_publicExpenseTradingVolumeUserWeightedAmount3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_foodCostUserWeightedTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_List.SuspendLayout()
        Me.tab_p_Guide.SuspendLayout()
        Me.tab_p_Service.SuspendLayout()
        Me.grp_Kouhi.SuspendLayout()
        Me.grp_KouhiKasan.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grp_Shukei.SuspendLayout()
        Me.grp_Info.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grp_TradingVolume.SuspendLayout()
        Me.grp_TKRiyosyaFtnGaku.SuspendLayout()
        Me.SuspendLayout()
        '
        'tab_List
        '
        Me.tab_List.Controls.Add(Me.tab_p_Guide)
        Me.tab_List.Controls.Add(Me.tab_p_Service)
        Me.tab_List.Location = New System.Drawing.Point(0, 1)
        Me.tab_List.Name = "tab_List"
        Me.tab_List.Size = New System.Drawing.Size(270, 626)
        Me.tab_List.TabIndex = 0
        '
        'tab_p_Guide
        '
        Me.tab_p_Guide.Controls.Add(Me.WebBrowser)
        Me.tab_p_Guide.Name = "tab_p_Guide"
        Me.tab_p_Guide.TabIndex = 0
        Me.tab_p_Guide.Text = "入力のヒント"
        Me.tab_p_Guide.UseVisualStyleBackColor = True
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.TabIndex = 0
        '
        'tab_p_Service
        '
        Me.tab_p_Service.Controls.Add(Me.spr_List)
        Me.tab_p_Service.Controls.Add(Me.grp_Kouhi)
        Me.tab_p_Service.Name = "tab_p_Service"
        Me.tab_p_Service.TabIndex = 1
        Me.tab_p_Service.Text = "サービス種類"
        Me.tab_p_Service.UseVisualStyleBackColor = True
        '
        'spr_List
        '
        Me.spr_List.Location = New System.Drawing.Point(3, 10)
        Me.spr_List.Name = "spr_List"
        Me.spr_List.Size = New System.Drawing.Size(251, 334)
        Me.spr_List.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_List_Sheet1})
        Me.spr_List.TabIndex = 0
        '
        'spr_List_Sheet1
        '
        Me.spr_List_Sheet1.Reset()
        Me.spr_List_Sheet1.SheetName = "Sheet1"
        Me.spr_List_Sheet1.ColumnCount = 3
        Me.spr_List_Sheet1.RowCount = 0
        Me.spr_List_Sheet1.Columns.Get(0).Label = "ｺｰﾄﾞ"
        Me.spr_List_Sheet1.Columns.Get(0).Width = 40.0!
        Me.spr_List_Sheet1.Columns.Get(1).Label = "サービス種類"
        Me.spr_List_Sheet1.Columns.Get(1).Width = 146.0!
        Me.spr_List_Sheet1.Columns.Get(2).Label = "集計済"
        Me.spr_List_Sheet1.Columns.Get(2).Width = 45.0!
        Me.spr_List_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_List_Sheet1.RowHeader.Visible = False
        Me.spr_List_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        '
        'grp_Kouhi
        '
        Me.grp_Kouhi.Controls.Add(Me.lbl_Houbetsu)
        Me.grp_Kouhi.Controls.Add(Me.lbl_LawNo1)
        Me.grp_Kouhi.Controls.Add(Me.lbl_LawNo2)
        Me.grp_Kouhi.Controls.Add(Me.lbl_LawNo3)
        Me.grp_Kouhi.Controls.Add(Me.lbl_Kyuhuritsu)
        Me.grp_Kouhi.Controls.Add(Me.lbl_BenefitRate1)
        Me.grp_Kouhi.Controls.Add(Me.lbl_BenefitRate2)
        Me.grp_Kouhi.Controls.Add(Me.lbl_BenefitRate3)
        Me.grp_Kouhi.Controls.Add(Me.lbl_Honninfutan)
        Me.grp_Kouhi.Controls.Add(Me.lbl_OwnBurdenAmount1)
        Me.grp_Kouhi.Controls.Add(Me.lbl_OwnBurdenAmount2)
        Me.grp_Kouhi.Controls.Add(Me.lbl_OwnBurdenAmount3)
        Me.grp_Kouhi.Location = New System.Drawing.Point(5, 354)
        Me.grp_Kouhi.Name = "grp_Kouhi"
        Me.grp_Kouhi.Size = New System.Drawing.Size(249, 94)
        Me.grp_Kouhi.TabIndex = 1
        Me.grp_Kouhi.TabStop = False
        Me.grp_Kouhi.Text = "公費情報"
        '
        'lbl_Houbetsu
        '
        Me.lbl_Houbetsu.Location = New System.Drawing.Point(4, 20)
        Me.lbl_Houbetsu.Name = "lbl_Houbetsu"
        Me.lbl_Houbetsu.Size = New System.Drawing.Size(79, 20)
        Me.lbl_Houbetsu.TabIndex = 0
        Me.lbl_Houbetsu.Text = "法別番号"
        Me.lbl_Houbetsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_LawNo1
        '
        Me.lbl_LawNo1.Location = New System.Drawing.Point(84, 20)
        Me.lbl_LawNo1.Name = "lbl_LawNo1"
        Me.lbl_LawNo1.Size = New System.Drawing.Size(51, 20)
        Me.lbl_LawNo1.TabIndex = 1
        Me.lbl_LawNo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_LawNo2
        '
        Me.lbl_LawNo2.Location = New System.Drawing.Point(136, 20)
        Me.lbl_LawNo2.Name = "lbl_LawNo2"
        Me.lbl_LawNo2.Size = New System.Drawing.Size(51, 20)
        Me.lbl_LawNo2.TabIndex = 2
        Me.lbl_LawNo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_LawNo3
        '
        Me.lbl_LawNo3.Location = New System.Drawing.Point(188, 20)
        Me.lbl_LawNo3.Name = "lbl_LawNo3"
        Me.lbl_LawNo3.Size = New System.Drawing.Size(51, 20)
        Me.lbl_LawNo3.TabIndex = 3
        Me.lbl_LawNo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Kyuhuritsu
        '
        Me.lbl_Kyuhuritsu.Location = New System.Drawing.Point(4, 42)
        Me.lbl_Kyuhuritsu.Name = "lbl_Kyuhuritsu"
        Me.lbl_Kyuhuritsu.Size = New System.Drawing.Size(79, 20)
        Me.lbl_Kyuhuritsu.TabIndex = 4
        Me.lbl_Kyuhuritsu.Text = "給付率"
        Me.lbl_Kyuhuritsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_BenefitRate1
        '
        Me.lbl_BenefitRate1.Location = New System.Drawing.Point(84, 42)
        Me.lbl_BenefitRate1.Name = "lbl_BenefitRate1"
        Me.lbl_BenefitRate1.Size = New System.Drawing.Size(51, 20)
        Me.lbl_BenefitRate1.TabIndex = 5
        Me.lbl_BenefitRate1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_BenefitRate2
        '
        Me.lbl_BenefitRate2.Location = New System.Drawing.Point(136, 42)
        Me.lbl_BenefitRate2.Name = "lbl_BenefitRate2"
        Me.lbl_BenefitRate2.Size = New System.Drawing.Size(51, 20)
        Me.lbl_BenefitRate2.TabIndex = 6
        Me.lbl_BenefitRate2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_BenefitRate3
        '
        Me.lbl_BenefitRate3.Location = New System.Drawing.Point(188, 42)
        Me.lbl_BenefitRate3.Name = "lbl_BenefitRate3"
        Me.lbl_BenefitRate3.Size = New System.Drawing.Size(51, 20)
        Me.lbl_BenefitRate3.TabIndex = 7
        Me.lbl_BenefitRate3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Honninfutan
        '
        Me.lbl_Honninfutan.Location = New System.Drawing.Point(4, 64)
        Me.lbl_Honninfutan.Name = "lbl_Honninfutan"
        Me.lbl_Honninfutan.Size = New System.Drawing.Size(79, 20)
        Me.lbl_Honninfutan.TabIndex = 8
        Me.lbl_Honninfutan.Text = "本人負担額"
        Me.lbl_Honninfutan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_OwnBurdenAmount1
        '
        Me.lbl_OwnBurdenAmount1.Location = New System.Drawing.Point(84, 64)
        Me.lbl_OwnBurdenAmount1.Name = "lbl_OwnBurdenAmount1"
        Me.lbl_OwnBurdenAmount1.Size = New System.Drawing.Size(51, 20)
        Me.lbl_OwnBurdenAmount1.TabIndex = 9
        Me.lbl_OwnBurdenAmount1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_OwnBurdenAmount2
        '
        Me.lbl_OwnBurdenAmount2.Location = New System.Drawing.Point(136, 64)
        Me.lbl_OwnBurdenAmount2.Name = "lbl_OwnBurdenAmount2"
        Me.lbl_OwnBurdenAmount2.Size = New System.Drawing.Size(51, 20)
        Me.lbl_OwnBurdenAmount2.TabIndex = 10
        Me.lbl_OwnBurdenAmount2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_OwnBurdenAmount3
        '
        Me.lbl_OwnBurdenAmount3.Location = New System.Drawing.Point(188, 64)
        Me.lbl_OwnBurdenAmount3.Name = "lbl_OwnBurdenAmount3"
        Me.lbl_OwnBurdenAmount3.Size = New System.Drawing.Size(51, 20)
        Me.lbl_OwnBurdenAmount3.TabIndex = 11
        Me.lbl_OwnBurdenAmount3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ctrl_Title
        '
        Me.ctrl_Title.Location = New System.Drawing.Point(278, 4)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(531, 34)
        Me.ctrl_Title.TabIndex = 1
        '
        'lbl_ServiceKindCode
        '
        Me.lbl_ServiceKindCode.Location = New System.Drawing.Point(278, 44)
        Me.lbl_ServiceKindCode.Name = "lbl_ServiceKindCode"
        Me.lbl_ServiceKindCode.Size = New System.Drawing.Size(113, 20)
        Me.lbl_ServiceKindCode.TabIndex = 2
        Me.lbl_ServiceKindCode.Text = "サービス種類"
        Me.lbl_ServiceKindCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_Code
        '
        Me.icmb_Code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Code.Location = New System.Drawing.Point(392, 44)
        Me.icmb_Code.Name = "icmb_Code"
        Me.icmb_Code.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton19})
        Me.icmb_Code.Size = New System.Drawing.Size(195, 20)
        Me.icmb_Code.TabIndex = 3
        '
        'grp_KouhiKasan
        '
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Hoken_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kouhi1_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kouhi2_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kouhi3_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.btn_SyGuReviseButton)
        Me.grp_KouhiKasan.Controls.Add(Me.Panel1)
        Me.grp_KouhiKasan.Location = New System.Drawing.Point(278, 66)
        Me.grp_KouhiKasan.Name = "grp_KouhiKasan"
        Me.grp_KouhiKasan.Size = New System.Drawing.Size(531, 100)
        Me.grp_KouhiKasan.TabIndex = 4
        Me.grp_KouhiKasan.TabStop = False
        Me.grp_KouhiKasan.Text = "明細情報追加分"
        '
        'lbl_Hoken_Kasan
        '
        Me.lbl_Hoken_Kasan.Location = New System.Drawing.Point(132, 14)
        Me.lbl_Hoken_Kasan.Name = "lbl_Hoken_Kasan"
        Me.lbl_Hoken_Kasan.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Hoken_Kasan.TabIndex = 0
        Me.lbl_Hoken_Kasan.Text = "保険"
        Me.lbl_Hoken_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi1_Kasan
        '
        Me.lbl_Kouhi1_Kasan.Location = New System.Drawing.Point(201, 14)
        Me.lbl_Kouhi1_Kasan.Name = "lbl_Kouhi1_Kasan"
        Me.lbl_Kouhi1_Kasan.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Kouhi1_Kasan.TabIndex = 1
        Me.lbl_Kouhi1_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi2_Kasan
        '
        Me.lbl_Kouhi2_Kasan.Location = New System.Drawing.Point(270, 14)
        Me.lbl_Kouhi2_Kasan.Name = "lbl_Kouhi2_Kasan"
        Me.lbl_Kouhi2_Kasan.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Kouhi2_Kasan.TabIndex = 2
        Me.lbl_Kouhi2_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi3_Kasan
        '
        Me.lbl_Kouhi3_Kasan.Location = New System.Drawing.Point(339, 14)
        Me.lbl_Kouhi3_Kasan.Name = "lbl_Kouhi3_Kasan"
        Me.lbl_Kouhi3_Kasan.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Kouhi3_Kasan.TabIndex = 3
        Me.lbl_Kouhi3_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_SyGuReviseButton
        '
        Me.btn_SyGuReviseButton.Location = New System.Drawing.Point(428, 14)
        Me.btn_SyGuReviseButton.Name = "btn_SyGuReviseButton"
        Me.btn_SyGuReviseButton.Size = New System.Drawing.Size(92, 25)
        Me.btn_SyGuReviseButton.TabIndex = 4
        Me.btn_SyGuReviseButton.Text = "単位数 補正"
        Me.btn_SyGuReviseButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.icmb_Kasan_m1)
        Me.Panel1.Controls.Add(Me.inm_Hoken_KasanTani_m1)
        Me.Panel1.Controls.Add(Me.inm_Kouhi1_KasanTani_m1)
        Me.Panel1.Controls.Add(Me.inm_Kouhi2_KasanTani_m1)
        Me.Panel1.Controls.Add(Me.inm_Kouhi3_KasanTani_m1)
        Me.Panel1.Controls.Add(Me.icmb_Kasan_m2)
        Me.Panel1.Controls.Add(Me.inm_Hoken_KasanTani_m2)
        Me.Panel1.Controls.Add(Me.inm_Kouhi1_KasanTani_m2)
        Me.Panel1.Controls.Add(Me.inm_Kouhi2_KasanTani_m2)
        Me.Panel1.Controls.Add(Me.inm_Kouhi3_KasanTani_m2)
        Me.Panel1.Controls.Add(Me.icmb_Kasan_m3)
        Me.Panel1.Controls.Add(Me.inm_Hoken_KasanTani_m3)
        Me.Panel1.Controls.Add(Me.inm_Kouhi1_KasanTani_m3)
        Me.Panel1.Controls.Add(Me.inm_Kouhi2_KasanTani_m3)
        Me.Panel1.Controls.Add(Me.inm_Kouhi3_KasanTani_m3)
        Me.Panel1.Controls.Add(Me.Lbl_ToMakeScrollBarShow)
        Me.Panel1.Location = New System.Drawing.Point(2, 34)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 64)
        Me.Panel1.TabIndex = 5
        Me.Panel1.AutoScroll = True
        '
        'icmb_Kasan_m1
        '
        Me.icmb_Kasan_m1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Kasan_m1.Location = New System.Drawing.Point(4, 0)
        Me.icmb_Kasan_m1.Name = "icmb_Kasan_m1"
        Me.icmb_Kasan_m1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton27})
        Me.icmb_Kasan_m1.Size = New System.Drawing.Size(124, 20)
        Me.icmb_Kasan_m1.TabIndex = 0
        '
        'inm_Hoken_KasanTani_m1
        '
        Me.inm_Hoken_KasanTani_m1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {3, 0}
        Me.inm_Hoken_KasanTani_m1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField1})
        Me.inm_Hoken_KasanTani_m1.DropDown.AllowDrop = False
        Me.inm_Hoken_KasanTani_m1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Hoken_KasanTani_m1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Hoken_KasanTani_m1.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Hoken_KasanTani_m1.Location = New System.Drawing.Point(130, 0)
        Me.inm_Hoken_KasanTani_m1.Name = "inm_Hoken_KasanTani_m1"
        Me.inm_Hoken_KasanTani_m1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton23})
        Me.inm_Hoken_KasanTani_m1.Size = New System.Drawing.Size(69, 20)
        Me.inm_Hoken_KasanTani_m1.TabIndex = 1
        Me.inm_Hoken_KasanTani_m1.Value = Nothing
        Me.inm_Hoken_KasanTani_m1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Kouhi1_KasanTani_m1
        '
        Me.inm_Kouhi1_KasanTani_m1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi1_KasanTani_m1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField2})
        Me.inm_Kouhi1_KasanTani_m1.DropDown.AllowDrop = False
        Me.inm_Kouhi1_KasanTani_m1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi1_KasanTani_m1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi1_KasanTani_m1.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi1_KasanTani_m1.Location = New System.Drawing.Point(199, 0)
        Me.inm_Kouhi1_KasanTani_m1.Name = "inm_Kouhi1_KasanTani_m1"
        Me.inm_Kouhi1_KasanTani_m1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton22})
        Me.inm_Kouhi1_KasanTani_m1.Size = New System.Drawing.Size(69, 20)
        Me.inm_Kouhi1_KasanTani_m1.TabIndex = 2
        Me.inm_Kouhi1_KasanTani_m1.Value = Nothing
        Me.inm_Kouhi1_KasanTani_m1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Kouhi2_KasanTani_m1
        '
        Me.inm_Kouhi2_KasanTani_m1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi2_KasanTani_m1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField3})
        Me.inm_Kouhi2_KasanTani_m1.DropDown.AllowDrop = False
        Me.inm_Kouhi2_KasanTani_m1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi2_KasanTani_m1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi2_KasanTani_m1.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi2_KasanTani_m1.Location = New System.Drawing.Point(268, 0)
        Me.inm_Kouhi2_KasanTani_m1.Name = "inm_Kouhi2_KasanTani_m1"
        Me.inm_Kouhi2_KasanTani_m1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton21})
        Me.inm_Kouhi2_KasanTani_m1.Size = New System.Drawing.Size(69, 20)
        Me.inm_Kouhi2_KasanTani_m1.TabIndex = 3
        Me.inm_Kouhi2_KasanTani_m1.Value = Nothing
        Me.inm_Kouhi2_KasanTani_m1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Kouhi3_KasanTani_m1
        '
        Me.inm_Kouhi3_KasanTani_m1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField4.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi3_KasanTani_m1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField4})
        Me.inm_Kouhi3_KasanTani_m1.DropDown.AllowDrop = False
        Me.inm_Kouhi3_KasanTani_m1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi3_KasanTani_m1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi3_KasanTani_m1.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi3_KasanTani_m1.Location = New System.Drawing.Point(337, 0)
        Me.inm_Kouhi3_KasanTani_m1.Name = "inm_Kouhi3_KasanTani_m1"
        Me.inm_Kouhi3_KasanTani_m1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton20})
        Me.inm_Kouhi3_KasanTani_m1.Size = New System.Drawing.Size(69, 20)
        Me.inm_Kouhi3_KasanTani_m1.TabIndex = 4
        Me.inm_Kouhi3_KasanTani_m1.Value = Nothing
        Me.inm_Kouhi3_KasanTani_m1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'icmb_Kasan_m2
        '
        Me.icmb_Kasan_m2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Kasan_m2.Location = New System.Drawing.Point(4, 21)
        Me.icmb_Kasan_m2.Name = "icmb_Kasan_m2"
        Me.icmb_Kasan_m2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton24})
        Me.icmb_Kasan_m2.Size = New System.Drawing.Size(124, 20)
        Me.icmb_Kasan_m2.TabIndex = 5
        '
        'inm_Hoken_KasanTani_m2
        '
        Me.inm_Hoken_KasanTani_m2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField5.GroupSizes = New Integer() {3, 0}
        Me.inm_Hoken_KasanTani_m2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField5})
        Me.inm_Hoken_KasanTani_m2.DropDown.AllowDrop = False
        Me.inm_Hoken_KasanTani_m2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Hoken_KasanTani_m2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Hoken_KasanTani_m2.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Hoken_KasanTani_m2.Location = New System.Drawing.Point(130, 21)
        Me.inm_Hoken_KasanTani_m2.Name = "inm_Hoken_KasanTani_m2"
        Me.inm_Hoken_KasanTani_m2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton28})
        Me.inm_Hoken_KasanTani_m2.Size = New System.Drawing.Size(69, 20)
        Me.inm_Hoken_KasanTani_m2.TabIndex = 6
        Me.inm_Hoken_KasanTani_m2.Value = Nothing
        Me.inm_Hoken_KasanTani_m2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Kouhi1_KasanTani_m2
        '
        Me.inm_Kouhi1_KasanTani_m2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField6.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi1_KasanTani_m2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField6})
        Me.inm_Kouhi1_KasanTani_m2.DropDown.AllowDrop = False
        Me.inm_Kouhi1_KasanTani_m2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi1_KasanTani_m2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi1_KasanTani_m2.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi1_KasanTani_m2.Location = New System.Drawing.Point(199, 21)
        Me.inm_Kouhi1_KasanTani_m2.Name = "inm_Kouhi1_KasanTani_m2"
        Me.inm_Kouhi1_KasanTani_m2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton25})
        Me.inm_Kouhi1_KasanTani_m2.Size = New System.Drawing.Size(69, 20)
        Me.inm_Kouhi1_KasanTani_m2.TabIndex = 7
        Me.inm_Kouhi1_KasanTani_m2.Value = Nothing
        Me.inm_Kouhi1_KasanTani_m2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Kouhi2_KasanTani_m2
        '
        Me.inm_Kouhi2_KasanTani_m2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField7.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi2_KasanTani_m2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField7})
        Me.inm_Kouhi2_KasanTani_m2.DropDown.AllowDrop = False
        Me.inm_Kouhi2_KasanTani_m2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi2_KasanTani_m2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi2_KasanTani_m2.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi2_KasanTani_m2.Location = New System.Drawing.Point(268, 21)
        Me.inm_Kouhi2_KasanTani_m2.Name = "inm_Kouhi2_KasanTani_m2"
        Me.inm_Kouhi2_KasanTani_m2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton26})
        Me.inm_Kouhi2_KasanTani_m2.Size = New System.Drawing.Size(69, 20)
        Me.inm_Kouhi2_KasanTani_m2.TabIndex = 8
        Me.inm_Kouhi2_KasanTani_m2.Value = Nothing
        Me.inm_Kouhi2_KasanTani_m2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Kouhi3_KasanTani_m2
        '
        Me.inm_Kouhi3_KasanTani_m2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField8.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi3_KasanTani_m2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField8})
        Me.inm_Kouhi3_KasanTani_m2.DropDown.AllowDrop = False
        Me.inm_Kouhi3_KasanTani_m2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi3_KasanTani_m2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi3_KasanTani_m2.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi3_KasanTani_m2.Location = New System.Drawing.Point(337, 21)
        Me.inm_Kouhi3_KasanTani_m2.Name = "inm_Kouhi3_KasanTani_m2"
        Me.inm_Kouhi3_KasanTani_m2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton29})
        Me.inm_Kouhi3_KasanTani_m2.Size = New System.Drawing.Size(69, 20)
        Me.inm_Kouhi3_KasanTani_m2.TabIndex = 9
        Me.inm_Kouhi3_KasanTani_m2.Value = Nothing
        Me.inm_Kouhi3_KasanTani_m2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'icmb_Kasan_m3
        '
        Me.icmb_Kasan_m3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Kasan_m3.Location = New System.Drawing.Point(4, 42)
        Me.icmb_Kasan_m3.Name = "icmb_Kasan_m3"
        Me.icmb_Kasan_m3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton30})
        Me.icmb_Kasan_m3.Size = New System.Drawing.Size(124, 20)
        Me.icmb_Kasan_m3.TabIndex = 10
        '
        'inm_Hoken_KasanTani_m3
        '
        Me.inm_Hoken_KasanTani_m3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField9.GroupSizes = New Integer() {3, 0}
        Me.inm_Hoken_KasanTani_m3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField9})
        Me.inm_Hoken_KasanTani_m3.DropDown.AllowDrop = False
        Me.inm_Hoken_KasanTani_m3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Hoken_KasanTani_m3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Hoken_KasanTani_m3.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Hoken_KasanTani_m3.Location = New System.Drawing.Point(130, 42)
        Me.inm_Hoken_KasanTani_m3.Name = "inm_Hoken_KasanTani_m3"
        Me.inm_Hoken_KasanTani_m3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton33})
        Me.inm_Hoken_KasanTani_m3.Size = New System.Drawing.Size(69, 20)
        Me.inm_Hoken_KasanTani_m3.TabIndex = 11
        Me.inm_Hoken_KasanTani_m3.Value = Nothing
        Me.inm_Hoken_KasanTani_m3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Kouhi1_KasanTani_m3
        '
        Me.inm_Kouhi1_KasanTani_m3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField10.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi1_KasanTani_m3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField10})
        Me.inm_Kouhi1_KasanTani_m3.DropDown.AllowDrop = False
        Me.inm_Kouhi1_KasanTani_m3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi1_KasanTani_m3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi1_KasanTani_m3.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi1_KasanTani_m3.Location = New System.Drawing.Point(199, 42)
        Me.inm_Kouhi1_KasanTani_m3.Name = "inm_Kouhi1_KasanTani_m3"
        Me.inm_Kouhi1_KasanTani_m3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton31})
        Me.inm_Kouhi1_KasanTani_m3.Size = New System.Drawing.Size(69, 20)
        Me.inm_Kouhi1_KasanTani_m3.TabIndex = 12
        Me.inm_Kouhi1_KasanTani_m3.Value = Nothing
        Me.inm_Kouhi1_KasanTani_m3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Kouhi2_KasanTani_m3
        '
        Me.inm_Kouhi2_KasanTani_m3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField11.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi2_KasanTani_m3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField11})
        Me.inm_Kouhi2_KasanTani_m3.DropDown.AllowDrop = False
        Me.inm_Kouhi2_KasanTani_m3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi2_KasanTani_m3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi2_KasanTani_m3.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi2_KasanTani_m3.Location = New System.Drawing.Point(268, 42)
        Me.inm_Kouhi2_KasanTani_m3.Name = "inm_Kouhi2_KasanTani_m3"
        Me.inm_Kouhi2_KasanTani_m3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton32})
        Me.inm_Kouhi2_KasanTani_m3.Size = New System.Drawing.Size(69, 20)
        Me.inm_Kouhi2_KasanTani_m3.TabIndex = 13
        Me.inm_Kouhi2_KasanTani_m3.Value = Nothing
        Me.inm_Kouhi2_KasanTani_m3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Kouhi3_KasanTani_m3
        '
        Me.inm_Kouhi3_KasanTani_m3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField12.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi3_KasanTani_m3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField12})
        Me.inm_Kouhi3_KasanTani_m3.DropDown.AllowDrop = False
        Me.inm_Kouhi3_KasanTani_m3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kouhi3_KasanTani_m3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kouhi3_KasanTani_m3.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Kouhi3_KasanTani_m3.Location = New System.Drawing.Point(337, 42)
        Me.inm_Kouhi3_KasanTani_m3.Name = "inm_Kouhi3_KasanTani_m3"
        Me.inm_Kouhi3_KasanTani_m3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton34})
        Me.inm_Kouhi3_KasanTani_m3.Size = New System.Drawing.Size(69, 20)
        Me.inm_Kouhi3_KasanTani_m3.TabIndex = 14
        Me.inm_Kouhi3_KasanTani_m3.Value = Nothing
        Me.inm_Kouhi3_KasanTani_m3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'Lbl_ToMakeScrollBarShow
        '
        Me.Lbl_ToMakeScrollBarShow.Location = New System.Drawing.Point(4, 62)
        Me.Lbl_ToMakeScrollBarShow.Name = "Lbl_ToMakeScrollBarShow"
        Me.Lbl_ToMakeScrollBarShow.Size = New System.Drawing.Size(402, 2)
        Me.Lbl_ToMakeScrollBarShow.TabIndex = 15
        Me.Lbl_ToMakeScrollBarShow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Shukei
        '
        Me.grp_Shukei.Controls.Add(Me.grp_Info)
        Me.grp_Shukei.Controls.Add(Me.GroupBox2)
        Me.grp_Shukei.Controls.Add(Me.grp_TradingVolume)
        Me.grp_Shukei.Controls.Add(Me.grp_TKRiyosyaFtnGaku)
        Me.grp_Shukei.Controls.Add(Me.btn_AutoButton)
        Me.grp_Shukei.Controls.Add(Me.lbl_Comment1)
        Me.grp_Shukei.Controls.Add(Me.btn_KReviseButton)
        Me.grp_Shukei.Controls.Add(Me.lbl_Comment2)
        Me.grp_Shukei.Controls.Add(Me.btn_FReviseButton)
        Me.grp_Shukei.Controls.Add(Me.btn_KinkyuTokutei)
        Me.grp_Shukei.Controls.Add(Me.btn_TokuteiNyusyo)
        Me.grp_Shukei.Location = New System.Drawing.Point(278, 168)
        Me.grp_Shukei.Name = "grp_Shukei"
        Me.grp_Shukei.Size = New System.Drawing.Size(531, 428)
        Me.grp_Shukei.TabIndex = 5
        Me.grp_Shukei.TabStop = False
        Me.grp_Shukei.Text = "集計情報"
        '
        'grp_Info
        '
        Me.grp_Info.Controls.Add(Me.lbl_IHeader2)
        Me.grp_Info.Controls.Add(Me.inm_IKeikakuTani)
        Me.grp_Info.Controls.Add(Me.Label3)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader3)
        Me.grp_Info.Controls.Add(Me.lbl_ILmtIn)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader4)
        Me.grp_Info.Controls.Add(Me.lbl_ILmtOut)
        Me.grp_Info.Location = New System.Drawing.Point(12, 14)
        Me.grp_Info.Name = "grp_Info"
        Me.grp_Info.Size = New System.Drawing.Size(404, 80)
        Me.grp_Info.TabIndex = 0
        Me.grp_Info.TabStop = False
        '
        'lbl_IHeader2
        '
        Me.lbl_IHeader2.Location = New System.Drawing.Point(8, 12)
        Me.lbl_IHeader2.Name = "lbl_IHeader2"
        Me.lbl_IHeader2.Size = New System.Drawing.Size(145, 20)
        Me.lbl_IHeader2.TabIndex = 0
        Me.lbl_IHeader2.Text = "計画単位数"
        Me.lbl_IHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_IKeikakuTani
        '
        Me.inm_IKeikakuTani.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField13.GroupSizes = New Integer() {3, 0}
        Me.inm_IKeikakuTani.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField13})
        Me.inm_IKeikakuTani.DropDown.AllowDrop = False
        Me.inm_IKeikakuTani.Fields.DecimalPart.MaxDigits = 0
        Me.inm_IKeikakuTani.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_IKeikakuTani.Fields.IntegerPart.MaxDigits = 6
        Me.inm_IKeikakuTani.Location = New System.Drawing.Point(154, 12)
        Me.inm_IKeikakuTani.Name = "inm_IKeikakuTani"
        Me.inm_IKeikakuTani.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.inm_IKeikakuTani.Size = New System.Drawing.Size(60, 20)
        Me.inm_IKeikakuTani.TabIndex = 1
        Me.inm_IKeikakuTani.Value = Nothing
        Me.inm_IKeikakuTani.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(216, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "単位"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader3
        '
        Me.lbl_IHeader3.Location = New System.Drawing.Point(8, 33)
        Me.lbl_IHeader3.Name = "lbl_IHeader3"
        Me.lbl_IHeader3.Size = New System.Drawing.Size(145, 20)
        Me.lbl_IHeader3.TabIndex = 3
        Me.lbl_IHeader3.Text = "限度額管理対象"
        Me.lbl_IHeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ILmtIn
        '
        Me.lbl_ILmtIn.Location = New System.Drawing.Point(154, 33)
        Me.lbl_ILmtIn.Name = "lbl_ILmtIn"
        Me.lbl_ILmtIn.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ILmtIn.TabIndex = 4
        Me.lbl_ILmtIn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IHeader4
        '
        Me.lbl_IHeader4.Location = New System.Drawing.Point(8, 54)
        Me.lbl_IHeader4.Name = "lbl_IHeader4"
        Me.lbl_IHeader4.Size = New System.Drawing.Size(145, 20)
        Me.lbl_IHeader4.TabIndex = 5
        Me.lbl_IHeader4.Text = "限度額管理対象外"
        Me.lbl_IHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ILmtOut
        '
        Me.lbl_ILmtOut.Location = New System.Drawing.Point(154, 54)
        Me.lbl_ILmtOut.Name = "lbl_ILmtOut"
        Me.lbl_ILmtOut.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ILmtOut.TabIndex = 6
        Me.lbl_ILmtOut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.lbl_TotalLawNo1)
        Me.GroupBox2.Controls.Add(Me.lbl_TotalLawNo2)
        Me.GroupBox2.Controls.Add(Me.lbl_TotalLawNo3)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.lbl_totalUnitage)
        Me.GroupBox2.Controls.Add(Me.lbl_publicExpenseUnitPrice1)
        Me.GroupBox2.Controls.Add(Me.lbl_publicExpenseUnitPrice2)
        Me.GroupBox2.Controls.Add(Me.lbl_publicExpenseUnitPrice3)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.lbl_UnitPrice)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.lbl_GRituHkn)
        Me.GroupBox2.Controls.Add(Me.lbl_GRituKh1)
        Me.GroupBox2.Controls.Add(Me.lbl_GRituKh2)
        Me.GroupBox2.Controls.Add(Me.lbl_GRituKh3)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.inm_InsuranceAmountClaimed)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseAmountClaimed1)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseAmountClaimed2)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseAmountClaimed3)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.inm_InsuranceUserWeightedAmount)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount1)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount2)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount3)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 96)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(404, 138)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(119, 12)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(69, 20)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "保険"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TotalLawNo1
        '
        Me.lbl_TotalLawNo1.Location = New System.Drawing.Point(188, 12)
        Me.lbl_TotalLawNo1.Name = "lbl_TotalLawNo1"
        Me.lbl_TotalLawNo1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TotalLawNo1.TabIndex = 1
        Me.lbl_TotalLawNo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TotalLawNo2
        '
        Me.lbl_TotalLawNo2.Location = New System.Drawing.Point(257, 12)
        Me.lbl_TotalLawNo2.Name = "lbl_TotalLawNo2"
        Me.lbl_TotalLawNo2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TotalLawNo2.TabIndex = 2
        Me.lbl_TotalLawNo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TotalLawNo3
        '
        Me.lbl_TotalLawNo3.Location = New System.Drawing.Point(326, 12)
        Me.lbl_TotalLawNo3.Name = "lbl_TotalLawNo3"
        Me.lbl_TotalLawNo3.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TotalLawNo3.TabIndex = 3
        Me.lbl_TotalLawNo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(8, 32)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(110, 20)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "給付単位数"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_totalUnitage
        '
        Me.lbl_totalUnitage.Location = New System.Drawing.Point(119, 32)
        Me.lbl_totalUnitage.Name = "lbl_totalUnitage"
        Me.lbl_totalUnitage.Size = New System.Drawing.Size(69, 20)
        Me.lbl_totalUnitage.TabIndex = 5
        Me.lbl_totalUnitage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_publicExpenseUnitPrice1
        '
        Me.lbl_publicExpenseUnitPrice1.Location = New System.Drawing.Point(188, 32)
        Me.lbl_publicExpenseUnitPrice1.Name = "lbl_publicExpenseUnitPrice1"
        Me.lbl_publicExpenseUnitPrice1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_publicExpenseUnitPrice1.TabIndex = 6
        Me.lbl_publicExpenseUnitPrice1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_publicExpenseUnitPrice2
        '
        Me.lbl_publicExpenseUnitPrice2.Location = New System.Drawing.Point(257, 32)
        Me.lbl_publicExpenseUnitPrice2.Name = "lbl_publicExpenseUnitPrice2"
        Me.lbl_publicExpenseUnitPrice2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_publicExpenseUnitPrice2.TabIndex = 7
        Me.lbl_publicExpenseUnitPrice2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_publicExpenseUnitPrice3
        '
        Me.lbl_publicExpenseUnitPrice3.Location = New System.Drawing.Point(326, 32)
        Me.lbl_publicExpenseUnitPrice3.Name = "lbl_publicExpenseUnitPrice3"
        Me.lbl_publicExpenseUnitPrice3.Size = New System.Drawing.Size(69, 20)
        Me.lbl_publicExpenseUnitPrice3.TabIndex = 8
        Me.lbl_publicExpenseUnitPrice3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 53)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(110, 20)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "単位数単価"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UnitPrice
        '
        Me.lbl_UnitPrice.Location = New System.Drawing.Point(119, 53)
        Me.lbl_UnitPrice.Name = "lbl_UnitPrice"
        Me.lbl_UnitPrice.Size = New System.Drawing.Size(69, 20)
        Me.lbl_UnitPrice.TabIndex = 10
        Me.lbl_UnitPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(8, 74)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(110, 20)
        Me.Label45.TabIndex = 11
        Me.Label45.Text = "給付率"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GRituHkn
        '
        Me.lbl_GRituHkn.Location = New System.Drawing.Point(119, 74)
        Me.lbl_GRituHkn.Name = "lbl_GRituHkn"
        Me.lbl_GRituHkn.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GRituHkn.TabIndex = 12
        Me.lbl_GRituHkn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GRituKh1
        '
        Me.lbl_GRituKh1.Location = New System.Drawing.Point(188, 74)
        Me.lbl_GRituKh1.Name = "lbl_GRituKh1"
        Me.lbl_GRituKh1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GRituKh1.TabIndex = 13
        Me.lbl_GRituKh1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GRituKh2
        '
        Me.lbl_GRituKh2.Location = New System.Drawing.Point(257, 74)
        Me.lbl_GRituKh2.Name = "lbl_GRituKh2"
        Me.lbl_GRituKh2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GRituKh2.TabIndex = 14
        Me.lbl_GRituKh2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GRituKh3
        '
        Me.lbl_GRituKh3.Location = New System.Drawing.Point(326, 74)
        Me.lbl_GRituKh3.Name = "lbl_GRituKh3"
        Me.lbl_GRituKh3.Size = New System.Drawing.Size(69, 20)
        Me.lbl_GRituKh3.TabIndex = 15
        Me.lbl_GRituKh3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(8, 95)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(110, 20)
        Me.Label43.TabIndex = 16
        Me.Label43.Text = "請求額"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_InsuranceAmountClaimed
        '
        Me.inm_InsuranceAmountClaimed.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField14.GroupSizes = New Integer() {3, 0}
        Me.inm_InsuranceAmountClaimed.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField14})
        Me.inm_InsuranceAmountClaimed.DropDown.AllowDrop = False
        Me.inm_InsuranceAmountClaimed.Fields.DecimalPart.MaxDigits = 0
        Me.inm_InsuranceAmountClaimed.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_InsuranceAmountClaimed.Fields.IntegerPart.MaxDigits = 7
        Me.inm_InsuranceAmountClaimed.Location = New System.Drawing.Point(119, 95)
        Me.inm_InsuranceAmountClaimed.Name = "inm_InsuranceAmountClaimed"
        Me.inm_InsuranceAmountClaimed.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.inm_InsuranceAmountClaimed.Size = New System.Drawing.Size(69, 20)
        Me.inm_InsuranceAmountClaimed.TabIndex = 17
        Me.inm_InsuranceAmountClaimed.Value = Nothing
        Me.inm_InsuranceAmountClaimed.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_PublicExpenseAmountClaimed1
        '
        Me.inm_PublicExpenseAmountClaimed1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField15.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseAmountClaimed1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField15})
        Me.inm_PublicExpenseAmountClaimed1.DropDown.AllowDrop = False
        Me.inm_PublicExpenseAmountClaimed1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseAmountClaimed1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseAmountClaimed1.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseAmountClaimed1.Location = New System.Drawing.Point(188, 95)
        Me.inm_PublicExpenseAmountClaimed1.Name = "inm_PublicExpenseAmountClaimed1"
        Me.inm_PublicExpenseAmountClaimed1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.inm_PublicExpenseAmountClaimed1.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseAmountClaimed1.TabIndex = 18
        Me.inm_PublicExpenseAmountClaimed1.Value = Nothing
        Me.inm_PublicExpenseAmountClaimed1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_PublicExpenseAmountClaimed2
        '
        Me.inm_PublicExpenseAmountClaimed2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField16.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseAmountClaimed2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField16})
        Me.inm_PublicExpenseAmountClaimed2.DropDown.AllowDrop = False
        Me.inm_PublicExpenseAmountClaimed2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseAmountClaimed2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseAmountClaimed2.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseAmountClaimed2.Location = New System.Drawing.Point(257, 95)
        Me.inm_PublicExpenseAmountClaimed2.Name = "inm_PublicExpenseAmountClaimed2"
        Me.inm_PublicExpenseAmountClaimed2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.inm_PublicExpenseAmountClaimed2.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseAmountClaimed2.TabIndex = 19
        Me.inm_PublicExpenseAmountClaimed2.Value = Nothing
        Me.inm_PublicExpenseAmountClaimed2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_PublicExpenseAmountClaimed3
        '
        Me.inm_PublicExpenseAmountClaimed3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField17.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseAmountClaimed3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField17})
        Me.inm_PublicExpenseAmountClaimed3.DropDown.AllowDrop = False
        Me.inm_PublicExpenseAmountClaimed3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseAmountClaimed3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseAmountClaimed3.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseAmountClaimed3.Location = New System.Drawing.Point(326, 95)
        Me.inm_PublicExpenseAmountClaimed3.Name = "inm_PublicExpenseAmountClaimed3"
        Me.inm_PublicExpenseAmountClaimed3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.inm_PublicExpenseAmountClaimed3.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseAmountClaimed3.TabIndex = 20
        Me.inm_PublicExpenseAmountClaimed3.Value = Nothing
        Me.inm_PublicExpenseAmountClaimed3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(8, 116)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(110, 20)
        Me.Label44.TabIndex = 21
        Me.Label44.Text = "負担額"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_InsuranceUserWeightedAmount
        '
        Me.inm_InsuranceUserWeightedAmount.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField18.GroupSizes = New Integer() {3, 0}
        Me.inm_InsuranceUserWeightedAmount.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField18})
        Me.inm_InsuranceUserWeightedAmount.DropDown.AllowDrop = False
        Me.inm_InsuranceUserWeightedAmount.Fields.DecimalPart.MaxDigits = 0
        Me.inm_InsuranceUserWeightedAmount.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_InsuranceUserWeightedAmount.Fields.IntegerPart.MaxDigits = 7
        Me.inm_InsuranceUserWeightedAmount.Location = New System.Drawing.Point(119, 116)
        Me.inm_InsuranceUserWeightedAmount.Name = "inm_InsuranceUserWeightedAmount"
        Me.inm_InsuranceUserWeightedAmount.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.inm_InsuranceUserWeightedAmount.Size = New System.Drawing.Size(69, 20)
        Me.inm_InsuranceUserWeightedAmount.TabIndex = 22
        Me.inm_InsuranceUserWeightedAmount.Value = Nothing
        Me.inm_InsuranceUserWeightedAmount.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_PublicExpenseUserWeightedAmount1
        '
        Me.inm_PublicExpenseUserWeightedAmount1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField19.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseUserWeightedAmount1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField19})
        Me.inm_PublicExpenseUserWeightedAmount1.DropDown.AllowDrop = False
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseUserWeightedAmount1.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseUserWeightedAmount1.Location = New System.Drawing.Point(188, 116)
        Me.inm_PublicExpenseUserWeightedAmount1.Name = "inm_PublicExpenseUserWeightedAmount1"
        Me.inm_PublicExpenseUserWeightedAmount1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.inm_PublicExpenseUserWeightedAmount1.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseUserWeightedAmount1.TabIndex = 23
        Me.inm_PublicExpenseUserWeightedAmount1.Value = Nothing
        Me.inm_PublicExpenseUserWeightedAmount1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_PublicExpenseUserWeightedAmount2
        '
        Me.inm_PublicExpenseUserWeightedAmount2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField20.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseUserWeightedAmount2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField20})
        Me.inm_PublicExpenseUserWeightedAmount2.DropDown.AllowDrop = False
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseUserWeightedAmount2.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseUserWeightedAmount2.Location = New System.Drawing.Point(257, 116)
        Me.inm_PublicExpenseUserWeightedAmount2.Name = "inm_PublicExpenseUserWeightedAmount2"
        Me.inm_PublicExpenseUserWeightedAmount2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.inm_PublicExpenseUserWeightedAmount2.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseUserWeightedAmount2.TabIndex = 24
        Me.inm_PublicExpenseUserWeightedAmount2.Value = Nothing
        Me.inm_PublicExpenseUserWeightedAmount2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_PublicExpenseUserWeightedAmount3
        '
        Me.inm_PublicExpenseUserWeightedAmount3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField21.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseUserWeightedAmount3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField21})
        Me.inm_PublicExpenseUserWeightedAmount3.DropDown.AllowDrop = False
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseUserWeightedAmount3.Fields.IntegerPart.MaxDigits = 7
        Me.inm_PublicExpenseUserWeightedAmount3.Location = New System.Drawing.Point(326, 116)
        Me.inm_PublicExpenseUserWeightedAmount3.Name = "inm_PublicExpenseUserWeightedAmount3"
        Me.inm_PublicExpenseUserWeightedAmount3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.inm_PublicExpenseUserWeightedAmount3.Size = New System.Drawing.Size(69, 20)
        Me.inm_PublicExpenseUserWeightedAmount3.TabIndex = 25
        Me.inm_PublicExpenseUserWeightedAmount3.Value = Nothing
        Me.inm_PublicExpenseUserWeightedAmount3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(190, 55)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(80, 16)
        Me.Label47.TabIndex = 26
        Me.Label47.Text = "（円/単位）"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_TradingVolume
        '
        Me.grp_TradingVolume.Controls.Add(Me.Label8)
        Me.grp_TradingVolume.Controls.Add(Me.lbl_TokuteiTotalLawNo1)
        Me.grp_TradingVolume.Controls.Add(Me.lbl_TokuteiTotalLawNo2)
        Me.grp_TradingVolume.Controls.Add(Me.lbl_TokuteiTotalLawNo3)
        Me.grp_TradingVolume.Controls.Add(Me.Label11)
        Me.grp_TradingVolume.Controls.Add(Me.lbl_insuranceTradingVolumeUnitPrice)
        Me.grp_TradingVolume.Controls.Add(Me.lbl_publicExpenseTradingVolumeUnitPrice1)
        Me.grp_TradingVolume.Controls.Add(Me.lbl_publicExpenseTradingVolumeUnitPrice2)
        Me.grp_TradingVolume.Controls.Add(Me.lbl_publicExpenseTradingVolumeUnitPrice3)
        Me.grp_TradingVolume.Controls.Add(Me.Label9)
        Me.grp_TradingVolume.Controls.Add(Me.Label19)
        Me.grp_TradingVolume.Controls.Add(Me.lbl_TokuteiGRituHkn)
        Me.grp_TradingVolume.Controls.Add(Me.lbl_TokuteiGRituKh1)
        Me.grp_TradingVolume.Controls.Add(Me.lbl_TokuteiGRituKh2)
        Me.grp_TradingVolume.Controls.Add(Me.lbl_TokuteiGRituKh3)
        Me.grp_TradingVolume.Controls.Add(Me.Label17)
        Me.grp_TradingVolume.Controls.Add(Me.inm_insuranceTradingVolumeAmountClaimed)
        Me.grp_TradingVolume.Controls.Add(Me.inm_publicExpenseTradingVolumeAmountClaimed1)
        Me.grp_TradingVolume.Controls.Add(Me.inm_publicExpenseTradingVolumeAmountClaimed2)
        Me.grp_TradingVolume.Controls.Add(Me.inm_publicExpenseTradingVolumeAmountClaimed3)
        Me.grp_TradingVolume.Controls.Add(Me.Label18)
        Me.grp_TradingVolume.Controls.Add(Me.inm_insuranceTradingVolumeUserWeightedAmount)
        Me.grp_TradingVolume.Controls.Add(Me.inm_publicExpenseTradingVolumeUserWeightedAmount1)
        Me.grp_TradingVolume.Controls.Add(Me.inm_publicExpenseTradingVolumeUserWeightedAmount2)
        Me.grp_TradingVolume.Controls.Add(Me.inm_publicExpenseTradingVolumeUserWeightedAmount3)
        Me.grp_TradingVolume.Location = New System.Drawing.Point(12, 236)
        Me.grp_TradingVolume.Name = "grp_TradingVolume"
        Me.grp_TradingVolume.Size = New System.Drawing.Size(404, 138)
        Me.grp_TradingVolume.TabIndex = 2
        Me.grp_TradingVolume.TabStop = False
        Me.grp_TradingVolume.Text = "出来高"
        Me.grp_TradingVolume.Visible = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(119, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "保険"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TokuteiTotalLawNo1
        '
        Me.lbl_TokuteiTotalLawNo1.Location = New System.Drawing.Point(188, 12)
        Me.lbl_TokuteiTotalLawNo1.Name = "lbl_TokuteiTotalLawNo1"
        Me.lbl_TokuteiTotalLawNo1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TokuteiTotalLawNo1.TabIndex = 1
        Me.lbl_TokuteiTotalLawNo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TokuteiTotalLawNo2
        '
        Me.lbl_TokuteiTotalLawNo2.Location = New System.Drawing.Point(257, 12)
        Me.lbl_TokuteiTotalLawNo2.Name = "lbl_TokuteiTotalLawNo2"
        Me.lbl_TokuteiTotalLawNo2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TokuteiTotalLawNo2.TabIndex = 2
        Me.lbl_TokuteiTotalLawNo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TokuteiTotalLawNo3
        '
        Me.lbl_TokuteiTotalLawNo3.Location = New System.Drawing.Point(326, 12)
        Me.lbl_TokuteiTotalLawNo3.Name = "lbl_TokuteiTotalLawNo3"
        Me.lbl_TokuteiTotalLawNo3.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TokuteiTotalLawNo3.TabIndex = 3
        Me.lbl_TokuteiTotalLawNo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 20)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "出来高単位数"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_insuranceTradingVolumeUnitPrice
        '
        Me.lbl_insuranceTradingVolumeUnitPrice.Location = New System.Drawing.Point(119, 32)
        Me.lbl_insuranceTradingVolumeUnitPrice.Name = "lbl_insuranceTradingVolumeUnitPrice"
        Me.lbl_insuranceTradingVolumeUnitPrice.Size = New System.Drawing.Size(69, 20)
        Me.lbl_insuranceTradingVolumeUnitPrice.TabIndex = 5
        Me.lbl_insuranceTradingVolumeUnitPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_publicExpenseTradingVolumeUnitPrice1
        '
        Me.lbl_publicExpenseTradingVolumeUnitPrice1.Location = New System.Drawing.Point(188, 32)
        Me.lbl_publicExpenseTradingVolumeUnitPrice1.Name = "lbl_publicExpenseTradingVolumeUnitPrice1"
        Me.lbl_publicExpenseTradingVolumeUnitPrice1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_publicExpenseTradingVolumeUnitPrice1.TabIndex = 6
        Me.lbl_publicExpenseTradingVolumeUnitPrice1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_publicExpenseTradingVolumeUnitPrice2
        '
        Me.lbl_publicExpenseTradingVolumeUnitPrice2.Location = New System.Drawing.Point(257, 32)
        Me.lbl_publicExpenseTradingVolumeUnitPrice2.Name = "lbl_publicExpenseTradingVolumeUnitPrice2"
        Me.lbl_publicExpenseTradingVolumeUnitPrice2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_publicExpenseTradingVolumeUnitPrice2.TabIndex = 7
        Me.lbl_publicExpenseTradingVolumeUnitPrice2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_publicExpenseTradingVolumeUnitPrice3
        '
        Me.lbl_publicExpenseTradingVolumeUnitPrice3.Location = New System.Drawing.Point(326, 32)
        Me.lbl_publicExpenseTradingVolumeUnitPrice3.Name = "lbl_publicExpenseTradingVolumeUnitPrice3"
        Me.lbl_publicExpenseTradingVolumeUnitPrice3.Size = New System.Drawing.Size(69, 20)
        Me.lbl_publicExpenseTradingVolumeUnitPrice3.TabIndex = 8
        Me.lbl_publicExpenseTradingVolumeUnitPrice3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(300, 20)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "単位数単価　10（円/単位）"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 74)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(110, 20)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "給付率"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TokuteiGRituHkn
        '
        Me.lbl_TokuteiGRituHkn.Location = New System.Drawing.Point(119, 74)
        Me.lbl_TokuteiGRituHkn.Name = "lbl_TokuteiGRituHkn"
        Me.lbl_TokuteiGRituHkn.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TokuteiGRituHkn.TabIndex = 11
        Me.lbl_TokuteiGRituHkn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_TokuteiGRituKh1
        '
        Me.lbl_TokuteiGRituKh1.Location = New System.Drawing.Point(188, 74)
        Me.lbl_TokuteiGRituKh1.Name = "lbl_TokuteiGRituKh1"
        Me.lbl_TokuteiGRituKh1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TokuteiGRituKh1.TabIndex = 12
        Me.lbl_TokuteiGRituKh1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_TokuteiGRituKh2
        '
        Me.lbl_TokuteiGRituKh2.Location = New System.Drawing.Point(257, 74)
        Me.lbl_TokuteiGRituKh2.Name = "lbl_TokuteiGRituKh2"
        Me.lbl_TokuteiGRituKh2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TokuteiGRituKh2.TabIndex = 13
        Me.lbl_TokuteiGRituKh2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_TokuteiGRituKh3
        '
        Me.lbl_TokuteiGRituKh3.Location = New System.Drawing.Point(326, 74)
        Me.lbl_TokuteiGRituKh3.Name = "lbl_TokuteiGRituKh3"
        Me.lbl_TokuteiGRituKh3.Size = New System.Drawing.Size(69, 20)
        Me.lbl_TokuteiGRituKh3.TabIndex = 14
        Me.lbl_TokuteiGRituKh3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(110, 20)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "請求額"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_insuranceTradingVolumeAmountClaimed
        '
        Me.inm_insuranceTradingVolumeAmountClaimed.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField22.GroupSizes = New Integer() {3, 0}
        Me.inm_insuranceTradingVolumeAmountClaimed.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField22})
        Me.inm_insuranceTradingVolumeAmountClaimed.DropDown.AllowDrop = False
        Me.inm_insuranceTradingVolumeAmountClaimed.Fields.DecimalPart.MaxDigits = 0
        Me.inm_insuranceTradingVolumeAmountClaimed.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_insuranceTradingVolumeAmountClaimed.Fields.IntegerPart.MaxDigits = 7
        Me.inm_insuranceTradingVolumeAmountClaimed.Location = New System.Drawing.Point(119, 95)
        Me.inm_insuranceTradingVolumeAmountClaimed.Name = "inm_insuranceTradingVolumeAmountClaimed"
        Me.inm_insuranceTradingVolumeAmountClaimed.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.inm_insuranceTradingVolumeAmountClaimed.Size = New System.Drawing.Size(69, 20)
        Me.inm_insuranceTradingVolumeAmountClaimed.TabIndex = 16
        Me.inm_insuranceTradingVolumeAmountClaimed.Value = Nothing
        Me.inm_insuranceTradingVolumeAmountClaimed.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_publicExpenseTradingVolumeAmountClaimed1
        '
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField23.GroupSizes = New Integer() {3, 0}
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField23})
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.DropDown.AllowDrop = False
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.Fields.IntegerPart.MaxDigits = 7
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.Location = New System.Drawing.Point(188, 95)
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.Name = "inm_publicExpenseTradingVolumeAmountClaimed1"
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton11})
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.Size = New System.Drawing.Size(69, 20)
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.TabIndex = 17
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.Value = Nothing
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_publicExpenseTradingVolumeAmountClaimed2
        '
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField24.GroupSizes = New Integer() {3, 0}
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField24})
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.DropDown.AllowDrop = False
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.Fields.IntegerPart.MaxDigits = 7
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.Location = New System.Drawing.Point(257, 95)
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.Name = "inm_publicExpenseTradingVolumeAmountClaimed2"
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton12})
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.Size = New System.Drawing.Size(69, 20)
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.TabIndex = 18
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.Value = Nothing
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_publicExpenseTradingVolumeAmountClaimed3
        '
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField25.GroupSizes = New Integer() {3, 0}
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField25})
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.DropDown.AllowDrop = False
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.Fields.IntegerPart.MaxDigits = 7
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.Location = New System.Drawing.Point(326, 95)
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.Name = "inm_publicExpenseTradingVolumeAmountClaimed3"
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton13})
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.Size = New System.Drawing.Size(69, 20)
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.TabIndex = 19
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.Value = Nothing
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 116)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(110, 20)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "負担額"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_insuranceTradingVolumeUserWeightedAmount
        '
        Me.inm_insuranceTradingVolumeUserWeightedAmount.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField26.GroupSizes = New Integer() {3, 0}
        Me.inm_insuranceTradingVolumeUserWeightedAmount.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField26})
        Me.inm_insuranceTradingVolumeUserWeightedAmount.DropDown.AllowDrop = False
        Me.inm_insuranceTradingVolumeUserWeightedAmount.Fields.DecimalPart.MaxDigits = 0
        Me.inm_insuranceTradingVolumeUserWeightedAmount.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_insuranceTradingVolumeUserWeightedAmount.Fields.IntegerPart.MaxDigits = 7
        Me.inm_insuranceTradingVolumeUserWeightedAmount.Location = New System.Drawing.Point(119, 116)
        Me.inm_insuranceTradingVolumeUserWeightedAmount.Name = "inm_insuranceTradingVolumeUserWeightedAmount"
        Me.inm_insuranceTradingVolumeUserWeightedAmount.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton14})
        Me.inm_insuranceTradingVolumeUserWeightedAmount.Size = New System.Drawing.Size(69, 20)
        Me.inm_insuranceTradingVolumeUserWeightedAmount.TabIndex = 21
        Me.inm_insuranceTradingVolumeUserWeightedAmount.Value = Nothing
        Me.inm_insuranceTradingVolumeUserWeightedAmount.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_publicExpenseTradingVolumeUserWeightedAmount1
        '
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField27.GroupSizes = New Integer() {3, 0}
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField27})
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.DropDown.AllowDrop = False
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Fields.IntegerPart.MaxDigits = 7
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Location = New System.Drawing.Point(188, 116)
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Name = "inm_publicExpenseTradingVolumeUserWeightedAmount1"
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton15})
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Size = New System.Drawing.Size(69, 20)
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.TabIndex = 22
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Value = Nothing
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_publicExpenseTradingVolumeUserWeightedAmount2
        '
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField28.GroupSizes = New Integer() {3, 0}
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField28})
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.DropDown.AllowDrop = False
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Fields.IntegerPart.MaxDigits = 7
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Location = New System.Drawing.Point(257, 116)
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Name = "inm_publicExpenseTradingVolumeUserWeightedAmount2"
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton16})
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Size = New System.Drawing.Size(69, 20)
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.TabIndex = 23
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Value = Nothing
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_publicExpenseTradingVolumeUserWeightedAmount3
        '
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField29.GroupSizes = New Integer() {3, 0}
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField29})
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.DropDown.AllowDrop = False
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Fields.IntegerPart.MaxDigits = 7
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Location = New System.Drawing.Point(326, 116)
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Name = "inm_publicExpenseTradingVolumeUserWeightedAmount3"
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton17})
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Size = New System.Drawing.Size(69, 20)
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.TabIndex = 24
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Value = Nothing
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'grp_TKRiyosyaFtnGaku
        '
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.lbl_TKRFSyokuhiKyojuhi)
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.inm_foodCostUserWeightedTotal)
        Me.grp_TKRiyosyaFtnGaku.Location = New System.Drawing.Point(12, 376)
        Me.grp_TKRiyosyaFtnGaku.Name = "grp_TKRiyosyaFtnGaku"
        Me.grp_TKRiyosyaFtnGaku.Size = New System.Drawing.Size(404, 46)
        Me.grp_TKRiyosyaFtnGaku.TabIndex = 3
        Me.grp_TKRiyosyaFtnGaku.TabStop = False
        Me.grp_TKRiyosyaFtnGaku.Text = "社会福祉法人用 利用者負担額"
        Me.grp_TKRiyosyaFtnGaku.Visible = False
        '
        'lbl_TKRFSyokuhiKyojuhi
        '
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
        NumberIntegerPartDisplayField30.GroupSizes = New Integer() {3, 0}
        Me.inm_foodCostUserWeightedTotal.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField30})
        Me.inm_foodCostUserWeightedTotal.DropDown.AllowDrop = False
        Me.inm_foodCostUserWeightedTotal.Fields.DecimalPart.MaxDigits = 0
        Me.inm_foodCostUserWeightedTotal.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_foodCostUserWeightedTotal.Fields.IntegerPart.MaxDigits = 8
        Me.inm_foodCostUserWeightedTotal.Location = New System.Drawing.Point(119, 16)
        Me.inm_foodCostUserWeightedTotal.Name = "inm_foodCostUserWeightedTotal"
        Me.inm_foodCostUserWeightedTotal.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton18})
        Me.inm_foodCostUserWeightedTotal.Size = New System.Drawing.Size(70, 20)
        Me.inm_foodCostUserWeightedTotal.TabIndex = 1
        Me.inm_foodCostUserWeightedTotal.Value = Nothing
        Me.inm_foodCostUserWeightedTotal.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'btn_AutoButton
        '
        Me.btn_AutoButton.Location = New System.Drawing.Point(428, 33)
        Me.btn_AutoButton.Name = "btn_AutoButton"
        Me.btn_AutoButton.Size = New System.Drawing.Size(92, 25)
        Me.btn_AutoButton.TabIndex = 4
        Me.btn_AutoButton.Text = "自動計算"
        Me.btn_AutoButton.UseVisualStyleBackColor = True
        '
        'lbl_Comment1
        '
        Me.lbl_Comment1.Location = New System.Drawing.Point(462, 80)
        Me.lbl_Comment1.Name = "lbl_Comment1"
        Me.lbl_Comment1.Size = New System.Drawing.Size(25, 18)
        Me.lbl_Comment1.TabIndex = 5
        Me.lbl_Comment1.Text = "↓"
        Me.lbl_Comment1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_KReviseButton
        '
        Me.btn_KReviseButton.Location = New System.Drawing.Point(428, 115)
        Me.btn_KReviseButton.Name = "btn_KReviseButton"
        Me.btn_KReviseButton.Size = New System.Drawing.Size(92, 25)
        Me.btn_KReviseButton.TabIndex = 6
        Me.btn_KReviseButton.Text = "公費情報 補正"
        Me.btn_KReviseButton.UseVisualStyleBackColor = True
        '
        'lbl_Comment2
        '
        Me.lbl_Comment2.Location = New System.Drawing.Point(462, 163)
        Me.lbl_Comment2.Name = "lbl_Comment2"
        Me.lbl_Comment2.Size = New System.Drawing.Size(25, 18)
        Me.lbl_Comment2.TabIndex = 7
        Me.lbl_Comment2.Text = "↓"
        Me.lbl_Comment2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_FReviseButton
        '
        Me.btn_FReviseButton.Location = New System.Drawing.Point(428, 196)
        Me.btn_FReviseButton.Name = "btn_FReviseButton"
        Me.btn_FReviseButton.Size = New System.Drawing.Size(92, 25)
        Me.btn_FReviseButton.TabIndex = 8
        Me.btn_FReviseButton.Text = "負担額 補正"
        Me.btn_FReviseButton.UseVisualStyleBackColor = True
        '
        'btn_KinkyuTokutei
        '
        Me.btn_KinkyuTokutei.Location = New System.Drawing.Point(428, 240)
        Me.btn_KinkyuTokutei.Name = "btn_KinkyuTokutei"
        Me.btn_KinkyuTokutei.Size = New System.Drawing.Size(92, 40)
        Me.btn_KinkyuTokutei.TabIndex = 9
        Me.btn_KinkyuTokutei.Text = "緊急時・特定診療"
        Me.btn_KinkyuTokutei.UseVisualStyleBackColor = True
        '
        'btn_TokuteiNyusyo
        '
        Me.btn_TokuteiNyusyo.Location = New System.Drawing.Point(428, 290)
        Me.btn_TokuteiNyusyo.Name = "btn_TokuteiNyusyo"
        Me.btn_TokuteiNyusyo.Size = New System.Drawing.Size(92, 40)
        Me.btn_TokuteiNyusyo.TabIndex = 10
        Me.btn_TokuteiNyusyo.Text = "特定入所者"
        Me.btn_TokuteiNyusyo.UseVisualStyleBackColor = True
        '
        'ctrl_ScreenSwitchControl
        '
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(447, 599)
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl.ScreenType.Syukei
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(354, 21)
        Me.ctrl_ScreenSwitchControl.TabIndex = 6
        '
        'SyukeiTankiNyuusyoControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tab_List)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.lbl_ServiceKindCode)
        Me.Controls.Add(Me.icmb_Code)
        Me.Controls.Add(Me.grp_KouhiKasan)
        Me.Controls.Add(Me.grp_Shukei)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Name = "SyukeiTankiNyuusyoControl"
        Me.Size = New System.Drawing.Size(814, 628)
        CType(Me.inm_foodCostUserWeightedTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_publicExpenseTradingVolumeUserWeightedAmount3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_publicExpenseTradingVolumeUserWeightedAmount2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_publicExpenseTradingVolumeUserWeightedAmount1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_insuranceTradingVolumeUserWeightedAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_publicExpenseTradingVolumeAmountClaimed3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_publicExpenseTradingVolumeAmountClaimed2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_publicExpenseTradingVolumeAmountClaimed1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_insuranceTradingVolumeAmountClaimed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseUserWeightedAmount1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_InsuranceUserWeightedAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseAmountClaimed3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseAmountClaimed2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseAmountClaimed1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_InsuranceAmountClaimed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_IKeikakuTani, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi3_KasanTani_m3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi2_KasanTani_m3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi1_KasanTani_m3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Hoken_KasanTani_m3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Kasan_m3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi3_KasanTani_m2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi2_KasanTani_m2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi1_KasanTani_m2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Hoken_KasanTani_m2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Kasan_m2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi3_KasanTani_m1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi2_KasanTani_m1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kouhi1_KasanTani_m1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Hoken_KasanTani_m1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Kasan_m1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Code, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TKRiyosyaFtnGaku.ResumeLayout(False)
        Me.grp_TKRiyosyaFtnGaku.PerformLayout()
        Me.grp_TradingVolume.ResumeLayout(False)
        Me.grp_TradingVolume.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grp_Info.ResumeLayout(False)
        Me.grp_Info.PerformLayout()
        Me.grp_Shukei.ResumeLayout(False)
        Me.grp_Shukei.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grp_KouhiKasan.ResumeLayout(False)
        Me.grp_KouhiKasan.PerformLayout()
        Me.grp_Kouhi.ResumeLayout(False)
        Me.grp_Kouhi.PerformLayout()
        Me.tab_p_Service.ResumeLayout(False)
        Me.tab_p_Service.PerformLayout()
        Me.tab_p_Guide.ResumeLayout(False)
        Me.tab_p_Guide.PerformLayout()
        Me.tab_List.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub




    ''' <summary>
    ''' Public fields like this label can be read and even replaced from outside the assembly.
    ''' Narrowing one to Friend, or changing its type, can break callers that reach it that way.
    ''' </summary>
    Public WithEvents lbl_GRituHkn As System.Windows.Forms.Label
    ''' <summary>
    ''' SetDataToControl2 writes this only when slot 1's unit price is nonzero and the first public
    ''' expense has a non-empty law number. Otherwise its text is left as it was.
    ''' </summary>
    Public WithEvents lbl_GRituKh1 As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh2 As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh3 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents lbl_totalUnitage As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows a count formatted "#,0": slot 1's figure from TotalInfo, plus slot 1 detail units when
    ''' not in reference mode.
    ''' </summary>
    Public WithEvents lbl_publicExpenseUnitPrice1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Both SetDataToControl1 and SetDataToControl2 write this as the stored price divided by 100
    ''' with two decimals. For example, 1072 becomes "10.72".
    ''' </summary>
    Public WithEvents lbl_UnitPrice As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo2 As System.Windows.Forms.Label
    ''' <summary>
    ''' SetInitialControl sets this in the same block as lbl_LawNo1, lbl_TokuteiTotalLawNo1 and
    ''' lbl_Kouhi1_Kasan, so all four show the same "法:" text.
    ''' </summary>
    Public WithEvents lbl_TotalLawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice2 As System.Windows.Forms.Label
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice3 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount1 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount2 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows the benefit rate through plain ToString, with no separator. It is set only when the
    ''' law number is non-empty.
    ''' </summary>
    Public WithEvents lbl_BenefitRate1 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate2 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate3 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_Kyuhuritsu As System.Windows.Forms.Label
    Public WithEvents lbl_Honninfutan As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows the limit-managed units from TotalInfo with "#,0". Detail units are never added to
    ''' this one.
    ''' </summary>
    Public WithEvents lbl_ILmtIn As System.Windows.Forms.Label
    Public WithEvents lbl_ILmtOut As System.Windows.Forms.Label
    ''' <summary>
    ''' InitializeComponent gives this a fixed caption, and the shown code never changes it.
    ''' </summary>
    Public WithEvents lbl_IHeader4 As System.Windows.Forms.Label

End Class

End Namespace
