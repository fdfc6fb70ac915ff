Namespace UI.Promotion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RiyousyaFutangakuForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.components = New System.ComponentModel.Container
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess3 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange3 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RiyousyaFutangakuForm))
        Dim NumberSignDisplayField1 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberDecimalSeparatorDisplayField1 As GrapeCity.Win.Editors.Fields.NumberDecimalSeparatorDisplayField = New GrapeCity.Win.Editors.Fields.NumberDecimalSeparatorDisplayField
        Dim NumberDecimalPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberDecimalPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberDecimalPartDisplayField
        Dim ValueProcess4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange4 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField5 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess5 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange5 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField6 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess6 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange6 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField7 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess7 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange7 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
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
        Dim ValueProcess8 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange8 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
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
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim SpreadSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_ALFoodResidenceCost = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.lbl_ALSyokuhiKyojuhi = New System.Windows.Forms.Label
        Me.inm_ALUsuallyService = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_ALFtnSum = New System.Windows.Forms.Label
        Me.lbl_ALTsujoService = New System.Windows.Forms.Label
        Me.inm_ALImprisonedPerson = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_ARTsujoService = New System.Windows.Forms.Label
        Me.lbl_ARKeigenSum = New System.Windows.Forms.Label
        Me.lbl_ARKeigengakuSum = New System.Windows.Forms.Label
        Me.lbl_ALTokuteinyusyosya = New System.Windows.Forms.Label
        Me.grp_AmountLoad = New System.Windows.Forms.GroupBox
        Me.lbl_ALFtngakuGokei = New System.Windows.Forms.Label
        Me.btn_Close = New System.Windows.Forms.Button
        Me.btn_Left = New System.Windows.Forms.Button
        Me.btn_Right = New System.Windows.Forms.Button
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator
        Me.inm_HKKeigenRitsu = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_ARImprisonedPerson = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton12 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_ARFoodResidence = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton11 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_ARUsuallyService = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.ied_HihokensyaNumber = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.idt_ServiceMonth = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_Name = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.btn_RowDelete = New System.Windows.Forms.Button
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.icmb_ClaimInsurance = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.lbl_SeikyuHokensya = New System.Windows.Forms.Label
        Me.lbl_HSNo = New System.Windows.Forms.Label
        Me.lbl_HHSNo = New System.Windows.Forms.Label
        Me.lbl_Shimei = New System.Windows.Forms.Label
        Me.lbl_Kigou1 = New System.Windows.Forms.Label
        Me.lbl_HKKeigenRitsu = New System.Windows.Forms.Label
        Me.lbl_Teikyo = New System.Windows.Forms.Label
        Me.icmb_Insurance = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_ClaimInsurance = New System.Windows.Forms.Label
        Me.grp_RiyousyaList = New System.Windows.Forms.GroupBox
        Me.spr_RiyousyaList = New FarPoint.Win.Spread.FpSpread
        Me.spr_RiyousyaList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.lbl_Insurance = New System.Windows.Forms.Label
        Me.grp_Edit = New System.Windows.Forms.GroupBox
        Me.lbl_Insurance2 = New System.Windows.Forms.Label
        Me.lbl_ClaimInsurance2 = New System.Windows.Forms.Label
        Me.grp_AmountReduction = New System.Windows.Forms.GroupBox
        Me.lbl_ARTokuteiNyusyosya = New System.Windows.Forms.Label
        Me.lbl_ARSyokuhiKyojuhi = New System.Windows.Forms.Label
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator
        CType(Me.inm_ALFoodResidenceCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_ALUsuallyService, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_ALImprisonedPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_AmountLoad.SuspendLayout()
        CType(Me.inm_HKKeigenRitsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_ARImprisonedPerson, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_ARFoodResidence, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_ARUsuallyService, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_HihokensyaNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_ServiceMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_ClaimInsurance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Insurance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_RiyousyaList.SuspendLayout()
        CType(Me.spr_RiyousyaList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_RiyousyaList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Edit.SuspendLayout()
        Me.grp_AmountReduction.SuspendLayout()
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
        'DropDownButton8
        '
        Me.DropDownButton8.Name = "DropDownButton8"
        Me.DropDownButton8.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_ALFoodResidenceCost
        '
        Me.inm_ALFoodResidenceCost.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_ALFoodResidenceCost.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_ALFoodResidenceCost.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ALFoodResidenceCost.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField1})
        Me.inm_ALFoodResidenceCost.DropDown.AllowDrop = False
        Me.inm_ALFoodResidenceCost.Fields.DecimalPart.MaxDigits = 0
        Me.inm_ALFoodResidenceCost.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ALFoodResidenceCost.Fields.IntegerPart.MaxDigits = 8
        Me.inm_ALFoodResidenceCost.Fields.IntegerPart.MinDigits = 1
        Me.inm_ALFoodResidenceCost.Fields.SignPrefix.NegativePattern = ""
        Me.inm_ALFoodResidenceCost.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_ALFoodResidenceCost.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_ALFoodResidenceCost.HighlightText = True
        Me.inm_ALFoodResidenceCost.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_ALFoodResidenceCost.Location = New System.Drawing.Point(93, 64)
        Me.inm_ALFoodResidenceCost.Name = "inm_ALFoodResidenceCost"
        Me.GcShortcut1.SetShortcuts(Me.inm_ALFoodResidenceCost, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_ALFoodResidenceCost, Object)}, New String() {"SetZero"}))
        Me.inm_ALFoodResidenceCost.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.inm_ALFoodResidenceCost.Size = New System.Drawing.Size(81, 20)
        Me.inm_ALFoodResidenceCost.TabIndex = 2
        ValueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_ALFoodResidenceCost).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        InvalidRange1.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_ALFoodResidenceCost).AddRange(New Object() {InvalidRange1})
        '
        'lbl_ALSyokuhiKyojuhi
        '
        Me.lbl_ALSyokuhiKyojuhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ALSyokuhiKyojuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ALSyokuhiKyojuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ALSyokuhiKyojuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ALSyokuhiKyojuhi.Location = New System.Drawing.Point(10, 64)
        Me.lbl_ALSyokuhiKyojuhi.Name = "lbl_ALSyokuhiKyojuhi"
        Me.lbl_ALSyokuhiKyojuhi.Size = New System.Drawing.Size(81, 20)
        Me.lbl_ALSyokuhiKyojuhi.TabIndex = 4
        Me.lbl_ALSyokuhiKyojuhi.Text = "食費・居住費"
        Me.lbl_ALSyokuhiKyojuhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_ALUsuallyService
        '
        Me.inm_ALUsuallyService.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_ALUsuallyService.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_ALUsuallyService.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ALUsuallyService.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField2})
        Me.inm_ALUsuallyService.DropDown.AllowDrop = False
        Me.inm_ALUsuallyService.Fields.DecimalPart.MaxDigits = 0
        Me.inm_ALUsuallyService.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ALUsuallyService.Fields.IntegerPart.MaxDigits = 8
        Me.inm_ALUsuallyService.Fields.IntegerPart.MinDigits = 1
        Me.inm_ALUsuallyService.Fields.SignPrefix.NegativePattern = ""
        Me.inm_ALUsuallyService.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_ALUsuallyService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_ALUsuallyService.HighlightText = True
        Me.inm_ALUsuallyService.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_ALUsuallyService.Location = New System.Drawing.Point(93, 42)
        Me.inm_ALUsuallyService.Name = "inm_ALUsuallyService"
        Me.GcShortcut1.SetShortcuts(Me.inm_ALUsuallyService, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_ALUsuallyService, Object)}, New String() {"SetZero"}))
        Me.inm_ALUsuallyService.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.inm_ALUsuallyService.Size = New System.Drawing.Size(81, 20)
        Me.inm_ALUsuallyService.TabIndex = 1
        ValueProcess2.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_ALUsuallyService).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        InvalidRange2.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_ALUsuallyService).AddRange(New Object() {InvalidRange2})
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Name = "DropDownButton7"
        Me.DropDownButton7.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_ALFtnSum
        '
        Me.lbl_ALFtnSum.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ALFtnSum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ALFtnSum.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ALFtnSum.Location = New System.Drawing.Point(93, 20)
        Me.lbl_ALFtnSum.Name = "lbl_ALFtnSum"
        Me.lbl_ALFtnSum.Size = New System.Drawing.Size(81, 20)
        Me.lbl_ALFtnSum.TabIndex = 1
        Me.lbl_ALFtnSum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_ALTsujoService
        '
        Me.lbl_ALTsujoService.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ALTsujoService.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ALTsujoService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ALTsujoService.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ALTsujoService.Location = New System.Drawing.Point(10, 42)
        Me.lbl_ALTsujoService.Name = "lbl_ALTsujoService"
        Me.lbl_ALTsujoService.Size = New System.Drawing.Size(81, 20)
        Me.lbl_ALTsujoService.TabIndex = 2
        Me.lbl_ALTsujoService.Text = "通常サービス"
        Me.lbl_ALTsujoService.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_ALImprisonedPerson
        '
        Me.inm_ALImprisonedPerson.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_ALImprisonedPerson.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_ALImprisonedPerson.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ALImprisonedPerson.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField3})
        Me.inm_ALImprisonedPerson.DropDown.AllowDrop = False
        Me.inm_ALImprisonedPerson.Fields.DecimalPart.MaxDigits = 0
        Me.inm_ALImprisonedPerson.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ALImprisonedPerson.Fields.IntegerPart.MaxDigits = 8
        Me.inm_ALImprisonedPerson.Fields.IntegerPart.MinDigits = 1
        Me.inm_ALImprisonedPerson.Fields.SignPrefix.NegativePattern = ""
        Me.inm_ALImprisonedPerson.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_ALImprisonedPerson.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_ALImprisonedPerson.HighlightText = True
        Me.inm_ALImprisonedPerson.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_ALImprisonedPerson.Location = New System.Drawing.Point(93, 86)
        Me.inm_ALImprisonedPerson.Name = "inm_ALImprisonedPerson"
        Me.GcShortcut1.SetShortcuts(Me.inm_ALImprisonedPerson, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_ALImprisonedPerson, Object)}, New String() {"SetZero"}))
        Me.inm_ALImprisonedPerson.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.inm_ALImprisonedPerson.Size = New System.Drawing.Size(81, 20)
        Me.inm_ALImprisonedPerson.TabIndex = 3
        ValueProcess3.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_ALImprisonedPerson).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess3})
        InvalidRange3.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_ALImprisonedPerson).AddRange(New Object() {InvalidRange3})
        '
        'DropDownButton9
        '
        Me.DropDownButton9.Name = "DropDownButton9"
        Me.DropDownButton9.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_ARTsujoService
        '
        Me.lbl_ARTsujoService.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ARTsujoService.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ARTsujoService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ARTsujoService.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ARTsujoService.Location = New System.Drawing.Point(10, 44)
        Me.lbl_ARTsujoService.Name = "lbl_ARTsujoService"
        Me.lbl_ARTsujoService.Size = New System.Drawing.Size(81, 20)
        Me.lbl_ARTsujoService.TabIndex = 2
        Me.lbl_ARTsujoService.Text = "通常サービス"
        Me.lbl_ARTsujoService.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ARKeigenSum
        '
        Me.lbl_ARKeigenSum.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ARKeigenSum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ARKeigenSum.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ARKeigenSum.ForeColor = System.Drawing.Color.Black
        Me.lbl_ARKeigenSum.Location = New System.Drawing.Point(93, 22)
        Me.lbl_ARKeigenSum.Name = "lbl_ARKeigenSum"
        Me.lbl_ARKeigenSum.Size = New System.Drawing.Size(81, 20)
        Me.lbl_ARKeigenSum.TabIndex = 1
        Me.lbl_ARKeigenSum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_ARKeigengakuSum
        '
        Me.lbl_ARKeigengakuSum.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ARKeigengakuSum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ARKeigengakuSum.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ARKeigengakuSum.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ARKeigengakuSum.Location = New System.Drawing.Point(10, 22)
        Me.lbl_ARKeigengakuSum.Name = "lbl_ARKeigengakuSum"
        Me.lbl_ARKeigengakuSum.Size = New System.Drawing.Size(81, 20)
        Me.lbl_ARKeigengakuSum.TabIndex = 0
        Me.lbl_ARKeigengakuSum.Text = "軽減額合計"
        Me.lbl_ARKeigengakuSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ALTokuteinyusyosya
        '
        Me.lbl_ALTokuteinyusyosya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ALTokuteinyusyosya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ALTokuteinyusyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ALTokuteinyusyosya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ALTokuteinyusyosya.Location = New System.Drawing.Point(10, 86)
        Me.lbl_ALTokuteinyusyosya.Name = "lbl_ALTokuteinyusyosya"
        Me.lbl_ALTokuteinyusyosya.Size = New System.Drawing.Size(81, 20)
        Me.lbl_ALTokuteinyusyosya.TabIndex = 6
        Me.lbl_ALTokuteinyusyosya.Text = "特定入所者"
        Me.lbl_ALTokuteinyusyosya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_AmountLoad
        '
        Me.grp_AmountLoad.Controls.Add(Me.inm_ALImprisonedPerson)
        Me.grp_AmountLoad.Controls.Add(Me.lbl_ALTokuteinyusyosya)
        Me.grp_AmountLoad.Controls.Add(Me.inm_ALFoodResidenceCost)
        Me.grp_AmountLoad.Controls.Add(Me.lbl_ALSyokuhiKyojuhi)
        Me.grp_AmountLoad.Controls.Add(Me.inm_ALUsuallyService)
        Me.grp_AmountLoad.Controls.Add(Me.lbl_ALTsujoService)
        Me.grp_AmountLoad.Controls.Add(Me.lbl_ALFtnSum)
        Me.grp_AmountLoad.Controls.Add(Me.lbl_ALFtngakuGokei)
        Me.grp_AmountLoad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_AmountLoad.Location = New System.Drawing.Point(9, 218)
        Me.grp_AmountLoad.Name = "grp_AmountLoad"
        Me.grp_AmountLoad.Size = New System.Drawing.Size(187, 124)
        Me.grp_AmountLoad.TabIndex = 6
        Me.grp_AmountLoad.TabStop = False
        Me.grp_AmountLoad.Text = "負担額"
        '
        'lbl_ALFtngakuGokei
        '
        Me.lbl_ALFtngakuGokei.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ALFtngakuGokei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ALFtngakuGokei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ALFtngakuGokei.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ALFtngakuGokei.Location = New System.Drawing.Point(10, 20)
        Me.lbl_ALFtngakuGokei.Name = "lbl_ALFtngakuGokei"
        Me.lbl_ALFtngakuGokei.Size = New System.Drawing.Size(81, 20)
        Me.lbl_ALFtngakuGokei.TabIndex = 0
        Me.lbl_ALFtngakuGokei.Text = "負担額合計"
        Me.lbl_ALFtngakuGokei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Close
        '
        Me.btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Close.Location = New System.Drawing.Point(706, 527)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(80, 25)
        Me.btn_Close.TabIndex = 10
        Me.btn_Close.Text = "閉じる"
        '
        'btn_Left
        '
        Me.btn_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Left.Image = CType(resources.GetObject("btn_Left.Image"), System.Drawing.Image)
        Me.btn_Left.Location = New System.Drawing.Point(537, 303)
        Me.btn_Left.Name = "btn_Left"
        Me.btn_Left.Size = New System.Drawing.Size(33, 33)
        Me.btn_Left.TabIndex = 9
        Me.btn_Left.UseVisualStyleBackColor = False
        '
        'btn_Right
        '
        Me.btn_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Right.Image = CType(resources.GetObject("btn_Right.Image"), System.Drawing.Image)
        Me.btn_Right.Location = New System.Drawing.Point(537, 191)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(33, 33)
        Me.btn_Right.TabIndex = 7
        Me.btn_Right.UseVisualStyleBackColor = False
        '
        'inm_HKKeigenRitsu
        '
        Me.inm_HKKeigenRitsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_HKKeigenRitsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HKKeigenRitsu.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField4.GroupSizes = New Integer() {0}
        NumberDecimalPartDisplayField1.MaxDigits = 1
        NumberDecimalPartDisplayField1.MinDigits = 1
        Me.inm_HKKeigenRitsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField1, NumberIntegerPartDisplayField4, NumberDecimalSeparatorDisplayField1, NumberDecimalPartDisplayField1})
        Me.inm_HKKeigenRitsu.DropDown.AllowDrop = False
        Me.inm_HKKeigenRitsu.Fields.DecimalPart.MaxDigits = 1
        Me.inm_HKKeigenRitsu.Fields.DecimalPart.MinDigits = 1
        Me.inm_HKKeigenRitsu.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_HKKeigenRitsu.Fields.IntegerPart.MaxDigits = 3
        Me.inm_HKKeigenRitsu.Fields.IntegerPart.MinDigits = 1
        Me.inm_HKKeigenRitsu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_HKKeigenRitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HKKeigenRitsu.HighlightText = True
        Me.inm_HKKeigenRitsu.Location = New System.Drawing.Point(90, 186)
        Me.inm_HKKeigenRitsu.Name = "inm_HKKeigenRitsu"
        Me.GcShortcut1.SetShortcuts(Me.inm_HKKeigenRitsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_HKKeigenRitsu, Object)}, New String() {"SetZero"}))
        Me.inm_HKKeigenRitsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.inm_HKKeigenRitsu.Size = New System.Drawing.Size(50, 20)
        Me.inm_HKKeigenRitsu.TabIndex = 5
        ValueProcess4.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HKKeigenRitsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess4})
        InvalidRange4.MaxValue = New Decimal(New Integer() {1000, 0, 0, 65536})
        InvalidRange4.MinValue = New Decimal(New Integer() {0, 0, 0, 65536})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HKKeigenRitsu).AddRange(New Object() {InvalidRange4})
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_ARImprisonedPerson
        '
        Me.inm_ARImprisonedPerson.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_ARImprisonedPerson.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_ARImprisonedPerson.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberIntegerPartDisplayField5.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ARImprisonedPerson.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField5})
        Me.inm_ARImprisonedPerson.DropDown.AllowDrop = False
        Me.inm_ARImprisonedPerson.Fields.DecimalPart.MaxDigits = 0
        Me.inm_ARImprisonedPerson.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ARImprisonedPerson.Fields.IntegerPart.MaxDigits = 8
        Me.inm_ARImprisonedPerson.Fields.IntegerPart.MinDigits = 1
        Me.inm_ARImprisonedPerson.Fields.SignPrefix.NegativePattern = ""
        Me.inm_ARImprisonedPerson.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_ARImprisonedPerson.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_ARImprisonedPerson.HighlightText = True
        Me.inm_ARImprisonedPerson.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_ARImprisonedPerson.Location = New System.Drawing.Point(93, 88)
        Me.inm_ARImprisonedPerson.Name = "inm_ARImprisonedPerson"
        Me.GcShortcut1.SetShortcuts(Me.inm_ARImprisonedPerson, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_ARImprisonedPerson, Object)}, New String() {"SetZero"}))
        Me.inm_ARImprisonedPerson.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton12})
        Me.inm_ARImprisonedPerson.Size = New System.Drawing.Size(81, 20)
        Me.inm_ARImprisonedPerson.TabIndex = 3
        ValueProcess5.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_ARImprisonedPerson).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess5})
        InvalidRange5.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange5.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_ARImprisonedPerson).AddRange(New Object() {InvalidRange5})
        '
        'DropDownButton12
        '
        Me.DropDownButton12.Name = "DropDownButton12"
        Me.DropDownButton12.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_ARFoodResidence
        '
        Me.inm_ARFoodResidence.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_ARFoodResidence.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_ARFoodResidence.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberIntegerPartDisplayField6.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ARFoodResidence.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField6})
        Me.inm_ARFoodResidence.DropDown.AllowDrop = False
        Me.inm_ARFoodResidence.Fields.DecimalPart.MaxDigits = 0
        Me.inm_ARFoodResidence.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ARFoodResidence.Fields.IntegerPart.MaxDigits = 8
        Me.inm_ARFoodResidence.Fields.IntegerPart.MinDigits = 1
        Me.inm_ARFoodResidence.Fields.SignPrefix.NegativePattern = ""
        Me.inm_ARFoodResidence.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_ARFoodResidence.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_ARFoodResidence.HighlightText = True
        Me.inm_ARFoodResidence.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_ARFoodResidence.Location = New System.Drawing.Point(93, 66)
        Me.inm_ARFoodResidence.Name = "inm_ARFoodResidence"
        Me.GcShortcut1.SetShortcuts(Me.inm_ARFoodResidence, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_ARFoodResidence, Object)}, New String() {"SetZero"}))
        Me.inm_ARFoodResidence.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton11})
        Me.inm_ARFoodResidence.Size = New System.Drawing.Size(81, 20)
        Me.inm_ARFoodResidence.TabIndex = 2
        ValueProcess6.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_ARFoodResidence).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess6})
        InvalidRange6.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange6.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_ARFoodResidence).AddRange(New Object() {InvalidRange6})
        '
        'DropDownButton11
        '
        Me.DropDownButton11.Name = "DropDownButton11"
        Me.DropDownButton11.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'inm_ARUsuallyService
        '
        Me.inm_ARUsuallyService.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_ARUsuallyService.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_ARUsuallyService.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberIntegerPartDisplayField7.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ARUsuallyService.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField7})
        Me.inm_ARUsuallyService.DropDown.AllowDrop = False
        Me.inm_ARUsuallyService.Fields.DecimalPart.MaxDigits = 0
        Me.inm_ARUsuallyService.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_ARUsuallyService.Fields.IntegerPart.MaxDigits = 8
        Me.inm_ARUsuallyService.Fields.IntegerPart.MinDigits = 1
        Me.inm_ARUsuallyService.Fields.SignPrefix.NegativePattern = ""
        Me.inm_ARUsuallyService.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_ARUsuallyService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.inm_ARUsuallyService.HighlightText = True
        Me.inm_ARUsuallyService.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_ARUsuallyService.Location = New System.Drawing.Point(93, 44)
        Me.inm_ARUsuallyService.Name = "inm_ARUsuallyService"
        Me.GcShortcut1.SetShortcuts(Me.inm_ARUsuallyService, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.inm_ARUsuallyService, Object)}, New String() {"SetZero"}))
        Me.inm_ARUsuallyService.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.inm_ARUsuallyService.Size = New System.Drawing.Size(81, 20)
        Me.inm_ARUsuallyService.TabIndex = 1
        ValueProcess7.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_ARUsuallyService).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess7})
        InvalidRange7.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange7.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_ARUsuallyService).AddRange(New Object() {InvalidRange7})
        '
        'DropDownButton10
        '
        Me.DropDownButton10.Name = "DropDownButton10"
        Me.DropDownButton10.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_HihokensyaNumber
        '
        Me.ied_HihokensyaNumber.AllowSpace = GrapeCity.Win.Editors.AllowSpace.None
        Me.ied_HihokensyaNumber.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_HihokensyaNumber.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_HihokensyaNumber.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_HihokensyaNumber.EditMode = GrapeCity.Win.Editors.EditMode.Overwrite
        Me.ied_HihokensyaNumber.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_HihokensyaNumber.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_HihokensyaNumber.Format = "A9"
        Me.ied_HihokensyaNumber.HighlightText = True
        Me.ied_HihokensyaNumber.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_HihokensyaNumber.Location = New System.Drawing.Point(90, 50)
        Me.ied_HihokensyaNumber.MaxLength = 10
        Me.ied_HihokensyaNumber.Name = "ied_HihokensyaNumber"
        Me.GcShortcut1.SetShortcuts(Me.ied_HihokensyaNumber, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.ied_HihokensyaNumber, Object)}, New String() {"ShortcutClear"}))
        Me.ied_HihokensyaNumber.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_HihokensyaNumber.Size = New System.Drawing.Size(70, 20)
        Me.ied_HihokensyaNumber.TabIndex = 1
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'idt_ServiceMonth
        '
        Me.idt_ServiceMonth.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_ServiceMonth.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_ServiceMonth.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        Me.idt_ServiceMonth.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3})
        Me.idt_ServiceMonth.DropDown.AllowDrop = False
        Me.idt_ServiceMonth.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        Me.idt_ServiceMonth.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3})
        Me.idt_ServiceMonth.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.idt_ServiceMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_ServiceMonth.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_ServiceMonth.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.idt_ServiceMonth.Location = New System.Drawing.Point(90, 162)
        Me.idt_ServiceMonth.Name = "idt_ServiceMonth"
        Me.GcShortcut1.SetShortcuts(Me.idt_ServiceMonth, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.idt_ServiceMonth, Object)}, New String() {"ShortcutClear"}))
        Me.idt_ServiceMonth.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.idt_ServiceMonth.Size = New System.Drawing.Size(80, 20)
        Me.idt_ServiceMonth.TabIndex = 4
        ValueProcess8.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcDateValidator1.GetValidateActions(Me.idt_ServiceMonth).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess8})
        Me.GcDateValidator1.GetValidateItems(Me.idt_ServiceMonth).AddRange(New Object() {InvalidRange8})
        Me.idt_ServiceMonth.Value = New Date(2005, 10, 31, 19, 26, 36, 0)
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_Name
        '
        Me.ied_Name.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Name.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Name.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Name.EditMode = GrapeCity.Win.Editors.EditMode.Overwrite
        Me.ied_Name.Enabled = False
        Me.ied_Name.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Name.Format = "Ｚ"
        Me.ied_Name.HighlightText = True
        Me.ied_Name.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Name.Location = New System.Drawing.Point(90, 26)
        Me.ied_Name.MaxLength = 24
        Me.ied_Name.Name = "ied_Name"
        Me.GcShortcut1.SetShortcuts(Me.ied_Name, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.ied_Name, Object)}, New String() {"ShortcutClear"}))
        Me.ied_Name.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.ied_Name.Size = New System.Drawing.Size(106, 20)
        Me.ied_Name.TabIndex = 0
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Enabled = False
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'btn_RowDelete
        '
        Me.btn_RowDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RowDelete.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RowDelete.Location = New System.Drawing.Point(424, 517)
        Me.btn_RowDelete.Name = "btn_RowDelete"
        Me.btn_RowDelete.Size = New System.Drawing.Size(80, 25)
        Me.btn_RowDelete.TabIndex = 1
        Me.btn_RowDelete.Text = "行削除"
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        '
        'icmb_ClaimInsurance
        '
        Me.icmb_ClaimInsurance.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_ClaimInsurance.Cursor = System.Windows.Forms.Cursors.Default
        Me.icmb_ClaimInsurance.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ClaimInsurance.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_ClaimInsurance.DropDown.AllowResize = False
        Me.icmb_ClaimInsurance.DropDownMaxHeight = 98
        Me.icmb_ClaimInsurance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ClaimInsurance.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_ClaimInsurance.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_ClaimInsurance.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.icmb_ClaimInsurance.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ClaimInsurance.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_ClaimInsurance.ListHeaderPane.Height = 19
        Me.icmb_ClaimInsurance.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_ClaimInsurance.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_ClaimInsurance.Location = New System.Drawing.Point(90, 118)
        Me.icmb_ClaimInsurance.Name = "icmb_ClaimInsurance"
        Me.icmb_ClaimInsurance.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.icmb_ClaimInsurance.Size = New System.Drawing.Size(106, 20)
        Me.icmb_ClaimInsurance.TabIndex = 3
        '
        'lbl_SeikyuHokensya
        '
        Me.lbl_SeikyuHokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SeikyuHokensya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SeikyuHokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SeikyuHokensya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SeikyuHokensya.Location = New System.Drawing.Point(8, 118)
        Me.lbl_SeikyuHokensya.Name = "lbl_SeikyuHokensya"
        Me.lbl_SeikyuHokensya.Size = New System.Drawing.Size(81, 40)
        Me.lbl_SeikyuHokensya.TabIndex = 6
        Me.lbl_SeikyuHokensya.Text = "請求先保険者"
        Me.lbl_SeikyuHokensya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HSNo
        '
        Me.lbl_HSNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HSNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HSNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HSNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HSNo.Location = New System.Drawing.Point(8, 74)
        Me.lbl_HSNo.Name = "lbl_HSNo"
        Me.lbl_HSNo.Size = New System.Drawing.Size(81, 40)
        Me.lbl_HSNo.TabIndex = 4
        Me.lbl_HSNo.Text = "保険者"
        Me.lbl_HSNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HHSNo
        '
        Me.lbl_HHSNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHSNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHSNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHSNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHSNo.Location = New System.Drawing.Point(8, 50)
        Me.lbl_HHSNo.Name = "lbl_HHSNo"
        Me.lbl_HHSNo.Size = New System.Drawing.Size(81, 20)
        Me.lbl_HHSNo.TabIndex = 2
        Me.lbl_HHSNo.Text = "被保険者番号"
        Me.lbl_HHSNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Shimei
        '
        Me.lbl_Shimei.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Shimei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Shimei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Shimei.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Shimei.Location = New System.Drawing.Point(8, 26)
        Me.lbl_Shimei.Name = "lbl_Shimei"
        Me.lbl_Shimei.Size = New System.Drawing.Size(81, 20)
        Me.lbl_Shimei.TabIndex = 0
        Me.lbl_Shimei.Text = "氏名"
        Me.lbl_Shimei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigou1
        '
        Me.lbl_Kigou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigou1.Location = New System.Drawing.Point(144, 190)
        Me.lbl_Kigou1.Name = "lbl_Kigou1"
        Me.lbl_Kigou1.Size = New System.Drawing.Size(20, 17)
        Me.lbl_Kigou1.TabIndex = 102
        Me.lbl_Kigou1.Text = "％"
        Me.lbl_Kigou1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HKKeigenRitsu
        '
        Me.lbl_HKKeigenRitsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HKKeigenRitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HKKeigenRitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HKKeigenRitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HKKeigenRitsu.Location = New System.Drawing.Point(8, 186)
        Me.lbl_HKKeigenRitsu.Name = "lbl_HKKeigenRitsu"
        Me.lbl_HKKeigenRitsu.Size = New System.Drawing.Size(81, 20)
        Me.lbl_HKKeigenRitsu.TabIndex = 104
        Me.lbl_HKKeigenRitsu.Text = "軽減率"
        Me.lbl_HKKeigenRitsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Teikyo
        '
        Me.lbl_Teikyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Teikyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Teikyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Teikyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Teikyo.Location = New System.Drawing.Point(8, 162)
        Me.lbl_Teikyo.Name = "lbl_Teikyo"
        Me.lbl_Teikyo.Size = New System.Drawing.Size(81, 20)
        Me.lbl_Teikyo.TabIndex = 26
        Me.lbl_Teikyo.Text = "提供年月"
        Me.lbl_Teikyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_Insurance
        '
        Me.icmb_Insurance.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Insurance.Cursor = System.Windows.Forms.Cursors.Default
        Me.icmb_Insurance.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Insurance.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Insurance.DropDown.AllowResize = False
        Me.icmb_Insurance.DropDownMaxHeight = 98
        Me.icmb_Insurance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Insurance.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_Insurance.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Insurance.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.icmb_Insurance.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Insurance.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Insurance.ListHeaderPane.Height = 19
        Me.icmb_Insurance.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_Insurance.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_Insurance.Location = New System.Drawing.Point(90, 74)
        Me.icmb_Insurance.Name = "icmb_Insurance"
        Me.icmb_Insurance.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.icmb_Insurance.Size = New System.Drawing.Size(106, 20)
        Me.icmb_Insurance.TabIndex = 2
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        '
        'lbl_ClaimInsurance
        '
        Me.lbl_ClaimInsurance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ClaimInsurance.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ClaimInsurance.Location = New System.Drawing.Point(91, 141)
        Me.lbl_ClaimInsurance.Name = "lbl_ClaimInsurance"
        Me.lbl_ClaimInsurance.Size = New System.Drawing.Size(104, 13)
        Me.lbl_ClaimInsurance.TabIndex = 106
        '
        'grp_RiyousyaList
        '
        Me.grp_RiyousyaList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_RiyousyaList.Controls.Add(Me.btn_RowDelete)
        Me.grp_RiyousyaList.Controls.Add(Me.spr_RiyousyaList)
        Me.grp_RiyousyaList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_RiyousyaList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_RiyousyaList.Location = New System.Drawing.Point(6, 7)
        Me.grp_RiyousyaList.Name = "grp_RiyousyaList"
        Me.grp_RiyousyaList.Size = New System.Drawing.Size(521, 554)
        Me.grp_RiyousyaList.TabIndex = 6
        Me.grp_RiyousyaList.TabStop = False
        Me.grp_RiyousyaList.Text = "利用者一覧"
        '
        'spr_RiyousyaList
        '
        Me.spr_RiyousyaList.AccessibleDescription = "spr_RiyousyaList, Sheet1"
        Me.spr_RiyousyaList.AllowUserZoom = False
        Me.spr_RiyousyaList.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_RiyousyaList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_RiyousyaList.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_RiyousyaList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_RiyousyaList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_RiyousyaList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spr_RiyousyaList.Location = New System.Drawing.Point(7, 22)
        Me.spr_RiyousyaList.Name = "spr_RiyousyaList"
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Renderer = ColumnHeaderRenderer1
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Renderer = RowHeaderRenderer1
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle3.BackColor = System.Drawing.SystemColors.Control
        NamedStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Renderer = CornerRenderer1
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle4.Renderer = EnhancedColumnHeaderRenderer2
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Renderer = EnhancedColumnHeaderRenderer1
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Renderer = EnhancedRowHeaderRenderer1
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Renderer = EnhancedCornerRenderer1
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle8.BackColor = System.Drawing.SystemColors.Window
        NamedStyle8.CellType = GeneralCellType1
        NamedStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Renderer = GeneralCellType1
        Me.spr_RiyousyaList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.spr_RiyousyaList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_RiyousyaList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_RiyousyaList.SelectionBlockOptions = CType(((FarPoint.Win.Spread.SelectionBlockOptions.Cells Or FarPoint.Win.Spread.SelectionBlockOptions.Rows) _
                    Or FarPoint.Win.Spread.SelectionBlockOptions.Sheet), FarPoint.Win.Spread.SelectionBlockOptions)
        Me.spr_RiyousyaList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_RiyousyaList_Sheet1})
        Me.spr_RiyousyaList.Size = New System.Drawing.Size(506, 486)
        SpreadSkin1.ColumnFooterDefaultStyle = NamedStyle5
        SpreadSkin1.ColumnHeaderDefaultStyle = NamedStyle4
        SpreadSkin1.CornerDefaultStyle = NamedStyle7
        SpreadSkin1.DefaultStyle = NamedStyle8
        SpreadSkin1.FocusRenderer = DefaultFocusIndicatorRenderer1
        EnhancedInterfaceRenderer1.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer1.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        SpreadSkin1.InterfaceRenderer = EnhancedInterfaceRenderer1
        SpreadSkin1.Name = "CustomSkin1"
        SpreadSkin1.RowHeaderDefaultStyle = NamedStyle6
        SpreadSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        SpreadSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_RiyousyaList.Skin = SpreadSkin1
        Me.spr_RiyousyaList.TabIndex = 0
        Me.spr_RiyousyaList.SetActiveViewport(0, -1, -1)
        '
        'spr_RiyousyaList_Sheet1
        '
        Me.spr_RiyousyaList_Sheet1.Reset()
        Me.spr_RiyousyaList_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_RiyousyaList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_RiyousyaList_Sheet1.ColumnCount = 7
        Me.spr_RiyousyaList_Sheet1.RowCount = 0
        Me.spr_RiyousyaList_Sheet1.ActiveColumnIndex = -1
        Me.spr_RiyousyaList_Sheet1.ActiveRowIndex = -1
        Me.spr_RiyousyaList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_RiyousyaList_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.spr_RiyousyaList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "氏名"
        Me.spr_RiyousyaList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "被保険者No."
        Me.spr_RiyousyaList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "　請求先　保険者"
        Me.spr_RiyousyaList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "提供年月"
        Me.spr_RiyousyaList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "   利用者   負担額"
        Me.spr_RiyousyaList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "軽減額"
        Me.spr_RiyousyaList_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.spr_RiyousyaList_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        Me.spr_RiyousyaList_Sheet1.Columns.Default.Resizable = False
        Me.spr_RiyousyaList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr_RiyousyaList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_RiyousyaList_Sheet1.Columns.Get(0).Label = "氏名"
        Me.spr_RiyousyaList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_RiyousyaList_Sheet1.Columns.Get(0).Width = 130.0!
        TextCellType2.MaxLength = 10
        Me.spr_RiyousyaList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.spr_RiyousyaList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_RiyousyaList_Sheet1.Columns.Get(1).Label = "被保険者No."
        Me.spr_RiyousyaList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_RiyousyaList_Sheet1.Columns.Get(1).Width = 75.0!
        Me.spr_RiyousyaList_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.spr_RiyousyaList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_RiyousyaList_Sheet1.Columns.Get(2).Label = "　請求先　保険者"
        Me.spr_RiyousyaList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_RiyousyaList_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.spr_RiyousyaList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_RiyousyaList_Sheet1.Columns.Get(3).Label = "提供年月"
        Me.spr_RiyousyaList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_RiyousyaList_Sheet1.Columns.Get(3).Width = 80.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.FixedPoint = False
        NumberCellType1.MaximumValue = 99999999.0R
        NumberCellType1.MinimumValue = 0.0R
        NumberCellType1.ShowSeparator = True
        Me.spr_RiyousyaList_Sheet1.Columns.Get(4).CellType = NumberCellType1
        Me.spr_RiyousyaList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_RiyousyaList_Sheet1.Columns.Get(4).Label = "   利用者   負担額"
        Me.spr_RiyousyaList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_RiyousyaList_Sheet1.Columns.Get(4).Width = 70.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.FixedPoint = False
        NumberCellType2.MaximumValue = 10000000.0R
        NumberCellType2.MinimumValue = -10000000.0R
        NumberCellType2.Separator = ","
        NumberCellType2.ShowSeparator = True
        Me.spr_RiyousyaList_Sheet1.Columns.Get(5).CellType = NumberCellType2
        Me.spr_RiyousyaList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_RiyousyaList_Sheet1.Columns.Get(5).Label = "軽減額"
        Me.spr_RiyousyaList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_RiyousyaList_Sheet1.Columns.Get(5).Width = 70.0!
        Me.spr_RiyousyaList_Sheet1.Columns.Get(6).Visible = False
        Me.spr_RiyousyaList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_RiyousyaList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_RiyousyaList_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.spr_RiyousyaList_Sheet1.RowHeader.Visible = False
        Me.spr_RiyousyaList_Sheet1.Rows.Default.Resizable = False
        Me.spr_RiyousyaList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_RiyousyaList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_RiyousyaList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_RiyousyaList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_RiyousyaList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl_Insurance
        '
        Me.lbl_Insurance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Insurance.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Insurance.Location = New System.Drawing.Point(91, 97)
        Me.lbl_Insurance.Name = "lbl_Insurance"
        Me.lbl_Insurance.Size = New System.Drawing.Size(104, 13)
        Me.lbl_Insurance.TabIndex = 105
        '
        'grp_Edit
        '
        Me.grp_Edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Edit.Controls.Add(Me.lbl_ClaimInsurance)
        Me.grp_Edit.Controls.Add(Me.lbl_Insurance)
        Me.grp_Edit.Controls.Add(Me.inm_HKKeigenRitsu)
        Me.grp_Edit.Controls.Add(Me.lbl_HKKeigenRitsu)
        Me.grp_Edit.Controls.Add(Me.lbl_Kigou1)
        Me.grp_Edit.Controls.Add(Me.idt_ServiceMonth)
        Me.grp_Edit.Controls.Add(Me.lbl_Teikyo)
        Me.grp_Edit.Controls.Add(Me.icmb_Insurance)
        Me.grp_Edit.Controls.Add(Me.lbl_Insurance2)
        Me.grp_Edit.Controls.Add(Me.ied_Name)
        Me.grp_Edit.Controls.Add(Me.lbl_ClaimInsurance2)
        Me.grp_Edit.Controls.Add(Me.grp_AmountReduction)
        Me.grp_Edit.Controls.Add(Me.grp_AmountLoad)
        Me.grp_Edit.Controls.Add(Me.icmb_ClaimInsurance)
        Me.grp_Edit.Controls.Add(Me.lbl_SeikyuHokensya)
        Me.grp_Edit.Controls.Add(Me.lbl_HSNo)
        Me.grp_Edit.Controls.Add(Me.ied_HihokensyaNumber)
        Me.grp_Edit.Controls.Add(Me.lbl_HHSNo)
        Me.grp_Edit.Controls.Add(Me.lbl_Shimei)
        Me.grp_Edit.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Edit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Edit.Location = New System.Drawing.Point(582, 7)
        Me.grp_Edit.Name = "grp_Edit"
        Me.grp_Edit.Size = New System.Drawing.Size(206, 506)
        Me.grp_Edit.TabIndex = 8
        Me.grp_Edit.TabStop = False
        Me.grp_Edit.Text = "編集"
        '
        'lbl_Insurance2
        '
        Me.lbl_Insurance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Insurance2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Insurance2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Insurance2.Location = New System.Drawing.Point(90, 94)
        Me.lbl_Insurance2.Name = "lbl_Insurance2"
        Me.lbl_Insurance2.Size = New System.Drawing.Size(106, 20)
        Me.lbl_Insurance2.TabIndex = 13
        Me.lbl_Insurance2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ClaimInsurance2
        '
        Me.lbl_ClaimInsurance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ClaimInsurance2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ClaimInsurance2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ClaimInsurance2.Location = New System.Drawing.Point(90, 138)
        Me.lbl_ClaimInsurance2.Name = "lbl_ClaimInsurance2"
        Me.lbl_ClaimInsurance2.Size = New System.Drawing.Size(106, 20)
        Me.lbl_ClaimInsurance2.TabIndex = 11
        Me.lbl_ClaimInsurance2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_AmountReduction
        '
        Me.grp_AmountReduction.Controls.Add(Me.inm_ARImprisonedPerson)
        Me.grp_AmountReduction.Controls.Add(Me.lbl_ARTokuteiNyusyosya)
        Me.grp_AmountReduction.Controls.Add(Me.inm_ARFoodResidence)
        Me.grp_AmountReduction.Controls.Add(Me.lbl_ARSyokuhiKyojuhi)
        Me.grp_AmountReduction.Controls.Add(Me.inm_ARUsuallyService)
        Me.grp_AmountReduction.Controls.Add(Me.lbl_ARTsujoService)
        Me.grp_AmountReduction.Controls.Add(Me.lbl_ARKeigenSum)
        Me.grp_AmountReduction.Controls.Add(Me.lbl_ARKeigengakuSum)
        Me.grp_AmountReduction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_AmountReduction.Location = New System.Drawing.Point(9, 354)
        Me.grp_AmountReduction.Name = "grp_AmountReduction"
        Me.grp_AmountReduction.Size = New System.Drawing.Size(188, 126)
        Me.grp_AmountReduction.TabIndex = 7
        Me.grp_AmountReduction.TabStop = False
        Me.grp_AmountReduction.Text = "軽減額"
        '
        'lbl_ARTokuteiNyusyosya
        '
        Me.lbl_ARTokuteiNyusyosya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ARTokuteiNyusyosya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ARTokuteiNyusyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ARTokuteiNyusyosya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ARTokuteiNyusyosya.Location = New System.Drawing.Point(10, 88)
        Me.lbl_ARTokuteiNyusyosya.Name = "lbl_ARTokuteiNyusyosya"
        Me.lbl_ARTokuteiNyusyosya.Size = New System.Drawing.Size(81, 20)
        Me.lbl_ARTokuteiNyusyosya.TabIndex = 6
        Me.lbl_ARTokuteiNyusyosya.Text = "特定入所者"
        Me.lbl_ARTokuteiNyusyosya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ARSyokuhiKyojuhi
        '
        Me.lbl_ARSyokuhiKyojuhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ARSyokuhiKyojuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ARSyokuhiKyojuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_ARSyokuhiKyojuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ARSyokuhiKyojuhi.Location = New System.Drawing.Point(10, 66)
        Me.lbl_ARSyokuhiKyojuhi.Name = "lbl_ARSyokuhiKyojuhi"
        Me.lbl_ARSyokuhiKyojuhi.Size = New System.Drawing.Size(81, 20)
        Me.lbl_ARSyokuhiKyojuhi.TabIndex = 4
        Me.lbl_ARSyokuhiKyojuhi.Text = "食費・居住費"
        Me.lbl_ARSyokuhiKyojuhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RiyousyaFutangakuForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(794, 568)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.btn_Left)
        Me.Controls.Add(Me.btn_Right)
        Me.Controls.Add(Me.grp_RiyousyaList)
        Me.Controls.Add(Me.grp_Edit)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RiyousyaFutangakuForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "負担額対象者の編集"
        CType(Me.inm_ALFoodResidenceCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_ALUsuallyService, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_ALImprisonedPerson, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_AmountLoad.ResumeLayout(False)
        CType(Me.inm_HKKeigenRitsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_ARImprisonedPerson, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_ARFoodResidence, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_ARUsuallyService, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_HihokensyaNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_ServiceMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_ClaimInsurance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Insurance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_RiyousyaList.ResumeLayout(False)
        CType(Me.spr_RiyousyaList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_RiyousyaList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Edit.ResumeLayout(False)
        Me.grp_AmountReduction.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_ALFoodResidenceCost As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents lbl_ALSyokuhiKyojuhi As System.Windows.Forms.Label
    Friend WithEvents inm_ALUsuallyService As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_ALFtnSum As System.Windows.Forms.Label
    Friend WithEvents lbl_ALTsujoService As System.Windows.Forms.Label
    Friend WithEvents inm_ALImprisonedPerson As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_ARTsujoService As System.Windows.Forms.Label
    Friend WithEvents lbl_ARKeigenSum As System.Windows.Forms.Label
    Friend WithEvents lbl_ARKeigengakuSum As System.Windows.Forms.Label
    Friend WithEvents lbl_ALTokuteinyusyosya As System.Windows.Forms.Label
    Friend WithEvents grp_AmountLoad As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_ALFtngakuGokei As System.Windows.Forms.Label
    Friend WithEvents btn_Close As System.Windows.Forms.Button
    Friend WithEvents btn_Left As System.Windows.Forms.Button
    Friend WithEvents btn_Right As System.Windows.Forms.Button
    Friend WithEvents inm_HKKeigenRitsu As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_ARImprisonedPerson As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton12 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_ARFoodResidence As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_ARUsuallyService As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_HihokensyaNumber As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents idt_ServiceMonth As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Name As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_RowDelete As System.Windows.Forms.Button
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_ClaimInsurance As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents lbl_SeikyuHokensya As System.Windows.Forms.Label
    Friend WithEvents lbl_HSNo As System.Windows.Forms.Label
    Friend WithEvents lbl_HHSNo As System.Windows.Forms.Label
    Friend WithEvents lbl_Shimei As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigou1 As System.Windows.Forms.Label
    Friend WithEvents lbl_HKKeigenRitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_Teikyo As System.Windows.Forms.Label
    Friend WithEvents icmb_Insurance As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_ClaimInsurance As System.Windows.Forms.Label
    Friend WithEvents grp_RiyousyaList As System.Windows.Forms.GroupBox
    Friend WithEvents spr_RiyousyaList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_RiyousyaList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_Insurance As System.Windows.Forms.Label
    Friend WithEvents grp_Edit As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Insurance2 As System.Windows.Forms.Label
    Friend WithEvents lbl_ClaimInsurance2 As System.Windows.Forms.Label
    Friend WithEvents grp_AmountReduction As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_ARTokuteiNyusyosya As System.Windows.Forms.Label
    Friend WithEvents lbl_ARSyokuhiKyojuhi As System.Windows.Forms.Label
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
End Class
End Namespace
