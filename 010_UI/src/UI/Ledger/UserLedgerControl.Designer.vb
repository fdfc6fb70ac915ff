Namespace UI.Ledger
Partial Class UserLedgerControl
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserLedgerControl))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep5 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Print = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep3 = New System.Windows.Forms.ToolBarButton
        Me.tlb_Maryuau = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep4 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lbl_Title = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btn_Touroku = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.lbl_SyokuhiHint_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnl_UserInsuranceInfo = New System.Windows.Forms.Panel
        Me.icmb_HokensyaNo = New CustomControl.CustomComboBox
        Me.icn_SeibetsuWaku = New System.Windows.Forms.Panel
        Me.rdo_Female = New System.Windows.Forms.RadioButton
        Me.rdo_Male = New System.Windows.Forms.RadioButton
        Me.lbl_Sex = New System.Windows.Forms.Label
        Me.idt_Birthday = New CustomControl.CustomDateTime
        Me.btn_Memo = New System.Windows.Forms.Button
        Me.lbl_Birthday = New System.Windows.Forms.Label
        Me.ied_HihokensyaNo = New CustomControl.CustomTextBox
        Me.lbl_Hokensya = New System.Windows.Forms.Label
        Me.lbl_Hihokensya = New System.Windows.Forms.Label
        Me.ied_Furigana = New CustomControl.CustomTextBox
        Me.ied_Name = New CustomControl.CustomTextBox
        Me.lbl_Name = New System.Windows.Forms.Label
        Me.lbl_Furigana = New System.Windows.Forms.Label
        Me.lbl_Kihon = New System.Windows.Forms.Label
        Me.btn_kakutei = New System.Windows.Forms.Button
        Me.tab_Main = New System.Windows.Forms.TabControl
        Me.tab_p1_kihonInfo = New System.Windows.Forms.TabPage
        Me.btn_Down = New System.Windows.Forms.Button
        Me.btn_Up = New System.Windows.Forms.Button
        Me.btn_GoKaigo = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.spr_HokenList = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btn_Delete = New System.Windows.Forms.Button
        Me.grp_HokenInfo = New System.Windows.Forms.GroupBox
        Me.lbl_Kyufu = New System.Windows.Forms.Label
        Me.lbl_EndMonth = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lbl_StartMonth = New System.Windows.Forms.Label
        Me.ied_ENengetsu = New CustomControl.CustomDateTime
        Me.ied_SNengetsu = New CustomControl.CustomDateTime
        Me.icmb_Kyufuritsu = New CustomControl.CustomComboBox
        Me.tab_p3_kaigoInfo = New System.Windows.Forms.TabPage
        Me.btn_Down2 = New System.Windows.Forms.Button
        Me.btn_Up2 = New System.Windows.Forms.Button
        Me.btn_Delete2 = New System.Windows.Forms.Button
        Me.btn_GoService = New System.Windows.Forms.Button
        Me.btn_BackHoken = New System.Windows.Forms.Button
        Me.Label62 = New System.Windows.Forms.Label
        Me.spr_KaigoList = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grp_TourokuInfo = New System.Windows.Forms.GroupBox
        Me.icmb_KaigoCondition = New CustomControl.CustomComboBox
        Me.idt_OwariNengatsu = New CustomControl.CustomDateTime
        Me.idt_HajimeNengetsu = New CustomControl.CustomDateTime
        Me.lbl_StartYYmm = New System.Windows.Forms.Label
        Me.lbl_KaigoCondition = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tab_p4_serviceInfo = New System.Windows.Forms.TabPage
        Me.lbl_KeiyakuBi = New System.Windows.Forms.Label
        Me.lbl_SakuseiIrai = New System.Windows.Forms.Label
        Me.lbl_Kubun = New System.Windows.Forms.Label
        Me.lbl_ShienJigyosyoNo = New System.Windows.Forms.Label
        Me.grp_KyotakuService = New System.Windows.Forms.GroupBox
        Me.icmb_Jigyosyo = New CustomControl.CustomComboBox
        Me.icmb_KubunNo = New CustomControl.CustomComboBox
        Me.idt_KeiyakuBi = New CustomControl.CustomDateTime
        Me.idt_Nengappi = New CustomControl.CustomDateTime
        Me.btn_GoKouhi = New System.Windows.Forms.Button
        Me.btn_BackKaigo = New System.Windows.Forms.Button
        Me.grp_Daihachi = New System.Windows.Forms.GroupBox
        Me.lbl_Kyusochi = New System.Windows.Forms.Label
        Me.grp_NyusyosyaGroup = New System.Windows.Forms.Panel
        Me.rdo_Tokurei = New System.Windows.Forms.RadioButton
        Me.rdo_Nothin = New System.Windows.Forms.RadioButton
        Me.grp_Youshiki = New System.Windows.Forms.GroupBox
        Me.chk_Yoshiki10 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki9 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki6 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki8 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki5 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki4 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki2 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki3 = New System.Windows.Forms.CheckBox
        Me.chk_KyufuKanrihyo = New System.Windows.Forms.CheckBox
        Me.tab_p2_kouhiInfo = New System.Windows.Forms.TabPage
        Me.btn_Down3 = New System.Windows.Forms.Button
        Me.btn_Up3 = New System.Windows.Forms.Button
        Me.btn_Delete3 = New System.Windows.Forms.Button
        Me.Label87 = New System.Windows.Forms.Label
        Me.btn_GoFutan = New System.Windows.Forms.Button
        Me.btn_BackService = New System.Windows.Forms.Button
        Me.Label84 = New System.Windows.Forms.Label
        Me.spr_KouhiList = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grp_Kohi = New System.Windows.Forms.GroupBox
        Me.lbl_Kyufuritsu2 = New CustomControl.CustomNumber
        Me.inm_HonninFutangaku = New CustomControl.CustomNumber
        Me.lbl_Honnin = New System.Windows.Forms.Label
        Me.lbl_Kyufuritsu = New System.Windows.Forms.Label
        Me.lbl_Jukyusya = New System.Windows.Forms.Label
        Me.lbl_Futansya = New System.Windows.Forms.Label
        Me.lbl_SNengetsu = New System.Windows.Forms.Label
        Me.lbl_KouhiKind = New System.Windows.Forms.Label
        Me.lbl_SyuryoNengetsu = New System.Windows.Forms.Label
        Me.ied_JukyusyaNo = New CustomControl.CustomTextBox
        Me.ied_FutansyaNo = New CustomControl.CustomTextBox
        Me.icmb_Select = New CustomControl.CustomComboBox
        Me.idt_EToshitsuki = New CustomControl.CustomDateTime
        Me.idt_SToshitsuki = New CustomControl.CustomDateTime
        Me.tab_p7_futanInfo = New System.Windows.Forms.TabPage
        Me.btn_Down4 = New System.Windows.Forms.Button
        Me.btn_Up4 = New System.Windows.Forms.Button
        Me.btn_Delete4 = New System.Windows.Forms.Button
        Me.btn_GoJusyochi = New System.Windows.Forms.Button
        Me.btn_BackKouhi = New System.Windows.Forms.Button
        Me.Label129 = New System.Windows.Forms.Label
        Me.spr_FutanList = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ダミー列 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grp_Futan = New System.Windows.Forms.GroupBox
        Me.lbl_SyokuhiShisetsu = New System.Windows.Forms.Label
        Me.chk_SyokuhiShisetsu = New System.Windows.Forms.CheckBox
        Me.lbl_chk_SyokuhiShisetsu = New System.Windows.Forms.Label
        Me.lbl_Tasyoshitsu1 = New System.Windows.Forms.Label
        Me.chk_Tasyoshitsu1 = New System.Windows.Forms.CheckBox
        Me.lbl_TasyousituHint = New System.Windows.Forms.Label
        Me.chk_Tasyoshitsu3 = New System.Windows.Forms.CheckBox
        Me.chk_Tasyoshitsu2 = New System.Windows.Forms.CheckBox
        Me.inm_TasyoshitsuGaku2 = New CustomControl.CustomNumber
        Me.inm_TasyoshitsuGaku3 = New CustomControl.CustomNumber
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lbl_Tasyoshitsu3 = New System.Windows.Forms.Label
        Me.lbl_Tasyoshitsu2 = New System.Windows.Forms.Label
        Me.chk_Syokuhi = New System.Windows.Forms.CheckBox
        Me.lbl_SyokuhiHint = New System.Windows.Forms.Label
        Me.inm_SyokuhiTankiGaku = New CustomControl.CustomNumber
        Me.chk_SyokuhiTanki = New System.Windows.Forms.CheckBox
        Me.lbl_chk_SyokuhiTanki = New System.Windows.Forms.Label
        Me.lbl_SyokuhiTanki = New System.Windows.Forms.Label
        Me.chk_JuraiRouRyou = New System.Windows.Forms.CheckBox
        Me.inm_JuraiRouRyouGaku = New CustomControl.CustomNumber
        Me.Label137 = New System.Windows.Forms.Label
        Me.inm_JuraiTokuGaku = New CustomControl.CustomNumber
        Me.lbl_JuraiRouRyou = New System.Windows.Forms.Label
        Me.inm_UnitJunGaku = New CustomControl.CustomNumber
        Me.inm_UnitGaku = New CustomControl.CustomNumber
        Me.chk_UnitJunKoshitsu = New System.Windows.Forms.CheckBox
        Me.Label133 = New System.Windows.Forms.Label
        Me.lbl_UnitJunkoshitsu = New System.Windows.Forms.Label
        Me.chk_JuraiTokuyou = New System.Windows.Forms.CheckBox
        Me.Label135 = New System.Windows.Forms.Label
        Me.lbl_JuraiTokuyou = New System.Windows.Forms.Label
        Me.chk_UnitKoshitsu = New System.Windows.Forms.CheckBox
        Me.Label131 = New System.Windows.Forms.Label
        Me.lbl_UnitKoshitsu = New System.Windows.Forms.Label
        Me.lbl_StartMonth_Futan = New System.Windows.Forms.Label
        Me.lbl_EndMonth_Futan = New System.Windows.Forms.Label
        Me.ied_ENengetsu_Futan = New CustomControl.CustomDateTime
        Me.ied_SNengetsu_Futan = New CustomControl.CustomDateTime
        Me.lbl_Syokuhi = New System.Windows.Forms.Label
        Me.lbl_chk_Syokuhi = New System.Windows.Forms.Label
        Me.inm_SyokuhiShisetsuGaku = New CustomControl.CustomNumber
        Me.inm_SyokuhiGaku = New CustomControl.CustomNumber
        Me.lbl_Tasyoshitsu = New System.Windows.Forms.Label
        Me.inm_TasyoshitsuGaku1 = New CustomControl.CustomNumber
        Me.inm_TasyoshitsuGaku = New CustomControl.CustomNumber
        Me.chk_Tasyoshitsu = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.tab_p6_JusyochiInfo = New System.Windows.Forms.TabPage
        Me.btn_Down6 = New System.Windows.Forms.Button
        Me.btn_Up6 = New System.Windows.Forms.Button
        Me.btn_Delete6 = New System.Windows.Forms.Button
        Me.btn_GoSyahuku = New System.Windows.Forms.Button
        Me.btn_BackFutan = New System.Windows.Forms.Button
        Me.Label117 = New System.Windows.Forms.Label
        Me.spr_JusyochiList = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grp_JusyochiInfo = New System.Windows.Forms.GroupBox
        Me.lbl_Snengetsu_Jusyochi = New System.Windows.Forms.Label
        Me.lbl_HokensyaNo_Touroku = New System.Windows.Forms.Label
        Me.lbl_Enengetsu_Jusyochi = New System.Windows.Forms.Label
        Me.icmb_HokensyaNo_Touroku = New CustomControl.CustomComboBox
        Me.ied_Enengetsu_Jusyochi = New CustomControl.CustomDateTime
        Me.ied_Snengetsu_Jusyochi = New CustomControl.CustomDateTime
        Me.tab_p5_syahukuInfo = New System.Windows.Forms.TabPage
        Me.btn_Down5 = New System.Windows.Forms.Button
        Me.btn_Up5 = New System.Windows.Forms.Button
        Me.btn_Delete5 = New System.Windows.Forms.Button
        Me.Label120 = New System.Windows.Forms.Label
        Me.btn_BackJusyochi = New System.Windows.Forms.Button
        Me.Label110 = New System.Windows.Forms.Label
        Me.spr_SyahukuList = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grp_Syahuku = New System.Windows.Forms.GroupBox
        Me.imsk_Bikou = New CustomControl.CustomTextBox
        Me.inm_Keigenritsu = New CustomControl.CustomNumber
        Me.lbl_Kigenritsu = New System.Windows.Forms.Label
        Me.lbl_Bikou = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lbl_Hokensya_Syahuku = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.icmb_HokensyaNo_Syahuku = New CustomControl.CustomComboBox
        Me.ied_ENengetsu_Syahuku = New CustomControl.CustomDateTime
        Me.ied_SNengetsu_Syahuku = New CustomControl.CustomDateTime
        Me.tab_Users = New System.Windows.Forms.TabControl
        Me.TabPage19 = New System.Windows.Forms.TabPage
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.TabPage17 = New System.Windows.Forms.TabPage
        Me.TabPage18 = New System.Windows.Forms.TabPage
        Me.Label142 = New System.Windows.Forms.Label
        Me.rdo_Hokensya = New System.Windows.Forms.RadioButton
        Me.rdo_Kana = New System.Windows.Forms.RadioButton
        Me.Label141 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btn_Down_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Up_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Down2_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Up2_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Down3_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Up3_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Down5_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Up5_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Down6_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Up6_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Up4_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Down4_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_MinyuryokuHoken = New System.Windows.Forms.Label
        Me.lbl_MinyuryokuJusyochi = New System.Windows.Forms.Label
        Me.lbl_MinyuryokuFutan = New System.Windows.Forms.Label
        Me.lbl_MinyuryokuKouhi = New System.Windows.Forms.Label
        Me.lbl_MinyuryokuService = New System.Windows.Forms.Label
        Me.lbl_MinyuryokuSyafuku = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lbl_MinyuryokuKaigo = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lbl_Syafuku = New System.Windows.Forms.Label
        Me.lbl_Jusyochi = New System.Windows.Forms.Label
        Me.lbl_Futan = New System.Windows.Forms.Label
        Me.lbl_Kouhi = New System.Windows.Forms.Label
        Me.lbl_Service = New System.Windows.Forms.Label
        Me.lbl_Kaigo = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lbl_Hoken = New System.Windows.Forms.Label
        Me.label29 = New System.Windows.Forms.Label
        Me.lbl_NyuryokuSyafuku = New System.Windows.Forms.Label
        Me.lbl_NyuryokuJusyochi = New System.Windows.Forms.Label
        Me.lbl_NyuryokuFutan = New System.Windows.Forms.Label
        Me.lbl_NyuryokuKouhi = New System.Windows.Forms.Label
        Me.lbl_NyuryokuService = New System.Windows.Forms.Label
        Me.lbl_NyuryokuKaigo = New System.Windows.Forms.Label
        Me.lbl_NyuryokuHoken = New System.Windows.Forms.Label
        Me.lbl_Remarks = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Manual = New System.Windows.Forms.ToolStripMenuItem
        Me.tsiInsuranceLedger = New System.Windows.Forms.ToolStripMenuItem
        Me.tsiOfficeLedger = New System.Windows.Forms.ToolStripMenuItem
        Me.lbl_TitleSansyou = New System.Windows.Forms.Label
        Me.icmb_Name = New CustomControl.CustomCmbBoxListView
        Me.lbl_TasyousituHint_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnl_UserInsuranceInfo.SuspendLayout()
        Me.icn_SeibetsuWaku.SuspendLayout()
        Me.tab_Main.SuspendLayout()
        Me.tab_p1_kihonInfo.SuspendLayout()
        CType(Me.spr_HokenList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_HokenInfo.SuspendLayout()
        Me.tab_p3_kaigoInfo.SuspendLayout()
        CType(Me.spr_KaigoList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TourokuInfo.SuspendLayout()
        Me.tab_p4_serviceInfo.SuspendLayout()
        Me.grp_KyotakuService.SuspendLayout()
        Me.grp_Daihachi.SuspendLayout()
        Me.grp_NyusyosyaGroup.SuspendLayout()
        Me.grp_Youshiki.SuspendLayout()
        Me.tab_p2_kouhiInfo.SuspendLayout()
        CType(Me.spr_KouhiList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Kohi.SuspendLayout()
        Me.tab_p7_futanInfo.SuspendLayout()
        CType(Me.spr_FutanList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Futan.SuspendLayout()
        Me.tab_p6_JusyochiInfo.SuspendLayout()
        CType(Me.spr_JusyochiList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_JusyochiInfo.SuspendLayout()
        Me.tab_p5_syahukuInfo.SuspendLayout()
        CType(Me.spr_SyahukuList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Syahuku.SuspendLayout()
        Me.tab_Users.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        'tlb_Menu
        Me.tlb_Menu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.AutoSize = False
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_New, Me.tlb_Sep5, Me.tlb_btn_Delete, Me.tlb_Sep2, Me.tlb_btn_Print, Me.tlb_Sep3, Me.tlb_Maryuau, Me.tlb_Sep4})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.Divider = False
        Me.tlb_Menu.Dock = System.Windows.Forms.DockStyle.None
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(297, 24)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(625, 54)
        Me.tlb_Menu.TabIndex = 0
        Me.tlb_Menu.TabStop = True
        'tlb_btn_Return
        Me.tlb_btn_Return.ImageIndex = 4
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "    閉じる   "
        'tlb_Sep1
        Me.tlb_Sep1.Name = "tlb_Sep1"
        Me.tlb_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'tlb_btn_New
        Me.tlb_btn_New.ImageIndex = 5
        Me.tlb_btn_New.Name = "tlb_btn_New"
        Me.tlb_btn_New.Text = "新規作成"
        'tlb_Sep5
        Me.tlb_Sep5.Name = "tlb_Sep5"
        Me.tlb_Sep5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'tlb_btn_Delete
        Me.tlb_btn_Delete.ImageIndex = 6
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        'tlb_Sep2
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'tlb_btn_Print
        Me.tlb_btn_Print.ImageIndex = 7
        Me.tlb_btn_Print.Name = "tlb_btn_Print"
        Me.tlb_btn_Print.Text = "印刷"
        'tlb_Sep3
        Me.tlb_Sep3.Name = "tlb_Sep3"
        Me.tlb_Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'tlb_Maryuau
        Me.tlb_Maryuau.ImageIndex = 8
        Me.tlb_Maryuau.Name = "tlb_Maryuau"
        Me.tlb_Maryuau.Text = "マニュアル"
        'tlb_Sep4
        Me.tlb_Sep4.Name = "tlb_Sep4"
        Me.tlb_Sep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        'ImageList1
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "manyuaru.png")
        'lbl_Title
        Me.lbl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Title.ForeColor = System.Drawing.Color.White
        Me.lbl_Title.Location = New System.Drawing.Point(10, 36)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(248, 34)
        Me.lbl_Title.TabIndex = 27
        Me.lbl_Title.Text = "利用者台帳"
        Me.lbl_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label2
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 21)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "利用者一覧"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btn_Touroku
        Me.btn_Touroku.BackColor = System.Drawing.Color.Transparent
        Me.btn_Touroku.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Touroku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Touroku.Location = New System.Drawing.Point(821, 603)
        Me.btn_Touroku.Name = "btn_Touroku"
        Me.btn_Touroku.Size = New System.Drawing.Size(100, 30)
        Me.btn_Touroku.TabIndex = 30
        Me.btn_Touroku.Text = "保存"
        Me.btn_Touroku.UseVisualStyleBackColor = False
        'btn_Cancel
        Me.btn_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Cancel.Location = New System.Drawing.Point(950, 603)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btn_Cancel.TabIndex = 31
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        'lbl_SyokuhiHint_Tip
        Me.lbl_SyokuhiHint_Tip.AutoPopDelay = 30000
        Me.lbl_SyokuhiHint_Tip.InitialDelay = 100
        Me.lbl_SyokuhiHint_Tip.IsBalloon = True
        Me.lbl_SyokuhiHint_Tip.ReshowDelay = 100
        Me.lbl_SyokuhiHint_Tip.ToolTipTitle = "食費の登録について"
        'pnl_UserInsuranceInfo
        Me.pnl_UserInsuranceInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.icmb_HokensyaNo)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.icn_SeibetsuWaku)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.lbl_Sex)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.idt_Birthday)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.btn_Memo)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.lbl_Birthday)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.ied_HihokensyaNo)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.lbl_Hokensya)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.lbl_Hihokensya)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.ied_Furigana)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.ied_Name)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.lbl_Name)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.lbl_Furigana)
        Me.pnl_UserInsuranceInfo.Controls.Add(Me.lbl_Kihon)
        Me.pnl_UserInsuranceInfo.Enabled = False
        Me.pnl_UserInsuranceInfo.Location = New System.Drawing.Point(330, 84)
        Me.pnl_UserInsuranceInfo.Name = "pnl_UserInsuranceInfo"
        Me.pnl_UserInsuranceInfo.Size = New System.Drawing.Size(716, 110)
        Me.pnl_UserInsuranceInfo.TabIndex = 6
        'icmb_HokensyaNo
        Me.icmb_HokensyaNo.AllowSpace = CustomControl.CustomComboBox.DataType.ALLOW_ALL
        Me.icmb_HokensyaNo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_HokensyaNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_HokensyaNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_HokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_HokensyaNo.FormattingEnabled = True
        Me.icmb_HokensyaNo.IntegralHeight = False
        Me.icmb_HokensyaNo.Location = New System.Drawing.Point(386, 49)
        Me.icmb_HokensyaNo.Name = "icmb_HokensyaNo"
        Me.icmb_HokensyaNo.Size = New System.Drawing.Size(232, 21)
        Me.icmb_HokensyaNo.SubItems = CType(resources.GetObject("icmb_HokensyaNo.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_HokensyaNo.TabIndex = 10
        'icn_SeibetsuWaku
        Me.icn_SeibetsuWaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.icn_SeibetsuWaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.icn_SeibetsuWaku.Controls.Add(Me.rdo_Female)
        Me.icn_SeibetsuWaku.Controls.Add(Me.rdo_Male)
        Me.icn_SeibetsuWaku.Location = New System.Drawing.Point(444, 80)
        Me.icn_SeibetsuWaku.Name = "icn_SeibetsuWaku"
        Me.icn_SeibetsuWaku.Size = New System.Drawing.Size(127, 20)
        Me.icn_SeibetsuWaku.TabIndex = 14
        'rdo_Female
        Me.rdo_Female.BackColor = System.Drawing.Color.White
        Me.rdo_Female.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Female.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_Female.Location = New System.Drawing.Point(60, -2)
        Me.rdo_Female.Name = "rdo_Female"
        Me.rdo_Female.Size = New System.Drawing.Size(48, 20)
        Me.rdo_Female.TabIndex = 16
        Me.rdo_Female.Text = "女"
        Me.rdo_Female.UseVisualStyleBackColor = False
        'rdo_Male
        Me.rdo_Male.BackColor = System.Drawing.Color.White
        Me.rdo_Male.Checked = True
        Me.rdo_Male.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Male.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_Male.Location = New System.Drawing.Point(12, -2)
        Me.rdo_Male.Name = "rdo_Male"
        Me.rdo_Male.Size = New System.Drawing.Size(48, 20)
        Me.rdo_Male.TabIndex = 15
        Me.rdo_Male.TabStop = True
        Me.rdo_Male.Text = "男"
        Me.rdo_Male.UseVisualStyleBackColor = False
        'lbl_Sex
        Me.lbl_Sex.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Sex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Sex.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Sex.Location = New System.Drawing.Point(386, 80)
        Me.lbl_Sex.Name = "lbl_Sex"
        Me.lbl_Sex.Size = New System.Drawing.Size(56, 20)
        Me.lbl_Sex.TabIndex = 47
        Me.lbl_Sex.Text = "性別"
        Me.lbl_Sex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'idt_Birthday
        Me.idt_Birthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.idt_Birthday.ComboColor = System.Drawing.Color.White
        Me.idt_Birthday.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_Birthday.Format = CustomControl.CustomDateTime.FormatType.YYYYMMDD
        Me.idt_Birthday.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_Birthday.InitialDate = ""
        Me.idt_Birthday.Location = New System.Drawing.Point(81, 80)
        Me.idt_Birthday.Name = "idt_Birthday"
        Me.idt_Birthday.Size = New System.Drawing.Size(250, 21)
        Me.idt_Birthday.TabIndex = 13
        'btn_Memo
        Me.btn_Memo.BackColor = System.Drawing.Color.Transparent
        Me.btn_Memo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Memo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Memo.Location = New System.Drawing.Point(600, 13)
        Me.btn_Memo.Name = "btn_Memo"
        Me.btn_Memo.Size = New System.Drawing.Size(100, 30)
        Me.btn_Memo.TabIndex = 11
        Me.btn_Memo.Text = "住所等"
        Me.btn_Memo.UseVisualStyleBackColor = False
        'lbl_Birthday
        Me.lbl_Birthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Birthday.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Birthday.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Birthday.Location = New System.Drawing.Point(5, 80)
        Me.lbl_Birthday.Name = "lbl_Birthday"
        Me.lbl_Birthday.Size = New System.Drawing.Size(75, 20)
        Me.lbl_Birthday.TabIndex = 46
        Me.lbl_Birthday.Text = "生年月日"
        Me.lbl_Birthday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ied_HihokensyaNo
        Me.ied_HihokensyaNo.AllowSpace = CustomControl.CustomTextBox.DataType.Integer
        Me.ied_HihokensyaNo.Canhyphen = False
        Me.ied_HihokensyaNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_HihokensyaNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_HihokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_HihokensyaNo.Format = "A9"
        Me.ied_HihokensyaNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_HihokensyaNo.Location = New System.Drawing.Point(386, 27)
        Me.ied_HihokensyaNo.MaxLength = 10
        Me.ied_HihokensyaNo.Name = "ied_HihokensyaNo"
        Me.ied_HihokensyaNo.Size = New System.Drawing.Size(84, 20)
        Me.ied_HihokensyaNo.TabIndex = 9
        'lbl_Hokensya
        Me.lbl_Hokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hokensya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hokensya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Hokensya.Location = New System.Drawing.Point(286, 49)
        Me.lbl_Hokensya.Name = "lbl_Hokensya"
        Me.lbl_Hokensya.Size = New System.Drawing.Size(99, 20)
        Me.lbl_Hokensya.TabIndex = 46
        Me.lbl_Hokensya.Text = "保険者"
        Me.lbl_Hokensya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_Hihokensya
        Me.lbl_Hihokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hihokensya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hihokensya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Hihokensya.Location = New System.Drawing.Point(286, 27)
        Me.lbl_Hihokensya.Name = "lbl_Hihokensya"
        Me.lbl_Hihokensya.Size = New System.Drawing.Size(99, 20)
        Me.lbl_Hihokensya.TabIndex = 45
        Me.lbl_Hihokensya.Text = "被保険者番号"
        Me.lbl_Hihokensya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ied_Furigana
        Me.ied_Furigana.AllowSpace = CustomControl.CustomTextBox.DataType.Numeric
        Me.ied_Furigana.Canhyphen = False
        Me.ied_Furigana.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Furigana.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Furigana.Format = "HK"
        Me.ied_Furigana.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ied_Furigana.Location = New System.Drawing.Point(81, 49)
        Me.ied_Furigana.MaxLength = 24
        Me.ied_Furigana.Name = "ied_Furigana"
        Me.ied_Furigana.Size = New System.Drawing.Size(189, 20)
        Me.ied_Furigana.TabIndex = 8
        'ied_Name
        Me.ied_Name.AllowSpace = CustomControl.CustomTextBox.DataType.ALLOW_ALL
        Me.ied_Name.Canhyphen = False
        Me.ied_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Name.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Name.Format = "Ｚ"
        Me.ied_Name.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Name.Location = New System.Drawing.Point(81, 27)
        Me.ied_Name.MaxLength = 24
        Me.ied_Name.Name = "ied_Name"
        Me.ied_Name.Size = New System.Drawing.Size(189, 20)
        Me.ied_Name.TabIndex = 7
        'lbl_Name
        Me.lbl_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Name.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Name.Location = New System.Drawing.Point(5, 27)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(75, 20)
        Me.lbl_Name.TabIndex = 44
        Me.lbl_Name.Text = "氏名"
        Me.lbl_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_Furigana
        Me.lbl_Furigana.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Furigana.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Furigana.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Furigana.Location = New System.Drawing.Point(5, 49)
        Me.lbl_Furigana.Name = "lbl_Furigana"
        Me.lbl_Furigana.Size = New System.Drawing.Size(75, 20)
        Me.lbl_Furigana.TabIndex = 45
        Me.lbl_Furigana.Text = "ﾌﾘｶﾞﾅ"
        Me.lbl_Furigana.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_Kihon
        Me.lbl_Kihon.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kihon.Location = New System.Drawing.Point(11, 4)
        Me.lbl_Kihon.Name = "lbl_Kihon"
        Me.lbl_Kihon.Size = New System.Drawing.Size(82, 21)
        Me.lbl_Kihon.TabIndex = 44
        Me.lbl_Kihon.Text = "基本情報"
        Me.lbl_Kihon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btn_kakutei
        Me.btn_kakutei.BackColor = System.Drawing.Color.Transparent
        Me.btn_kakutei.Enabled = False
        Me.btn_kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_kakutei.Location = New System.Drawing.Point(950, 200)
        Me.btn_kakutei.Name = "btn_kakutei"
        Me.btn_kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_kakutei.TabIndex = 15
        Me.btn_kakutei.Text = "確定"
        Me.btn_kakutei.UseVisualStyleBackColor = False
        'tab_Main
        Me.tab_Main.Controls.Add(Me.tab_p1_kihonInfo)
        Me.tab_Main.Controls.Add(Me.tab_p3_kaigoInfo)
        Me.tab_Main.Controls.Add(Me.tab_p4_serviceInfo)
        Me.tab_Main.Controls.Add(Me.tab_p2_kouhiInfo)
        Me.tab_Main.Controls.Add(Me.tab_p7_futanInfo)
        Me.tab_Main.Controls.Add(Me.tab_p6_JusyochiInfo)
        Me.tab_Main.Controls.Add(Me.tab_p5_syahukuInfo)
        Me.tab_Main.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tab_Main.ItemSize = New System.Drawing.Size(106, 19)
        Me.tab_Main.Location = New System.Drawing.Point(254, 234)
        Me.tab_Main.Name = "tab_Main"
        Me.tab_Main.SelectedIndex = 0
        Me.tab_Main.Size = New System.Drawing.Size(796, 369)
        Me.tab_Main.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tab_Main.TabIndex = 17
        'tab_p1_kihonInfo
        Me.tab_p1_kihonInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_p1_kihonInfo.Controls.Add(Me.btn_Down)
        Me.tab_p1_kihonInfo.Controls.Add(Me.btn_Up)
        Me.tab_p1_kihonInfo.Controls.Add(Me.btn_GoKaigo)
        Me.tab_p1_kihonInfo.Controls.Add(Me.Label13)
        Me.tab_p1_kihonInfo.Controls.Add(Me.spr_HokenList)
        Me.tab_p1_kihonInfo.Controls.Add(Me.btn_Delete)
        Me.tab_p1_kihonInfo.Controls.Add(Me.grp_HokenInfo)
        Me.tab_p1_kihonInfo.Location = New System.Drawing.Point(4, 23)
        Me.tab_p1_kihonInfo.Name = "tab_p1_kihonInfo"
        Me.tab_p1_kihonInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_p1_kihonInfo.Size = New System.Drawing.Size(788, 342)
        Me.tab_p1_kihonInfo.TabIndex = 0
        Me.tab_p1_kihonInfo.Text = "保険情報"
        'btn_Down
        Me.btn_Down.BackColor = System.Drawing.Color.Transparent
        Me.btn_Down.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Down.Image = Global.My.Resources.Resources.btn_down_touroku
        Me.btn_Down.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Down.Location = New System.Drawing.Point(58, 119)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(113, 30)
        Me.btn_Down.TabIndex = 4
        Me.btn_Down.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Down.UseVisualStyleBackColor = False
        'btn_Up
        Me.btn_Up.BackColor = System.Drawing.Color.Transparent
        Me.btn_Up.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Up.Image = Global.My.Resources.Resources.btn_up_syusei
        Me.btn_Up.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.Location = New System.Drawing.Point(187, 119)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(113, 30)
        Me.btn_Up.TabIndex = 6
        Me.btn_Up.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.UseVisualStyleBackColor = False
        'btn_GoKaigo
        Me.btn_GoKaigo.BackColor = System.Drawing.Color.Transparent
        Me.btn_GoKaigo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_GoKaigo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_GoKaigo.Location = New System.Drawing.Point(259, 301)
        Me.btn_GoKaigo.Name = "btn_GoKaigo"
        Me.btn_GoKaigo.Size = New System.Drawing.Size(152, 30)
        Me.btn_GoKaigo.TabIndex = 8
        Me.btn_GoKaigo.Text = "要介護情報へ進む"
        Me.btn_GoKaigo.UseVisualStyleBackColor = False
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(17, 163)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(97, 13)
        Me.Label13.TabIndex = 65
        Me.Label13.Text = "保険情報一覧"
        'spr_HokenList
        Me.spr_HokenList.AllowUserToAddRows = False
        Me.spr_HokenList.AllowUserToDeleteRows = False
        Me.spr_HokenList.AllowUserToResizeColumns = False
        Me.spr_HokenList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_HokenList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.spr_HokenList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_HokenList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_HokenList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_HokenList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.spr_HokenList.ColumnHeadersHeight = 22
        Me.spr_HokenList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_HokenList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column14})
        Me.spr_HokenList.EnableHeadersVisualStyles = False
        Me.spr_HokenList.Location = New System.Drawing.Point(17, 182)
        Me.spr_HokenList.MultiSelect = False
        Me.spr_HokenList.Name = "spr_HokenList"
        Me.spr_HokenList.ReadOnly = True
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_HokenList.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.spr_HokenList.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_HokenList.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.spr_HokenList.RowTemplate.Height = 21
        Me.spr_HokenList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_HokenList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_HokenList.Size = New System.Drawing.Size(384, 111)
        Me.spr_HokenList.StandardTab = True
        Me.spr_HokenList.TabIndex = 5
        'Column1
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column1.HeaderText = "適用開始年月"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 130
        'Column2
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column2.HeaderText = "適用終了年月"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 130
        'Column3
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column3.HeaderText = "給付率"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 105
        'Column14
        Me.Column14.HeaderText = "Column14"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Visible = False
        Me.Column14.Width = 5
        'btn_Delete
        Me.btn_Delete.BackColor = System.Drawing.Color.Transparent
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete.Location = New System.Drawing.Point(315, 119)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(100, 30)
        Me.btn_Delete.TabIndex = 7
        Me.btn_Delete.Text = "行削除"
        Me.btn_Delete.UseVisualStyleBackColor = False
        'grp_HokenInfo
        Me.grp_HokenInfo.Controls.Add(Me.lbl_Kyufu)
        Me.grp_HokenInfo.Controls.Add(Me.lbl_EndMonth)
        Me.grp_HokenInfo.Controls.Add(Me.Label12)
        Me.grp_HokenInfo.Controls.Add(Me.lbl_StartMonth)
        Me.grp_HokenInfo.Controls.Add(Me.ied_ENengetsu)
        Me.grp_HokenInfo.Controls.Add(Me.ied_SNengetsu)
        Me.grp_HokenInfo.Controls.Add(Me.icmb_Kyufuritsu)
        Me.grp_HokenInfo.Location = New System.Drawing.Point(17, 9)
        Me.grp_HokenInfo.Name = "grp_HokenInfo"
        Me.grp_HokenInfo.Size = New System.Drawing.Size(403, 97)
        Me.grp_HokenInfo.TabIndex = 0
        Me.grp_HokenInfo.TabStop = False
        'lbl_Kyufu
        Me.lbl_Kyufu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kyufu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kyufu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kyufu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kyufu.Location = New System.Drawing.Point(13, 16)
        Me.lbl_Kyufu.Name = "lbl_Kyufu"
        Me.lbl_Kyufu.Size = New System.Drawing.Size(100, 20)
        Me.lbl_Kyufu.TabIndex = 68
        Me.lbl_Kyufu.Text = "給付率"
        Me.lbl_Kyufu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_EndMonth
        Me.lbl_EndMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_EndMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EndMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_EndMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_EndMonth.Location = New System.Drawing.Point(13, 64)
        Me.lbl_EndMonth.Name = "lbl_EndMonth"
        Me.lbl_EndMonth.Size = New System.Drawing.Size(100, 20)
        Me.lbl_EndMonth.TabIndex = 67
        Me.lbl_EndMonth.Text = "適用終了年月"
        Me.lbl_EndMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(167, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 13)
        Me.Label12.TabIndex = 66
        Me.Label12.Text = "％"
        'lbl_StartMonth
        Me.lbl_StartMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_StartMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StartMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_StartMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_StartMonth.Location = New System.Drawing.Point(13, 40)
        Me.lbl_StartMonth.Name = "lbl_StartMonth"
        Me.lbl_StartMonth.Size = New System.Drawing.Size(100, 20)
        Me.lbl_StartMonth.TabIndex = 66
        Me.lbl_StartMonth.Text = "適用開始年月"
        Me.lbl_StartMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ied_ENengetsu
        Me.ied_ENengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ied_ENengetsu.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.YYYY
        Me.ied_ENengetsu.ComboColor = System.Drawing.Color.White
        Me.ied_ENengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_ENengetsu.Format = CustomControl.CustomDateTime.FormatType.YYYYMM
        Me.ied_ENengetsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_ENengetsu.InitialDate = "20150401"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
End Namespace
