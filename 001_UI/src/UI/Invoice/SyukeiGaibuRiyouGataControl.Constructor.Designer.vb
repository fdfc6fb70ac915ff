Namespace UI.Invoice
Partial Class SyukeiGaibuRiyouGataControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    Public WithEvents lbl_BenefitRate2 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate1 As System.Windows.Forms.Label
    Public WithEvents lbl_UnitPrice As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate3 As System.Windows.Forms.Label
    Friend WithEvents grp_Kouhi As System.Windows.Forms.GroupBox
    Public WithEvents lbl_OwnBurdenAmount1 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount2 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount3 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_Kyuhuritsu As System.Windows.Forms.Label
    Public WithEvents lbl_Honninfutan As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu As System.Windows.Forms.Label
    Friend WithEvents ctrl_ScreenSwitchControl As ScreenSwitchControl
    Public WithEvents lbl_GaibuLimitKanriTaisyo As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader3 As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents lbl_GRituHkn As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh1 As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh2 As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh3 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents lbl_totalUnitage As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice1 As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice2 As System.Windows.Forms.Label
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice3 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents grp_Info As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Comment2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Comment1 As System.Windows.Forms.Label
    Friend WithEvents btn_FReviseButton As System.Windows.Forms.Button
    Friend WithEvents btn_KReviseButton As System.Windows.Forms.Button
    Friend WithEvents grp_Shukei As System.Windows.Forms.GroupBox
    Friend WithEvents btn_AutoButton As System.Windows.Forms.Button

    Public Sub New()
        observable = New InvoiceObservable()
        flgSyoguksnNothing = New ArrayList()
        defaultDetailInfoList = New ArrayList()
        defaultTktDetailInfoList = New ArrayList()
        gaibuKyufuLimit = ""
        defaultbaseUpDetailInfoList = New ArrayList()
        lastSelectedIndex = 0
        flgNext = False
        flgKinkyuMessage = True
        flgScreenInitialize = New ArrayList()
        InitializeComponent()
    End Sub

    Friend WithEvents inm_Kouhi3_BaseKasanTani As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_BaseKasanTani As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_BaseKasanTani As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_BaseKasanTani As CustomControl.CustomNumber
    Public WithEvents lbl_BaseKasan_Label As System.Windows.Forms.Label
    Friend WithEvents inm_Kouhi3_TktKasanTani As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_TktKasanTani As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_TktKasanTani As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_TktKasanTani As CustomControl.CustomNumber
    Public WithEvents lbl_TktKasan_Label As System.Windows.Forms.Label
    Friend WithEvents btn_ReSetButton As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ctrl_Title As TitleControl
    Friend WithEvents spr_List As System.Windows.Forms.DataGridView
    Friend WithEvents icmb_Code As CustomControl.CustomComboBox
    Friend WithEvents inm_PublicExpenseUserWeightedAmount3 As CustomControl.CustomNumber
End Class
End Namespace
