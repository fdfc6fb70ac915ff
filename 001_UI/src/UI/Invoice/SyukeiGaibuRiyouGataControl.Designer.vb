Namespace UI.Invoice
Partial Class SyukeiGaibuRiyouGataControl
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SyukeiGaibuRiyouGataControl))
        Me.lbl_BenefitRate2 = New System.Windows.Forms.Label()
        Me.lbl_BenefitRate1 = New System.Windows.Forms.Label()
        Me.lbl_UnitPrice = New System.Windows.Forms.Label()
        Me.lbl_BenefitRate3 = New System.Windows.Forms.Label()
        Me.grp_Kouhi = New System.Windows.Forms.GroupBox()
        Me.lbl_OwnBurdenAmount1 = New System.Windows.Forms.Label()
        Me.lbl_OwnBurdenAmount2 = New System.Windows.Forms.Label()
        Me.lbl_OwnBurdenAmount3 = New System.Windows.Forms.Label()
        Me.lbl_LawNo1 = New System.Windows.Forms.Label()
        Me.lbl_LawNo2 = New System.Windows.Forms.Label()
        Me.lbl_LawNo3 = New System.Windows.Forms.Label()
        Me.lbl_Kyuhuritsu = New System.Windows.Forms.Label()
        Me.lbl_Honninfutan = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu = New System.Windows.Forms.Label()
        Me.lbl_GaibuLimitKanriTaisyo = New System.Windows.Forms.Label()
        Me.lbl_IHeader3 = New System.Windows.Forms.Label()
        Me.lbl_IHeader4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.inm_PublicExpenseAmountClaimed3 = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseUserWeightedAmount3 = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseAmountClaimed1 = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseUserWeightedAmount2 = New CustomControl.CustomNumber()
        Me.inm_InsuranceAmountClaimed = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseUserWeightedAmount1 = New CustomControl.CustomNumber()
        Me.inm_InsuranceUserWeightedAmount = New CustomControl.CustomNumber()
        Me.lbl_GRituHkn = New System.Windows.Forms.Label()
        Me.lbl_GRituKh1 = New System.Windows.Forms.Label()
        Me.inm_PublicExpenseAmountClaimed2 = New CustomControl.CustomNumber()
        Me.lbl_GRituKh2 = New System.Windows.Forms.Label()
        Me.lbl_GRituKh3 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lbl_totalUnitage = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lbl_publicExpenseUnitPrice1 = New System.Windows.Forms.Label()
        Me.lbl_TotalLawNo3 = New System.Windows.Forms.Label()
        Me.lbl_TotalLawNo2 = New System.Windows.Forms.Label()
        Me.lbl_TotalLawNo1 = New System.Windows.Forms.Label()
        Me.lbl_publicExpenseUnitPrice2 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.lbl_publicExpenseUnitPrice3 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.grp_Info = New System.Windows.Forms.GroupBox()
        Me.inm_GaibuKyufuLimit = New CustomControl.CustomNumber()
        Me.lbl_GaibuLimitKanriTaisyoGai = New System.Windows.Forms.Label()
        Me.lbl_IHeader5 = New System.Windows.Forms.Label()
        Me.lbl_Comment2 = New System.Windows.Forms.Label()
        Me.lbl_Comment1 = New System.Windows.Forms.Label()
        Me.btn_FReviseButton = New System.Windows.Forms.Button()
        Me.btn_KReviseButton = New System.Windows.Forms.Button()
        Me.grp_Shukei = New System.Windows.Forms.GroupBox()
        Me.btn_ReSetButton = New System.Windows.Forms.Button()
        Me.btn_AutoButton = New System.Windows.Forms.Button()
        Me.lbl_ServiceKindCode = New System.Windows.Forms.Label()
        Me.grp_KouhiKasan = New System.Windows.Forms.GroupBox()
        Me.inm_Kouhi3_BaseKasanTani = New CustomControl.CustomNumber()
        Me.inm_Kouhi2_BaseKasanTani = New CustomControl.CustomNumber()
        Me.inm_Kouhi1_BaseKasanTani = New CustomControl.CustomNumber()
        Me.inm_Hoken_BaseKasanTani = New CustomControl.CustomNumber()
        Me.lbl_BaseKasan_Label = New System.Windows.Forms.Label()
        Me.inm_Kouhi3_TktKasanTani = New CustomControl.CustomNumber()
        Me.inm_Kouhi2_TktKasanTani = New CustomControl.CustomNumber()
        Me.inm_Kouhi1_TktKasanTani = New CustomControl.CustomNumber()
        Me.inm_Hoken_TktKasanTani = New CustomControl.CustomNumber()
        Me.lbl_TktKasan_Label = New System.Windows.Forms.Label()
        Me.inm_Kouhi3_KasanTani = New CustomControl.CustomNumber()
        Me.inm_Kouhi2_KasanTani = New CustomControl.CustomNumber()
        Me.inm_Kouhi1_KasanTani = New CustomControl.CustomNumber()
        Me.inm_Hoken_KasanTani = New CustomControl.CustomNumber()
        Me.btn_SyGuReviseButton = New System.Windows.Forms.Button()
        Me.lbl_Hoken_Kasan = New System.Windows.Forms.Label()
        Me.lbl_Kasan_Level = New System.Windows.Forms.Label()
        Me.lbl_Kouhi3_Kasan = New System.Windows.Forms.Label()
        Me.lbl_Kouhi2_Kasan = New System.Windows.Forms.Label()
        Me.lbl_Kouhi1_Kasan = New System.Windows.Forms.Label()
        Me.spr_List = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.icmb_Code = New CustomControl.CustomComboBox()
        Me.ctrl_Title = New UI.Invoice.TitleControl()
        Me.ctrl_ScreenSwitchControl = New UI.Invoice.ScreenSwitchControl()
        Me.grp_Kouhi.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grp_Info.SuspendLayout()
        Me.grp_Shukei.SuspendLayout()
        Me.grp_KouhiKasan.SuspendLayout()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_BenefitRate2
        '
        Me.lbl_BenefitRate2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_BenefitRate2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitRate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_BenefitRate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_BenefitRate2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_BenefitRate2.Location = New System.Drawing.Point(143, 44)
        Me.lbl_BenefitRate2.Name = "lbl_BenefitRate2"
        Me.lbl_BenefitRate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BenefitRate2.Size = New System.Drawing.Size(58, 20)
        Me.lbl_BenefitRate2.TabIndex = 6
        Me.lbl_BenefitRate2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_BenefitRate1
        '
        Me.lbl_BenefitRate1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_BenefitRate1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitRate1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_BenefitRate1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_BenefitRate1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_BenefitRate1.Location = New System.Drawing.Point(84, 44)
        Me.lbl_BenefitRate1.Name = "lbl_BenefitRate1"
        Me.lbl_BenefitRate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BenefitRate1.Size = New System.Drawing.Size(58, 20)
        Me.lbl_BenefitRate1.TabIndex = 5
        Me.lbl_BenefitRate1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_UnitPrice
        '
        Me.lbl_UnitPrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UnitPrice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UnitPrice.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_UnitPrice.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_UnitPrice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_UnitPrice.Location = New System.Drawing.Point(129, 59)
        Me.lbl_UnitPrice.Name = "lbl_UnitPrice"
        Me.lbl_UnitPrice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_UnitPrice.Size = New System.Drawing.Size(75, 20)
        Me.lbl_UnitPrice.TabIndex = 10
        Me.lbl_UnitPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_BenefitRate3
        '
        Me.lbl_BenefitRate3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_BenefitRate3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitRate3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_BenefitRate3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_BenefitRate3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_BenefitRate3.Location = New System.Drawing.Point(202, 44)
        Me.lbl_BenefitRate3.Name = "lbl_BenefitRate3"
        Me.lbl_BenefitRate3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BenefitRate3.Size = New System.Drawing.Size(58, 20)
        Me.lbl_BenefitRate3.TabIndex = 7
        Me.lbl_BenefitRate3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Kouhi
        '
        Me.grp_Kouhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Kouhi.Controls.Add(Me.lbl_OwnBurdenAmount1)
        Me.grp_Kouhi.Controls.Add(Me.lbl_OwnBurdenAmount2)
        Me.grp_Kouhi.Controls.Add(Me.lbl_OwnBurdenAmount3)
        Me.grp_Kouhi.Controls.Add(Me.lbl_BenefitRate1)
        Me.grp_Kouhi.Controls.Add(Me.lbl_BenefitRate2)
        Me.grp_Kouhi.Controls.Add(Me.lbl_BenefitRate3)
        Me.grp_Kouhi.Controls.Add(Me.lbl_LawNo1)
        Me.grp_Kouhi.Controls.Add(Me.lbl_LawNo2)
        Me.grp_Kouhi.Controls.Add(Me.lbl_LawNo3)
        Me.grp_Kouhi.Controls.Add(Me.lbl_Kyuhuritsu)
        Me.grp_Kouhi.Controls.Add(Me.lbl_Honninfutan)
        Me.grp_Kouhi.Controls.Add(Me.lbl_Houbetsu)
        Me.grp_Kouhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_Kouhi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Kouhi.Location = New System.Drawing.Point(10, 440)
        Me.grp_Kouhi.Name = "grp_Kouhi"
        Me.grp_Kouhi.Size = New System.Drawing.Size(272, 96)
        Me.grp_Kouhi.TabIndex = 1
        Me.grp_Kouhi.TabStop = False
        Me.grp_Kouhi.Text = "公費情報"
        '
        'lbl_OwnBurdenAmount1
        '
        Me.lbl_OwnBurdenAmount1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_OwnBurdenAmount1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_OwnBurdenAmount1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_OwnBurdenAmount1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_OwnBurdenAmount1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_OwnBurdenAmount1.Location = New System.Drawing.Point(84, 65)
        Me.lbl_OwnBurdenAmount1.Name = "lbl_OwnBurdenAmount1"
        Me.lbl_OwnBurdenAmount1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_OwnBurdenAmount1.Size = New System.Drawing.Size(58, 20)
        Me.lbl_OwnBurdenAmount1.TabIndex = 9
        Me.lbl_OwnBurdenAmount1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_OwnBurdenAmount2
        '
        Me.lbl_OwnBurdenAmount2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_OwnBurdenAmount2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_OwnBurdenAmount2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_OwnBurdenAmount2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_OwnBurdenAmount2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_OwnBurdenAmount2.Location = New System.Drawing.Point(143, 65)
        Me.lbl_OwnBurdenAmount2.Name = "lbl_OwnBurdenAmount2"
        Me.lbl_OwnBurdenAmount2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_OwnBurdenAmount2.Size = New System.Drawing.Size(58, 20)
        Me.lbl_OwnBurdenAmount2.TabIndex = 10
        Me.lbl_OwnBurdenAmount2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_OwnBurdenAmount3
        '
        Me.lbl_OwnBurdenAmount3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_OwnBurdenAmount3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_OwnBurdenAmount3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_OwnBurdenAmount3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_OwnBurdenAmount3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_OwnBurdenAmount3.Location = New System.Drawing.Point(202, 65)
        Me.lbl_OwnBurdenAmount3.Name = "lbl_OwnBurdenAmount3"
        Me.lbl_OwnBurdenAmount3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_OwnBurdenAmount3.Size = New System.Drawing.Size(58, 20)
        Me.lbl_OwnBurdenAmount3.TabIndex = 11
        Me.lbl_OwnBurdenAmount3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_LawNo1
        '
        Me.lbl_LawNo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_LawNo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_LawNo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_LawNo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_LawNo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LawNo1.Location = New System.Drawing.Point(84, 23)
        Me.lbl_LawNo1.Name = "lbl_LawNo1"
        Me.lbl_LawNo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_LawNo1.Size = New System.Drawing.Size(58, 20)
        Me.lbl_LawNo1.TabIndex = 1
        Me.lbl_LawNo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LawNo2
        '
        Me.lbl_LawNo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_LawNo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_LawNo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_LawNo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_LawNo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LawNo2.Location = New System.Drawing.Point(143, 23)
        Me.lbl_LawNo2.Name = "lbl_LawNo2"
        Me.lbl_LawNo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_LawNo2.Size = New System.Drawing.Size(58, 20)
        Me.lbl_LawNo2.TabIndex = 2
        Me.lbl_LawNo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_LawNo3
        '
        Me.lbl_LawNo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_LawNo3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_LawNo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_LawNo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_LawNo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LawNo3.Location = New System.Drawing.Point(202, 23)
        Me.lbl_LawNo3.Name = "lbl_LawNo3"
        Me.lbl_LawNo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_LawNo3.Size = New System.Drawing.Size(58, 20)
        Me.lbl_LawNo3.TabIndex = 3
        Me.lbl_LawNo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kyuhuritsu
        '
        Me.lbl_Kyuhuritsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kyuhuritsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kyuhuritsu.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kyuhuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kyuhuritsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kyuhuritsu.Location = New System.Drawing.Point(4, 44)
        Me.lbl_Kyuhuritsu.Name = "lbl_Kyuhuritsu"
        Me.lbl_Kyuhuritsu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kyuhuritsu.Size = New System.Drawing.Size(79, 20)
        Me.lbl_Kyuhuritsu.TabIndex = 4
        Me.lbl_Kyuhuritsu.Text = "給付率"
        Me.lbl_Kyuhuritsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Honninfutan
        '
        Me.lbl_Honninfutan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Honninfutan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Honninfutan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Honninfutan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Honninfutan.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Honninfutan.Location = New System.Drawing.Point(4, 65)
        Me.lbl_Honninfutan.Name = "lbl_Honninfutan"
        Me.lbl_Honninfutan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Honninfutan.Size = New System.Drawing.Size(79, 20)
        Me.lbl_Honninfutan.TabIndex = 8
        Me.lbl_Honninfutan.Text = "本人負担額"
        Me.lbl_Honninfutan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Houbetsu
        '
        Me.lbl_Houbetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Houbetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Houbetsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Houbetsu.Location = New System.Drawing.Point(4, 23)
        Me.lbl_Houbetsu.Name = "lbl_Houbetsu"
        Me.lbl_Houbetsu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Houbetsu.Size = New System.Drawing.Size(79, 20)
        Me.lbl_Houbetsu.TabIndex = 0
        Me.lbl_Houbetsu.Text = "法別番号"
        Me.lbl_Houbetsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GaibuLimitKanriTaisyo
        '
        Me.lbl_GaibuLimitKanriTaisyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GaibuLimitKanriTaisyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GaibuLimitKanriTaisyo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GaibuLimitKanriTaisyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GaibuLimitKanriTaisyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GaibuLimitKanriTaisyo.Location = New System.Drawing.Point(184, 41)
        Me.lbl_GaibuLimitKanriTaisyo.Name = "lbl_GaibuLimitKanriTaisyo"
        Me.lbl_GaibuLimitKanriTaisyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GaibuLimitKanriTaisyo.Size = New System.Drawing.Size(60, 20)
        Me.lbl_GaibuLimitKanriTaisyo.TabIndex = 3
        Me.lbl_GaibuLimitKanriTaisyo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IHeader3
        '
        Me.lbl_IHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_IHeader3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!)
        Me.lbl_IHeader3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader3.Location = New System.Drawing.Point(8, 20)
        Me.lbl_IHeader3.Name = "lbl_IHeader3"
        Me.lbl_IHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader3.Size = New System.Drawing.Size(175, 20)
        Me.lbl_IHeader3.TabIndex = 0
        Me.lbl_IHeader3.Text = "外部利用型給付上限"
        Me.lbl_IHeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader4
        '
        Me.lbl_IHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_IHeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_IHeader4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader4.Location = New System.Drawing.Point(8, 41)
        Me.lbl_IHeader4.Name = "lbl_IHeader4"
        Me.lbl_IHeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader4.Size = New System.Drawing.Size(175, 20)
        Me.lbl_IHeader4.TabIndex = 2
        Me.lbl_IHeader4.Text = "外部利用型上限管理対象"
        Me.lbl_IHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseAmountClaimed3)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount3)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseAmountClaimed1)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount2)
        Me.GroupBox2.Controls.Add(Me.inm_InsuranceAmountClaimed)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount1)
        Me.GroupBox2.Controls.Add(Me.lbl_UnitPrice)
        Me.GroupBox2.Controls.Add(Me.inm_InsuranceUserWeightedAmount)
        Me.GroupBox2.Controls.Add(Me.lbl_GRituHkn)
        Me.GroupBox2.Controls.Add(Me.lbl_GRituKh1)
        Me.GroupBox2.Controls.Add(Me.inm_PublicExpenseAmountClaimed2)
        Me.GroupBox2.Controls.Add(Me.lbl_GRituKh2)
        Me.GroupBox2.Controls.Add(Me.lbl_GRituKh3)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.lbl_totalUnitage)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.lbl_publicExpenseUnitPrice1)
        Me.GroupBox2.Controls.Add(Me.lbl_TotalLawNo3)
        Me.GroupBox2.Controls.Add(Me.lbl_TotalLawNo2)
        Me.GroupBox2.Controls.Add(Me.lbl_TotalLawNo1)
        Me.GroupBox2.Controls.Add(Me.lbl_publicExpenseUnitPrice2)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.lbl_publicExpenseUnitPrice3)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 140)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(454, 158)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'inm_PublicExpenseAmountClaimed3
        '
        Me.inm_PublicExpenseAmountClaimed3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseAmountClaimed3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseAmountClaimed3.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseAmountClaimed3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseAmountClaimed3.IsHyouji = True
        Me.inm_PublicExpenseAmountClaimed3.Location = New System.Drawing.Point(357, 101)
        Me.inm_PublicExpenseAmountClaimed3.MaxLength = 7
        Me.inm_PublicExpenseAmountClaimed3.Name = "inm_PublicExpenseAmountClaimed3"
        Me.inm_PublicExpenseAmountClaimed3.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseAmountClaimed3.ShortcutsEnabled = False
        Me.inm_PublicExpenseAmountClaimed3.Size = New System.Drawing.Size(75, 20)
        Me.inm_PublicExpenseAmountClaimed3.TabIndex = 8
        Me.inm_PublicExpenseAmountClaimed3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseAmountClaimed3.UseUporDown = False
        Me.inm_PublicExpenseAmountClaimed3.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_PublicExpenseUserWeightedAmount3
        '
        Me.inm_PublicExpenseUserWeightedAmount3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseUserWeightedAmount3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseUserWeightedAmount3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseUserWeightedAmount3.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseUserWeightedAmount3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseUserWeightedAmount3.IsHyouji = True
        Me.inm_PublicExpenseUserWeightedAmount3.Location = New System.Drawing.Point(357, 122)
        Me.inm_PublicExpenseUserWeightedAmount3.MaxLength = 7
        Me.inm_PublicExpenseUserWeightedAmount3.Name = "inm_PublicExpenseUserWeightedAmount3"
        Me.inm_PublicExpenseUserWeightedAmount3.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseUserWeightedAmount3.ShortcutsEnabled = False
        Me.inm_PublicExpenseUserWeightedAmount3.Size = New System.Drawing.Size(75, 20)
        Me.inm_PublicExpenseUserWeightedAmount3.TabIndex = 9
        Me.inm_PublicExpenseUserWeightedAmount3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseUserWeightedAmount3.UseUporDown = False
        Me.inm_PublicExpenseUserWeightedAmount3.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_PublicExpenseAmountClaimed1
        '
        Me.inm_PublicExpenseAmountClaimed1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseAmountClaimed1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseAmountClaimed1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseAmountClaimed1.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseAmountClaimed1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseAmountClaimed1.IsHyouji = True
        Me.inm_PublicExpenseAmountClaimed1.Location = New System.Drawing.Point(205, 101)
        Me.inm_PublicExpenseAmountClaimed1.MaxLength = 7
        Me.inm_PublicExpenseAmountClaimed1.Name = "inm_PublicExpenseAmountClaimed1"
        Me.inm_PublicExpenseAmountClaimed1.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseAmountClaimed1.ShortcutsEnabled = False
        Me.inm_PublicExpenseAmountClaimed1.Size = New System.Drawing.Size(75, 20)
        Me.inm_PublicExpenseAmountClaimed1.TabIndex = 4
        Me.inm_PublicExpenseAmountClaimed1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseAmountClaimed1.UseUporDown = False
        Me.inm_PublicExpenseAmountClaimed1.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_PublicExpenseUserWeightedAmount2
        '
        Me.inm_PublicExpenseUserWeightedAmount2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseUserWeightedAmount2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseUserWeightedAmount2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseUserWeightedAmount2.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseUserWeightedAmount2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseUserWeightedAmount2.IsHyouji = True
        Me.inm_PublicExpenseUserWeightedAmount2.Location = New System.Drawing.Point(281, 122)
        Me.inm_PublicExpenseUserWeightedAmount2.MaxLength = 7
        Me.inm_PublicExpenseUserWeightedAmount2.Name = "inm_PublicExpenseUserWeightedAmount2"
        Me.inm_PublicExpenseUserWeightedAmount2.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseUserWeightedAmount2.ShortcutsEnabled = False
        Me.inm_PublicExpenseUserWeightedAmount2.Size = New System.Drawing.Size(75, 20)
        Me.inm_PublicExpenseUserWeightedAmount2.TabIndex = 7
        Me.inm_PublicExpenseUserWeightedAmount2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseUserWeightedAmount2.UseUporDown = False
        Me.inm_PublicExpenseUserWeightedAmount2.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_InsuranceAmountClaimed
        '
        Me.inm_InsuranceAmountClaimed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_InsuranceAmountClaimed.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_InsuranceAmountClaimed.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_InsuranceAmountClaimed.ForeColor = System.Drawing.Color.Black
        Me.inm_InsuranceAmountClaimed.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_InsuranceAmountClaimed.IsHyouji = True
        Me.inm_InsuranceAmountClaimed.Location = New System.Drawing.Point(129, 101)
        Me.inm_InsuranceAmountClaimed.MaxLength = 7
        Me.inm_InsuranceAmountClaimed.Name = "inm_InsuranceAmountClaimed"
        Me.inm_InsuranceAmountClaimed.NegativeColor = System.Drawing.Color.Empty
        Me.inm_InsuranceAmountClaimed.ShortcutsEnabled = False
        Me.inm_InsuranceAmountClaimed.Size = New System.Drawing.Size(75, 20)
        Me.inm_InsuranceAmountClaimed.TabIndex = 2
        Me.inm_InsuranceAmountClaimed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_InsuranceAmountClaimed.UseUporDown = False
        Me.inm_InsuranceAmountClaimed.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_PublicExpenseUserWeightedAmount1
        '
        Me.inm_PublicExpenseUserWeightedAmount1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseUserWeightedAmount1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseUserWeightedAmount1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseUserWeightedAmount1.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseUserWeightedAmount1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseUserWeightedAmount1.IsHyouji = True
        Me.inm_PublicExpenseUserWeightedAmount1.Location = New System.Drawing.Point(205, 122)
        Me.inm_PublicExpenseUserWeightedAmount1.MaxLength = 7
        Me.inm_PublicExpenseUserWeightedAmount1.Name = "inm_PublicExpenseUserWeightedAmount1"
        Me.inm_PublicExpenseUserWeightedAmount1.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseUserWeightedAmount1.ShortcutsEnabled = False
        Me.inm_PublicExpenseUserWeightedAmount1.Size = New System.Drawing.Size(75, 20)
        Me.inm_PublicExpenseUserWeightedAmount1.TabIndex = 5
        Me.inm_PublicExpenseUserWeightedAmount1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseUserWeightedAmount1.UseUporDown = False
        Me.inm_PublicExpenseUserWeightedAmount1.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_InsuranceUserWeightedAmount
        '
        Me.inm_InsuranceUserWeightedAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_InsuranceUserWeightedAmount.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_InsuranceUserWeightedAmount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_InsuranceUserWeightedAmount.ForeColor = System.Drawing.Color.Black
        Me.inm_InsuranceUserWeightedAmount.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_InsuranceUserWeightedAmount.IsHyouji = True
        Me.inm_InsuranceUserWeightedAmount.Location = New System.Drawing.Point(129, 122)
        Me.inm_InsuranceUserWeightedAmount.MaxLength = 7
        Me.inm_InsuranceUserWeightedAmount.Name = "inm_InsuranceUserWeightedAmount"
        Me.inm_InsuranceUserWeightedAmount.NegativeColor = System.Drawing.Color.Empty
        Me.inm_InsuranceUserWeightedAmount.ShortcutsEnabled = False
        Me.inm_InsuranceUserWeightedAmount.Size = New System.Drawing.Size(75, 20)
        Me.inm_InsuranceUserWeightedAmount.TabIndex = 3
        Me.inm_InsuranceUserWeightedAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_InsuranceUserWeightedAmount.UseUporDown = False
        Me.inm_InsuranceUserWeightedAmount.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'lbl_GRituHkn
        '
        Me.lbl_GRituHkn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituHkn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituHkn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GRituHkn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GRituHkn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituHkn.Location = New System.Drawing.Point(129, 80)
        Me.lbl_GRituHkn.Name = "lbl_GRituHkn"
        Me.lbl_GRituHkn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituHkn.Size = New System.Drawing.Size(75, 20)
        Me.lbl_GRituHkn.TabIndex = 13
        Me.lbl_GRituHkn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GRituKh1
        '
        Me.lbl_GRituKh1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituKh1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituKh1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GRituKh1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GRituKh1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituKh1.Location = New System.Drawing.Point(205, 80)
        Me.lbl_GRituKh1.Name = "lbl_GRituKh1"
        Me.lbl_GRituKh1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituKh1.Size = New System.Drawing.Size(75, 20)
        Me.lbl_GRituKh1.TabIndex = 14
        Me.lbl_GRituKh1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'inm_PublicExpenseAmountClaimed2
        '
        Me.inm_PublicExpenseAmountClaimed2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseAmountClaimed2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseAmountClaimed2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseAmountClaimed2.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseAmountClaimed2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseAmountClaimed2.IsHyouji = True
        Me.inm_PublicExpenseAmountClaimed2.Location = New System.Drawing.Point(281, 101)
        Me.inm_PublicExpenseAmountClaimed2.MaxLength = 7
        Me.inm_PublicExpenseAmountClaimed2.Name = "inm_PublicExpenseAmountClaimed2"
        Me.inm_PublicExpenseAmountClaimed2.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseAmountClaimed2.ShortcutsEnabled = False
        Me.inm_PublicExpenseAmountClaimed2.Size = New System.Drawing.Size(75, 20)
        Me.inm_PublicExpenseAmountClaimed2.TabIndex = 6
        Me.inm_PublicExpenseAmountClaimed2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseAmountClaimed2.UseUporDown = False
        Me.inm_PublicExpenseAmountClaimed2.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'lbl_GRituKh2
        '
        Me.lbl_GRituKh2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituKh2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituKh2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GRituKh2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GRituKh2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituKh2.Location = New System.Drawing.Point(281, 80)
        Me.lbl_GRituKh2.Name = "lbl_GRituKh2"
        Me.lbl_GRituKh2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituKh2.Size = New System.Drawing.Size(75, 20)
        Me.lbl_GRituKh2.TabIndex = 15
        Me.lbl_GRituKh2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GRituKh3
        '
        Me.lbl_GRituKh3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituKh3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituKh3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GRituKh3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GRituKh3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituKh3.Location = New System.Drawing.Point(357, 80)
        Me.lbl_GRituKh3.Name = "lbl_GRituKh3"
        Me.lbl_GRituKh3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituKh3.Size = New System.Drawing.Size(75, 20)
        Me.lbl_GRituKh3.TabIndex = 16
        Me.lbl_GRituKh3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(129, 18)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(75, 20)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "保険"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(8, 59)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(120, 20)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "単位数単価"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_totalUnitage
        '
        Me.lbl_totalUnitage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_totalUnitage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_totalUnitage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_totalUnitage.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_totalUnitage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_totalUnitage.Location = New System.Drawing.Point(129, 38)
        Me.lbl_totalUnitage.Name = "lbl_totalUnitage"
        Me.lbl_totalUnitage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_totalUnitage.Size = New System.Drawing.Size(75, 20)
        Me.lbl_totalUnitage.TabIndex = 5
        Me.lbl_totalUnitage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(8, 38)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(120, 20)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "給付単位数"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_publicExpenseUnitPrice1
        '
        Me.lbl_publicExpenseUnitPrice1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_publicExpenseUnitPrice1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_publicExpenseUnitPrice1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_publicExpenseUnitPrice1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_publicExpenseUnitPrice1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_publicExpenseUnitPrice1.Location = New System.Drawing.Point(205, 38)
        Me.lbl_publicExpenseUnitPrice1.Name = "lbl_publicExpenseUnitPrice1"
        Me.lbl_publicExpenseUnitPrice1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_publicExpenseUnitPrice1.Size = New System.Drawing.Size(75, 20)
        Me.lbl_publicExpenseUnitPrice1.TabIndex = 6
        Me.lbl_publicExpenseUnitPrice1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_TotalLawNo3
        '
        Me.lbl_TotalLawNo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TotalLawNo3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TotalLawNo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_TotalLawNo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_TotalLawNo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_TotalLawNo3.Location = New System.Drawing.Point(357, 18)
        Me.lbl_TotalLawNo3.Name = "lbl_TotalLawNo3"
        Me.lbl_TotalLawNo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_TotalLawNo3.Size = New System.Drawing.Size(75, 20)
        Me.lbl_TotalLawNo3.TabIndex = 3
        Me.lbl_TotalLawNo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TotalLawNo2
        '
        Me.lbl_TotalLawNo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TotalLawNo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TotalLawNo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_TotalLawNo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_TotalLawNo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_TotalLawNo2.Location = New System.Drawing.Point(281, 18)
        Me.lbl_TotalLawNo2.Name = "lbl_TotalLawNo2"
        Me.lbl_TotalLawNo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_TotalLawNo2.Size = New System.Drawing.Size(75, 20)
        Me.lbl_TotalLawNo2.TabIndex = 2
        Me.lbl_TotalLawNo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TotalLawNo1
        '
        Me.lbl_TotalLawNo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TotalLawNo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TotalLawNo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_TotalLawNo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_TotalLawNo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_TotalLawNo1.Location = New System.Drawing.Point(205, 18)
        Me.lbl_TotalLawNo1.Name = "lbl_TotalLawNo1"
        Me.lbl_TotalLawNo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_TotalLawNo1.Size = New System.Drawing.Size(75, 20)
        Me.lbl_TotalLawNo1.TabIndex = 1
        Me.lbl_TotalLawNo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_publicExpenseUnitPrice2
        '
        Me.lbl_publicExpenseUnitPrice2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_publicExpenseUnitPrice2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_publicExpenseUnitPrice2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_publicExpenseUnitPrice2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_publicExpenseUnitPrice2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_publicExpenseUnitPrice2.Location = New System.Drawing.Point(281, 38)
        Me.lbl_publicExpenseUnitPrice2.Name = "lbl_publicExpenseUnitPrice2"
        Me.lbl_publicExpenseUnitPrice2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_publicExpenseUnitPrice2.Size = New System.Drawing.Size(75, 20)
        Me.lbl_publicExpenseUnitPrice2.TabIndex = 7
        Me.lbl_publicExpenseUnitPrice2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(8, 101)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(120, 20)
        Me.Label43.TabIndex = 17
        Me.Label43.Text = "請求額"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(8, 122)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(120, 20)
        Me.Label44.TabIndex = 18
        Me.Label44.Text = "負担額"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label45.ForeColor = System.Drawing.Color.Blue
        Me.Label45.Location = New System.Drawing.Point(8, 80)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(120, 20)
        Me.Label45.TabIndex = 12
        Me.Label45.Text = "給付率"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_publicExpenseUnitPrice3
        '
        Me.lbl_publicExpenseUnitPrice3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_publicExpenseUnitPrice3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_publicExpenseUnitPrice3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_publicExpenseUnitPrice3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_publicExpenseUnitPrice3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_publicExpenseUnitPrice3.Location = New System.Drawing.Point(357, 38)
        Me.lbl_publicExpenseUnitPrice3.Name = "lbl_publicExpenseUnitPrice3"
        Me.lbl_publicExpenseUnitPrice3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_publicExpenseUnitPrice3.Size = New System.Drawing.Size(75, 20)
        Me.lbl_publicExpenseUnitPrice3.TabIndex = 8
        Me.lbl_publicExpenseUnitPrice3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(205, 62)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(84, 13)
        Me.Label47.TabIndex = 11
        Me.Label47.Text = "（円/単位）"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Info
        '
        Me.grp_Info.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Info.Controls.Add(Me.inm_GaibuKyufuLimit)
        Me.grp_Info.Controls.Add(Me.lbl_GaibuLimitKanriTaisyoGai)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader5)
        Me.grp_Info.Controls.Add(Me.lbl_GaibuLimitKanriTaisyo)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader4)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader3)
        Me.grp_Info.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.grp_Info.Location = New System.Drawing.Point(12, 35)
        Me.grp_Info.Name = "grp_Info"
        Me.grp_Info.Size = New System.Drawing.Size(454, 95)
        Me.grp_Info.TabIndex = 1
        Me.grp_Info.TabStop = False
        '
        'inm_GaibuKyufuLimit
        '
        Me.inm_GaibuKyufuLimit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GaibuKyufuLimit.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_GaibuKyufuLimit.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_GaibuKyufuLimit.ForeColor = System.Drawing.Color.Black
        Me.inm_GaibuKyufuLimit.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GaibuKyufuLimit.IsHyouji = True
        Me.inm_GaibuKyufuLimit.Location = New System.Drawing.Point(184, 20)
        Me.inm_GaibuKyufuLimit.MaxLength = 6
        Me.inm_GaibuKyufuLimit.Name = "inm_GaibuKyufuLimit"
        Me.inm_GaibuKyufuLimit.NegativeColor = System.Drawing.Color.Empty
        Me.inm_GaibuKyufuLimit.ShortcutsEnabled = False
        Me.inm_GaibuKyufuLimit.Size = New System.Drawing.Size(60, 20)
        Me.inm_GaibuKyufuLimit.TabIndex = 1
        Me.inm_GaibuKyufuLimit.Text = "0"
        Me.inm_GaibuKyufuLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GaibuKyufuLimit.UseUporDown = False
        Me.inm_GaibuKyufuLimit.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'lbl_GaibuLimitKanriTaisyoGai
        '
        Me.lbl_GaibuLimitKanriTaisyoGai.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GaibuLimitKanriTaisyoGai.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GaibuLimitKanriTaisyoGai.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_GaibuLimitKanriTaisyoGai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GaibuLimitKanriTaisyoGai.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GaibuLimitKanriTaisyoGai.Location = New System.Drawing.Point(184, 62)
        Me.lbl_GaibuLimitKanriTaisyoGai.Name = "lbl_GaibuLimitKanriTaisyoGai"
        Me.lbl_GaibuLimitKanriTaisyoGai.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GaibuLimitKanriTaisyoGai.Size = New System.Drawing.Size(60, 20)
        Me.lbl_GaibuLimitKanriTaisyoGai.TabIndex = 5
        Me.lbl_GaibuLimitKanriTaisyoGai.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IHeader5
        '
        Me.lbl_IHeader5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_IHeader5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_IHeader5.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader5.Location = New System.Drawing.Point(8, 62)
        Me.lbl_IHeader5.Name = "lbl_IHeader5"
        Me.lbl_IHeader5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader5.Size = New System.Drawing.Size(175, 20)
        Me.lbl_IHeader5.TabIndex = 4
        Me.lbl_IHeader5.Text = "外部利用型外給付単位数"
        Me.lbl_IHeader5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Comment2
        '
        Me.lbl_Comment2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Comment2.Location = New System.Drawing.Point(527, 137)
        Me.lbl_Comment2.Name = "lbl_Comment2"
        Me.lbl_Comment2.Size = New System.Drawing.Size(25, 18)
        Me.lbl_Comment2.TabIndex = 7
        Me.lbl_Comment2.Text = "▼"
        Me.lbl_Comment2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Comment1
        '
        Me.lbl_Comment1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Comment1.Location = New System.Drawing.Point(527, 76)
        Me.lbl_Comment1.Name = "lbl_Comment1"
        Me.lbl_Comment1.Size = New System.Drawing.Size(25, 18)
        Me.lbl_Comment1.TabIndex = 5
        Me.lbl_Comment1.Text = "▼"
        Me.lbl_Comment1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_FReviseButton
        '
        Me.btn_FReviseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_FReviseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_FReviseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_FReviseButton.Location = New System.Drawing.Point(487, 162)
        Me.btn_FReviseButton.Name = "btn_FReviseButton"
        Me.btn_FReviseButton.Size = New System.Drawing.Size(100, 30)
        Me.btn_FReviseButton.TabIndex = 13
        Me.btn_FReviseButton.Text = "負担額 補正"
        Me.btn_FReviseButton.UseVisualStyleBackColor = False
        '
        'btn_KReviseButton
        '
        Me.btn_KReviseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_KReviseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_KReviseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_KReviseButton.Location = New System.Drawing.Point(487, 100)
        Me.btn_KReviseButton.Name = "btn_KReviseButton"
        Me.btn_KReviseButton.Size = New System.Drawing.Size(100, 30)
        Me.btn_KReviseButton.TabIndex = 12
        Me.btn_KReviseButton.Text = "公費情報 補正"
        Me.btn_KReviseButton.UseVisualStyleBackColor = False
        '
        'grp_Shukei
        '
        Me.grp_Shukei.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Shukei.Controls.Add(Me.btn_ReSetButton)
        Me.grp_Shukei.Controls.Add(Me.lbl_Comment2)
        Me.grp_Shukei.Controls.Add(Me.lbl_Comment1)
        Me.grp_Shukei.Controls.Add(Me.btn_FReviseButton)
        Me.grp_Shukei.Controls.Add(Me.btn_KReviseButton)
        Me.grp_Shukei.Controls.Add(Me.btn_AutoButton)
        Me.grp_Shukei.Controls.Add(Me.grp_Info)
        Me.grp_Shukei.Controls.Add(Me.GroupBox2)
        Me.grp_Shukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_Shukei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Shukei.Location = New System.Drawing.Point(287, 212)
        Me.grp_Shukei.Name = "grp_Shukei"
        Me.grp_Shukei.Size = New System.Drawing.Size(606, 402)
        Me.grp_Shukei.TabIndex = 1
        Me.grp_Shukei.TabStop = False
        Me.grp_Shukei.Text = "集計情報"
        '
        'btn_ReSetButton
        '
        Me.btn_ReSetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_ReSetButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_ReSetButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_ReSetButton.Location = New System.Drawing.Point(487, 40)
        Me.btn_ReSetButton.Name = "btn_ReSetButton"
        Me.btn_ReSetButton.Size = New System.Drawing.Size(100, 30)
        Me.btn_ReSetButton.TabIndex = 11
        Me.btn_ReSetButton.Text = "リセット"
        Me.btn_ReSetButton.UseVisualStyleBackColor = False
        '
        'btn_AutoButton
        '
        Me.btn_AutoButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_AutoButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AutoButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_AutoButton.Location = New System.Drawing.Point(487, 40)
        Me.btn_AutoButton.Name = "btn_AutoButton"
        Me.btn_AutoButton.Size = New System.Drawing.Size(100, 30)
        Me.btn_AutoButton.TabIndex = 10
        Me.btn_AutoButton.Text = "自動計算"
        Me.btn_AutoButton.UseVisualStyleBackColor = False
        '
        'lbl_ServiceKindCode
        '
        Me.lbl_ServiceKindCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceKindCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceKindCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_ServiceKindCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ServiceKindCode.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceKindCode.Location = New System.Drawing.Point(297, 70)
        Me.lbl_ServiceKindCode.Name = "lbl_ServiceKindCode"
        Me.lbl_ServiceKindCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_ServiceKindCode.Size = New System.Drawing.Size(113, 20)
        Me.lbl_ServiceKindCode.TabIndex = 4
        Me.lbl_ServiceKindCode.Text = "サービス種類"
        Me.lbl_ServiceKindCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_KouhiKasan
        '
        Me.grp_KouhiKasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi3_BaseKasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi2_BaseKasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi1_BaseKasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Hoken_BaseKasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_BaseKasan_Label)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi3_TktKasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi2_TktKasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi1_TktKasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Hoken_TktKasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_TktKasan_Label)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi3_KasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi2_KasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi1_KasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Hoken_KasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.btn_SyGuReviseButton)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Hoken_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kasan_Level)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kouhi3_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kouhi2_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kouhi1_Kasan)
        Me.grp_KouhiKasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_KouhiKasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_KouhiKasan.Location = New System.Drawing.Point(289, 98)
        Me.grp_KouhiKasan.Name = "grp_KouhiKasan"
        Me.grp_KouhiKasan.Size = New System.Drawing.Size(604, 102)
        Me.grp_KouhiKasan.TabIndex = 18
        Me.grp_KouhiKasan.TabStop = False
        Me.grp_KouhiKasan.Text = "明細情報追加分"
        '
        'inm_Kouhi3_BaseKasanTani
        '
        Me.inm_Kouhi3_BaseKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi3_BaseKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi3_BaseKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi3_BaseKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi3_BaseKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi3_BaseKasanTani.IsHyouji = True
        Me.inm_Kouhi3_BaseKasanTani.Location = New System.Drawing.Point(435, 77)
        Me.inm_Kouhi3_BaseKasanTani.MaxLength = 6
        Me.inm_Kouhi3_BaseKasanTani.Name = "inm_Kouhi3_BaseKasanTani"
        Me.inm_Kouhi3_BaseKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi3_BaseKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi3_BaseKasanTani.TabIndex = 31
        Me.inm_Kouhi3_BaseKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi3_BaseKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_Kouhi2_BaseKasanTani
        '
        Me.inm_Kouhi2_BaseKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi2_BaseKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi2_BaseKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi2_BaseKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi2_BaseKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi2_BaseKasanTani.IsHyouji = True
        Me.inm_Kouhi2_BaseKasanTani.Location = New System.Drawing.Point(361, 77)
        Me.inm_Kouhi2_BaseKasanTani.MaxLength = 6
        Me.inm_Kouhi2_BaseKasanTani.Name = "inm_Kouhi2_BaseKasanTani"
        Me.inm_Kouhi2_BaseKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi2_BaseKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi2_BaseKasanTani.TabIndex = 30
        Me.inm_Kouhi2_BaseKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi2_BaseKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_Kouhi1_BaseKasanTani
        '
        Me.inm_Kouhi1_BaseKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi1_BaseKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi1_BaseKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi1_BaseKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi1_BaseKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi1_BaseKasanTani.IsHyouji = True
        Me.inm_Kouhi1_BaseKasanTani.Location = New System.Drawing.Point(287, 77)
        Me.inm_Kouhi1_BaseKasanTani.MaxLength = 6
        Me.inm_Kouhi1_BaseKasanTani.Name = "inm_Kouhi1_BaseKasanTani"
        Me.inm_Kouhi1_BaseKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi1_BaseKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi1_BaseKasanTani.TabIndex = 29
        Me.inm_Kouhi1_BaseKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi1_BaseKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_Hoken_BaseKasanTani
        '
        Me.inm_Hoken_BaseKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Hoken_BaseKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Hoken_BaseKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Hoken_BaseKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Hoken_BaseKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Hoken_BaseKasanTani.IsHyouji = True
        Me.inm_Hoken_BaseKasanTani.Location = New System.Drawing.Point(213, 77)
        Me.inm_Hoken_BaseKasanTani.MaxLength = 6
        Me.inm_Hoken_BaseKasanTani.Name = "inm_Hoken_BaseKasanTani"
        Me.inm_Hoken_BaseKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Hoken_BaseKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Hoken_BaseKasanTani.TabIndex = 28
        Me.inm_Hoken_BaseKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Hoken_BaseKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'lbl_BaseKasan_Label
        '
        Me.lbl_BaseKasan_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_BaseKasan_Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BaseKasan_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_BaseKasan_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_BaseKasan_Label.ForeColor = System.Drawing.Color.Blue
        Me.lbl_BaseKasan_Label.Location = New System.Drawing.Point(19, 77)
        Me.lbl_BaseKasan_Label.Name = "lbl_BaseKasan_Label"
        Me.lbl_BaseKasan_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BaseKasan_Label.Size = New System.Drawing.Size(193, 20)
        Me.lbl_BaseKasan_Label.TabIndex = 15
        Me.lbl_BaseKasan_Label.Text = "ベースアップ等支援加算なし"
        Me.lbl_BaseKasan_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_Kouhi3_TktKasanTani
        '
        Me.inm_Kouhi3_TktKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi3_TktKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi3_TktKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi3_TktKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi3_TktKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi3_TktKasanTani.IsHyouji = True
        Me.inm_Kouhi3_TktKasanTani.Location = New System.Drawing.Point(435, 56)
        Me.inm_Kouhi3_TktKasanTani.MaxLength = 6
        Me.inm_Kouhi3_TktKasanTani.Name = "inm_Kouhi3_TktKasanTani"
        Me.inm_Kouhi3_TktKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi3_TktKasanTani.ShortcutsEnabled = False
        Me.inm_Kouhi3_TktKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi3_TktKasanTani.TabIndex = 27
        Me.inm_Kouhi3_TktKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi3_TktKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_Kouhi2_TktKasanTani
        '
        Me.inm_Kouhi2_TktKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi2_TktKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi2_TktKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi2_TktKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi2_TktKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi2_TktKasanTani.IsHyouji = True
        Me.inm_Kouhi2_TktKasanTani.Location = New System.Drawing.Point(361, 56)
        Me.inm_Kouhi2_TktKasanTani.MaxLength = 6
        Me.inm_Kouhi2_TktKasanTani.Name = "inm_Kouhi2_TktKasanTani"
        Me.inm_Kouhi2_TktKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi2_TktKasanTani.ShortcutsEnabled = False
        Me.inm_Kouhi2_TktKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi2_TktKasanTani.TabIndex = 26
        Me.inm_Kouhi2_TktKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi2_TktKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_Kouhi1_TktKasanTani
        '
        Me.inm_Kouhi1_TktKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi1_TktKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi1_TktKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi1_TktKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi1_TktKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi1_TktKasanTani.IsHyouji = True
        Me.inm_Kouhi1_TktKasanTani.Location = New System.Drawing.Point(287, 56)
        Me.inm_Kouhi1_TktKasanTani.MaxLength = 6
        Me.inm_Kouhi1_TktKasanTani.Name = "inm_Kouhi1_TktKasanTani"
        Me.inm_Kouhi1_TktKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi1_TktKasanTani.ShortcutsEnabled = False
        Me.inm_Kouhi1_TktKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi1_TktKasanTani.TabIndex = 25
        Me.inm_Kouhi1_TktKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi1_TktKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_Hoken_TktKasanTani
        '
        Me.inm_Hoken_TktKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Hoken_TktKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Hoken_TktKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Hoken_TktKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Hoken_TktKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Hoken_TktKasanTani.IsHyouji = True
        Me.inm_Hoken_TktKasanTani.Location = New System.Drawing.Point(213, 56)
        Me.inm_Hoken_TktKasanTani.MaxLength = 6
        Me.inm_Hoken_TktKasanTani.Name = "inm_Hoken_TktKasanTani"
        Me.inm_Hoken_TktKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Hoken_TktKasanTani.ShortcutsEnabled = False
        Me.inm_Hoken_TktKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Hoken_TktKasanTani.TabIndex = 24
        Me.inm_Hoken_TktKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Hoken_TktKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'lbl_TktKasan_Label
        '
        Me.lbl_TktKasan_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TktKasan_Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TktKasan_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_TktKasan_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_TktKasan_Label.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TktKasan_Label.Location = New System.Drawing.Point(19, 56)
        Me.lbl_TktKasan_Label.Name = "lbl_TktKasan_Label"
        Me.lbl_TktKasan_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_TktKasan_Label.Size = New System.Drawing.Size(193, 20)
        Me.lbl_TktKasan_Label.TabIndex = 14
        Me.lbl_TktKasan_Label.Text = "特定処遇改善加算なし"
        Me.lbl_TktKasan_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_Kouhi3_KasanTani
        '
        Me.inm_Kouhi3_KasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi3_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi3_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi3_KasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi3_KasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi3_KasanTani.IsHyouji = True
        Me.inm_Kouhi3_KasanTani.Location = New System.Drawing.Point(435, 35)
        Me.inm_Kouhi3_KasanTani.MaxLength = 6
        Me.inm_Kouhi3_KasanTani.Name = "inm_Kouhi3_KasanTani"
        Me.inm_Kouhi3_KasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi3_KasanTani.ShortcutsEnabled = False
        Me.inm_Kouhi3_KasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi3_KasanTani.TabIndex = 23
        Me.inm_Kouhi3_KasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi3_KasanTani.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_Kouhi2_KasanTani
        '
        Me.inm_Kouhi2_KasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi2_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi2_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi2_KasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi2_KasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi2_KasanTani.IsHyouji = True
        Me.inm_Kouhi2_KasanTani.Location = New System.Drawing.Point(361, 35)
        Me.inm_Kouhi2_KasanTani.MaxLength = 6
        Me.inm_Kouhi2_KasanTani.Name = "inm_Kouhi2_KasanTani"
        Me.inm_Kouhi2_KasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi2_KasanTani.ShortcutsEnabled = False
        Me.inm_Kouhi2_KasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi2_KasanTani.TabIndex = 22
        Me.inm_Kouhi2_KasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi2_KasanTani.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_Kouhi1_KasanTani
        '
        Me.inm_Kouhi1_KasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi1_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi1_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi1_KasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi1_KasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi1_KasanTani.IsHyouji = True
        Me.inm_Kouhi1_KasanTani.Location = New System.Drawing.Point(287, 35)
        Me.inm_Kouhi1_KasanTani.MaxLength = 6
        Me.inm_Kouhi1_KasanTani.Name = "inm_Kouhi1_KasanTani"
        Me.inm_Kouhi1_KasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi1_KasanTani.ShortcutsEnabled = False
        Me.inm_Kouhi1_KasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi1_KasanTani.TabIndex = 21
        Me.inm_Kouhi1_KasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi1_KasanTani.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_Hoken_KasanTani
        '
        Me.inm_Hoken_KasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Hoken_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Hoken_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Hoken_KasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Hoken_KasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Hoken_KasanTani.IsHyouji = True
        Me.inm_Hoken_KasanTani.Location = New System.Drawing.Point(213, 35)
        Me.inm_Hoken_KasanTani.MaxLength = 6
        Me.inm_Hoken_KasanTani.Name = "inm_Hoken_KasanTani"
        Me.inm_Hoken_KasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Hoken_KasanTani.ShortcutsEnabled = False
        Me.inm_Hoken_KasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Hoken_KasanTani.TabIndex = 20
        Me.inm_Hoken_KasanTani.Text = "999,999"
        Me.inm_Hoken_KasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Hoken_KasanTani.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'btn_SyGuReviseButton
        '
        Me.btn_SyGuReviseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_SyGuReviseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_SyGuReviseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_SyGuReviseButton.Location = New System.Drawing.Point(521, 14)
        Me.btn_SyGuReviseButton.Name = "btn_SyGuReviseButton"
        Me.btn_SyGuReviseButton.Size = New System.Drawing.Size(64, 44)
        Me.btn_SyGuReviseButton.TabIndex = 19
        Me.btn_SyGuReviseButton.Text = "単位数 補正"
        Me.btn_SyGuReviseButton.UseVisualStyleBackColor = False
        '
        'lbl_Hoken_Kasan
        '
        Me.lbl_Hoken_Kasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hoken_Kasan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hoken_Kasan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Hoken_Kasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Hoken_Kasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Hoken_Kasan.Location = New System.Drawing.Point(213, 14)
        Me.lbl_Hoken_Kasan.Name = "lbl_Hoken_Kasan"
        Me.lbl_Hoken_Kasan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Hoken_Kasan.Size = New System.Drawing.Size(73, 20)
        Me.lbl_Hoken_Kasan.TabIndex = 9
        Me.lbl_Hoken_Kasan.Text = "保険"
        Me.lbl_Hoken_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kasan_Level
        '
        Me.lbl_Kasan_Level.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kasan_Level.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kasan_Level.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kasan_Level.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kasan_Level.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kasan_Level.Location = New System.Drawing.Point(19, 35)
        Me.lbl_Kasan_Level.Name = "lbl_Kasan_Level"
        Me.lbl_Kasan_Level.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kasan_Level.Size = New System.Drawing.Size(193, 20)
        Me.lbl_Kasan_Level.TabIndex = 13
        Me.lbl_Kasan_Level.Text = "処遇改善加算なし"
        Me.lbl_Kasan_Level.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kouhi3_Kasan
        '
        Me.lbl_Kouhi3_Kasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi3_Kasan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi3_Kasan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kouhi3_Kasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kouhi3_Kasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi3_Kasan.Location = New System.Drawing.Point(435, 14)
        Me.lbl_Kouhi3_Kasan.Name = "lbl_Kouhi3_Kasan"
        Me.lbl_Kouhi3_Kasan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi3_Kasan.Size = New System.Drawing.Size(73, 20)
        Me.lbl_Kouhi3_Kasan.TabIndex = 12
        Me.lbl_Kouhi3_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi2_Kasan
        '
        Me.lbl_Kouhi2_Kasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi2_Kasan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi2_Kasan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kouhi2_Kasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kouhi2_Kasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi2_Kasan.Location = New System.Drawing.Point(361, 14)
        Me.lbl_Kouhi2_Kasan.Name = "lbl_Kouhi2_Kasan"
        Me.lbl_Kouhi2_Kasan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi2_Kasan.Size = New System.Drawing.Size(73, 20)
        Me.lbl_Kouhi2_Kasan.TabIndex = 11
        Me.lbl_Kouhi2_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi1_Kasan
        '
        Me.lbl_Kouhi1_Kasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi1_Kasan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi1_Kasan.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kouhi1_Kasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kouhi1_Kasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi1_Kasan.Location = New System.Drawing.Point(287, 14)
        Me.lbl_Kouhi1_Kasan.Name = "lbl_Kouhi1_Kasan"
        Me.lbl_Kouhi1_Kasan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi1_Kasan.Size = New System.Drawing.Size(73, 20)
        Me.lbl_Kouhi1_Kasan.TabIndex = 10
        Me.lbl_Kouhi1_Kasan.Text = "法:12"
        Me.lbl_Kouhi1_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spr_List
        '
        Me.spr_List.AllowUserToAddRows = False
        Me.spr_List.AllowUserToDeleteRows = False
        Me.spr_List.AllowUserToResizeColumns = False
        Me.spr_List.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_List.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.spr_List.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_List.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_List.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_List.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.spr_List.ColumnHeadersHeight = 22
        Me.spr_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.spr_List.DefaultCellStyle = DataGridViewCellStyle3
        Me.spr_List.EnableHeadersVisualStyles = False
        Me.spr_List.Location = New System.Drawing.Point(10, 70)
        Me.spr_List.MultiSelect = False
        Me.spr_List.Name = "spr_List"
        Me.spr_List.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_List.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.spr_List.RowHeadersVisible = False
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_List.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.spr_List.RowTemplate.Height = 21
        Me.spr_List.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_List.Size = New System.Drawing.Size(272, 360)
        Me.spr_List.StandardTab = True
        Me.spr_List.TabIndex = 17
        '
        'Column1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column1.HeaderText = "コード"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 59
        '
        'Column2
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column2.HeaderText = "サービス種類"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 150
        '
        'Column3
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column3.HeaderText = "集計済"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 60
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(10, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 34)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "請求明細書"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'icmb_Code
        '
        Me.icmb_Code.AllowSpace = CustomControl.CustomComboBox.DataType.ZenkakuKatakana
        Me.icmb_Code.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Code.Enabled = False
        Me.icmb_Code.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Code.FormattingEnabled = True
        Me.icmb_Code.IntegralHeight = False
        Me.icmb_Code.Location = New System.Drawing.Point(412, 69)
        Me.icmb_Code.Name = "icmb_Code"
        Me.icmb_Code.Size = New System.Drawing.Size(180, 21)
        Me.icmb_Code.SubItems = CType(resources.GetObject("icmb_Code.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Code.TabIndex = 18
        '
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ctrl_Title.Location = New System.Drawing.Point(171, 26)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(805, 34)
        Me.ctrl_Title.TabIndex = 41
        Me.ctrl_Title.TabStop = False
        '
        'ctrl_ScreenSwitchControl
        '
        Me.ctrl_ScreenSwitchControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_ScreenSwitchControl.btn_EndEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_KinkyuEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_KinkyuVisible = False
        Me.ctrl_ScreenSwitchControl.btn_NextEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_TokuteiEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoVisible = False
        Me.ctrl_ScreenSwitchControl.btn_TokuteiVisible = False
        Me.ctrl_ScreenSwitchControl.CurrentMode = UI.PageMode.Creation
        Me.ctrl_ScreenSwitchControl.lab_gamenInfoVisible = False
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(890, 46)
        Me.ctrl_ScreenSwitchControl.MaxPage = 3
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = UI.Invoice.ScreenSwitchControl.ScreenType.Syukei
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(182, 594)
        Me.ctrl_ScreenSwitchControl.StyleNo = ""
        Me.ctrl_ScreenSwitchControl.TabIndex = 14
        '
        'SyukeiGaibuRiyouGataControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.icmb_Code)
        Me.Controls.Add(Me.spr_List)
        Me.Controls.Add(Me.grp_KouhiKasan)
        Me.Controls.Add(Me.grp_Kouhi)
        Me.Controls.Add(Me.lbl_ServiceKindCode)
        Me.Controls.Add(Me.grp_Shukei)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Name = "SyukeiGaibuRiyouGataControl"
        Me.Size = New System.Drawing.Size(1060, 650)
        Me.grp_Kouhi.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grp_Info.ResumeLayout(False)
        Me.grp_Info.PerformLayout()
        Me.grp_Shukei.ResumeLayout(False)
        Me.grp_KouhiKasan.ResumeLayout(False)
        Me.grp_KouhiKasan.PerformLayout()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
