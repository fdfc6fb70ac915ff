Namespace UI.Ledger
Partial Class UserLedgerControl
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Down5 As System.Windows.Forms.Button
    Friend WithEvents btn_Up5 As System.Windows.Forms.Button
    Friend WithEvents btn_Delete5 As System.Windows.Forms.Button
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents btn_BackJusyochi As System.Windows.Forms.Button
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents spr_SyahukuList As System.Windows.Forms.DataGridView
    Friend WithEvents grp_Syahuku As System.Windows.Forms.GroupBox
    Friend WithEvents ied_ENengetsu As CustomControl.CustomDateTime
    Friend WithEvents ied_SNengetsu As CustomControl.CustomDateTime
    Friend WithEvents grp_TourokuInfo As System.Windows.Forms.GroupBox
    Friend WithEvents idt_KeiyakuBi As CustomControl.CustomDateTime
    Friend WithEvents idt_Nengappi As CustomControl.CustomDateTime
    Friend WithEvents idt_EToshitsuki As CustomControl.CustomDateTime
    Friend WithEvents idt_SToshitsuki As CustomControl.CustomDateTime
    Friend WithEvents ied_ENengetsu_Futan As CustomControl.CustomDateTime
    Friend WithEvents ied_SNengetsu_Futan As CustomControl.CustomDateTime
    Friend WithEvents grp_JusyochiInfo As System.Windows.Forms.GroupBox
    Friend WithEvents ied_Enengetsu_Jusyochi As CustomControl.CustomDateTime
    Friend WithEvents ied_Snengetsu_Jusyochi As CustomControl.CustomDateTime
    Friend WithEvents ied_ENengetsu_Syahuku As CustomControl.CustomDateTime
    Friend WithEvents ied_SNengetsu_Syahuku As CustomControl.CustomDateTime
    Friend WithEvents tsiOfficeLedger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsiInsuranceLedger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tab_Users As System.Windows.Forms.TabControl
    Friend WithEvents TabPage19 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage16 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage17 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents rdo_Hokensya As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Kana As System.Windows.Forms.RadioButton
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents icmb_HokensyaNo As CustomControl.CustomComboBox
    Friend WithEvents icmb_Kyufuritsu As CustomControl.CustomComboBox
    Friend WithEvents icmb_Jigyosyo As CustomControl.CustomComboBox
    Friend WithEvents icmb_KubunNo As CustomControl.CustomComboBox
End Class
End Namespace
