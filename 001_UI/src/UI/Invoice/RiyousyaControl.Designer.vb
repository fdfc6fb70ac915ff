Namespace UI.Invoice
Partial Class RiyousyaControl
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RiyousyaControl))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Menu = New System.Windows.Forms.ToolBar()
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_Open = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep3 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep4 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_Reference = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep7 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_Print = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep5 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_BatchPrint = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep6 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_Manual = New System.Windows.Forms.ToolBarButton()
        Me.tbl_Sep8 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lbl_RisyoshaG_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_YoushikiG_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Clear = New System.Windows.Forms.Button()
        Me.btn_Refine = New System.Windows.Forms.Button()
        Me.lbl_KaigoCondition = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lbl_HokensyaNo = New System.Windows.Forms.Label()
        Me.lbl_HihokensyaNo = New System.Windows.Forms.Label()
        Me.lbl_Furigana = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gtab_p1_All = New System.Windows.Forms.TabPage()
        Me.gtab_p2_A = New System.Windows.Forms.TabPage()
        Me.gtab_p3_Ka = New System.Windows.Forms.TabPage()
        Me.gtab_p4_Sa = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl_RisyoshaG = New System.Windows.Forms.Label()
        Me.gtab_p5_Ta = New System.Windows.Forms.TabPage()
        Me.gtab_p6_Na = New System.Windows.Forms.TabPage()
        Me.gtab_p7_Ha = New System.Windows.Forms.TabPage()
        Me.gtab_p8_Ma = New System.Windows.Forms.TabPage()
        Me.gtab_p9_Ya = New System.Windows.Forms.TabPage()
        Me.gtab_p10_Ra = New System.Windows.Forms.TabPage()
        Me.gtab_p11_Wa = New System.Windows.Forms.TabPage()
        Me.gtab_p12_Option = New System.Windows.Forms.TabPage()
        Me.gtab_AkasatanaSort = New System.Windows.Forms.TabControl()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btn_Reset = New System.Windows.Forms.Button()
        Me.btn_Settei = New System.Windows.Forms.Button()
        Me.spr_List = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_YoushikiG = New System.Windows.Forms.Label()
        Me.ied_ServiceKind = New System.Windows.Forms.TextBox()
        Me.lbl_SakuseiYoushiki = New System.Windows.Forms.Label()
        Me.lbl_Teikyo = New System.Windows.Forms.Label()
        Me.grp_TeikyoNengetsu = New System.Windows.Forms.GroupBox()
        Me.ipm_Furigana = New CustomControl.CustomTextBox()
        Me.icmb_HokensyaNo = New CustomControl.CustomComboBox()
        Me.icmb_KaigoCondition = New CustomControl.CustomComboBox()
        Me.ipm_HihokensyaNo = New CustomControl.CustomTextBox()
        Me.icmb_Youshiki = New CustomControl.CustomComboBox()
        Me.idt_Date = New CustomControl.CustomDateTime()
        Me.icmb_Hyoji = New CustomControl.CustomComboBox()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gtab_AkasatanaSort.SuspendLayout()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TeikyoNengetsu.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlb_btn_New
        '
        Me.tlb_btn_New.ImageIndex = 2
        Me.tlb_btn_New.Name = "tlb_btn_New"
        Me.tlb_btn_New.Text = "新規作成"
        '
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.ImageIndex = 0
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "    閉じる   "
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.AutoSize = False
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_New, Me.tlb_Sep2, Me.tlb_btn_Open, Me.tlb_Sep3, Me.tlb_btn_Delete, Me.tlb_Sep4, Me.tlb_btn_Reference, Me.tlb_Sep7, Me.tlb_btn_Print, Me.tlb_Sep5, Me.tlb_btn_BatchPrint, Me.tlb_Sep6, Me.tlb_btn_Manual, Me.tbl_Sep8})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.Divider = False
        Me.tlb_Menu.Dock = System.Windows.Forms.DockStyle.None
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(166, 24)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(853, 56)
        Me.tlb_Menu.TabIndex = 1
        Me.tlb_Menu.TabStop = True
        '
        'tlb_Sep1
        '
        Me.tlb_Sep1.Name = "tlb_Sep1"
        Me.tlb_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_Sep2
        '
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Open
        '
        Me.tlb_btn_Open.ImageIndex = 13
        Me.tlb_btn_Open.Name = "tlb_btn_Open"
        Me.tlb_btn_Open.Text = "編集"
        '
        'tlb_Sep3
        '
        Me.tlb_Sep3.Name = "tlb_Sep3"
        Me.tlb_Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.ImageIndex = 4
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        '
        'tlb_Sep4
        '
        Me.tlb_Sep4.Name = "tlb_Sep4"
        Me.tlb_Sep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Reference
        '
        Me.tlb_btn_Reference.ImageIndex = 7
        Me.tlb_btn_Reference.Name = "tlb_btn_Reference"
        Me.tlb_btn_Reference.Text = "参照"
        '
        'tlb_Sep7
        '
        Me.tlb_Sep7.Name = "tlb_Sep7"
        Me.tlb_Sep7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Print
        '
        Me.tlb_btn_Print.ImageIndex = 1
        Me.tlb_btn_Print.Name = "tlb_btn_Print"
        Me.tlb_btn_Print.Text = "印刷"
        '
        'tlb_Sep5
        '
        Me.tlb_Sep5.Name = "tlb_Sep5"
        Me.tlb_Sep5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_BatchPrint
        '
        Me.tlb_btn_BatchPrint.ImageIndex = 1
        Me.tlb_btn_BatchPrint.Name = "tlb_btn_BatchPrint"
        Me.tlb_btn_BatchPrint.Text = "一括印刷"
        '
        'tlb_Sep6
        '
        Me.tlb_Sep6.Name = "tlb_Sep6"
        Me.tlb_Sep6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Manual
        '
        Me.tlb_btn_Manual.ImageIndex = 14
        Me.tlb_btn_Manual.Name = "tlb_btn_Manual"
        Me.tlb_btn_Manual.Text = "マニュアル"
        '
        'tbl_Sep8
        '
        Me.tbl_Sep8.Name = "tbl_Sep8"
        Me.tbl_Sep8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "01")
        Me.ImageList1.Images.SetKeyName(1, "05")
        Me.ImageList1.Images.SetKeyName(2, "02")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "04")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "03")
        Me.ImageList1.Images.SetKeyName(8, "Bef0")
        Me.ImageList1.Images.SetKeyName(9, "Bef1")
        Me.ImageList1.Images.SetKeyName(10, "Bef3")
        Me.ImageList1.Images.SetKeyName(11, "Bef4")
        Me.ImageList1.Images.SetKeyName(12, "Bef7")
        Me.ImageList1.Images.SetKeyName(13, "edit_orange.png")
        Me.ImageList1.Images.SetKeyName(14, "manyuaru.png")
        '
        'lbl_RisyoshaG_Tip
        '
        Me.lbl_RisyoshaG_Tip.AutoPopDelay = 30000
        Me.lbl_RisyoshaG_Tip.InitialDelay = 100
        Me.lbl_RisyoshaG_Tip.IsBalloon = True
        Me.lbl_RisyoshaG_Tip.ReshowDelay = 100
        Me.lbl_RisyoshaG_Tip.ToolTipTitle = "利用者が一覧に表示されない場合"
        '
        'lbl_YoushikiG_Tip
        '
        Me.lbl_YoushikiG_Tip.AutoPopDelay = 30000
        Me.lbl_YoushikiG_Tip.InitialDelay = 100
        Me.lbl_YoushikiG_Tip.IsBalloon = True
        Me.lbl_YoushikiG_Tip.ReshowDelay = 100
        Me.lbl_YoushikiG_Tip.ToolTipTitle = "作成したい様式が表示されない場合"
        '
        'btn_Clear
        '
        Me.btn_Clear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Clear.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Clear.Location = New System.Drawing.Point(955, 267)
        Me.btn_Clear.Name = "btn_Clear"
        Me.btn_Clear.Size = New System.Drawing.Size(80, 30)
        Me.btn_Clear.TabIndex = 10
        Me.btn_Clear.Text = "クリア"
        '
        'btn_Refine
        '
        Me.btn_Refine.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Refine.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Refine.Location = New System.Drawing.Point(867, 267)
        Me.btn_Refine.Name = "btn_Refine"
        Me.btn_Refine.Size = New System.Drawing.Size(80, 30)
        Me.btn_Refine.TabIndex = 9
        Me.btn_Refine.Text = "検索"
        '
        'lbl_KaigoCondition
        '
        Me.lbl_KaigoCondition.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KaigoCondition.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KaigoCondition.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_KaigoCondition.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KaigoCondition.Location = New System.Drawing.Point(659, 274)
        Me.lbl_KaigoCondition.Name = "lbl_KaigoCondition"
        Me.lbl_KaigoCondition.Size = New System.Drawing.Size(89, 21)
        Me.lbl_KaigoCondition.TabIndex = 62
        Me.lbl_KaigoCondition.Text = "要介護状態"
        Me.lbl_KaigoCondition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lbl_HokensyaNo)
        Me.GroupBox3.Controls.Add(Me.lbl_HihokensyaNo)
        Me.GroupBox3.Controls.Add(Me.lbl_Furigana)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 46)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1021, 59)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "絞り込み条件"
        '
        'lbl_HokensyaNo
        '
        Me.lbl_HokensyaNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HokensyaNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_HokensyaNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HokensyaNo.Location = New System.Drawing.Point(433, 24)
        Me.lbl_HokensyaNo.Name = "lbl_HokensyaNo"
        Me.lbl_HokensyaNo.Size = New System.Drawing.Size(110, 21)
        Me.lbl_HokensyaNo.TabIndex = 3
        Me.lbl_HokensyaNo.Text = "証記載保険者"
        Me.lbl_HokensyaNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HihokensyaNo
        '
        Me.lbl_HihokensyaNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HihokensyaNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HihokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_HihokensyaNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HihokensyaNo.Location = New System.Drawing.Point(211, 24)
        Me.lbl_HihokensyaNo.Name = "lbl_HihokensyaNo"
        Me.lbl_HihokensyaNo.Size = New System.Drawing.Size(106, 21)
        Me.lbl_HihokensyaNo.TabIndex = 2
        Me.lbl_HihokensyaNo.Text = "被保険者番号"
        Me.lbl_HihokensyaNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Furigana
        '
        Me.lbl_Furigana.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Furigana.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Furigana.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Furigana.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Furigana.Location = New System.Drawing.Point(16, 24)
        Me.lbl_Furigana.Name = "lbl_Furigana"
        Me.lbl_Furigana.Size = New System.Drawing.Size(73, 21)
        Me.lbl_Furigana.TabIndex = 1
        Me.lbl_Furigana.Text = "ﾌﾘｶﾞﾅ"
        Me.lbl_Furigana.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(19, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 21)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "表示順"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gtab_p1_All
        '
        Me.gtab_p1_All.Location = New System.Drawing.Point(4, 23)
        Me.gtab_p1_All.Name = "gtab_p1_All"
        Me.gtab_p1_All.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p1_All.Size = New System.Drawing.Size(1017, 0)
        Me.gtab_p1_All.TabIndex = 0
        Me.gtab_p1_All.Text = "   すべて   "
        Me.gtab_p1_All.UseVisualStyleBackColor = True
        '
        'gtab_p2_A
        '
        Me.gtab_p2_A.Location = New System.Drawing.Point(4, 23)
        Me.gtab_p2_A.Name = "gtab_p2_A"
        Me.gtab_p2_A.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p2_A.Size = New System.Drawing.Size(1017, 0)
        Me.gtab_p2_A.TabIndex = 1
        Me.gtab_p2_A.Text = "    ア    "
        Me.gtab_p2_A.UseVisualStyleBackColor = True
        '
        'gtab_p3_Ka
        '
        Me.gtab_p3_Ka.Location = New System.Drawing.Point(4, 23)
        Me.gtab_p3_Ka.Name = "gtab_p3_Ka"
        Me.gtab_p3_Ka.Size = New System.Drawing.Size(1017, 0)
        Me.gtab_p3_Ka.TabIndex = 2
        Me.gtab_p3_Ka.Text = "    カ    "
        Me.gtab_p3_Ka.UseVisualStyleBackColor = True
        '
        'gtab_p4_Sa
        '
        Me.gtab_p4_Sa.Location = New System.Drawing.Point(4, 23)
        Me.gtab_p4_Sa.Name = "gtab_p4_Sa"
        Me.gtab_p4_Sa.Size = New System.Drawing.Size(1017, 0)
        Me.gtab_p4_Sa.TabIndex = 3
        Me.gtab_p4_Sa.Text = "    サ    "
        Me.gtab_p4_Sa.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.lbl_RisyoshaG)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 204)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1040, 419)
        Me.GroupBox2.TabIndex = 74
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "利用者一覧"
        '
        'lbl_RisyoshaG
        '
        Me.lbl_RisyoshaG.BackColor = System.Drawing.Color.LightYellow
        Me.lbl_RisyoshaG.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_RisyoshaG.Image = Global.My.Resources.Resources.hatena
        Me.lbl_RisyoshaG.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_RisyoshaG.Location = New System.Drawing.Point(318, 21)
        Me.lbl_RisyoshaG.Name = "lbl_RisyoshaG"
        Me.lbl_RisyoshaG.Size = New System.Drawing.Size(228, 19)
        Me.lbl_RisyoshaG.TabIndex = 8
        Me.lbl_RisyoshaG.Text = "利用者が一覧に表示されない場合"
        Me.lbl_RisyoshaG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gtab_p5_Ta
        '
        Me.gtab_p5_Ta.Location = New System.Drawing.Point(4, 23)
        Me.gtab_p5_Ta.Name = "gtab_p5_Ta"
        Me.gtab_p5_Ta.Size = New System.Drawing.Size(1017, 0)
        Me.gtab_p5_Ta.TabIndex = 4
        Me.gtab_p5_Ta.Text = "    タ    "
        Me.gtab_p5_Ta.UseVisualStyleBackColor = True
        '
        'gtab_p6_Na
        '
        Me.gtab_p6_Na.Location = New System.Drawing.Point(4, 23)
        Me.gtab_p6_Na.Name = "gtab_p6_Na"
        Me.gtab_p6_Na.Size = New System.Drawing.Size(1017, 0)
        Me.gtab_p6_Na.TabIndex = 5
        Me.gtab_p6_Na.Text = "    ナ    "
        Me.gtab_p6_Na.UseVisualStyleBackColor = True
        '
        'gtab_p7_Ha
        '
        Me.gtab_p7_Ha.Location = New System.Drawing.Point(4, 23)
        Me.gtab_p7_Ha.Name = "gtab_p7_Ha"
        Me.gtab_p7_Ha.Size = New System.Drawing.Size(1017, 0)
        Me.gtab_p7_Ha.TabIndex = 6
        Me.gtab_p7_Ha.Text = "    ハ    "
        Me.gtab_p7_Ha.UseVisualStyleBackColor = True
        '
        'gtab_p8_Ma
        '
        Me.gtab_p8_Ma.Location = New System.Drawing.Point(4, 23)
        Me.gtab_p8_Ma.Name = "gtab_p8_Ma"
        Me.gtab_p8_Ma.Size = New System.Drawing.Size(1017, 0)
        Me.gtab_p8_Ma.TabIndex = 7
        Me.gtab_p8_Ma.Text = "    マ    "
        Me.gtab_p8_Ma.UseVisualStyleBackColor = True
        '
        'gtab_p9_Ya
        '
        Me.gtab_p9_Ya.Location = New System.Drawing.Point(4, 23)
        Me.gtab_p9_Ya.Name = "gtab_p9_Ya"
        Me.gtab_p9_Ya.Size = New System.Drawing.Size(1017, 0)
        Me.gtab_p9_Ya.TabIndex = 8
        Me.gtab_p9_Ya.Text = "    ヤ    "
        Me.gtab_p9_Ya.UseVisualStyleBackColor = True
        '
        'gtab_p10_Ra
        '
        Me.gtab_p10_Ra.Location = New System.Drawing.Point(4, 23)
        Me.gtab_p10_Ra.Name = "gtab_p10_Ra"
        Me.gtab_p10_Ra.Size = New System.Drawing.Size(1017, 0)
        Me.gtab_p10_Ra.TabIndex = 9
        Me.gtab_p10_Ra.Text = "    ラ     "
        Me.gtab_p10_Ra.UseVisualStyleBackColor = True
        '
        'gtab_p11_Wa
        '
        Me.gtab_p11_Wa.Location = New System.Drawing.Point(4, 23)
        Me.gtab_p11_Wa.Name = "gtab_p11_Wa"
        Me.gtab_p11_Wa.Size = New System.Drawing.Size(1017, 0)
        Me.gtab_p11_Wa.TabIndex = 10
        Me.gtab_p11_Wa.Text = "    ワ    "
        Me.gtab_p11_Wa.UseVisualStyleBackColor = True
        '
        'gtab_p12_Option
        '
        Me.gtab_p12_Option.Location = New System.Drawing.Point(4, 23)
        Me.gtab_p12_Option.Name = "gtab_p12_Option"
        Me.gtab_p12_Option.Size = New System.Drawing.Size(1017, 0)
        Me.gtab_p12_Option.TabIndex = 11
        Me.gtab_p12_Option.Text = "   その他   "
        Me.gtab_p12_Option.UseVisualStyleBackColor = True
        '
        'gtab_AkasatanaSort
        '
        Me.gtab_AkasatanaSort.Controls.Add(Me.gtab_p1_All)
        Me.gtab_AkasatanaSort.Controls.Add(Me.gtab_p2_A)
        Me.gtab_AkasatanaSort.Controls.Add(Me.gtab_p3_Ka)
        Me.gtab_AkasatanaSort.Controls.Add(Me.gtab_p4_Sa)
        Me.gtab_AkasatanaSort.Controls.Add(Me.gtab_p5_Ta)
        Me.gtab_AkasatanaSort.Controls.Add(Me.gtab_p6_Na)
        Me.gtab_AkasatanaSort.Controls.Add(Me.gtab_p7_Ha)
        Me.gtab_AkasatanaSort.Controls.Add(Me.gtab_p8_Ma)
        Me.gtab_AkasatanaSort.Controls.Add(Me.gtab_p9_Ya)
        Me.gtab_AkasatanaSort.Controls.Add(Me.gtab_p10_Ra)
        Me.gtab_AkasatanaSort.Controls.Add(Me.gtab_p11_Wa)
        Me.gtab_AkasatanaSort.Controls.Add(Me.gtab_p12_Option)
        Me.gtab_AkasatanaSort.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gtab_AkasatanaSort.ItemSize = New System.Drawing.Size(19, 19)
        Me.gtab_AkasatanaSort.Location = New System.Drawing.Point(24, 587)
        Me.gtab_AkasatanaSort.Multiline = True
        Me.gtab_AkasatanaSort.Name = "gtab_AkasatanaSort"
        Me.gtab_AkasatanaSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gtab_AkasatanaSort.SelectedIndex = 0
        Me.gtab_AkasatanaSort.Size = New System.Drawing.Size(1025, 22)
        Me.gtab_AkasatanaSort.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(12, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 34)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "請求明細書"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Reset
        '
        Me.btn_Reset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Reset.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Reset.Location = New System.Drawing.Point(306, 94)
        Me.btn_Reset.Name = "btn_Reset"
        Me.btn_Reset.Size = New System.Drawing.Size(100, 30)
        Me.btn_Reset.TabIndex = 3
        Me.btn_Reset.Text = "リセット"
        '
        'btn_Settei
        '
        Me.btn_Settei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Settei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Settei.Location = New System.Drawing.Point(306, 94)
        Me.btn_Settei.Name = "btn_Settei"
        Me.btn_Settei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Settei.TabIndex = 3
        Me.btn_Settei.Text = "設定"
        '
        'spr_List
        '
        Me.spr_List.AllowUserToAddRows = False
        Me.spr_List.AllowUserToDeleteRows = False
        Me.spr_List.AllowUserToResizeColumns = False
        Me.spr_List.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.spr_List.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.spr_List.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_List.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_List.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_List.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.spr_List.ColumnHeadersHeight = 38
        Me.spr_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.spr_List.DefaultCellStyle = DataGridViewCellStyle3
        Me.spr_List.EnableHeadersVisualStyles = False
        Me.spr_List.Location = New System.Drawing.Point(24, 317)
        Me.spr_List.MultiSelect = False
        Me.spr_List.Name = "spr_List"
        Me.spr_List.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_List.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.spr_List.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_List.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.spr_List.RowTemplate.Height = 21
        Me.spr_List.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_List.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_List.Size = New System.Drawing.Size(1020, 271)
        Me.spr_List.StandardTab = True
        Me.spr_List.TabIndex = 12
        '
        'Column1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column1.HeaderText = " "
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 37
        '
        'Column2
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column2.HeaderText = "氏名"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 165
        '
        'Column3
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column3.HeaderText = "ﾌﾘｶﾞﾅ"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 145
        '
        'Column4
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column4.HeaderText = "被保険者番号"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column5.HeaderText = "証記載" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "保険者"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 55
        '
        'Column6
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column6.HeaderText = "給付" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "率"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 45
        '
        'Column7
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column7.HeaderText = "要介護状態"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 85
        '
        'Column8
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column8.HeaderText = "認定開始年月日"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 120
        '
        'Column9
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column9.HeaderText = "認定終了年月日"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 120
        '
        'Column10
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column10.HeaderText = "明細書" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "作成済"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 55
        '
        'Column11
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column11.HeaderText = "送付ﾌｧｲﾙ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "作成済"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 75
        '
        'Column12
        '
        Me.Column12.HeaderText = "Column12"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Visible = False
        '
        'lbl_YoushikiG
        '
        Me.lbl_YoushikiG.BackColor = System.Drawing.Color.LightYellow
        Me.lbl_YoushikiG.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_YoushikiG.Image = Global.My.Resources.Resources.hatena
        Me.lbl_YoushikiG.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_YoushikiG.Location = New System.Drawing.Point(317, 83)
        Me.lbl_YoushikiG.Name = "lbl_YoushikiG"
        Me.lbl_YoushikiG.Size = New System.Drawing.Size(239, 19)
        Me.lbl_YoushikiG.TabIndex = 6
        Me.lbl_YoushikiG.Text = "作成したい様式が表示されない場合"
        Me.lbl_YoushikiG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ied_ServiceKind
        '
        Me.ied_ServiceKind.BackColor = System.Drawing.Color.White
        Me.ied_ServiceKind.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_ServiceKind.Location = New System.Drawing.Point(647, 19)
        Me.ied_ServiceKind.Multiline = True
        Me.ied_ServiceKind.Name = "ied_ServiceKind"
        Me.ied_ServiceKind.ReadOnly = True
        Me.ied_ServiceKind.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ied_ServiceKind.Size = New System.Drawing.Size(352, 85)
        Me.ied_ServiceKind.TabIndex = 4
        Me.ied_ServiceKind.TabStop = False
        Me.ied_ServiceKind.Text = vbCrLf
        '
        'lbl_SakuseiYoushiki
        '
        Me.lbl_SakuseiYoushiki.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SakuseiYoushiki.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SakuseiYoushiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_SakuseiYoushiki.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SakuseiYoushiki.Location = New System.Drawing.Point(19, 82)
        Me.lbl_SakuseiYoushiki.Name = "lbl_SakuseiYoushiki"
        Me.lbl_SakuseiYoushiki.Size = New System.Drawing.Size(75, 21)
        Me.lbl_SakuseiYoushiki.TabIndex = 0
        Me.lbl_SakuseiYoushiki.Text = "作成様式"
        Me.lbl_SakuseiYoushiki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Teikyo
        '
        Me.lbl_Teikyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Teikyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Teikyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Teikyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Teikyo.Location = New System.Drawing.Point(19, 25)
        Me.lbl_Teikyo.Name = "lbl_Teikyo"
        Me.lbl_Teikyo.Size = New System.Drawing.Size(75, 21)
        Me.lbl_Teikyo.TabIndex = 0
        Me.lbl_Teikyo.Text = "提供年月"
        Me.lbl_Teikyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_TeikyoNengetsu
        '
        Me.grp_TeikyoNengetsu.Controls.Add(Me.lbl_YoushikiG)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.ied_ServiceKind)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.lbl_SakuseiYoushiki)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.lbl_Teikyo)
        Me.grp_TeikyoNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_TeikyoNengetsu.Location = New System.Drawing.Point(12, 76)
        Me.grp_TeikyoNengetsu.Name = "grp_TeikyoNengetsu"
        Me.grp_TeikyoNengetsu.Size = New System.Drawing.Size(1040, 118)
        Me.grp_TeikyoNengetsu.TabIndex = 73
        Me.grp_TeikyoNengetsu.TabStop = False
        Me.grp_TeikyoNengetsu.Text = "作成条件"
        '
        'ipm_Furigana
        '
        Me.ipm_Furigana.AllowSpace = CustomControl.CustomTextBox.DataType.ひらがな
        Me.ipm_Furigana.Canhyphen = False
        Me.ipm_Furigana.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ipm_Furigana.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ipm_Furigana.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ipm_Furigana.Format = "HK"
        Me.ipm_Furigana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.ipm_Furigana.Location = New System.Drawing.Point(114, 274)
        Me.ipm_Furigana.MaxLength = 24
        Me.ipm_Furigana.Name = "ipm_Furigana"
        Me.ipm_Furigana.Size = New System.Drawing.Size(100, 19)
        Me.ipm_Furigana.TabIndex = 5
        '
        'icmb_HokensyaNo
        '
        Me.icmb_HokensyaNo.AllowSpace = CustomControl.CustomComboBox.DataType.英数
        Me.icmb_HokensyaNo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_HokensyaNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_HokensyaNo.DropDownWidth = 900
        Me.icmb_HokensyaNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_HokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_HokensyaNo.FormattingEnabled = True
        Me.icmb_HokensyaNo.IntegralHeight = False
        Me.icmb_HokensyaNo.Location = New System.Drawing.Point(568, 274)
        Me.icmb_HokensyaNo.MaxDropDownItems = 10
        Me.icmb_HokensyaNo.Name = "icmb_HokensyaNo"
        Me.icmb_HokensyaNo.Size = New System.Drawing.Size(68, 21)
        Me.icmb_HokensyaNo.SubItems = CType(resources.GetObject("icmb_HokensyaNo.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_HokensyaNo.TabIndex = 7
        '
        'icmb_KaigoCondition
        '
        Me.icmb_KaigoCondition.AllowSpace = CustomControl.CustomComboBox.DataType.英数
        Me.icmb_KaigoCondition.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_KaigoCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KaigoCondition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_KaigoCondition.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_KaigoCondition.FormattingEnabled = True
        Me.icmb_KaigoCondition.IntegralHeight = False
        Me.icmb_KaigoCondition.Location = New System.Drawing.Point(748, 274)
        Me.icmb_KaigoCondition.Name = "icmb_KaigoCondition"
        Me.icmb_KaigoCondition.Size = New System.Drawing.Size(95, 21)
        Me.icmb_KaigoCondition.SubItems = CType(resources.GetObject("icmb_KaigoCondition.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_KaigoCondition.TabIndex = 8
        '
        'ipm_HihokensyaNo
        '
        Me.ipm_HihokensyaNo.AllowSpace = CustomControl.CustomTextBox.DataType.全て
        Me.ipm_HihokensyaNo.Canhyphen = False
        Me.ipm_HihokensyaNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ipm_HihokensyaNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ipm_HihokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ipm_HihokensyaNo.Format = "A9"
        Me.ipm_HihokensyaNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ipm_HihokensyaNo.Location = New System.Drawing.Point(342, 274)
        Me.ipm_HihokensyaNo.MaxLength = 10
        Me.ipm_HihokensyaNo.Name = "ipm_HihokensyaNo"
        Me.ipm_HihokensyaNo.Size = New System.Drawing.Size(95, 19)
        Me.ipm_HihokensyaNo.TabIndex = 6
        '
        'icmb_Youshiki
        '
        Me.icmb_Youshiki.AllowSpace = CustomControl.CustomComboBox.DataType.英数
        Me.icmb_Youshiki.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Youshiki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Youshiki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Youshiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Youshiki.FormattingEnabled = True
        Me.icmb_Youshiki.IntegralHeight = False
        Me.icmb_Youshiki.Location = New System.Drawing.Point(106, 158)
        Me.icmb_Youshiki.Name = "icmb_Youshiki"
        Me.icmb_Youshiki.Size = New System.Drawing.Size(217, 21)
        Me.icmb_Youshiki.SubItems = CType(resources.GetObject("icmb_Youshiki.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Youshiki.TabIndex = 4
        '
        'idt_Date
        '
        Me.idt_Date.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_Date.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.NEWNENGO_LATEST_DATA
        Me.idt_Date.ComboColor = System.Drawing.Color.White
        Me.idt_Date.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_Date.Format = CustomControl.CustomDateTime.FormatType.YMD
        Me.idt_Date.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_Date.Location = New System.Drawing.Point(106, 101)
        Me.idt_Date.Name = "idt_Date"
        Me.idt_Date.Size = New System.Drawing.Size(193, 21)
        Me.idt_Date.TabIndex = 2
        '
        'icmb_Hyoji
        '
        Me.icmb_Hyoji.AllowSpace = CustomControl.CustomComboBox.DataType.英数
        Me.icmb_Hyoji.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Hyoji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Hyoji.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Hyoji.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Hyoji.FormattingEnabled = True
        Me.icmb_Hyoji.IntegralHeight = False
        Me.icmb_Hyoji.Location = New System.Drawing.Point(106, 224)
        Me.icmb_Hyoji.Name = "icmb_Hyoji"
        Me.icmb_Hyoji.Size = New System.Drawing.Size(217, 21)
        Me.icmb_Hyoji.SubItems = CType(resources.GetObject("icmb_Hyoji.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Hyoji.TabIndex = 4
        '
        'RiyousyaControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.tlb_Menu)
        Me.Controls.Add(Me.ipm_Furigana)
        Me.Controls.Add(Me.btn_Clear)
        Me.Controls.Add(Me.icmb_HokensyaNo)
        Me.Controls.Add(Me.btn_Refine)
        Me.Controls.Add(Me.lbl_KaigoCondition)
        Me.Controls.Add(Me.icmb_KaigoCondition)
        Me.Controls.Add(Me.ipm_HihokensyaNo)
        Me.Controls.Add(Me.gtab_AkasatanaSort)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btn_Settei)
        Me.Controls.Add(Me.icmb_Youshiki)
        Me.Controls.Add(Me.idt_Date)
        Me.Controls.Add(Me.spr_List)
        Me.Controls.Add(Me.icmb_Hyoji)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btn_Reset)
        Me.Controls.Add(Me.grp_TeikyoNengetsu)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "RiyousyaControl"
        Me.Size = New System.Drawing.Size(1060, 628)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.gtab_AkasatanaSort.ResumeLayout(False)
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TeikyoNengetsu.ResumeLayout(False)
        Me.grp_TeikyoNengetsu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
