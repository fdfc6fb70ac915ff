Namespace UI.Ledger
Partial Class UserLedgerControl
    Inherits System.Windows.Forms.Form

    Friend WithEvents icmb_HokensyaNo_Touroku As CustomControl.CustomComboBox
    Friend WithEvents icmb_HokensyaNo_Syahuku As CustomControl.CustomComboBox
    Friend WithEvents icmb_Select As CustomControl.CustomComboBox
    Friend WithEvents icmb_Name As CustomControl.CustomCmbBoxListView
    Friend WithEvents btn_Down_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Up_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Down2_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Up2_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Down3_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Up3_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Down5_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Up5_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Down6_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Up6_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Up4_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Down4_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_MinyuryokuHoken As System.Windows.Forms.Label
    Friend WithEvents lbl_MinyuryokuJusyochi As System.Windows.Forms.Label
    Friend WithEvents lbl_MinyuryokuFutan As System.Windows.Forms.Label
    Friend WithEvents lbl_MinyuryokuKouhi As System.Windows.Forms.Label
    Friend WithEvents lbl_MinyuryokuService As System.Windows.Forms.Label
    Friend WithEvents lbl_MinyuryokuSyafuku As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lbl_MinyuryokuKaigo As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lbl_Syafuku As System.Windows.Forms.Label
    Friend WithEvents lbl_Jusyochi As System.Windows.Forms.Label
    Friend WithEvents lbl_Futan As System.Windows.Forms.Label
    Friend WithEvents lbl_Kouhi As System.Windows.Forms.Label
    Friend WithEvents lbl_Service As System.Windows.Forms.Label
    Friend WithEvents lbl_Kaigo As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbl_Hoken As System.Windows.Forms.Label
    Friend WithEvents label29 As System.Windows.Forms.Label
    Friend WithEvents lbl_NyuryokuSyafuku As System.Windows.Forms.Label
    Friend WithEvents lbl_NyuryokuJusyochi As System.Windows.Forms.Label
    Friend WithEvents lbl_NyuryokuFutan As System.Windows.Forms.Label
    Friend WithEvents lbl_NyuryokuKouhi As System.Windows.Forms.Label
    Friend WithEvents lbl_NyuryokuService As System.Windows.Forms.Label
    Friend WithEvents lbl_NyuryokuKaigo As System.Windows.Forms.Label
    Friend WithEvents lbl_NyuryokuHoken As System.Windows.Forms.Label
    Friend WithEvents ied_JukyusyaNo As CustomControl.CustomTextBox
    Friend WithEvents ied_FutansyaNo As CustomControl.CustomTextBox
    Friend WithEvents icmb_KaigoCondition As CustomControl.CustomComboBox
    Friend WithEvents idt_OwariNengatsu As CustomControl.CustomDateTime

End Class
End Namespace
