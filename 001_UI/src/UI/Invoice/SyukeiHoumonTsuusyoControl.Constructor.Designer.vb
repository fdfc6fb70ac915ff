Namespace UI.Invoice
Partial Class SyukeiHoumonTsuusyoControl
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        observable = New InvoiceObservable()
        flgSyoguksnNothing = New System.Collections.ArrayList()
        defaultDetailInfoList = New System.Collections.ArrayList()
        defaultTktDetailInfoList = New System.Collections.ArrayList()
        defaultBaseDetailInfoList = New System.Collections.ArrayList()
        autoFlag = True
        lastSelectedIndex = 0
        flgNext = False
        flgKinkyuMessage = True
        flgScreenInitialize = New System.Collections.ArrayList()
        InitializeComponent()
    End Sub

    Public WithEvents lbl_OwnBurdenAmount1 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount2 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount3 As System.Windows.Forms.Label
    Friend WithEvents grp_Kouhi As System.Windows.Forms.GroupBox
    Public WithEvents lbl_BenefitRate1 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate2 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate3 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_Kyuhuritsu As System.Windows.Forms.Label
    Public WithEvents lbl_Honninfutan As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh3 As System.Windows.Forms.Label
    Public WithEvents lbl_Hoken As System.Windows.Forms.Label
    Public WithEvents lbl_GHeader2 As System.Windows.Forms.Label
    Public WithEvents lbl_GHeader1 As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi3 As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi2 As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi1 As System.Windows.Forms.Label
    Public WithEvents lbl_GHeader4 As System.Windows.Forms.Label
    Public WithEvents lbl_GHeader5 As System.Windows.Forms.Label
    Public WithEvents lbl_GHeader3 As System.Windows.Forms.Label
    Public WithEvents lbl_Tani As System.Windows.Forms.Label
    Public WithEvents lbl_TotalUnitage As System.Windows.Forms.Label
    Public WithEvents lbl_GTniKh1 As System.Windows.Forms.Label
    Public WithEvents lbl_GTniKh2 As System.Windows.Forms.Label
    Public WithEvents lbl_GTniKh3 As System.Windows.Forms.Label
    Friend WithEvents btn_FReviseButton As System.Windows.Forms.Button
    Friend WithEvents grp_TKRiyosyaFtnGaku As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_TKRFSyokuhiKyojuhi As System.Windows.Forms.Label
    Friend WithEvents ctrl_ScreenSwitchControl As UI.Invoice.ScreenSwitchControl
    Friend WithEvents btn_KReviseButton As System.Windows.Forms.Button
    Friend WithEvents btn_AutoButton As System.Windows.Forms.Button
    Friend WithEvents grp_Info As System.Windows.Forms.GroupBox
    Public WithEvents lbl_ILmtOut As System.Windows.Forms.Label
    Public WithEvents lbl_ILmtIn As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader4 As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader3 As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader1 As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader2 As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh2 As System.Windows.Forms.Label
    Friend WithEvents grp_Gaku As System.Windows.Forms.GroupBox
    Public WithEvents lbl_GRituHkn As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh1 As System.Windows.Forms.Label
    Friend WithEvents grp_Shukei As System.Windows.Forms.GroupBox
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
    Friend WithEvents inm_Tanka As CustomControl.CustomDecimalNumber
    Friend WithEvents icmb_ShisetsuInsurance As CustomControl.CustomComboBox
    Friend WithEvents icmb_GTanka As CustomControl.CustomComboBox
End Class
End Namespace
