Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Partial Class UserServiceInfoControl
    Inherits System.Windows.Forms.UserControl

    'フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャはフォーム デザイナで必要です。
    'フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer3 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer7 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer8 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer9 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer10 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer2 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer6 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer4 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer11 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer12 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer6 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer13 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer14 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer7 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim NumberSignDisplayField1 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberSignDisplayField2 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberSignDisplayField3 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess3 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange3 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberSignDisplayField4 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange4 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim CurrencyCellType1 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim NumberSignDisplayField5 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField5 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess5 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange5 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberSignDisplayField6 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField6 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess6 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange6 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberSignDisplayField7 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField7 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess7 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange7 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberSignDisplayField8 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField8 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess8 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange8 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberSignDisplayField9 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField9 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess9 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange9 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim ValueProcess10 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange10 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim DateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateEraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateLiteralDisplayField5 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField4 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateEraYearField2 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralField5 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthField2 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateLiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim ValueProcess11 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange11 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserServiceInfoControl))
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim SpreadSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Me.chk_Syokuhi = New System.Windows.Forms.CheckBox
        Me.chk_UnitKoshitsu = New System.Windows.Forms.CheckBox
        Me.chk_UnitJunKoshitsu = New System.Windows.Forms.CheckBox
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton
        Me.chk_JuraiTokuyou = New System.Windows.Forms.CheckBox
        Me.chk_JuraiRouRyou = New System.Windows.Forms.CheckBox
        Me.chk_Tasyoshitsu = New System.Windows.Forms.CheckBox
        Me.inm_TasyoshitsuGaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_SyokuhiGaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_UnitGaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_JuraiRouRyouGaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.rdo_Tokurei = New System.Windows.Forms.RadioButton
        Me.grp_NyusyosyaGroup = New System.Windows.Forms.GroupBox
        Me.rdo_Nothin = New System.Windows.Forms.RadioButton
        Me.spr_FutanList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator
        Me.inm_JuraiTokuGaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_UnitJunGaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_Shin1Gaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_Shin3Gaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_Shin2Gaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton11 = New GrapeCity.Win.Editors.DropDownButton
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.ied_ENengetsu = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_SNengetsu = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Kyusochi = New System.Windows.Forms.Label
        Me.grp_Futan = New System.Windows.Forms.GroupBox
        Me.lbl_Shin3 = New System.Windows.Forms.Label
        Me.chk_Shin3 = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lbl_Shin2 = New System.Windows.Forms.Label
        Me.chk_Shin2 = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.lbl_Shin1 = New System.Windows.Forms.Label
        Me.chk_Shin1 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.btn_Delete4 = New System.Windows.Forms.Button
        Me.btn_Down4 = New System.Windows.Forms.Button
        Me.btn_Up4 = New System.Windows.Forms.Button
        Me.lbl_Tasyoshitsu = New System.Windows.Forms.Label
        Me.lbl_JuraiRouRyou = New System.Windows.Forms.Label
        Me.lbl_JuraiTokuyou = New System.Windows.Forms.Label
        Me.lbl_UnitJunkoshitsu = New System.Windows.Forms.Label
        Me.lbl_UnitKoshitsu = New System.Windows.Forms.Label
        Me.lbl_Syokuhi = New System.Windows.Forms.Label
        Me.lbl_EndMonth = New System.Windows.Forms.Label
        Me.lbl_StartMonth = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.spr_FutanList = New FarPoint.Win.Spread.FpSpread
        Me.chk_Yoshiki2 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki3 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki4 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki5 = New System.Windows.Forms.CheckBox
        Me.btn_Kyotaku = New System.Windows.Forms.Button
        Me.grp_Youshiki = New System.Windows.Forms.GroupBox
        Me.chk_KyufuKanrihyo = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki6 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki8 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki9 = New System.Windows.Forms.CheckBox
        Me.chk_Yoshiki10 = New System.Windows.Forms.CheckBox
        Me.grp_Daihachi = New System.Windows.Forms.GroupBox
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator
        CType(Me.inm_TasyoshitsuGaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_SyokuhiGaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_UnitGaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_JuraiRouRyouGaku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_NyusyosyaGroup.SuspendLayout()
        CType(Me.spr_FutanList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_JuraiTokuGaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_UnitJunGaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Shin1Gaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Shin3Gaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Shin2Gaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_ENengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_SNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Futan.SuspendLayout()
        CType(Me.spr_FutanList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Youshiki.SuspendLayout()
        Me.grp_Daihachi.SuspendLayout()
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
        'EnhancedColumnHeaderRenderer7
        '
        EnhancedColumnHeaderRenderer7.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer7.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer7.Name = "EnhancedColumnHeaderRenderer7"
        EnhancedColumnHeaderRenderer7.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer7.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer8
        '
        EnhancedColumnHeaderRenderer8.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer8.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer8.Name = "EnhancedColumnHeaderRenderer8"
        EnhancedColumnHeaderRenderer8.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer8.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer4
        '
        EnhancedRowHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer4.Name = "EnhancedRowHeaderRenderer4"
        EnhancedRowHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer4.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer9
        '
        EnhancedColumnHeaderRenderer9.Name = "EnhancedColumnHeaderRenderer9"
        EnhancedColumnHeaderRenderer9.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer10
        '
        EnhancedColumnHeaderRenderer10.Name = "EnhancedColumnHeaderRenderer10"
        EnhancedColumnHeaderRenderer10.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer5
        '
        EnhancedRowHeaderRenderer5.Name = "EnhancedRowHeaderRenderer5"
        EnhancedRowHeaderRenderer5.TextRotationAngle = 0.0R
        '
        'ColumnHeaderRenderer2
        '
        ColumnHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer2.Name = "ColumnHeaderRenderer2"
        ColumnHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'RowHeaderRenderer2
        '
        RowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer2.Name = "RowHeaderRenderer2"
        RowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer2.TextRotationAngle = 0.0R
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
        'ColumnHeaderRenderer4
        '
        ColumnHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer4.Name = "ColumnHeaderRenderer4"
        ColumnHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer4.TextRotationAngle = 0.0R
        '
        'RowHeaderRenderer4
        '
        RowHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer4.Name = "RowHeaderRenderer4"
        RowHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer4.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer11
        '
        EnhancedColumnHeaderRenderer11.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer11.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer11.Name = "EnhancedColumnHeaderRenderer11"
        EnhancedColumnHeaderRenderer11.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer11.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer12
        '
        EnhancedColumnHeaderRenderer12.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer12.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer12.Name = "EnhancedColumnHeaderRenderer12"
        EnhancedColumnHeaderRenderer12.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer12.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer6
        '
        EnhancedRowHeaderRenderer6.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer6.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer6.Name = "EnhancedRowHeaderRenderer6"
        EnhancedRowHeaderRenderer6.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer6.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer13
        '
        EnhancedColumnHeaderRenderer13.Name = "EnhancedColumnHeaderRenderer13"
        EnhancedColumnHeaderRenderer13.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer14
        '
        EnhancedColumnHeaderRenderer14.Name = "EnhancedColumnHeaderRenderer14"
        EnhancedColumnHeaderRenderer14.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer7
        '
        EnhancedRowHeaderRenderer7.Name = "EnhancedRowHeaderRenderer7"
        EnhancedRowHeaderRenderer7.TextRotationAngle = 0.0R
        '
        'chk_Syokuhi
        '
        Me.chk_Syokuhi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Syokuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Syokuhi.Location = New System.Drawing.Point(25, 78)
        Me.chk_Syokuhi.Name = "chk_Syokuhi"
        Me.chk_Syokuhi.Size = New System.Drawing.Size(16, 15)
        Me.chk_Syokuhi.TabIndex = 4
        Me.chk_Syokuhi.Text = "食費"
        '
        'chk_UnitKoshitsu
        '
        Me.chk_UnitKoshitsu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_UnitKoshitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_UnitKoshitsu.Location = New System.Drawing.Point(71, 78)
        Me.chk_UnitKoshitsu.Name = "chk_UnitKoshitsu"
        Me.chk_UnitKoshitsu.Size = New System.Drawing.Size(15, 15)
        Me.chk_UnitKoshitsu.TabIndex = 6
        Me.chk_UnitKoshitsu.Text = "ユニット型個室"
        '
        'chk_UnitJunKoshitsu
        '
        Me.chk_UnitJunKoshitsu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_UnitJunKoshitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_UnitJunKoshitsu.Location = New System.Drawing.Point(116, 78)
        Me.chk_UnitJunKoshitsu.Name = "chk_UnitJunKoshitsu"
        Me.chk_UnitJunKoshitsu.Size = New System.Drawing.Size(15, 15)
        Me.chk_UnitJunKoshitsu.TabIndex = 8
        Me.chk_UnitJunKoshitsu.Text = "ユニット型準個室"
        '
        'DropDownButton8
        '
        Me.DropDownButton8.Enabled = False
        Me.DropDownButton8.Name = "DropDownButton8"
        Me.DropDownButton8.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'chk_JuraiTokuyou
        '
        Me.chk_JuraiTokuyou.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_JuraiTokuyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_JuraiTokuyou.Location = New System.Drawing.Point(161, 78)
        Me.chk_JuraiTokuyou.Name = "chk_JuraiTokuyou"
        Me.chk_JuraiTokuyou.Size = New System.Drawing.Size(15, 15)
        Me.chk_JuraiTokuyou.TabIndex = 10
        Me.chk_JuraiTokuyou.Text = "従来型 特養"
        '
        'chk_JuraiRouRyou
        '
        Me.chk_JuraiRouRyou.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_JuraiRouRyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_JuraiRouRyou.Location = New System.Drawing.Point(206, 78)
        Me.chk_JuraiRouRyou.Name = "chk_JuraiRouRyou"
        Me.chk_JuraiRouRyou.Size = New System.Drawing.Size(15, 15)
        Me.chk_JuraiRouRyou.TabIndex = 12
        Me.chk_JuraiRouRyou.Text = "従来型 老・療"
        '
        'chk_Tasyoshitsu
        '
        Me.chk_Tasyoshitsu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Tasyoshitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Tasyoshitsu.Location = New System.Drawing.Point(251, 78)
        Me.chk_Tasyoshitsu.Name = "chk_Tasyoshitsu"
        Me.chk_Tasyoshitsu.Size = New System.Drawing.Size(15, 15)
        Me.chk_Tasyoshitsu.TabIndex = 14
        Me.chk_Tasyoshitsu.Text = "多床室"
        '
        'inm_TasyoshitsuGaku
        '
        Me.inm_TasyoshitsuGaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_TasyoshitsuGaku.DisabledBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.inm_TasyoshitsuGaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {3, 0}
        Me.inm_TasyoshitsuGaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField1, NumberIntegerPartDisplayField1})
        Me.inm_TasyoshitsuGaku.DropDown.AllowDrop = False
        Me.inm_TasyoshitsuGaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TasyoshitsuGaku.Enabled = False
        Me.inm_TasyoshitsuGaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TasyoshitsuGaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_TasyoshitsuGaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_TasyoshitsuGaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_TasyoshitsuGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TasyoshitsuGaku.HighlightText = True
        Me.inm_TasyoshitsuGaku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_TasyoshitsuGaku.Location = New System.Drawing.Point(235, 96)
        Me.inm_TasyoshitsuGaku.Name = "inm_TasyoshitsuGaku"
        Me.inm_TasyoshitsuGaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_TasyoshitsuGaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_TasyoshitsuGaku, Object)}, New String() {"SetZero"}))
        Me.inm_TasyoshitsuGaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.inm_TasyoshitsuGaku.Size = New System.Drawing.Size(45, 20)
        Me.inm_TasyoshitsuGaku.TabIndex = 15
        ValueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Clear
        Me.GcNumberValidator1.GetValidateActions(Me.inm_TasyoshitsuGaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        InvalidRange1.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        InvalidRange1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_TasyoshitsuGaku).AddRange(New Object() {InvalidRange1})
        Me.inm_TasyoshitsuGaku.Value = Nothing
        Me.inm_TasyoshitsuGaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Enabled = False
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_SyokuhiGaku
        '
        Me.inm_SyokuhiGaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_SyokuhiGaku.DisabledBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.inm_SyokuhiGaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {3, 0}
        Me.inm_SyokuhiGaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField2, NumberIntegerPartDisplayField2})
        Me.inm_SyokuhiGaku.DropDown.AllowDrop = False
        Me.inm_SyokuhiGaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_SyokuhiGaku.Enabled = False
        Me.inm_SyokuhiGaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_SyokuhiGaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_SyokuhiGaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_SyokuhiGaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_SyokuhiGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_SyokuhiGaku.HighlightText = True
        Me.inm_SyokuhiGaku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_SyokuhiGaku.Location = New System.Drawing.Point(10, 96)
        Me.inm_SyokuhiGaku.Name = "inm_SyokuhiGaku"
        Me.inm_SyokuhiGaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_SyokuhiGaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_SyokuhiGaku, Object)}, New String() {"SetZero"}))
        Me.inm_SyokuhiGaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.inm_SyokuhiGaku.Size = New System.Drawing.Size(45, 20)
        Me.inm_SyokuhiGaku.TabIndex = 5
        ValueProcess2.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Clear
        Me.GcNumberValidator1.GetValidateActions(Me.inm_SyokuhiGaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        InvalidRange2.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        InvalidRange2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_SyokuhiGaku).AddRange(New Object() {InvalidRange2})
        Me.inm_SyokuhiGaku.Value = Nothing
        Me.inm_SyokuhiGaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Enabled = False
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_UnitGaku
        '
        Me.inm_UnitGaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_UnitGaku.DisabledBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.inm_UnitGaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {3, 0}
        Me.inm_UnitGaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField3, NumberIntegerPartDisplayField3})
        Me.inm_UnitGaku.DropDown.AllowDrop = False
        Me.inm_UnitGaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_UnitGaku.Enabled = False
        Me.inm_UnitGaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_UnitGaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_UnitGaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_UnitGaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_UnitGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_UnitGaku.HighlightText = True
        Me.inm_UnitGaku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_UnitGaku.Location = New System.Drawing.Point(55, 96)
        Me.inm_UnitGaku.Name = "inm_UnitGaku"
        Me.inm_UnitGaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_UnitGaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_UnitGaku, Object)}, New String() {"SetZero"}))
        Me.inm_UnitGaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.inm_UnitGaku.Size = New System.Drawing.Size(45, 20)
        Me.inm_UnitGaku.TabIndex = 7
        ValueProcess3.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Clear
        Me.GcNumberValidator1.GetValidateActions(Me.inm_UnitGaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess3})
        InvalidRange3.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        InvalidRange3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_UnitGaku).AddRange(New Object() {InvalidRange3})
        Me.inm_UnitGaku.Value = Nothing
        Me.inm_UnitGaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Enabled = False
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Enabled = False
        Me.DropDownButton7.Name = "DropDownButton7"
        Me.DropDownButton7.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_JuraiRouRyouGaku
        '
        Me.inm_JuraiRouRyouGaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_JuraiRouRyouGaku.DisabledBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.inm_JuraiRouRyouGaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField4.GroupSizes = New Integer() {3, 0}
        Me.inm_JuraiRouRyouGaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField4, NumberIntegerPartDisplayField4})
        Me.inm_JuraiRouRyouGaku.DropDown.AllowDrop = False
        Me.inm_JuraiRouRyouGaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_JuraiRouRyouGaku.Enabled = False
        Me.inm_JuraiRouRyouGaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_JuraiRouRyouGaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_JuraiRouRyouGaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_JuraiRouRyouGaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_JuraiRouRyouGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_JuraiRouRyouGaku.HighlightText = True
        Me.inm_JuraiRouRyouGaku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_JuraiRouRyouGaku.Location = New System.Drawing.Point(190, 96)
        Me.inm_JuraiRouRyouGaku.Name = "inm_JuraiRouRyouGaku"
        Me.inm_JuraiRouRyouGaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_JuraiRouRyouGaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_JuraiRouRyouGaku, Object)}, New String() {"SetZero"}))
        Me.inm_JuraiRouRyouGaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.inm_JuraiRouRyouGaku.Size = New System.Drawing.Size(45, 20)
        Me.inm_JuraiRouRyouGaku.TabIndex = 13
        ValueProcess4.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Clear
        Me.GcNumberValidator1.GetValidateActions(Me.inm_JuraiRouRyouGaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess4})
        InvalidRange4.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        InvalidRange4.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_JuraiRouRyouGaku).AddRange(New Object() {InvalidRange4})
        Me.inm_JuraiRouRyouGaku.Value = Nothing
        Me.inm_JuraiRouRyouGaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'rdo_Tokurei
        '
        Me.rdo_Tokurei.BackColor = System.Drawing.Color.White
        Me.rdo_Tokurei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Tokurei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_Tokurei.Location = New System.Drawing.Point(52, 6)
        Me.rdo_Tokurei.Name = "rdo_Tokurei"
        Me.rdo_Tokurei.Size = New System.Drawing.Size(48, 18)
        Me.rdo_Tokurei.TabIndex = 1
        Me.rdo_Tokurei.Text = "特例"
        Me.rdo_Tokurei.UseVisualStyleBackColor = False
        '
        'grp_NyusyosyaGroup
        '
        Me.grp_NyusyosyaGroup.Controls.Add(Me.rdo_Tokurei)
        Me.grp_NyusyosyaGroup.Controls.Add(Me.rdo_Nothin)
        Me.grp_NyusyosyaGroup.Enabled = False
        Me.grp_NyusyosyaGroup.Location = New System.Drawing.Point(98, 13)
        Me.grp_NyusyosyaGroup.Name = "grp_NyusyosyaGroup"
        Me.grp_NyusyosyaGroup.Size = New System.Drawing.Size(103, 26)
        Me.grp_NyusyosyaGroup.TabIndex = 1
        Me.grp_NyusyosyaGroup.TabStop = False
        '
        'rdo_Nothin
        '
        Me.rdo_Nothin.BackColor = System.Drawing.Color.White
        Me.rdo_Nothin.Checked = True
        Me.rdo_Nothin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Nothin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_Nothin.Location = New System.Drawing.Point(2, 6)
        Me.rdo_Nothin.Name = "rdo_Nothin"
        Me.rdo_Nothin.Size = New System.Drawing.Size(50, 18)
        Me.rdo_Nothin.TabIndex = 0
        Me.rdo_Nothin.TabStop = True
        Me.rdo_Nothin.Text = "なし"
        Me.rdo_Nothin.UseVisualStyleBackColor = False
        '
        'spr_FutanList_Sheet1
        '
        Me.spr_FutanList_Sheet1.Reset()
        Me.spr_FutanList_Sheet1.SheetName = "Sheet1"
        Me.spr_FutanList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_FutanList_Sheet1.ColumnCount = 12
        Me.spr_FutanList_Sheet1.RowCount = 0
        Me.spr_FutanList_Sheet1.ActiveColumnIndex = -1
        Me.spr_FutanList_Sheet1.ActiveRowIndex = -1
        Me.spr_FutanList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.spr_FutanList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "適用開始年月"
        Me.spr_FutanList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "適用終了年月"
        Me.spr_FutanList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "食費"
        Me.spr_FutanList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "ﾕﾆｯﾄ個"
        Me.spr_FutanList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "ﾕﾆｯﾄ準"
        Me.spr_FutanList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "特養"
        Me.spr_FutanList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "老・療"
        Me.spr_FutanList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "多床室"
        Me.spr_FutanList_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "負担日額"
        Me.spr_FutanList_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "新１"
        Me.spr_FutanList_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "新２"
        Me.spr_FutanList_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "新３"
        Me.spr_FutanList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr_FutanList_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_FutanList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(0).Label = "適用開始年月"
        Me.spr_FutanList_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_FutanList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(0).Width = 81.0!
        Me.spr_FutanList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.spr_FutanList_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_FutanList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(1).Label = "適用終了年月"
        Me.spr_FutanList_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_FutanList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(1).Width = 81.0!
        Me.spr_FutanList_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_FutanList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_FutanList_Sheet1.Columns.Get(2).Label = "食費"
        Me.spr_FutanList_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_FutanList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(2).Width = 45.0!
        Me.spr_FutanList_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_FutanList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_FutanList_Sheet1.Columns.Get(3).Label = "ﾕﾆｯﾄ個"
        Me.spr_FutanList_Sheet1.Columns.Get(3).Resizable = False
        Me.spr_FutanList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(3).Width = 45.0!
        Me.spr_FutanList_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_FutanList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_FutanList_Sheet1.Columns.Get(4).Label = "ﾕﾆｯﾄ準"
        Me.spr_FutanList_Sheet1.Columns.Get(4).Resizable = False
        Me.spr_FutanList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(4).Width = 45.0!
        Me.spr_FutanList_Sheet1.Columns.Get(5).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_FutanList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_FutanList_Sheet1.Columns.Get(5).Label = "特養"
        Me.spr_FutanList_Sheet1.Columns.Get(5).Resizable = False
        Me.spr_FutanList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(5).Width = 45.0!
        Me.spr_FutanList_Sheet1.Columns.Get(6).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_FutanList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_FutanList_Sheet1.Columns.Get(6).Label = "老・療"
        Me.spr_FutanList_Sheet1.Columns.Get(6).Resizable = False
        Me.spr_FutanList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(6).Width = 45.0!
        Me.spr_FutanList_Sheet1.Columns.Get(7).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_FutanList_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_FutanList_Sheet1.Columns.Get(7).Label = "多床室"
        Me.spr_FutanList_Sheet1.Columns.Get(7).Resizable = False
        Me.spr_FutanList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(7).Width = 45.0!
        Me.spr_FutanList_Sheet1.Columns.Get(8).CellType = CurrencyCellType1
        Me.spr_FutanList_Sheet1.Columns.Get(8).Label = "負担日額"
        Me.spr_FutanList_Sheet1.Columns.Get(8).Visible = False
        Me.spr_FutanList_Sheet1.Columns.Get(9).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.spr_FutanList_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_FutanList_Sheet1.Columns.Get(9).Label = "新１"
        Me.spr_FutanList_Sheet1.Columns.Get(9).Resizable = False
        Me.spr_FutanList_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(9).Visible = False
        Me.spr_FutanList_Sheet1.Columns.Get(9).Width = 45.0!
        Me.spr_FutanList_Sheet1.Columns.Get(10).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.spr_FutanList_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_FutanList_Sheet1.Columns.Get(10).Label = "新２"
        Me.spr_FutanList_Sheet1.Columns.Get(10).Resizable = False
        Me.spr_FutanList_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(10).Visible = False
        Me.spr_FutanList_Sheet1.Columns.Get(10).Width = 45.0!
        Me.spr_FutanList_Sheet1.Columns.Get(11).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.spr_FutanList_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_FutanList_Sheet1.Columns.Get(11).Label = "新３"
        Me.spr_FutanList_Sheet1.Columns.Get(11).Resizable = False
        Me.spr_FutanList_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_FutanList_Sheet1.Columns.Get(11).Visible = False
        Me.spr_FutanList_Sheet1.Columns.Get(11).Width = 45.0!
        Me.spr_FutanList_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_FutanList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_FutanList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_FutanList_Sheet1.RowHeader.Visible = False
        Me.spr_FutanList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(255, 199, 60)
        Me.spr_FutanList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_FutanList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_FutanList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_FutanList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'inm_JuraiTokuGaku
        '
        Me.inm_JuraiTokuGaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_JuraiTokuGaku.DisabledBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.inm_JuraiTokuGaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField5.GroupSizes = New Integer() {3, 0}
        Me.inm_JuraiTokuGaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField5, NumberIntegerPartDisplayField5})
        Me.inm_JuraiTokuGaku.DropDown.AllowDrop = False
        Me.inm_JuraiTokuGaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_JuraiTokuGaku.Enabled = False
        Me.inm_JuraiTokuGaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_JuraiTokuGaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_JuraiTokuGaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_JuraiTokuGaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_JuraiTokuGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_JuraiTokuGaku.HighlightText = True
        Me.inm_JuraiTokuGaku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_JuraiTokuGaku.Location = New System.Drawing.Point(145, 96)
        Me.inm_JuraiTokuGaku.Name = "inm_JuraiTokuGaku"
        Me.inm_JuraiTokuGaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_JuraiTokuGaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_JuraiTokuGaku, Object)}, New String() {"SetZero"}))
        Me.inm_JuraiTokuGaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.inm_JuraiTokuGaku.Size = New System.Drawing.Size(45, 20)
        Me.inm_JuraiTokuGaku.TabIndex = 11
        ValueProcess5.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Clear
        Me.GcNumberValidator1.GetValidateActions(Me.inm_JuraiTokuGaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess5})
        InvalidRange5.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        InvalidRange5.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_JuraiTokuGaku).AddRange(New Object() {InvalidRange5})
        Me.inm_JuraiTokuGaku.Value = Nothing
        Me.inm_JuraiTokuGaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Enabled = False
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_UnitJunGaku
        '
        Me.inm_UnitJunGaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_UnitJunGaku.DisabledBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.inm_UnitJunGaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField6.GroupSizes = New Integer() {3, 0}
        Me.inm_UnitJunGaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField6, NumberIntegerPartDisplayField6})
        Me.inm_UnitJunGaku.DropDown.AllowDrop = False
        Me.inm_UnitJunGaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_UnitJunGaku.Enabled = False
        Me.inm_UnitJunGaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_UnitJunGaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_UnitJunGaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_UnitJunGaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_UnitJunGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_UnitJunGaku.HighlightText = True
        Me.inm_UnitJunGaku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_UnitJunGaku.Location = New System.Drawing.Point(100, 96)
        Me.inm_UnitJunGaku.Name = "inm_UnitJunGaku"
        Me.inm_UnitJunGaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_UnitJunGaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_UnitJunGaku, Object)}, New String() {"SetZero"}))
        Me.inm_UnitJunGaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.inm_UnitJunGaku.Size = New System.Drawing.Size(45, 20)
        Me.inm_UnitJunGaku.TabIndex = 9
        ValueProcess6.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Clear
        Me.GcNumberValidator1.GetValidateActions(Me.inm_UnitJunGaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess6})
        InvalidRange6.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        InvalidRange6.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_UnitJunGaku).AddRange(New Object() {InvalidRange6})
        Me.inm_UnitJunGaku.Value = Nothing
        Me.inm_UnitJunGaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Shin1Gaku
        '
        Me.inm_Shin1Gaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Shin1Gaku.DisabledBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.inm_Shin1Gaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField7.GroupSizes = New Integer() {3, 0}
        Me.inm_Shin1Gaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField7, NumberIntegerPartDisplayField7})
        Me.inm_Shin1Gaku.DropDown.AllowDrop = False
        Me.inm_Shin1Gaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Shin1Gaku.Enabled = False
        Me.inm_Shin1Gaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Shin1Gaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Shin1Gaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_Shin1Gaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Shin1Gaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Shin1Gaku.HighlightText = True
        Me.inm_Shin1Gaku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_Shin1Gaku.Location = New System.Drawing.Point(280, 96)
        Me.inm_Shin1Gaku.Name = "inm_Shin1Gaku"
        Me.inm_Shin1Gaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Shin1Gaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_Shin1Gaku, Object)}, New String() {"SetZero"}))
        Me.inm_Shin1Gaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.inm_Shin1Gaku.Size = New System.Drawing.Size(45, 20)
        Me.inm_Shin1Gaku.TabIndex = 17
        ValueProcess7.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Clear
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Shin1Gaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess7})
        InvalidRange7.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        InvalidRange7.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Shin1Gaku).AddRange(New Object() {InvalidRange7})
        Me.inm_Shin1Gaku.Value = Nothing
        Me.inm_Shin1Gaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        Me.inm_Shin1Gaku.Visible = False
        '
        'DropDownButton9
        '
        Me.DropDownButton9.Enabled = False
        Me.DropDownButton9.Name = "DropDownButton9"
        Me.DropDownButton9.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Shin3Gaku
        '
        Me.inm_Shin3Gaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Shin3Gaku.DisabledBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.inm_Shin3Gaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField8.GroupSizes = New Integer() {3, 0}
        Me.inm_Shin3Gaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField8, NumberIntegerPartDisplayField8})
        Me.inm_Shin3Gaku.DropDown.AllowDrop = False
        Me.inm_Shin3Gaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Shin3Gaku.Enabled = False
        Me.inm_Shin3Gaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Shin3Gaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Shin3Gaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_Shin3Gaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Shin3Gaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Shin3Gaku.HighlightText = True
        Me.inm_Shin3Gaku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_Shin3Gaku.Location = New System.Drawing.Point(370, 96)
        Me.inm_Shin3Gaku.Name = "inm_Shin3Gaku"
        Me.inm_Shin3Gaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Shin3Gaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_Shin3Gaku, Object)}, New String() {"SetZero"}))
        Me.inm_Shin3Gaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.inm_Shin3Gaku.Size = New System.Drawing.Size(45, 20)
        Me.inm_Shin3Gaku.TabIndex = 21
        ValueProcess8.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Clear
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Shin3Gaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess8})
        InvalidRange8.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        InvalidRange8.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Shin3Gaku).AddRange(New Object() {InvalidRange8})
        Me.inm_Shin3Gaku.Value = Nothing
        Me.inm_Shin3Gaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        Me.inm_Shin3Gaku.Visible = False
        '
        'DropDownButton10
        '
        Me.DropDownButton10.Enabled = False
        Me.DropDownButton10.Name = "DropDownButton10"
        Me.DropDownButton10.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_Shin2Gaku
        '
        Me.inm_Shin2Gaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Shin2Gaku.DisabledBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.inm_Shin2Gaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField9.GroupSizes = New Integer() {3, 0}
        Me.inm_Shin2Gaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField9, NumberIntegerPartDisplayField9})
        Me.inm_Shin2Gaku.DropDown.AllowDrop = False
        Me.inm_Shin2Gaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Shin2Gaku.Enabled = False
        Me.inm_Shin2Gaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Shin2Gaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Shin2Gaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_Shin2Gaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Shin2Gaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Shin2Gaku.HighlightText = True
        Me.inm_Shin2Gaku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_Shin2Gaku.Location = New System.Drawing.Point(325, 96)
        Me.inm_Shin2Gaku.Name = "inm_Shin2Gaku"
        Me.inm_Shin2Gaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Shin2Gaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_Shin2Gaku, Object)}, New String() {"SetZero"}))
        Me.inm_Shin2Gaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton11})
        Me.inm_Shin2Gaku.Size = New System.Drawing.Size(45, 20)
        Me.inm_Shin2Gaku.TabIndex = 19
        ValueProcess9.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Clear
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Shin2Gaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess9})
        InvalidRange9.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        InvalidRange9.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Shin2Gaku).AddRange(New Object() {InvalidRange9})
        Me.inm_Shin2Gaku.Value = Nothing
        Me.inm_Shin2Gaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        Me.inm_Shin2Gaku.Visible = False
        '
        'DropDownButton11
        '
        Me.DropDownButton11.Enabled = False
        Me.DropDownButton11.Name = "DropDownButton11"
        Me.DropDownButton11.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_ENengetsu
        '
        Me.ied_ENengetsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ied_ENengetsu.DisabledBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.ied_ENengetsu.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        Me.ied_ENengetsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3})
        Me.ied_ENengetsu.DropDown.AllowDrop = False
        Me.ied_ENengetsu.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        Me.ied_ENengetsu.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3})
        Me.ied_ENengetsu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_ENengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_ENengetsu.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.ied_ENengetsu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_ENengetsu.Location = New System.Drawing.Point(265, 24)
        Me.ied_ENengetsu.Name = "ied_ENengetsu"
        Me.GcShortcut1.SetShortcuts(Me.ied_ENengetsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.ied_ENengetsu, Object)}, New String() {"ShortcutClear"}))
        Me.ied_ENengetsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_ENengetsu.Size = New System.Drawing.Size(84, 20)
        Me.ied_ENengetsu.TabIndex = 3
        ValueProcess10.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Clear
        Me.GcDateValidator1.GetValidateActions(Me.ied_ENengetsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess10})
        Me.GcDateValidator1.GetValidateItems(Me.ied_ENengetsu).AddRange(New Object() {InvalidRange10})
        Me.ied_ENengetsu.Value = Nothing
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_SNengetsu
        '
        Me.ied_SNengetsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ied_SNengetsu.DisabledBackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.ied_SNengetsu.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField5.Text = "年"
        DateMonthDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField6.Text = "月"
        Me.ied_SNengetsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField4, DateEraYearDisplayField2, DateLiteralDisplayField5, DateMonthDisplayField2, DateLiteralDisplayField6})
        Me.ied_SNengetsu.DropDown.AllowDrop = False
        Me.ied_SNengetsu.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField5.Text = "年"
        DateLiteralField6.Text = "月"
        Me.ied_SNengetsu.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField4, DateEraYearField2, DateLiteralField5, DateMonthField2, DateLiteralField6})
        Me.ied_SNengetsu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_SNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_SNengetsu.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.ied_SNengetsu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_SNengetsu.Location = New System.Drawing.Point(95, 24)
        Me.ied_SNengetsu.Name = "ied_SNengetsu"
        Me.GcShortcut1.SetShortcuts(Me.ied_SNengetsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.ied_SNengetsu, Object)}, New String() {"ShortcutClear"}))
        Me.ied_SNengetsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.ied_SNengetsu.Size = New System.Drawing.Size(84, 20)
        Me.ied_SNengetsu.TabIndex = 1
        ValueProcess11.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Clear
        Me.GcDateValidator1.GetValidateActions(Me.ied_SNengetsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess11})
        Me.GcDateValidator1.GetValidateItems(Me.ied_SNengetsu).AddRange(New Object() {InvalidRange11})
        Me.ied_SNengetsu.Value = Nothing
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_Kyusochi
        '
        Me.lbl_Kyusochi.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_Kyusochi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kyusochi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kyusochi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kyusochi.Location = New System.Drawing.Point(10, 18)
        Me.lbl_Kyusochi.Name = "lbl_Kyusochi"
        Me.lbl_Kyusochi.Size = New System.Drawing.Size(88, 20)
        Me.lbl_Kyusochi.TabIndex = 0
        Me.lbl_Kyusochi.Text = "旧措置入所者"
        Me.lbl_Kyusochi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Futan
        '
        Me.grp_Futan.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.grp_Futan.BackColor = System.Drawing.Color.FromArgb(250, 240, 183)
        Me.grp_Futan.Controls.Add(Me.lbl_Shin3)
        Me.grp_Futan.Controls.Add(Me.inm_Shin3Gaku)
        Me.grp_Futan.Controls.Add(Me.chk_Shin3)
        Me.grp_Futan.Controls.Add(Me.Label10)
        Me.grp_Futan.Controls.Add(Me.lbl_Shin2)
        Me.grp_Futan.Controls.Add(Me.inm_Shin2Gaku)
        Me.grp_Futan.Controls.Add(Me.chk_Shin2)
        Me.grp_Futan.Controls.Add(Me.Label12)
        Me.grp_Futan.Controls.Add(Me.lbl_Shin1)
        Me.grp_Futan.Controls.Add(Me.inm_Shin1Gaku)
        Me.grp_Futan.Controls.Add(Me.chk_Shin1)
        Me.grp_Futan.Controls.Add(Me.Label8)
        Me.grp_Futan.Controls.Add(Me.btn_Delete4)
        Me.grp_Futan.Controls.Add(Me.btn_Down4)
        Me.grp_Futan.Controls.Add(Me.btn_Up4)
        Me.grp_Futan.Controls.Add(Me.lbl_Tasyoshitsu)
        Me.grp_Futan.Controls.Add(Me.lbl_JuraiRouRyou)
        Me.grp_Futan.Controls.Add(Me.lbl_JuraiTokuyou)
        Me.grp_Futan.Controls.Add(Me.lbl_UnitJunkoshitsu)
        Me.grp_Futan.Controls.Add(Me.lbl_UnitKoshitsu)
        Me.grp_Futan.Controls.Add(Me.lbl_Syokuhi)
        Me.grp_Futan.Controls.Add(Me.ied_ENengetsu)
        Me.grp_Futan.Controls.Add(Me.ied_SNengetsu)
        Me.grp_Futan.Controls.Add(Me.lbl_EndMonth)
        Me.grp_Futan.Controls.Add(Me.lbl_StartMonth)
        Me.grp_Futan.Controls.Add(Me.inm_JuraiTokuGaku)
        Me.grp_Futan.Controls.Add(Me.inm_UnitJunGaku)
        Me.grp_Futan.Controls.Add(Me.inm_SyokuhiGaku)
        Me.grp_Futan.Controls.Add(Me.inm_UnitGaku)
        Me.grp_Futan.Controls.Add(Me.inm_JuraiRouRyouGaku)
        Me.grp_Futan.Controls.Add(Me.inm_TasyoshitsuGaku)
        Me.grp_Futan.Controls.Add(Me.chk_Syokuhi)
        Me.grp_Futan.Controls.Add(Me.chk_UnitKoshitsu)
        Me.grp_Futan.Controls.Add(Me.chk_UnitJunKoshitsu)
        Me.grp_Futan.Controls.Add(Me.chk_JuraiTokuyou)
        Me.grp_Futan.Controls.Add(Me.chk_JuraiRouRyou)
        Me.grp_Futan.Controls.Add(Me.chk_Tasyoshitsu)
        Me.grp_Futan.Controls.Add(Me.Label1)
        Me.grp_Futan.Controls.Add(Me.Label2)
        Me.grp_Futan.Controls.Add(Me.Label3)
        Me.grp_Futan.Controls.Add(Me.Label4)
        Me.grp_Futan.Controls.Add(Me.Label5)
        Me.grp_Futan.Controls.Add(Me.Label6)
        Me.grp_Futan.Controls.Add(Me.spr_FutanList)
        Me.grp_Futan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Futan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Futan.Location = New System.Drawing.Point(4, 180)
        Me.grp_Futan.Name = "grp_Futan"
        Me.grp_Futan.Size = New System.Drawing.Size(462, 320)
        Me.grp_Futan.TabIndex = 5
        Me.grp_Futan.TabStop = False
        Me.grp_Futan.Text = "負担限度額"
        '
        'lbl_Shin3
        '
        Me.lbl_Shin3.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_Shin3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Shin3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Shin3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Shin3.Location = New System.Drawing.Point(370, 55)
        Me.lbl_Shin3.Name = "lbl_Shin3"
        Me.lbl_Shin3.Size = New System.Drawing.Size(45, 20)
        Me.lbl_Shin3.TabIndex = 29
        Me.lbl_Shin3.Text = "新３"
        Me.lbl_Shin3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Shin3.Visible = False
        '
        'chk_Shin3
        '
        Me.chk_Shin3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shin3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Shin3.Location = New System.Drawing.Point(386, 78)
        Me.chk_Shin3.Name = "chk_Shin3"
        Me.chk_Shin3.Size = New System.Drawing.Size(15, 15)
        Me.chk_Shin3.TabIndex = 20
        Me.chk_Shin3.Text = "多床室"
        Me.chk_Shin3.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(370, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 20)
        Me.Label10.TabIndex = 28
        Me.Label10.Visible = False
        '
        'lbl_Shin2
        '
        Me.lbl_Shin2.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_Shin2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Shin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Shin2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Shin2.Location = New System.Drawing.Point(325, 55)
        Me.lbl_Shin2.Name = "lbl_Shin2"
        Me.lbl_Shin2.Size = New System.Drawing.Size(45, 20)
        Me.lbl_Shin2.TabIndex = 24
        Me.lbl_Shin2.Text = "新２"
        Me.lbl_Shin2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Shin2.Visible = False
        '
        'chk_Shin2
        '
        Me.chk_Shin2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Shin2.Location = New System.Drawing.Point(341, 78)
        Me.chk_Shin2.Name = "chk_Shin2"
        Me.chk_Shin2.Size = New System.Drawing.Size(15, 15)
        Me.chk_Shin2.TabIndex = 18
        Me.chk_Shin2.Text = "多床室"
        Me.chk_Shin2.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(325, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 20)
        Me.Label12.TabIndex = 25
        Me.Label12.Visible = False
        '
        'lbl_Shin1
        '
        Me.lbl_Shin1.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_Shin1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Shin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Shin1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Shin1.Location = New System.Drawing.Point(280, 55)
        Me.lbl_Shin1.Name = "lbl_Shin1"
        Me.lbl_Shin1.Size = New System.Drawing.Size(45, 20)
        Me.lbl_Shin1.TabIndex = 21
        Me.lbl_Shin1.Text = "新１"
        Me.lbl_Shin1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Shin1.Visible = False
        '
        'chk_Shin1
        '
        Me.chk_Shin1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Shin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Shin1.Location = New System.Drawing.Point(296, 78)
        Me.chk_Shin1.Name = "chk_Shin1"
        Me.chk_Shin1.Size = New System.Drawing.Size(15, 15)
        Me.chk_Shin1.TabIndex = 16
        Me.chk_Shin1.Text = "多床室"
        Me.chk_Shin1.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(280, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 20)
        Me.Label8.TabIndex = 20
        Me.Label8.Visible = False
        '
        'btn_Delete4
        '
        Me.btn_Delete4.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Delete4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete4.Location = New System.Drawing.Point(368, 125)
        Me.btn_Delete4.Name = "btn_Delete4"
        Me.btn_Delete4.Size = New System.Drawing.Size(80, 25)
        Me.btn_Delete4.TabIndex = 25
        Me.btn_Delete4.Text = "行削除"
        Me.btn_Delete4.UseVisualStyleBackColor = False
        '
        'btn_Down4
        '
        Me.btn_Down4.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Down4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Down4.Image = CType(resources.GetObject("btn_Down4.Image"), System.Drawing.Image)
        Me.btn_Down4.Location = New System.Drawing.Point(136, 125)
        Me.btn_Down4.Name = "btn_Down4"
        Me.btn_Down4.Size = New System.Drawing.Size(33, 33)
        Me.btn_Down4.TabIndex = 22
        Me.btn_Down4.UseVisualStyleBackColor = False
        '
        'btn_Up4
        '
        Me.btn_Up4.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Up4.BackgroundImage = CType(resources.GetObject("btn_Up4.BackgroundImage"), System.Drawing.Image)
        Me.btn_Up4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Up4.Image = CType(resources.GetObject("btn_Up4.Image"), System.Drawing.Image)
        Me.btn_Up4.Location = New System.Drawing.Point(248, 125)
        Me.btn_Up4.Name = "btn_Up4"
        Me.btn_Up4.Size = New System.Drawing.Size(33, 33)
        Me.btn_Up4.TabIndex = 24
        Me.btn_Up4.UseVisualStyleBackColor = False
        '
        'lbl_Tasyoshitsu
        '
        Me.lbl_Tasyoshitsu.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_Tasyoshitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tasyoshitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Tasyoshitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tasyoshitsu.Location = New System.Drawing.Point(235, 55)
        Me.lbl_Tasyoshitsu.Name = "lbl_Tasyoshitsu"
        Me.lbl_Tasyoshitsu.Size = New System.Drawing.Size(45, 20)
        Me.lbl_Tasyoshitsu.TabIndex = 0
        Me.lbl_Tasyoshitsu.Text = "多床室"
        Me.lbl_Tasyoshitsu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_JuraiRouRyou
        '
        Me.lbl_JuraiRouRyou.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_JuraiRouRyou.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_JuraiRouRyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_JuraiRouRyou.ForeColor = System.Drawing.Color.Blue
        Me.lbl_JuraiRouRyou.Location = New System.Drawing.Point(190, 55)
        Me.lbl_JuraiRouRyou.Name = "lbl_JuraiRouRyou"
        Me.lbl_JuraiRouRyou.Size = New System.Drawing.Size(45, 20)
        Me.lbl_JuraiRouRyou.TabIndex = 0
        Me.lbl_JuraiRouRyou.Text = "老・療"
        Me.lbl_JuraiRouRyou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_JuraiTokuyou
        '
        Me.lbl_JuraiTokuyou.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_JuraiTokuyou.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_JuraiTokuyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_JuraiTokuyou.ForeColor = System.Drawing.Color.Blue
        Me.lbl_JuraiTokuyou.Location = New System.Drawing.Point(145, 55)
        Me.lbl_JuraiTokuyou.Name = "lbl_JuraiTokuyou"
        Me.lbl_JuraiTokuyou.Size = New System.Drawing.Size(45, 20)
        Me.lbl_JuraiTokuyou.TabIndex = 0
        Me.lbl_JuraiTokuyou.Text = "特養"
        Me.lbl_JuraiTokuyou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_UnitJunkoshitsu
        '
        Me.lbl_UnitJunkoshitsu.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_UnitJunkoshitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UnitJunkoshitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UnitJunkoshitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UnitJunkoshitsu.Location = New System.Drawing.Point(100, 55)
        Me.lbl_UnitJunkoshitsu.Name = "lbl_UnitJunkoshitsu"
        Me.lbl_UnitJunkoshitsu.Size = New System.Drawing.Size(45, 20)
        Me.lbl_UnitJunkoshitsu.TabIndex = 0
        Me.lbl_UnitJunkoshitsu.Text = "ﾕﾆｯﾄ準"
        Me.lbl_UnitJunkoshitsu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_UnitKoshitsu
        '
        Me.lbl_UnitKoshitsu.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_UnitKoshitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UnitKoshitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UnitKoshitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UnitKoshitsu.Location = New System.Drawing.Point(55, 55)
        Me.lbl_UnitKoshitsu.Name = "lbl_UnitKoshitsu"
        Me.lbl_UnitKoshitsu.Size = New System.Drawing.Size(45, 20)
        Me.lbl_UnitKoshitsu.TabIndex = 0
        Me.lbl_UnitKoshitsu.Text = "ﾕﾆｯﾄ個"
        Me.lbl_UnitKoshitsu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Syokuhi
        '
        Me.lbl_Syokuhi.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_Syokuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Syokuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Syokuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Syokuhi.Location = New System.Drawing.Point(10, 55)
        Me.lbl_Syokuhi.Name = "lbl_Syokuhi"
        Me.lbl_Syokuhi.Size = New System.Drawing.Size(45, 20)
        Me.lbl_Syokuhi.TabIndex = 0
        Me.lbl_Syokuhi.Text = "食費"
        Me.lbl_Syokuhi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_EndMonth
        '
        Me.lbl_EndMonth.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_EndMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EndMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_EndMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_EndMonth.Location = New System.Drawing.Point(180, 24)
        Me.lbl_EndMonth.Name = "lbl_EndMonth"
        Me.lbl_EndMonth.Size = New System.Drawing.Size(84, 20)
        Me.lbl_EndMonth.TabIndex = 2
        Me.lbl_EndMonth.Text = "適用終了年月"
        Me.lbl_EndMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_StartMonth
        '
        Me.lbl_StartMonth.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.lbl_StartMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StartMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_StartMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_StartMonth.Location = New System.Drawing.Point(10, 24)
        Me.lbl_StartMonth.Name = "lbl_StartMonth"
        Me.lbl_StartMonth.Size = New System.Drawing.Size(84, 20)
        Me.lbl_StartMonth.TabIndex = 0
        Me.lbl_StartMonth.Text = "適用開始年月"
        Me.lbl_StartMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 20)
        Me.Label1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(55, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 20)
        Me.Label2.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(100, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 20)
        Me.Label3.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(145, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 20)
        Me.Label4.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(190, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 20)
        Me.Label5.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(235, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 20)
        Me.Label6.TabIndex = 0
        '
        'spr_FutanList
        '
        Me.spr_FutanList.AccessibleDescription = ""
        Me.spr_FutanList.AllowUserZoom = False
        Me.spr_FutanList.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.spr_FutanList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_FutanList.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_FutanList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_FutanList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_FutanList.Location = New System.Drawing.Point(4, 162)
        Me.spr_FutanList.Name = "spr_FutanList"
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Renderer = ColumnHeaderRenderer4
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Renderer = RowHeaderRenderer4
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle3.BackColor = System.Drawing.SystemColors.Control
        NamedStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Renderer = CornerRenderer1
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.BackColor = System.Drawing.Color.FromArgb(211, 220, 233)
        NamedStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle4.Renderer = EnhancedColumnHeaderRenderer14
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.Color.FromArgb(211, 220, 233)
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Renderer = EnhancedColumnHeaderRenderer13
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle6.BackColor = System.Drawing.Color.FromArgb(228, 236, 247)
        NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Renderer = EnhancedRowHeaderRenderer7
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.Color.FromArgb(169, 196, 233)
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Renderer = EnhancedCornerRenderer1
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle8.BackColor = System.Drawing.SystemColors.Window
        NamedStyle8.CellType = GeneralCellType2
        NamedStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Renderer = GeneralCellType2
        Me.spr_FutanList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.spr_FutanList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_FutanList.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.spr_FutanList.ScrollTipPolicy = FarPoint.Win.Spread.ScrollTipPolicy.Both
        Me.spr_FutanList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_FutanList_Sheet1})
        Me.spr_FutanList.Size = New System.Drawing.Size(453, 152)
        SpreadSkin1.ColumnFooterDefaultStyle = NamedStyle5
        SpreadSkin1.ColumnHeaderDefaultStyle = NamedStyle4
        SpreadSkin1.CornerDefaultStyle = NamedStyle7
        SpreadSkin1.DefaultStyle = NamedStyle8
        SpreadSkin1.FocusRenderer = DefaultFocusIndicatorRenderer1
        EnhancedInterfaceRenderer1.GrayAreaColor = System.Drawing.Color.FromArgb(250, 240, 183)
        EnhancedInterfaceRenderer1.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(161, 186, 221)
        EnhancedInterfaceRenderer1.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(183, 210, 244)
        EnhancedInterfaceRenderer1.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(217, 231, 249)
        EnhancedInterfaceRenderer1.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(216, 228, 244)
        EnhancedInterfaceRenderer1.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(213, 229, 249)
        EnhancedInterfaceRenderer1.TabStripBackgroundColor = System.Drawing.Color.FromArgb(161, 186, 221)
        SpreadSkin1.InterfaceRenderer = EnhancedInterfaceRenderer1
        SpreadSkin1.Name = "CustomSkin1"
        SpreadSkin1.RowHeaderDefaultStyle = NamedStyle6
        SpreadSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        SpreadSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_FutanList.Skin = SpreadSkin1
        Me.spr_FutanList.TabIndex = 23
        '
        'chk_Yoshiki2
        '
        Me.chk_Yoshiki2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Yoshiki2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Yoshiki2.Location = New System.Drawing.Point(16, 41)
        Me.chk_Yoshiki2.Name = "chk_Yoshiki2"
        Me.chk_Yoshiki2.Size = New System.Drawing.Size(86, 20)
        Me.chk_Yoshiki2.TabIndex = 1
        Me.chk_Yoshiki2.Text = "様式第二"
        '
        'chk_Yoshiki3
        '
        Me.chk_Yoshiki3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Yoshiki3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Yoshiki3.Location = New System.Drawing.Point(102, 41)
        Me.chk_Yoshiki3.Name = "chk_Yoshiki3"
        Me.chk_Yoshiki3.Size = New System.Drawing.Size(86, 20)
        Me.chk_Yoshiki3.TabIndex = 2
        Me.chk_Yoshiki3.Text = "様式第三"
        '
        'chk_Yoshiki4
        '
        Me.chk_Yoshiki4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Yoshiki4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Yoshiki4.Location = New System.Drawing.Point(188, 41)
        Me.chk_Yoshiki4.Name = "chk_Yoshiki4"
        Me.chk_Yoshiki4.Size = New System.Drawing.Size(86, 20)
        Me.chk_Yoshiki4.TabIndex = 3
        Me.chk_Yoshiki4.Text = "様式第四"
        '
        'chk_Yoshiki5
        '
        Me.chk_Yoshiki5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Yoshiki5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Yoshiki5.Location = New System.Drawing.Point(275, 41)
        Me.chk_Yoshiki5.Name = "chk_Yoshiki5"
        Me.chk_Yoshiki5.Size = New System.Drawing.Size(86, 20)
        Me.chk_Yoshiki5.TabIndex = 4
        Me.chk_Yoshiki5.Text = "様式第五"
        '
        'btn_Kyotaku
        '
        Me.btn_Kyotaku.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Kyotaku.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kyotaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kyotaku.Location = New System.Drawing.Point(350, 13)
        Me.btn_Kyotaku.Name = "btn_Kyotaku"
        Me.btn_Kyotaku.Size = New System.Drawing.Size(100, 25)
        Me.btn_Kyotaku.TabIndex = 10
        Me.btn_Kyotaku.Text = "サービス計画"
        Me.btn_Kyotaku.UseVisualStyleBackColor = False
        '
        'grp_Youshiki
        '
        Me.grp_Youshiki.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.grp_Youshiki.BackColor = System.Drawing.Color.FromArgb(250, 240, 183)
        Me.grp_Youshiki.Controls.Add(Me.btn_Kyotaku)
        Me.grp_Youshiki.Controls.Add(Me.chk_KyufuKanrihyo)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki2)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki3)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki4)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki5)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki6)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki8)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki9)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki10)
        Me.grp_Youshiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Youshiki.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Youshiki.Location = New System.Drawing.Point(5, 12)
        Me.grp_Youshiki.Name = "grp_Youshiki"
        Me.grp_Youshiki.Size = New System.Drawing.Size(462, 96)
        Me.grp_Youshiki.TabIndex = 3
        Me.grp_Youshiki.TabStop = False
        Me.grp_Youshiki.Text = "対象様式"
        '
        'chk_KyufuKanrihyo
        '
        Me.chk_KyufuKanrihyo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_KyufuKanrihyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_KyufuKanrihyo.Location = New System.Drawing.Point(16, 18)
        Me.chk_KyufuKanrihyo.Name = "chk_KyufuKanrihyo"
        Me.chk_KyufuKanrihyo.Size = New System.Drawing.Size(86, 20)
        Me.chk_KyufuKanrihyo.TabIndex = 0
        Me.chk_KyufuKanrihyo.Text = "給付管理票"
        '
        'chk_Yoshiki6
        '
        Me.chk_Yoshiki6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Yoshiki6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Yoshiki6.Location = New System.Drawing.Point(16, 66)
        Me.chk_Yoshiki6.Name = "chk_Yoshiki6"
        Me.chk_Yoshiki6.Size = New System.Drawing.Size(86, 20)
        Me.chk_Yoshiki6.TabIndex = 6
        Me.chk_Yoshiki6.Text = "様式第六"
        '
        'chk_Yoshiki8
        '
        Me.chk_Yoshiki8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Yoshiki8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Yoshiki8.Location = New System.Drawing.Point(102, 66)
        Me.chk_Yoshiki8.Name = "chk_Yoshiki8"
        Me.chk_Yoshiki8.Size = New System.Drawing.Size(86, 20)
        Me.chk_Yoshiki8.TabIndex = 7
        Me.chk_Yoshiki8.Text = "様式第八"
        '
        'chk_Yoshiki9
        '
        Me.chk_Yoshiki9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Yoshiki9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Yoshiki9.Location = New System.Drawing.Point(188, 66)
        Me.chk_Yoshiki9.Name = "chk_Yoshiki9"
        Me.chk_Yoshiki9.Size = New System.Drawing.Size(86, 20)
        Me.chk_Yoshiki9.TabIndex = 8
        Me.chk_Yoshiki9.Text = "様式第九"
        '
        'chk_Yoshiki10
        '
        Me.chk_Yoshiki10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Yoshiki10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Yoshiki10.Location = New System.Drawing.Point(275, 66)
        Me.chk_Yoshiki10.Name = "chk_Yoshiki10"
        Me.chk_Yoshiki10.Size = New System.Drawing.Size(86, 20)
        Me.chk_Yoshiki10.TabIndex = 9
        Me.chk_Yoshiki10.Text = "様式第十"
        '
        'grp_Daihachi
        '
        Me.grp_Daihachi.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.grp_Daihachi.BackColor = System.Drawing.Color.FromArgb(250, 240, 183)
        Me.grp_Daihachi.Controls.Add(Me.grp_NyusyosyaGroup)
        Me.grp_Daihachi.Controls.Add(Me.lbl_Kyusochi)
        Me.grp_Daihachi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Daihachi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Daihachi.Location = New System.Drawing.Point(5, 119)
        Me.grp_Daihachi.Name = "grp_Daihachi"
        Me.grp_Daihachi.Size = New System.Drawing.Size(212, 52)
        Me.grp_Daihachi.TabIndex = 4
        Me.grp_Daihachi.TabStop = False
        Me.grp_Daihachi.Text = "様式第八"
        '
        'UserServiceInfoControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(250, 240, 183)
        Me.Controls.Add(Me.grp_Futan)
        Me.Controls.Add(Me.grp_Youshiki)
        Me.Controls.Add(Me.grp_Daihachi)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "UserServiceInfoControl"
        Me.Size = New System.Drawing.Size(472, 516)
        CType(Me.inm_TasyoshitsuGaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_SyokuhiGaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_UnitGaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_JuraiRouRyouGaku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_NyusyosyaGroup.ResumeLayout(False)
        CType(Me.spr_FutanList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_JuraiTokuGaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_UnitJunGaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Shin1Gaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Shin3Gaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Shin2Gaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_ENengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_SNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Futan.ResumeLayout(False)
        CType(Me.spr_FutanList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Youshiki.ResumeLayout(False)
        Me.grp_Daihachi.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chk_Syokuhi As System.Windows.Forms.CheckBox
    Friend WithEvents chk_UnitKoshitsu As System.Windows.Forms.CheckBox
    Friend WithEvents chk_UnitJunKoshitsu As System.Windows.Forms.CheckBox
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents chk_JuraiTokuyou As System.Windows.Forms.CheckBox
    Friend WithEvents chk_JuraiRouRyou As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Tasyoshitsu As System.Windows.Forms.CheckBox
    Friend WithEvents inm_TasyoshitsuGaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_SyokuhiGaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_UnitGaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_JuraiRouRyouGaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents rdo_Tokurei As System.Windows.Forms.RadioButton
    Friend WithEvents grp_NyusyosyaGroup As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_Nothin As System.Windows.Forms.RadioButton
    Friend WithEvents spr_FutanList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents inm_JuraiTokuGaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_UnitJunGaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_Shin1Gaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Shin3Gaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Shin2Gaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents ied_ENengetsu As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_SNengetsu As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Kyusochi As System.Windows.Forms.Label
    Friend WithEvents grp_Futan As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Shin3 As System.Windows.Forms.Label
    Friend WithEvents chk_Shin3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbl_Shin2 As System.Windows.Forms.Label
    Friend WithEvents chk_Shin2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbl_Shin1 As System.Windows.Forms.Label
    Friend WithEvents chk_Shin1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btn_Delete4 As System.Windows.Forms.Button
    Friend WithEvents btn_Down4 As System.Windows.Forms.Button
    Friend WithEvents btn_Up4 As System.Windows.Forms.Button
    Friend WithEvents lbl_Tasyoshitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_JuraiRouRyou As System.Windows.Forms.Label
    Friend WithEvents lbl_JuraiTokuyou As System.Windows.Forms.Label
    Friend WithEvents lbl_UnitJunkoshitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_UnitKoshitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_Syokuhi As System.Windows.Forms.Label
    Friend WithEvents lbl_EndMonth As System.Windows.Forms.Label
    Friend WithEvents lbl_StartMonth As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents spr_FutanList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents chk_Yoshiki2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki5 As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Kyotaku As System.Windows.Forms.Button
    Friend WithEvents grp_Youshiki As System.Windows.Forms.GroupBox
    Friend WithEvents chk_KyufuKanrihyo As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Yoshiki10 As System.Windows.Forms.CheckBox
    Friend WithEvents grp_Daihachi As System.Windows.Forms.GroupBox
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
End Class
End Namespace
