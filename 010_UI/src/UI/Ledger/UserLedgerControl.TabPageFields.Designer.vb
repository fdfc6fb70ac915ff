Namespace UI.Ledger
Partial Class UserLedgerControl
    Inherits System.Windows.Forms.Form

    Friend WithEvents grp_KyotakuService As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_KeiyakuBi As System.Windows.Forms.Label
    Friend WithEvents lbl_SakuseiIrai As System.Windows.Forms.Label
    Friend WithEvents lbl_ShienJigyosyoNo As System.Windows.Forms.Label
    Friend WithEvents lbl_Kubun As System.Windows.Forms.Label
    Friend WithEvents btn_GoKouhi As System.Windows.Forms.Button
    Friend WithEvents btn_BackKaigo As System.Windows.Forms.Button
    Friend WithEvents grp_Daihachi As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kyusochi As System.Windows.Forms.Label
    Friend WithEvents grp_NyusyosyaGroup As System.Windows.Forms.Panel
    Friend WithEvents grp_Youshiki As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Yoshiki10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_KyufuKanrihyo As System.Windows.Forms.CheckBox
    Friend WithEvents tab_p2_kouhiInfo As System.Windows.Forms.TabPage
    Friend WithEvents btn_Down3 As System.Windows.Forms.Button
    Friend WithEvents btn_Up3 As System.Windows.Forms.Button
    Friend WithEvents btn_Delete3 As System.Windows.Forms.Button
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents btn_GoFutan As System.Windows.Forms.Button
    Friend WithEvents btn_BackService As System.Windows.Forms.Button
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents spr_KouhiList As System.Windows.Forms.DataGridView
    Friend WithEvents grp_Kohi As System.Windows.Forms.GroupBox
    Friend WithEvents tab_p7_futanInfo As System.Windows.Forms.TabPage
    Friend WithEvents btn_Down4 As System.Windows.Forms.Button
    Friend WithEvents btn_Up4 As System.Windows.Forms.Button
    Friend WithEvents btn_Delete4 As System.Windows.Forms.Button
    Friend WithEvents btn_GoJusyochi As System.Windows.Forms.Button
    Friend WithEvents btn_BackKouhi As System.Windows.Forms.Button
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents spr_FutanList As System.Windows.Forms.DataGridView
    Friend WithEvents grp_Futan As System.Windows.Forms.GroupBox
    Friend WithEvents tab_p6_JusyochiInfo As System.Windows.Forms.TabPage
    Friend WithEvents btn_Down6 As System.Windows.Forms.Button
    Friend WithEvents btn_Up6 As System.Windows.Forms.Button
    Friend WithEvents btn_Delete6 As System.Windows.Forms.Button
    Friend WithEvents btn_GoSyahuku As System.Windows.Forms.Button
    Friend WithEvents btn_BackFutan As System.Windows.Forms.Button
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents spr_JusyochiList As System.Windows.Forms.DataGridView
    Friend WithEvents tab_p5_syahukuInfo As System.Windows.Forms.TabPage
End Class
End Namespace
