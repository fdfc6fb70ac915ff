Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserPublicExpenseInfoControl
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer
        Dim CurrencyCellType1 As FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim DateEraYearDisplayField1, DateEraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateEraYearField1, DateEraYearField2 As GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralDisplayField2, DateLiteralDisplayField3, DateLiteralDisplayField5, DateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField1, DateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateLiteralField2, DateLiteralField3, DateLiteralField5, DateLiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField1, DateLiteralField4 As GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateMonthDisplayField1, DateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateMonthField1, DateMonthField2 As GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim EnhancedColumnHeaderRenderer1, EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType
        Dim GcNumberValidator1_InvalidRange As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim GcDateValidator1_InvalidRange1, GcDateValidator1_InvalidRange2 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate
        Dim NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8 As FarPoint.Win.Spread.NamedStyle
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberSignDisplayField1 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        EnhancedColumnHeaderRenderer1 = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        EnhancedColumnHeaderRenderer2 = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        EnhancedRowHeaderRenderer1 = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        ItemTemplate1 = New GrapeCity.Win.Editors.ItemTemplate()
        NumberSignDisplayField1 = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        NumberIntegerPartDisplayField1 = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim CustomSkin1 As FarPoint.Win.Spread.SpreadSkin
        Dim TextCellType1, TextCellType2, TextCellType3, TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType
        Dim Unnamed17 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        GcNumberValidator1_InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        DateLiteralDisplayField1 = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        DateEraYearDisplayField1 = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        DateLiteralDisplayField2 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateMonthDisplayField1 = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        DateLiteralDisplayField3 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateLiteralField1 = New GrapeCity.Win.Editors.Fields.DateEraField()
        DateEraYearField1 = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        DateLiteralField2 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        DateMonthField1 = New GrapeCity.Win.Editors.Fields.DateMonthField()
        DateLiteralField3 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim Unnamed22 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        GcDateValidator1_InvalidRange1 = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        DateLiteralDisplayField4 = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        DateEraYearDisplayField2 = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        DateLiteralDisplayField5 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateMonthDisplayField2 = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        DateLiteralDisplayField6 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateLiteralField4 = New GrapeCity.Win.Editors.Fields.DateEraField()
        DateEraYearField2 = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        DateLiteralField5 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        DateMonthField2 = New GrapeCity.Win.Editors.Fields.DateMonthField()
        DateLiteralField6 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim Unnamed27 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        GcDateValidator1_InvalidRange2 = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(UserPublicExpenseInfoControl))
        DefaultFocusIndicatorRenderer1 = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        NamedStyle8 = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        NamedStyle1 = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        NamedStyle2 = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        CornerRenderer1 = New FarPoint.Win.Spread.CellType.CornerRenderer()
        NamedStyle3 = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        NamedStyle4 = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        NamedStyle5 = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        NamedStyle6 = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        EnhancedCornerRenderer1 = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer()
        NamedStyle7 = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        GeneralCellType1 = New FarPoint.Win.Spread.CellType.GeneralCellType()
        CustomSkin1 = New FarPoint.Win.Spread.SpreadSkin()
        EnhancedInterfaceRenderer1 = New FarPoint.Win.Spread.EnhancedInterfaceRenderer()
        EnhancedScrollBarRenderer1 = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        TextCellType1 = New FarPoint.Win.Spread.CellType.TextCellType()
        TextCellType2 = New FarPoint.Win.Spread.CellType.TextCellType()
        TextCellType3 = New FarPoint.Win.Spread.CellType.TextCellType()
        TextCellType4 = New FarPoint.Win.Spread.CellType.TextCellType()
        CurrencyCellType1 = New FarPoint.Win.Spread.CellType.CurrencyCellType()
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Jukyusya = New System.Windows.Forms.Label()
        Me.ied_JukyusyaNo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_FutansyaNo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_KouhiKind = New System.Windows.Forms.Label()
        Me.lbl_SyuryoNengetsu = New System.Windows.Forms.Label()
        Me.lbl_Honnin = New System.Windows.Forms.Label()
        Me.grp_Kohi = New System.Windows.Forms.GroupBox()
        Me.icmb_Select = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Kyufuritsu2 = New System.Windows.Forms.Label()
        Me.inm_HonninFutangaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Kigou3 = New System.Windows.Forms.Label()
        Me.lbl_Kyufuritsu = New System.Windows.Forms.Label()
        Me.lbl_Futansya = New System.Windows.Forms.Label()
        Me.idt_SToshitsuki = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_SNengetsu = New System.Windows.Forms.Label()
        Me.idt_EToshitsuki = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator()
        Me.btn_Up3 = New System.Windows.Forms.Button()
        Me.spr_KouhiList = New FarPoint.Win.Spread.FpSpread()
        Me.spr_KouhiList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.grp_Kouhi = New System.Windows.Forms.GroupBox()
        Me.btn_Delete3 = New System.Windows.Forms.Button()
        Me.btn_Down3 = New System.Windows.Forms.Button()
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator()
        CType(Me.ied_JukyusyaNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_FutansyaNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Kohi.SuspendLayout()
        CType(Me.icmb_Select, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_HonninFutangaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_SToshitsuki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_EToshitsuki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_KouhiList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_KouhiList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Kouhi.SuspendLayout()
        Me.SuspendLayout()
        'ColumnHeaderRenderer1
        ColumnHeaderRenderer1.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer1.TextRotationAngle = 0.0R
        'RowHeaderRenderer1
        RowHeaderRenderer1.Name = "RowHeaderRenderer1"
        RowHeaderRenderer1.TextRotationAngle = 0.0R
        'EnhancedColumnHeaderRenderer1
        EnhancedColumnHeaderRenderer1.Name = "EnhancedColumnHeaderRenderer1"
        EnhancedColumnHeaderRenderer1.TextRotationAngle = 0.0R
        'EnhancedColumnHeaderRenderer2
        EnhancedColumnHeaderRenderer2.Name = "EnhancedColumnHeaderRenderer2"
        EnhancedColumnHeaderRenderer2.TextRotationAngle = 0.0R
        'EnhancedRowHeaderRenderer1
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer1"
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0.0R
        'DropDownButton4
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        'lbl_Jukyusya
        Me.lbl_Jukyusya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Jukyusya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Jukyusya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Jukyusya.Location = New System.Drawing.Point(14, 110)
        Me.lbl_Jukyusya.Name = "lbl_Jukyusya"
        Me.lbl_Jukyusya.Size = New System.Drawing.Size(94, 20)
        Me.lbl_Jukyusya.TabIndex = 8
        Me.lbl_Jukyusya.Text = "公費受給者番号"
        Me.lbl_Jukyusya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ied_JukyusyaNo
        Me.ied_JukyusyaNo.AllowSpace = GrapeCity.Win.Editors.AllowSpace.None
        Me.ied_JukyusyaNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_JukyusyaNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_JukyusyaNo.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_JukyusyaNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_JukyusyaNo.Format = "9"
        Me.ied_JukyusyaNo.HighlightText = True
        Me.ied_JukyusyaNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_JukyusyaNo.Location = New System.Drawing.Point(109, 110)
        Me.ied_JukyusyaNo.MaxLength = 7
        Me.ied_JukyusyaNo.Name = "ied_JukyusyaNo"
        Me.GcShortcut1.SetShortcuts(Me.ied_JukyusyaNo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_JukyusyaNo}, New String() {"ShortcutClear"}))
        Me.ied_JukyusyaNo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.ied_JukyusyaNo.Size = New System.Drawing.Size(50, 20)
        Me.ied_JukyusyaNo.TabIndex = 9
        'DropDownButton5
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        'ied_FutansyaNo
        Me.ied_FutansyaNo.AllowSpace = GrapeCity.Win.Editors.AllowSpace.None
        Me.ied_FutansyaNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_FutansyaNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_FutansyaNo.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_FutansyaNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_FutansyaNo.Format = "9"
        Me.ied_FutansyaNo.HighlightText = True
        Me.ied_FutansyaNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_FutansyaNo.Location = New System.Drawing.Point(109, 90)
        Me.ied_FutansyaNo.MaxLength = 8
        Me.ied_FutansyaNo.Name = "ied_FutansyaNo"
        Me.GcShortcut1.SetShortcuts(Me.ied_FutansyaNo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_FutansyaNo}, New String() {"ShortcutClear"}))
        Me.ied_FutansyaNo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.ied_FutansyaNo.Size = New System.Drawing.Size(55, 20)
        Me.ied_FutansyaNo.TabIndex = 7
        'lbl_KouhiKind
        Me.lbl_KouhiKind.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KouhiKind.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KouhiKind.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KouhiKind.Location = New System.Drawing.Point(14, 18)
        Me.lbl_KouhiKind.Name = "lbl_KouhiKind"
        Me.lbl_KouhiKind.Size = New System.Drawing.Size(94, 20)
        Me.lbl_KouhiKind.TabIndex = 0
        Me.lbl_KouhiKind.Text = "公費の種類"
        Me.lbl_KouhiKind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_SyuryoNengetsu
        Me.lbl_SyuryoNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SyuryoNengetsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SyuryoNengetsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SyuryoNengetsu.Location = New System.Drawing.Point(14, 64)
        Me.lbl_SyuryoNengetsu.Name = "lbl_SyuryoNengetsu"
        Me.lbl_SyuryoNengetsu.Size = New System.Drawing.Size(94, 20)
        Me.lbl_SyuryoNengetsu.TabIndex = 4
        Me.lbl_SyuryoNengetsu.Text = "適用終了年月"
        Me.lbl_SyuryoNengetsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_Honnin
        Me.lbl_Honnin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Honnin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Honnin.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Honnin.Location = New System.Drawing.Point(14, 158)
        Me.lbl_Honnin.Name = "lbl_Honnin"
        Me.lbl_Honnin.Size = New System.Drawing.Size(94, 20)
        Me.lbl_Honnin.TabIndex = 13
        Me.lbl_Honnin.Text = "本人負担額"
        Me.lbl_Honnin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'grp_Kohi
        Me.grp_Kohi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Kohi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Kohi.Controls.Add(Me.icmb_Select)
        Me.grp_Kohi.Controls.Add(Me.lbl_Kyufuritsu2)
        Me.grp_Kohi.Controls.Add(Me.inm_HonninFutangaku)
        Me.grp_Kohi.Controls.Add(Me.lbl_Kigou3)
        Me.grp_Kohi.Controls.Add(Me.lbl_Kyufuritsu)
        Me.grp_Kohi.Controls.Add(Me.lbl_Futansya)
        Me.grp_Kohi.Controls.Add(Me.idt_SToshitsuki)
        Me.grp_Kohi.Controls.Add(Me.lbl_SNengetsu)
        Me.grp_Kohi.Controls.Add(Me.idt_EToshitsuki)
        Me.grp_Kohi.Controls.Add(Me.lbl_Jukyusya)
        Me.grp_Kohi.Controls.Add(Me.ied_JukyusyaNo)
        Me.grp_Kohi.Controls.Add(Me.ied_FutansyaNo)
        Me.grp_Kohi.Controls.Add(Me.lbl_Honnin)
        Me.grp_Kohi.Controls.Add(Me.lbl_KouhiKind)
        Me.grp_Kohi.Controls.Add(Me.lbl_SyuryoNengetsu)
        Me.grp_Kohi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Kohi.Location = New System.Drawing.Point(9, 8)
        Me.grp_Kohi.Name = "grp_Kohi"
        Me.grp_Kohi.Size = New System.Drawing.Size(457, 192)
        Me.grp_Kohi.TabIndex = 5
        Me.grp_Kohi.TabStop = False
        'icmb_Select
        Me.icmb_Select.AutoConvert = False
        Me.icmb_Select.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Select.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Select.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Select.DropDown.AllowResize = False
        Me.icmb_Select.DropDownMaxHeight = 98
        Me.icmb_Select.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Select.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_Select.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Select.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Select.ListHeaderPane.Height = 19
        Me.icmb_Select.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_Select.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_Select.Location = New System.Drawing.Point(109, 18)
        Me.icmb_Select.Name = "icmb_Select"
        Me.icmb_Select.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Select.Size = New System.Drawing.Size(260, 20)
        Me.icmb_Select.TabIndex = 1
        'DropDownButton1
        Me.DropDownButton1.Name = "DropDownButton1"
        'lbl_Kyufuritsu2
        Me.lbl_Kyufuritsu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Kyufuritsu2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kyufuritsu2.Location = New System.Drawing.Point(110, 138)
        Me.lbl_Kyufuritsu2.Name = "lbl_Kyufuritsu2"
        Me.lbl_Kyufuritsu2.Size = New System.Drawing.Size(31, 20)
        Me.lbl_Kyufuritsu2.TabIndex = 11
        Me.lbl_Kyufuritsu2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'inm_HonninFutangaku
        Me.inm_HonninFutangaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_HonninFutangaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HonninFutangaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {3, 0}
        Me.inm_HonninFutangaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField1, NumberIntegerPartDisplayField1})
        Me.inm_HonninFutangaku.DropDown.AllowDrop = False
        Me.inm_HonninFutangaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HonninFutangaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HonninFutangaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HonninFutangaku.Fields.IntegerPart.MaxDigits = 6
        Me.inm_HonninFutangaku.Fields.IntegerPart.MinDigits = 1
        Me.inm_HonninFutangaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_HonninFutangaku.HighlightText = True
        Me.inm_HonninFutangaku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_HonninFutangaku.Location = New System.Drawing.Point(109, 158)
        Me.inm_HonninFutangaku.Name = "inm_HonninFutangaku"
        Me.inm_HonninFutangaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_HonninFutangaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_HonninFutangaku}, New String() {"SetZero"}))
        Me.inm_HonninFutangaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.inm_HonninFutangaku.Size = New System.Drawing.Size(54, 20)
        Me.inm_HonninFutangaku.TabIndex = 14
        Unnamed17.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HonninFutangaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {Unnamed17})
        GcNumberValidator1_InvalidRange.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        GcNumberValidator1_InvalidRange.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HonninFutangaku).AddRange(New Object() {GcNumberValidator1_InvalidRange})
        Me.inm_HonninFutangaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        'DropDownButton6
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        'lbl_Kigou3
        Me.lbl_Kigou3.Location = New System.Drawing.Point(146, 138)
        Me.lbl_Kigou3.Name = "lbl_Kigou3"
        Me.lbl_Kigou3.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Kigou3.TabIndex = 12
        Me.lbl_Kigou3.Text = "％"
        Me.lbl_Kigou3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_Kyufuritsu
        Me.lbl_Kyufuritsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kyufuritsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kyufuritsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kyufuritsu.Location = New System.Drawing.Point(14, 138)
        Me.lbl_Kyufuritsu.Name = "lbl_Kyufuritsu"
        Me.lbl_Kyufuritsu.Size = New System.Drawing.Size(94, 20)
        Me.lbl_Kyufuritsu.TabIndex = 10
        Me.lbl_Kyufuritsu.Text = "給付率"
        Me.lbl_Kyufuritsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_Futansya
        Me.lbl_Futansya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Futansya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Futansya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Futansya.Location = New System.Drawing.Point(14, 90)
        Me.lbl_Futansya.Name = "lbl_Futansya"
        Me.lbl_Futansya.Size = New System.Drawing.Size(94, 20)
        Me.lbl_Futansya.TabIndex = 6
        Me.lbl_Futansya.Text = "公費負担者番号"
        Me.lbl_Futansya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'idt_SToshitsuki
        Me.idt_SToshitsuki.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_SToshitsuki.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_SToshitsuki.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        Me.idt_SToshitsuki.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3})
        Me.idt_SToshitsuki.DropDown.AllowDrop = False
        Me.idt_SToshitsuki.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        Me.idt_SToshitsuki.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3})
        Me.idt_SToshitsuki.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.idt_SToshitsuki.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_SToshitsuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_SToshitsuki.Location = New System.Drawing.Point(109, 44)
        Me.idt_SToshitsuki.Name = "idt_SToshitsuki"
        Me.GcShortcut1.SetShortcuts(Me.idt_SToshitsuki, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_SToshitsuki}, New String() {"ShortcutClear"}))
        Me.idt_SToshitsuki.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.idt_SToshitsuki.Size = New System.Drawing.Size(84, 20)
        Me.idt_SToshitsuki.TabIndex = 3
        Unnamed22.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcDateValidator1.GetValidateActions(Me.idt_SToshitsuki).AddRange(New GrapeCity.Win.Editors.ValidateAction() {Unnamed22})
        Me.GcDateValidator1.GetValidateItems(Me.idt_SToshitsuki).AddRange(New Object() {GcDateValidator1_InvalidRange1})
        Me.idt_SToshitsuki.Value = Nothing
        'DropDownButton2
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        'lbl_SNengetsu
        Me.lbl_SNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SNengetsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SNengetsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SNengetsu.Location = New System.Drawing.Point(14, 44)
        Me.lbl_SNengetsu.Name = "lbl_SNengetsu"
        Me.lbl_SNengetsu.Size = New System.Drawing.Size(94, 20)
        Me.lbl_SNengetsu.TabIndex = 2
        Me.lbl_SNengetsu.Text = "適用開始年月"
        Me.lbl_SNengetsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'idt_EToshitsuki
        Me.idt_EToshitsuki.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_EToshitsuki.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_EToshitsuki.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField5.Text = "年"
        DateMonthDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField6.Text = "月"
        Me.idt_EToshitsuki.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField4, DateEraYearDisplayField2, DateLiteralDisplayField5, DateMonthDisplayField2, DateLiteralDisplayField6})
        Me.idt_EToshitsuki.DropDown.AllowDrop = False
        Me.idt_EToshitsuki.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField5.Text = "年"
        DateLiteralField6.Text = "月"
        Me.idt_EToshitsuki.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField4, DateEraYearField2, DateLiteralField5, DateMonthField2, DateLiteralField6})
        Me.idt_EToshitsuki.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.idt_EToshitsuki.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_EToshitsuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_EToshitsuki.Location = New System.Drawing.Point(109, 64)
        Me.idt_EToshitsuki.Name = "idt_EToshitsuki"
        Me.GcShortcut1.SetShortcuts(Me.idt_EToshitsuki, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_EToshitsuki}, New String() {"ShortcutClear"}))
        Me.idt_EToshitsuki.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.idt_EToshitsuki.Size = New System.Drawing.Size(84, 20)
        Me.idt_EToshitsuki.TabIndex = 5
        Unnamed27.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcDateValidator1.GetValidateActions(Me.idt_EToshitsuki).AddRange(New GrapeCity.Win.Editors.ValidateAction() {Unnamed27})
        Me.GcDateValidator1.GetValidateItems(Me.idt_EToshitsuki).AddRange(New Object() {GcDateValidator1_InvalidRange2})
        Me.idt_EToshitsuki.Value = Nothing
        'DropDownButton3
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        'btn_Up3
        Me.btn_Up3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Up3.Image = CType(resources.GetObject("btn_Up3.Image"), System.Drawing.Image)
        Me.btn_Up3.Location = New System.Drawing.Point(255, 233)
        Me.btn_Up3.Name = "btn_Up3"
        Me.btn_Up3.Size = New System.Drawing.Size(33, 33)
        Me.btn_Up3.TabIndex = 8
        'spr_KouhiList
        Me.spr_KouhiList.AccessibleDescription = "spr_KouhiList, Sheet1"
        Me.spr_KouhiList.AllowUserZoom = False
        Me.spr_KouhiList.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.spr_KouhiList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_KouhiList.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_KouhiList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_KouhiList.Location = New System.Drawing.Point(14, 20)
        Me.spr_KouhiList.Name = "spr_KouhiList"
        NamedStyle8.BackColor = System.Drawing.SystemColors.Control
        NamedStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle8.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Renderer = ColumnHeaderRenderer1
        NamedStyle8.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Renderer = RowHeaderRenderer1
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Renderer = CornerRenderer1
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Renderer = EnhancedColumnHeaderRenderer2
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle4.Renderer = EnhancedColumnHeaderRenderer1
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Renderer = EnhancedRowHeaderRenderer1
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Renderer = EnhancedCornerRenderer1
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.SystemColors.Window
        NamedStyle7.CellType = GeneralCellType1
        NamedStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Renderer = GeneralCellType1
        Me.spr_KouhiList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle8, NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7})
        Me.spr_KouhiList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_KouhiList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_KouhiList.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Me.spr_KouhiList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_KouhiList_Sheet1})
        Me.spr_KouhiList.Size = New System.Drawing.Size(427, 170)
        CustomSkin1.ColumnFooterDefaultStyle = NamedStyle4
        CustomSkin1.ColumnHeaderDefaultStyle = NamedStyle3
        CustomSkin1.CornerDefaultStyle = NamedStyle6
        CustomSkin1.DefaultStyle = NamedStyle7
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
        CustomSkin1.RowHeaderDefaultStyle = NamedStyle5
        CustomSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        CustomSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer()
        Me.spr_KouhiList.Skin = CustomSkin1
        Me.spr_KouhiList.TabIndex = 0
        Me.spr_KouhiList.SetActiveViewport(0, -1, -1)
        'spr_KouhiList_Sheet1
        Me.spr_KouhiList_Sheet1.Reset()
        Me.spr_KouhiList_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_KouhiList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_KouhiList_Sheet1.ColumnCount = 6
        Me.spr_KouhiList_Sheet1.RowCount = 0
        Me.spr_KouhiList_Sheet1.ActiveColumnIndex = -1
        Me.spr_KouhiList_Sheet1.ActiveRowIndex = -1
        Me.spr_KouhiList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_KouhiList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "法別"
        Me.spr_KouhiList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "適用開始年月"
        Me.spr_KouhiList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "適用終了年月"
        Me.spr_KouhiList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "給付率"
        Me.spr_KouhiList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "本人負担額"
        Me.spr_KouhiList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "利用者公費情報"
        TextCellType1.MaxLength = 2
        Me.spr_KouhiList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr_KouhiList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_KouhiList_Sheet1.Columns.Get(0).Label = "法別"
        Me.spr_KouhiList_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_KouhiList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KouhiList_Sheet1.Columns.Get(0).Width = 55.0!
        Me.spr_KouhiList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.spr_KouhiList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_KouhiList_Sheet1.Columns.Get(1).Label = "適用開始年月"
        Me.spr_KouhiList_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_KouhiList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KouhiList_Sheet1.Columns.Get(1).Width = 105.0!
        Me.spr_KouhiList_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.spr_KouhiList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_KouhiList_Sheet1.Columns.Get(2).Label = "適用終了年月"
        Me.spr_KouhiList_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_KouhiList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KouhiList_Sheet1.Columns.Get(2).Width = 105.0!
        TextCellType4.MaxLength = 8
        Me.spr_KouhiList_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.spr_KouhiList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_KouhiList_Sheet1.Columns.Get(3).Label = "給付率"
        Me.spr_KouhiList_Sheet1.Columns.Get(3).Resizable = False
        Me.spr_KouhiList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CurrencyCellType1.DecimalPlaces = 0
        CurrencyCellType1.FixedPoint = False
        CurrencyCellType1.MaximumValue = New Decimal(New Integer() {999999, 0, 0, 0})
        CurrencyCellType1.MinimumValue = New Decimal(New Integer() {0, 0, 0, 0})
        CurrencyCellType1.ShowCurrencySymbol = False
        CurrencyCellType1.ShowSeparator = True
        Me.spr_KouhiList_Sheet1.Columns.Get(4).CellType = CurrencyCellType1
        Me.spr_KouhiList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_KouhiList_Sheet1.Columns.Get(4).Label = "本人負担額"
        Me.spr_KouhiList_Sheet1.Columns.Get(4).Resizable = False
        Me.spr_KouhiList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KouhiList_Sheet1.Columns.Get(4).Width = 80.0!
        Me.spr_KouhiList_Sheet1.Columns.Get(5).Label = "利用者公費情報"
        Me.spr_KouhiList_Sheet1.Columns.Get(5).Visible = False
        Me.spr_KouhiList_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_KouhiList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_KouhiList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_KouhiList_Sheet1.RowHeader.Visible = False
        Me.spr_KouhiList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_KouhiList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_KouhiList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_KouhiList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_KouhiList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'grp_Kouhi
        Me.grp_Kouhi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_Kouhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Kouhi.Controls.Add(Me.spr_KouhiList)
        Me.grp_Kouhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Kouhi.Location = New System.Drawing.Point(6, 294)
        Me.grp_Kouhi.Name = "grp_Kouhi"
        Me.grp_Kouhi.Size = New System.Drawing.Size(457, 206)
        Me.grp_Kouhi.TabIndex = 7
        Me.grp_Kouhi.TabStop = False
        'btn_Delete3
        Me.btn_Delete3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Delete3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete3.Location = New System.Drawing.Point(369, 237)
        Me.btn_Delete3.Name = "btn_Delete3"
        Me.btn_Delete3.Size = New System.Drawing.Size(80, 25)
        Me.btn_Delete3.TabIndex = 9
        Me.btn_Delete3.Text = "行削除"
        Me.btn_Delete3.UseVisualStyleBackColor = False
        'btn_Down3
        Me.btn_Down3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Down3.Image = CType(resources.GetObject("btn_Down3.Image"), System.Drawing.Image)
        Me.btn_Down3.Location = New System.Drawing.Point(145, 233)
        Me.btn_Down3.Name = "btn_Down3"
        Me.btn_Down3.Size = New System.Drawing.Size(33, 33)
        Me.btn_Down3.TabIndex = 6
        'UserPublicExpenseInfoControl
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_Kohi)
        Me.Controls.Add(Me.btn_Up3)
        Me.Controls.Add(Me.grp_Kouhi)
        Me.Controls.Add(Me.btn_Delete3)
        Me.Controls.Add(Me.btn_Down3)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "UserPublicExpenseInfoControl"
        Me.Size = New System.Drawing.Size(474, 511)
        CType(Me.ied_JukyusyaNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_FutansyaNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Kohi.ResumeLayout(False)
        CType(Me.icmb_Select, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_HonninFutangaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_SToshitsuki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_EToshitsuki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_KouhiList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_KouhiList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Kouhi.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Jukyusya As System.Windows.Forms.Label
    Friend WithEvents ied_JukyusyaNo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_FutansyaNo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents lbl_KouhiKind As System.Windows.Forms.Label
    Friend WithEvents lbl_SyuryoNengetsu As System.Windows.Forms.Label
    Friend WithEvents lbl_Honnin As System.Windows.Forms.Label
    Friend WithEvents grp_Kohi As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_Select As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Kyufuritsu2 As System.Windows.Forms.Label
    Friend WithEvents inm_HonninFutangaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents lbl_Kigou3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kyufuritsu As System.Windows.Forms.Label
    Friend WithEvents lbl_Futansya As System.Windows.Forms.Label
    Friend WithEvents idt_SToshitsuki As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_SNengetsu As System.Windows.Forms.Label
    Friend WithEvents idt_EToshitsuki As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Up3 As System.Windows.Forms.Button
    Friend WithEvents spr_KouhiList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_KouhiList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grp_Kouhi As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Delete3 As System.Windows.Forms.Button
    Friend WithEvents btn_Down3 As System.Windows.Forms.Button
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
End Class
End Namespace
