Namespace UI.Invoice
Partial Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl

    Public WithEvents lbl_GRituHkn As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh1 As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh2 As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh3 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents lbl_totalUnitage As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents lbl_UnitPrice As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice2 As System.Windows.Forms.Label
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice3 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents grp_Kouhi As System.Windows.Forms.GroupBox
    Public WithEvents lbl_OwnBurdenAmount1 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount2 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount3 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate1 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate2 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate3 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_Kyuhuritsu As System.Windows.Forms.Label
    Public WithEvents lbl_Honninfutan As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu As System.Windows.Forms.Label
    Friend WithEvents ctrl_ScreenSwitchControl As ScreenSwitchControl
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lbl_ILmtIn As System.Windows.Forms.Label
    Public WithEvents lbl_ILmtOut As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader4 As System.Windows.Forms.Label
    Friend WithEvents btn_FReviseButton As System.Windows.Forms.Button
    Friend WithEvents btn_KReviseButton As System.Windows.Forms.Button
    Friend WithEvents btn_AutoButton As System.Windows.Forms.Button
    Friend WithEvents grp_Info As System.Windows.Forms.GroupBox
    Public WithEvents lbl_IHeader3 As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader2 As System.Windows.Forms.Label
    Friend WithEvents lbl_TKRFSyokuhiKyojuhi As System.Windows.Forms.Label
    Friend WithEvents grp_Shukei As System.Windows.Forms.GroupBox
    Friend WithEvents grp_TKRiyosyaFtnGaku As System.Windows.Forms.GroupBox
    Friend WithEvents grp_TradingVolume As System.Windows.Forms.GroupBox
    Public WithEvents lbl_TokuteiGRituHkn As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiGRituKh1 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiGRituKh2 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiGRituKh3 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents lbl_insuranceTradingVolumeUnitPrice As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseTradingVolumeUnitPrice1 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiTotalLawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiTotalLawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiTotalLawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseTradingVolumeUnitPrice2 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseTradingVolumeUnitPrice3 As System.Windows.Forms.Label

End Class
End Namespace
