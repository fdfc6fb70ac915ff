Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SyafukuKeigenControl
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
        Dim ColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer2 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess3 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange3 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField5 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess5 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange4 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField6 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess6 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange5 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField7 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess7 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange6 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim MaskPatternField2 As GrapeCity.Win.Editors.Fields.MaskPatternField = New GrapeCity.Win.Editors.Fields.MaskPatternField
        Dim NumberSignDisplayField1 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim NumberIntegerPartDisplayField10 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberDecimalSeparatorDisplayField1 As GrapeCity.Win.Editors.Fields.NumberDecimalSeparatorDisplayField = New GrapeCity.Win.Editors.Fields.NumberDecimalSeparatorDisplayField
        Dim NumberDecimalPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberDecimalPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberDecimalPartDisplayField
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange7 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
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
        Dim CurrencyCellType1 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType2 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType3 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType4 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType5 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType6 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SyafukuKeigenControl))
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Me.icmb_Service = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton
        Me.grp_TKRiyosyaFtnGaku = New System.Windows.Forms.GroupBox
        Me.inm_TKRFTsujoService = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_TKRFTokuteiNyusyosya = New System.Windows.Forms.Label
        Me.lbl_TKRFSyokuhiKyojuhi = New System.Windows.Forms.Label
        Me.lbl_TKRFTsujoService = New System.Windows.Forms.Label
        Me.inm_TKRFSyokuhiKyojuhi = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_TKRFTokuteiNyusyosya = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_TKKTsujoService = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.lbl_TKKTokuteiNyusyosya = New System.Windows.Forms.Label
        Me.lbl_TKKSyokuhiKyojuhi = New System.Windows.Forms.Label
        Me.lbl_TKKTsujoService = New System.Windows.Forms.Label
        Me.inm_TKKSyokuhiKyojuhi = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_TKKTokuteiNyusyosya = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.imsk_HKBiko = New GrapeCity.Win.Editors.GcMask(Me.components)
        Me.inm_HKKeigenRitsu = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator
        Me.lbl_HoubetsuNo21 = New System.Windows.Forms.Label
        Me.lbl_HoubetsuNo10 = New System.Windows.Forms.Label
        Me.spr_ReductionInfoList = New FarPoint.Win.Spread.FpSpread
        Me.spr_ReductionInfoList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btn_Down = New System.Windows.Forms.Button
        Me.btn_Up = New System.Windows.Forms.Button
        Me.grp_Hoken = New System.Windows.Forms.GroupBox
        Me.icmb_HKSeikyuHokensyaIchiran = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_HKKeigenRitsu = New System.Windows.Forms.Label
        Me.lbl_HKBikou = New System.Windows.Forms.Label
        Me.lbl_HKSeikyuHokensya = New System.Windows.Forms.Label
        Me.lbl_Kigou1 = New System.Windows.Forms.Label
        Me.grp_TsusyoKaigo = New System.Windows.Forms.GroupBox
        Me.grp_TKKeigenGaku = New System.Windows.Forms.GroupBox
        Me.lbl_Service = New System.Windows.Forms.Label
        Me.btn_Delete = New System.Windows.Forms.Button
        Me.ctrl_Title = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.TitleControl
        Me.ctrl_ScreenSwitchControl = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl
        Me.tab_Guide = New GrapeCity.Win.Containers.GcTabPage
        Me.tab_Info = New GrapeCity.Win.Containers.GcTabControl
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        CType(Me.icmb_Service, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TKRiyosyaFtnGaku.SuspendLayout()
        CType(Me.inm_TKRFTsujoService, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TKRFSyokuhiKyojuhi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TKRFTokuteiNyusyosya, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TKKTsujoService, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TKKSyokuhiKyojuhi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TKKTokuteiNyusyosya, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imsk_HKBiko, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_HKKeigenRitsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_ReductionInfoList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_ReductionInfoList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Hoken.SuspendLayout()
        CType(Me.icmb_HKSeikyuHokensyaIchiran, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TsusyoKaigo.SuspendLayout()
        Me.grp_TKKeigenGaku.SuspendLayout()
        Me.tab_Guide.SuspendLayout()
        Me.tab_Info.SuspendLayout()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ColumnHeaderRenderer2
        '
        ColumnHeaderRenderer2.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'RowHeaderRenderer2
        '
        RowHeaderRenderer2.Name = "RowHeaderRenderer1"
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
        'icmb_Service
        '
        Me.icmb_Service.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Service.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Service.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Service.DropDown.AllowResize = False
        Me.icmb_Service.DropDownMaxHeight = 98
        Me.icmb_Service.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Service.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.icmb_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Service.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Service.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Service.ListHeaderPane.Height = 19
        Me.icmb_Service.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_Service.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_Service.Location = New System.Drawing.Point(127, 16)
        Me.icmb_Service.Name = "icmb_Service"
        Me.icmb_Service.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.icmb_Service.Size = New System.Drawing.Size(210, 20)
        Me.icmb_Service.TabIndex = 1
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        '
        'DropDownButton8
        '
        Me.DropDownButton8.Name = "DropDownButton8"
        Me.DropDownButton8.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'DropDownButton9
        '
        Me.DropDownButton9.Name = "DropDownButton9"
        Me.DropDownButton9.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'grp_TKRiyosyaFtnGaku
        '
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.inm_TKRFTsujoService)
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.lbl_TKRFTokuteiNyusyosya)
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.lbl_TKRFSyokuhiKyojuhi)
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.lbl_TKRFTsujoService)
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.inm_TKRFSyokuhiKyojuhi)
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.inm_TKRFTokuteiNyusyosya)
        Me.grp_TKRiyosyaFtnGaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TKRiyosyaFtnGaku.Location = New System.Drawing.Point(5, 60)
        Me.grp_TKRiyosyaFtnGaku.Name = "grp_TKRiyosyaFtnGaku"
        Me.grp_TKRiyosyaFtnGaku.Size = New System.Drawing.Size(256, 100)
        Me.grp_TKRiyosyaFtnGaku.TabIndex = 2
        Me.grp_TKRiyosyaFtnGaku.TabStop = False
        Me.grp_TKRiyosyaFtnGaku.Text = "利用者負担額"
        '
        'inm_TKRFTsujoService
        '
        Me.inm_TKRFTsujoService.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_TKRFTsujoService.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TKRFTsujoService.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_TKRFTsujoService.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField2})
        Me.inm_TKRFTsujoService.DropDown.AllowDrop = False
        Me.inm_TKRFTsujoService.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TKRFTsujoService.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_TKRFTsujoService.Fields.IntegerPart.MaxDigits = 8
        Me.inm_TKRFTsujoService.Fields.IntegerPart.MinDigits = 1
        Me.inm_TKRFTsujoService.Fields.SignPrefix.NegativePattern = ""
        Me.inm_TKRFTsujoService.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_TKRFTsujoService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TKRFTsujoService.HighlightText = True
        Me.inm_TKRFTsujoService.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_TKRFTsujoService.Location = New System.Drawing.Point(114, 22)
        Me.inm_TKRFTsujoService.Name = "inm_TKRFTsujoService"
        Me.GcShortcut1.SetShortcuts(Me.inm_TKRFTsujoService, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_TKRFTsujoService}, New String() {"SetZero"}))
        Me.inm_TKRFTsujoService.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.inm_TKRFTsujoService.Size = New System.Drawing.Size(132, 20)
        Me.inm_TKRFTsujoService.Spin.Increment = 0
        Me.inm_TKRFTsujoService.Spin.SpinOnKeys = False
        Me.inm_TKRFTsujoService.TabIndex = 1
        ValueProcess2.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_TKRFTsujoService).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        InvalidRange1.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_TKRFTsujoService).AddRange(New Object() {InvalidRange1})
        Me.inm_TKRFTsujoService.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'lbl_TKRFTokuteiNyusyosya
        '
        Me.lbl_TKRFTokuteiNyusyosya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKRFTokuteiNyusyosya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKRFTokuteiNyusyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKRFTokuteiNyusyosya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKRFTokuteiNyusyosya.Location = New System.Drawing.Point(10, 66)
        Me.lbl_TKRFTokuteiNyusyosya.Name = "lbl_TKRFTokuteiNyusyosya"
        Me.lbl_TKRFTokuteiNyusyosya.Size = New System.Drawing.Size(102, 18)
        Me.lbl_TKRFTokuteiNyusyosya.TabIndex = 4
        Me.lbl_TKRFTokuteiNyusyosya.Text = "特定入所者"
        Me.lbl_TKRFTokuteiNyusyosya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TKRFSyokuhiKyojuhi
        '
        Me.lbl_TKRFSyokuhiKyojuhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKRFSyokuhiKyojuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKRFSyokuhiKyojuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKRFSyokuhiKyojuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKRFSyokuhiKyojuhi.Location = New System.Drawing.Point(10, 44)
        Me.lbl_TKRFSyokuhiKyojuhi.Name = "lbl_TKRFSyokuhiKyojuhi"
        Me.lbl_TKRFSyokuhiKyojuhi.Size = New System.Drawing.Size(102, 20)
        Me.lbl_TKRFSyokuhiKyojuhi.TabIndex = 2
        Me.lbl_TKRFSyokuhiKyojuhi.Text = "食費・居住費"
        Me.lbl_TKRFSyokuhiKyojuhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TKRFTsujoService
        '
        Me.lbl_TKRFTsujoService.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKRFTsujoService.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKRFTsujoService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKRFTsujoService.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKRFTsujoService.Location = New System.Drawing.Point(10, 22)
        Me.lbl_TKRFTsujoService.Name = "lbl_TKRFTsujoService"
        Me.lbl_TKRFTsujoService.Size = New System.Drawing.Size(102, 20)
        Me.lbl_TKRFTsujoService.TabIndex = 0
        Me.lbl_TKRFTsujoService.Text = "通常サービス"
        Me.lbl_TKRFTsujoService.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_TKRFSyokuhiKyojuhi
        '
        Me.inm_TKRFSyokuhiKyojuhi.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_TKRFSyokuhiKyojuhi.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TKRFSyokuhiKyojuhi.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_TKRFSyokuhiKyojuhi.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField3})
        Me.inm_TKRFSyokuhiKyojuhi.DropDown.AllowDrop = False
        Me.inm_TKRFSyokuhiKyojuhi.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TKRFSyokuhiKyojuhi.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_TKRFSyokuhiKyojuhi.Fields.IntegerPart.MaxDigits = 8
        Me.inm_TKRFSyokuhiKyojuhi.Fields.IntegerPart.MinDigits = 1
        Me.inm_TKRFSyokuhiKyojuhi.Fields.SignPrefix.NegativePattern = ""
        Me.inm_TKRFSyokuhiKyojuhi.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_TKRFSyokuhiKyojuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TKRFSyokuhiKyojuhi.HighlightText = True
        Me.inm_TKRFSyokuhiKyojuhi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_TKRFSyokuhiKyojuhi.Location = New System.Drawing.Point(114, 44)
        Me.inm_TKRFSyokuhiKyojuhi.Name = "inm_TKRFSyokuhiKyojuhi"
        Me.GcShortcut1.SetShortcuts(Me.inm_TKRFSyokuhiKyojuhi, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_TKRFSyokuhiKyojuhi}, New String() {"SetZero"}))
        Me.inm_TKRFSyokuhiKyojuhi.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.inm_TKRFSyokuhiKyojuhi.Size = New System.Drawing.Size(132, 20)
        Me.inm_TKRFSyokuhiKyojuhi.Spin.Increment = 0
        Me.inm_TKRFSyokuhiKyojuhi.Spin.SpinOnKeys = False
        Me.inm_TKRFSyokuhiKyojuhi.TabIndex = 3
        ValueProcess3.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_TKRFSyokuhiKyojuhi).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess3})
        InvalidRange2.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_TKRFSyokuhiKyojuhi).AddRange(New Object() {InvalidRange2})
        Me.inm_TKRFSyokuhiKyojuhi.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'inm_TKRFTokuteiNyusyosya
        '
        Me.inm_TKRFTokuteiNyusyosya.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_TKRFTokuteiNyusyosya.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TKRFTokuteiNyusyosya.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField4.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_TKRFTokuteiNyusyosya.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField4})
        Me.inm_TKRFTokuteiNyusyosya.DropDown.AllowDrop = False
        Me.inm_TKRFTokuteiNyusyosya.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TKRFTokuteiNyusyosya.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_TKRFTokuteiNyusyosya.Fields.IntegerPart.MaxDigits = 8
        Me.inm_TKRFTokuteiNyusyosya.Fields.IntegerPart.MinDigits = 1
        Me.inm_TKRFTokuteiNyusyosya.Fields.SignPrefix.NegativePattern = ""
        Me.inm_TKRFTokuteiNyusyosya.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_TKRFTokuteiNyusyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TKRFTokuteiNyusyosya.HighlightText = True
        Me.inm_TKRFTokuteiNyusyosya.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_TKRFTokuteiNyusyosya.Location = New System.Drawing.Point(114, 65)
        Me.inm_TKRFTokuteiNyusyosya.Name = "inm_TKRFTokuteiNyusyosya"
        Me.GcShortcut1.SetShortcuts(Me.inm_TKRFTokuteiNyusyosya, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_TKRFTokuteiNyusyosya}, New String() {"SetZero"}))
        Me.inm_TKRFTokuteiNyusyosya.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.inm_TKRFTokuteiNyusyosya.Size = New System.Drawing.Size(132, 20)
        Me.inm_TKRFTokuteiNyusyosya.Spin.Increment = 0
        Me.inm_TKRFTokuteiNyusyosya.Spin.SpinOnKeys = False
        Me.inm_TKRFTokuteiNyusyosya.TabIndex = 5
        ValueProcess4.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_TKRFTokuteiNyusyosya).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess4})
        InvalidRange3.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_TKRFTokuteiNyusyosya).AddRange(New Object() {InvalidRange3})
        Me.inm_TKRFTokuteiNyusyosya.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Name = "DropDownButton7"
        Me.DropDownButton7.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'inm_TKKTsujoService
        '
        Me.inm_TKKTsujoService.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_TKKTsujoService.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TKKTsujoService.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField5.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_TKKTsujoService.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField5})
        Me.inm_TKKTsujoService.DropDown.AllowDrop = False
        Me.inm_TKKTsujoService.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TKKTsujoService.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_TKKTsujoService.Fields.IntegerPart.MaxDigits = 8
        Me.inm_TKKTsujoService.Fields.IntegerPart.MinDigits = 1
        Me.inm_TKKTsujoService.Fields.SignPrefix.NegativePattern = ""
        Me.inm_TKKTsujoService.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_TKKTsujoService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TKKTsujoService.HighlightText = True
        Me.inm_TKKTsujoService.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_TKKTsujoService.Location = New System.Drawing.Point(114, 22)
        Me.inm_TKKTsujoService.Name = "inm_TKKTsujoService"
        Me.GcShortcut1.SetShortcuts(Me.inm_TKKTsujoService, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_TKKTsujoService}, New String() {"SetZero"}))
        Me.inm_TKKTsujoService.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.inm_TKKTsujoService.Size = New System.Drawing.Size(132, 20)
        Me.inm_TKKTsujoService.Spin.Increment = 0
        Me.inm_TKKTsujoService.Spin.SpinOnKeys = False
        Me.inm_TKKTsujoService.TabIndex = 1
        ValueProcess5.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_TKKTsujoService).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess5})
        InvalidRange4.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange4.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_TKKTsujoService).AddRange(New Object() {InvalidRange4})
        Me.inm_TKKTsujoService.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'lbl_TKKTokuteiNyusyosya
        '
        Me.lbl_TKKTokuteiNyusyosya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKKTokuteiNyusyosya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKKTokuteiNyusyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKKTokuteiNyusyosya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKKTokuteiNyusyosya.Location = New System.Drawing.Point(10, 66)
        Me.lbl_TKKTokuteiNyusyosya.Name = "lbl_TKKTokuteiNyusyosya"
        Me.lbl_TKKTokuteiNyusyosya.Size = New System.Drawing.Size(102, 18)
        Me.lbl_TKKTokuteiNyusyosya.TabIndex = 4
        Me.lbl_TKKTokuteiNyusyosya.Text = "特定入所者"
        Me.lbl_TKKTokuteiNyusyosya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TKKSyokuhiKyojuhi
        '
        Me.lbl_TKKSyokuhiKyojuhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKKSyokuhiKyojuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKKSyokuhiKyojuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKKSyokuhiKyojuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKKSyokuhiKyojuhi.Location = New System.Drawing.Point(10, 44)
        Me.lbl_TKKSyokuhiKyojuhi.Name = "lbl_TKKSyokuhiKyojuhi"
        Me.lbl_TKKSyokuhiKyojuhi.Size = New System.Drawing.Size(102, 20)
        Me.lbl_TKKSyokuhiKyojuhi.TabIndex = 2
        Me.lbl_TKKSyokuhiKyojuhi.Text = "食費・居住費"
        Me.lbl_TKKSyokuhiKyojuhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TKKTsujoService
        '
        Me.lbl_TKKTsujoService.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKKTsujoService.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKKTsujoService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKKTsujoService.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKKTsujoService.Location = New System.Drawing.Point(10, 22)
        Me.lbl_TKKTsujoService.Name = "lbl_TKKTsujoService"
        Me.lbl_TKKTsujoService.Size = New System.Drawing.Size(102, 20)
        Me.lbl_TKKTsujoService.TabIndex = 0
        Me.lbl_TKKTsujoService.Text = "通常サービス"
        Me.lbl_TKKTsujoService.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_TKKSyokuhiKyojuhi
        '
        Me.inm_TKKSyokuhiKyojuhi.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_TKKSyokuhiKyojuhi.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TKKSyokuhiKyojuhi.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField6.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_TKKSyokuhiKyojuhi.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField6})
        Me.inm_TKKSyokuhiKyojuhi.DropDown.AllowDrop = False
        Me.inm_TKKSyokuhiKyojuhi.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TKKSyokuhiKyojuhi.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_TKKSyokuhiKyojuhi.Fields.IntegerPart.MaxDigits = 8
        Me.inm_TKKSyokuhiKyojuhi.Fields.IntegerPart.MinDigits = 1
        Me.inm_TKKSyokuhiKyojuhi.Fields.SignPrefix.NegativePattern = ""
        Me.inm_TKKSyokuhiKyojuhi.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_TKKSyokuhiKyojuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TKKSyokuhiKyojuhi.HighlightText = True
        Me.inm_TKKSyokuhiKyojuhi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_TKKSyokuhiKyojuhi.Location = New System.Drawing.Point(114, 44)
        Me.inm_TKKSyokuhiKyojuhi.Name = "inm_TKKSyokuhiKyojuhi"
        Me.GcShortcut1.SetShortcuts(Me.inm_TKKSyokuhiKyojuhi, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_TKKSyokuhiKyojuhi}, New String() {"SetZero"}))
        Me.inm_TKKSyokuhiKyojuhi.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.inm_TKKSyokuhiKyojuhi.Size = New System.Drawing.Size(132, 20)
        Me.inm_TKKSyokuhiKyojuhi.Spin.Increment = 0
        Me.inm_TKKSyokuhiKyojuhi.Spin.SpinOnKeys = False
        Me.inm_TKKSyokuhiKyojuhi.TabIndex = 3
        ValueProcess6.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_TKKSyokuhiKyojuhi).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess6})
        InvalidRange5.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange5.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_TKKSyokuhiKyojuhi).AddRange(New Object() {InvalidRange5})
        Me.inm_TKKSyokuhiKyojuhi.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'inm_TKKTokuteiNyusyosya
        '
        Me.inm_TKKTokuteiNyusyosya.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_TKKTokuteiNyusyosya.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TKKTokuteiNyusyosya.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField7.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_TKKTokuteiNyusyosya.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField7})
        Me.inm_TKKTokuteiNyusyosya.DropDown.AllowDrop = False
        Me.inm_TKKTokuteiNyusyosya.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TKKTokuteiNyusyosya.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
        Me.inm_TKKTokuteiNyusyosya.Fields.IntegerPart.MaxDigits = 8
        Me.inm_TKKTokuteiNyusyosya.Fields.IntegerPart.MinDigits = 1
        Me.inm_TKKTokuteiNyusyosya.Fields.SignPrefix.NegativePattern = ""
        Me.inm_TKKTokuteiNyusyosya.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_TKKTokuteiNyusyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TKKTokuteiNyusyosya.HighlightText = True
        Me.inm_TKKTokuteiNyusyosya.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_TKKTokuteiNyusyosya.Location = New System.Drawing.Point(114, 65)
        Me.inm_TKKTokuteiNyusyosya.Name = "inm_TKKTokuteiNyusyosya"
        Me.GcShortcut1.SetShortcuts(Me.inm_TKKTokuteiNyusyosya, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_TKKTokuteiNyusyosya}, New String() {"SetZero"}))
        Me.inm_TKKTokuteiNyusyosya.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.inm_TKKTokuteiNyusyosya.Size = New System.Drawing.Size(132, 20)
        Me.inm_TKKTokuteiNyusyosya.Spin.Increment = 0
        Me.inm_TKKTokuteiNyusyosya.Spin.SpinOnKeys = False
        Me.inm_TKKTokuteiNyusyosya.TabIndex = 5
        ValueProcess7.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_TKKTokuteiNyusyosya).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess7})
        InvalidRange6.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        InvalidRange6.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_TKKTokuteiNyusyosya).AddRange(New Object() {InvalidRange6})
        Me.inm_TKKTokuteiNyusyosya.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'imsk_HKBiko
        '
        Me.imsk_HKBiko.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.imsk_HKBiko.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imsk_HKBiko.DisabledForeColor = System.Drawing.Color.Black
        MaskPatternField2.MaxLength = 20
        MaskPatternField2.MinLength = 0
        MaskPatternField2.Pattern = "\H^\042\054"
        Me.imsk_HKBiko.Fields.AddRange(New GrapeCity.Win.Editors.Fields.MaskField() {MaskPatternField2})
        Me.imsk_HKBiko.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.imsk_HKBiko.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.imsk_HKBiko.HighlightText = CType(2, GrapeCity.Win.Editors.HighlightText)
        Me.imsk_HKBiko.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.imsk_HKBiko.Location = New System.Drawing.Point(126, 64)
        Me.imsk_HKBiko.Name = "imsk_HKBiko"
        Me.GcShortcut1.SetShortcuts(Me.imsk_HKBiko, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.imsk_HKBiko}, New String() {"ShortcutClear"}))
        Me.imsk_HKBiko.Size = New System.Drawing.Size(186, 20)
        Me.imsk_HKBiko.TabIndex = 6
        '
        'inm_HKKeigenRitsu
        '
        Me.inm_HKKeigenRitsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_HKKeigenRitsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HKKeigenRitsu.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField10.GroupSizes = New Integer() {0}
        NumberDecimalPartDisplayField1.MaxDigits = 1
        NumberDecimalPartDisplayField1.MinDigits = 1
        Me.inm_HKKeigenRitsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField1, NumberIntegerPartDisplayField10, NumberDecimalSeparatorDisplayField1, NumberDecimalPartDisplayField1})
        Me.inm_HKKeigenRitsu.DropDown.AllowDrop = False
        Me.inm_HKKeigenRitsu.Fields.DecimalPart.MaxDigits = 1
        Me.inm_HKKeigenRitsu.Fields.DecimalPart.MinDigits = 1
        Me.inm_HKKeigenRitsu.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_HKKeigenRitsu.Fields.IntegerPart.MaxDigits = 3
        Me.inm_HKKeigenRitsu.Fields.IntegerPart.MinDigits = 1
        Me.inm_HKKeigenRitsu.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.inm_HKKeigenRitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HKKeigenRitsu.HighlightText = True
        Me.inm_HKKeigenRitsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_HKKeigenRitsu.Location = New System.Drawing.Point(126, 42)
        Me.inm_HKKeigenRitsu.Name = "inm_HKKeigenRitsu"
        Me.inm_HKKeigenRitsu.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_HKKeigenRitsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_HKKeigenRitsu}, New String() {"SetZero"}))
        Me.inm_HKKeigenRitsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.inm_HKKeigenRitsu.Size = New System.Drawing.Size(50, 20)
        Me.inm_HKKeigenRitsu.TabIndex = 3
        ValueProcess1.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HKKeigenRitsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        InvalidRange7.MaxValue = New Decimal(New Integer() {1000, 0, 0, 65536})
        InvalidRange7.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HKKeigenRitsu).AddRange(New Object() {InvalidRange7})
        Me.inm_HKKeigenRitsu.ValueSign = CType(1, GrapeCity.Win.Editors.ValueSignControl)
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'lbl_HoubetsuNo21
        '
        Me.lbl_HoubetsuNo21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoubetsuNo21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoubetsuNo21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoubetsuNo21.Location = New System.Drawing.Point(552, 391)
        Me.lbl_HoubetsuNo21.Name = "lbl_HoubetsuNo21"
        Me.lbl_HoubetsuNo21.Size = New System.Drawing.Size(231, 18)
        Me.lbl_HoubetsuNo21.TabIndex = 21
        Me.lbl_HoubetsuNo21.Text = "軽減額"
        Me.lbl_HoubetsuNo21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HoubetsuNo10
        '
        Me.lbl_HoubetsuNo10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoubetsuNo10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoubetsuNo10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoubetsuNo10.ForeColor = System.Drawing.Color.Black
        Me.lbl_HoubetsuNo10.Location = New System.Drawing.Point(320, 391)
        Me.lbl_HoubetsuNo10.Name = "lbl_HoubetsuNo10"
        Me.lbl_HoubetsuNo10.Size = New System.Drawing.Size(231, 18)
        Me.lbl_HoubetsuNo10.TabIndex = 20
        Me.lbl_HoubetsuNo10.Text = "利用者負担額"
        Me.lbl_HoubetsuNo10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spr_ReductionInfoList
        '
        Me.spr_ReductionInfoList.AccessibleDescription = ""
        Me.spr_ReductionInfoList.AllowUserZoom = False
        Me.spr_ReductionInfoList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_ReductionInfoList.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_ReductionInfoList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_ReductionInfoList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.spr_ReductionInfoList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spr_ReductionInfoList.Location = New System.Drawing.Point(278, 409)
        Me.spr_ReductionInfoList.Name = "spr_ReductionInfoList"
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Renderer = ColumnHeaderRenderer2
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Renderer = RowHeaderRenderer2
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
        Me.spr_ReductionInfoList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.spr_ReductionInfoList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_ReductionInfoList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_ReductionInfoList_Sheet1})
        Me.spr_ReductionInfoList.Size = New System.Drawing.Size(524, 164)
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
        Me.spr_ReductionInfoList.Skin = SpreadSkin1
        Me.spr_ReductionInfoList.TabIndex = 14
        Me.spr_ReductionInfoList.SetActiveViewport(0, -1, -1)
        '
        'spr_ReductionInfoList_Sheet1
        '
        Me.spr_ReductionInfoList_Sheet1.Reset()
        Me.spr_ReductionInfoList_Sheet1.SheetName = "Sheet1"
        Me.spr_ReductionInfoList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '列を8つに設定
        Me.spr_ReductionInfoList_Sheet1.ColumnCount = 8
        '行を0にセット
        Me.spr_ReductionInfoList_Sheet1.RowCount = 0
        Me.spr_ReductionInfoList_Sheet1.ActiveColumnIndex = -1
        Me.spr_ReductionInfoList_Sheet1.ActiveRowIndex = -1
        Me.spr_ReductionInfoList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_ReductionInfoList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ｺｰﾄﾞ"
        Me.spr_ReductionInfoList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "通常サービス"
        Me.spr_ReductionInfoList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "食費・居住費"
        Me.spr_ReductionInfoList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "特定入所者"
        Me.spr_ReductionInfoList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "通常サービス"
        Me.spr_ReductionInfoList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "食費・居住費"
        Me.spr_ReductionInfoList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "特定入所者"
        Me.spr_ReductionInfoList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "社福軽減オブジェクト"
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(0).Label = "ｺｰﾄﾞ"
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(0).Width = 41.0!
        CurrencyCellType1.DecimalPlaces = 0
        CurrencyCellType1.FixedPoint = False
        CurrencyCellType1.MaximumValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        CurrencyCellType1.MinimumValue = New Decimal(New Integer() {0, 0, 0, 0})
        CurrencyCellType1.ShowCurrencySymbol = False
        CurrencyCellType1.ShowSeparator = True
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(1).CellType = CurrencyCellType1
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(1).Label = "通常サービス"
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(1).Width = 81.0!
        CurrencyCellType2.DecimalPlaces = 0
        CurrencyCellType2.MaximumValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        CurrencyCellType2.MinimumValue = New Decimal(New Integer() {0, 0, 0, 0})
        CurrencyCellType2.ShowCurrencySymbol = False
        CurrencyCellType2.ShowSeparator = True
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(2).CellType = CurrencyCellType2
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(2).Label = "食費・居住費"
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(2).Width = 81.0!
        CurrencyCellType3.DecimalPlaces = 0
        CurrencyCellType3.MaximumValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        CurrencyCellType3.MinimumValue = New Decimal(New Integer() {0, 0, 0, 0})
        CurrencyCellType3.ShowCurrencySymbol = False
        CurrencyCellType3.ShowSeparator = True
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(3).CellType = CurrencyCellType3
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(3).Label = "特定入所者"
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(3).Resizable = False
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(3).Width = 69.0!
        CurrencyCellType4.DecimalPlaces = 0
        CurrencyCellType4.MaximumValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        CurrencyCellType4.MinimumValue = New Decimal(New Integer() {0, 0, 0, 0})
        CurrencyCellType4.ShowCurrencySymbol = False
        CurrencyCellType4.ShowSeparator = True
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(4).CellType = CurrencyCellType4
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(4).Label = "通常サービス"
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(4).Resizable = False
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(4).Width = 81.0!
        CurrencyCellType5.DecimalPlaces = 0
        CurrencyCellType5.MaximumValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        CurrencyCellType5.MinimumValue = New Decimal(New Integer() {0, 0, 0, 0})
        CurrencyCellType5.ShowCurrencySymbol = False
        CurrencyCellType5.ShowSeparator = True
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(5).CellType = CurrencyCellType5
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(5).Label = "食費・居住費"
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(5).Resizable = False
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(5).Width = 81.0!
        CurrencyCellType6.DecimalPlaces = 0
        CurrencyCellType6.MaximumValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        CurrencyCellType6.MinimumValue = New Decimal(New Integer() {0, 0, 0, 0})
        CurrencyCellType6.ShowCurrencySymbol = False
        CurrencyCellType6.ShowSeparator = True
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(6).CellType = CurrencyCellType6
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(6).Label = "特定入所者"
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(6).Resizable = False
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(6).Width = 69.0!
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(7).Label = "社福軽減オブジェクト"
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(7).Visible = False
        Me.spr_ReductionInfoList_Sheet1.Columns.Get(7).Width = 80.0!
        Me.spr_ReductionInfoList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_ReductionInfoList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_ReductionInfoList_Sheet1.RowHeader.Visible = False
        Me.spr_ReductionInfoList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_ReductionInfoList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_ReductionInfoList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_ReductionInfoList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_ReductionInfoList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btn_Down
        '
        Me.btn_Down.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Down.Image = CType(resources.GetObject("btn_Down.Image"), System.Drawing.Image)
        Me.btn_Down.Location = New System.Drawing.Point(467, 340)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(33, 33)
        Me.btn_Down.TabIndex = 13
        '
        'btn_Up
        '
        Me.btn_Up.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Up.Image = CType(resources.GetObject("btn_Up.Image"), System.Drawing.Image)
        Me.btn_Up.Location = New System.Drawing.Point(577, 340)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(33, 33)
        Me.btn_Up.TabIndex = 15
        '
        'grp_Hoken
        '
        Me.grp_Hoken.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Hoken.Controls.Add(Me.imsk_HKBiko)
        Me.grp_Hoken.Controls.Add(Me.inm_HKKeigenRitsu)
        Me.grp_Hoken.Controls.Add(Me.icmb_HKSeikyuHokensyaIchiran)
        Me.grp_Hoken.Controls.Add(Me.lbl_HKKeigenRitsu)
        Me.grp_Hoken.Controls.Add(Me.lbl_HKBikou)
        Me.grp_Hoken.Controls.Add(Me.lbl_HKSeikyuHokensya)
        Me.grp_Hoken.Controls.Add(Me.lbl_Kigou1)
        Me.grp_Hoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Hoken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Hoken.Location = New System.Drawing.Point(278, 45)
        Me.grp_Hoken.Name = "grp_Hoken"
        Me.grp_Hoken.Size = New System.Drawing.Size(527, 98)
        Me.grp_Hoken.TabIndex = 11
        Me.grp_Hoken.TabStop = False
        Me.grp_Hoken.Text = "保険者情報"
        '
        'icmb_HKSeikyuHokensyaIchiran
        '
        Me.icmb_HKSeikyuHokensyaIchiran.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_HKSeikyuHokensyaIchiran.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_HKSeikyuHokensyaIchiran.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_HKSeikyuHokensyaIchiran.DropDown.AllowResize = False
        Me.icmb_HKSeikyuHokensyaIchiran.DropDownMaxHeight = 98
        Me.icmb_HKSeikyuHokensyaIchiran.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_HKSeikyuHokensyaIchiran.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.icmb_HKSeikyuHokensyaIchiran.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_HKSeikyuHokensyaIchiran.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_HKSeikyuHokensyaIchiran.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_HKSeikyuHokensyaIchiran.ListHeaderPane.Height = 19
        Me.icmb_HKSeikyuHokensyaIchiran.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_HKSeikyuHokensyaIchiran.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_HKSeikyuHokensyaIchiran.Location = New System.Drawing.Point(126, 20)
        Me.icmb_HKSeikyuHokensyaIchiran.Name = "icmb_HKSeikyuHokensyaIchiran"
        Me.icmb_HKSeikyuHokensyaIchiran.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_HKSeikyuHokensyaIchiran.Size = New System.Drawing.Size(186, 20)
        Me.icmb_HKSeikyuHokensyaIchiran.TabIndex = 1
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'lbl_HKKeigenRitsu
        '
        Me.lbl_HKKeigenRitsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HKKeigenRitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HKKeigenRitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HKKeigenRitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HKKeigenRitsu.Location = New System.Drawing.Point(22, 42)
        Me.lbl_HKKeigenRitsu.Name = "lbl_HKKeigenRitsu"
        Me.lbl_HKKeigenRitsu.Size = New System.Drawing.Size(102, 20)
        Me.lbl_HKKeigenRitsu.TabIndex = 2
        Me.lbl_HKKeigenRitsu.Text = "軽減率"
        Me.lbl_HKKeigenRitsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HKBikou
        '
        Me.lbl_HKBikou.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HKBikou.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HKBikou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HKBikou.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HKBikou.Location = New System.Drawing.Point(22, 64)
        Me.lbl_HKBikou.Name = "lbl_HKBikou"
        Me.lbl_HKBikou.Size = New System.Drawing.Size(102, 20)
        Me.lbl_HKBikou.TabIndex = 5
        Me.lbl_HKBikou.Text = "備考"
        Me.lbl_HKBikou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HKSeikyuHokensya
        '
        Me.lbl_HKSeikyuHokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HKSeikyuHokensya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HKSeikyuHokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HKSeikyuHokensya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HKSeikyuHokensya.Location = New System.Drawing.Point(22, 20)
        Me.lbl_HKSeikyuHokensya.Name = "lbl_HKSeikyuHokensya"
        Me.lbl_HKSeikyuHokensya.Size = New System.Drawing.Size(102, 20)
        Me.lbl_HKSeikyuHokensya.TabIndex = 0
        Me.lbl_HKSeikyuHokensya.Text = "請求先保険者"
        Me.lbl_HKSeikyuHokensya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigou1
        '
        Me.lbl_Kigou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigou1.Location = New System.Drawing.Point(180, 44)
        Me.lbl_Kigou1.Name = "lbl_Kigou1"
        Me.lbl_Kigou1.Size = New System.Drawing.Size(20, 17)
        Me.lbl_Kigou1.TabIndex = 4
        Me.lbl_Kigou1.Text = "％"
        Me.lbl_Kigou1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_TsusyoKaigo
        '
        Me.grp_TsusyoKaigo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TsusyoKaigo.Controls.Add(Me.icmb_Service)
        Me.grp_TsusyoKaigo.Controls.Add(Me.grp_TKRiyosyaFtnGaku)
        Me.grp_TsusyoKaigo.Controls.Add(Me.grp_TKKeigenGaku)
        Me.grp_TsusyoKaigo.Controls.Add(Me.lbl_Service)
        Me.grp_TsusyoKaigo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_TsusyoKaigo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TsusyoKaigo.Location = New System.Drawing.Point(278, 149)
        Me.grp_TsusyoKaigo.Name = "grp_TsusyoKaigo"
        Me.grp_TsusyoKaigo.Size = New System.Drawing.Size(527, 174)
        Me.grp_TsusyoKaigo.TabIndex = 12
        Me.grp_TsusyoKaigo.TabStop = False
        Me.grp_TsusyoKaigo.Text = "サービス種類情報"
        '
        'grp_TKKeigenGaku
        '
        Me.grp_TKKeigenGaku.Controls.Add(Me.inm_TKKTsujoService)
        Me.grp_TKKeigenGaku.Controls.Add(Me.lbl_TKKTokuteiNyusyosya)
        Me.grp_TKKeigenGaku.Controls.Add(Me.lbl_TKKSyokuhiKyojuhi)
        Me.grp_TKKeigenGaku.Controls.Add(Me.lbl_TKKTsujoService)
        Me.grp_TKKeigenGaku.Controls.Add(Me.inm_TKKSyokuhiKyojuhi)
        Me.grp_TKKeigenGaku.Controls.Add(Me.inm_TKKTokuteiNyusyosya)
        Me.grp_TKKeigenGaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TKKeigenGaku.Location = New System.Drawing.Point(265, 60)
        Me.grp_TKKeigenGaku.Name = "grp_TKKeigenGaku"
        Me.grp_TKKeigenGaku.Size = New System.Drawing.Size(256, 100)
        Me.grp_TKKeigenGaku.TabIndex = 3
        Me.grp_TKKeigenGaku.TabStop = False
        Me.grp_TKKeigenGaku.Text = "軽減額"
        '
        'lbl_Service
        '
        Me.lbl_Service.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Service.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Service.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Service.Location = New System.Drawing.Point(24, 16)
        Me.lbl_Service.Name = "lbl_Service"
        Me.lbl_Service.Size = New System.Drawing.Size(102, 20)
        Me.lbl_Service.TabIndex = 0
        Me.lbl_Service.Text = "サービス種類"
        Me.lbl_Service.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Delete
        '
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete.Location = New System.Drawing.Point(667, 345)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(80, 25)
        Me.btn_Delete.TabIndex = 16
        Me.btn_Delete.Text = "行削除"
        '
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_Title.Location = New System.Drawing.Point(278, 3)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(531, 34)
        Me.ctrl_Title.TabIndex = 18
        Me.ctrl_Title.TabStop = False
        '
        'ctrl_ScreenSwitchControl
        '
        Me.ctrl_ScreenSwitchControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_ScreenSwitchControl.btn_EndEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_NextEnabled = False
        Me.ctrl_ScreenSwitchControl.CurrentMode = Solratra.Zalvaria.Jigyosyo.UI.Invoice.PageMode.Creation
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(447, 599)
        Me.ctrl_ScreenSwitchControl.MaxPage = CType(4, Short)
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl.ScreenType.Syafuku
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(354, 21)
        Me.ctrl_ScreenSwitchControl.TabIndex = 17
        '
        'tab_Guide
        '
        Me.tab_Guide.Controls.Add(Me.WebBrowser)
        Me.tab_Guide.Location = New System.Drawing.Point(4, 22)
        Me.tab_Guide.Name = "tab_Guide"
        Me.tab_Guide.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_Guide.Size = New System.Drawing.Size(262, 594)
        Me.tab_Guide.TabIndex = 0
        Me.tab_Guide.Text = "入力のヒント"
        '
        'tab_Info
        '
        Me.tab_Info.Location = New System.Drawing.Point(0, 1)
        Me.tab_Info.Name = "tab_Info"
        Me.tab_Info.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, CType(2, GrapeCity.Win.Containers.VisualStyle), CType(81922, GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_Info.Size = New System.Drawing.Size(270, 620)
        Me.tab_Info.SizeMode = CType(1, GrapeCity.Win.Containers.TabSizeMode)
        Me.tab_Info.TabIndex = 19
        Me.tab_Info.TabPages.Add(Me.tab_Guide)
        Me.tab_Info.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, CType(0, GrapeCity.Win.Common.TextEffect), CType(0, GrapeCity.Win.Common.TextHAlign), CType(0, GrapeCity.Win.Common.TextVAlign), CType(0, GrapeCity.Win.Common.ImageAlign), CType(0, GrapeCity.Win.Common.TextWrapMode), CType(0, GrapeCity.Win.Common.EllipsisMode), Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 18))
        Me.tab_Info.TransparentBackground = True
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Enabled = True
        Me.WebBrowser.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser.Size = New System.Drawing.Size(256, 588)
        Me.WebBrowser.TabIndex = 1
        Me.WebBrowser.TabStop = False
        '
        'SyafukuKeigenControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.tab_Info)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Controls.Add(Me.lbl_HoubetsuNo21)
        Me.Controls.Add(Me.lbl_HoubetsuNo10)
        Me.Controls.Add(Me.spr_ReductionInfoList)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.grp_Hoken)
        Me.Controls.Add(Me.grp_TsusyoKaigo)
        Me.Controls.Add(Me.btn_Delete)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "SyafukuKeigenControl"
        Me.Size = New System.Drawing.Size(812, 626)
        CType(Me.icmb_Service, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TKRiyosyaFtnGaku.ResumeLayout(False)
        CType(Me.inm_TKRFTsujoService, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_TKRFSyokuhiKyojuhi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_TKRFTokuteiNyusyosya, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_TKKTsujoService, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_TKKSyokuhiKyojuhi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_TKKTokuteiNyusyosya, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imsk_HKBiko, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_HKKeigenRitsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_ReductionInfoList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_ReductionInfoList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Hoken.ResumeLayout(False)
        CType(Me.icmb_HKSeikyuHokensyaIchiran, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TsusyoKaigo.ResumeLayout(False)
        Me.grp_TKKeigenGaku.ResumeLayout(False)
        Me.tab_Guide.ResumeLayout(False)
        Me.tab_Info.ResumeLayout(False)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents icmb_Service As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_TKRiyosyaFtnGaku As System.Windows.Forms.GroupBox
    Friend WithEvents inm_TKRFTsujoService As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents lbl_TKRFTokuteiNyusyosya As System.Windows.Forms.Label
    Friend WithEvents lbl_TKRFSyokuhiKyojuhi As System.Windows.Forms.Label
    Friend WithEvents lbl_TKRFTsujoService As System.Windows.Forms.Label
    Friend WithEvents inm_TKRFSyokuhiKyojuhi As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_TKRFTokuteiNyusyosya As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ctrl_Title As TitleControl
    Friend WithEvents inm_TKKTsujoService As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents lbl_TKKTokuteiNyusyosya As System.Windows.Forms.Label
    Friend WithEvents lbl_TKKSyokuhiKyojuhi As System.Windows.Forms.Label
    Friend WithEvents lbl_TKKTsujoService As System.Windows.Forms.Label
    Friend WithEvents inm_TKKSyokuhiKyojuhi As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_TKKTokuteiNyusyosya As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents imsk_HKBiko As GrapeCity.Win.Editors.GcMask
    Friend WithEvents inm_HKKeigenRitsu As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ctrl_ScreenSwitchControl As ScreenSwitchControl
    Friend WithEvents lbl_HoubetsuNo21 As System.Windows.Forms.Label
    Friend WithEvents lbl_HoubetsuNo10 As System.Windows.Forms.Label
    Friend WithEvents spr_ReductionInfoList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents spr_ReductionInfoList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents grp_Hoken As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_HKKeigenRitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_HKBikou As System.Windows.Forms.Label
    Friend WithEvents lbl_HKSeikyuHokensya As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigou1 As System.Windows.Forms.Label
    Friend WithEvents grp_TsusyoKaigo As System.Windows.Forms.GroupBox
    Friend WithEvents grp_TKKeigenGaku As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Service As System.Windows.Forms.Label
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents tab_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents tab_Info As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents icmb_HKSeikyuHokensyaIchiran As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton

End Class
End Namespace
