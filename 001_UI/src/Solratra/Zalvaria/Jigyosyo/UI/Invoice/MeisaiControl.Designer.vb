Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Class MeisaiControl
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        observable = New InvoiceObservable()
        flgNext = False
        addressInsuranceNoFlag = False
        optionCondition = Nothing
        searchCondition = Nothing
        InitializeComponent()
    End Sub

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents tab_List As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_ServiceCode As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents lbl_testcount As System.Windows.Forms.Label
    Friend WithEvents btn_RetrievalButton As System.Windows.Forms.Button
    Friend WithEvents icmb_ServiceKindCode As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents chk_Kagensan As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_ExternalService As System.Windows.Forms.Label
    Friend WithEvents icmb_ExternalService As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton13 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents spr_List As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_List_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btn_Input As System.Windows.Forms.Button
    Friend WithEvents btn_Decision As System.Windows.Forms.Button
    Friend WithEvents lbl_Header1 As System.Windows.Forms.Label
    Friend WithEvents rdo_CTaniLeft As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_CTaniRight As System.Windows.Forms.RadioButton
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ctrl_Title As TitleControl
    Friend WithEvents imsk_FukushiNo As GrapeCity.Win.Editors.GcMask
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents imsk_RecapitulationDate As GrapeCity.Win.Editors.GcMask
    Friend WithEvents icmb_TasyoSitsuReason As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents lbl_FukushiCode As System.Windows.Forms.Label
    Friend WithEvents lbl_CHeader4 As System.Windows.Forms.Label
    Friend WithEvents lbl_CHeader3 As System.Windows.Forms.Label
    Friend WithEvents lbl_CHeader2 As System.Windows.Forms.Label
    Friend WithEvents inm_CTime As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents lbl_CHeader1 As System.Windows.Forms.Label
    Friend WithEvents inm_CDiscount As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents icn_TaniBox As GrapeCity.Win.Containers.GcContainer
    Friend WithEvents lbl_TasyoSitsuReason As System.Windows.Forms.Label
    Friend WithEvents ctrl_ScreenSwitchControl As ScreenSwitchControl
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents inm_UnitAge As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseCount3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseCount2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseCount1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_ServiceCount As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents imsk_ServiceCode As GrapeCity.Win.Editors.GcMask
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents lbl_Number As System.Windows.Forms.Label
    Friend WithEvents lbl_Kensu As System.Windows.Forms.Label
    Friend WithEvents lbl_HoubetsuNo2 As System.Windows.Forms.Label
    Friend WithEvents lbl_HoubetsuNo1 As System.Windows.Forms.Label
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents grp_MeisaiInfoList As System.Windows.Forms.GroupBox
    Friend WithEvents spr_MeisaiList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_MeisaiList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_HoubetsuNo3 As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceMeisyo As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceName As System.Windows.Forms.Label
    Friend WithEvents grp_Info As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Seigen As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader3_HoubetsuNo3 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader3_HoubetsuNo2 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader3_HoubetsuNo1 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader3 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader2 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader1 As System.Windows.Forms.Label
    Friend WithEvents grp_MeisaiInfo As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Comment As System.Windows.Forms.GroupBox
    Friend WithEvents inm_HihokensyaAllotment As GrapeCity.Win.Editors.GcNumber

End Class
End Namespace
