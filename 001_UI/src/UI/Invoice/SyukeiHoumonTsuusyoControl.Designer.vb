Namespace UI.Invoice
Partial Public Class SyukeiHoumonTsuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SyukeiHoumonTsuusyoControl))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbl_OwnBurdenAmount1 = New System.Windows.Forms.Label()
        Me.lbl_OwnBurdenAmount2 = New System.Windows.Forms.Label()
        Me.lbl_OwnBurdenAmount3 = New System.Windows.Forms.Label()
        Me.grp_Kouhi = New System.Windows.Forms.GroupBox()
        Me.lbl_BenefitRate1 = New System.Windows.Forms.Label()
        Me.lbl_BenefitRate2 = New System.Windows.Forms.Label()
        Me.lbl_BenefitRate3 = New System.Windows.Forms.Label()
        Me.lbl_LawNo1 = New System.Windows.Forms.Label()
        Me.lbl_LawNo2 = New System.Windows.Forms.Label()
        Me.lbl_LawNo3 = New System.Windows.Forms.Label()
        Me.lbl_Kyuhuritsu = New System.Windows.Forms.Label()
        Me.lbl_Honninfutan = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu = New System.Windows.Forms.Label()
        Me.lbl_GRituKh3 = New System.Windows.Forms.Label()
        Me.lbl_Hoken = New System.Windows.Forms.Label()
        Me.lbl_GHeader2 = New System.Windows.Forms.Label()
        Me.lbl_GHeader1 = New System.Windows.Forms.Label()
        Me.lbl_Kouhi3 = New System.Windows.Forms.Label()
        Me.lbl_Kouhi2 = New System.Windows.Forms.Label()
        Me.lbl_Kouhi1 = New System.Windows.Forms.Label()
        Me.lbl_GHeader4 = New System.Windows.Forms.Label()
        Me.lbl_GHeader5 = New System.Windows.Forms.Label()
        Me.lbl_GHeader3 = New System.Windows.Forms.Label()
        Me.lbl_Tani = New System.Windows.Forms.Label()
        Me.lbl_TotalUnitage = New System.Windows.Forms.Label()
        Me.lbl_GTniKh1 = New System.Windows.Forms.Label()
        Me.lbl_GTniKh2 = New System.Windows.Forms.Label()
        Me.lbl_GTniKh3 = New System.Windows.Forms.Label()
        Me.btn_FReviseButton = New System.Windows.Forms.Button()
        Me.grp_TKRiyosyaFtnGaku = New System.Windows.Forms.GroupBox()
        Me.inm_foodCostUserWeightedTotal = New CustomControl.CustomNumber()
        Me.lbl_TKRFSyokuhiKyojuhi = New System.Windows.Forms.Label()
        Me.btn_KReviseButton = New System.Windows.Forms.Button()
        Me.btn_AutoButton = New System.Windows.Forms.Button()
        Me.grp_Info = New System.Windows.Forms.GroupBox()
        Me.inm_IKeikakuTani = New CustomControl.CustomNumber()
        Me.inm_ServiceDays = New CustomControl.CustomNumber()
        Me.lbl_ILmtOut = New System.Windows.Forms.Label()
        Me.lbl_ILmtIn = New System.Windows.Forms.Label()
        Me.lbl_IHeader4 = New System.Windows.Forms.Label()
        Me.lbl_IHeader3 = New System.Windows.Forms.Label()
        Me.lbl_IHeader1 = New System.Windows.Forms.Label()
        Me.lbl_IHeader2 = New System.Windows.Forms.Label()
        Me.lbl_GRituKh2 = New System.Windows.Forms.Label()
        Me.grp_Gaku = New System.Windows.Forms.GroupBox()
        Me.inm_Tanka = New CustomControl.CustomDecimalNumber()
        Me.icmb_GTanka = New CustomControl.CustomComboBox()
        Me.inm_PublicExpenseUserWeightedAmount3 = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseUserWeightedAmount2 = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseUserWeightedAmount1 = New CustomControl.CustomNumber()
        Me.inm_InsuranceUserWeightedAmount = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseAmountClaimed3 = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseAmountClaimed2 = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseAmountClaimed1 = New CustomControl.CustomNumber()
        Me.inm_InsuranceAmountClaimed = New CustomControl.CustomNumber()
        Me.lbl_GRituHkn = New System.Windows.Forms.Label()
        Me.lbl_GRituKh1 = New System.Windows.Forms.Label()
        Me.grp_Shukei = New System.Windows.Forms.GroupBox()
        Me.btn_ReSetButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_Comment1 = New System.Windows.Forms.Label()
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
        Me.icmb_ShisetsuInsurance = New CustomControl.CustomComboBox()
        Me.inm_Kouhi3_KasanTani = New CustomControl.CustomNumber()
        Me.inm_Kouhi2_KasanTani = New CustomControl.CustomNumber()
        Me.inm_Kouhi1_KasanTani = New CustomControl.CustomNumber()
        Me.inm_Hoken_KasanTani = New CustomControl.CustomNumber()
        Me.施設所在保険者 = New System.Windows.Forms.Label()
        Me.btn_SyGuReviseButton = New System.Windows.Forms.Button()
        Me.lbl_Hoken_Kasan = New System.Windows.Forms.Label()
        Me.lbl_Kasan_Label = New System.Windows.Forms.Label()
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
        Me.grp_TKRiyosyaFtnGaku.SuspendLayout()
        Me.grp_Info.SuspendLayout()
        Me.grp_Gaku.SuspendLayout()
        Me.grp_Shukei.SuspendLayout()
        Me.grp_KouhiKasan.SuspendLayout()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_OwnBurdenAmount1
        '
        Me.lbl_OwnBurdenAmount1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_OwnBurdenAmount1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_OwnBurdenAmount1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_OwnBurdenAmount1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_OwnBurdenAmount1.Location = New System.Drawing.Point(84, 62)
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
        Me.lbl_OwnBurdenAmount2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_OwnBurdenAmount2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_OwnBurdenAmount2.Location = New System.Drawing.Point(143, 62)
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
        Me.lbl_OwnBurdenAmount3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_OwnBurdenAmount3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_OwnBurdenAmount3.Location = New System.Drawing.Point(202, 62)
        Me.lbl_OwnBurdenAmount3.Name = "lbl_OwnBurdenAmount3"
        Me.lbl_OwnBurdenAmount3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_OwnBurdenAmount3.Size = New System.Drawing.Size(58, 20)
        Me.lbl_OwnBurdenAmount3.TabIndex = 11
        Me.lbl_OwnBurdenAmount3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Kouhi
        '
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
        'lbl_BenefitRate1
        '
        Me.lbl_BenefitRate1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_BenefitRate1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitRate1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_BenefitRate1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_BenefitRate1.Location = New System.Drawing.Point(84, 41)
        Me.lbl_BenefitRate1.Name = "lbl_BenefitRate1"
        Me.lbl_BenefitRate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BenefitRate1.Size = New System.Drawing.Size(58, 20)
        Me.lbl_BenefitRate1.TabIndex = 5
        Me.lbl_BenefitRate1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_BenefitRate2
        '
        Me.lbl_BenefitRate2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_BenefitRate2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitRate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_BenefitRate2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_BenefitRate2.Location = New System.Drawing.Point(143, 41)
        Me.lbl_BenefitRate2.Name = "lbl_BenefitRate2"
        Me.lbl_BenefitRate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BenefitRate2.Size = New System.Drawing.Size(58, 20)
        Me.lbl_BenefitRate2.TabIndex = 6
        Me.lbl_BenefitRate2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_BenefitRate3
        '
        Me.lbl_BenefitRate3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_BenefitRate3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitRate3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_BenefitRate3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_BenefitRate3.Location = New System.Drawing.Point(202, 41)
        Me.lbl_BenefitRate3.Name = "lbl_BenefitRate3"
        Me.lbl_BenefitRate3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BenefitRate3.Size = New System.Drawing.Size(58, 20)
        Me.lbl_BenefitRate3.TabIndex = 7
        Me.lbl_BenefitRate3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_LawNo1
        '
        Me.lbl_LawNo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_LawNo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_LawNo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_LawNo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LawNo1.Location = New System.Drawing.Point(84, 20)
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
        Me.lbl_LawNo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_LawNo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LawNo2.Location = New System.Drawing.Point(143, 20)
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
        Me.lbl_LawNo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_LawNo3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LawNo3.Location = New System.Drawing.Point(202, 20)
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
        Me.lbl_Kyuhuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kyuhuritsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kyuhuritsu.Location = New System.Drawing.Point(4, 41)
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
        Me.lbl_Honninfutan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Honninfutan.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Honninfutan.Location = New System.Drawing.Point(4, 62)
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
        Me.lbl_Houbetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Houbetsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Houbetsu.Location = New System.Drawing.Point(4, 20)
        Me.lbl_Houbetsu.Name = "lbl_Houbetsu"
        Me.lbl_Houbetsu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Houbetsu.Size = New System.Drawing.Size(79, 20)
        Me.lbl_Houbetsu.TabIndex = 0
        Me.lbl_Houbetsu.Text = "法別番号"
        Me.lbl_Houbetsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GRituKh3
        '
        Me.lbl_GRituKh3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituKh3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituKh3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GRituKh3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituKh3.Location = New System.Drawing.Point(377, 77)
        Me.lbl_GRituKh3.Name = "lbl_GRituKh3"
        Me.lbl_GRituKh3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituKh3.Size = New System.Drawing.Size(80, 20)
        Me.lbl_GRituKh3.TabIndex = 17
        Me.lbl_GRituKh3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Hoken
        '
        Me.lbl_Hoken.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hoken.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Hoken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Hoken.Location = New System.Drawing.Point(134, 14)
        Me.lbl_Hoken.Name = "lbl_Hoken"
        Me.lbl_Hoken.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Hoken.Size = New System.Drawing.Size(80, 20)
        Me.lbl_Hoken.TabIndex = 0
        Me.lbl_Hoken.Text = "保険"
        Me.lbl_Hoken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_GHeader2
        '
        Me.lbl_GHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GHeader2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GHeader2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_GHeader2.Location = New System.Drawing.Point(8, 56)
        Me.lbl_GHeader2.Name = "lbl_GHeader2"
        Me.lbl_GHeader2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GHeader2.Size = New System.Drawing.Size(125, 20)
        Me.lbl_GHeader2.TabIndex = 9
        Me.lbl_GHeader2.Text = "単位数単価"
        Me.lbl_GHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GHeader1
        '
        Me.lbl_GHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GHeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GHeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_GHeader1.Location = New System.Drawing.Point(8, 35)
        Me.lbl_GHeader1.Name = "lbl_GHeader1"
        Me.lbl_GHeader1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GHeader1.Size = New System.Drawing.Size(125, 20)
        Me.lbl_GHeader1.TabIndex = 4
        Me.lbl_GHeader1.Text = "給付単位数"
        Me.lbl_GHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kouhi3
        '
        Me.lbl_Kouhi3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi3.Location = New System.Drawing.Point(377, 14)
        Me.lbl_Kouhi3.Name = "lbl_Kouhi3"
        Me.lbl_Kouhi3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi3.Size = New System.Drawing.Size(80, 20)
        Me.lbl_Kouhi3.TabIndex = 3
        Me.lbl_Kouhi3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi2
        '
        Me.lbl_Kouhi2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi2.Location = New System.Drawing.Point(296, 14)
        Me.lbl_Kouhi2.Name = "lbl_Kouhi2"
        Me.lbl_Kouhi2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi2.Size = New System.Drawing.Size(80, 20)
        Me.lbl_Kouhi2.TabIndex = 2
        Me.lbl_Kouhi2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi1
        '
        Me.lbl_Kouhi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi1.Location = New System.Drawing.Point(215, 14)
        Me.lbl_Kouhi1.Name = "lbl_Kouhi1"
        Me.lbl_Kouhi1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi1.Size = New System.Drawing.Size(80, 20)
        Me.lbl_Kouhi1.TabIndex = 1
        Me.lbl_Kouhi1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_GHeader4
        '
        Me.lbl_GHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GHeader4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GHeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GHeader4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_GHeader4.Location = New System.Drawing.Point(8, 98)
        Me.lbl_GHeader4.Name = "lbl_GHeader4"
        Me.lbl_GHeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GHeader4.Size = New System.Drawing.Size(125, 20)
        Me.lbl_GHeader4.TabIndex = 18
        Me.lbl_GHeader4.Text = "請求額"
        Me.lbl_GHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GHeader5
        '
        Me.lbl_GHeader5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GHeader5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GHeader5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GHeader5.ForeColor = System.Drawing.Color.Blue
        Me.lbl_GHeader5.Location = New System.Drawing.Point(8, 119)
        Me.lbl_GHeader5.Name = "lbl_GHeader5"
        Me.lbl_GHeader5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GHeader5.Size = New System.Drawing.Size(125, 20)
        Me.lbl_GHeader5.TabIndex = 23
        Me.lbl_GHeader5.Text = "負担額"
        Me.lbl_GHeader5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GHeader3
        '
        Me.lbl_GHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GHeader3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GHeader3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GHeader3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_GHeader3.Location = New System.Drawing.Point(8, 77)
        Me.lbl_GHeader3.Name = "lbl_GHeader3"
        Me.lbl_GHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GHeader3.Size = New System.Drawing.Size(125, 20)
        Me.lbl_GHeader3.TabIndex = 13
        Me.lbl_GHeader3.Text = "給付率"
        Me.lbl_GHeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Tani
        '
        Me.lbl_Tani.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Tani.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Tani.Location = New System.Drawing.Point(207, 58)
        Me.lbl_Tani.Name = "lbl_Tani"
        Me.lbl_Tani.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Tani.Size = New System.Drawing.Size(86, 15)
        Me.lbl_Tani.TabIndex = 11
        Me.lbl_Tani.Text = "（円/単位）"
        Me.lbl_Tani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TotalUnitage
        '
        Me.lbl_TotalUnitage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_TotalUnitage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TotalUnitage.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_TotalUnitage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_TotalUnitage.Location = New System.Drawing.Point(134, 35)
        Me.lbl_TotalUnitage.Name = "lbl_TotalUnitage"
        Me.lbl_TotalUnitage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_TotalUnitage.Size = New System.Drawing.Size(80, 20)
        Me.lbl_TotalUnitage.TabIndex = 5
        Me.lbl_TotalUnitage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GTniKh1
        '
        Me.lbl_GTniKh1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GTniKh1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GTniKh1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GTniKh1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GTniKh1.Location = New System.Drawing.Point(215, 35)
        Me.lbl_GTniKh1.Name = "lbl_GTniKh1"
        Me.lbl_GTniKh1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GTniKh1.Size = New System.Drawing.Size(80, 20)
        Me.lbl_GTniKh1.TabIndex = 6
        Me.lbl_GTniKh1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GTniKh2
        '
        Me.lbl_GTniKh2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GTniKh2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GTniKh2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GTniKh2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GTniKh2.Location = New System.Drawing.Point(296, 35)
        Me.lbl_GTniKh2.Name = "lbl_GTniKh2"
        Me.lbl_GTniKh2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GTniKh2.Size = New System.Drawing.Size(80, 20)
        Me.lbl_GTniKh2.TabIndex = 7
        Me.lbl_GTniKh2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GTniKh3
        '
        Me.lbl_GTniKh3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GTniKh3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GTniKh3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GTniKh3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GTniKh3.Location = New System.Drawing.Point(377, 35)
        Me.lbl_GTniKh3.Name = "lbl_GTniKh3"
        Me.lbl_GTniKh3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GTniKh3.Size = New System.Drawing.Size(80, 20)
        Me.lbl_GTniKh3.TabIndex = 8
        Me.lbl_GTniKh3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_FReviseButton
        '
        Me.btn_FReviseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_FReviseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_FReviseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_FReviseButton.Location = New System.Drawing.Point(490, 162)
        Me.btn_FReviseButton.Name = "btn_FReviseButton"
        Me.btn_FReviseButton.Size = New System.Drawing.Size(100, 30)
        Me.btn_FReviseButton.TabIndex = 16
        Me.btn_FReviseButton.Text = "負担額 補正"
        Me.btn_FReviseButton.UseVisualStyleBackColor = False
        '
        'grp_TKRiyosyaFtnGaku
        '
        Me.grp_TKRiyosyaFtnGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.inm_foodCostUserWeightedTotal)
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.lbl_TKRFSyokuhiKyojuhi)
        Me.grp_TKRiyosyaFtnGaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TKRiyosyaFtnGaku.Location = New System.Drawing.Point(20, 313)
        Me.grp_TKRiyosyaFtnGaku.Name = "grp_TKRiyosyaFtnGaku"
        Me.grp_TKRiyosyaFtnGaku.Size = New System.Drawing.Size(465, 46)
        Me.grp_TKRiyosyaFtnGaku.TabIndex = 12
        Me.grp_TKRiyosyaFtnGaku.TabStop = False
        Me.grp_TKRiyosyaFtnGaku.Text = "社会福祉法人用 利用者負担額"
        Me.grp_TKRiyosyaFtnGaku.Visible = False
        '
        'inm_foodCostUserWeightedTotal
        '
        Me.inm_foodCostUserWeightedTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_foodCostUserWeightedTotal.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_foodCostUserWeightedTotal.Enabled = False
        Me.inm_foodCostUserWeightedTotal.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_foodCostUserWeightedTotal.ForeColor = System.Drawing.Color.Black
        Me.inm_foodCostUserWeightedTotal.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_foodCostUserWeightedTotal.IsHyouji = True
        Me.inm_foodCostUserWeightedTotal.Location = New System.Drawing.Point(134, 16)
        Me.inm_foodCostUserWeightedTotal.MaxLength = 8
        Me.inm_foodCostUserWeightedTotal.Name = "inm_foodCostUserWeightedTotal"
        Me.inm_foodCostUserWeightedTotal.NegativeColor = System.Drawing.Color.Empty
        Me.inm_foodCostUserWeightedTotal.Size = New System.Drawing.Size(80, 20)
        Me.inm_foodCostUserWeightedTotal.TabIndex = 12
        Me.inm_foodCostUserWeightedTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_foodCostUserWeightedTotal.UseUporDown = False
        Me.inm_foodCostUserWeightedTotal.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'lbl_TKRFSyokuhiKyojuhi
        '
        Me.lbl_TKRFSyokuhiKyojuhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKRFSyokuhiKyojuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKRFSyokuhiKyojuhi.Font = New System.Drawing.Font("MS UI Gothic", 9.75!)
        Me.lbl_TKRFSyokuhiKyojuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKRFSyokuhiKyojuhi.Location = New System.Drawing.Point(8, 16)
        Me.lbl_TKRFSyokuhiKyojuhi.Name = "lbl_TKRFSyokuhiKyojuhi"
        Me.lbl_TKRFSyokuhiKyojuhi.Size = New System.Drawing.Size(125, 20)
        Me.lbl_TKRFSyokuhiKyojuhi.TabIndex = 0
        Me.lbl_TKRFSyokuhiKyojuhi.Text = "食費・居住費"
        Me.lbl_TKRFSyokuhiKyojuhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_KReviseButton
        '
        Me.btn_KReviseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_KReviseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_KReviseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_KReviseButton.Location = New System.Drawing.Point(490, 96)
        Me.btn_KReviseButton.Name = "btn_KReviseButton"
        Me.btn_KReviseButton.Size = New System.Drawing.Size(100, 30)
        Me.btn_KReviseButton.TabIndex = 15
        Me.btn_KReviseButton.Text = "公費情報 補正"
        Me.btn_KReviseButton.UseVisualStyleBackColor = False
        '
        'btn_AutoButton
        '
        Me.btn_AutoButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_AutoButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AutoButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_AutoButton.Location = New System.Drawing.Point(490, 33)
        Me.btn_AutoButton.Name = "btn_AutoButton"
        Me.btn_AutoButton.Size = New System.Drawing.Size(100, 30)
        Me.btn_AutoButton.TabIndex = 13
        Me.btn_AutoButton.Text = "自動計算"
        Me.btn_AutoButton.UseVisualStyleBackColor = False
        '
        'grp_Info
        '
        Me.grp_Info.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Info.Controls.Add(Me.inm_IKeikakuTani)
        Me.grp_Info.Controls.Add(Me.inm_ServiceDays)
        Me.grp_Info.Controls.Add(Me.lbl_ILmtOut)
        Me.grp_Info.Controls.Add(Me.lbl_ILmtIn)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader4)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader3)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader1)
        Me.grp_Info.Controls.Add(Me.lbl_IHeader2)
        Me.grp_Info.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.grp_Info.Location = New System.Drawing.Point(20, 20)
        Me.grp_Info.Name = "grp_Info"
        Me.grp_Info.Size = New System.Drawing.Size(465, 110)
        Me.grp_Info.TabIndex = 1
        Me.grp_Info.TabStop = False
        '
        'inm_IKeikakuTani
        '
        Me.inm_IKeikakuTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_IKeikakuTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_IKeikakuTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_IKeikakuTani.ForeColor = System.Drawing.Color.Black
        Me.inm_IKeikakuTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_IKeikakuTani.IsHyouji = True
        Me.inm_IKeikakuTani.Location = New System.Drawing.Point(134, 35)
        Me.inm_IKeikakuTani.MaxLength = 6
        Me.inm_IKeikakuTani.Name = "inm_IKeikakuTani"
        Me.inm_IKeikakuTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_IKeikakuTani.Size = New System.Drawing.Size(60, 20)
        Me.inm_IKeikakuTani.TabIndex = 2
        Me.inm_IKeikakuTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_IKeikakuTani.UseUporDown = False
        Me.inm_IKeikakuTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_ServiceDays
        '
        Me.inm_ServiceDays.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_ServiceDays.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_ServiceDays.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_ServiceDays.ForeColor = System.Drawing.Color.Black
        Me.inm_ServiceDays.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_ServiceDays.IsHyouji = True
        Me.inm_ServiceDays.Location = New System.Drawing.Point(134, 14)
        Me.inm_ServiceDays.MaxLength = 2
        Me.inm_ServiceDays.Name = "inm_ServiceDays"
        Me.inm_ServiceDays.NegativeColor = System.Drawing.Color.Empty
        Me.inm_ServiceDays.Size = New System.Drawing.Size(40, 20)
        Me.inm_ServiceDays.TabIndex = 1
        Me.inm_ServiceDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_ServiceDays.UseUporDown = False
        Me.inm_ServiceDays.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'lbl_ILmtOut
        '
        Me.lbl_ILmtOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ILmtOut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ILmtOut.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ILmtOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_ILmtOut.Location = New System.Drawing.Point(134, 77)
        Me.lbl_ILmtOut.Name = "lbl_ILmtOut"
        Me.lbl_ILmtOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_ILmtOut.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ILmtOut.TabIndex = 7
        Me.lbl_ILmtOut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_ILmtIn
        '
        Me.lbl_ILmtIn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ILmtIn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ILmtIn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ILmtIn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_ILmtIn.Location = New System.Drawing.Point(134, 56)
        Me.lbl_ILmtIn.Name = "lbl_ILmtIn"
        Me.lbl_ILmtIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_ILmtIn.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ILmtIn.TabIndex = 5
        Me.lbl_ILmtIn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IHeader4
        '
        Me.lbl_IHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_IHeader4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader4.Location = New System.Drawing.Point(8, 77)
        Me.lbl_IHeader4.Name = "lbl_IHeader4"
        Me.lbl_IHeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader4.Size = New System.Drawing.Size(125, 20)
        Me.lbl_IHeader4.TabIndex = 6
        Me.lbl_IHeader4.Text = "限度額管理対象外"
        Me.lbl_IHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader3
        '
        Me.lbl_IHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_IHeader3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader3.Location = New System.Drawing.Point(8, 56)
        Me.lbl_IHeader3.Name = "lbl_IHeader3"
        Me.lbl_IHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader3.Size = New System.Drawing.Size(125, 20)
        Me.lbl_IHeader3.TabIndex = 4
        Me.lbl_IHeader3.Text = "限度額管理対象"
        Me.lbl_IHeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader1
        '
        Me.lbl_IHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_IHeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader1.Location = New System.Drawing.Point(8, 14)
        Me.lbl_IHeader1.Name = "lbl_IHeader1"
        Me.lbl_IHeader1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader1.Size = New System.Drawing.Size(125, 20)
        Me.lbl_IHeader1.TabIndex = 0
        Me.lbl_IHeader1.Text = "サービス実日数"
        Me.lbl_IHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader2
        '
        Me.lbl_IHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_IHeader2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader2.Location = New System.Drawing.Point(8, 35)
        Me.lbl_IHeader2.Name = "lbl_IHeader2"
        Me.lbl_IHeader2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_IHeader2.Size = New System.Drawing.Size(125, 20)
        Me.lbl_IHeader2.TabIndex = 2
        Me.lbl_IHeader2.Text = "計画単位数"
        Me.lbl_IHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GRituKh2
        '
        Me.lbl_GRituKh2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituKh2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituKh2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GRituKh2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituKh2.Location = New System.Drawing.Point(296, 77)
        Me.lbl_GRituKh2.Name = "lbl_GRituKh2"
        Me.lbl_GRituKh2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituKh2.Size = New System.Drawing.Size(80, 20)
        Me.lbl_GRituKh2.TabIndex = 16
        Me.lbl_GRituKh2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Gaku
        '
        Me.grp_Gaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Gaku.Controls.Add(Me.inm_Tanka)
        Me.grp_Gaku.Controls.Add(Me.icmb_GTanka)
        Me.grp_Gaku.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount3)
        Me.grp_Gaku.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount2)
        Me.grp_Gaku.Controls.Add(Me.inm_PublicExpenseUserWeightedAmount1)
        Me.grp_Gaku.Controls.Add(Me.inm_InsuranceUserWeightedAmount)
        Me.grp_Gaku.Controls.Add(Me.inm_PublicExpenseAmountClaimed3)
        Me.grp_Gaku.Controls.Add(Me.inm_PublicExpenseAmountClaimed2)
        Me.grp_Gaku.Controls.Add(Me.inm_PublicExpenseAmountClaimed1)
        Me.grp_Gaku.Controls.Add(Me.inm_InsuranceAmountClaimed)
        Me.grp_Gaku.Controls.Add(Me.lbl_GRituHkn)
        Me.grp_Gaku.Controls.Add(Me.lbl_GRituKh1)
        Me.grp_Gaku.Controls.Add(Me.lbl_GRituKh2)
        Me.grp_Gaku.Controls.Add(Me.lbl_GRituKh3)
        Me.grp_Gaku.Controls.Add(Me.lbl_Hoken)
        Me.grp_Gaku.Controls.Add(Me.lbl_GHeader2)
        Me.grp_Gaku.Controls.Add(Me.lbl_GHeader1)
        Me.grp_Gaku.Controls.Add(Me.lbl_Kouhi3)
        Me.grp_Gaku.Controls.Add(Me.lbl_Kouhi2)
        Me.grp_Gaku.Controls.Add(Me.lbl_Kouhi1)
        Me.grp_Gaku.Controls.Add(Me.lbl_GHeader4)
        Me.grp_Gaku.Controls.Add(Me.lbl_GHeader5)
        Me.grp_Gaku.Controls.Add(Me.lbl_GHeader3)
        Me.grp_Gaku.Controls.Add(Me.lbl_Tani)
        Me.grp_Gaku.Controls.Add(Me.lbl_TotalUnitage)
        Me.grp_Gaku.Controls.Add(Me.lbl_GTniKh1)
        Me.grp_Gaku.Controls.Add(Me.lbl_GTniKh2)
        Me.grp_Gaku.Controls.Add(Me.lbl_GTniKh3)
        Me.grp_Gaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.grp_Gaku.Location = New System.Drawing.Point(20, 143)
        Me.grp_Gaku.Name = "grp_Gaku"
        Me.grp_Gaku.Size = New System.Drawing.Size(465, 153)
        Me.grp_Gaku.TabIndex = 3
        Me.grp_Gaku.TabStop = False
        '
        'inm_Tanka
        '
        Me.inm_Tanka.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Tanka.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tanka.ForeColor = System.Drawing.Color.Black
        Me.inm_Tanka.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Tanka.Location = New System.Drawing.Point(296, 56)
        Me.inm_Tanka.MaxLength = 5
        Me.inm_Tanka.Name = "inm_Tanka"
        Me.inm_Tanka.Size = New System.Drawing.Size(80, 20)
        Me.inm_Tanka.TabIndex = 24
        Me.inm_Tanka.Text = "0.00"
        Me.inm_Tanka.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'icmb_GTanka
        '
        Me.icmb_GTanka.AllowSpace = CustomControl.CustomComboBox.DataType.Both
        Me.icmb_GTanka.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_GTanka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_GTanka.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_GTanka.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_GTanka.FormattingEnabled = True
        Me.icmb_GTanka.IntegralHeight = False
        Me.icmb_GTanka.Location = New System.Drawing.Point(134, 55)
        Me.icmb_GTanka.Name = "icmb_GTanka"
        Me.icmb_GTanka.Size = New System.Drawing.Size(80, 21)
        Me.icmb_GTanka.SubItems = CType(resources.GetObject("icmb_GTanka.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_GTanka.TabIndex = 3
        '
        'inm_PublicExpenseUserWeightedAmount3
        '
        Me.inm_PublicExpenseUserWeightedAmount3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseUserWeightedAmount3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseUserWeightedAmount3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseUserWeightedAmount3.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseUserWeightedAmount3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseUserWeightedAmount3.IsHyouji = True
        Me.inm_PublicExpenseUserWeightedAmount3.Location = New System.Drawing.Point(377, 119)
        Me.inm_PublicExpenseUserWeightedAmount3.MaxLength = 7
        Me.inm_PublicExpenseUserWeightedAmount3.Name = "inm_PublicExpenseUserWeightedAmount3"
        Me.inm_PublicExpenseUserWeightedAmount3.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseUserWeightedAmount3.Size = New System.Drawing.Size(80, 20)
        Me.inm_PublicExpenseUserWeightedAmount3.TabIndex = 11
        Me.inm_PublicExpenseUserWeightedAmount3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseUserWeightedAmount3.UseUporDown = False
        Me.inm_PublicExpenseUserWeightedAmount3.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_PublicExpenseUserWeightedAmount2
        '
        Me.inm_PublicExpenseUserWeightedAmount2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseUserWeightedAmount2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseUserWeightedAmount2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseUserWeightedAmount2.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseUserWeightedAmount2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseUserWeightedAmount2.IsHyouji = True
        Me.inm_PublicExpenseUserWeightedAmount2.Location = New System.Drawing.Point(296, 119)
        Me.inm_PublicExpenseUserWeightedAmount2.MaxLength = 7
        Me.inm_PublicExpenseUserWeightedAmount2.Name = "inm_PublicExpenseUserWeightedAmount2"
        Me.inm_PublicExpenseUserWeightedAmount2.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseUserWeightedAmount2.Size = New System.Drawing.Size(80, 20)
        Me.inm_PublicExpenseUserWeightedAmount2.TabIndex = 9
        Me.inm_PublicExpenseUserWeightedAmount2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseUserWeightedAmount2.UseUporDown = False
        Me.inm_PublicExpenseUserWeightedAmount2.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_PublicExpenseUserWeightedAmount1
        '
        Me.inm_PublicExpenseUserWeightedAmount1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseUserWeightedAmount1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseUserWeightedAmount1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseUserWeightedAmount1.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseUserWeightedAmount1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseUserWeightedAmount1.IsHyouji = True
        Me.inm_PublicExpenseUserWeightedAmount1.Location = New System.Drawing.Point(215, 119)
        Me.inm_PublicExpenseUserWeightedAmount1.MaxLength = 7
        Me.inm_PublicExpenseUserWeightedAmount1.Name = "inm_PublicExpenseUserWeightedAmount1"
        Me.inm_PublicExpenseUserWeightedAmount1.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseUserWeightedAmount1.Size = New System.Drawing.Size(80, 20)
        Me.inm_PublicExpenseUserWeightedAmount1.TabIndex = 7
        Me.inm_PublicExpenseUserWeightedAmount1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseUserWeightedAmount1.UseUporDown = False
        Me.inm_PublicExpenseUserWeightedAmount1.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_InsuranceUserWeightedAmount
        '
        Me.inm_InsuranceUserWeightedAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_InsuranceUserWeightedAmount.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_InsuranceUserWeightedAmount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_InsuranceUserWeightedAmount.ForeColor = System.Drawing.Color.Black
        Me.inm_InsuranceUserWeightedAmount.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_InsuranceUserWeightedAmount.IsHyouji = True
        Me.inm_InsuranceUserWeightedAmount.Location = New System.Drawing.Point(134, 119)
        Me.inm_InsuranceUserWeightedAmount.MaxLength = 7
        Me.inm_InsuranceUserWeightedAmount.Name = "inm_InsuranceUserWeightedAmount"
        Me.inm_InsuranceUserWeightedAmount.NegativeColor = System.Drawing.Color.Empty
        Me.inm_InsuranceUserWeightedAmount.Size = New System.Drawing.Size(80, 20)
        Me.inm_InsuranceUserWeightedAmount.TabIndex = 5
        Me.inm_InsuranceUserWeightedAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_InsuranceUserWeightedAmount.UseUporDown = False
        Me.inm_InsuranceUserWeightedAmount.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_PublicExpenseAmountClaimed3
        '
        Me.inm_PublicExpenseAmountClaimed3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseAmountClaimed3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseAmountClaimed3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseAmountClaimed3.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseAmountClaimed3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseAmountClaimed3.IsHyouji = True
        Me.inm_PublicExpenseAmountClaimed3.Location = New System.Drawing.Point(377, 98)
        Me.inm_PublicExpenseAmountClaimed3.MaxLength = 7
        Me.inm_PublicExpenseAmountClaimed3.Name = "inm_PublicExpenseAmountClaimed3"
        Me.inm_PublicExpenseAmountClaimed3.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseAmountClaimed3.Size = New System.Drawing.Size(80, 20)
        Me.inm_PublicExpenseAmountClaimed3.TabIndex = 10
        Me.inm_PublicExpenseAmountClaimed3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseAmountClaimed3.UseUporDown = False
        Me.inm_PublicExpenseAmountClaimed3.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_PublicExpenseAmountClaimed2
        '
        Me.inm_PublicExpenseAmountClaimed2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseAmountClaimed2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseAmountClaimed2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseAmountClaimed2.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseAmountClaimed2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseAmountClaimed2.IsHyouji = True
        Me.inm_PublicExpenseAmountClaimed2.Location = New System.Drawing.Point(296, 98)
        Me.inm_PublicExpenseAmountClaimed2.MaxLength = 7
        Me.inm_PublicExpenseAmountClaimed2.Name = "inm_PublicExpenseAmountClaimed2"
        Me.inm_PublicExpenseAmountClaimed2.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseAmountClaimed2.Size = New System.Drawing.Size(80, 20)
        Me.inm_PublicExpenseAmountClaimed2.TabIndex = 8
        Me.inm_PublicExpenseAmountClaimed2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseAmountClaimed2.UseUporDown = False
        Me.inm_PublicExpenseAmountClaimed2.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_PublicExpenseAmountClaimed1
        '
        Me.inm_PublicExpenseAmountClaimed1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseAmountClaimed1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PublicExpenseAmountClaimed1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseAmountClaimed1.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseAmountClaimed1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseAmountClaimed1.IsHyouji = True
        Me.inm_PublicExpenseAmountClaimed1.Location = New System.Drawing.Point(215, 98)
        Me.inm_PublicExpenseAmountClaimed1.MaxLength = 7
        Me.inm_PublicExpenseAmountClaimed1.Name = "inm_PublicExpenseAmountClaimed1"
        Me.inm_PublicExpenseAmountClaimed1.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseAmountClaimed1.Size = New System.Drawing.Size(80, 20)
        Me.inm_PublicExpenseAmountClaimed1.TabIndex = 6
        Me.inm_PublicExpenseAmountClaimed1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseAmountClaimed1.UseUporDown = False
        Me.inm_PublicExpenseAmountClaimed1.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_InsuranceAmountClaimed
        '
        Me.inm_InsuranceAmountClaimed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_InsuranceAmountClaimed.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_InsuranceAmountClaimed.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_InsuranceAmountClaimed.ForeColor = System.Drawing.Color.Black
        Me.inm_InsuranceAmountClaimed.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_InsuranceAmountClaimed.IsHyouji = True
        Me.inm_InsuranceAmountClaimed.Location = New System.Drawing.Point(134, 98)
        Me.inm_InsuranceAmountClaimed.MaxLength = 7
        Me.inm_InsuranceAmountClaimed.Name = "inm_InsuranceAmountClaimed"
        Me.inm_InsuranceAmountClaimed.NegativeColor = System.Drawing.Color.Empty
        Me.inm_InsuranceAmountClaimed.Size = New System.Drawing.Size(80, 20)
        Me.inm_InsuranceAmountClaimed.TabIndex = 4
        Me.inm_InsuranceAmountClaimed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_InsuranceAmountClaimed.UseUporDown = False
        Me.inm_InsuranceAmountClaimed.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'lbl_GRituHkn
        '
        Me.lbl_GRituHkn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituHkn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituHkn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GRituHkn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituHkn.Location = New System.Drawing.Point(134, 77)
        Me.lbl_GRituHkn.Name = "lbl_GRituHkn"
        Me.lbl_GRituHkn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituHkn.Size = New System.Drawing.Size(80, 20)
        Me.lbl_GRituHkn.TabIndex = 14
        Me.lbl_GRituHkn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_GRituKh1
        '
        Me.lbl_GRituKh1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GRituKh1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GRituKh1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_GRituKh1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_GRituKh1.Location = New System.Drawing.Point(215, 77)
        Me.lbl_GRituKh1.Name = "lbl_GRituKh1"
        Me.lbl_GRituKh1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_GRituKh1.Size = New System.Drawing.Size(80, 20)
        Me.lbl_GRituKh1.TabIndex = 15
        Me.lbl_GRituKh1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_Shukei
        '
        Me.grp_Shukei.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Shukei.Controls.Add(Me.btn_ReSetButton)
        Me.grp_Shukei.Controls.Add(Me.Label1)
        Me.grp_Shukei.Controls.Add(Me.lbl_Comment1)
        Me.grp_Shukei.Controls.Add(Me.grp_TKRiyosyaFtnGaku)
        Me.grp_Shukei.Controls.Add(Me.btn_FReviseButton)
        Me.grp_Shukei.Controls.Add(Me.btn_KReviseButton)
        Me.grp_Shukei.Controls.Add(Me.btn_AutoButton)
        Me.grp_Shukei.Controls.Add(Me.grp_Info)
        Me.grp_Shukei.Controls.Add(Me.grp_Gaku)
        Me.grp_Shukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_Shukei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Shukei.Location = New System.Drawing.Point(287, 240)
        Me.grp_Shukei.Name = "grp_Shukei"
        Me.grp_Shukei.Size = New System.Drawing.Size(600, 400)
        Me.grp_Shukei.TabIndex = 1
        Me.grp_Shukei.TabStop = False
        Me.grp_Shukei.Text = "集計情報"
        '
        'btn_ReSetButton
        '
        Me.btn_ReSetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_ReSetButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_ReSetButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_ReSetButton.Location = New System.Drawing.Point(490, 33)
        Me.btn_ReSetButton.Name = "btn_ReSetButton"
        Me.btn_ReSetButton.Size = New System.Drawing.Size(100, 30)
        Me.btn_ReSetButton.TabIndex = 14
        Me.btn_ReSetButton.Text = "リセット"
        Me.btn_ReSetButton.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(528, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 18)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "▼"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Comment1
        '
        Me.lbl_Comment1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Comment1.Location = New System.Drawing.Point(528, 70)
        Me.lbl_Comment1.Name = "lbl_Comment1"
        Me.lbl_Comment1.Size = New System.Drawing.Size(25, 18)
        Me.lbl_Comment1.TabIndex = 10
        Me.lbl_Comment1.Text = "▼"
        Me.lbl_Comment1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ServiceKindCode
        '
        Me.lbl_ServiceKindCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceKindCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceKindCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ServiceKindCode.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceKindCode.Location = New System.Drawing.Point(297, 70)
        Me.lbl_ServiceKindCode.Name = "lbl_ServiceKindCode"
        Me.lbl_ServiceKindCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_ServiceKindCode.Size = New System.Drawing.Size(113, 20)
        Me.lbl_ServiceKindCode.TabIndex = 6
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
        Me.grp_KouhiKasan.Controls.Add(Me.icmb_ShisetsuInsurance)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi3_KasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi2_KasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Kouhi1_KasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.inm_Hoken_KasanTani)
        Me.grp_KouhiKasan.Controls.Add(Me.施設所在保険者)
        Me.grp_KouhiKasan.Controls.Add(Me.btn_SyGuReviseButton)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Hoken_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kasan_Label)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kouhi3_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kouhi2_Kasan)
        Me.grp_KouhiKasan.Controls.Add(Me.lbl_Kouhi1_Kasan)
        Me.grp_KouhiKasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_KouhiKasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_KouhiKasan.Location = New System.Drawing.Point(289, 98)
        Me.grp_KouhiKasan.Name = "grp_KouhiKasan"
        Me.grp_KouhiKasan.Size = New System.Drawing.Size(600, 136)
        Me.grp_KouhiKasan.TabIndex = 21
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
        Me.inm_Kouhi3_BaseKasanTani.Location = New System.Drawing.Point(443, 109)
        Me.inm_Kouhi3_BaseKasanTani.MaxLength = 6
        Me.inm_Kouhi3_BaseKasanTani.Name = "inm_Kouhi3_BaseKasanTani"
        Me.inm_Kouhi3_BaseKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi3_BaseKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi3_BaseKasanTani.TabIndex = 34
        Me.inm_Kouhi3_BaseKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi3_BaseKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_Kouhi2_BaseKasanTani
        '
        Me.inm_Kouhi2_BaseKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi2_BaseKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi2_BaseKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi2_BaseKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi2_BaseKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi2_BaseKasanTani.IsHyouji = True
        Me.inm_Kouhi2_BaseKasanTani.Location = New System.Drawing.Point(369, 109)
        Me.inm_Kouhi2_BaseKasanTani.MaxLength = 6
        Me.inm_Kouhi2_BaseKasanTani.Name = "inm_Kouhi2_BaseKasanTani"
        Me.inm_Kouhi2_BaseKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi2_BaseKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi2_BaseKasanTani.TabIndex = 33
        Me.inm_Kouhi2_BaseKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi2_BaseKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_Kouhi1_BaseKasanTani
        '
        Me.inm_Kouhi1_BaseKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi1_BaseKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi1_BaseKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi1_BaseKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi1_BaseKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi1_BaseKasanTani.IsHyouji = True
        Me.inm_Kouhi1_BaseKasanTani.Location = New System.Drawing.Point(295, 109)
        Me.inm_Kouhi1_BaseKasanTani.MaxLength = 6
        Me.inm_Kouhi1_BaseKasanTani.Name = "inm_Kouhi1_BaseKasanTani"
        Me.inm_Kouhi1_BaseKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi1_BaseKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi1_BaseKasanTani.TabIndex = 32
        Me.inm_Kouhi1_BaseKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi1_BaseKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_Hoken_BaseKasanTani
        '
        Me.inm_Hoken_BaseKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Hoken_BaseKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Hoken_BaseKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Hoken_BaseKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Hoken_BaseKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Hoken_BaseKasanTani.IsHyouji = True
        Me.inm_Hoken_BaseKasanTani.Location = New System.Drawing.Point(221, 109)
        Me.inm_Hoken_BaseKasanTani.MaxLength = 6
        Me.inm_Hoken_BaseKasanTani.Name = "inm_Hoken_BaseKasanTani"
        Me.inm_Hoken_BaseKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Hoken_BaseKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Hoken_BaseKasanTani.TabIndex = 31
        Me.inm_Hoken_BaseKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Hoken_BaseKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'lbl_BaseKasan_Label
        '
        Me.lbl_BaseKasan_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_BaseKasan_Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BaseKasan_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_BaseKasan_Label.ForeColor = System.Drawing.Color.Blue
        Me.lbl_BaseKasan_Label.Location = New System.Drawing.Point(26, 109)
        Me.lbl_BaseKasan_Label.Name = "lbl_BaseKasan_Label"
        Me.lbl_BaseKasan_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_BaseKasan_Label.Size = New System.Drawing.Size(193, 20)
        Me.lbl_BaseKasan_Label.TabIndex = 33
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
        Me.inm_Kouhi3_TktKasanTani.Location = New System.Drawing.Point(443, 88)
        Me.inm_Kouhi3_TktKasanTani.MaxLength = 6
        Me.inm_Kouhi3_TktKasanTani.Name = "inm_Kouhi3_TktKasanTani"
        Me.inm_Kouhi3_TktKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi3_TktKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi3_TktKasanTani.TabIndex = 30
        Me.inm_Kouhi3_TktKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi3_TktKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_Kouhi2_TktKasanTani
        '
        Me.inm_Kouhi2_TktKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi2_TktKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi2_TktKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi2_TktKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi2_TktKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi2_TktKasanTani.IsHyouji = True
        Me.inm_Kouhi2_TktKasanTani.Location = New System.Drawing.Point(369, 88)
        Me.inm_Kouhi2_TktKasanTani.MaxLength = 6
        Me.inm_Kouhi2_TktKasanTani.Name = "inm_Kouhi2_TktKasanTani"
        Me.inm_Kouhi2_TktKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi2_TktKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi2_TktKasanTani.TabIndex = 29
        Me.inm_Kouhi2_TktKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi2_TktKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_Kouhi1_TktKasanTani
        '
        Me.inm_Kouhi1_TktKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi1_TktKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi1_TktKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi1_TktKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi1_TktKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi1_TktKasanTani.IsHyouji = True
        Me.inm_Kouhi1_TktKasanTani.Location = New System.Drawing.Point(295, 88)
        Me.inm_Kouhi1_TktKasanTani.MaxLength = 6
        Me.inm_Kouhi1_TktKasanTani.Name = "inm_Kouhi1_TktKasanTani"
        Me.inm_Kouhi1_TktKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi1_TktKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi1_TktKasanTani.TabIndex = 28
        Me.inm_Kouhi1_TktKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi1_TktKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_Hoken_TktKasanTani
        '
        Me.inm_Hoken_TktKasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Hoken_TktKasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Hoken_TktKasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Hoken_TktKasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Hoken_TktKasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Hoken_TktKasanTani.IsHyouji = True
        Me.inm_Hoken_TktKasanTani.Location = New System.Drawing.Point(221, 88)
        Me.inm_Hoken_TktKasanTani.MaxLength = 6
        Me.inm_Hoken_TktKasanTani.Name = "inm_Hoken_TktKasanTani"
        Me.inm_Hoken_TktKasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Hoken_TktKasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Hoken_TktKasanTani.TabIndex = 27
        Me.inm_Hoken_TktKasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Hoken_TktKasanTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'lbl_TktKasan_Label
        '
        Me.lbl_TktKasan_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TktKasan_Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TktKasan_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_TktKasan_Label.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TktKasan_Label.Location = New System.Drawing.Point(26, 88)
        Me.lbl_TktKasan_Label.Name = "lbl_TktKasan_Label"
        Me.lbl_TktKasan_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_TktKasan_Label.Size = New System.Drawing.Size(193, 20)
        Me.lbl_TktKasan_Label.TabIndex = 28
        Me.lbl_TktKasan_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_ShisetsuInsurance
        '
        Me.icmb_ShisetsuInsurance.AllowSpace = CustomControl.CustomComboBox.DataType.Both
        Me.icmb_ShisetsuInsurance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_ShisetsuInsurance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ShisetsuInsurance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_ShisetsuInsurance.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_ShisetsuInsurance.FormattingEnabled = True
        Me.icmb_ShisetsuInsurance.IntegralHeight = False
        Me.icmb_ShisetsuInsurance.Location = New System.Drawing.Point(221, 18)
        Me.icmb_ShisetsuInsurance.Name = "icmb_ShisetsuInsurance"
        Me.icmb_ShisetsuInsurance.Size = New System.Drawing.Size(296, 21)
        Me.icmb_ShisetsuInsurance.SubItems = CType(resources.GetObject("icmb_ShisetsuInsurance.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_ShisetsuInsurance.TabIndex = 35
        '
        'inm_Kouhi3_KasanTani
        '
        Me.inm_Kouhi3_KasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi3_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi3_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi3_KasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi3_KasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi3_KasanTani.IsHyouji = True
        Me.inm_Kouhi3_KasanTani.Location = New System.Drawing.Point(443, 67)
        Me.inm_Kouhi3_KasanTani.MaxLength = 6
        Me.inm_Kouhi3_KasanTani.Name = "inm_Kouhi3_KasanTani"
        Me.inm_Kouhi3_KasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi3_KasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi3_KasanTani.TabIndex = 26
        Me.inm_Kouhi3_KasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi3_KasanTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_Kouhi2_KasanTani
        '
        Me.inm_Kouhi2_KasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi2_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi2_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi2_KasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi2_KasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi2_KasanTani.IsHyouji = True
        Me.inm_Kouhi2_KasanTani.Location = New System.Drawing.Point(369, 67)
        Me.inm_Kouhi2_KasanTani.MaxLength = 6
        Me.inm_Kouhi2_KasanTani.Name = "inm_Kouhi2_KasanTani"
        Me.inm_Kouhi2_KasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi2_KasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi2_KasanTani.TabIndex = 25
        Me.inm_Kouhi2_KasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi2_KasanTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_Kouhi1_KasanTani
        '
        Me.inm_Kouhi1_KasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kouhi1_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Kouhi1_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Kouhi1_KasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Kouhi1_KasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kouhi1_KasanTani.IsHyouji = True
        Me.inm_Kouhi1_KasanTani.Location = New System.Drawing.Point(295, 67)
        Me.inm_Kouhi1_KasanTani.MaxLength = 6
        Me.inm_Kouhi1_KasanTani.Name = "inm_Kouhi1_KasanTani"
        Me.inm_Kouhi1_KasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Kouhi1_KasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Kouhi1_KasanTani.TabIndex = 24
        Me.inm_Kouhi1_KasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kouhi1_KasanTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        'inm_Hoken_KasanTani
        '
        Me.inm_Hoken_KasanTani.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Hoken_KasanTani.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Hoken_KasanTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Hoken_KasanTani.ForeColor = System.Drawing.Color.Black
        Me.inm_Hoken_KasanTani.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Hoken_KasanTani.IsHyouji = True
        Me.inm_Hoken_KasanTani.Location = New System.Drawing.Point(221, 67)
        Me.inm_Hoken_KasanTani.MaxLength = 6
        Me.inm_Hoken_KasanTani.Name = "inm_Hoken_KasanTani"
        Me.inm_Hoken_KasanTani.NegativeColor = System.Drawing.Color.Empty
        Me.inm_Hoken_KasanTani.Size = New System.Drawing.Size(73, 20)
        Me.inm_Hoken_KasanTani.TabIndex = 23
        Me.inm_Hoken_KasanTani.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Hoken_KasanTani.ValueSign = CustomControl.CustomNumber.DataType.Plus
        '
        '施設所在保険者
        '
        Me.施設所在保険者.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.施設所在保険者.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.施設所在保険者.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.施設所在保険者.ForeColor = System.Drawing.Color.Blue
        Me.施設所在保険者.Location = New System.Drawing.Point(26, 19)
        Me.施設所在保険者.Name = "施設所在保険者"
        Me.施設所在保険者.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.施設所在保険者.Size = New System.Drawing.Size(193, 20)
        Me.施設所在保険者.TabIndex = 19
        Me.施設所在保険者.Text = "施設所在保険者"
        Me.施設所在保険者.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_SyGuReviseButton
        '
        Me.btn_SyGuReviseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_SyGuReviseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_SyGuReviseButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_SyGuReviseButton.Location = New System.Drawing.Point(527, 46)
        Me.btn_SyGuReviseButton.Name = "btn_SyGuReviseButton"
        Me.btn_SyGuReviseButton.Size = New System.Drawing.Size(64, 44)
        Me.btn_SyGuReviseButton.TabIndex = 22
        Me.btn_SyGuReviseButton.Text = "単位数 補正"
        Me.btn_SyGuReviseButton.UseVisualStyleBackColor = False
        '
        'lbl_Hoken_Kasan
        '
        Me.lbl_Hoken_Kasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hoken_Kasan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hoken_Kasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Hoken_Kasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Hoken_Kasan.Location = New System.Drawing.Point(221, 46)
        Me.lbl_Hoken_Kasan.Name = "lbl_Hoken_Kasan"
        Me.lbl_Hoken_Kasan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Hoken_Kasan.Size = New System.Drawing.Size(73, 20)
        Me.lbl_Hoken_Kasan.TabIndex = 9
        Me.lbl_Hoken_Kasan.Text = "保険"
        Me.lbl_Hoken_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kasan_Label
        '
        Me.lbl_Kasan_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kasan_Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kasan_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kasan_Label.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kasan_Label.Location = New System.Drawing.Point(26, 67)
        Me.lbl_Kasan_Label.Name = "lbl_Kasan_Label"
        Me.lbl_Kasan_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kasan_Label.Size = New System.Drawing.Size(193, 20)
        Me.lbl_Kasan_Label.TabIndex = 13
        Me.lbl_Kasan_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kouhi3_Kasan
        '
        Me.lbl_Kouhi3_Kasan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi3_Kasan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi3_Kasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kouhi3_Kasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi3_Kasan.Location = New System.Drawing.Point(443, 46)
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
        Me.lbl_Kouhi2_Kasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kouhi2_Kasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi2_Kasan.Location = New System.Drawing.Point(369, 46)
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
        Me.lbl_Kouhi1_Kasan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kouhi1_Kasan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi1_Kasan.Location = New System.Drawing.Point(295, 46)
        Me.lbl_Kouhi1_Kasan.Name = "lbl_Kouhi1_Kasan"
        Me.lbl_Kouhi1_Kasan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi1_Kasan.Size = New System.Drawing.Size(73, 20)
        Me.lbl_Kouhi1_Kasan.TabIndex = 10
        Me.lbl_Kouhi1_Kasan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spr_List
        '
        Me.spr_List.AllowUserToAddRows = False
        Me.spr_List.AllowUserToDeleteRows = False
        Me.spr_List.AllowUserToResizeColumns = False
        Me.spr_List.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_List.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.spr_List.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_List.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_List.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_List.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.spr_List.ColumnHeadersHeight = 22
        Me.spr_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.spr_List.DefaultCellStyle = DataGridViewCellStyle2
        Me.spr_List.EnableHeadersVisualStyles = False
        Me.spr_List.Location = New System.Drawing.Point(10, 70)
        Me.spr_List.MultiSelect = False
        Me.spr_List.Name = "spr_List"
        Me.spr_List.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_List.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.spr_List.RowHeadersVisible = False
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_List.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.spr_List.RowTemplate.Height = 21
        Me.spr_List.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_List.Size = New System.Drawing.Size(272, 360)
        Me.spr_List.StandardTab = True
        Me.spr_List.TabIndex = 20
        '
        'Column1
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column1.HeaderText = "コード"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 59
        '
        'Column2
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column2.HeaderText = "サービス種類"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 150
        '
        'Column3
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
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
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "請求明細書"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'icmb_Code
        '
        Me.icmb_Code.AllowSpace = CustomControl.CustomComboBox.DataType.Both
        Me.icmb_Code.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Code.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Code.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Code.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Code.FormattingEnabled = True
        Me.icmb_Code.IntegralHeight = False
        Me.icmb_Code.Location = New System.Drawing.Point(412, 69)
        Me.icmb_Code.Name = "icmb_Code"
        Me.icmb_Code.Size = New System.Drawing.Size(180, 21)
        Me.icmb_Code.SubItems = CType(resources.GetObject("icmb_Code.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Code.TabIndex = 21
        '
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ctrl_Title.Location = New System.Drawing.Point(171, 26)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(805, 34)
        Me.ctrl_Title.TabIndex = 42
        Me.ctrl_Title.TabStop = False
        '
        'ctrl_ScreenSwitchControl
        '
        Me.ctrl_ScreenSwitchControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_ScreenSwitchControl.btn_EndEnabled = False
        Me.ctrl_ScreenSwitchControl.btn_KinkyuEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_KinkyuVisible = False
        Me.ctrl_ScreenSwitchControl.btn_NextEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_TokuteiEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoVisible = False
        Me.ctrl_ScreenSwitchControl.btn_TokuteiVisible = False
        Me.ctrl_ScreenSwitchControl.CurrentMode = UI.Invoice.PageMode.Creation
        Me.ctrl_ScreenSwitchControl.lab_gamenInfoVisible = False
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(890, 46)
        Me.ctrl_ScreenSwitchControl.MaxPage = 4
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = UI.Invoice.ScreenSwitchControl.ScreenType.Syukei
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(182, 594)
        Me.ctrl_ScreenSwitchControl.StyleNo = ""
        Me.ctrl_ScreenSwitchControl.TabIndex = 17
        '
        'SyukeiHoumonTsuusyoControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.icmb_Code)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.spr_List)
        Me.Controls.Add(Me.grp_Kouhi)
        Me.Controls.Add(Me.grp_KouhiKasan)
        Me.Controls.Add(Me.lbl_ServiceKindCode)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Controls.Add(Me.grp_Shukei)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Name = "SyukeiHoumonTsuusyoControl"
        Me.Size = New System.Drawing.Size(1060, 650)
        Me.grp_Kouhi.ResumeLayout(False)
        Me.grp_TKRiyosyaFtnGaku.ResumeLayout(False)
        Me.grp_TKRiyosyaFtnGaku.PerformLayout()
        Me.grp_Info.ResumeLayout(False)
        Me.grp_Info.PerformLayout()
        Me.grp_Gaku.ResumeLayout(False)
        Me.grp_Gaku.PerformLayout()
        Me.grp_Shukei.ResumeLayout(False)
        Me.grp_KouhiKasan.ResumeLayout(False)
        Me.grp_KouhiKasan.PerformLayout()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
