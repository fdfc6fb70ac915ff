Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Class TokuteiForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim ColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer2 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim ColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer3 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer6 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim NumberIntegerPartDisplayField5 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess3 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange3 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TokuteiForm))
        Dim HeaderDefault1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim RowHeaderDefault1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim CornerDefault1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer()
        Dim ColumnHeaderEnhanced1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim ColumnFooterEnhanced1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim RowHeaderEnhanced1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim CornerEnhanced1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer()
        Dim DataAreaDefault1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim CustomSkin2 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin()
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberIntegerPartDisplayField6 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange4 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim HeaderDefault2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim RowHeaderDefault2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim CornerDefault2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer2 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer()
        Dim ColumnHeaderEnhanced2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim ColumnFooterEnhanced2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim RowHeaderEnhanced2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim CornerEnhanced2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer2 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer()
        Dim DataAreaDefault2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim CustomSkin3 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin()
        Dim EnhancedInterfaceRenderer2 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_THeader1 = New System.Windows.Forms.Label()
        Me.inm_TokuteiKouhi3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_TokuteiKouhi2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Houbetsu3_1 = New System.Windows.Forms.Label()
        Me.inm_TokuteiKouhi1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.lbl_THeader3 = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu2_1 = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu1_1 = New System.Windows.Forms.Label()
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser()
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage()
        Me.tab_p_Tokutei = New GrapeCity.Win.Containers.GcTabPage()
        Me.spr_ServiceList = New FarPoint.Win.Spread.FpSpread()
        Me.spr_ServiceList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btn_Copy = New System.Windows.Forms.Button()
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator()
        Me.inm_Days = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.ied_Tekiyou = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton()
        Me.icmb_Syobyomei = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.tab_Info = New GrapeCity.Win.Containers.GcTabControl()
        Me.ctrl_Title = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.TitleControl()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.lbl_THeader2 = New System.Windows.Forms.Label()
        Me.lbl_ShikibetsuNameHeader = New System.Windows.Forms.Label()
        Me.lbl_ShikibetsuNo = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu2_2 = New System.Windows.Forms.Label()
        Me.lbl_ShikibetsuName2 = New System.Windows.Forms.Label()
        Me.spr_TokuteiList = New FarPoint.Win.Spread.FpSpread()
        Me.spr_TokuteiList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lbl_ShikibetsuName = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu1_2 = New System.Windows.Forms.Label()
        Me.btn_Right = New System.Windows.Forms.Button()
        Me.lbl_Number = New System.Windows.Forms.Label()
        Me.btn_Up = New System.Windows.Forms.Button()
        Me.grp_TokuteiChiryoList = New System.Windows.Forms.GroupBox()
        Me.lbl_Kensu = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu3_2 = New System.Windows.Forms.Label()
        Me.lbl_ShikibetsuNoHeader = New System.Windows.Forms.Label()
        Me.lbl_Comment = New System.Windows.Forms.Label()
        Me.lbl_THeader4 = New System.Windows.Forms.Label()
        Me.btn_Down = New System.Windows.Forms.Button()
        Me.lbl_KinkyuTani = New System.Windows.Forms.Label()
        Me.btn_Back = New System.Windows.Forms.Button()
        Me.btn_RowDelete = New System.Windows.Forms.Button()
        Me.grp_NissuKaisu = New System.Windows.Forms.GroupBox()
        Me.lbl_SHeader1 = New System.Windows.Forms.Label()
        CType(Me.inm_TokuteiKouhi3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TokuteiKouhi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TokuteiKouhi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_Guide.SuspendLayout()
        Me.tab_p_Tokutei.SuspendLayout()
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_ServiceList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Days, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyou, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Syobyomei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Info.SuspendLayout()
        CType(Me.spr_TokuteiList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_TokuteiList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TokuteiChiryoList.SuspendLayout()
        Me.grp_NissuKaisu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeaderRenderer1
        '
        ColumnHeaderRenderer1.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'RowHeaderRenderer1
        '
        RowHeaderRenderer1.Name = "RowHeaderRenderer1"
        RowHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'ColumnHeaderRenderer2
        '
        ColumnHeaderRenderer2.Name = "ColumnHeaderRenderer2"
        ColumnHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'RowHeaderRenderer2
        '
        RowHeaderRenderer2.Name = "RowHeaderRenderer2"
        RowHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer1
        '
        EnhancedColumnHeaderRenderer1.Name = "EnhancedColumnHeaderRenderer1"
        EnhancedColumnHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer2
        '
        EnhancedColumnHeaderRenderer2.Name = "EnhancedColumnHeaderRenderer2"
        EnhancedColumnHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer1
        '
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer1"
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'ColumnHeaderRenderer3
        '
        ColumnHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer3.Name = "ColumnHeaderRenderer3"
        ColumnHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer3.TextRotationAngle = 0.0R
        '
        'RowHeaderRenderer3
        '
        RowHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer3.Name = "RowHeaderRenderer3"
        RowHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer3.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer3
        '
        EnhancedColumnHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer3.Name = "EnhancedColumnHeaderRenderer3"
        EnhancedColumnHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer3.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer4
        '
        EnhancedColumnHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer4.Name = "EnhancedColumnHeaderRenderer4"
        EnhancedColumnHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer4.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer2
        '
        EnhancedRowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer2.Name = "EnhancedRowHeaderRenderer2"
        EnhancedRowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer5
        '
        EnhancedColumnHeaderRenderer5.Name = "EnhancedColumnHeaderRenderer5"
        EnhancedColumnHeaderRenderer5.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer6
        '
        EnhancedColumnHeaderRenderer6.Name = "EnhancedColumnHeaderRenderer6"
        EnhancedColumnHeaderRenderer6.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer3
        '
        EnhancedRowHeaderRenderer3.Name = "EnhancedRowHeaderRenderer3"
        EnhancedRowHeaderRenderer3.TextRotationAngle = 0.0R
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Enabled = False
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_THeader1
        '
        Me.lbl_THeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THeader1.Location = New System.Drawing.Point(7, 40)
        Me.lbl_THeader1.Name = "lbl_THeader1"
        Me.lbl_THeader1.Size = New System.Drawing.Size(56, 20)
        Me.lbl_THeader1.TabIndex = 5
        Me.lbl_THeader1.Text = "単位"
        Me.lbl_THeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_TokuteiKouhi3
        '
        Me.inm_TokuteiKouhi3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_TokuteiKouhi3.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_TokuteiKouhi3.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField5.GroupSizes = New Integer() {0}
        NumberIntegerPartDisplayField5.MinDigits = 0
        Me.inm_TokuteiKouhi3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField5})
        Me.inm_TokuteiKouhi3.DropDown.AllowDrop = False
        Me.inm_TokuteiKouhi3.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TokuteiKouhi3.Enabled = False
        Me.inm_TokuteiKouhi3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TokuteiKouhi3.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_TokuteiKouhi3.Fields.IntegerPart.MaxDigits = 2
        Me.inm_TokuteiKouhi3.Fields.SignPrefix.NegativePattern = ""
        Me.inm_TokuteiKouhi3.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_TokuteiKouhi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TokuteiKouhi3.HighlightText = True
        Me.inm_TokuteiKouhi3.Location = New System.Drawing.Point(151, 100)
        Me.inm_TokuteiKouhi3.Name = "inm_TokuteiKouhi3"
        Me.GcShortcut1.SetShortcuts(Me.inm_TokuteiKouhi3, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_TokuteiKouhi3}, New String() {"SetZero"}))
        Me.inm_TokuteiKouhi3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.inm_TokuteiKouhi3.Size = New System.Drawing.Size(44, 20)
        Me.inm_TokuteiKouhi3.TabIndex = 16
        ValueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.All
        Me.GcNumberValidator1.GetValidateActions(Me.inm_TokuteiKouhi3).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        InvalidRange1.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        InvalidRange1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_TokuteiKouhi3).AddRange(New Object() {InvalidRange1})
        Me.inm_TokuteiKouhi3.Value = Nothing
        Me.inm_TokuteiKouhi3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Enabled = False
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_TokuteiKouhi2
        '
        Me.inm_TokuteiKouhi2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_TokuteiKouhi2.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_TokuteiKouhi2.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField4.GroupSizes = New Integer() {0}
        NumberIntegerPartDisplayField4.MinDigits = 0
        Me.inm_TokuteiKouhi2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField4})
        Me.inm_TokuteiKouhi2.DropDown.AllowDrop = False
        Me.inm_TokuteiKouhi2.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TokuteiKouhi2.Enabled = False
        Me.inm_TokuteiKouhi2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TokuteiKouhi2.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_TokuteiKouhi2.Fields.IntegerPart.MaxDigits = 2
        Me.inm_TokuteiKouhi2.Fields.SignPrefix.NegativePattern = ""
        Me.inm_TokuteiKouhi2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_TokuteiKouhi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TokuteiKouhi2.HighlightText = True
        Me.inm_TokuteiKouhi2.Location = New System.Drawing.Point(107, 100)
        Me.inm_TokuteiKouhi2.Name = "inm_TokuteiKouhi2"
        Me.GcShortcut1.SetShortcuts(Me.inm_TokuteiKouhi2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_TokuteiKouhi2}, New String() {"SetZero"}))
        Me.inm_TokuteiKouhi2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.inm_TokuteiKouhi2.Size = New System.Drawing.Size(44, 20)
        Me.inm_TokuteiKouhi2.TabIndex = 14
        ValueProcess2.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.All
        Me.GcNumberValidator1.GetValidateActions(Me.inm_TokuteiKouhi2).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        InvalidRange2.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        InvalidRange2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_TokuteiKouhi2).AddRange(New Object() {InvalidRange2})
        Me.inm_TokuteiKouhi2.Value = Nothing
        Me.inm_TokuteiKouhi2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Enabled = False
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_Houbetsu3_1
        '
        Me.lbl_Houbetsu3_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu3_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Houbetsu3_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Houbetsu3_1.Location = New System.Drawing.Point(151, 80)
        Me.lbl_Houbetsu3_1.Name = "lbl_Houbetsu3_1"
        Me.lbl_Houbetsu3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Houbetsu3_1.Size = New System.Drawing.Size(44, 20)
        Me.lbl_Houbetsu3_1.TabIndex = 15
        Me.lbl_Houbetsu3_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_TokuteiKouhi1
        '
        Me.inm_TokuteiKouhi1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_TokuteiKouhi1.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_TokuteiKouhi1.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {0}
        NumberIntegerPartDisplayField3.MinDigits = 0
        Me.inm_TokuteiKouhi1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField3})
        Me.inm_TokuteiKouhi1.DropDown.AllowDrop = False
        Me.inm_TokuteiKouhi1.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TokuteiKouhi1.Enabled = False
        Me.inm_TokuteiKouhi1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TokuteiKouhi1.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_TokuteiKouhi1.Fields.IntegerPart.MaxDigits = 2
        Me.inm_TokuteiKouhi1.Fields.SignPrefix.NegativePattern = ""
        Me.inm_TokuteiKouhi1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_TokuteiKouhi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TokuteiKouhi1.HighlightText = True
        Me.inm_TokuteiKouhi1.Location = New System.Drawing.Point(63, 100)
        Me.inm_TokuteiKouhi1.Name = "inm_TokuteiKouhi1"
        Me.GcShortcut1.SetShortcuts(Me.inm_TokuteiKouhi1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_TokuteiKouhi1}, New String() {"SetZero"}))
        Me.inm_TokuteiKouhi1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.inm_TokuteiKouhi1.Size = New System.Drawing.Size(44, 20)
        Me.inm_TokuteiKouhi1.TabIndex = 12
        ValueProcess3.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.All
        Me.GcNumberValidator1.GetValidateActions(Me.inm_TokuteiKouhi1).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess3})
        InvalidRange3.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        InvalidRange3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_TokuteiKouhi1).AddRange(New Object() {InvalidRange3})
        Me.inm_TokuteiKouhi1.Value = Nothing
        Me.inm_TokuteiKouhi1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_THeader3
        '
        Me.lbl_THeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THeader3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THeader3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_THeader3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THeader3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THeader3.Location = New System.Drawing.Point(7, 80)
        Me.lbl_THeader3.Name = "lbl_THeader3"
        Me.lbl_THeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_THeader3.Size = New System.Drawing.Size(56, 40)
        Me.lbl_THeader3.TabIndex = 10
        Me.lbl_THeader3.Text = "公費回数"
        Me.lbl_THeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Houbetsu2_1
        '
        Me.lbl_Houbetsu2_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Houbetsu2_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Houbetsu2_1.Location = New System.Drawing.Point(107, 80)
        Me.lbl_Houbetsu2_1.Name = "lbl_Houbetsu2_1"
        Me.lbl_Houbetsu2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Houbetsu2_1.Size = New System.Drawing.Size(44, 20)
        Me.lbl_Houbetsu2_1.TabIndex = 13
        Me.lbl_Houbetsu2_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Houbetsu1_1
        '
        Me.lbl_Houbetsu1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Houbetsu1_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Houbetsu1_1.Location = New System.Drawing.Point(63, 80)
        Me.lbl_Houbetsu1_1.Name = "lbl_Houbetsu1_1"
        Me.lbl_Houbetsu1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Houbetsu1_1.Size = New System.Drawing.Size(44, 20)
        Me.lbl_Houbetsu1_1.TabIndex = 11
        Me.lbl_Houbetsu1_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Enabled = True
        Me.WebBrowser.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser.Size = New System.Drawing.Size(256, 595)
        Me.WebBrowser.TabIndex = 0
        Me.WebBrowser.TabStop = False
        '
        'tab_p_Guide
        '
        Me.tab_p_Guide.Controls.Add(Me.WebBrowser)
        Me.tab_p_Guide.Location = New System.Drawing.Point(4, 21)
        Me.tab_p_Guide.Name = "tab_p_Guide"
        Me.tab_p_Guide.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_p_Guide.Size = New System.Drawing.Size(262, 601)
        Me.tab_p_Guide.TabIndex = 0
        Me.tab_p_Guide.Text = "入力のヒント"
        '
        'tab_p_Tokutei
        '
        Me.tab_p_Tokutei.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_p_Tokutei.Controls.Add(Me.spr_ServiceList)
        Me.tab_p_Tokutei.Controls.Add(Me.btn_Copy)
        Me.tab_p_Tokutei.Location = New System.Drawing.Point(4, 21)
        Me.tab_p_Tokutei.Name = "tab_p_Tokutei"
        Me.tab_p_Tokutei.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_p_Tokutei.Size = New System.Drawing.Size(262, 601)
        Me.tab_p_Tokutei.TabIndex = 1
        Me.tab_p_Tokutei.Text = "特定診療"
        '
        'spr_ServiceList
        '
        Me.spr_ServiceList.AccessibleDescription = ""
        Me.spr_ServiceList.AllowUserZoom = False
        Me.spr_ServiceList.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_ServiceList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_ServiceList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_ServiceList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_ServiceList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spr_ServiceList.Location = New System.Drawing.Point(4, 22)
        Me.spr_ServiceList.Name = "spr_ServiceList"
        HeaderDefault1.BackColor = System.Drawing.SystemColors.Control
        HeaderDefault1.ForeColor = System.Drawing.SystemColors.ControlText
        HeaderDefault1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        HeaderDefault1.NoteIndicatorColor = System.Drawing.Color.Red
        HeaderDefault1.Renderer = ColumnHeaderRenderer3
        HeaderDefault1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RowHeaderDefault1.BackColor = System.Drawing.SystemColors.Control
        RowHeaderDefault1.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderDefault1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RowHeaderDefault1.NoteIndicatorColor = System.Drawing.Color.Red
        RowHeaderDefault1.Renderer = RowHeaderRenderer3
        RowHeaderDefault1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CornerDefault1.BackColor = System.Drawing.SystemColors.Control
        CornerDefault1.ForeColor = System.Drawing.SystemColors.ControlText
        CornerDefault1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        CornerDefault1.NoteIndicatorColor = System.Drawing.Color.Red
        CornerDefault1.Renderer = CornerRenderer1
        CornerDefault1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ColumnHeaderEnhanced1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        ColumnHeaderEnhanced1.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderEnhanced1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnHeaderEnhanced1.NoteIndicatorColor = System.Drawing.Color.Red
        ColumnHeaderEnhanced1.Renderer = EnhancedColumnHeaderRenderer6
        ColumnHeaderEnhanced1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ColumnFooterEnhanced1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        ColumnFooterEnhanced1.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnFooterEnhanced1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnFooterEnhanced1.NoteIndicatorColor = System.Drawing.Color.Red
        ColumnFooterEnhanced1.Renderer = EnhancedColumnHeaderRenderer5
        ColumnFooterEnhanced1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RowHeaderEnhanced1.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        RowHeaderEnhanced1.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderEnhanced1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RowHeaderEnhanced1.NoteIndicatorColor = System.Drawing.Color.Red
        RowHeaderEnhanced1.Renderer = EnhancedRowHeaderRenderer3
        RowHeaderEnhanced1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CornerEnhanced1.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        CornerEnhanced1.ForeColor = System.Drawing.SystemColors.ControlText
        CornerEnhanced1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        CornerEnhanced1.NoteIndicatorColor = System.Drawing.Color.Red
        CornerEnhanced1.Renderer = EnhancedCornerRenderer1
        CornerEnhanced1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        DataAreaDefault1.BackColor = System.Drawing.SystemColors.Window
        DataAreaDefault1.CellType = GeneralCellType1
        DataAreaDefault1.ForeColor = System.Drawing.SystemColors.WindowText
        DataAreaDefault1.NoteIndicatorColor = System.Drawing.Color.Red
        DataAreaDefault1.Renderer = GeneralCellType1
        Me.spr_ServiceList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {HeaderDefault1, RowHeaderDefault1, CornerDefault1, ColumnHeaderEnhanced1, ColumnFooterEnhanced1, RowHeaderEnhanced1, CornerEnhanced1, DataAreaDefault1})
        Me.spr_ServiceList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_ServiceList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_ServiceList_Sheet1})
        Me.spr_ServiceList.Size = New System.Drawing.Size(252, 535)
        CustomSkin2.ColumnFooterDefaultStyle = ColumnFooterEnhanced1
        CustomSkin2.ColumnHeaderDefaultStyle = ColumnHeaderEnhanced1
        CustomSkin2.CornerDefaultStyle = CornerEnhanced1
        CustomSkin2.DefaultStyle = DataAreaDefault1
        CustomSkin2.FocusRenderer = EnhancedFocusIndicatorRenderer1
        EnhancedInterfaceRenderer1.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer1.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        CustomSkin2.InterfaceRenderer = EnhancedInterfaceRenderer1
        CustomSkin2.Name = "CustomSkin1"
        CustomSkin2.RowHeaderDefaultStyle = RowHeaderEnhanced1
        CustomSkin2.ScrollBarRenderer = EnhancedScrollBarRenderer1
        CustomSkin2.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer()
        Me.spr_ServiceList.Skin = CustomSkin2
        Me.spr_ServiceList.TabIndex = 0
        '
        'spr_ServiceList_Sheet1
        '
        Me.spr_ServiceList_Sheet1.Reset()
        Me.spr_ServiceList_Sheet1.SheetName = "Sheet1"
        Me.spr_ServiceList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_ServiceList_Sheet1.ColumnCount = 3
        Me.spr_ServiceList_Sheet1.RowCount = 0
        Me.spr_ServiceList_Sheet1.ActiveColumnIndex = -1
        Me.spr_ServiceList_Sheet1.ActiveRowIndex = -1
        Me.spr_ServiceList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_ServiceList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "識別"
        Me.spr_ServiceList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "識別名称"
        Me.spr_ServiceList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Data"
        TextCellType1.CharacterSet = FarPoint.Win.Spread.CellType.CharacterSet.AllIME
        Me.spr_ServiceList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr_ServiceList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(0).Label = "識別"
        Me.spr_ServiceList_Sheet1.Columns.Get(0).Locked = False
        Me.spr_ServiceList_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_ServiceList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(0).Width = 42.0!
        Me.spr_ServiceList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_ServiceList_Sheet1.Columns.Get(1).Label = "識別名称"
        Me.spr_ServiceList_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_ServiceList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(1).Width = 190.0!
        Me.spr_ServiceList_Sheet1.Columns.Get(2).Label = "Data"
        Me.spr_ServiceList_Sheet1.Columns.Get(2).Visible = False
        Me.spr_ServiceList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.spr_ServiceList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_ServiceList_Sheet1.RowHeader.Columns.Get(0).Width = 37.0!
        Me.spr_ServiceList_Sheet1.RowHeader.Visible = False
        Me.spr_ServiceList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_ServiceList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_ServiceList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_ServiceList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.[Row]
        Me.spr_ServiceList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btn_Copy
        '
        Me.btn_Copy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Copy.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Copy.Location = New System.Drawing.Point(168, 566)
        Me.btn_Copy.Name = "btn_Copy"
        Me.btn_Copy.Size = New System.Drawing.Size(80, 25)
        Me.btn_Copy.TabIndex = 1
        Me.btn_Copy.Text = "複写"
        '
        'inm_Days
        '
        Me.inm_Days.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Days.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_Days.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField6.GroupSizes = New Integer() {0}
        NumberIntegerPartDisplayField6.MinDigits = 0
        Me.inm_Days.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField6})
        Me.inm_Days.DropDown.AllowDrop = False
        Me.inm_Days.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Days.Enabled = False
        Me.inm_Days.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Days.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_Days.Fields.IntegerPart.MaxDigits = 2
        Me.inm_Days.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Days.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Days.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Days.HighlightText = True
        Me.inm_Days.Location = New System.Drawing.Point(63, 60)
        Me.inm_Days.Name = "inm_Days"
        Me.GcShortcut1.SetShortcuts(Me.inm_Days, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Days}, New String() {"SetZero"}))
        Me.inm_Days.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.inm_Days.Size = New System.Drawing.Size(44, 20)
        Me.inm_Days.TabIndex = 8
        ValueProcess4.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.All
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Days).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess4})
        InvalidRange4.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        InvalidRange4.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Days).AddRange(New Object() {InvalidRange4})
        Me.inm_Days.Value = Nothing
        Me.inm_Days.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Enabled = False
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_Tekiyou
        '
        Me.ied_Tekiyou.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Tekiyou.DisabledBackColor = System.Drawing.Color.Silver
        Me.ied_Tekiyou.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Tekiyou.Enabled = False
        Me.ied_Tekiyou.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Tekiyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyou.Format = "Ｚ"
        Me.ied_Tekiyou.HighlightText = True
        Me.ied_Tekiyou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Tekiyou.Location = New System.Drawing.Point(63, 120)
        Me.ied_Tekiyou.MaxLength = 50
        Me.ied_Tekiyou.Name = "ied_Tekiyou"
        Me.GcShortcut1.SetShortcuts(Me.ied_Tekiyou, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Tekiyou}, New String() {"ShortcutClear"}))
        Me.ied_Tekiyou.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.ied_Tekiyou.Size = New System.Drawing.Size(223, 20)
        Me.ied_Tekiyou.TabIndex = 18
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Enabled = False
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'icmb_Syobyomei
        '
        Me.icmb_Syobyomei.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Syobyomei.DisabledBackColor = System.Drawing.Color.Silver
        Me.icmb_Syobyomei.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Syobyomei.DropDown.AllowResize = False
        Me.icmb_Syobyomei.DropDownMaxHeight = 98
        Me.icmb_Syobyomei.Enabled = False
        Me.icmb_Syobyomei.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_Syobyomei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Syobyomei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.icmb_Syobyomei.ListDisabledItemStyle.BackColor = System.Drawing.Color.Silver
        Me.icmb_Syobyomei.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Syobyomei.ListHeaderPane.Height = 19
        Me.icmb_Syobyomei.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_Syobyomei.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_Syobyomei.Location = New System.Drawing.Point(346, 56)
        Me.icmb_Syobyomei.Name = "icmb_Syobyomei"
        Me.GcShortcut1.SetShortcuts(Me.icmb_Syobyomei, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.icmb_Syobyomei}, New String() {"ShortcutClear"}))
        Me.icmb_Syobyomei.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Syobyomei.Size = New System.Drawing.Size(459, 20)
        Me.icmb_Syobyomei.TabIndex = 15
        '
        'tab_Info
        '
        Me.tab_Info.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tab_Info.Location = New System.Drawing.Point(0, 0)
        Me.tab_Info.Name = "tab_Info"
        Me.tab_Info.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, GrapeCity.Win.Containers.VisualStyle.Office2010Blue, CType((GrapeCity.Win.Containers.TabNavigatorType.Box Or GrapeCity.Win.Containers.TabNavigatorType.Arrow), GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_Info.Size = New System.Drawing.Size(270, 626)
        Me.tab_Info.SizeMode = GrapeCity.Win.Containers.TabSizeMode.Fill
        Me.tab_Info.TabIndex = 12
        Me.tab_Info.TabPages.Add(Me.tab_p_Guide)
        Me.tab_Info.TabPages.Add(Me.tab_p_Tokutei)
        Me.tab_Info.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.Exact, GrapeCity.Win.Common.TextHAlign.Near, GrapeCity.Win.Common.TextVAlign.Near, GrapeCity.Win.Common.ImageAlign.Near, GrapeCity.Win.Common.TextWrapMode.NoWrap, Nothing, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 17))
        Me.tab_Info.TransparentBackground = True
        '
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_Title.Location = New System.Drawing.Point(277, 3)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(531, 34)
        Me.ctrl_Title.TabIndex = 23
        Me.ctrl_Title.TabStop = False
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(639, 590)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Kakutei.TabIndex = 21
        Me.btn_Kakutei.Text = "確定"
        '
        'lbl_THeader2
        '
        Me.lbl_THeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THeader2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THeader2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THeader2.Location = New System.Drawing.Point(7, 60)
        Me.lbl_THeader2.Name = "lbl_THeader2"
        Me.lbl_THeader2.Size = New System.Drawing.Size(56, 20)
        Me.lbl_THeader2.TabIndex = 7
        Me.lbl_THeader2.Text = "回数"
        Me.lbl_THeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ShikibetsuNameHeader
        '
        Me.lbl_ShikibetsuNameHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ShikibetsuNameHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShikibetsuNameHeader.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ShikibetsuNameHeader.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ShikibetsuNameHeader.Location = New System.Drawing.Point(108, 20)
        Me.lbl_ShikibetsuNameHeader.Name = "lbl_ShikibetsuNameHeader"
        Me.lbl_ShikibetsuNameHeader.Size = New System.Drawing.Size(56, 20)
        Me.lbl_ShikibetsuNameHeader.TabIndex = 2
        Me.lbl_ShikibetsuNameHeader.Text = "識別名称"
        Me.lbl_ShikibetsuNameHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ShikibetsuNo
        '
        Me.lbl_ShikibetsuNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ShikibetsuNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShikibetsuNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ShikibetsuNo.ForeColor = System.Drawing.Color.Black
        Me.lbl_ShikibetsuNo.Location = New System.Drawing.Point(63, 20)
        Me.lbl_ShikibetsuNo.Name = "lbl_ShikibetsuNo"
        Me.lbl_ShikibetsuNo.Size = New System.Drawing.Size(44, 20)
        Me.lbl_ShikibetsuNo.TabIndex = 1
        Me.lbl_ShikibetsuNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Houbetsu2_2
        '
        Me.lbl_Houbetsu2_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu2_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu2_2.Location = New System.Drawing.Point(368, 17)
        Me.lbl_Houbetsu2_2.Name = "lbl_Houbetsu2_2"
        Me.lbl_Houbetsu2_2.Size = New System.Drawing.Size(65, 18)
        Me.lbl_Houbetsu2_2.TabIndex = 3
        Me.lbl_Houbetsu2_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ShikibetsuName2
        '
        Me.lbl_ShikibetsuName2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ShikibetsuName2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShikibetsuName2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ShikibetsuName2.ForeColor = System.Drawing.Color.Black
        Me.lbl_ShikibetsuName2.Location = New System.Drawing.Point(164, 20)
        Me.lbl_ShikibetsuName2.Name = "lbl_ShikibetsuName2"
        Me.lbl_ShikibetsuName2.Size = New System.Drawing.Size(261, 20)
        Me.lbl_ShikibetsuName2.TabIndex = 3
        Me.lbl_ShikibetsuName2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spr_TokuteiList
        '
        Me.spr_TokuteiList.AccessibleDescription = ""
        Me.spr_TokuteiList.AllowUserZoom = False
        Me.spr_TokuteiList.BackColor = System.Drawing.SystemColors.Control
        Me.spr_TokuteiList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_TokuteiList.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_TokuteiList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_TokuteiList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spr_TokuteiList.Location = New System.Drawing.Point(17, 35)
        Me.spr_TokuteiList.Name = "spr_TokuteiList"
        HeaderDefault2.BackColor = System.Drawing.SystemColors.Control
        HeaderDefault2.ForeColor = System.Drawing.SystemColors.ControlText
        HeaderDefault2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        HeaderDefault2.NoteIndicatorColor = System.Drawing.Color.Red
        HeaderDefault2.Renderer = ColumnHeaderRenderer1
        HeaderDefault2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RowHeaderDefault2.BackColor = System.Drawing.SystemColors.Control
        RowHeaderDefault2.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderDefault2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RowHeaderDefault2.NoteIndicatorColor = System.Drawing.Color.Red
        RowHeaderDefault2.Renderer = RowHeaderRenderer1
        RowHeaderDefault2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CornerDefault2.BackColor = System.Drawing.SystemColors.Control
        CornerDefault2.ForeColor = System.Drawing.SystemColors.ControlText
        CornerDefault2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        CornerDefault2.NoteIndicatorColor = System.Drawing.Color.Red
        CornerDefault2.Renderer = CornerRenderer2
        CornerDefault2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ColumnHeaderEnhanced2.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        ColumnHeaderEnhanced2.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderEnhanced2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnHeaderEnhanced2.NoteIndicatorColor = System.Drawing.Color.Red
        ColumnHeaderEnhanced2.Renderer = EnhancedColumnHeaderRenderer2
        ColumnHeaderEnhanced2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ColumnFooterEnhanced2.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        ColumnFooterEnhanced2.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnFooterEnhanced2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnFooterEnhanced2.NoteIndicatorColor = System.Drawing.Color.Red
        ColumnFooterEnhanced2.Renderer = EnhancedColumnHeaderRenderer1
        ColumnFooterEnhanced2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RowHeaderEnhanced2.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        RowHeaderEnhanced2.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderEnhanced2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RowHeaderEnhanced2.NoteIndicatorColor = System.Drawing.Color.Red
        RowHeaderEnhanced2.Renderer = EnhancedRowHeaderRenderer1
        RowHeaderEnhanced2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CornerEnhanced2.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        CornerEnhanced2.ForeColor = System.Drawing.SystemColors.ControlText
        CornerEnhanced2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        CornerEnhanced2.NoteIndicatorColor = System.Drawing.Color.Red
        CornerEnhanced2.Renderer = EnhancedCornerRenderer2
        CornerEnhanced2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        DataAreaDefault2.BackColor = System.Drawing.SystemColors.Window
        DataAreaDefault2.CellType = GeneralCellType2
        DataAreaDefault2.ForeColor = System.Drawing.SystemColors.WindowText
        DataAreaDefault2.NoteIndicatorColor = System.Drawing.Color.Red
        DataAreaDefault2.Renderer = GeneralCellType2
        Me.spr_TokuteiList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {HeaderDefault2, RowHeaderDefault2, CornerDefault2, ColumnHeaderEnhanced2, ColumnFooterEnhanced2, RowHeaderEnhanced2, CornerEnhanced2, DataAreaDefault2})
        Me.spr_TokuteiList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_TokuteiList.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Me.spr_TokuteiList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_TokuteiList_Sheet1})
        Me.spr_TokuteiList.Size = New System.Drawing.Size(501, 226)
        CustomSkin3.ColumnFooterDefaultStyle = ColumnFooterEnhanced2
        CustomSkin3.ColumnHeaderDefaultStyle = ColumnHeaderEnhanced2
        CustomSkin3.CornerDefaultStyle = CornerEnhanced2
        CustomSkin3.DefaultStyle = DataAreaDefault2
        CustomSkin3.FocusRenderer = DefaultFocusIndicatorRenderer1
        EnhancedInterfaceRenderer2.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer2.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer2.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        CustomSkin3.InterfaceRenderer = EnhancedInterfaceRenderer2
        CustomSkin3.Name = "CustomSkin1"
        CustomSkin3.RowHeaderDefaultStyle = RowHeaderEnhanced2
        CustomSkin3.ScrollBarRenderer = EnhancedScrollBarRenderer2
        CustomSkin3.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer()
        Me.spr_TokuteiList.Skin = CustomSkin3
        Me.spr_TokuteiList.TabIndex = 0
        Me.spr_TokuteiList.SetActiveViewport(0, -1, -1)
        '
        'spr_TokuteiList_Sheet1
        '
        Me.spr_TokuteiList_Sheet1.Reset()
        Me.spr_TokuteiList_Sheet1.SheetName = "Sheet1"
        Me.spr_TokuteiList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_TokuteiList_Sheet1.ColumnCount = 13
        Me.spr_TokuteiList_Sheet1.RowCount = 0
        Me.spr_TokuteiList_Sheet1.RowHeader.ColumnCount = 0
        Me.spr_TokuteiList_Sheet1.ActiveColumnIndex = -1
        Me.spr_TokuteiList_Sheet1.ActiveRowIndex = -1
        Me.spr_TokuteiList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "傷病名"
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "識別"
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "単位"
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "回"
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "単位"
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "回"
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "単位"
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "回"
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "単位"
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "回"
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "単位"
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "摘要"
        Me.spr_TokuteiList_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Data"
        Me.spr_TokuteiList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_TokuteiList_Sheet1.Columns.Get(0).Label = "傷病名"
        Me.spr_TokuteiList_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_TokuteiList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(0).Width = 143.0!
        Me.spr_TokuteiList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(1).Label = "識別"
        Me.spr_TokuteiList_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_TokuteiList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(1).Width = 37.0!
        NumberCellType1.FixedPoint = False
        NumberCellType1.Separator = ","
        NumberCellType1.ShowSeparator = True
        Me.spr_TokuteiList_Sheet1.Columns.Get(2).CellType = NumberCellType1
        Me.spr_TokuteiList_Sheet1.Columns.Get(2).Label = "単位"
        Me.spr_TokuteiList_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_TokuteiList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(2).Width = 40.0!
        Me.spr_TokuteiList_Sheet1.Columns.Get(3).Label = "回"
        Me.spr_TokuteiList_Sheet1.Columns.Get(3).Resizable = False
        Me.spr_TokuteiList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(3).Width = 25.0!
        NumberCellType2.FixedPoint = False
        NumberCellType2.Separator = ","
        NumberCellType2.ShowSeparator = True
        Me.spr_TokuteiList_Sheet1.Columns.Get(4).CellType = NumberCellType2
        Me.spr_TokuteiList_Sheet1.Columns.Get(4).Label = "単位"
        Me.spr_TokuteiList_Sheet1.Columns.Get(4).Resizable = False
        Me.spr_TokuteiList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(4).Width = 40.0!
        Me.spr_TokuteiList_Sheet1.Columns.Get(5).Label = "回"
        Me.spr_TokuteiList_Sheet1.Columns.Get(5).Resizable = False
        Me.spr_TokuteiList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(5).Width = 25.0!
        NumberCellType3.FixedPoint = False
        NumberCellType3.Separator = ","
        NumberCellType3.ShowSeparator = True
        Me.spr_TokuteiList_Sheet1.Columns.Get(6).CellType = NumberCellType3
        Me.spr_TokuteiList_Sheet1.Columns.Get(6).Label = "単位"
        Me.spr_TokuteiList_Sheet1.Columns.Get(6).Resizable = False
        Me.spr_TokuteiList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(6).Width = 40.0!
        Me.spr_TokuteiList_Sheet1.Columns.Get(7).Label = "回"
        Me.spr_TokuteiList_Sheet1.Columns.Get(7).Resizable = False
        Me.spr_TokuteiList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(7).Width = 25.0!
        NumberCellType4.FixedPoint = False
        NumberCellType4.Separator = ","
        NumberCellType4.ShowSeparator = True
        Me.spr_TokuteiList_Sheet1.Columns.Get(8).CellType = NumberCellType4
        Me.spr_TokuteiList_Sheet1.Columns.Get(8).Label = "単位"
        Me.spr_TokuteiList_Sheet1.Columns.Get(8).Resizable = False
        Me.spr_TokuteiList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(8).Width = 40.0!
        Me.spr_TokuteiList_Sheet1.Columns.Get(9).Label = "回"
        Me.spr_TokuteiList_Sheet1.Columns.Get(9).Resizable = False
        Me.spr_TokuteiList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(9).Width = 25.0!
        NumberCellType5.FixedPoint = False
        NumberCellType5.Separator = ","
        NumberCellType5.ShowSeparator = True
        Me.spr_TokuteiList_Sheet1.Columns.Get(10).CellType = NumberCellType5
        Me.spr_TokuteiList_Sheet1.Columns.Get(10).Label = "単位"
        Me.spr_TokuteiList_Sheet1.Columns.Get(10).Resizable = False
        Me.spr_TokuteiList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(10).Width = 40.0!
        Me.spr_TokuteiList_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_TokuteiList_Sheet1.Columns.Get(11).Label = "摘要"
        Me.spr_TokuteiList_Sheet1.Columns.Get(11).Resizable = False
        Me.spr_TokuteiList_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_TokuteiList_Sheet1.Columns.Get(11).Width = 143.0!
        Me.spr_TokuteiList_Sheet1.Columns.Get(12).Label = "Data"
        Me.spr_TokuteiList_Sheet1.Columns.Get(12).Visible = False
        Me.spr_TokuteiList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.spr_TokuteiList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_TokuteiList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_TokuteiList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_TokuteiList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_TokuteiList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.[Row]
        Me.spr_TokuteiList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl_ShikibetsuName
        '
        Me.lbl_ShikibetsuName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ShikibetsuName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ShikibetsuName.ForeColor = System.Drawing.Color.Black
        Me.lbl_ShikibetsuName.Location = New System.Drawing.Point(165, 23)
        Me.lbl_ShikibetsuName.Name = "lbl_ShikibetsuName"
        Me.lbl_ShikibetsuName.Size = New System.Drawing.Size(259, 15)
        Me.lbl_ShikibetsuName.TabIndex = 4
        Me.lbl_ShikibetsuName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Houbetsu1_2
        '
        Me.lbl_Houbetsu1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu1_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu1_2.Location = New System.Drawing.Point(303, 17)
        Me.lbl_Houbetsu1_2.Name = "lbl_Houbetsu1_2"
        Me.lbl_Houbetsu1_2.Size = New System.Drawing.Size(65, 18)
        Me.lbl_Houbetsu1_2.TabIndex = 2
        Me.lbl_Houbetsu1_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Right
        '
        Me.btn_Right.Image = CType(resources.GetObject("btn_Right.Image"), System.Drawing.Image)
        Me.btn_Right.Location = New System.Drawing.Point(303, 134)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(33, 33)
        Me.btn_Right.TabIndex = 13
        '
        'lbl_Number
        '
        Me.lbl_Number.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Number.Location = New System.Drawing.Point(86, 16)
        Me.lbl_Number.Name = "lbl_Number"
        Me.lbl_Number.Size = New System.Drawing.Size(48, 16)
        Me.lbl_Number.TabIndex = 1
        Me.lbl_Number.Text = "0 件"
        Me.lbl_Number.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Up
        '
        Me.btn_Up.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Up.Image = CType(resources.GetObject("btn_Up.Image"), System.Drawing.Image)
        Me.btn_Up.Location = New System.Drawing.Point(597, 260)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(33, 33)
        Me.btn_Up.TabIndex = 19
        Me.btn_Up.UseVisualStyleBackColor = False
        '
        'grp_TokuteiChiryoList
        '
        Me.grp_TokuteiChiryoList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TokuteiChiryoList.Controls.Add(Me.lbl_Number)
        Me.grp_TokuteiChiryoList.Controls.Add(Me.lbl_Kensu)
        Me.grp_TokuteiChiryoList.Controls.Add(Me.lbl_Houbetsu1_2)
        Me.grp_TokuteiChiryoList.Controls.Add(Me.spr_TokuteiList)
        Me.grp_TokuteiChiryoList.Controls.Add(Me.lbl_Houbetsu3_2)
        Me.grp_TokuteiChiryoList.Controls.Add(Me.lbl_Houbetsu2_2)
        Me.grp_TokuteiChiryoList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_TokuteiChiryoList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TokuteiChiryoList.Location = New System.Drawing.Point(274, 307)
        Me.grp_TokuteiChiryoList.Name = "grp_TokuteiChiryoList"
        Me.grp_TokuteiChiryoList.Size = New System.Drawing.Size(532, 273)
        Me.grp_TokuteiChiryoList.TabIndex = 18
        Me.grp_TokuteiChiryoList.TabStop = False
        Me.grp_TokuteiChiryoList.Text = "特定診療一覧"
        '
        'lbl_Kensu
        '
        Me.lbl_Kensu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Kensu.Location = New System.Drawing.Point(26, 16)
        Me.lbl_Kensu.Name = "lbl_Kensu"
        Me.lbl_Kensu.Size = New System.Drawing.Size(67, 16)
        Me.lbl_Kensu.TabIndex = 5
        Me.lbl_Kensu.Text = "登録件数："
        Me.lbl_Kensu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Houbetsu3_2
        '
        Me.lbl_Houbetsu3_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu3_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu3_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu3_2.Location = New System.Drawing.Point(433, 17)
        Me.lbl_Houbetsu3_2.Name = "lbl_Houbetsu3_2"
        Me.lbl_Houbetsu3_2.Size = New System.Drawing.Size(65, 18)
        Me.lbl_Houbetsu3_2.TabIndex = 4
        Me.lbl_Houbetsu3_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ShikibetsuNoHeader
        '
        Me.lbl_ShikibetsuNoHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ShikibetsuNoHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShikibetsuNoHeader.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ShikibetsuNoHeader.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ShikibetsuNoHeader.Location = New System.Drawing.Point(7, 20)
        Me.lbl_ShikibetsuNoHeader.Name = "lbl_ShikibetsuNoHeader"
        Me.lbl_ShikibetsuNoHeader.Size = New System.Drawing.Size(56, 20)
        Me.lbl_ShikibetsuNoHeader.TabIndex = 0
        Me.lbl_ShikibetsuNoHeader.Text = "識別番号"
        Me.lbl_ShikibetsuNoHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Comment
        '
        Me.lbl_Comment.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Comment.Location = New System.Drawing.Point(111, 62)
        Me.lbl_Comment.Name = "lbl_Comment"
        Me.lbl_Comment.Size = New System.Drawing.Size(245, 16)
        Me.lbl_Comment.TabIndex = 9
        Me.lbl_Comment.Text = "→※入所(院)中・退所(院)後30日以内 99回"
        '
        'lbl_THeader4
        '
        Me.lbl_THeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THeader4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THeader4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_THeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THeader4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THeader4.Location = New System.Drawing.Point(7, 120)
        Me.lbl_THeader4.Name = "lbl_THeader4"
        Me.lbl_THeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_THeader4.Size = New System.Drawing.Size(56, 20)
        Me.lbl_THeader4.TabIndex = 17
        Me.lbl_THeader4.Text = "摘要"
        Me.lbl_THeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Down
        '
        Me.btn_Down.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Down.Image = CType(resources.GetObject("btn_Down.Image"), System.Drawing.Image)
        Me.btn_Down.Location = New System.Drawing.Point(487, 260)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(33, 33)
        Me.btn_Down.TabIndex = 17
        Me.btn_Down.UseVisualStyleBackColor = False
        '
        'lbl_KinkyuTani
        '
        Me.lbl_KinkyuTani.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_KinkyuTani.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KinkyuTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KinkyuTani.ForeColor = System.Drawing.Color.Black
        Me.lbl_KinkyuTani.Location = New System.Drawing.Point(63, 40)
        Me.lbl_KinkyuTani.Name = "lbl_KinkyuTani"
        Me.lbl_KinkyuTani.Size = New System.Drawing.Size(44, 20)
        Me.lbl_KinkyuTani.TabIndex = 6
        Me.lbl_KinkyuTani.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Back
        '
        Me.btn_Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Back.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Back.Location = New System.Drawing.Point(722, 590)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(80, 25)
        Me.btn_Back.TabIndex = 22
        Me.btn_Back.Text = "キャンセル"
        '
        'btn_RowDelete
        '
        Me.btn_RowDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RowDelete.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RowDelete.Location = New System.Drawing.Point(687, 265)
        Me.btn_RowDelete.Name = "btn_RowDelete"
        Me.btn_RowDelete.Size = New System.Drawing.Size(80, 25)
        Me.btn_RowDelete.TabIndex = 20
        Me.btn_RowDelete.Text = "行削除"
        '
        'grp_NissuKaisu
        '
        Me.grp_NissuKaisu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_ShikibetsuName)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_ShikibetsuNameHeader)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_ShikibetsuNo)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_ShikibetsuName2)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_ShikibetsuNoHeader)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_Comment)
        Me.grp_NissuKaisu.Controls.Add(Me.ied_Tekiyou)
        Me.grp_NissuKaisu.Controls.Add(Me.inm_Days)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_THeader4)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_KinkyuTani)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_THeader2)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_THeader1)
        Me.grp_NissuKaisu.Controls.Add(Me.inm_TokuteiKouhi3)
        Me.grp_NissuKaisu.Controls.Add(Me.inm_TokuteiKouhi2)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_Houbetsu3_1)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_Houbetsu2_1)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_Houbetsu1_1)
        Me.grp_NissuKaisu.Controls.Add(Me.inm_TokuteiKouhi1)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_THeader3)
        Me.grp_NissuKaisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_NissuKaisu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_NissuKaisu.Location = New System.Drawing.Point(371, 84)
        Me.grp_NissuKaisu.Name = "grp_NissuKaisu"
        Me.grp_NissuKaisu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp_NissuKaisu.Size = New System.Drawing.Size(435, 158)
        Me.grp_NissuKaisu.TabIndex = 16
        Me.grp_NissuKaisu.TabStop = False
        '
        'lbl_SHeader1
        '
        Me.lbl_SHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SHeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SHeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SHeader1.Location = New System.Drawing.Point(289, 56)
        Me.lbl_SHeader1.Name = "lbl_SHeader1"
        Me.lbl_SHeader1.Size = New System.Drawing.Size(56, 20)
        Me.lbl_SHeader1.TabIndex = 14
        Me.lbl_SHeader1.Text = "傷病名"
        Me.lbl_SHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TokuteiForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(812, 626)
        Me.ControlBox = False
        Me.Controls.Add(Me.tab_Info)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.btn_Right)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.grp_TokuteiChiryoList)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.btn_Back)
        Me.Controls.Add(Me.btn_RowDelete)
        Me.Controls.Add(Me.grp_NissuKaisu)
        Me.Controls.Add(Me.icmb_Syobyomei)
        Me.Controls.Add(Me.lbl_SHeader1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TokuteiForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "特定診療費情報"
        CType(Me.inm_TokuteiKouhi3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_TokuteiKouhi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_TokuteiKouhi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_Guide.ResumeLayout(False)
        Me.tab_p_Tokutei.ResumeLayout(False)
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_ServiceList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Days, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyou, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Syobyomei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Info.ResumeLayout(False)
        CType(Me.spr_TokuteiList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_TokuteiList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TokuteiChiryoList.ResumeLayout(False)
        Me.grp_NissuKaisu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
End Namespace
