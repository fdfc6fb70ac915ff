Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Class MeisaiControl
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim MaskPatternField1 As GrapeCity.Win.Editors.Fields.MaskPatternField = New GrapeCity.Win.Editors.Fields.MaskPatternField()
        Dim MaskLiteralField1 As GrapeCity.Win.Editors.Fields.MaskLiteralField = New GrapeCity.Win.Editors.Fields.MaskLiteralField()
        Dim MaskPatternField2 As GrapeCity.Win.Editors.Fields.MaskPatternField = New GrapeCity.Win.Editors.Fields.MaskPatternField()
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberSignDisplayField1 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        Dim NumberIntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField5 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField6 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField7 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField8 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField9 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField10 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField11 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim MaskPatternField3 As GrapeCity.Win.Editors.Fields.MaskPatternField = New GrapeCity.Win.Editors.Fields.MaskPatternField()
        Dim NumberIntegerPartDisplayField12 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim MaskPatternField4 As GrapeCity.Win.Editors.Fields.MaskPatternField = New GrapeCity.Win.Editors.Fields.MaskPatternField()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.tab_List = New GrapeCity.Win.Containers.GcTabControl()
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage()
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser()
        Me.tab_p_ServiceCode = New GrapeCity.Win.Containers.GcTabPage()
        Me.lbl_testcount = New System.Windows.Forms.Label()
        Me.btn_RetrievalButton = New System.Windows.Forms.Button()
        Me.icmb_ServiceKindCode = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton()
        Me.chk_Kagensan = New System.Windows.Forms.CheckBox()
        Me.lbl_ExternalService = New System.Windows.Forms.Label()
        Me.icmb_ExternalService = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton13 = New GrapeCity.Win.Editors.DropDownButton()
        Me.spr_List = New FarPoint.Win.Spread.FpSpread()
        Me.spr_List_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btn_Input = New System.Windows.Forms.Button()
        Me.btn_Decision = New System.Windows.Forms.Button()
        Me.lbl_Header1 = New System.Windows.Forms.Label()
        Me.rdo_CTaniLeft = New System.Windows.Forms.RadioButton()
        Me.rdo_CTaniRight = New System.Windows.Forms.RadioButton()
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ctrl_Title = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.TitleControl()
        Me.imsk_FukushiNo = New GrapeCity.Win.Editors.GcMask(Me.components)
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.imsk_RecapitulationDate = New GrapeCity.Win.Editors.GcMask(Me.components)
        Me.icmb_TasyoSitsuReason = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.lbl_FukushiCode = New System.Windows.Forms.Label()
        Me.lbl_CHeader4 = New System.Windows.Forms.Label()
        Me.lbl_CHeader3 = New System.Windows.Forms.Label()
        Me.lbl_CHeader2 = New System.Windows.Forms.Label()
        Me.inm_CTime = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator()
        Me.lbl_CHeader1 = New System.Windows.Forms.Label()
        Me.inm_CDiscount = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.icn_TaniBox = New GrapeCity.Win.Containers.GcContainer()
        Me.lbl_TasyoSitsuReason = New System.Windows.Forms.Label()
        Me.ctrl_ScreenSwitchControl = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.inm_UnitAge = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseCount3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseCount2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseCount1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_ServiceCount = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.imsk_ServiceCode = New GrapeCity.Win.Editors.GcMask(Me.components)
        Me.btn_Up = New System.Windows.Forms.Button()
        Me.lbl_Number = New System.Windows.Forms.Label()
        Me.lbl_Kensu = New System.Windows.Forms.Label()
        Me.lbl_HoubetsuNo2 = New System.Windows.Forms.Label()
        Me.lbl_HoubetsuNo1 = New System.Windows.Forms.Label()
        Me.btn_Down = New System.Windows.Forms.Button()
        Me.grp_MeisaiInfoList = New System.Windows.Forms.GroupBox()
        Me.spr_MeisaiList = New FarPoint.Win.Spread.FpSpread()
        Me.spr_MeisaiList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lbl_HoubetsuNo3 = New System.Windows.Forms.Label()
        Me.lbl_ServiceMeisyo = New System.Windows.Forms.Label()
        Me.lbl_ServiceName = New System.Windows.Forms.Label()
        Me.grp_Info = New System.Windows.Forms.GroupBox()
        Me.lbl_Seigen = New System.Windows.Forms.Label()
        Me.lbl_IHeader3_HoubetsuNo3 = New System.Windows.Forms.Label()
        Me.lbl_IHeader3_HoubetsuNo2 = New System.Windows.Forms.Label()
        Me.lbl_IHeader3_HoubetsuNo1 = New System.Windows.Forms.Label()
        Me.lbl_IHeader3 = New System.Windows.Forms.Label()
        Me.lbl_IHeader2 = New System.Windows.Forms.Label()
        Me.lbl_IHeader1 = New System.Windows.Forms.Label()
        Me.grp_MeisaiInfo = New System.Windows.Forms.GroupBox()
        Me.grp_Comment = New System.Windows.Forms.GroupBox()
        Me.inm_HihokensyaAllotment = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton11 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_CareRate = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseServiceUnitage3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton12 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseServiceUnitage2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton15 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_PublicExpenseServiceUnitage1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton16 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_IHeader4 = New System.Windows.Forms.Label()
        Me.lbl_IComment1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_ShisetsuInsurance = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton14 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Dummy = New System.Windows.Forms.Label()
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_ServiceKindCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_ExternalService, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmb_ShisetsuInsurance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imsk_ServiceCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_CareRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_HihokensyaAllotment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_UnitAge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_ServiceCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseCount1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseCount2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseCount3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseServiceUnitage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseServiceUnitage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PublicExpenseServiceUnitage3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_CTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imsk_RecapitulationDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_CDiscount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_TasyoSitsuReason, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imsk_FukushiNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_MeisaiList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_MeisaiList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_List.SuspendLayout()
        Me.tab_p_Guide.SuspendLayout()
        Me.tab_p_ServiceCode.SuspendLayout()
        Me.grp_Info.SuspendLayout()
        Me.grp_MeisaiInfo.SuspendLayout()
        Me.grp_Comment.SuspendLayout()
        Me.icn_TaniBox.SuspendLayout()
        Me.grp_MeisaiInfoList.SuspendLayout()
        Me.SuspendLayout()
        '
        'tab_List
        '
        Me.tab_List.Controls.Add(Me.tab_p_Guide)
        Me.tab_List.Controls.Add(Me.tab_p_ServiceCode)
        Me.tab_List.Location = New System.Drawing.Point(0, 1)
        Me.tab_List.Name = "tab_List"
        Me.tab_List.Size = New System.Drawing.Size(270, 626)
        Me.tab_List.TabIndex = 0
        '
        'tab_p_Guide
        '
        Me.tab_p_Guide.Controls.Add(Me.WebBrowser)
        Me.tab_p_Guide.Name = "tab_p_Guide"
        Me.tab_p_Guide.TabIndex = 0
        Me.tab_p_Guide.Text = "入力のヒント"
        Me.tab_p_Guide.UseVisualStyleBackColor = True
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.TabIndex = 0
        '
        'tab_p_ServiceCode
        '
        Me.tab_p_ServiceCode.Controls.Add(Me.lbl_ServiceName)
        Me.tab_p_ServiceCode.Controls.Add(Me.icmb_ServiceKindCode)
        Me.tab_p_ServiceCode.Controls.Add(Me.chk_Kagensan)
        Me.tab_p_ServiceCode.Controls.Add(Me.lbl_ExternalService)
        Me.tab_p_ServiceCode.Controls.Add(Me.icmb_ExternalService)
        Me.tab_p_ServiceCode.Controls.Add(Me.btn_RetrievalButton)
        Me.tab_p_ServiceCode.Controls.Add(Me.spr_List)
        Me.tab_p_ServiceCode.Controls.Add(Me.btn_Input)
        Me.tab_p_ServiceCode.Controls.Add(Me.lbl_testcount)
        Me.tab_p_ServiceCode.Name = "tab_p_ServiceCode"
        Me.tab_p_ServiceCode.TabIndex = 1
        Me.tab_p_ServiceCode.Text = "サービスコード"
        Me.tab_p_ServiceCode.UseVisualStyleBackColor = True
        '
        'lbl_ServiceName
        '
        Me.lbl_ServiceName.Location = New System.Drawing.Point(4, 8)
        Me.lbl_ServiceName.Name = "lbl_ServiceName"
        Me.lbl_ServiceName.Size = New System.Drawing.Size(80, 20)
        Me.lbl_ServiceName.TabIndex = 0
        Me.lbl_ServiceName.Text = "サービス種類"
        Me.lbl_ServiceName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_ServiceKindCode
        '
        Me.icmb_ServiceKindCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ServiceKindCode.Location = New System.Drawing.Point(86, 8)
        Me.icmb_ServiceKindCode.Name = "icmb_ServiceKindCode"
        Me.icmb_ServiceKindCode.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.icmb_ServiceKindCode.Size = New System.Drawing.Size(170, 20)
        Me.icmb_ServiceKindCode.TabIndex = 1
        '
        'chk_Kagensan
        '
        Me.chk_Kagensan.Location = New System.Drawing.Point(4, 32)
        Me.chk_Kagensan.Name = "chk_Kagensan"
        Me.chk_Kagensan.Size = New System.Drawing.Size(252, 20)
        Me.chk_Kagensan.TabIndex = 2
        Me.chk_Kagensan.Text = "加算・減算コードのみ表示"
        Me.chk_Kagensan.UseVisualStyleBackColor = True
        '
        'lbl_ExternalService
        '
        Me.lbl_ExternalService.Location = New System.Drawing.Point(4, 56)
        Me.lbl_ExternalService.Name = "lbl_ExternalService"
        Me.lbl_ExternalService.Size = New System.Drawing.Size(110, 20)
        Me.lbl_ExternalService.TabIndex = 3
        Me.lbl_ExternalService.Text = "外部サービス種類"
        Me.lbl_ExternalService.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_ExternalService.Visible = False
        '
        'icmb_ExternalService
        '
        Me.icmb_ExternalService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ExternalService.Location = New System.Drawing.Point(116, 56)
        Me.icmb_ExternalService.Name = "icmb_ExternalService"
        Me.icmb_ExternalService.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton13})
        Me.icmb_ExternalService.Size = New System.Drawing.Size(140, 20)
        Me.icmb_ExternalService.TabIndex = 4
        Me.icmb_ExternalService.Visible = False
        '
        'btn_RetrievalButton
        '
        Me.btn_RetrievalButton.Location = New System.Drawing.Point(4, 80)
        Me.btn_RetrievalButton.Name = "btn_RetrievalButton"
        Me.btn_RetrievalButton.Size = New System.Drawing.Size(252, 28)
        Me.btn_RetrievalButton.TabIndex = 5
        Me.btn_RetrievalButton.Text = "サービスコードを検索"
        Me.btn_RetrievalButton.UseVisualStyleBackColor = True
        '
        'spr_List
        '
        Me.spr_List.Location = New System.Drawing.Point(4, 112)
        Me.spr_List.Name = "spr_List"
        Me.spr_List.Size = New System.Drawing.Size(252, 440)
        Me.spr_List.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_List_Sheet1})
        Me.spr_List.TabIndex = 6
        '
        'spr_List_Sheet1
        '
        Me.spr_List_Sheet1.Reset()
        Me.spr_List_Sheet1.SheetName = "Sheet1"
        Me.spr_List_Sheet1.ColumnCount = 3
        Me.spr_List_Sheet1.RowCount = 0
        Me.spr_List_Sheet1.Columns.Get(0).Label = "コード"
        Me.spr_List_Sheet1.Columns.Get(0).Width = 60.0!
        Me.spr_List_Sheet1.Columns.Get(1).Label = "サービス名称"
        Me.spr_List_Sheet1.Columns.Get(1).Width = 170.0!
        Me.spr_List_Sheet1.Columns.Get(2).Label = ""
        Me.spr_List_Sheet1.Columns.Get(2).Width = 20.0!
        Me.spr_List_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_List_Sheet1.RowHeader.Visible = False
        Me.spr_List_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        '
        'btn_Input
        '
        Me.btn_Input.Location = New System.Drawing.Point(4, 558)
        Me.btn_Input.Name = "btn_Input"
        Me.btn_Input.Size = New System.Drawing.Size(120, 28)
        Me.btn_Input.TabIndex = 7
        Me.btn_Input.Text = "入力"
        Me.btn_Input.UseVisualStyleBackColor = True
        '
        'lbl_testcount
        '
        Me.lbl_testcount.Location = New System.Drawing.Point(130, 562)
        Me.lbl_testcount.Name = "lbl_testcount"
        Me.lbl_testcount.Size = New System.Drawing.Size(126, 20)
        Me.lbl_testcount.TabIndex = 8
        Me.lbl_testcount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctrl_Title
        '
        Me.ctrl_Title.Location = New System.Drawing.Point(278, 4)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(531, 34)
        Me.ctrl_Title.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(278, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "施設所在保険者"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_ShisetsuInsurance
        '
        Me.cmb_ShisetsuInsurance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ShisetsuInsurance.Location = New System.Drawing.Point(390, 42)
        Me.cmb_ShisetsuInsurance.Name = "cmb_ShisetsuInsurance"
        Me.cmb_ShisetsuInsurance.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton14})
        Me.cmb_ShisetsuInsurance.Size = New System.Drawing.Size(300, 20)
        Me.cmb_ShisetsuInsurance.TabIndex = 3
        '
        'lbl_Header1
        '
        Me.lbl_Header1.Location = New System.Drawing.Point(278, 68)
        Me.lbl_Header1.Name = "lbl_Header1"
        Me.lbl_Header1.Size = New System.Drawing.Size(75, 20)
        Me.lbl_Header1.TabIndex = 4
        Me.lbl_Header1.Text = "ｻｰﾋﾞｽｺｰﾄﾞ"
        Me.lbl_Header1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imsk_ServiceCode
        '
        MaskPatternField1.MaxLength = 2
        MaskPatternField1.MinLength = 2
        MaskPatternField1.Pattern = "\D\A"
        MaskLiteralField1.Text = "-"
        MaskPatternField2.MaxLength = 4
        MaskPatternField2.MinLength = 4
        MaskPatternField2.Pattern = "\D\A"
        Me.imsk_ServiceCode.Fields.AddRange(New GrapeCity.Win.Editors.Fields.MaskField() {MaskPatternField1, MaskLiteralField1, MaskPatternField2})
        Me.imsk_ServiceCode.Location = New System.Drawing.Point(355, 68)
        Me.imsk_ServiceCode.Name = "imsk_ServiceCode"
        Me.imsk_ServiceCode.Size = New System.Drawing.Size(70, 20)
        Me.imsk_ServiceCode.TabIndex = 5
        '
        'btn_Decision
        '
        Me.btn_Decision.Location = New System.Drawing.Point(430, 65)
        Me.btn_Decision.Name = "btn_Decision"
        Me.btn_Decision.Size = New System.Drawing.Size(80, 26)
        Me.btn_Decision.TabIndex = 6
        Me.btn_Decision.Text = "確定"
        Me.btn_Decision.UseVisualStyleBackColor = True
        '
        'lbl_Dummy
        '
        Me.lbl_Dummy.Location = New System.Drawing.Point(278, 96)
        Me.lbl_Dummy.Name = "lbl_Dummy"
        Me.lbl_Dummy.Size = New System.Drawing.Size(75, 20)
        Me.lbl_Dummy.TabIndex = 7
        Me.lbl_Dummy.Text = "ｻｰﾋﾞｽ名称"
        Me.lbl_Dummy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ServiceMeisyo
        '
        Me.lbl_ServiceMeisyo.Location = New System.Drawing.Point(355, 96)
        Me.lbl_ServiceMeisyo.Name = "lbl_ServiceMeisyo"
        Me.lbl_ServiceMeisyo.Size = New System.Drawing.Size(454, 20)
        Me.lbl_ServiceMeisyo.TabIndex = 8
        Me.lbl_ServiceMeisyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Info
        '
        Me.grp_Info.Controls.Add(Me.Label3)
        Me.grp_Info.Controls.Add(Me.inm_CareRate)
        Me.grp_Info.Controls.Add(Me.Label2)
        Me.grp_Info.Controls.Add(Me.inm_HihokensyaAllotment)
        Me.grp_Info.Location = New System.Drawing.Point(278, 118)
        Me.grp_Info.Name = "grp_Info"
        Me.grp_Info.Size = New System.Drawing.Size(531, 44)
        Me.grp_Info.TabIndex = 9
        Me.grp_Info.TabStop = False
        Me.grp_Info.Text = "給付情報"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "給付率"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_CareRate
        '
        Me.inm_CareRate.Enabled = False
        Me.inm_CareRate.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {0}
        Me.inm_CareRate.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField1})
        Me.inm_CareRate.DropDown.AllowDrop = False
        Me.inm_CareRate.Fields.DecimalPart.MaxDigits = 0
        Me.inm_CareRate.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_CareRate.Fields.IntegerPart.MaxDigits = 3
        Me.inm_CareRate.Location = New System.Drawing.Point(70, 16)
        Me.inm_CareRate.Name = "inm_CareRate"
        Me.inm_CareRate.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.inm_CareRate.Size = New System.Drawing.Size(50, 20)
        Me.inm_CareRate.TabIndex = 1
        Me.inm_CareRate.Value = Nothing
        Me.inm_CareRate.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(140, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "利用者負担額"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_HihokensyaAllotment
        '
        Me.inm_HihokensyaAllotment.Enabled = False
        Me.inm_HihokensyaAllotment.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {3, 0}
        Me.inm_HihokensyaAllotment.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField2})
        Me.inm_HihokensyaAllotment.DropDown.AllowDrop = False
        Me.inm_HihokensyaAllotment.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HihokensyaAllotment.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HihokensyaAllotment.Fields.IntegerPart.MaxDigits = 6
        Me.inm_HihokensyaAllotment.Location = New System.Drawing.Point(232, 16)
        Me.inm_HihokensyaAllotment.Name = "inm_HihokensyaAllotment"
        Me.inm_HihokensyaAllotment.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton11})
        Me.inm_HihokensyaAllotment.Size = New System.Drawing.Size(80, 20)
        Me.inm_HihokensyaAllotment.TabIndex = 3
        Me.inm_HihokensyaAllotment.Value = Nothing
        Me.inm_HihokensyaAllotment.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'grp_MeisaiInfo
        '
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader1)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_UnitAge)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader2)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_ServiceCount)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IComment1)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_Seigen)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader3)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader3_HoubetsuNo1)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader3_HoubetsuNo2)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader3_HoubetsuNo3)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_PublicExpenseCount1)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_PublicExpenseCount2)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_PublicExpenseCount3)
        Me.grp_MeisaiInfo.Controls.Add(Me.lbl_IHeader4)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_PublicExpenseServiceUnitage1)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_PublicExpenseServiceUnitage2)
        Me.grp_MeisaiInfo.Controls.Add(Me.inm_PublicExpenseServiceUnitage3)
        Me.grp_MeisaiInfo.Controls.Add(Me.grp_Comment)
        Me.grp_MeisaiInfo.Location = New System.Drawing.Point(278, 164)
        Me.grp_MeisaiInfo.Name = "grp_MeisaiInfo"
        Me.grp_MeisaiInfo.Size = New System.Drawing.Size(531, 190)
        Me.grp_MeisaiInfo.TabIndex = 10
        Me.grp_MeisaiInfo.TabStop = False
        Me.grp_MeisaiInfo.Text = "明細情報入力"
        '
        'lbl_IHeader1
        '
        Me.lbl_IHeader1.Location = New System.Drawing.Point(8, 18)
        Me.lbl_IHeader1.Name = "lbl_IHeader1"
        Me.lbl_IHeader1.Size = New System.Drawing.Size(82, 20)
        Me.lbl_IHeader1.TabIndex = 0
        Me.lbl_IHeader1.Text = "単位"
        Me.lbl_IHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_UnitAge
        '
        Me.inm_UnitAge.Enabled = False
        Me.inm_UnitAge.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {3, 0}
        Me.inm_UnitAge.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField1, NumberIntegerPartDisplayField3})
        Me.inm_UnitAge.DropDown.AllowDrop = False
        Me.inm_UnitAge.Fields.DecimalPart.MaxDigits = 0
        Me.inm_UnitAge.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_UnitAge.Fields.IntegerPart.MaxDigits = 5
        Me.inm_UnitAge.Location = New System.Drawing.Point(92, 18)
        Me.inm_UnitAge.Name = "inm_UnitAge"
        Me.inm_UnitAge.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.inm_UnitAge.Size = New System.Drawing.Size(65, 20)
        Me.inm_UnitAge.TabIndex = 1
        Me.inm_UnitAge.Value = Nothing
        Me.inm_UnitAge.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_IHeader2
        '
        Me.lbl_IHeader2.Location = New System.Drawing.Point(8, 40)
        Me.lbl_IHeader2.Name = "lbl_IHeader2"
        Me.lbl_IHeader2.Size = New System.Drawing.Size(82, 20)
        Me.lbl_IHeader2.TabIndex = 2
        Me.lbl_IHeader2.Text = "日数・回数"
        Me.lbl_IHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_ServiceCount
        '
        Me.inm_ServiceCount.Enabled = False
        Me.inm_ServiceCount.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField4.GroupSizes = New Integer() {0}
        Me.inm_ServiceCount.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField4})
        Me.inm_ServiceCount.DropDown.AllowDrop = False
        Me.inm_ServiceCount.Fields.DecimalPart.MaxDigits = 0
        Me.inm_ServiceCount.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_ServiceCount.Fields.IntegerPart.MaxDigits = 2
        Me.inm_ServiceCount.Location = New System.Drawing.Point(92, 40)
        Me.inm_ServiceCount.Name = "inm_ServiceCount"
        Me.inm_ServiceCount.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.inm_ServiceCount.Size = New System.Drawing.Size(30, 20)
        Me.inm_ServiceCount.TabIndex = 3
        Me.inm_ServiceCount.Value = Nothing
        Me.inm_ServiceCount.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_IComment1
        '
        Me.lbl_IComment1.Location = New System.Drawing.Point(124, 40)
        Me.lbl_IComment1.Name = "lbl_IComment1"
        Me.lbl_IComment1.Size = New System.Drawing.Size(98, 20)
        Me.lbl_IComment1.TabIndex = 4
        Me.lbl_IComment1.Text = "→ ※制限回数"
        Me.lbl_IComment1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_IComment1.Visible = False
        '
        'lbl_Seigen
        '
        Me.lbl_Seigen.Location = New System.Drawing.Point(222, 40)
        Me.lbl_Seigen.Name = "lbl_Seigen"
        Me.lbl_Seigen.Size = New System.Drawing.Size(35, 20)
        Me.lbl_Seigen.TabIndex = 5
        Me.lbl_Seigen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader3
        '
        Me.lbl_IHeader3.Location = New System.Drawing.Point(8, 62)
        Me.lbl_IHeader3.Name = "lbl_IHeader3"
        Me.lbl_IHeader3.Size = New System.Drawing.Size(82, 42)
        Me.lbl_IHeader3.TabIndex = 6
        Me.lbl_IHeader3.Text = "公費 日数・回数"
        Me.lbl_IHeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHeader3_HoubetsuNo1
        '
        Me.lbl_IHeader3_HoubetsuNo1.Location = New System.Drawing.Point(92, 62)
        Me.lbl_IHeader3_HoubetsuNo1.Name = "lbl_IHeader3_HoubetsuNo1"
        Me.lbl_IHeader3_HoubetsuNo1.Size = New System.Drawing.Size(55, 20)
        Me.lbl_IHeader3_HoubetsuNo1.TabIndex = 7
        Me.lbl_IHeader3_HoubetsuNo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_IHeader3_HoubetsuNo2
        '
        Me.lbl_IHeader3_HoubetsuNo2.Location = New System.Drawing.Point(147, 62)
        Me.lbl_IHeader3_HoubetsuNo2.Name = "lbl_IHeader3_HoubetsuNo2"
        Me.lbl_IHeader3_HoubetsuNo2.Size = New System.Drawing.Size(55, 20)
        Me.lbl_IHeader3_HoubetsuNo2.TabIndex = 8
        Me.lbl_IHeader3_HoubetsuNo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_IHeader3_HoubetsuNo3
        '
        Me.lbl_IHeader3_HoubetsuNo3.Location = New System.Drawing.Point(202, 62)
        Me.lbl_IHeader3_HoubetsuNo3.Name = "lbl_IHeader3_HoubetsuNo3"
        Me.lbl_IHeader3_HoubetsuNo3.Size = New System.Drawing.Size(55, 20)
        Me.lbl_IHeader3_HoubetsuNo3.TabIndex = 9
        Me.lbl_IHeader3_HoubetsuNo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_PublicExpenseCount1
        '
        Me.inm_PublicExpenseCount1.Enabled = False
        Me.inm_PublicExpenseCount1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField5.GroupSizes = New Integer() {0}
        Me.inm_PublicExpenseCount1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField5})
        Me.inm_PublicExpenseCount1.DropDown.AllowDrop = False
        Me.inm_PublicExpenseCount1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseCount1.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_PublicExpenseCount1.Fields.IntegerPart.MaxDigits = 2
        Me.inm_PublicExpenseCount1.Location = New System.Drawing.Point(92, 84)
        Me.inm_PublicExpenseCount1.Name = "inm_PublicExpenseCount1"
        Me.inm_PublicExpenseCount1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.inm_PublicExpenseCount1.Size = New System.Drawing.Size(55, 20)
        Me.inm_PublicExpenseCount1.TabIndex = 10
        Me.inm_PublicExpenseCount1.Value = Nothing
        Me.inm_PublicExpenseCount1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_PublicExpenseCount2
        '
        Me.inm_PublicExpenseCount2.Enabled = False
        Me.inm_PublicExpenseCount2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField6.GroupSizes = New Integer() {0}
        Me.inm_PublicExpenseCount2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField6})
        Me.inm_PublicExpenseCount2.DropDown.AllowDrop = False
        Me.inm_PublicExpenseCount2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseCount2.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_PublicExpenseCount2.Fields.IntegerPart.MaxDigits = 2
        Me.inm_PublicExpenseCount2.Location = New System.Drawing.Point(147, 84)
        Me.inm_PublicExpenseCount2.Name = "inm_PublicExpenseCount2"
        Me.inm_PublicExpenseCount2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.inm_PublicExpenseCount2.Size = New System.Drawing.Size(55, 20)
        Me.inm_PublicExpenseCount2.TabIndex = 11
        Me.inm_PublicExpenseCount2.Value = Nothing
        Me.inm_PublicExpenseCount2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_PublicExpenseCount3
        '
        Me.inm_PublicExpenseCount3.Enabled = False
        Me.inm_PublicExpenseCount3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField7.GroupSizes = New Integer() {0}
        Me.inm_PublicExpenseCount3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField7})
        Me.inm_PublicExpenseCount3.DropDown.AllowDrop = False
        Me.inm_PublicExpenseCount3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseCount3.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_PublicExpenseCount3.Fields.IntegerPart.MaxDigits = 2
        Me.inm_PublicExpenseCount3.Location = New System.Drawing.Point(202, 84)
        Me.inm_PublicExpenseCount3.Name = "inm_PublicExpenseCount3"
        Me.inm_PublicExpenseCount3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.inm_PublicExpenseCount3.Size = New System.Drawing.Size(55, 20)
        Me.inm_PublicExpenseCount3.TabIndex = 12
        Me.inm_PublicExpenseCount3.Value = Nothing
        Me.inm_PublicExpenseCount3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_IHeader4
        '
        Me.lbl_IHeader4.Location = New System.Drawing.Point(8, 106)
        Me.lbl_IHeader4.Name = "lbl_IHeader4"
        Me.lbl_IHeader4.Size = New System.Drawing.Size(82, 20)
        Me.lbl_IHeader4.TabIndex = 13
        Me.lbl_IHeader4.Text = "公費単位数"
        Me.lbl_IHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_PublicExpenseServiceUnitage1
        '
        Me.inm_PublicExpenseServiceUnitage1.Enabled = False
        Me.inm_PublicExpenseServiceUnitage1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField8.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseServiceUnitage1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField8})
        Me.inm_PublicExpenseServiceUnitage1.DropDown.AllowDrop = False
        Me.inm_PublicExpenseServiceUnitage1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseServiceUnitage1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseServiceUnitage1.Fields.IntegerPart.MaxDigits = 5
        Me.inm_PublicExpenseServiceUnitage1.Location = New System.Drawing.Point(92, 106)
        Me.inm_PublicExpenseServiceUnitage1.Name = "inm_PublicExpenseServiceUnitage1"
        Me.inm_PublicExpenseServiceUnitage1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton16})
        Me.inm_PublicExpenseServiceUnitage1.Size = New System.Drawing.Size(55, 20)
        Me.inm_PublicExpenseServiceUnitage1.TabIndex = 14
        Me.inm_PublicExpenseServiceUnitage1.Value = Nothing
        Me.inm_PublicExpenseServiceUnitage1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_PublicExpenseServiceUnitage2
        '
        Me.inm_PublicExpenseServiceUnitage2.Enabled = False
        Me.inm_PublicExpenseServiceUnitage2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField9.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseServiceUnitage2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField9})
        Me.inm_PublicExpenseServiceUnitage2.DropDown.AllowDrop = False
        Me.inm_PublicExpenseServiceUnitage2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseServiceUnitage2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseServiceUnitage2.Fields.IntegerPart.MaxDigits = 5
        Me.inm_PublicExpenseServiceUnitage2.Location = New System.Drawing.Point(147, 106)
        Me.inm_PublicExpenseServiceUnitage2.Name = "inm_PublicExpenseServiceUnitage2"
        Me.inm_PublicExpenseServiceUnitage2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton15})
        Me.inm_PublicExpenseServiceUnitage2.Size = New System.Drawing.Size(55, 20)
        Me.inm_PublicExpenseServiceUnitage2.TabIndex = 15
        Me.inm_PublicExpenseServiceUnitage2.Value = Nothing
        Me.inm_PublicExpenseServiceUnitage2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_PublicExpenseServiceUnitage3
        '
        Me.inm_PublicExpenseServiceUnitage3.Enabled = False
        Me.inm_PublicExpenseServiceUnitage3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField10.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseServiceUnitage3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField10})
        Me.inm_PublicExpenseServiceUnitage3.DropDown.AllowDrop = False
        Me.inm_PublicExpenseServiceUnitage3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PublicExpenseServiceUnitage3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_PublicExpenseServiceUnitage3.Fields.IntegerPart.MaxDigits = 5
        Me.inm_PublicExpenseServiceUnitage3.Location = New System.Drawing.Point(202, 106)
        Me.inm_PublicExpenseServiceUnitage3.Name = "inm_PublicExpenseServiceUnitage3"
        Me.inm_PublicExpenseServiceUnitage3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton12})
        Me.inm_PublicExpenseServiceUnitage3.Size = New System.Drawing.Size(55, 20)
        Me.inm_PublicExpenseServiceUnitage3.TabIndex = 16
        Me.inm_PublicExpenseServiceUnitage3.Value = Nothing
        Me.inm_PublicExpenseServiceUnitage3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'grp_Comment
        '
        Me.grp_Comment.Controls.Add(Me.lbl_CHeader1)
        Me.grp_Comment.Controls.Add(Me.inm_CTime)
        Me.grp_Comment.Controls.Add(Me.lbl_CHeader2)
        Me.grp_Comment.Controls.Add(Me.imsk_RecapitulationDate)
        Me.grp_Comment.Controls.Add(Me.lbl_CHeader3)
        Me.grp_Comment.Controls.Add(Me.icn_TaniBox)
        Me.grp_Comment.Controls.Add(Me.lbl_CHeader4)
        Me.grp_Comment.Controls.Add(Me.inm_CDiscount)
        Me.grp_Comment.Controls.Add(Me.lbl_TasyoSitsuReason)
        Me.grp_Comment.Controls.Add(Me.icmb_TasyoSitsuReason)
        Me.grp_Comment.Controls.Add(Me.lbl_FukushiCode)
        Me.grp_Comment.Controls.Add(Me.imsk_FukushiNo)
        Me.grp_Comment.Location = New System.Drawing.Point(262, 12)
        Me.grp_Comment.Name = "grp_Comment"
        Me.grp_Comment.Size = New System.Drawing.Size(263, 172)
        Me.grp_Comment.TabIndex = 17
        Me.grp_Comment.TabStop = False
        Me.grp_Comment.Text = "摘要"
        '
        'lbl_CHeader1
        '
        Me.lbl_CHeader1.Location = New System.Drawing.Point(6, 16)
        Me.lbl_CHeader1.Name = "lbl_CHeader1"
        Me.lbl_CHeader1.Size = New System.Drawing.Size(100, 20)
        Me.lbl_CHeader1.TabIndex = 0
        Me.lbl_CHeader1.Text = "所要時間"
        Me.lbl_CHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_CTime
        '
        Me.inm_CTime.Enabled = False
        Me.inm_CTime.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField11.GroupSizes = New Integer() {0}
        Me.inm_CTime.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField11})
        Me.inm_CTime.DropDown.AllowDrop = False
        Me.inm_CTime.Fields.DecimalPart.MaxDigits = 0
        Me.inm_CTime.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_CTime.Fields.IntegerPart.MaxDigits = 4
        Me.inm_CTime.Location = New System.Drawing.Point(108, 16)
        Me.inm_CTime.Name = "inm_CTime"
        Me.inm_CTime.Size = New System.Drawing.Size(52, 20)
        Me.inm_CTime.TabIndex = 1
        Me.inm_CTime.Value = Nothing
        Me.inm_CTime.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_CHeader2
        '
        Me.lbl_CHeader2.Location = New System.Drawing.Point(6, 38)
        Me.lbl_CHeader2.Name = "lbl_CHeader2"
        Me.lbl_CHeader2.Size = New System.Drawing.Size(100, 20)
        Me.lbl_CHeader2.TabIndex = 2
        Me.lbl_CHeader2.Text = "その他(日付等)"
        Me.lbl_CHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imsk_RecapitulationDate
        '
        Me.imsk_RecapitulationDate.Enabled = False
        MaskPatternField3.MaxLength = 20
        MaskPatternField3.MinLength = 0
        MaskPatternField3.Pattern = "\H^\042\054"
        Me.imsk_RecapitulationDate.Fields.AddRange(New GrapeCity.Win.Editors.Fields.MaskField() {MaskPatternField3})
        Me.imsk_RecapitulationDate.Location = New System.Drawing.Point(108, 38)
        Me.imsk_RecapitulationDate.Name = "imsk_RecapitulationDate"
        Me.imsk_RecapitulationDate.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.imsk_RecapitulationDate.Size = New System.Drawing.Size(150, 20)
        Me.imsk_RecapitulationDate.TabIndex = 3
        '
        'lbl_CHeader3
        '
        Me.lbl_CHeader3.Location = New System.Drawing.Point(6, 62)
        Me.lbl_CHeader3.Name = "lbl_CHeader3"
        Me.lbl_CHeader3.Size = New System.Drawing.Size(100, 20)
        Me.lbl_CHeader3.TabIndex = 4
        Me.lbl_CHeader3.Text = "単位数単価"
        Me.lbl_CHeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icn_TaniBox
        '
        Me.icn_TaniBox.Controls.Add(Me.rdo_CTaniLeft)
        Me.icn_TaniBox.Controls.Add(Me.rdo_CTaniRight)
        Me.icn_TaniBox.Enabled = False
        Me.icn_TaniBox.Location = New System.Drawing.Point(108, 59)
        Me.icn_TaniBox.Name = "icn_TaniBox"
        Me.icn_TaniBox.Size = New System.Drawing.Size(150, 24)
        Me.icn_TaniBox.TabIndex = 5
        '
        'rdo_CTaniLeft
        '
        Me.rdo_CTaniLeft.Location = New System.Drawing.Point(4, 3)
        Me.rdo_CTaniLeft.Name = "rdo_CTaniLeft"
        Me.rdo_CTaniLeft.Size = New System.Drawing.Size(70, 18)
        Me.rdo_CTaniLeft.TabIndex = 0
        Me.rdo_CTaniLeft.Text = "(標準)"
        Me.rdo_CTaniLeft.UseVisualStyleBackColor = True
        '
        'rdo_CTaniRight
        '
        Me.rdo_CTaniRight.Location = New System.Drawing.Point(80, 3)
        Me.rdo_CTaniRight.Name = "rdo_CTaniRight"
        Me.rdo_CTaniRight.Size = New System.Drawing.Size(60, 18)
        Me.rdo_CTaniRight.TabIndex = 1
        Me.rdo_CTaniRight.Text = "ST"
        Me.rdo_CTaniRight.UseVisualStyleBackColor = True
        '
        'lbl_CHeader4
        '
        Me.lbl_CHeader4.Location = New System.Drawing.Point(6, 86)
        Me.lbl_CHeader4.Name = "lbl_CHeader4"
        Me.lbl_CHeader4.Size = New System.Drawing.Size(100, 20)
        Me.lbl_CHeader4.TabIndex = 6
        Me.lbl_CHeader4.Text = "割引率"
        Me.lbl_CHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_CDiscount
        '
        Me.inm_CDiscount.Enabled = False
        Me.inm_CDiscount.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField12.GroupSizes = New Integer() {0}
        Me.inm_CDiscount.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField12})
        Me.inm_CDiscount.DropDown.AllowDrop = False
        Me.inm_CDiscount.Fields.DecimalPart.MaxDigits = 0
        Me.inm_CDiscount.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_CDiscount.Fields.IntegerPart.MaxDigits = 2
        Me.inm_CDiscount.Location = New System.Drawing.Point(108, 86)
        Me.inm_CDiscount.Name = "inm_CDiscount"
        Me.inm_CDiscount.Size = New System.Drawing.Size(52, 20)
        Me.inm_CDiscount.TabIndex = 7
        Me.inm_CDiscount.Value = Nothing
        Me.inm_CDiscount.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_TasyoSitsuReason
        '
        Me.lbl_TasyoSitsuReason.Location = New System.Drawing.Point(6, 108)
        Me.lbl_TasyoSitsuReason.Name = "lbl_TasyoSitsuReason"
        Me.lbl_TasyoSitsuReason.Size = New System.Drawing.Size(100, 20)
        Me.lbl_TasyoSitsuReason.TabIndex = 8
        Me.lbl_TasyoSitsuReason.Text = "多床室適用理由"
        Me.lbl_TasyoSitsuReason.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_TasyoSitsuReason
        '
        Me.icmb_TasyoSitsuReason.Enabled = False
        Me.icmb_TasyoSitsuReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_TasyoSitsuReason.Location = New System.Drawing.Point(108, 108)
        Me.icmb_TasyoSitsuReason.Name = "icmb_TasyoSitsuReason"
        Me.icmb_TasyoSitsuReason.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.icmb_TasyoSitsuReason.Size = New System.Drawing.Size(150, 20)
        Me.icmb_TasyoSitsuReason.TabIndex = 9
        '
        'lbl_FukushiCode
        '
        Me.lbl_FukushiCode.Location = New System.Drawing.Point(6, 130)
        Me.lbl_FukushiCode.Name = "lbl_FukushiCode"
        Me.lbl_FukushiCode.Size = New System.Drawing.Size(100, 20)
        Me.lbl_FukushiCode.TabIndex = 10
        Me.lbl_FukushiCode.Text = "福祉用具コード"
        Me.lbl_FukushiCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imsk_FukushiNo
        '
        Me.imsk_FukushiNo.Enabled = False
        MaskPatternField4.MaxLength = 20
        MaskPatternField4.MinLength = 0
        MaskPatternField4.Pattern = "\H^\042\054"
        Me.imsk_FukushiNo.Fields.AddRange(New GrapeCity.Win.Editors.Fields.MaskField() {MaskPatternField4})
        Me.imsk_FukushiNo.Location = New System.Drawing.Point(108, 130)
        Me.imsk_FukushiNo.Name = "imsk_FukushiNo"
        Me.imsk_FukushiNo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.imsk_FukushiNo.Size = New System.Drawing.Size(150, 20)
        Me.imsk_FukushiNo.TabIndex = 11
        '
        'btn_Down
        '
        Me.btn_Down.Enabled = False
        Me.btn_Down.Location = New System.Drawing.Point(300, 358)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(110, 28)
        Me.btn_Down.TabIndex = 11
        Me.btn_Down.Text = "↓ 登録"
        Me.btn_Down.UseVisualStyleBackColor = True
        '
        'btn_Up
        '
        Me.btn_Up.Location = New System.Drawing.Point(420, 358)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(110, 28)
        Me.btn_Up.TabIndex = 12
        Me.btn_Up.Text = "↑ 修正"
        Me.btn_Up.UseVisualStyleBackColor = True
        '
        'btn_Delete
        '
        Me.btn_Delete.Location = New System.Drawing.Point(709, 358)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(100, 28)
        Me.btn_Delete.TabIndex = 13
        Me.btn_Delete.Text = "行削除"
        Me.btn_Delete.UseVisualStyleBackColor = True
        '
        'grp_MeisaiInfoList
        '
        Me.grp_MeisaiInfoList.Controls.Add(Me.lbl_HoubetsuNo1)
        Me.grp_MeisaiInfoList.Controls.Add(Me.lbl_HoubetsuNo2)
        Me.grp_MeisaiInfoList.Controls.Add(Me.lbl_HoubetsuNo3)
        Me.grp_MeisaiInfoList.Controls.Add(Me.lbl_Kensu)
        Me.grp_MeisaiInfoList.Controls.Add(Me.lbl_Number)
        Me.grp_MeisaiInfoList.Controls.Add(Me.spr_MeisaiList)
        Me.grp_MeisaiInfoList.Location = New System.Drawing.Point(278, 390)
        Me.grp_MeisaiInfoList.Name = "grp_MeisaiInfoList"
        Me.grp_MeisaiInfoList.Size = New System.Drawing.Size(531, 205)
        Me.grp_MeisaiInfoList.TabIndex = 14
        Me.grp_MeisaiInfoList.TabStop = False
        Me.grp_MeisaiInfoList.Text = "明細情報一覧"
        '
        'lbl_HoubetsuNo1
        '
        Me.lbl_HoubetsuNo1.Location = New System.Drawing.Point(8, 16)
        Me.lbl_HoubetsuNo1.Name = "lbl_HoubetsuNo1"
        Me.lbl_HoubetsuNo1.Size = New System.Drawing.Size(80, 18)
        Me.lbl_HoubetsuNo1.TabIndex = 0
        Me.lbl_HoubetsuNo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HoubetsuNo2
        '
        Me.lbl_HoubetsuNo2.Location = New System.Drawing.Point(90, 16)
        Me.lbl_HoubetsuNo2.Name = "lbl_HoubetsuNo2"
        Me.lbl_HoubetsuNo2.Size = New System.Drawing.Size(80, 18)
        Me.lbl_HoubetsuNo2.TabIndex = 1
        Me.lbl_HoubetsuNo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HoubetsuNo3
        '
        Me.lbl_HoubetsuNo3.Location = New System.Drawing.Point(172, 16)
        Me.lbl_HoubetsuNo3.Name = "lbl_HoubetsuNo3"
        Me.lbl_HoubetsuNo3.Size = New System.Drawing.Size(80, 18)
        Me.lbl_HoubetsuNo3.TabIndex = 2
        Me.lbl_HoubetsuNo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kensu
        '
        Me.lbl_Kensu.Location = New System.Drawing.Point(380, 16)
        Me.lbl_Kensu.Name = "lbl_Kensu"
        Me.lbl_Kensu.Size = New System.Drawing.Size(70, 18)
        Me.lbl_Kensu.TabIndex = 3
        Me.lbl_Kensu.Text = "登録件数："
        Me.lbl_Kensu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Number
        '
        Me.lbl_Number.Location = New System.Drawing.Point(452, 16)
        Me.lbl_Number.Name = "lbl_Number"
        Me.lbl_Number.Size = New System.Drawing.Size(70, 18)
        Me.lbl_Number.TabIndex = 4
        Me.lbl_Number.Text = "0 件"
        Me.lbl_Number.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spr_MeisaiList
        '
        Me.spr_MeisaiList.Location = New System.Drawing.Point(6, 38)
        Me.spr_MeisaiList.Name = "spr_MeisaiList"
        Me.spr_MeisaiList.Size = New System.Drawing.Size(519, 160)
        Me.spr_MeisaiList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_MeisaiList_Sheet1})
        Me.spr_MeisaiList.TabIndex = 5
        '
        'spr_MeisaiList_Sheet1
        '
        Me.spr_MeisaiList_Sheet1.Reset()
        Me.spr_MeisaiList_Sheet1.SheetName = "Sheet1"
        Me.spr_MeisaiList_Sheet1.ColumnCount = 13
        Me.spr_MeisaiList_Sheet1.RowCount = 0
        Me.spr_MeisaiList_Sheet1.Columns.Get(0).Label = "コード"
        Me.spr_MeisaiList_Sheet1.Columns.Get(0).Width = 62.0!
        Me.spr_MeisaiList_Sheet1.Columns.Get(1).Label = "単位"
        Me.spr_MeisaiList_Sheet1.Columns.Get(1).Width = 60.0!
        Me.spr_MeisaiList_Sheet1.Columns.Get(2).Label = "回数"
        Me.spr_MeisaiList_Sheet1.Columns.Get(2).Width = 30.0!
        Me.spr_MeisaiList_Sheet1.Columns.Get(3).Label = "単位数"
        Me.spr_MeisaiList_Sheet1.Columns.Get(3).Width = 60.0!
        Me.spr_MeisaiList_Sheet1.Columns.Get(4).Label = "公費1回数"
        Me.spr_MeisaiList_Sheet1.Columns.Get(4).Width = 30.0!
        Me.spr_MeisaiList_Sheet1.Columns.Get(5).Label = "公費1単位数"
        Me.spr_MeisaiList_Sheet1.Columns.Get(5).Width = 60.0!
        Me.spr_MeisaiList_Sheet1.Columns.Get(6).Label = "公費2回数"
        Me.spr_MeisaiList_Sheet1.Columns.Get(6).Width = 30.0!
        Me.spr_MeisaiList_Sheet1.Columns.Get(7).Label = "公費2単位数"
        Me.spr_MeisaiList_Sheet1.Columns.Get(7).Width = 60.0!
        Me.spr_MeisaiList_Sheet1.Columns.Get(8).Label = "公費3回数"
        Me.spr_MeisaiList_Sheet1.Columns.Get(8).Width = 30.0!
        Me.spr_MeisaiList_Sheet1.Columns.Get(9).Label = "公費3単位数"
        Me.spr_MeisaiList_Sheet1.Columns.Get(9).Width = 60.0!
        Me.spr_MeisaiList_Sheet1.Columns.Get(10).Label = "施設所在保険者"
        Me.spr_MeisaiList_Sheet1.Columns.Get(10).Width = 70.0!
        Me.spr_MeisaiList_Sheet1.Columns.Get(11).Label = "摘要"
        Me.spr_MeisaiList_Sheet1.Columns.Get(11).Width = 130.0!
        Me.spr_MeisaiList_Sheet1.Columns.Get(12).Label = "DetailInfo"
        Me.spr_MeisaiList_Sheet1.Columns.Get(12).Visible = False
        Me.spr_MeisaiList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_MeisaiList_Sheet1.RowHeader.Visible = False
        Me.spr_MeisaiList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        '
        'ctrl_ScreenSwitchControl
        '
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(447, 599)
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl.ScreenType.Meisai
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(354, 21)
        Me.ctrl_ScreenSwitchControl.TabIndex = 15
        '
        'MeisaiControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tab_List)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmb_ShisetsuInsurance)
        Me.Controls.Add(Me.lbl_Header1)
        Me.Controls.Add(Me.imsk_ServiceCode)
        Me.Controls.Add(Me.btn_Decision)
        Me.Controls.Add(Me.lbl_Dummy)
        Me.Controls.Add(Me.lbl_ServiceMeisyo)
        Me.Controls.Add(Me.grp_Info)
        Me.Controls.Add(Me.grp_MeisaiInfo)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.grp_MeisaiInfoList)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Name = "MeisaiControl"
        Me.Size = New System.Drawing.Size(814, 628)
        CType(Me.spr_MeisaiList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_MeisaiList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imsk_FukushiNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_TasyoSitsuReason, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_CDiscount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imsk_RecapitulationDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_CTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseServiceUnitage3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseServiceUnitage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseServiceUnitage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseCount3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseCount2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PublicExpenseCount1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_ServiceCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_UnitAge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_HihokensyaAllotment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_CareRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imsk_ServiceCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmb_ShisetsuInsurance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_ExternalService, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_ServiceKindCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_MeisaiInfoList.ResumeLayout(False)
        Me.grp_MeisaiInfoList.PerformLayout()
        Me.icn_TaniBox.ResumeLayout(False)
        Me.icn_TaniBox.PerformLayout()
        Me.grp_Comment.ResumeLayout(False)
        Me.grp_Comment.PerformLayout()
        Me.grp_MeisaiInfo.ResumeLayout(False)
        Me.grp_MeisaiInfo.PerformLayout()
        Me.grp_Info.ResumeLayout(False)
        Me.grp_Info.PerformLayout()
        Me.tab_p_ServiceCode.ResumeLayout(False)
        Me.tab_p_ServiceCode.PerformLayout()
        Me.tab_p_Guide.ResumeLayout(False)
        Me.tab_p_Guide.PerformLayout()
        Me.tab_List.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub



    Public Sub New()
        observable = New InvoiceObservable()
        flgNext = False
        addressInsuranceNoFlag = False
        optionCondition = Nothing
        searchCondition = Nothing
        InitializeComponent()
    End Sub

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents tab_List As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_ServiceCode As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents lbl_testcount As System.Windows.Forms.Label
    Friend WithEvents btn_RetrievalButton As System.Windows.Forms.Button
    Friend WithEvents icmb_ServiceKindCode As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents chk_Kagensan As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_ExternalService As System.Windows.Forms.Label
    Friend WithEvents icmb_ExternalService As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton13 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents spr_List As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_List_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btn_Input As System.Windows.Forms.Button
    Friend WithEvents btn_Decision As System.Windows.Forms.Button
    Friend WithEvents lbl_Header1 As System.Windows.Forms.Label
    Friend WithEvents rdo_CTaniLeft As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_CTaniRight As System.Windows.Forms.RadioButton
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ctrl_Title As TitleControl
    Friend WithEvents imsk_FukushiNo As GrapeCity.Win.Editors.GcMask
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents imsk_RecapitulationDate As GrapeCity.Win.Editors.GcMask
    Friend WithEvents icmb_TasyoSitsuReason As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents lbl_FukushiCode As System.Windows.Forms.Label
    Friend WithEvents lbl_CHeader4 As System.Windows.Forms.Label
    Friend WithEvents lbl_CHeader3 As System.Windows.Forms.Label
    Friend WithEvents lbl_CHeader2 As System.Windows.Forms.Label
    Friend WithEvents inm_CTime As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents lbl_CHeader1 As System.Windows.Forms.Label
    Friend WithEvents inm_CDiscount As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents icn_TaniBox As GrapeCity.Win.Containers.GcContainer
    Friend WithEvents lbl_TasyoSitsuReason As System.Windows.Forms.Label
    Friend WithEvents ctrl_ScreenSwitchControl As ScreenSwitchControl
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents inm_UnitAge As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseCount3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseCount2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseCount1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_ServiceCount As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents imsk_ServiceCode As GrapeCity.Win.Editors.GcMask
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents lbl_Number As System.Windows.Forms.Label
    Friend WithEvents lbl_Kensu As System.Windows.Forms.Label
    Friend WithEvents lbl_HoubetsuNo2 As System.Windows.Forms.Label
    Friend WithEvents lbl_HoubetsuNo1 As System.Windows.Forms.Label
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents grp_MeisaiInfoList As System.Windows.Forms.GroupBox
    Friend WithEvents spr_MeisaiList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_MeisaiList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_HoubetsuNo3 As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceMeisyo As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceName As System.Windows.Forms.Label
    Friend WithEvents grp_Info As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Seigen As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader3_HoubetsuNo3 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader3_HoubetsuNo2 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader3_HoubetsuNo1 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader3 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader2 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader1 As System.Windows.Forms.Label
    Friend WithEvents grp_MeisaiInfo As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Comment As System.Windows.Forms.GroupBox
    Friend WithEvents inm_HihokensyaAllotment As GrapeCity.Win.Editors.GcNumber

End Class
End Namespace
