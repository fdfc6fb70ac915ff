Namespace UI.Invoice
Partial Class MeisaiControl
    Inherits System.Windows.Forms.UserControl

#Region "Windows フォーム デザイナーで必要です。"

    '<summary>
    'デザイナー サポートに必要なメソッドです。
    '</summary>
    '<remarks>コードエディタを使用して変更しないでください。</remarks>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MeisaiControl))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn_Decision = New System.Windows.Forms.Button()
        Me.lbl_Header1 = New System.Windows.Forms.Label()
        Me.lbl_FukushiCode = New System.Windows.Forms.Label()
        Me.lbl_CHeader4 = New System.Windows.Forms.Label()
        Me.lbl_CHeader3 = New System.Windows.Forms.Label()
        Me.lbl_CHeader2 = New System.Windows.Forms.Label()
        Me.lbl_CHeader1 = New System.Windows.Forms.Label()
        Me.lbl_TasyoSitsuReason = New System.Windows.Forms.Label()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.lbl_Number = New System.Windows.Forms.Label()
        Me.lbl_Kensu = New System.Windows.Forms.Label()
        Me.lbl_HoubetsuNo1 = New System.Windows.Forms.Label()
        Me.lbl_Hokentannisu = New System.Windows.Forms.Label()
        Me.grp_MeisaiInfoList = New System.Windows.Forms.GroupBox()
        Me.lbl_HoubetsuNo3 = New System.Windows.Forms.Label()
        Me.lbl_HoubetsuNo2 = New System.Windows.Forms.Label()
        Me.lbl_ServiceMeisyo = New System.Windows.Forms.Label()
        Me.lbl_IComment1 = New System.Windows.Forms.Label()
        Me.lbl_IHeader4 = New System.Windows.Forms.Label()
        Me.lbl_IHeader3_HoubetsuNo3 = New System.Windows.Forms.Label()
        Me.lbl_IHeader3_HoubetsuNo2 = New System.Windows.Forms.Label()
        Me.lbl_IHeader3_HoubetsuNo1 = New System.Windows.Forms.Label()
        Me.lbl_IHeader3 = New System.Windows.Forms.Label()
        Me.lbl_IHeader2 = New System.Windows.Forms.Label()
        Me.lbl_IHeader1 = New System.Windows.Forms.Label()
        Me.lbl_HihokensyaAllotment_title = New System.Windows.Forms.Label()
        Me.lbl_CareRate_title = New System.Windows.Forms.Label()
        Me.grp_MeisaiInfo = New System.Windows.Forms.GroupBox()
        Me.lbl_Seigen = New System.Windows.Forms.Label()
        Me.inm_PublicExpenseServiceUnitage3 = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseServiceUnitage2 = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseServiceUnitage1 = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseCount3 = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseCount2 = New CustomControl.CustomNumber()
        Me.inm_PublicExpenseCount1 = New CustomControl.CustomNumber()
        Me.inm_ServiceCount = New CustomControl.CustomNumber()
        Me.inm_UnitAge = New CustomControl.CustomNumber()
        Me.grp_Comment = New System.Windows.Forms.GroupBox()
        Me.inm_CTime = New CustomControl.CustomTextBox()
        Me.imsk_RecapitulationDate = New CustomControl.CustomTextBox()
        Me.icmb_TasyoSitsuReason = New CustomControl.CustomComboBox()
        Me.imsk_FukushiNo = New CustomControl.CustomTextBox()
        Me.inm_CDiscount = New CustomControl.CustomNumber()
        Me.icn_TaniBox = New System.Windows.Forms.GroupBox()
        Me.rdo_CTaniRight = New System.Windows.Forms.RadioButton()
        Me.rdo_CTaniLeft = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_RetrievalButton = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chk_Jyushothi = New System.Windows.Forms.CheckBox()
        Me.cmb_ShisetsuInsurance = New CustomControl.CustomComboBox()
        Me.imsk_ServiceCode = New System.Windows.Forms.MaskedTextBox()
        Me.spr_MeisaiList = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_CareRate = New System.Windows.Forms.Label()
        Me.lbl_HihokensyaAllotment = New System.Windows.Forms.Label()
        Me.lbl_Svsjitday_title = New System.Windows.Forms.Label()
        Me.lbl_sumksijkn_title = New System.Windows.Forms.Label()
        Me.lbl_skulmt_title = New System.Windows.Forms.Label()
        Me.lbl_Svsjitday = New System.Windows.Forms.Label()
        Me.lbl_sumksijkn = New System.Windows.Forms.Label()
        Me.lbl_skulmt = New System.Windows.Forms.Label()
        Me.btn_Up = New System.Windows.Forms.Button()
        Me.btn_Down = New System.Windows.Forms.Button()
        Me.lbl_Dummy = New System.Windows.Forms.Label()
        Me.grp_KihonTekiyo = New System.Windows.Forms.GroupBox()
        Me.imsk_DpcCode = New CustomControl.CustomTextBox()
        Me.lbl_UserCondition = New System.Windows.Forms.Label()
        Me.lbl_DpcCode = New System.Windows.Forms.Label()
        Me.imsk_UserCondition = New CustomControl.CustomTextBox()
        Me.ctrl_Title = New TitleControl()
        Me.ctrl_ScreenSwitchControl = New ScreenSwitchControl()
        Me.grp_MeisaiInfoList.SuspendLayout()
        Me.grp_MeisaiInfo.SuspendLayout()
        Me.grp_Comment.SuspendLayout()
        Me.icn_TaniBox.SuspendLayout()
        CType(Me.spr_MeisaiList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_KihonTekiyo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Decision
        '
        Me.btn_Decision.BackColor = System.Drawing.Color.Transparent
        Me.btn_Decision.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Decision.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Decision.Location = New System.Drawing.Point(157, 96)
        Me.btn_Decision.Name = "btn_Decision"
        Me.btn_Decision.Size = New System.Drawing.Size(136, 30)
        Me.btn_Decision.TabIndex = 4
        Me.btn_Decision.Text = "ｻｰﾋﾞｽｺｰﾄﾞを確定"
        Me.btn_Decision.UseVisualStyleBackColor = False
        '
        'lbl_Header1
        '
        Me.lbl_Header1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header1.Location = New System.Drawing.Point(15, 101)
        Me.lbl_Header1.Name = "lbl_Header1"
        Me.lbl_Header1.Size = New System.Drawing.Size(75, 20)
        Me.lbl_Header1.TabIndex = 0
        Me.lbl_Header1.Text = "ｻｰﾋﾞｽｺｰﾄﾞ"
        Me.lbl_Header1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_FukushiCode
        '
        Me.lbl_FukushiCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_FukushiCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_FukushiCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_FukushiCode.ForeColor = System.Drawing.Color.Blue
        Me.lbl_FukushiCode.Location = New System.Drawing.Point(7, 121)
        Me.lbl_FukushiCode.Name = "lbl_FukushiCode"
        Me.lbl_FukushiCode.Size = New System.Drawing.Size(110, 20)
        Me.lbl_FukushiCode.TabIndex = 10
        Me.lbl_FukushiCode.Text = "福祉用具コード"
        Me.lbl_FukushiCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CHeader4
        '
        Me.lbl_CHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_CHeader4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CHeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_CHeader4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CHeader4.Location = New System.Drawing.Point(7, 79)
        Me.lbl_CHeader4.Name = "lbl_CHeader4"
        Me.lbl_CHeader4.Size = New System.Drawing.Size(110, 20)
        Me.lbl_CHeader4.TabIndex = 6
        Me.lbl_CHeader4.Text = "割引率"
        Me.lbl_CHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CHeader3
        '
        Me.lbl_CHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_CHeader3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CHeader3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_CHeader3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CHeader3.Location = New System.Drawing.Point(7, 58)
        Me.lbl_CHeader3.Name = "lbl_CHeader3"
        Me.lbl_CHeader3.Size = New System.Drawing.Size(110, 20)
        Me.lbl_CHeader3.TabIndex = 4
        Me.lbl_CHeader3.Text = "単位数単価"
        Me.lbl_CHeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CHeader2
        '
        Me.lbl_CHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_CHeader2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_CHeader2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CHeader2.Location = New System.Drawing.Point(7, 37)
        Me.lbl_CHeader2.Name = "lbl_CHeader2"
        Me.lbl_CHeader2.Size = New System.Drawing.Size(110, 20)
        Me.lbl_CHeader2.TabIndex = 2
        Me.lbl_CHeader2.Text = "その他(日付等)"
        Me.lbl_CHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CHeader1
        '
        Me.lbl_CHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_CHeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_CHeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CHeader1.Location = New System.Drawing.Point(7, 16)
        Me.lbl_CHeader1.Name = "lbl_CHeader1"
        Me.lbl_CHeader1.Size = New System.Drawing.Size(110, 20)
        Me.lbl_CHeader1.TabIndex = 0
        Me.lbl_CHeader1.Text = "所要時間"
        Me.lbl_CHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TasyoSitsuReason
        '
        Me.lbl_TasyoSitsuReason.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TasyoSitsuReason.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TasyoSitsuReason.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TasyoSitsuReason.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TasyoSitsuReason.Location = New System.Drawing.Point(7, 100)
        Me.lbl_TasyoSitsuReason.Name = "lbl_TasyoSitsuReason"
        Me.lbl_TasyoSitsuReason.Size = New System.Drawing.Size(110, 20)
        Me.lbl_TasyoSitsuReason.TabIndex = 8
        Me.lbl_TasyoSitsuReason.Text = "多床室適用理由"
        Me.lbl_TasyoSitsuReason.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Delete
        '
        Me.btn_Delete.BackColor = System.Drawing.Color.Transparent
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete.Location = New System.Drawing.Point(757, 356)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(100, 30)
        Me.btn_Delete.TabIndex = 24
        Me.btn_Delete.Text = "行削除"
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'lbl_Number
        '
        Me.lbl_Number.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Number.Location = New System.Drawing.Point(809, 16)
        Me.lbl_Number.Name = "lbl_Number"
        Me.lbl_Number.Size = New System.Drawing.Size(59, 16)
        Me.lbl_Number.TabIndex = 4
        Me.lbl_Number.Text = "999 件"
        Me.lbl_Number.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Kensu
        '
        Me.lbl_Kensu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kensu.Location = New System.Drawing.Point(743, 16)
        Me.lbl_Kensu.Name = "lbl_Kensu"
        Me.lbl_Kensu.Size = New System.Drawing.Size(78, 16)
        Me.lbl_Kensu.TabIndex = 5
        Me.lbl_Kensu.Text = "登録件数："
        Me.lbl_Kensu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HoubetsuNo1
        '
        Me.lbl_HoubetsuNo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoubetsuNo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoubetsuNo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoubetsuNo1.Location = New System.Drawing.Point(382, 16)
        Me.lbl_HoubetsuNo1.Name = "lbl_HoubetsuNo1"
        Me.lbl_HoubetsuNo1.Size = New System.Drawing.Size(90, 20)
        Me.lbl_HoubetsuNo1.TabIndex = 2
        Me.lbl_HoubetsuNo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Hokentannisu
        '
        Me.lbl_Hokentannisu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hokentannisu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hokentannisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hokentannisu.Location = New System.Drawing.Point(292, 16)
        Me.lbl_Hokentannisu.Name = "lbl_Hokentannisu"
        Me.lbl_Hokentannisu.Size = New System.Drawing.Size(90, 20)
        Me.lbl_Hokentannisu.TabIndex = 1
        Me.lbl_Hokentannisu.Text = "保険"
        Me.lbl_Hokentannisu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_MeisaiInfoList
        '
        Me.grp_MeisaiInfoList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_MeisaiInfoList.Controls.Add(Me.lbl_HoubetsuNo3)
        Me.grp_MeisaiInfoList.Controls.Add(Me.lbl_Number)
        Me.grp_MeisaiInfoList.Controls.Add(Me.lbl_Kensu)
        Me.grp_MeisaiInfoList.Controls.Add(Me.lbl_HoubetsuNo1)
        Me.grp_MeisaiInfoList.Controls.Add(Me.lbl_Hokentannisu)
        Me.grp_MeisaiInfoList.Controls.Add(Me.lbl_HoubetsuNo2)
        Me.grp_MeisaiInfoList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_MeisaiInfoList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_MeisaiInfoList.Location = New System.Drawing.Point(11, 391)
        Me.grp_MeisaiInfoList.Name = "grp_MeisaiInfoList"
        Me.grp_MeisaiInfoList.Size = New System.Drawing.Size(879, 246)
        Me.grp_MeisaiInfoList.TabIndex = 11
        Me.grp_MeisaiInfoList.TabStop = False
        Me.grp_MeisaiInfoList.Text = "明細情報一覧"
        '
        'lbl_HoubetsuNo3
        '
        Me.lbl_HoubetsuNo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoubetsuNo3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoubetsuNo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoubetsuNo3.Location = New System.Drawing.Point(562, 16)
        Me.lbl_HoubetsuNo3.Name = "lbl_HoubetsuNo3"
        Me.lbl_HoubetsuNo3.Size = New System.Drawing.Size(90, 20)
        Me.lbl_HoubetsuNo3.TabIndex = 33
        Me.lbl_HoubetsuNo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HoubetsuNo2
        '
        Me.lbl_HoubetsuNo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoubetsuNo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoubetsuNo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoubetsuNo2.Location = New System.Drawing.Point(472, 16)
        Me.lbl_HoubetsuNo2.Name = "lbl_HoubetsuNo2"
        Me.lbl_HoubetsuNo2.Size = New System.Drawing.Size(90, 20)
        Me.lbl_HoubetsuNo2.TabIndex = 3
        Me.lbl_HoubetsuNo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ServiceMeisyo
        '
        Me.lbl_ServiceMeisyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ServiceMeisyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ServiceMeisyo.ForeColor = System.Drawing.Color.Black
        Me.lbl_ServiceMeisyo.Location = New System.Drawing.Point(16, 131)
        Me.lbl_ServiceMeisyo.Name = "lbl_ServiceMeisyo"
        Me.lbl_ServiceMeisyo.Size = New System.Drawing.Size(482, 15)
        Me.lbl_ServiceMeisyo.TabIndex = 4
        Me.lbl_ServiceMeisyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IComment1
        '
        Me.lbl_IComment1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IComment1.Location = New System.Drawing.Point(121, 52)
        Me.lbl_IComment1.Name = "lbl_IComment1"
        Me.lbl_IComment1.Size = New System.Drawing.Size(98, 20)
        Me.lbl_IComment1.TabIndex = 21
        Me.lbl_IComment1.Text = "→ ※制限回数"
        Me.lbl_IComment1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_IComment1.Visible = False
        '
        'lbl_IHeader4
        '
        Me.lbl_IHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader4.Location = New System.Drawing.Point(245, 72)
        Me.lbl_IHeader4.Name = "lbl_IHeader4"
        Me.lbl_IHeader4.Size = New System.Drawing.Size(82, 20)
        Me.lbl_IHeader4.TabIndex = 17
        Me.lbl_IHeader4.Text = "公費単位数"
        Me.lbl_IHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader3_HoubetsuNo3
        '
        Me.lbl_IHeader3_HoubetsuNo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader3_HoubetsuNo3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader3_HoubetsuNo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader3_HoubetsuNo3.Location = New System.Drawing.Point(447, 31)
        Me.lbl_IHeader3_HoubetsuNo3.Name = "lbl_IHeader3_HoubetsuNo3"
        Me.lbl_IHeader3_HoubetsuNo3.Size = New System.Drawing.Size(60, 20)
        Me.lbl_IHeader3_HoubetsuNo3.TabIndex = 11
        Me.lbl_IHeader3_HoubetsuNo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_IHeader3_HoubetsuNo2
        '
        Me.lbl_IHeader3_HoubetsuNo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader3_HoubetsuNo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader3_HoubetsuNo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader3_HoubetsuNo2.Location = New System.Drawing.Point(387, 31)
        Me.lbl_IHeader3_HoubetsuNo2.Name = "lbl_IHeader3_HoubetsuNo2"
        Me.lbl_IHeader3_HoubetsuNo2.Size = New System.Drawing.Size(60, 20)
        Me.lbl_IHeader3_HoubetsuNo2.TabIndex = 9
        Me.lbl_IHeader3_HoubetsuNo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_IHeader3_HoubetsuNo1
        '
        Me.lbl_IHeader3_HoubetsuNo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader3_HoubetsuNo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader3_HoubetsuNo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader3_HoubetsuNo1.Location = New System.Drawing.Point(327, 31)
        Me.lbl_IHeader3_HoubetsuNo1.Name = "lbl_IHeader3_HoubetsuNo1"
        Me.lbl_IHeader3_HoubetsuNo1.Size = New System.Drawing.Size(60, 20)
        Me.lbl_IHeader3_HoubetsuNo1.TabIndex = 7
        Me.lbl_IHeader3_HoubetsuNo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_IHeader3
        '
        Me.lbl_IHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader3.Location = New System.Drawing.Point(245, 31)
        Me.lbl_IHeader3.Name = "lbl_IHeader3"
        Me.lbl_IHeader3.Size = New System.Drawing.Size(82, 40)
        Me.lbl_IHeader3.TabIndex = 6
        Me.lbl_IHeader3.Text = "公費       日数・回数"
        Me.lbl_IHeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader2
        '
        Me.lbl_IHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader2.Location = New System.Drawing.Point(11, 52)
        Me.lbl_IHeader2.Name = "lbl_IHeader2"
        Me.lbl_IHeader2.Size = New System.Drawing.Size(82, 20)
        Me.lbl_IHeader2.TabIndex = 6
        Me.lbl_IHeader2.Text = "日数・回数"
        Me.lbl_IHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader1
        '
        Me.lbl_IHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IHeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IHeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_IHeader1.Location = New System.Drawing.Point(11, 31)
        Me.lbl_IHeader1.Name = "lbl_IHeader1"
        Me.lbl_IHeader1.Size = New System.Drawing.Size(82, 20)
        Me.lbl_IHeader1.TabIndex = 0
        Me.lbl_IHeader1.Text = "単位"
        Me.lbl_IHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HihokensyaAllotment_title
        '
        Me.lbl_HihokensyaAllotment_title.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HihokensyaAllotment_title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HihokensyaAllotment_title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HihokensyaAllotment_title.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HihokensyaAllotment_title.Location = New System.Drawing.Point(694, 97)
        Me.lbl_HihokensyaAllotment_title.Name = "lbl_HihokensyaAllotment_title"
        Me.lbl_HihokensyaAllotment_title.Size = New System.Drawing.Size(135, 20)
        Me.lbl_HihokensyaAllotment_title.TabIndex = 4
        Me.lbl_HihokensyaAllotment_title.Text = "利用者負担額"
        Me.lbl_HihokensyaAllotment_title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CareRate_title
        '
        Me.lbl_CareRate_title.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_CareRate_title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CareRate_title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_CareRate_title.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CareRate_title.Location = New System.Drawing.Point(510, 97)
        Me.lbl_CareRate_title.Name = "lbl_CareRate_title"
        Me.lbl_CareRate_title.Size = New System.Drawing.Size(116, 20)
        Me.lbl_CareRate_title.TabIndex = 2
        Me.lbl_CareRate_title.Text = "給付率"
        Me.lbl_CareRate_title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_MeisaiInfo
        '
        Me.grp_MeisaiInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_Seigen)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_PublicExpenseServiceUnitage3)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_PublicExpenseServiceUnitage2)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_PublicExpenseServiceUnitage1)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_PublicExpenseCount3)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_PublicExpenseCount2)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_PublicExpenseCount1)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_ServiceCount)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_UnitAge)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IComment1)
        Me.grp_MeisaiInfo.Controls.Add(Me.grp_Comment)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader4)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader1)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader2)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader3)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader3_HoubetsuNo3)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader3_HoubetsuNo1)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader3_HoubetsuNo2)
        Me.grp_MeisaiInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_MeisaiInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_MeisaiInfo.Location = New System.Drawing.Point(11, 163)
        Me.grp_MeisaiInfo.Name = "grp_MeisaiInfo"
        Me.grp_MeisaiInfo.Size = New System.Drawing.Size(879, 183)
        Me.grp_MeisaiInfo.TabIndex = 9
        Me.grp_MeisaiInfo.TabStop = False
        Me.grp_MeisaiInfo.Text = "明細情報入力"
        '
        'lbl_Seigen
        '
        Me.lbl_Seigen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Seigen.Location = New System.Drawing.Point(217, 52)
        Me.lbl_Seigen.Name = "lbl_Seigen"
        Me.lbl_Seigen.Size = New System.Drawing.Size(27, 20)
        Me.lbl_Seigen.TabIndex = 32
        Me.lbl_Seigen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_PublicExpenseServiceUnitage3
        '
        Me.inm_PublicExpenseServiceUnitage3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseServiceUnitage3.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_PublicExpenseServiceUnitage3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseServiceUnitage3.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseServiceUnitage3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseServiceUnitage3.IsHyouji = False
        Me.inm_PublicExpenseServiceUnitage3.Location = New System.Drawing.Point(447, 72)
        Me.inm_PublicExpenseServiceUnitage3.MaxLength = 5
        Me.inm_PublicExpenseServiceUnitage3.Name = "inm_PublicExpenseServiceUnitage3"
        Me.inm_PublicExpenseServiceUnitage3.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseServiceUnitage3.ShortcutsEnabled = False
        Me.inm_PublicExpenseServiceUnitage3.Size = New System.Drawing.Size(60, 20)
        Me.inm_PublicExpenseServiceUnitage3.TabIndex = 13
        Me.inm_PublicExpenseServiceUnitage3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseServiceUnitage3.ValueSign = CustomControl.CustomNumber.DataType.NoUse
        '
        'inm_PublicExpenseServiceUnitage2
        '
        Me.inm_PublicExpenseServiceUnitage2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseServiceUnitage2.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_PublicExpenseServiceUnitage2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseServiceUnitage2.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseServiceUnitage2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseServiceUnitage2.IsHyouji = False
        Me.inm_PublicExpenseServiceUnitage2.Location = New System.Drawing.Point(387, 72)
        Me.inm_PublicExpenseServiceUnitage2.MaxLength = 5
        Me.inm_PublicExpenseServiceUnitage2.Name = "inm_PublicExpenseServiceUnitage2"
        Me.inm_PublicExpenseServiceUnitage2.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseServiceUnitage2.ShortcutsEnabled = False
        Me.inm_PublicExpenseServiceUnitage2.Size = New System.Drawing.Size(60, 20)
        Me.inm_PublicExpenseServiceUnitage2.TabIndex = 12
        Me.inm_PublicExpenseServiceUnitage2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseServiceUnitage2.ValueSign = CustomControl.CustomNumber.DataType.NoUse
        '
        'inm_PublicExpenseServiceUnitage1
        '
        Me.inm_PublicExpenseServiceUnitage1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseServiceUnitage1.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_PublicExpenseServiceUnitage1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseServiceUnitage1.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseServiceUnitage1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseServiceUnitage1.IsHyouji = False
        Me.inm_PublicExpenseServiceUnitage1.Location = New System.Drawing.Point(327, 72)
        Me.inm_PublicExpenseServiceUnitage1.MaxLength = 5
        Me.inm_PublicExpenseServiceUnitage1.Name = "inm_PublicExpenseServiceUnitage1"
        Me.inm_PublicExpenseServiceUnitage1.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseServiceUnitage1.ShortcutsEnabled = False
        Me.inm_PublicExpenseServiceUnitage1.Size = New System.Drawing.Size(60, 20)
        Me.inm_PublicExpenseServiceUnitage1.TabIndex = 11
        Me.inm_PublicExpenseServiceUnitage1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseServiceUnitage1.ValueSign = CustomControl.CustomNumber.DataType.NoUse
        '
        'inm_PublicExpenseCount3
        '
        Me.inm_PublicExpenseCount3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseCount3.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_PublicExpenseCount3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseCount3.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseCount3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseCount3.IsHyouji = False
        Me.inm_PublicExpenseCount3.Location = New System.Drawing.Point(447, 51)
        Me.inm_PublicExpenseCount3.MaxLength = 2
        Me.inm_PublicExpenseCount3.Name = "inm_PublicExpenseCount3"
        Me.inm_PublicExpenseCount3.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseCount3.ShortcutsEnabled = False
        Me.inm_PublicExpenseCount3.Size = New System.Drawing.Size(60, 20)
        Me.inm_PublicExpenseCount3.TabIndex = 10
        Me.inm_PublicExpenseCount3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseCount3.ValueSign = CustomControl.CustomNumber.DataType.NoUse
        '
        'inm_PublicExpenseCount2
        '
        Me.inm_PublicExpenseCount2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseCount2.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_PublicExpenseCount2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseCount2.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseCount2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseCount2.IsHyouji = False
        Me.inm_PublicExpenseCount2.Location = New System.Drawing.Point(387, 51)
        Me.inm_PublicExpenseCount2.MaxLength = 2
        Me.inm_PublicExpenseCount2.Name = "inm_PublicExpenseCount2"
        Me.inm_PublicExpenseCount2.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseCount2.ShortcutsEnabled = False
        Me.inm_PublicExpenseCount2.Size = New System.Drawing.Size(60, 20)
        Me.inm_PublicExpenseCount2.TabIndex = 9
        Me.inm_PublicExpenseCount2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseCount2.ValueSign = CustomControl.CustomNumber.DataType.NoUse
        '
        'inm_PublicExpenseCount1
        '
        Me.inm_PublicExpenseCount1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PublicExpenseCount1.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_PublicExpenseCount1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PublicExpenseCount1.ForeColor = System.Drawing.Color.Black
        Me.inm_PublicExpenseCount1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PublicExpenseCount1.IsHyouji = False
        Me.inm_PublicExpenseCount1.Location = New System.Drawing.Point(327, 51)
        Me.inm_PublicExpenseCount1.MaxLength = 2
        Me.inm_PublicExpenseCount1.Name = "inm_PublicExpenseCount1"
        Me.inm_PublicExpenseCount1.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PublicExpenseCount1.ShortcutsEnabled = False
        Me.inm_PublicExpenseCount1.Size = New System.Drawing.Size(60, 20)
        Me.inm_PublicExpenseCount1.TabIndex = 8
        Me.inm_PublicExpenseCount1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PublicExpenseCount1.ValueSign = CustomControl.CustomNumber.DataType.NoUse
        '
        'inm_ServiceCount
        '
        Me.inm_ServiceCount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_ServiceCount.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_ServiceCount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_ServiceCount.ForeColor = System.Drawing.Color.Black
        Me.inm_ServiceCount.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_ServiceCount.IsHyouji = False
        Me.inm_ServiceCount.Location = New System.Drawing.Point(93, 52)
        Me.inm_ServiceCount.MaxLength = 2
        Me.inm_ServiceCount.Name = "inm_ServiceCount"
        Me.inm_ServiceCount.NegativeColor = System.Drawing.Color.Empty
        Me.inm_ServiceCount.ShortcutsEnabled = False
        Me.inm_ServiceCount.Size = New System.Drawing.Size(25, 20)
        Me.inm_ServiceCount.TabIndex = 7
        Me.inm_ServiceCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_ServiceCount.ValueSign = CustomControl.CustomNumber.DataType.NoUse
        '
        'inm_UnitAge
        '
        Me.inm_UnitAge.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_UnitAge.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_UnitAge.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_UnitAge.ForeColor = System.Drawing.Color.Black
        Me.inm_UnitAge.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_UnitAge.IsHyouji = True
        Me.inm_UnitAge.Location = New System.Drawing.Point(93, 31)
        Me.inm_UnitAge.MaxLength = 5
        Me.inm_UnitAge.Name = "inm_UnitAge"
        Me.inm_UnitAge.NegativeColor = System.Drawing.Color.Empty
        Me.inm_UnitAge.ShortcutsEnabled = False
        Me.inm_UnitAge.Size = New System.Drawing.Size(65, 20)
        Me.inm_UnitAge.TabIndex = 6
        Me.inm_UnitAge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grp_Comment
        '
        Me.grp_Comment.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Comment.Controls.Add(Me.inm_CTime)
        Me.grp_Comment.Controls.Add(Me.imsk_RecapitulationDate)
        Me.grp_Comment.Controls.Add(Me.icmb_TasyoSitsuReason)
        Me.grp_Comment.Controls.Add(Me.imsk_FukushiNo)
        Me.grp_Comment.Controls.Add(Me.inm_CDiscount)
        Me.grp_Comment.Controls.Add(Me.lbl_FukushiCode)
        Me.grp_Comment.Controls.Add(Me.lbl_CHeader4)
        Me.grp_Comment.Controls.Add(Me.lbl_CHeader3)
        Me.grp_Comment.Controls.Add(Me.lbl_CHeader2)
        Me.grp_Comment.Controls.Add(Me.lbl_CHeader1)
        Me.grp_Comment.Controls.Add(Me.lbl_TasyoSitsuReason)
        Me.grp_Comment.Controls.Add(Me.icn_TaniBox)
        Me.grp_Comment.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Comment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Comment.Location = New System.Drawing.Point(512, 16)
        Me.grp_Comment.Name = "grp_Comment"
        Me.grp_Comment.Size = New System.Drawing.Size(356, 158)
        Me.grp_Comment.TabIndex = 14
        Me.grp_Comment.TabStop = False
        Me.grp_Comment.Text = "摘要"
        '
        'inm_CTime
        '
        Me.inm_CTime.AllowSpace = CustomControl.CustomTextBox.DataType.NoUse
        Me.inm_CTime.Canhyphen = True
        Me.inm_CTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_CTime.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_CTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_CTime.Format = "9"
        Me.inm_CTime.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_CTime.Location = New System.Drawing.Point(118, 16)
        Me.inm_CTime.MaxLength = 4
        Me.inm_CTime.Name = "inm_CTime"
        Me.inm_CTime.Size = New System.Drawing.Size(52, 20)
        Me.inm_CTime.TabIndex = 14
        Me.inm_CTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'imsk_RecapitulationDate
        '
        Me.imsk_RecapitulationDate.AllowSpace = CustomControl.CustomTextBox.DataType.NoUse
        Me.imsk_RecapitulationDate.Canhyphen = False
        Me.imsk_RecapitulationDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.imsk_RecapitulationDate.DisabledBackColor = System.Drawing.Color.Silver
        Me.imsk_RecapitulationDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.imsk_RecapitulationDate.Format = "HK"
        Me.imsk_RecapitulationDate.Location = New System.Drawing.Point(118, 37)
        Me.imsk_RecapitulationDate.MaxLength = 20
        Me.imsk_RecapitulationDate.Name = "imsk_RecapitulationDate"
        Me.imsk_RecapitulationDate.Size = New System.Drawing.Size(230, 20)
        Me.imsk_RecapitulationDate.TabIndex = 15
        '
        'icmb_TasyoSitsuReason
        '
        Me.icmb_TasyoSitsuReason.AllowSpace = CustomControl.CustomComboBox.DataType.ALL
        Me.icmb_TasyoSitsuReason.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_TasyoSitsuReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_TasyoSitsuReason.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_TasyoSitsuReason.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_TasyoSitsuReason.FormattingEnabled = True
        Me.icmb_TasyoSitsuReason.IntegralHeight = False
        Me.icmb_TasyoSitsuReason.Location = New System.Drawing.Point(118, 100)
        Me.icmb_TasyoSitsuReason.Name = "icmb_TasyoSitsuReason"
        Me.icmb_TasyoSitsuReason.Size = New System.Drawing.Size(230, 21)
        Me.icmb_TasyoSitsuReason.SubItems = CType(resources.GetObject("icmb_TasyoSitsuReason.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_TasyoSitsuReason.TabIndex = 19
        '
        'imsk_FukushiNo
        '
        Me.imsk_FukushiNo.AllowSpace = CustomControl.CustomTextBox.DataType.NoUse
        Me.imsk_FukushiNo.Canhyphen = True
        Me.imsk_FukushiNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.imsk_FukushiNo.DisabledBackColor = System.Drawing.Color.Silver
        Me.imsk_FukushiNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.imsk_FukushiNo.Format = Nothing
        Me.imsk_FukushiNo.Location = New System.Drawing.Point(118, 122)
        Me.imsk_FukushiNo.MaxLength = 20
        Me.imsk_FukushiNo.Name = "imsk_FukushiNo"
        Me.imsk_FukushiNo.Size = New System.Drawing.Size(230, 20)
        Me.imsk_FukushiNo.TabIndex = 20
        '
        'inm_CDiscount
        '
        Me.inm_CDiscount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_CDiscount.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_CDiscount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_CDiscount.ForeColor = System.Drawing.Color.Black
        Me.inm_CDiscount.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_CDiscount.IsHyouji = False
        Me.inm_CDiscount.Location = New System.Drawing.Point(118, 79)
        Me.inm_CDiscount.MaxLength = 2
        Me.inm_CDiscount.Name = "inm_CDiscount"
        Me.inm_CDiscount.NegativeColor = System.Drawing.Color.Empty
        Me.inm_CDiscount.ShortcutsEnabled = False
        Me.inm_CDiscount.Size = New System.Drawing.Size(52, 20)
        Me.inm_CDiscount.TabIndex = 18
        Me.inm_CDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_CDiscount.ValueSign = CustomControl.CustomNumber.DataType.NoUse
        '
        'icn_TaniBox
        '
        Me.icn_TaniBox.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.icn_TaniBox.Controls.Add(Me.rdo_CTaniRight)
        Me.icn_TaniBox.Controls.Add(Me.rdo_CTaniLeft)
        Me.icn_TaniBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icn_TaniBox.Location = New System.Drawing.Point(118, 52)
        Me.icn_TaniBox.Name = "icn_TaniBox"
        Me.icn_TaniBox.Size = New System.Drawing.Size(230, 27)
        Me.icn_TaniBox.TabIndex = 16
        Me.icn_TaniBox.TabStop = False
        '
        'rdo_CTaniRight
        '
        Me.rdo_CTaniRight.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_CTaniRight.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_CTaniRight.Location = New System.Drawing.Point(103, 8)
        Me.rdo_CTaniRight.Name = "rdo_CTaniRight"
        Me.rdo_CTaniRight.Size = New System.Drawing.Size(43, 16)
        Me.rdo_CTaniRight.TabIndex = 1
        Me.rdo_CTaniRight.Text = "ST"
        '
        'rdo_CTaniLeft
        '
        Me.rdo_CTaniLeft.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_CTaniLeft.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_CTaniLeft.Location = New System.Drawing.Point(22, 8)
        Me.rdo_CTaniLeft.Name = "rdo_CTaniLeft"
        Me.rdo_CTaniLeft.Size = New System.Drawing.Size(58, 16)
        Me.rdo_CTaniLeft.TabIndex = 17
        Me.rdo_CTaniLeft.TabStop = True
        Me.rdo_CTaniLeft.Text = "(標準)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(227, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 20)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "施設所在保険者"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_RetrievalButton
        '
        Me.btn_RetrievalButton.BackColor = System.Drawing.Color.Transparent
        Me.btn_RetrievalButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RetrievalButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RetrievalButton.Location = New System.Drawing.Point(307, 96)
        Me.btn_RetrievalButton.Name = "btn_RetrievalButton"
        Me.btn_RetrievalButton.Size = New System.Drawing.Size(192, 30)
        Me.btn_RetrievalButton.TabIndex = 5
        Me.btn_RetrievalButton.Text = "ｻｰﾋﾞｽｺｰﾄﾞ一覧から選択"
        Me.btn_RetrievalButton.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(10, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 34)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "請求明細書"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk_Jyushothi
        '
        Me.chk_Jyushothi.AutoSize = True
        Me.chk_Jyushothi.Location = New System.Drawing.Point(16, 75)
        Me.chk_Jyushothi.Name = "chk_Jyushothi"
        Me.chk_Jyushothi.Size = New System.Drawing.Size(208, 17)
        Me.chk_Jyushothi.TabIndex = 1
        Me.chk_Jyushothi.Text = "住所地特例の明細を入力する"
        Me.chk_Jyushothi.UseVisualStyleBackColor = True
        '
        'cmb_ShisetsuInsurance
        '
        Me.cmb_ShisetsuInsurance.AllowSpace = CustomControl.CustomComboBox.DataType.ALL
        Me.cmb_ShisetsuInsurance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.cmb_ShisetsuInsurance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ShisetsuInsurance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmb_ShisetsuInsurance.FormattingEnabled = True
        Me.cmb_ShisetsuInsurance.IntegralHeight = False
        Me.cmb_ShisetsuInsurance.Location = New System.Drawing.Point(336, 73)
        Me.cmb_ShisetsuInsurance.MaxDropDownItems = 10
        Me.cmb_ShisetsuInsurance.Name = "cmb_ShisetsuInsurance"
        Me.cmb_ShisetsuInsurance.Size = New System.Drawing.Size(294, 21)
        Me.cmb_ShisetsuInsurance.SubItems = CType(resources.GetObject("cmb_ShisetsuInsurance.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.cmb_ShisetsuInsurance.TabIndex = 2
        '
        'imsk_ServiceCode
        '
        Me.imsk_ServiceCode.AsciiOnly = True
        Me.imsk_ServiceCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.imsk_ServiceCode.Location = New System.Drawing.Point(91, 101)
        Me.imsk_ServiceCode.Mask = ">AA-AAAA"
        Me.imsk_ServiceCode.Name = "imsk_ServiceCode"
        Me.imsk_ServiceCode.Size = New System.Drawing.Size(59, 20)
        Me.imsk_ServiceCode.TabIndex = 3
        '
        'spr_MeisaiList
        '
        Me.spr_MeisaiList.AllowUserToAddRows = False
        Me.spr_MeisaiList.AllowUserToDeleteRows = False
        Me.spr_MeisaiList.AllowUserToResizeColumns = False
        Me.spr_MeisaiList.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_MeisaiList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.spr_MeisaiList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_MeisaiList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_MeisaiList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_MeisaiList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.spr_MeisaiList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.spr_MeisaiList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column8, Me.Column13, Me.Column14})
        Me.spr_MeisaiList.EnableHeadersVisualStyles = False
        Me.spr_MeisaiList.Location = New System.Drawing.Point(22, 428)
        Me.spr_MeisaiList.MultiSelect = False
        Me.spr_MeisaiList.Name = "spr_MeisaiList"
        Me.spr_MeisaiList.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_MeisaiList.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.spr_MeisaiList.RowHeadersVisible = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_MeisaiList.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.spr_MeisaiList.RowTemplate.Height = 21
        Me.spr_MeisaiList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_MeisaiList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_MeisaiList.Size = New System.Drawing.Size(857, 203)
        Me.spr_MeisaiList.StandardTab = True
        Me.spr_MeisaiList.TabIndex = 22
        '
        'Column1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.HeaderText = "コード"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 62
        '
        'Column2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = "サービス名称"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 158
        '
        'Column3
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "#,##0"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3.HeaderText = "単位"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 60
        '
        'Column4
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column4.HeaderText = "回数"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 30
        '
        'Column5
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "###,##0"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column5.HeaderText = "単位数"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 60
        '
        'Column6
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column6.HeaderText = "回数"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 30
        '
        'Column7
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "###,##0"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column7.HeaderText = "単位数"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 60
        '
        'Column9
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column9.HeaderText = "回数"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 30
        '
        'Column10
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "###,##0"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column10.HeaderText = "単位数"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 60
        '
        'Column11
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column11.HeaderText = "回数"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 30
        '
        'Column12
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "###,##0"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column12.HeaderText = "単位数"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 60
        '
        'Column8
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column8.HeaderText = "施設所在保険者"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 70
        '
        'Column13
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column13.HeaderText = "摘要"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 130
        '
        'Column14
        '
        Me.Column14.HeaderText = "DetailInfo"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column14.Visible = False
        '
        'lbl_CareRate
        '
        Me.lbl_CareRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_CareRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CareRate.Location = New System.Drawing.Point(627, 97)
        Me.lbl_CareRate.Name = "lbl_CareRate"
        Me.lbl_CareRate.Size = New System.Drawing.Size(66, 20)
        Me.lbl_CareRate.TabIndex = 79
        Me.lbl_CareRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_HihokensyaAllotment
        '
        Me.lbl_HihokensyaAllotment.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HihokensyaAllotment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HihokensyaAllotment.Location = New System.Drawing.Point(830, 97)
        Me.lbl_HihokensyaAllotment.Name = "lbl_HihokensyaAllotment"
        Me.lbl_HihokensyaAllotment.Size = New System.Drawing.Size(60, 20)
        Me.lbl_HihokensyaAllotment.TabIndex = 80
        Me.lbl_HihokensyaAllotment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Svsjitday_title
        '
        Me.lbl_Svsjitday_title.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Svsjitday_title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Svsjitday_title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Svsjitday_title.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Svsjitday_title.Location = New System.Drawing.Point(510, 118)
        Me.lbl_Svsjitday_title.Name = "lbl_Svsjitday_title"
        Me.lbl_Svsjitday_title.Size = New System.Drawing.Size(116, 20)
        Me.lbl_Svsjitday_title.TabIndex = 81
        Me.lbl_Svsjitday_title.Text = "サービス実日数"
        Me.lbl_Svsjitday_title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_sumksijkn_title
        '
        Me.lbl_sumksijkn_title.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_sumksijkn_title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_sumksijkn_title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_sumksijkn_title.ForeColor = System.Drawing.Color.Blue
        Me.lbl_sumksijkn_title.Location = New System.Drawing.Point(510, 139)
        Me.lbl_sumksijkn_title.Name = "lbl_sumksijkn_title"
        Me.lbl_sumksijkn_title.Size = New System.Drawing.Size(116, 20)
        Me.lbl_sumksijkn_title.TabIndex = 82
        Me.lbl_sumksijkn_title.Text = "摘要欄記載条件"
        Me.lbl_sumksijkn_title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_skulmt_title
        '
        Me.lbl_skulmt_title.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_skulmt_title.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_skulmt_title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_skulmt_title.ForeColor = System.Drawing.Color.Blue
        Me.lbl_skulmt_title.Location = New System.Drawing.Point(694, 118)
        Me.lbl_skulmt_title.Name = "lbl_skulmt_title"
        Me.lbl_skulmt_title.Size = New System.Drawing.Size(135, 20)
        Me.lbl_skulmt_title.TabIndex = 83
        Me.lbl_skulmt_title.Text = "支給限度額対象区分"
        Me.lbl_skulmt_title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Svsjitday
        '
        Me.lbl_Svsjitday.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Svsjitday.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Svsjitday.Location = New System.Drawing.Point(627, 118)
        Me.lbl_Svsjitday.Name = "lbl_Svsjitday"
        Me.lbl_Svsjitday.Size = New System.Drawing.Size(66, 20)
        Me.lbl_Svsjitday.TabIndex = 84
        Me.lbl_Svsjitday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_sumksijkn
        '
        Me.lbl_sumksijkn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_sumksijkn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_sumksijkn.Location = New System.Drawing.Point(627, 139)
        Me.lbl_sumksijkn.Name = "lbl_sumksijkn"
        Me.lbl_sumksijkn.Size = New System.Drawing.Size(263, 20)
        Me.lbl_sumksijkn.TabIndex = 85
        Me.lbl_sumksijkn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_skulmt
        '
        Me.lbl_skulmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_skulmt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_skulmt.Location = New System.Drawing.Point(830, 118)
        Me.lbl_skulmt.Name = "lbl_skulmt"
        Me.lbl_skulmt.Size = New System.Drawing.Size(60, 20)
        Me.lbl_skulmt.TabIndex = 86
        Me.lbl_skulmt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Up
        '
        Me.btn_Up.BackColor = System.Drawing.Color.Transparent
        Me.btn_Up.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Up.Image = Global.My.Resources.Resources.btn_up_syusei
        Me.btn_Up.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.Location = New System.Drawing.Point(455, 357)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(113, 30)
        Me.btn_Up.TabIndex = 23
        Me.btn_Up.UseVisualStyleBackColor = False
        '
        'btn_Down
        '
        Me.btn_Down.BackColor = System.Drawing.Color.Transparent
        Me.btn_Down.Enabled = False
        Me.btn_Down.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Down.Image = Global.My.Resources.Resources.btn_down_touroku
        Me.btn_Down.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Down.Location = New System.Drawing.Point(253, 356)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(113, 30)
        Me.btn_Down.TabIndex = 21
        Me.btn_Down.UseVisualStyleBackColor = False
        '
        'lbl_Dummy
        '
        Me.lbl_Dummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Dummy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Dummy.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Dummy.ForeColor = System.Drawing.Color.Black
        Me.lbl_Dummy.Location = New System.Drawing.Point(15, 128)
        Me.lbl_Dummy.Name = "lbl_Dummy"
        Me.lbl_Dummy.Size = New System.Drawing.Size(484, 20)
        Me.lbl_Dummy.TabIndex = 89
        Me.lbl_Dummy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_KihonTekiyo
        '
        Me.grp_KihonTekiyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_KihonTekiyo.Controls.Add(Me.imsk_DpcCode)
        Me.grp_KihonTekiyo.Controls.Add(Me.lbl_UserCondition)
        Me.grp_KihonTekiyo.Controls.Add(Me.lbl_DpcCode)
        Me.grp_KihonTekiyo.Controls.Add(Me.imsk_UserCondition)
        Me.grp_KihonTekiyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_KihonTekiyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_KihonTekiyo.Location = New System.Drawing.Point(11, 598)
        Me.grp_KihonTekiyo.Name = "grp_KihonTekiyo"
        Me.grp_KihonTekiyo.Size = New System.Drawing.Size(879, 40)
        Me.grp_KihonTekiyo.TabIndex = 25
        Me.grp_KihonTekiyo.TabStop = False
        Me.grp_KihonTekiyo.Text = "基本摘要"
        '
        'imsk_DpcCode
        '
        Me.imsk_DpcCode.AllowSpace = CustomControl.CustomTextBox.DataType.NoUse
        Me.imsk_DpcCode.Canhyphen = False
        Me.imsk_DpcCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.imsk_DpcCode.DisabledBackColor = System.Drawing.Color.Silver
        Me.imsk_DpcCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.imsk_DpcCode.Format = "A9"
        Me.imsk_DpcCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.imsk_DpcCode.Location = New System.Drawing.Point(152, 16)
        Me.imsk_DpcCode.MaxLength = 6
        Me.imsk_DpcCode.Name = "imsk_DpcCode"
        Me.imsk_DpcCode.Size = New System.Drawing.Size(67, 20)
        Me.imsk_DpcCode.TabIndex = 25
        '
        'lbl_UserCondition
        '
        Me.lbl_UserCondition.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UserCondition.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UserCondition.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_UserCondition.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UserCondition.Location = New System.Drawing.Point(225, 16)
        Me.lbl_UserCondition.Name = "lbl_UserCondition"
        Me.lbl_UserCondition.Size = New System.Drawing.Size(140, 20)
        Me.lbl_UserCondition.TabIndex = 26
        Me.lbl_UserCondition.Text = "入所者の状態"
        Me.lbl_UserCondition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_DpcCode
        '
        Me.lbl_DpcCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_DpcCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_DpcCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_DpcCode.ForeColor = System.Drawing.Color.Blue
        Me.lbl_DpcCode.Location = New System.Drawing.Point(11, 16)
        Me.lbl_DpcCode.Name = "lbl_DpcCode"
        Me.lbl_DpcCode.Size = New System.Drawing.Size(140, 20)
        Me.lbl_DpcCode.TabIndex = 24
        Me.lbl_DpcCode.Text = "DPCコード(上6桁)"
        Me.lbl_DpcCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imsk_UserCondition
        '
        Me.imsk_UserCondition.AllowSpace = CustomControl.CustomTextBox.DataType.NoUse
        Me.imsk_UserCondition.Canhyphen = False
        Me.imsk_UserCondition.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.imsk_UserCondition.DisabledBackColor = System.Drawing.Color.Silver
        Me.imsk_UserCondition.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.imsk_UserCondition.Format = "AK"
        Me.imsk_UserCondition.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.imsk_UserCondition.Location = New System.Drawing.Point(366, 16)
        Me.imsk_UserCondition.MaxLength = 2
        Me.imsk_UserCondition.Name = "imsk_UserCondition"
        Me.imsk_UserCondition.Size = New System.Drawing.Size(40, 20)
        Me.imsk_UserCondition.TabIndex = 27
        '
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_Title.Location = New System.Drawing.Point(171, 26)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(800, 34)
        Me.ctrl_Title.TabIndex = 88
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
        Me.ctrl_ScreenSwitchControl.CurrentMode = PageMode.Creation
        Me.ctrl_ScreenSwitchControl.lab_gamenInfoVisible = False
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(896, 40)
        Me.ctrl_ScreenSwitchControl.MaxPage = 3
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = ScreenSwitchControl.ScreenType.Meisai
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(164, 617)
        Me.ctrl_ScreenSwitchControl.StyleNo = ""
        Me.ctrl_ScreenSwitchControl.TabIndex = 87
        '
        'MeisaiControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_KihonTekiyo)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Controls.Add(Me.lbl_skulmt)
        Me.Controls.Add(Me.lbl_sumksijkn)
        Me.Controls.Add(Me.lbl_Svsjitday)
        Me.Controls.Add(Me.lbl_skulmt_title)
        Me.Controls.Add(Me.lbl_sumksijkn_title)
        Me.Controls.Add(Me.lbl_Svsjitday_title)
        Me.Controls.Add(Me.lbl_HihokensyaAllotment)
        Me.Controls.Add(Me.lbl_CareRate)
        Me.Controls.Add(Me.spr_MeisaiList)
        Me.Controls.Add(Me.imsk_ServiceCode)
        Me.Controls.Add(Me.cmb_ShisetsuInsurance)
        Me.Controls.Add(Me.chk_Jyushothi)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_HihokensyaAllotment_title)
        Me.Controls.Add(Me.btn_RetrievalButton)
        Me.Controls.Add(Me.btn_Decision)
        Me.Controls.Add(Me.lbl_Header1)
        Me.Controls.Add(Me.lbl_CareRate_title)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.grp_MeisaiInfoList)
        Me.Controls.Add(Me.grp_MeisaiInfo)
        Me.Controls.Add(Me.lbl_ServiceMeisyo)
        Me.Controls.Add(Me.lbl_Dummy)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "MeisaiControl"
        Me.Size = New System.Drawing.Size(1060, 650)
        Me.grp_MeisaiInfoList.ResumeLayout(False)
        Me.grp_MeisaiInfo.ResumeLayout(False)
        Me.grp_MeisaiInfo.PerformLayout()
        Me.grp_Comment.ResumeLayout(False)
        Me.grp_Comment.PerformLayout()
        Me.icn_TaniBox.ResumeLayout(False)
        CType(Me.spr_MeisaiList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_KihonTekiyo.ResumeLayout(False)
        Me.grp_KihonTekiyo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
End Namespace
