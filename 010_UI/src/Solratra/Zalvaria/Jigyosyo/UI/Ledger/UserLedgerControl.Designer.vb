Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserLedgerControl
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserLedgerControl))
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim DateEraDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateDayDisplayField1 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField
        Dim DateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateEraField1 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateDayField1 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField
        Dim DateLiteralField4 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim CustomSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Wareki = New System.Windows.Forms.Label
        Me.idt_Birthday = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.ied_Name = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Furigana = New System.Windows.Forms.Label
        Me.lbl_Birthday = New System.Windows.Forms.Label
        Me.lbl_Name = New System.Windows.Forms.Label
        Me.icmb_HokensyaNo = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.rdo_Female = New System.Windows.Forms.RadioButton
        Me.lbl_Sex = New System.Windows.Forms.Label
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.tab_Main = New GrapeCity.Win.Containers.GcTabControl
        Me.tab_p1_kihonInfo = New GrapeCity.Win.Containers.GcTabPage
        Me.btn_kakutei = New System.Windows.Forms.Button
        Me.ctrl_UserInsuranceInfo = New Jigyosyo.UI.Ledger.UserInsuranceInfoControl
        Me.icn_SeibetsuWaku = New GrapeCity.Win.Containers.GcContainer
        Me.rdo_Male = New System.Windows.Forms.RadioButton
        Me.btn_Memo = New System.Windows.Forms.Button
        Me.ied_HihokensyaNo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_Hihokensya = New System.Windows.Forms.Label
        Me.lbl_Hokensya = New System.Windows.Forms.Label
        Me.ied_Furigana = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.tab_p2_kouhiInfo = New GrapeCity.Win.Containers.GcTabPage
        Me.ctrl_UserPublicExpenseInfo = New Jigyosyo.UI.Ledger.UserPublicExpenseInfoControl
        Me.tab_p3_kaigoInfo = New GrapeCity.Win.Containers.GcTabPage
        Me.ctrl_UserCareStateInfo = New Jigyosyo.UI.Ledger.UserCareStateInfoControl
        Me.tab_p4_serviceInfo = New GrapeCity.Win.Containers.GcTabPage
        Me.ctrl_UserServiceInfo = New Jigyosyo.UI.Ledger.UserServiceInfoControl
        Me.tab_p5_syahukuInfo = New GrapeCity.Win.Containers.GcTabPage
        Me.ctrl_UserSyahukuInfo = New Jigyosyo.UI.Ledger.UserSyahukuInfoControl
        Me.tab_p6_JusyochiInfo = New GrapeCity.Win.Containers.GcTabPage
        Me.ctrl_UserJusyochiInfo = New Jigyosyo.UI.Ledger.UserJusyochiInfoControl
        Me.tab_List = New GrapeCity.Win.Containers.GcTabControl
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        Me.tab_p_Riyousya = New GrapeCity.Win.Containers.GcTabPage
        Me.spr_RiyousyaList = New FarPoint.Win.Spread.FpSpread
        Me.spr_RiyousyaList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.icn_List = New GrapeCity.Win.Containers.GcContainer
        Me.tab_Users = New GrapeCity.Win.Containers.GcTabControl
        Me.GcTabPage1 = New GrapeCity.Win.Containers.GcTabPage
        Me.GcTabPage2 = New GrapeCity.Win.Containers.GcTabPage
        Me.GcTabPage3 = New GrapeCity.Win.Containers.GcTabPage
        Me.GcTabPage4 = New GrapeCity.Win.Containers.GcTabPage
        Me.GcTabPage5 = New GrapeCity.Win.Containers.GcTabPage
        Me.GcTabPage6 = New GrapeCity.Win.Containers.GcTabPage
        Me.GcTabPage7 = New GrapeCity.Win.Containers.GcTabPage
        Me.GcTabPage8 = New GrapeCity.Win.Containers.GcTabPage
        Me.GcTabPage9 = New GrapeCity.Win.Containers.GcTabPage
        Me.GcTabPage10 = New GrapeCity.Win.Containers.GcTabPage
        Me.GcTabPage11 = New GrapeCity.Win.Containers.GcTabPage
        Me.GcTabPage12 = New GrapeCity.Win.Containers.GcTabPage
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.btn_Right = New System.Windows.Forms.Button
        Me.tlb_Sep3 = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Print = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton
        Me.btn_Left = New System.Windows.Forms.Button
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator
        CType(Me.idt_Birthday, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_HokensyaNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tab_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Main.SuspendLayout()
        Me.tab_p1_kihonInfo.SuspendLayout()
        Me.icn_SeibetsuWaku.SuspendLayout()
        CType(Me.ied_HihokensyaNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Furigana, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p2_kouhiInfo.SuspendLayout()
        Me.tab_p3_kaigoInfo.SuspendLayout()
        Me.tab_p4_serviceInfo.SuspendLayout()
        Me.tab_p5_syahukuInfo.SuspendLayout()
        Me.tab_p6_JusyochiInfo.SuspendLayout()
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_List.SuspendLayout()
        Me.tab_p_Guide.SuspendLayout()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_Riyousya.SuspendLayout()
        CType(Me.spr_RiyousyaList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_RiyousyaList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.icn_List.SuspendLayout()
        CType(Me.tab_Users, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Users.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeaderRenderer1
        '
        ColumnHeaderRenderer1.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer1.TextRotationAngle = 0
        '
        'RowHeaderRenderer1
        '
        RowHeaderRenderer1.Name = "RowHeaderRenderer1"
        RowHeaderRenderer1.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer1
        '
        EnhancedColumnHeaderRenderer1.Name = "EnhancedColumnHeaderRenderer1"
        EnhancedColumnHeaderRenderer1.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer2
        '
        EnhancedColumnHeaderRenderer2.Name = "EnhancedColumnHeaderRenderer2"
        EnhancedColumnHeaderRenderer2.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer1
        '
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer1"
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0
        '
        'DateEraDisplayField1
        '
        '
        'DateLiteralDisplayField1
        '
        '
        'DateEraYearDisplayField1
        '
        DateEraYearDisplayField1.ShowLeadingZero = True
        '
        'DateLiteralDisplayField2
        '
        DateLiteralDisplayField2.Text = "年"
        '
        'DateMonthDisplayField1
        '
        DateMonthDisplayField1.ShowLeadingZero = True
        '
        'DateLiteralDisplayField3
        '
        DateLiteralDisplayField3.Text = "月"
        '
        'DateDayDisplayField1
        '
        DateDayDisplayField1.ShowLeadingZero = True
        '
        'DateLiteralDisplayField4
        '
        DateLiteralDisplayField4.Text = "日"
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_Wareki
        '
        Me.lbl_Wareki.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Wareki.Location = New System.Drawing.Point(182, 72)
        Me.lbl_Wareki.Name = "lbl_Wareki"
        Me.lbl_Wareki.Size = New System.Drawing.Size(130, 20)
        Me.lbl_Wareki.TabIndex = 7
        Me.lbl_Wareki.Text = "1:明治 2:大正 3:昭和"
        Me.lbl_Wareki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'idt_Birthday
        '
        Me.idt_Birthday.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_Birthday.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_Birthday.DisabledForeColor = System.Drawing.Color.Black
        Me.idt_Birthday.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateEraDisplayField1, DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3, DateDayDisplayField1, DateLiteralDisplayField4})
        Me.idt_Birthday.DropDown.AllowDrop = False
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        DateLiteralField4.Text = "日"
        Me.idt_Birthday.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateEraField1, DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3, DateDayField1, DateLiteralField4})
        Me.idt_Birthday.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.idt_Birthday.HighlightText = GrapeCity.Win.Editors.HighlightText.Field
        Me.idt_Birthday.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_Birthday.Location = New System.Drawing.Point(65, 72)
        Me.idt_Birthday.Name = "idt_Birthday"
        Me.GcShortcut1.SetShortcuts(Me.idt_Birthday, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_Birthday}, New String() {"ShortcutClear"}))
        Me.idt_Birthday.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.idt_Birthday.Size = New System.Drawing.Size(116, 20)
        Me.idt_Birthday.TabIndex = 6
        ValueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcDateValidator1.GetValidateActions(Me.idt_Birthday).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        Me.GcDateValidator1.GetValidateItems(Me.idt_Birthday).AddRange(New Object() {InvalidRange1})
        Me.idt_Birthday.Value = Nothing
        '
        'ied_Name
        '
        Me.ied_Name.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Name.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Name.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Name.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Name.Format = "Ｚ"
        Me.ied_Name.HighlightText = True
        Me.ied_Name.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Name.Location = New System.Drawing.Point(65, 20)
        Me.ied_Name.MaxLength = 24
        Me.ied_Name.Name = "ied_Name"
        Me.GcShortcut1.SetShortcuts(Me.ied_Name, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Name}, New String() {"ShortcutClear"}))
        Me.ied_Name.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.ied_Name.Size = New System.Drawing.Size(126, 20)
        Me.ied_Name.TabIndex = 1
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_Furigana
        '
        Me.lbl_Furigana.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Furigana.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Furigana.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Furigana.Location = New System.Drawing.Point(8, 40)
        Me.lbl_Furigana.Name = "lbl_Furigana"
        Me.lbl_Furigana.Size = New System.Drawing.Size(56, 20)
        Me.lbl_Furigana.TabIndex = 2
        Me.lbl_Furigana.Text = "フリガナ"
        Me.lbl_Furigana.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Birthday
        '
        Me.lbl_Birthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Birthday.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Birthday.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Birthday.Location = New System.Drawing.Point(8, 72)
        Me.lbl_Birthday.Name = "lbl_Birthday"
        Me.lbl_Birthday.Size = New System.Drawing.Size(56, 20)
        Me.lbl_Birthday.TabIndex = 5
        Me.lbl_Birthday.Text = "生年月日"
        Me.lbl_Birthday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Name
        '
        Me.lbl_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Name.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Name.Location = New System.Drawing.Point(8, 20)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(56, 20)
        Me.lbl_Name.TabIndex = 0
        Me.lbl_Name.Text = "氏名"
        Me.lbl_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_HokensyaNo
        '
        Me.icmb_HokensyaNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_HokensyaNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_HokensyaNo.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_HokensyaNo.DropDown.AllowResize = False
        Me.icmb_HokensyaNo.DropDownMaxHeight = 98
        Me.icmb_HokensyaNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_HokensyaNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_HokensyaNo.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_HokensyaNo.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_HokensyaNo.ListHeaderPane.Height = 19
        Me.icmb_HokensyaNo.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_HokensyaNo.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_HokensyaNo.Location = New System.Drawing.Point(92, 132)
        Me.icmb_HokensyaNo.Name = "icmb_HokensyaNo"
        Me.icmb_HokensyaNo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.icmb_HokensyaNo.Size = New System.Drawing.Size(222, 20)
        Me.icmb_HokensyaNo.TabIndex = 13
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        '
        'rdo_Female
        '
        Me.rdo_Female.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Female.Location = New System.Drawing.Point(53, 0)
        Me.rdo_Female.Name = "rdo_Female"
        Me.rdo_Female.Size = New System.Drawing.Size(32, 18)
        Me.rdo_Female.TabIndex = 1
        Me.rdo_Female.Text = "女"
        '
        'lbl_Sex
        '
        Me.lbl_Sex.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Sex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Sex.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Sex.Location = New System.Drawing.Point(8, 92)
        Me.lbl_Sex.Name = "lbl_Sex"
        Me.lbl_Sex.Size = New System.Drawing.Size(56, 20)
        Me.lbl_Sex.TabIndex = 8
        Me.lbl_Sex.Text = "性別"
        Me.lbl_Sex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'tab_Main
        '
        Me.tab_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_Main.Cursor = System.Windows.Forms.Cursors.Default
        Me.tab_Main.Location = New System.Drawing.Point(320, 67)
        Me.tab_Main.Multiline = True
        Me.tab_Main.Name = "tab_Main"
        Me.tab_Main.Size = New System.Drawing.Size(482, 556)
        Me.tab_Main.SizeMode = GrapeCity.Win.Containers.TabSizeMode.Fill
        Me.tab_Main.TabIndex = 7
        Me.tab_Main.TabPages.Add(Me.tab_p1_kihonInfo)
        Me.tab_Main.TabPages.Add(Me.tab_p2_kouhiInfo)
        Me.tab_Main.TabPages.Add(Me.tab_p3_kaigoInfo)
        Me.tab_Main.TabPages.Add(Me.tab_p4_serviceInfo)
        Me.tab_Main.TabPages.Add(Me.tab_p5_syahukuInfo)
        Me.tab_Main.TabPages.Add(Me.tab_p6_JusyochiInfo)
        Me.tab_Main.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.None, GrapeCity.Win.Common.TextHAlign.Left, GrapeCity.Win.Common.TextVAlign.Top, GrapeCity.Win.Common.ImageAlign.Left, GrapeCity.Win.Common.TextWrapMode.NoWrap, GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(158, 18))
        '
        'tab_p1_kihonInfo
        '
        Me.tab_p1_kihonInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_p1_kihonInfo.Controls.Add(Me.btn_kakutei)
        Me.tab_p1_kihonInfo.Controls.Add(Me.ctrl_UserInsuranceInfo)
        Me.tab_p1_kihonInfo.Controls.Add(Me.icn_SeibetsuWaku)
        Me.tab_p1_kihonInfo.Controls.Add(Me.lbl_Sex)
        Me.tab_p1_kihonInfo.Controls.Add(Me.icmb_HokensyaNo)
        Me.tab_p1_kihonInfo.Controls.Add(Me.btn_Memo)
        Me.tab_p1_kihonInfo.Controls.Add(Me.ied_HihokensyaNo)
        Me.tab_p1_kihonInfo.Controls.Add(Me.lbl_Wareki)
        Me.tab_p1_kihonInfo.Controls.Add(Me.idt_Birthday)
        Me.tab_p1_kihonInfo.Controls.Add(Me.ied_Name)
        Me.tab_p1_kihonInfo.Controls.Add(Me.lbl_Name)
        Me.tab_p1_kihonInfo.Controls.Add(Me.lbl_Furigana)
        Me.tab_p1_kihonInfo.Controls.Add(Me.lbl_Birthday)
        Me.tab_p1_kihonInfo.Controls.Add(Me.lbl_Hihokensya)
        Me.tab_p1_kihonInfo.Controls.Add(Me.lbl_Hokensya)
        Me.tab_p1_kihonInfo.Controls.Add(Me.ied_Furigana)
        Me.tab_p1_kihonInfo.ForeColor = System.Drawing.Color.Gray
        Me.tab_p1_kihonInfo.Location = New System.Drawing.Point(4, 40)
        Me.tab_p1_kihonInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.tab_p1_kihonInfo.Name = "tab_p1_kihonInfo"
        Me.tab_p1_kihonInfo.Padding = New System.Windows.Forms.Padding(0)
        Me.tab_p1_kihonInfo.Size = New System.Drawing.Size(474, 512)
        Me.tab_p1_kihonInfo.TabIndex = 0
        Me.tab_p1_kihonInfo.Text = "基本情報"
        '
        'btn_kakutei
        '
        Me.btn_kakutei.Enabled = False
        Me.btn_kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_kakutei.Location = New System.Drawing.Point(374, 126)
        Me.btn_kakutei.Name = "btn_kakutei"
        Me.btn_kakutei.Size = New System.Drawing.Size(80, 25)
        Me.btn_kakutei.TabIndex = 14
        Me.btn_kakutei.Text = "確定"
        '
        'ctrl_UserInsuranceInfo
        '
        Me.ctrl_UserInsuranceInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_UserInsuranceInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_UserInsuranceInfo.Location = New System.Drawing.Point(0, 175)
        Me.ctrl_UserInsuranceInfo.Name = "ctrl_UserInsuranceInfo"
        Me.ctrl_UserInsuranceInfo.Size = New System.Drawing.Size(475, 336)
        Me.ctrl_UserInsuranceInfo.TabIndex = 15
        '
        'icn_SeibetsuWaku
        '
        Me.icn_SeibetsuWaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.icn_SeibetsuWaku.Controls.Add(Me.rdo_Male)
        Me.icn_SeibetsuWaku.Controls.Add(Me.rdo_Female)
        Me.icn_SeibetsuWaku.Location = New System.Drawing.Point(65, 92)
        Me.icn_SeibetsuWaku.Name = "icn_SeibetsuWaku"
        Me.icn_SeibetsuWaku.Size = New System.Drawing.Size(96, 20)
        Me.icn_SeibetsuWaku.TabIndex = 9
        '
        'rdo_Male
        '
        Me.rdo_Male.Checked = True
        Me.rdo_Male.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Male.Location = New System.Drawing.Point(9, 0)
        Me.rdo_Male.Name = "rdo_Male"
        Me.rdo_Male.Size = New System.Drawing.Size(32, 18)
        Me.rdo_Male.TabIndex = 0
        Me.rdo_Male.TabStop = True
        Me.rdo_Male.Text = "男"
        '
        'btn_Memo
        '
        Me.btn_Memo.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Memo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Memo.Location = New System.Drawing.Point(374, 40)
        Me.btn_Memo.Name = "btn_Memo"
        Me.btn_Memo.Size = New System.Drawing.Size(80, 25)
        Me.btn_Memo.TabIndex = 4
        Me.btn_Memo.Text = "住所等"
        Me.btn_Memo.UseVisualStyleBackColor = False
        '
        'ied_HihokensyaNo
        '
        Me.ied_HihokensyaNo.AllowSpace = GrapeCity.Win.Editors.AllowSpace.None
        Me.ied_HihokensyaNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_HihokensyaNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_HihokensyaNo.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_HihokensyaNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_HihokensyaNo.Format = "A9"
        Me.ied_HihokensyaNo.HighlightText = True
        Me.ied_HihokensyaNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_HihokensyaNo.Location = New System.Drawing.Point(92, 112)
        Me.ied_HihokensyaNo.MaxLength = 10
        Me.ied_HihokensyaNo.Name = "ied_HihokensyaNo"
        Me.GcShortcut1.SetShortcuts(Me.ied_HihokensyaNo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_HihokensyaNo}, New String() {"ShortcutClear"}))
        Me.ied_HihokensyaNo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.ied_HihokensyaNo.Size = New System.Drawing.Size(70, 20)
        Me.ied_HihokensyaNo.TabIndex = 11
        '
        'lbl_Hihokensya
        '
        Me.lbl_Hihokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hihokensya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hihokensya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Hihokensya.Location = New System.Drawing.Point(8, 112)
        Me.lbl_Hihokensya.Name = "lbl_Hihokensya"
        Me.lbl_Hihokensya.Size = New System.Drawing.Size(83, 20)
        Me.lbl_Hihokensya.TabIndex = 10
        Me.lbl_Hihokensya.Text = "被保険者番号"
        Me.lbl_Hihokensya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Hokensya
        '
        Me.lbl_Hokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hokensya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hokensya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Hokensya.Location = New System.Drawing.Point(8, 132)
        Me.lbl_Hokensya.Name = "lbl_Hokensya"
        Me.lbl_Hokensya.Size = New System.Drawing.Size(83, 20)
        Me.lbl_Hokensya.TabIndex = 12
        Me.lbl_Hokensya.Text = "保険者"
        Me.lbl_Hokensya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_Furigana
        '
        Me.ied_Furigana.AllowSpace = GrapeCity.Win.Editors.AllowSpace.Narrow
        Me.ied_Furigana.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Furigana.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Furigana.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Furigana.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Furigana.Format = "HK"
        Me.ied_Furigana.HighlightText = True
        Me.ied_Furigana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.ied_Furigana.Location = New System.Drawing.Point(65, 40)
        Me.ied_Furigana.MaxLength = 24
        Me.ied_Furigana.Name = "ied_Furigana"
        Me.GcShortcut1.SetShortcuts(Me.ied_Furigana, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Furigana}, New String() {"ShortcutClear"}))
        Me.ied_Furigana.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_Furigana.Size = New System.Drawing.Size(247, 20)
        Me.ied_Furigana.TabIndex = 3
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'tab_p2_kouhiInfo
        '
        Me.tab_p2_kouhiInfo.Controls.Add(Me.ctrl_UserPublicExpenseInfo)
        Me.tab_p2_kouhiInfo.ForeColor = System.Drawing.Color.Gray
        Me.tab_p2_kouhiInfo.Location = New System.Drawing.Point(4, 40)
        Me.tab_p2_kouhiInfo.Name = "tab_p2_kouhiInfo"
        Me.tab_p2_kouhiInfo.Size = New System.Drawing.Size(474, 512)
        Me.tab_p2_kouhiInfo.TabIndex = 1
        Me.tab_p2_kouhiInfo.Text = "公費情報"
        Me.tab_p2_kouhiInfo.UseVisualStyleBackColor = True
        '
        'ctrl_UserPublicExpenseInfo
        '
        Me.ctrl_UserPublicExpenseInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_UserPublicExpenseInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_UserPublicExpenseInfo.Location = New System.Drawing.Point(0, 0)
        Me.ctrl_UserPublicExpenseInfo.Name = "ctrl_UserPublicExpenseInfo"
        Me.ctrl_UserPublicExpenseInfo.Size = New System.Drawing.Size(475, 511)
        Me.ctrl_UserPublicExpenseInfo.TabIndex = 1
        '
        'tab_p3_kaigoInfo
        '
        Me.tab_p3_kaigoInfo.Controls.Add(Me.ctrl_UserCareStateInfo)
        Me.tab_p3_kaigoInfo.ForeColor = System.Drawing.Color.Gray
        Me.tab_p3_kaigoInfo.Location = New System.Drawing.Point(4, 40)
        Me.tab_p3_kaigoInfo.Name = "tab_p3_kaigoInfo"
        Me.tab_p3_kaigoInfo.Size = New System.Drawing.Size(474, 512)
        Me.tab_p3_kaigoInfo.TabIndex = 2
        Me.tab_p3_kaigoInfo.Text = "要介護情報"
        Me.tab_p3_kaigoInfo.UseVisualStyleBackColor = True
        '
        'ctrl_UserCareStateInfo
        '
        Me.ctrl_UserCareStateInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_UserCareStateInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_UserCareStateInfo.Location = New System.Drawing.Point(0, 0)
        Me.ctrl_UserCareStateInfo.Name = "ctrl_UserCareStateInfo"
        Me.ctrl_UserCareStateInfo.Size = New System.Drawing.Size(475, 511)
        Me.ctrl_UserCareStateInfo.TabIndex = 1
        '
        'tab_p4_serviceInfo
        '
        Me.tab_p4_serviceInfo.Controls.Add(Me.ctrl_UserServiceInfo)
        Me.tab_p4_serviceInfo.ForeColor = System.Drawing.Color.Gray
        Me.tab_p4_serviceInfo.Location = New System.Drawing.Point(4, 40)
        Me.tab_p4_serviceInfo.Name = "tab_p4_serviceInfo"
        Me.tab_p4_serviceInfo.Size = New System.Drawing.Size(474, 512)
        Me.tab_p4_serviceInfo.TabIndex = 3
        Me.tab_p4_serviceInfo.Text = "サービス情報"
        Me.tab_p4_serviceInfo.UseVisualStyleBackColor = True
        '
        'ctrl_UserServiceInfo
        '
        Me.ctrl_UserServiceInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_UserServiceInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_UserServiceInfo.Location = New System.Drawing.Point(0, 0)
        Me.ctrl_UserServiceInfo.Name = "ctrl_UserServiceInfo"
        Me.ctrl_UserServiceInfo.Size = New System.Drawing.Size(475, 521)
        Me.ctrl_UserServiceInfo.TabIndex = 1
        '
        'tab_p5_syahukuInfo
        '
        Me.tab_p5_syahukuInfo.Controls.Add(Me.ctrl_UserSyahukuInfo)
        Me.tab_p5_syahukuInfo.ForeColor = System.Drawing.Color.Gray
        Me.tab_p5_syahukuInfo.Location = New System.Drawing.Point(4, 40)
        Me.tab_p5_syahukuInfo.Name = "tab_p5_syahukuInfo"
        Me.tab_p5_syahukuInfo.Size = New System.Drawing.Size(474, 512)
        Me.tab_p5_syahukuInfo.TabIndex = 4
        Me.tab_p5_syahukuInfo.Text = "社福軽減情報"
        Me.tab_p5_syahukuInfo.UseVisualStyleBackColor = True
        '
        'ctrl_UserSyahukuInfo
        '
        Me.ctrl_UserSyahukuInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_UserSyahukuInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_UserSyahukuInfo.Location = New System.Drawing.Point(0, 0)
        Me.ctrl_UserSyahukuInfo.Name = "ctrl_UserSyahukuInfo"
        Me.ctrl_UserSyahukuInfo.Size = New System.Drawing.Size(475, 516)
        Me.ctrl_UserSyahukuInfo.TabIndex = 1
        '
        'tab_p6_JusyochiInfo
        '
        Me.tab_p6_JusyochiInfo.Controls.Add(Me.ctrl_UserJusyochiInfo)
        Me.tab_p6_JusyochiInfo.ForeColor = System.Drawing.Color.Gray
        Me.tab_p6_JusyochiInfo.Location = New System.Drawing.Point(4, 40)
        Me.tab_p6_JusyochiInfo.Name = "tab_p6_JusyochiInfo"
        Me.tab_p6_JusyochiInfo.Size = New System.Drawing.Size(474, 512)
        Me.tab_p6_JusyochiInfo.TabIndex = 5
        Me.tab_p6_JusyochiInfo.Text = "住所地特例情報"
        Me.tab_p6_JusyochiInfo.UseVisualStyleBackColor = True
        '
        'ctrl_UserJusyochiInfo
        '
        Me.ctrl_UserJusyochiInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_UserJusyochiInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_UserJusyochiInfo.Location = New System.Drawing.Point(0, 0)
        Me.ctrl_UserJusyochiInfo.Name = "ctrl_UserJusyochiInfo"
        Me.ctrl_UserJusyochiInfo.Size = New System.Drawing.Size(475, 516)
        Me.ctrl_UserJusyochiInfo.TabIndex = 1
        '
        'tab_List
        '
        Me.tab_List.Location = New System.Drawing.Point(0, 67)
        Me.tab_List.Name = "tab_List"
        Me.tab_List.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, GrapeCity.Win.Containers.VisualStyle.Default, GrapeCity.Win.Containers.TabNavigatorType.BalloonWithCustomImage, New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_List.Size = New System.Drawing.Size(270, 558)
        Me.tab_List.SizeMode = GrapeCity.Win.Containers.TabSizeMode.Fill
        Me.tab_List.TabIndex = 5
        Me.tab_List.TabPages.Add(Me.tab_p_Guide)
        Me.tab_List.TabPages.Add(Me.tab_p_Riyousya)
        Me.tab_List.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.None, GrapeCity.Win.Common.TextHAlign.Left, GrapeCity.Win.Common.TextVAlign.Top, GrapeCity.Win.Common.ImageAlign.Left, GrapeCity.Win.Common.TextWrapMode.NoWrap, GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 18))
        Me.tab_List.TransparentBackground = True
        '
        'tab_p_Guide
        '
        Me.tab_p_Guide.Controls.Add(Me.WebBrowser)
        Me.tab_p_Guide.Location = New System.Drawing.Point(4, 22)
        Me.tab_p_Guide.Name = "tab_p_Guide"
        Me.tab_p_Guide.Size = New System.Drawing.Size(262, 532)
        Me.tab_p_Guide.TabIndex = 0
        Me.tab_p_Guide.Text = "入力のヒント"
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Enabled = True
        Me.WebBrowser.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser.Size = New System.Drawing.Size(256, 526)
        Me.WebBrowser.TabIndex = 0
        Me.WebBrowser.TabStop = False
        '
        'tab_p_Riyousya
        '
        Me.tab_p_Riyousya.Controls.Add(Me.spr_RiyousyaList)
        Me.tab_p_Riyousya.Controls.Add(Me.icn_List)
        Me.tab_p_Riyousya.Location = New System.Drawing.Point(4, 22)
        Me.tab_p_Riyousya.Name = "tab_p_Riyousya"
        Me.tab_p_Riyousya.Size = New System.Drawing.Size(262, 532)
        Me.tab_p_Riyousya.TabIndex = 1
        Me.tab_p_Riyousya.Text = "利用者一覧"
        '
        'spr_RiyousyaList
        '
        Me.spr_RiyousyaList.AccessibleDescription = ""
        Me.spr_RiyousyaList.AllowUserZoom = False
        Me.spr_RiyousyaList.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.spr_RiyousyaList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Never]
        Me.spr_RiyousyaList.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_RiyousyaList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_RiyousyaList.Location = New System.Drawing.Point(3, 3)
        Me.spr_RiyousyaList.Name = "spr_RiyousyaList"
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Renderer = ColumnHeaderRenderer1
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle3.BackColor = System.Drawing.SystemColors.Control
        NamedStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Renderer = RowHeaderRenderer1
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Renderer = CornerRenderer1
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle4.Renderer = EnhancedColumnHeaderRenderer2
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Renderer = EnhancedColumnHeaderRenderer1
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Renderer = EnhancedRowHeaderRenderer1
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Renderer = EnhancedCornerRenderer1
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle8.BackColor = System.Drawing.SystemColors.Window
        NamedStyle8.CellType = GeneralCellType1
        NamedStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Renderer = GeneralCellType1
        Me.spr_RiyousyaList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle2, NamedStyle3, NamedStyle1, NamedStyle4, NamedStyle6, NamedStyle7, NamedStyle5, NamedStyle8})
        Me.spr_RiyousyaList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.[Never]
        Me.spr_RiyousyaList.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Me.spr_RiyousyaList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_RiyousyaList_Sheet1})
        Me.spr_RiyousyaList.Size = New System.Drawing.Size(256, 482)
        CustomSkin1.ColumnFooterDefaultStyle = NamedStyle6
        CustomSkin1.ColumnHeaderDefaultStyle = NamedStyle4
        CustomSkin1.CornerDefaultStyle = NamedStyle5
        CustomSkin1.DefaultStyle = NamedStyle8
        CustomSkin1.FocusRenderer = DefaultFocusIndicatorRenderer1
        EnhancedInterfaceRenderer1.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer1.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        CustomSkin1.InterfaceRenderer = EnhancedInterfaceRenderer1
        CustomSkin1.Name = "CustomSkin1"
        CustomSkin1.RowHeaderDefaultStyle = NamedStyle7
        CustomSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        CustomSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_RiyousyaList.Skin = CustomSkin1
        Me.spr_RiyousyaList.TabIndex = 0
        Me.spr_RiyousyaList.SetActiveViewport(0, -1, -1)
        '
        'spr_RiyousyaList_Sheet1
        '
        Me.spr_RiyousyaList_Sheet1.Reset()
        Me.spr_RiyousyaList_Sheet1.SheetName = "Sheet1"
        Me.spr_RiyousyaList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_RiyousyaList_Sheet1.ColumnCount = 4
        Me.spr_RiyousyaList_Sheet1.RowCount = 0
        Me.spr_RiyousyaList_Sheet1.ActiveColumnIndex = -1
        Me.spr_RiyousyaList_Sheet1.ActiveRowIndex = -1
        Me.spr_RiyousyaList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_RiyousyaList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "氏名"
        Me.spr_RiyousyaList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "被保険者No."
        Me.spr_RiyousyaList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "保険者"
        Me.spr_RiyousyaList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "SeqNo"
        TextCellType1.MaxLength = 24
        Me.spr_RiyousyaList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr_RiyousyaList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_RiyousyaList_Sheet1.Columns.Get(0).Label = "氏名"
        Me.spr_RiyousyaList_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_RiyousyaList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_RiyousyaList_Sheet1.Columns.Get(0).Width = 150.0!
        TextCellType2.MaxLength = 10
        Me.spr_RiyousyaList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.spr_RiyousyaList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_RiyousyaList_Sheet1.Columns.Get(1).Label = "被保険者No."
        Me.spr_RiyousyaList_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_RiyousyaList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_RiyousyaList_Sheet1.Columns.Get(1).Width = 85.0!
        TextCellType3.MaxLength = 8
        Me.spr_RiyousyaList_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.spr_RiyousyaList_Sheet1.Columns.Get(2).Label = "保険者"
        Me.spr_RiyousyaList_Sheet1.Columns.Get(2).Visible = False
        Me.spr_RiyousyaList_Sheet1.Columns.Get(3).Label = "SeqNo"
        Me.spr_RiyousyaList_Sheet1.Columns.Get(3).Visible = False
        Me.spr_RiyousyaList_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_RiyousyaList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_RiyousyaList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_RiyousyaList_Sheet1.RowHeader.Visible = False
        Me.spr_RiyousyaList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_RiyousyaList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_RiyousyaList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_RiyousyaList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_RiyousyaList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'icn_List
        '
        Me.icn_List.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.icn_List.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.icn_List.Controls.Add(Me.tab_Users)
        Me.icn_List.Location = New System.Drawing.Point(3, 4)
        Me.icn_List.Name = "icn_List"
        Me.icn_List.Size = New System.Drawing.Size(254, 526)
        Me.icn_List.TabIndex = 2
        '
        'tab_Users
        '
        Me.tab_Users.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tab_Users.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_Users.Location = New System.Drawing.Point(0, 0)
        Me.tab_Users.Multiline = True
        Me.tab_Users.Name = "tab_Users"
        Me.tab_Users.Size = New System.Drawing.Size(255, 524)
        Me.tab_Users.TabIndex = 1
        Me.tab_Users.TabPages.Add(Me.GcTabPage1)
        Me.tab_Users.TabPages.Add(Me.GcTabPage2)
        Me.tab_Users.TabPages.Add(Me.GcTabPage3)
        Me.tab_Users.TabPages.Add(Me.GcTabPage4)
        Me.tab_Users.TabPages.Add(Me.GcTabPage5)
        Me.tab_Users.TabPages.Add(Me.GcTabPage6)
        Me.tab_Users.TabPages.Add(Me.GcTabPage7)
        Me.tab_Users.TabPages.Add(Me.GcTabPage8)
        Me.tab_Users.TabPages.Add(Me.GcTabPage9)
        Me.tab_Users.TabPages.Add(Me.GcTabPage10)
        Me.tab_Users.TabPages.Add(Me.GcTabPage11)
        Me.tab_Users.TabPages.Add(Me.GcTabPage12)
        Me.tab_Users.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.None, GrapeCity.Win.Common.TextHAlign.Left, GrapeCity.Win.Common.TextVAlign.Top, GrapeCity.Win.Common.ImageAlign.Left, GrapeCity.Win.Common.TextWrapMode.NoWrap, GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(40, 20))
        '
        'GcTabPage1
        '
        Me.GcTabPage1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GcTabPage1.Location = New System.Drawing.Point(4, 4)
        Me.GcTabPage1.Name = "GcTabPage1"
        Me.GcTabPage1.Size = New System.Drawing.Size(247, 476)
        Me.GcTabPage1.TabIndex = 0
        Me.GcTabPage1.Text = "全て"
        '
        'GcTabPage2
        '
        Me.GcTabPage2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GcTabPage2.Location = New System.Drawing.Point(4, 4)
        Me.GcTabPage2.Name = "GcTabPage2"
        Me.GcTabPage2.Size = New System.Drawing.Size(247, 476)
        Me.GcTabPage2.TabIndex = 1
        Me.GcTabPage2.Text = "ア"
        '
        'GcTabPage3
        '
        Me.GcTabPage3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GcTabPage3.Location = New System.Drawing.Point(4, 4)
        Me.GcTabPage3.Name = "GcTabPage3"
        Me.GcTabPage3.Size = New System.Drawing.Size(247, 476)
        Me.GcTabPage3.TabIndex = 2
        Me.GcTabPage3.Text = "カ"
        '
        'GcTabPage4
        '
        Me.GcTabPage4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GcTabPage4.Location = New System.Drawing.Point(4, 4)
        Me.GcTabPage4.Name = "GcTabPage4"
        Me.GcTabPage4.Size = New System.Drawing.Size(247, 476)
        Me.GcTabPage4.TabIndex = 3
        Me.GcTabPage4.Text = "サ"
        '
        'GcTabPage5
        '
        Me.GcTabPage5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GcTabPage5.Location = New System.Drawing.Point(4, 4)
        Me.GcTabPage5.Name = "GcTabPage5"
        Me.GcTabPage5.Size = New System.Drawing.Size(247, 476)
        Me.GcTabPage5.TabIndex = 4
        Me.GcTabPage5.Text = "タ"
        '
        'GcTabPage6
        '
        Me.GcTabPage6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GcTabPage6.Location = New System.Drawing.Point(4, 4)
        Me.GcTabPage6.Name = "GcTabPage6"
        Me.GcTabPage6.Size = New System.Drawing.Size(247, 476)
        Me.GcTabPage6.TabIndex = 5
        Me.GcTabPage6.Text = "ナ"
        '
        'GcTabPage7
        '
        Me.GcTabPage7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GcTabPage7.Location = New System.Drawing.Point(4, 4)
        Me.GcTabPage7.Name = "GcTabPage7"
        Me.GcTabPage7.Size = New System.Drawing.Size(247, 476)
        Me.GcTabPage7.TabIndex = 6
        Me.GcTabPage7.Text = "ハ"
        '
        'GcTabPage8
        '
        Me.GcTabPage8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!)
        Me.GcTabPage8.Location = New System.Drawing.Point(4, 4)
        Me.GcTabPage8.Name = "GcTabPage8"
        Me.GcTabPage8.Size = New System.Drawing.Size(247, 476)
        Me.GcTabPage8.TabIndex = 7
        Me.GcTabPage8.Text = "マ"
        '
        'GcTabPage9
        '
        Me.GcTabPage9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!)
        Me.GcTabPage9.Location = New System.Drawing.Point(4, 4)
        Me.GcTabPage9.Name = "GcTabPage9"
        Me.GcTabPage9.Size = New System.Drawing.Size(247, 476)
        Me.GcTabPage9.TabIndex = 8
        Me.GcTabPage9.Text = "ヤ"
        '
        'GcTabPage10
        '
        Me.GcTabPage10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!)
        Me.GcTabPage10.Location = New System.Drawing.Point(4, 4)
        Me.GcTabPage10.Name = "GcTabPage10"
        Me.GcTabPage10.Size = New System.Drawing.Size(247, 476)
        Me.GcTabPage10.TabIndex = 9
        Me.GcTabPage10.Text = "ラ"
        '
        'GcTabPage11
        '
        Me.GcTabPage11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!)
        Me.GcTabPage11.Location = New System.Drawing.Point(4, 4)
        Me.GcTabPage11.Name = "GcTabPage11"
        Me.GcTabPage11.Size = New System.Drawing.Size(247, 476)
        Me.GcTabPage11.TabIndex = 10
        Me.GcTabPage11.Text = "ワ"
        '
        'GcTabPage12
        '
        Me.GcTabPage12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!)
        Me.GcTabPage12.Location = New System.Drawing.Point(4, 4)
        Me.GcTabPage12.Name = "GcTabPage12"
        Me.GcTabPage12.Size = New System.Drawing.Size(247, 476)
        Me.GcTabPage12.TabIndex = 11
        Me.GcTabPage12.Text = "その他"
        '
        'btn_Right
        '
        Me.btn_Right.Image = CType(resources.GetObject("btn_Right.Image"), System.Drawing.Image)
        Me.btn_Right.Location = New System.Drawing.Point(278, 174)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(33, 33)
        Me.btn_Right.TabIndex = 6
        '
        'tlb_Sep3
        '
        Me.tlb_Sep3.Name = "tlb_Sep3"
        Me.tlb_Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_Sep2
        '
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Print
        '
        Me.tlb_btn_Print.ImageIndex = 7
        Me.tlb_btn_Print.Name = "tlb_btn_Print"
        Me.tlb_btn_Print.Text = "印刷"
        '
        'ImageList1
        '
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
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_New, Me.tlb_btn_Delete, Me.tlb_Sep2, Me.tlb_btn_Print, Me.tlb_Sep3})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(0, 0)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(814, 56)
        Me.tlb_Menu.TabIndex = 9
        Me.tlb_Menu.TabStop = True
        '
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.ImageIndex = 4
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "      戻る      "
        '
        'tlb_Sep1
        '
        Me.tlb_Sep1.Name = "tlb_Sep1"
        Me.tlb_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_New
        '
        Me.tlb_btn_New.ImageIndex = 5
        Me.tlb_btn_New.Name = "tlb_btn_New"
        Me.tlb_btn_New.Text = "新規作成"
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.ImageIndex = 6
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        '
        'btn_Left
        '
        Me.btn_Left.Image = CType(resources.GetObject("btn_Left.Image"), System.Drawing.Image)
        Me.btn_Left.Location = New System.Drawing.Point(278, 288)
        Me.btn_Left.Name = "btn_Left"
        Me.btn_Left.Size = New System.Drawing.Size(33, 33)
        Me.btn_Left.TabIndex = 8
        '
        'UserLedgerControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.tab_Main)
        Me.Controls.Add(Me.tab_List)
        Me.Controls.Add(Me.btn_Right)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Controls.Add(Me.btn_Left)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(105, 0)
        Me.Name = "UserLedgerControl"
        Me.Size = New System.Drawing.Size(814, 628)
        CType(Me.idt_Birthday, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_HokensyaNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tab_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Main.ResumeLayout(False)
        Me.tab_p1_kihonInfo.ResumeLayout(False)
        Me.icn_SeibetsuWaku.ResumeLayout(False)
        CType(Me.ied_HihokensyaNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Furigana, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p2_kouhiInfo.ResumeLayout(False)
        Me.tab_p3_kaigoInfo.ResumeLayout(False)
        Me.tab_p4_serviceInfo.ResumeLayout(False)
        Me.tab_p5_syahukuInfo.ResumeLayout(False)
        Me.tab_p6_JusyochiInfo.ResumeLayout(False)
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_List.ResumeLayout(False)
        Me.tab_p_Guide.ResumeLayout(False)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_Riyousya.ResumeLayout(False)
        CType(Me.spr_RiyousyaList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_RiyousyaList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.icn_List.ResumeLayout(False)
        CType(Me.tab_Users, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Users.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Wareki As System.Windows.Forms.Label
    Friend WithEvents idt_Birthday As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents ied_Name As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Furigana As System.Windows.Forms.Label
    Friend WithEvents lbl_Birthday As System.Windows.Forms.Label
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    Friend WithEvents icmb_HokensyaNo As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents rdo_Female As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Sex As System.Windows.Forms.Label
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents tab_Main As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p1_kihonInfo As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents btn_kakutei As System.Windows.Forms.Button
    Friend WithEvents ctrl_UserInsuranceInfo As Jigyosyo.UI.Ledger.UserInsuranceInfoControl
    Friend WithEvents icn_SeibetsuWaku As GrapeCity.Win.Containers.GcContainer
    Friend WithEvents rdo_Male As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Memo As System.Windows.Forms.Button
    Friend WithEvents ied_HihokensyaNo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents lbl_Hihokensya As System.Windows.Forms.Label
    Friend WithEvents lbl_Hokensya As System.Windows.Forms.Label
    Friend WithEvents ied_Furigana As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents tab_p2_kouhiInfo As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents ctrl_UserPublicExpenseInfo As Jigyosyo.UI.Ledger.UserPublicExpenseInfoControl
    Friend WithEvents tab_p3_kaigoInfo As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents ctrl_UserCareStateInfo As Jigyosyo.UI.Ledger.UserCareStateInfoControl
    Friend WithEvents tab_p4_serviceInfo As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents ctrl_UserServiceInfo As Jigyosyo.UI.Ledger.UserServiceInfoControl
    Friend WithEvents tab_p5_syahukuInfo As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents ctrl_UserSyahukuInfo As Jigyosyo.UI.Ledger.UserSyahukuInfoControl
    Friend WithEvents tab_p6_JusyochiInfo As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents ctrl_UserJusyochiInfo As Jigyosyo.UI.Ledger.UserJusyochiInfoControl
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
    Friend WithEvents tab_List As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_Riyousya As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents spr_RiyousyaList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_RiyousyaList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents icn_List As GrapeCity.Win.Containers.GcContainer
    Friend WithEvents tab_Users As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents GcTabPage1 As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents GcTabPage2 As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents GcTabPage3 As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents GcTabPage4 As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents GcTabPage5 As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents GcTabPage6 As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents GcTabPage7 As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents GcTabPage8 As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents GcTabPage9 As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents GcTabPage10 As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents GcTabPage11 As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents GcTabPage12 As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents btn_Right As System.Windows.Forms.Button
    Friend WithEvents tlb_Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents btn_Left As System.Windows.Forms.Button

End Class
End Namespace
