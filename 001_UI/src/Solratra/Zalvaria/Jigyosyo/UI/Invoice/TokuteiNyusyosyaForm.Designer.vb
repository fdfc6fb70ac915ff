Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Class TokuteiNyusyosyaForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField5 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField6 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField7 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField8 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField9 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess3 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange3 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField10 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange4 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField11 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess5 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange5 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField12 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField13 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField14 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField15 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess6 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange6 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton()
        Me.DropDownButton12 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_GokeiHobetsu3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.DropDownButton11 = New GrapeCity.Win.Editors.DropDownButton()
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator()
        Me.lbl_GokeiHobetsu3 = New System.Windows.Forms.Label()
        Me.lbl_GokeiHobetsu1 = New System.Windows.Forms.Label()
        Me.lbl_GokeiHobetsu2 = New System.Windows.Forms.Label()
        Me.lbl_Kigo1 = New System.Windows.Forms.Label()
        Me.inm_HiyoGaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_HiyoGaku = New System.Windows.Forms.Label()
        Me.inm_HokenSeikyuGaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.lbl_Kigo5 = New System.Windows.Forms.Label()
        Me.lbl_GokeiHnninFtnGk1 = New System.Windows.Forms.Label()
        Me.lbl_GokeiHnninFtnGk2 = New System.Windows.Forms.Label()
        ' 本人負担額合計は0から始める（ValueChangedはStyleInvoiceを読むので、ハンドラがつく前に設定する）
        Me.inm_GokeiHnninFtnGk1 = New GrapeCity.Win.Editors.GcNumber(Me.components) With {.Value = 0}
        Me.inm_GokeiHnninFtnGk2 = New GrapeCity.Win.Editors.GcNumber(Me.components) With {.Value = 0}
        Me.DropDownButton13 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_HokenSeikyu = New System.Windows.Forms.Label()
        Me.lbl_Kigo2 = New System.Windows.Forms.Label()
        Me.lbl_Kigo3 = New System.Windows.Forms.Label()
        Me.grp_TNKSGoukei = New System.Windows.Forms.GroupBox()
        Me.lbl_Line2 = New System.Windows.Forms.Label()
        Me.inm_GokeiHobetsu1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_GokeiHobetsu2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Kigo4 = New System.Windows.Forms.Label()
        Me.inm_GokeiHnninFtnGk3 = New GrapeCity.Win.Editors.GcNumber(Me.components) With {.Value = 0}
        Me.DropDownButton14 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_GokeiHnninFtnGk3 = New System.Windows.Forms.Label()
        Me.lbl_Line3 = New System.Windows.Forms.Label()
        Me.lbl_Kigo6 = New System.Windows.Forms.Label()
        Me.lbl_RiyosyaFtn = New System.Windows.Forms.Label()
        Me.inm_RiyosyaFtn = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton()
        Me.TitleControl1 = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.TitleControl()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.btn_Up = New System.Windows.Forms.Button()
        Me.btn_Down = New System.Windows.Forms.Button()
        Me.btn_Right = New System.Windows.Forms.Button()
        Me.tab_List = New GrapeCity.Win.Containers.GcTabControl()
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage()
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser()
        Me.tab_p_ServiceCodeList = New GrapeCity.Win.Containers.GcTabPage()
        Me.spr_ServiceList = New FarPoint.Win.Spread.FpSpread()
        Me.spr_ServiceList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btn_AutoCreate = New System.Windows.Forms.Button()
        Me.inm_Kohi1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_TeikyoDaysuu = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_FtnGendoGaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_HiyoTnk = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_Kohi2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Kohi3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.btn_Back = New System.Windows.Forms.Button()
        Me.grp_TNNyuryoku = New System.Windows.Forms.GroupBox()
        Me.lbl_ServiceName = New System.Windows.Forms.Label()
        Me.lbl_ServiceNamae = New System.Windows.Forms.Label()
        Me.lbl_ServiceCodeItem = New System.Windows.Forms.Label()
        Me.lbl_KohiDaysuu = New System.Windows.Forms.Label()
        Me.lbl_TeikyoDaysuu = New System.Windows.Forms.Label()
        Me.lbl_FtnGendoGaku = New System.Windows.Forms.Label()
        Me.lbl_HiyoTnk = New System.Windows.Forms.Label()
        Me.lbl_Line1 = New System.Windows.Forms.Label()
        Me.lbl_ServiceCode = New System.Windows.Forms.Label()
        Me.lbl_Hobetsu3 = New System.Windows.Forms.Label()
        Me.lbl_Hobetsu1 = New System.Windows.Forms.Label()
        Me.lbl_Hobetsu2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_Number = New System.Windows.Forms.Label()
        Me.lbl_HokenGaku = New System.Windows.Forms.Label()
        Me.grp_TNIchiran = New System.Windows.Forms.GroupBox()
        Me.lbl_Kensu = New System.Windows.Forms.Label()
        Me.lbl_IchiranHobetsu3 = New System.Windows.Forms.Label()
        Me.lbl_IchiranHobetsu1 = New System.Windows.Forms.Label()
        Me.lbl_IchiranHobetsu2 = New System.Windows.Forms.Label()
        Me.spr_TNIchiran = New FarPoint.Win.Spread.FpSpread()
        Me.spr_TNIchiran_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btn_KingakuHosei = New System.Windows.Forms.Button()
        Me.btn_RowDelete = New System.Windows.Forms.Button()
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_ServiceList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_HiyoTnk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_FtnGendoGaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TeikyoDaysuu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kohi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kohi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Kohi3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_TNIchiran, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_TNIchiran_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_HiyoGaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_HokenSeikyuGaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_GokeiHobetsu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_GokeiHobetsu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_GokeiHobetsu3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_GokeiHnninFtnGk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_GokeiHnninFtnGk2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_GokeiHnninFtnGk3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_RiyosyaFtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_List.SuspendLayout()
        Me.tab_p_Guide.SuspendLayout()
        Me.tab_p_ServiceCodeList.SuspendLayout()
        Me.grp_TNNyuryoku.SuspendLayout()
        Me.grp_TNIchiran.SuspendLayout()
        Me.grp_TNKSGoukei.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitleControl1
        '
        Me.TitleControl1.Location = New System.Drawing.Point(6, 27)
        Me.TitleControl1.Name = "TitleControl1"
        Me.TitleControl1.Size = New System.Drawing.Size(836, 34)
        Me.TitleControl1.TabIndex = 0
        '
        'tab_List
        '
        Me.tab_List.Controls.Add(Me.tab_p_Guide)
        Me.tab_List.Controls.Add(Me.tab_p_ServiceCodeList)
        Me.tab_List.Location = New System.Drawing.Point(6, 67)
        Me.tab_List.Name = "tab_List"
        Me.tab_List.Size = New System.Drawing.Size(291, 185)
        Me.tab_List.TabIndex = 1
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
        'tab_p_ServiceCodeList
        '
        Me.tab_p_ServiceCodeList.Controls.Add(Me.spr_ServiceList)
        Me.tab_p_ServiceCodeList.Name = "tab_p_ServiceCodeList"
        Me.tab_p_ServiceCodeList.TabIndex = 1
        Me.tab_p_ServiceCodeList.Text = "サービス一覧"
        Me.tab_p_ServiceCodeList.UseVisualStyleBackColor = True
        '
        'spr_ServiceList
        '
        Me.spr_ServiceList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spr_ServiceList.Name = "spr_ServiceList"
        Me.spr_ServiceList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_ServiceList_Sheet1})
        Me.spr_ServiceList.TabIndex = 0
        '
        'spr_ServiceList_Sheet1
        '
        Me.spr_ServiceList_Sheet1.Reset()
        Me.spr_ServiceList_Sheet1.SheetName = "Sheet1"
        Me.spr_ServiceList_Sheet1.ColumnCount = 4
        Me.spr_ServiceList_Sheet1.RowCount = 0
        Me.spr_ServiceList_Sheet1.Columns.Get(0).Label = "コード"
        Me.spr_ServiceList_Sheet1.Columns.Get(0).Width = 60.0!
        Me.spr_ServiceList_Sheet1.Columns.Get(1).Label = "サービス名称"
        Me.spr_ServiceList_Sheet1.Columns.Get(1).Width = 160.0!
        Me.spr_ServiceList_Sheet1.Columns.Get(2).Label = ""
        Me.spr_ServiceList_Sheet1.Columns.Get(2).Width = 40.0!
        Me.spr_ServiceList_Sheet1.Columns.Get(3).Label = "Data"
        Me.spr_ServiceList_Sheet1.Columns.Get(3).Visible = False
        Me.spr_ServiceList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_ServiceList_Sheet1.RowHeader.Visible = False
        Me.spr_ServiceList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        '
        'btn_Right
        '
        Me.btn_Right.Location = New System.Drawing.Point(303, 147)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(43, 48)
        Me.btn_Right.TabIndex = 2
        Me.btn_Right.Text = "選択"
        Me.btn_Right.UseVisualStyleBackColor = True
        '
        'btn_AutoCreate
        '
        Me.btn_AutoCreate.Location = New System.Drawing.Point(352, 67)
        Me.btn_AutoCreate.Name = "btn_AutoCreate"
        Me.btn_AutoCreate.Size = New System.Drawing.Size(250, 30)
        Me.btn_AutoCreate.TabIndex = 3
        Me.btn_AutoCreate.Text = "明細情報画面の入力内容から自動作成"
        Me.btn_AutoCreate.UseVisualStyleBackColor = True
        '
        'grp_TNNyuryoku
        '
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_ServiceCode)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_ServiceCodeItem)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_ServiceNamae)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_ServiceName)
        Me.grp_TNNyuryoku.Controls.Add(Me.Label1)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_HiyoTnk)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_HiyoTnk)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_FtnGendoGaku)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_FtnGendoGaku)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_TeikyoDaysuu)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_TeikyoDaysuu)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_Line1)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_KohiDaysuu)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_Hobetsu1)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_Hobetsu2)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_Hobetsu3)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_Kohi1)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_Kohi2)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_Kohi3)
        Me.grp_TNNyuryoku.Location = New System.Drawing.Point(352, 104)
        Me.grp_TNNyuryoku.Name = "grp_TNNyuryoku"
        Me.grp_TNNyuryoku.Size = New System.Drawing.Size(490, 118)
        Me.grp_TNNyuryoku.TabIndex = 4
        Me.grp_TNNyuryoku.TabStop = False
        Me.grp_TNNyuryoku.Text = "特定入所者情報入力"
        '
        'lbl_ServiceCode
        '
        Me.lbl_ServiceCode.Location = New System.Drawing.Point(7, 23)
        Me.lbl_ServiceCode.Name = "lbl_ServiceCode"
        Me.lbl_ServiceCode.Size = New System.Drawing.Size(70, 21)
        Me.lbl_ServiceCode.TabIndex = 0
        Me.lbl_ServiceCode.Text = "ｻｰﾋﾞｽｺｰﾄﾞ"
        Me.lbl_ServiceCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ServiceCodeItem
        '
        Me.lbl_ServiceCodeItem.Location = New System.Drawing.Point(78, 23)
        Me.lbl_ServiceCodeItem.Name = "lbl_ServiceCodeItem"
        Me.lbl_ServiceCodeItem.Size = New System.Drawing.Size(61, 21)
        Me.lbl_ServiceCodeItem.TabIndex = 1
        Me.lbl_ServiceCodeItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ServiceNamae
        '
        Me.lbl_ServiceNamae.Location = New System.Drawing.Point(140, 23)
        Me.lbl_ServiceNamae.Name = "lbl_ServiceNamae"
        Me.lbl_ServiceNamae.Size = New System.Drawing.Size(60, 21)
        Me.lbl_ServiceNamae.TabIndex = 2
        Me.lbl_ServiceNamae.Text = "ｻｰﾋﾞｽ名"
        Me.lbl_ServiceNamae.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ServiceName
        '
        Me.lbl_ServiceName.Location = New System.Drawing.Point(201, 23)
        Me.lbl_ServiceName.Name = "lbl_ServiceName"
        Me.lbl_ServiceName.Size = New System.Drawing.Size(278, 21)
        Me.lbl_ServiceName.TabIndex = 3
        Me.lbl_ServiceName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(140, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(339, 2)
        Me.Label1.TabIndex = 4
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'lbl_HiyoTnk
        '
        Me.lbl_HiyoTnk.Location = New System.Drawing.Point(7, 46)
        Me.lbl_HiyoTnk.Name = "lbl_HiyoTnk"
        Me.lbl_HiyoTnk.Size = New System.Drawing.Size(70, 21)
        Me.lbl_HiyoTnk.TabIndex = 5
        Me.lbl_HiyoTnk.Text = "費用単価"
        Me.lbl_HiyoTnk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_HiyoTnk
        '
        Me.inm_HiyoTnk.Enabled = False
        Me.inm_HiyoTnk.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {3, 0}
        Me.inm_HiyoTnk.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField1})
        Me.inm_HiyoTnk.DropDown.AllowDrop = False
        Me.inm_HiyoTnk.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HiyoTnk.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HiyoTnk.Fields.IntegerPart.MaxDigits = 4
        Me.inm_HiyoTnk.Location = New System.Drawing.Point(78, 46)
        Me.inm_HiyoTnk.Name = "inm_HiyoTnk"
        Me.inm_HiyoTnk.Size = New System.Drawing.Size(61, 20)
        Me.inm_HiyoTnk.TabIndex = 6
        Me.inm_HiyoTnk.Value = Nothing
        Me.inm_HiyoTnk.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_FtnGendoGaku
        '
        Me.lbl_FtnGendoGaku.Location = New System.Drawing.Point(140, 46)
        Me.lbl_FtnGendoGaku.Name = "lbl_FtnGendoGaku"
        Me.lbl_FtnGendoGaku.Size = New System.Drawing.Size(81, 21)
        Me.lbl_FtnGendoGaku.TabIndex = 7
        Me.lbl_FtnGendoGaku.Text = "負担限度額"
        Me.lbl_FtnGendoGaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_FtnGendoGaku
        '
        Me.inm_FtnGendoGaku.Enabled = False
        Me.inm_FtnGendoGaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {3, 0}
        Me.inm_FtnGendoGaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField2})
        Me.inm_FtnGendoGaku.DropDown.AllowDrop = False
        Me.inm_FtnGendoGaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_FtnGendoGaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_FtnGendoGaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_FtnGendoGaku.Location = New System.Drawing.Point(222, 46)
        Me.inm_FtnGendoGaku.Name = "inm_FtnGendoGaku"
        Me.inm_FtnGendoGaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.inm_FtnGendoGaku.Size = New System.Drawing.Size(61, 20)
        Me.inm_FtnGendoGaku.TabIndex = 8
        Me.inm_FtnGendoGaku.Value = Nothing
        Me.inm_FtnGendoGaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_TeikyoDaysuu
        '
        Me.lbl_TeikyoDaysuu.Location = New System.Drawing.Point(284, 46)
        Me.lbl_TeikyoDaysuu.Name = "lbl_TeikyoDaysuu"
        Me.lbl_TeikyoDaysuu.Size = New System.Drawing.Size(70, 21)
        Me.lbl_TeikyoDaysuu.TabIndex = 9
        Me.lbl_TeikyoDaysuu.Text = "提供日数"
        Me.lbl_TeikyoDaysuu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_TeikyoDaysuu
        '
        Me.inm_TeikyoDaysuu.Enabled = False
        Me.inm_TeikyoDaysuu.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {3, 0}
        Me.inm_TeikyoDaysuu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField3})
        Me.inm_TeikyoDaysuu.DropDown.AllowDrop = False
        Me.inm_TeikyoDaysuu.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TeikyoDaysuu.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_TeikyoDaysuu.Fields.IntegerPart.MaxDigits = 2
        Me.inm_TeikyoDaysuu.Location = New System.Drawing.Point(355, 46)
        Me.inm_TeikyoDaysuu.Name = "inm_TeikyoDaysuu"
        Me.inm_TeikyoDaysuu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.inm_TeikyoDaysuu.Size = New System.Drawing.Size(61, 20)
        Me.inm_TeikyoDaysuu.TabIndex = 10
        Me.inm_TeikyoDaysuu.Value = Nothing
        Me.inm_TeikyoDaysuu.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_Line1
        '
        Me.lbl_Line1.Location = New System.Drawing.Point(7, 67)
        Me.lbl_Line1.Name = "lbl_Line1"
        Me.lbl_Line1.Size = New System.Drawing.Size(472, 2)
        Me.lbl_Line1.TabIndex = 11
        Me.lbl_Line1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Line1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'lbl_KohiDaysuu
        '
        Me.lbl_KohiDaysuu.Location = New System.Drawing.Point(7, 69)
        Me.lbl_KohiDaysuu.Name = "lbl_KohiDaysuu"
        Me.lbl_KohiDaysuu.Size = New System.Drawing.Size(70, 42)
        Me.lbl_KohiDaysuu.TabIndex = 12
        Me.lbl_KohiDaysuu.Text = "公費日数"
        Me.lbl_KohiDaysuu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Hobetsu1
        '
        Me.lbl_Hobetsu1.Location = New System.Drawing.Point(78, 69)
        Me.lbl_Hobetsu1.Name = "lbl_Hobetsu1"
        Me.lbl_Hobetsu1.Size = New System.Drawing.Size(61, 21)
        Me.lbl_Hobetsu1.TabIndex = 13
        Me.lbl_Hobetsu1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Hobetsu2
        '
        Me.lbl_Hobetsu2.Location = New System.Drawing.Point(140, 69)
        Me.lbl_Hobetsu2.Name = "lbl_Hobetsu2"
        Me.lbl_Hobetsu2.Size = New System.Drawing.Size(61, 21)
        Me.lbl_Hobetsu2.TabIndex = 14
        Me.lbl_Hobetsu2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Hobetsu3
        '
        Me.lbl_Hobetsu3.Location = New System.Drawing.Point(202, 69)
        Me.lbl_Hobetsu3.Name = "lbl_Hobetsu3"
        Me.lbl_Hobetsu3.Size = New System.Drawing.Size(61, 21)
        Me.lbl_Hobetsu3.TabIndex = 15
        Me.lbl_Hobetsu3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_Kohi1
        '
        Me.inm_Kohi1.Enabled = False
        Me.inm_Kohi1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField4.GroupSizes = New Integer() {3, 0}
        Me.inm_Kohi1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField4})
        Me.inm_Kohi1.DropDown.AllowDrop = False
        Me.inm_Kohi1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kohi1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kohi1.Fields.IntegerPart.MaxDigits = 2
        Me.inm_Kohi1.Location = New System.Drawing.Point(78, 91)
        Me.inm_Kohi1.Name = "inm_Kohi1"
        Me.inm_Kohi1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.inm_Kohi1.Size = New System.Drawing.Size(61, 20)
        Me.inm_Kohi1.TabIndex = 16
        Me.inm_Kohi1.Value = Nothing
        Me.inm_Kohi1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Kohi2
        '
        Me.inm_Kohi2.Enabled = False
        Me.inm_Kohi2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField5.GroupSizes = New Integer() {3, 0}
        Me.inm_Kohi2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField5})
        Me.inm_Kohi2.DropDown.AllowDrop = False
        Me.inm_Kohi2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kohi2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kohi2.Fields.IntegerPart.MaxDigits = 2
        Me.inm_Kohi2.Location = New System.Drawing.Point(140, 91)
        Me.inm_Kohi2.Name = "inm_Kohi2"
        Me.inm_Kohi2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.inm_Kohi2.Size = New System.Drawing.Size(61, 20)
        Me.inm_Kohi2.TabIndex = 17
        Me.inm_Kohi2.Value = Nothing
        Me.inm_Kohi2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Kohi3
        '
        Me.inm_Kohi3.Enabled = False
        Me.inm_Kohi3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField6.GroupSizes = New Integer() {3, 0}
        Me.inm_Kohi3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField6})
        Me.inm_Kohi3.DropDown.AllowDrop = False
        Me.inm_Kohi3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Kohi3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Kohi3.Fields.IntegerPart.MaxDigits = 2
        Me.inm_Kohi3.Location = New System.Drawing.Point(202, 91)
        Me.inm_Kohi3.Name = "inm_Kohi3"
        Me.inm_Kohi3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.inm_Kohi3.Size = New System.Drawing.Size(61, 20)
        Me.inm_Kohi3.TabIndex = 18
        Me.inm_Kohi3.Value = Nothing
        Me.inm_Kohi3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'btn_Down
        '
        Me.btn_Down.Enabled = False
        Me.btn_Down.Location = New System.Drawing.Point(405, 228)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(113, 30)
        Me.btn_Down.TabIndex = 5
        Me.btn_Down.Text = "↓ 登録"
        Me.btn_Down.UseVisualStyleBackColor = True
        '
        'btn_Up
        '
        Me.btn_Up.Enabled = False
        Me.btn_Up.Location = New System.Drawing.Point(562, 228)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(113, 30)
        Me.btn_Up.TabIndex = 6
        Me.btn_Up.Text = "↑ 修正"
        Me.btn_Up.UseVisualStyleBackColor = True
        '
        'btn_RowDelete
        '
        Me.btn_RowDelete.Enabled = False
        Me.btn_RowDelete.Location = New System.Drawing.Point(742, 228)
        Me.btn_RowDelete.Name = "btn_RowDelete"
        Me.btn_RowDelete.Size = New System.Drawing.Size(100, 30)
        Me.btn_RowDelete.TabIndex = 7
        Me.btn_RowDelete.Text = "行削除"
        Me.btn_RowDelete.UseVisualStyleBackColor = True
        '
        'grp_TNIchiran
        '
        Me.grp_TNIchiran.Controls.Add(Me.lbl_Kensu)
        Me.grp_TNIchiran.Controls.Add(Me.lbl_Number)
        Me.grp_TNIchiran.Controls.Add(Me.btn_KingakuHosei)
        Me.grp_TNIchiran.Controls.Add(Me.lbl_HokenGaku)
        Me.grp_TNIchiran.Controls.Add(Me.lbl_IchiranHobetsu1)
        Me.grp_TNIchiran.Controls.Add(Me.lbl_IchiranHobetsu2)
        Me.grp_TNIchiran.Controls.Add(Me.lbl_IchiranHobetsu3)
        Me.grp_TNIchiran.Controls.Add(Me.spr_TNIchiran)
        Me.grp_TNIchiran.Location = New System.Drawing.Point(6, 258)
        Me.grp_TNIchiran.Name = "grp_TNIchiran"
        Me.grp_TNIchiran.Size = New System.Drawing.Size(836, 196)
        Me.grp_TNIchiran.TabIndex = 8
        Me.grp_TNIchiran.TabStop = False
        Me.grp_TNIchiran.Text = "特定入所者情報一覧"
        '
        'lbl_Kensu
        '
        Me.lbl_Kensu.Location = New System.Drawing.Point(10, 47)
        Me.lbl_Kensu.Name = "lbl_Kensu"
        Me.lbl_Kensu.Size = New System.Drawing.Size(77, 21)
        Me.lbl_Kensu.TabIndex = 0
        Me.lbl_Kensu.Text = "登録件数："
        Me.lbl_Kensu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Number
        '
        Me.lbl_Number.Location = New System.Drawing.Point(88, 47)
        Me.lbl_Number.Name = "lbl_Number"
        Me.lbl_Number.Size = New System.Drawing.Size(60, 21)
        Me.lbl_Number.TabIndex = 1
        Me.lbl_Number.Text = "0 件"
        Me.lbl_Number.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_KingakuHosei
        '
        Me.btn_KingakuHosei.Enabled = False
        Me.btn_KingakuHosei.Location = New System.Drawing.Point(663, 13)
        Me.btn_KingakuHosei.Name = "btn_KingakuHosei"
        Me.btn_KingakuHosei.Size = New System.Drawing.Size(150, 30)
        Me.btn_KingakuHosei.TabIndex = 2
        Me.btn_KingakuHosei.Text = "選択行の金額補正"
        Me.btn_KingakuHosei.UseVisualStyleBackColor = True
        '
        'lbl_HokenGaku
        '
        Me.lbl_HokenGaku.Location = New System.Drawing.Point(301, 47)
        Me.lbl_HokenGaku.Name = "lbl_HokenGaku"
        Me.lbl_HokenGaku.Size = New System.Drawing.Size(55, 21)
        Me.lbl_HokenGaku.TabIndex = 3
        Me.lbl_HokenGaku.Text = "保険"
        Me.lbl_HokenGaku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_IchiranHobetsu1
        '
        Me.lbl_IchiranHobetsu1.Location = New System.Drawing.Point(356, 47)
        Me.lbl_IchiranHobetsu1.Name = "lbl_IchiranHobetsu1"
        Me.lbl_IchiranHobetsu1.Size = New System.Drawing.Size(96, 21)
        Me.lbl_IchiranHobetsu1.TabIndex = 4
        Me.lbl_IchiranHobetsu1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_IchiranHobetsu2
        '
        Me.lbl_IchiranHobetsu2.Location = New System.Drawing.Point(452, 47)
        Me.lbl_IchiranHobetsu2.Name = "lbl_IchiranHobetsu2"
        Me.lbl_IchiranHobetsu2.Size = New System.Drawing.Size(96, 21)
        Me.lbl_IchiranHobetsu2.TabIndex = 5
        Me.lbl_IchiranHobetsu2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_IchiranHobetsu3
        '
        Me.lbl_IchiranHobetsu3.Location = New System.Drawing.Point(548, 47)
        Me.lbl_IchiranHobetsu3.Name = "lbl_IchiranHobetsu3"
        Me.lbl_IchiranHobetsu3.Size = New System.Drawing.Size(96, 21)
        Me.lbl_IchiranHobetsu3.TabIndex = 6
        Me.lbl_IchiranHobetsu3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spr_TNIchiran
        '
        Me.spr_TNIchiran.Location = New System.Drawing.Point(8, 69)
        Me.spr_TNIchiran.Name = "spr_TNIchiran"
        Me.spr_TNIchiran.Size = New System.Drawing.Size(818, 118)
        Me.spr_TNIchiran.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_TNIchiran_Sheet1})
        Me.spr_TNIchiran.TabIndex = 7
        '
        'spr_TNIchiran_Sheet1
        '
        Me.spr_TNIchiran_Sheet1.Reset()
        Me.spr_TNIchiran_Sheet1.SheetName = "Sheet1"
        Me.spr_TNIchiran_Sheet1.ColumnCount = 14
        Me.spr_TNIchiran_Sheet1.RowCount = 0
        Me.spr_TNIchiran_Sheet1.Columns.Get(0).Label = "コード"
        Me.spr_TNIchiran_Sheet1.Columns.Get(0).Width = 60.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(1).Label = "費用単価"
        Me.spr_TNIchiran_Sheet1.Columns.Get(1).Width = 69.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(2).Label = "負担限度額"
        Me.spr_TNIchiran_Sheet1.Columns.Get(2).Width = 60.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(3).Label = "日数"
        Me.spr_TNIchiran_Sheet1.Columns.Get(3).Width = 41.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(4).Label = "費用額"
        Me.spr_TNIchiran_Sheet1.Columns.Get(4).Width = 55.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(5).Label = "請求額"
        Me.spr_TNIchiran_Sheet1.Columns.Get(5).Width = 55.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(6).Label = "日数"
        Me.spr_TNIchiran_Sheet1.Columns.Get(6).Width = 41.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(7).Label = "請求額"
        Me.spr_TNIchiran_Sheet1.Columns.Get(7).Width = 55.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(8).Label = "日数"
        Me.spr_TNIchiran_Sheet1.Columns.Get(8).Width = 41.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(9).Label = "請求額"
        Me.spr_TNIchiran_Sheet1.Columns.Get(9).Width = 55.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(10).Label = "日数"
        Me.spr_TNIchiran_Sheet1.Columns.Get(10).Width = 41.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(11).Label = "請求額"
        Me.spr_TNIchiran_Sheet1.Columns.Get(11).Width = 55.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(12).Label = "利用者負担額"
        Me.spr_TNIchiran_Sheet1.Columns.Get(12).Width = 65.0!
        Me.spr_TNIchiran_Sheet1.Columns.Get(13).Label = "Data"
        Me.spr_TNIchiran_Sheet1.Columns.Get(13).Visible = False
        Me.spr_TNIchiran_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_TNIchiran_Sheet1.RowHeader.Visible = False
        Me.spr_TNIchiran_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        '
        'grp_TNKSGoukei
        '
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_HiyoGaku)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_HiyoGaku)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Kigo1)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_HokenSeikyu)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_HokenSeikyuGaku)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Kigo2)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Line2)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_GokeiHobetsu1)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_GokeiHobetsu2)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_GokeiHobetsu3)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHobetsu1)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHobetsu2)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHobetsu3)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Kigo3)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Kigo4)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Kigo5)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_GokeiHnninFtnGk1)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_GokeiHnninFtnGk2)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_GokeiHnninFtnGk3)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHnninFtnGk1)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHnninFtnGk2)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHnninFtnGk3)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Line3)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Kigo6)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_RiyosyaFtn)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_RiyosyaFtn)
        Me.grp_TNKSGoukei.Location = New System.Drawing.Point(6, 459)
        Me.grp_TNKSGoukei.Name = "grp_TNKSGoukei"
        Me.grp_TNKSGoukei.Size = New System.Drawing.Size(836, 131)
        Me.grp_TNKSGoukei.TabIndex = 9
        Me.grp_TNKSGoukei.TabStop = False
        Me.grp_TNKSGoukei.Text = "特定入所者介護サービス費等 合計"
        '
        'lbl_HiyoGaku
        '
        Me.lbl_HiyoGaku.Location = New System.Drawing.Point(78, 21)
        Me.lbl_HiyoGaku.Name = "lbl_HiyoGaku"
        Me.lbl_HiyoGaku.Size = New System.Drawing.Size(68, 21)
        Me.lbl_HiyoGaku.TabIndex = 0
        Me.lbl_HiyoGaku.Text = "費用額"
        Me.lbl_HiyoGaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_HiyoGaku
        '
        Me.inm_HiyoGaku.Enabled = False
        Me.inm_HiyoGaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField7.GroupSizes = New Integer() {3, 0}
        Me.inm_HiyoGaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField7})
        Me.inm_HiyoGaku.DropDown.AllowDrop = False
        Me.inm_HiyoGaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HiyoGaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HiyoGaku.Fields.IntegerPart.MaxDigits = 6
        Me.inm_HiyoGaku.Location = New System.Drawing.Point(78, 42)
        Me.inm_HiyoGaku.Name = "inm_HiyoGaku"
        Me.inm_HiyoGaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.inm_HiyoGaku.Size = New System.Drawing.Size(68, 20)
        Me.inm_HiyoGaku.TabIndex = 1
        ValueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HiyoGaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        InvalidRange1.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HiyoGaku).AddRange(New Object() {InvalidRange1})
        Me.inm_HiyoGaku.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.inm_HiyoGaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_Kigo1
        '
        Me.lbl_Kigo1.Location = New System.Drawing.Point(162, 45)
        Me.lbl_Kigo1.Name = "lbl_Kigo1"
        Me.lbl_Kigo1.Size = New System.Drawing.Size(14, 16)
        Me.lbl_Kigo1.TabIndex = 2
        Me.lbl_Kigo1.Text = "≧"
        Me.lbl_Kigo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HokenSeikyu
        '
        Me.lbl_HokenSeikyu.Location = New System.Drawing.Point(189, 21)
        Me.lbl_HokenSeikyu.Name = "lbl_HokenSeikyu"
        Me.lbl_HokenSeikyu.Size = New System.Drawing.Size(80, 21)
        Me.lbl_HokenSeikyu.TabIndex = 3
        Me.lbl_HokenSeikyu.Text = "保険請求額"
        Me.lbl_HokenSeikyu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_HokenSeikyuGaku
        '
        Me.inm_HokenSeikyuGaku.Enabled = False
        Me.inm_HokenSeikyuGaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField8.GroupSizes = New Integer() {3, 0}
        Me.inm_HokenSeikyuGaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField8})
        Me.inm_HokenSeikyuGaku.DropDown.AllowDrop = False
        Me.inm_HokenSeikyuGaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HokenSeikyuGaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HokenSeikyuGaku.Fields.IntegerPart.MaxDigits = 6
        Me.inm_HokenSeikyuGaku.Location = New System.Drawing.Point(189, 42)
        Me.inm_HokenSeikyuGaku.Name = "inm_HokenSeikyuGaku"
        Me.inm_HokenSeikyuGaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton12})
        Me.inm_HokenSeikyuGaku.Size = New System.Drawing.Size(80, 20)
        Me.inm_HokenSeikyuGaku.TabIndex = 4
        ValueProcess2.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HokenSeikyuGaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        InvalidRange2.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HokenSeikyuGaku).AddRange(New Object() {InvalidRange2})
        Me.inm_HokenSeikyuGaku.Value = Nothing
        Me.inm_HokenSeikyuGaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_Kigo2
        '
        Me.lbl_Kigo2.Location = New System.Drawing.Point(287, 45)
        Me.lbl_Kigo2.Name = "lbl_Kigo2"
        Me.lbl_Kigo2.Size = New System.Drawing.Size(13, 16)
        Me.lbl_Kigo2.TabIndex = 5
        Me.lbl_Kigo2.Text = "＋"
        Me.lbl_Kigo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Line2
        '
        Me.lbl_Line2.Location = New System.Drawing.Point(319, 19)
        Me.lbl_Line2.Name = "lbl_Line2"
        Me.lbl_Line2.Size = New System.Drawing.Size(3, 103)
        Me.lbl_Line2.TabIndex = 6
        Me.lbl_Line2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Line2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'lbl_GokeiHobetsu1
        '
        Me.lbl_GokeiHobetsu1.Location = New System.Drawing.Point(331, 21)
        Me.lbl_GokeiHobetsu1.Name = "lbl_GokeiHobetsu1"
        Me.lbl_GokeiHobetsu1.Size = New System.Drawing.Size(80, 21)
        Me.lbl_GokeiHobetsu1.TabIndex = 7
        Me.lbl_GokeiHobetsu1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GokeiHobetsu2
        '
        Me.lbl_GokeiHobetsu2.Location = New System.Drawing.Point(412, 21)
        Me.lbl_GokeiHobetsu2.Name = "lbl_GokeiHobetsu2"
        Me.lbl_GokeiHobetsu2.Size = New System.Drawing.Size(80, 21)
        Me.lbl_GokeiHobetsu2.TabIndex = 8
        Me.lbl_GokeiHobetsu2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GokeiHobetsu3
        '
        Me.lbl_GokeiHobetsu3.Location = New System.Drawing.Point(493, 21)
        Me.lbl_GokeiHobetsu3.Name = "lbl_GokeiHobetsu3"
        Me.lbl_GokeiHobetsu3.Size = New System.Drawing.Size(80, 21)
        Me.lbl_GokeiHobetsu3.TabIndex = 9
        Me.lbl_GokeiHobetsu3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_GokeiHobetsu1
        '
        Me.inm_GokeiHobetsu1.Enabled = False
        Me.inm_GokeiHobetsu1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField9.GroupSizes = New Integer() {3, 0}
        Me.inm_GokeiHobetsu1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField9})
        Me.inm_GokeiHobetsu1.DropDown.AllowDrop = False
        Me.inm_GokeiHobetsu1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_GokeiHobetsu1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_GokeiHobetsu1.Fields.IntegerPart.MaxDigits = 6
        Me.inm_GokeiHobetsu1.Location = New System.Drawing.Point(331, 42)
        Me.inm_GokeiHobetsu1.Name = "inm_GokeiHobetsu1"
        Me.inm_GokeiHobetsu1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.inm_GokeiHobetsu1.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHobetsu1.TabIndex = 10
        ValueProcess3.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_GokeiHobetsu1).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess3})
        InvalidRange3.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_GokeiHobetsu1).AddRange(New Object() {InvalidRange3})
        Me.inm_GokeiHobetsu1.Value = Nothing
        '
        'inm_GokeiHobetsu2
        '
        Me.inm_GokeiHobetsu2.Enabled = False
        Me.inm_GokeiHobetsu2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField10.GroupSizes = New Integer() {3, 0}
        Me.inm_GokeiHobetsu2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField10})
        Me.inm_GokeiHobetsu2.DropDown.AllowDrop = False
        Me.inm_GokeiHobetsu2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_GokeiHobetsu2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_GokeiHobetsu2.Fields.IntegerPart.MaxDigits = 6
        Me.inm_GokeiHobetsu2.Location = New System.Drawing.Point(412, 42)
        Me.inm_GokeiHobetsu2.Name = "inm_GokeiHobetsu2"
        Me.inm_GokeiHobetsu2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.inm_GokeiHobetsu2.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHobetsu2.TabIndex = 11
        ValueProcess4.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_GokeiHobetsu2).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess4})
        InvalidRange4.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange4.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_GokeiHobetsu2).AddRange(New Object() {InvalidRange4})
        Me.inm_GokeiHobetsu2.Value = Nothing
        '
        'inm_GokeiHobetsu3
        '
        Me.inm_GokeiHobetsu3.Enabled = False
        Me.inm_GokeiHobetsu3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField11.GroupSizes = New Integer() {3, 0}
        Me.inm_GokeiHobetsu3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField11})
        Me.inm_GokeiHobetsu3.DropDown.AllowDrop = False
        Me.inm_GokeiHobetsu3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_GokeiHobetsu3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_GokeiHobetsu3.Fields.IntegerPart.MaxDigits = 6
        Me.inm_GokeiHobetsu3.Location = New System.Drawing.Point(493, 42)
        Me.inm_GokeiHobetsu3.Name = "inm_GokeiHobetsu3"
        Me.inm_GokeiHobetsu3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.inm_GokeiHobetsu3.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHobetsu3.TabIndex = 12
        ValueProcess5.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_GokeiHobetsu3).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess5})
        InvalidRange5.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange5.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_GokeiHobetsu3).AddRange(New Object() {InvalidRange5})
        Me.inm_GokeiHobetsu3.Value = Nothing
        '
        'lbl_Kigo3
        '
        Me.lbl_Kigo3.Location = New System.Drawing.Point(365, 65)
        Me.lbl_Kigo3.Name = "lbl_Kigo3"
        Me.lbl_Kigo3.Size = New System.Drawing.Size(13, 13)
        Me.lbl_Kigo3.TabIndex = 13
        Me.lbl_Kigo3.Text = "＋"
        Me.lbl_Kigo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigo4
        '
        Me.lbl_Kigo4.Location = New System.Drawing.Point(445, 65)
        Me.lbl_Kigo4.Name = "lbl_Kigo4"
        Me.lbl_Kigo4.Size = New System.Drawing.Size(15, 13)
        Me.lbl_Kigo4.TabIndex = 14
        Me.lbl_Kigo4.Text = "＋"
        Me.lbl_Kigo4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigo5
        '
        Me.lbl_Kigo5.Location = New System.Drawing.Point(526, 65)
        Me.lbl_Kigo5.Name = "lbl_Kigo5"
        Me.lbl_Kigo5.Size = New System.Drawing.Size(13, 13)
        Me.lbl_Kigo5.TabIndex = 15
        Me.lbl_Kigo5.Text = "＋"
        Me.lbl_Kigo5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GokeiHnninFtnGk1
        '
        Me.lbl_GokeiHnninFtnGk1.Location = New System.Drawing.Point(331, 79)
        Me.lbl_GokeiHnninFtnGk1.Name = "lbl_GokeiHnninFtnGk1"
        Me.lbl_GokeiHnninFtnGk1.Size = New System.Drawing.Size(80, 21)
        Me.lbl_GokeiHnninFtnGk1.TabIndex = 16
        Me.lbl_GokeiHnninFtnGk1.Text = "本人負担額"
        Me.lbl_GokeiHnninFtnGk1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GokeiHnninFtnGk2
        '
        Me.lbl_GokeiHnninFtnGk2.Location = New System.Drawing.Point(412, 79)
        Me.lbl_GokeiHnninFtnGk2.Name = "lbl_GokeiHnninFtnGk2"
        Me.lbl_GokeiHnninFtnGk2.Size = New System.Drawing.Size(80, 21)
        Me.lbl_GokeiHnninFtnGk2.TabIndex = 17
        Me.lbl_GokeiHnninFtnGk2.Text = "本人負担額"
        Me.lbl_GokeiHnninFtnGk2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_GokeiHnninFtnGk3
        '
        Me.lbl_GokeiHnninFtnGk3.Location = New System.Drawing.Point(493, 79)
        Me.lbl_GokeiHnninFtnGk3.Name = "lbl_GokeiHnninFtnGk3"
        Me.lbl_GokeiHnninFtnGk3.Size = New System.Drawing.Size(80, 21)
        Me.lbl_GokeiHnninFtnGk3.TabIndex = 18
        Me.lbl_GokeiHnninFtnGk3.Text = "本人負担額"
        Me.lbl_GokeiHnninFtnGk3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_GokeiHnninFtnGk1
        '
        Me.inm_GokeiHnninFtnGk1.Enabled = False
        Me.inm_GokeiHnninFtnGk1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField12.GroupSizes = New Integer() {3, 0}
        Me.inm_GokeiHnninFtnGk1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField12})
        Me.inm_GokeiHnninFtnGk1.DropDown.AllowDrop = False
        Me.inm_GokeiHnninFtnGk1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_GokeiHnninFtnGk1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_GokeiHnninFtnGk1.Fields.IntegerPart.MaxDigits = 5
        Me.inm_GokeiHnninFtnGk1.Location = New System.Drawing.Point(331, 100)
        Me.inm_GokeiHnninFtnGk1.Name = "inm_GokeiHnninFtnGk1"
        Me.inm_GokeiHnninFtnGk1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton11})
        Me.inm_GokeiHnninFtnGk1.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHnninFtnGk1.TabIndex = 19
        Me.inm_GokeiHnninFtnGk1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        Me.inm_GokeiHnninFtnGk1.Tag = "公費1請求額"
        '
        'inm_GokeiHnninFtnGk2
        '
        Me.inm_GokeiHnninFtnGk2.Enabled = False
        Me.inm_GokeiHnninFtnGk2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField13.GroupSizes = New Integer() {3, 0}
        Me.inm_GokeiHnninFtnGk2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField13})
        Me.inm_GokeiHnninFtnGk2.DropDown.AllowDrop = False
        Me.inm_GokeiHnninFtnGk2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_GokeiHnninFtnGk2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_GokeiHnninFtnGk2.Fields.IntegerPart.MaxDigits = 5
        Me.inm_GokeiHnninFtnGk2.Location = New System.Drawing.Point(412, 100)
        Me.inm_GokeiHnninFtnGk2.Name = "inm_GokeiHnninFtnGk2"
        Me.inm_GokeiHnninFtnGk2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton13})
        Me.inm_GokeiHnninFtnGk2.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHnninFtnGk2.TabIndex = 20
        Me.inm_GokeiHnninFtnGk2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        Me.inm_GokeiHnninFtnGk2.Tag = "公費2請求額"
        '
        'inm_GokeiHnninFtnGk3
        '
        Me.inm_GokeiHnninFtnGk3.Enabled = False
        Me.inm_GokeiHnninFtnGk3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField14.GroupSizes = New Integer() {3, 0}
        Me.inm_GokeiHnninFtnGk3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField14})
        Me.inm_GokeiHnninFtnGk3.DropDown.AllowDrop = False
        Me.inm_GokeiHnninFtnGk3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_GokeiHnninFtnGk3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_GokeiHnninFtnGk3.Fields.IntegerPart.MaxDigits = 5
        Me.inm_GokeiHnninFtnGk3.Location = New System.Drawing.Point(493, 100)
        Me.inm_GokeiHnninFtnGk3.Name = "inm_GokeiHnninFtnGk3"
        Me.inm_GokeiHnninFtnGk3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton14})
        Me.inm_GokeiHnninFtnGk3.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHnninFtnGk3.TabIndex = 21
        Me.inm_GokeiHnninFtnGk3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        Me.inm_GokeiHnninFtnGk3.Tag = "公費3請求額"
        '
        'lbl_Line3
        '
        Me.lbl_Line3.Location = New System.Drawing.Point(583, 19)
        Me.lbl_Line3.Name = "lbl_Line3"
        Me.lbl_Line3.Size = New System.Drawing.Size(3, 103)
        Me.lbl_Line3.TabIndex = 22
        Me.lbl_Line3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Line3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'lbl_Kigo6
        '
        Me.lbl_Kigo6.Location = New System.Drawing.Point(605, 45)
        Me.lbl_Kigo6.Name = "lbl_Kigo6"
        Me.lbl_Kigo6.Size = New System.Drawing.Size(13, 16)
        Me.lbl_Kigo6.TabIndex = 23
        Me.lbl_Kigo6.Text = "＋"
        Me.lbl_Kigo6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_RiyosyaFtn
        '
        Me.lbl_RiyosyaFtn.Location = New System.Drawing.Point(635, 21)
        Me.lbl_RiyosyaFtn.Name = "lbl_RiyosyaFtn"
        Me.lbl_RiyosyaFtn.Size = New System.Drawing.Size(80, 21)
        Me.lbl_RiyosyaFtn.TabIndex = 24
        Me.lbl_RiyosyaFtn.Text = "利用者負担"
        Me.lbl_RiyosyaFtn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_RiyosyaFtn
        '
        Me.inm_RiyosyaFtn.Enabled = False
        Me.inm_RiyosyaFtn.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField15.GroupSizes = New Integer() {3, 0}
        Me.inm_RiyosyaFtn.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField15})
        Me.inm_RiyosyaFtn.DropDown.AllowDrop = False
        Me.inm_RiyosyaFtn.Fields.DecimalPart.MaxDigits = 0
        Me.inm_RiyosyaFtn.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_RiyosyaFtn.Fields.IntegerPart.MaxDigits = 6
        Me.inm_RiyosyaFtn.Location = New System.Drawing.Point(635, 42)
        Me.inm_RiyosyaFtn.Name = "inm_RiyosyaFtn"
        Me.inm_RiyosyaFtn.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.inm_RiyosyaFtn.Size = New System.Drawing.Size(80, 20)
        Me.inm_RiyosyaFtn.TabIndex = 25
        ValueProcess6.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_RiyosyaFtn).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess6})
        InvalidRange6.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange6.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_RiyosyaFtn).AddRange(New Object() {InvalidRange6})
        Me.inm_RiyosyaFtn.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.inm_RiyosyaFtn.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.Location = New System.Drawing.Point(615, 593)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 10
        Me.btn_Kakutei.Text = "確定"
        Me.btn_Kakutei.UseVisualStyleBackColor = True
        '
        'btn_Back
        '
        Me.btn_Back.Location = New System.Drawing.Point(735, 593)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(100, 30)
        Me.btn_Back.TabIndex = 11
        Me.btn_Back.Text = "キャンセル"
        Me.btn_Back.UseVisualStyleBackColor = True
        '
        'TokuteiNyusyosyaForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 626)
        Me.Controls.Add(Me.TitleControl1)
        Me.Controls.Add(Me.tab_List)
        Me.Controls.Add(Me.btn_Right)
        Me.Controls.Add(Me.btn_AutoCreate)
        Me.Controls.Add(Me.grp_TNNyuryoku)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.btn_RowDelete)
        Me.Controls.Add(Me.grp_TNIchiran)
        Me.Controls.Add(Me.grp_TNKSGoukei)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.btn_Back)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TokuteiNyusyosyaForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "特定入所者介護サービス費等情報"
        CType(Me.inm_RiyosyaFtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_GokeiHnninFtnGk3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_GokeiHnninFtnGk2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_GokeiHnninFtnGk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_GokeiHobetsu3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_GokeiHobetsu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_GokeiHobetsu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_HokenSeikyuGaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_HiyoGaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_TNIchiran_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_TNIchiran, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kohi3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kohi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Kohi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_TeikyoDaysuu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_FtnGendoGaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_HiyoTnk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_ServiceList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TNKSGoukei.ResumeLayout(False)
        Me.grp_TNKSGoukei.PerformLayout()
        Me.grp_TNIchiran.ResumeLayout(False)
        Me.grp_TNIchiran.PerformLayout()
        Me.grp_TNNyuryoku.ResumeLayout(False)
        Me.grp_TNNyuryoku.PerformLayout()
        Me.tab_p_ServiceCodeList.ResumeLayout(False)
        Me.tab_p_ServiceCodeList.PerformLayout()
        Me.tab_p_Guide.ResumeLayout(False)
        Me.tab_p_Guide.PerformLayout()
        Me.tab_List.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub





    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton12 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_GokeiHobetsu3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents lbl_GokeiHobetsu3 As System.Windows.Forms.Label
    Friend WithEvents lbl_GokeiHobetsu1 As System.Windows.Forms.Label
    Friend WithEvents lbl_GokeiHobetsu2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo1 As System.Windows.Forms.Label
    Friend WithEvents inm_HiyoGaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_HiyoGaku As System.Windows.Forms.Label
    Friend WithEvents inm_HokenSeikyuGaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents lbl_Kigo5 As System.Windows.Forms.Label
    Friend WithEvents lbl_GokeiHnninFtnGk1 As System.Windows.Forms.Label
    Friend WithEvents lbl_GokeiHnninFtnGk2 As System.Windows.Forms.Label
    Friend WithEvents inm_GokeiHnninFtnGk1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_GokeiHnninFtnGk2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton13 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_HokenSeikyu As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo3 As System.Windows.Forms.Label
    Friend WithEvents grp_TNKSGoukei As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Line2 As System.Windows.Forms.Label
    Friend WithEvents inm_GokeiHobetsu1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_GokeiHobetsu2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Kigo4 As System.Windows.Forms.Label
    Friend WithEvents inm_GokeiHnninFtnGk3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton14 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_GokeiHnninFtnGk3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Line3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo6 As System.Windows.Forms.Label
    Friend WithEvents lbl_RiyosyaFtn As System.Windows.Forms.Label
    Friend WithEvents inm_RiyosyaFtn As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents TitleControl1 As TitleControl
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Right As System.Windows.Forms.Button
    Friend WithEvents tab_List As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_ServiceCodeList As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents spr_ServiceList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_ServiceList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btn_AutoCreate As System.Windows.Forms.Button
    Friend WithEvents inm_Kohi1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_TeikyoDaysuu As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_FtnGendoGaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_HiyoTnk As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_Kohi2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kohi3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    Friend WithEvents grp_TNNyuryoku As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_ServiceName As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceNamae As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceCodeItem As System.Windows.Forms.Label
    Friend WithEvents lbl_KohiDaysuu As System.Windows.Forms.Label
    Friend WithEvents lbl_TeikyoDaysuu As System.Windows.Forms.Label
    Friend WithEvents lbl_FtnGendoGaku As System.Windows.Forms.Label
    Friend WithEvents lbl_HiyoTnk As System.Windows.Forms.Label
    Friend WithEvents lbl_Line1 As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceCode As System.Windows.Forms.Label
    Friend WithEvents lbl_Hobetsu3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Hobetsu1 As System.Windows.Forms.Label
End Class
End Namespace
