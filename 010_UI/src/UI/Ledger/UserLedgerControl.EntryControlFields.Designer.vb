Namespace UI.Ledger
Partial Class UserLedgerControl
    Inherits System.Windows.Forms.Form

    Friend WithEvents idt_HajimeNengetsu As CustomControl.CustomDateTime
    Friend WithEvents lbl_StartYYmm As System.Windows.Forms.Label
    Friend WithEvents lbl_KaigoCondition As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_SNengetsu As System.Windows.Forms.Label
    Friend WithEvents lbl_KouhiKind As System.Windows.Forms.Label
    Friend WithEvents lbl_SyuryoNengetsu As System.Windows.Forms.Label
    Friend WithEvents lbl_Honnin As System.Windows.Forms.Label
    Friend WithEvents lbl_Kyufuritsu As System.Windows.Forms.Label
    Friend WithEvents lbl_Jukyusya As System.Windows.Forms.Label
    Friend WithEvents lbl_Futansya As System.Windows.Forms.Label
    Friend WithEvents chk_JuraiRouRyou As System.Windows.Forms.CheckBox
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents lbl_JuraiRouRyou As System.Windows.Forms.Label
    Friend WithEvents chk_Tasyoshitsu As System.Windows.Forms.CheckBox
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents lbl_Tasyoshitsu As System.Windows.Forms.Label
    Friend WithEvents chk_UnitJunKoshitsu As System.Windows.Forms.CheckBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents lbl_UnitJunkoshitsu As System.Windows.Forms.Label
    Friend WithEvents chk_JuraiTokuyou As System.Windows.Forms.CheckBox
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents lbl_JuraiTokuyou As System.Windows.Forms.Label
    Friend WithEvents chk_SyokuhiShisetsu As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_chk_SyokuhiShisetsu As System.Windows.Forms.Label
    Friend WithEvents lbl_SyokuhiShisetsu As System.Windows.Forms.Label
    Friend WithEvents chk_UnitKoshitsu As System.Windows.Forms.CheckBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents lbl_UnitKoshitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_StartMonth_Futan As System.Windows.Forms.Label
    Friend WithEvents lbl_EndMonth_Futan As System.Windows.Forms.Label
    Friend WithEvents lbl_Snengetsu_Jusyochi As System.Windows.Forms.Label
    Friend WithEvents lbl_HokensyaNo_Touroku As System.Windows.Forms.Label
    Friend WithEvents lbl_Enengetsu_Jusyochi As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Hokensya_Syahuku As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigenritsu As System.Windows.Forms.Label
    Friend WithEvents lbl_Bikou As System.Windows.Forms.Label
    Friend WithEvents lbl_Kyufu As System.Windows.Forms.Label
    Friend WithEvents lbl_EndMonth As System.Windows.Forms.Label
    Friend WithEvents lbl_StartMonth As System.Windows.Forms.Label
    Friend WithEvents inm_TasyoshitsuGaku As CustomControl.CustomNumber
    Friend WithEvents inm_JuraiRouRyouGaku As CustomControl.CustomNumber
    Friend WithEvents inm_JuraiTokuGaku As CustomControl.CustomNumber
    Friend WithEvents inm_UnitJunGaku As CustomControl.CustomNumber
    Friend WithEvents inm_UnitGaku As CustomControl.CustomNumber
    Friend WithEvents inm_SyokuhiShisetsuGaku As CustomControl.CustomNumber
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents inm_HonninFutangaku As CustomControl.CustomNumber
    Friend WithEvents inm_Keigenritsu As CustomControl.CustomNumber
    Friend WithEvents rdo_Tokurei As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Nothin As System.Windows.Forms.RadioButton
    Friend WithEvents imsk_Bikou As CustomControl.CustomTextBox
    Friend WithEvents lbl_Kyufuritsu2 As CustomControl.CustomNumber
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
