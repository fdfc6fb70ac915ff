Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Class SyukeiHoumonTsuusyoControl
    Inherits System.Windows.Forms.UserControl

    Public WithEvents lbl_OwnBurdenAmount1 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount2 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount3 As System.Windows.Forms.Label
    Friend WithEvents tab_List As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_Service As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents spr_List As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_List_Sheet1 As FarPoint.Win.Spread.SheetView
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
    Friend WithEvents ctrl_Title As TitleControl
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
    Friend WithEvents lbl_Comment2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Comment1 As System.Windows.Forms.Label
    Friend WithEvents btn_FReviseButton As System.Windows.Forms.Button
    Friend WithEvents grp_TKRiyosyaFtnGaku As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_TKRFSyokuhiKyojuhi As System.Windows.Forms.Label
    Friend WithEvents inm_foodCostUserWeightedTotal As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents ctrl_ScreenSwitchControl As ScreenSwitchControl
    Friend WithEvents inm_IKeikakuTani As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_ServiceDays As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseUserWeightedAmount3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton14 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseUserWeightedAmount2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton12 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseUserWeightedAmount1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Tanka As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_InsuranceUserWeightedAmount As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseAmountClaimed3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton13 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseAmountClaimed2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseAmountClaimed1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_InsuranceAmountClaimed As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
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
    Friend WithEvents icmb_GTanka As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_Gaku As System.Windows.Forms.GroupBox
    Public WithEvents lbl_GRituHkn As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh1 As System.Windows.Forms.Label
    Friend WithEvents grp_Shukei As System.Windows.Forms.GroupBox

    Private observable As New InvoiceObservable()
    Private flgSyoguksnNothing As New ArrayList()
    Private lastSelectedIndex As Integer = 0
    Private flgNext As Boolean = False
    Private flgKinkyuMessage As Boolean = True
    Private flgScreenInitialize As New ArrayList()

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents inm_Kouhi3_KasanTani As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton18 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kouhi2_KasanTani As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton17 As GrapeCity.Win.Editors.DropDownButton
End Class
End Namespace
