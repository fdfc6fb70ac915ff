Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender
Partial Class SenderPrepareControl
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer2 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer6 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer3 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer7 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer8 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer9 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer10 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer4 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer11 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer12 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer6 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer13 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer14 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer7 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ColumnHeaderRenderer5 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer5 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer15 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer16 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer8 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer17 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer18 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer9 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ListItem1 As GrapeCity.Win.Editors.ListItem = New GrapeCity.Win.Editors.ListItem
        Dim SubItem1 As GrapeCity.Win.Editors.SubItem = New GrapeCity.Win.Editors.SubItem
        Dim ListItem2 As GrapeCity.Win.Editors.ListItem = New GrapeCity.Win.Editors.ListItem
        Dim SubItem2 As GrapeCity.Win.Editors.SubItem = New GrapeCity.Win.Editors.SubItem
        Dim ListItem3 As GrapeCity.Win.Editors.ListItem = New GrapeCity.Win.Editors.ListItem
        Dim SubItem3 As GrapeCity.Win.Editors.SubItem = New GrapeCity.Win.Editors.SubItem
        Dim ListItem4 As GrapeCity.Win.Editors.ListItem = New GrapeCity.Win.Editors.ListItem
        Dim SubItem4 As GrapeCity.Win.Editors.SubItem = New GrapeCity.Win.Editors.SubItem
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim DateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateEraYearDisplayField6 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateLiteralDisplayField7 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateMonthDisplayField6 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralDisplayField8 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField6 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateEraYearField6 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralField7 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthField6 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateLiteralField8 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim GcDateTimeValidator_InvalidRange1 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SenderPrepareControl))
        Dim DefaultFocusIndicatorRenderer2 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle13 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle14 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle15 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle16 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle17 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle18 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim CustomSkin2 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim ItemTemplate3 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim CurrencyCellType1 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType2 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType3 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType4 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType5 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim CurrencyCellType6 As FarPoint.Win.Spread.CellType.CurrencyCellType = New FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim DefaultFocusIndicatorRenderer3 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle23 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim ColumnHeaderRenderer6 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim NamedStyle24 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim RowHeaderRenderer6 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim NamedStyle25 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer2 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle26 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim EnhancedColumnHeaderRenderer19 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim NamedStyle27 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim EnhancedColumnHeaderRenderer20 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim NamedStyle28 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim EnhancedRowHeaderRenderer10 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim NamedStyle29 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer2 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle30 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim CustomSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim NamedStyle31 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim EnhancedColumnHeaderRenderer21 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim NamedStyle32 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim EnhancedColumnHeaderRenderer22 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim NamedStyle33 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer3 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle34 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType3 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim EnhancedInterfaceRenderer2 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim NamedStyle35 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim EnhancedRowHeaderRenderer11 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle36 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle37 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle38 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer3 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle39 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle40 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle41 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle42 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer4 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle43 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType4 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim CustomSkin3 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim EnhancedInterfaceRenderer3 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.lbl_Ready = New System.Windows.Forms.Label
        Me.grp_File = New System.Windows.Forms.GroupBox
        Me.icmb_Transmission = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.btn_SelectDrectory = New System.Windows.Forms.Button
        Me.icmb_Drive = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_ClaimMonth = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Drive = New System.Windows.Forms.Label
        Me.lbl_SelectSeikyuDate = New System.Windows.Forms.Label
        Me.lbl_Baitai = New System.Windows.Forms.Label
        Me.ied_FilePath = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.spr_SendAfter_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btn_SendAction = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.spr_SendAfter = New FarPoint.Win.Spread.FpSpread
        Me.grp_Denso = New System.Windows.Forms.GroupBox
        Me.icmb_SelectSeikyuMonth = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.spr_InvoiceList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Print = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_PrintInvoiceList = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_Cancellation = New System.Windows.Forms.Button
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.Label10 = New System.Windows.Forms.Label
        Me.lbl_ReexaminationCnt = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lbl_BenefitCnt = New System.Windows.Forms.Label
        Me.spr_InvoiceList = New FarPoint.Win.Spread.FpSpread
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator
        Me.GcTabPage1 = New GrapeCity.Win.Containers.GcTabPage
        Me.AxWebBrowser1 = New AxSHDocVw.AxWebBrowser
        Me.tab_p_Jigyosyo = New GrapeCity.Win.Containers.GcTabPage
        Me.spr_Jigyosyo = New FarPoint.Win.Spread.FpSpread
        Me.spr_Jigyosyo_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.tab_Guide = New GrapeCity.Win.Containers.GcTabControl
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        Me.grp_File.SuspendLayout()
        CType(Me.icmb_Transmission, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Drive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_ClaimMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_FilePath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_SendAfter_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_SendAfter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Denso.SuspendLayout()
        CType(Me.icmb_SelectSeikyuMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_InvoiceList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_InvoiceList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GcTabPage1.SuspendLayout()
        CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_Jigyosyo.SuspendLayout()
        CType(Me.spr_Jigyosyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Jigyosyo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tab_Guide, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Guide.SuspendLayout()
        Me.tab_p_Guide.SuspendLayout()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'ColumnHeaderRenderer2
        '
        ColumnHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer2.Name = "ColumnHeaderRenderer2"
        ColumnHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer2.TextRotationAngle = 0
        '
        'RowHeaderRenderer2
        '
        RowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer2.Name = "RowHeaderRenderer2"
        RowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer2.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer3
        '
        EnhancedColumnHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer3.Name = "EnhancedColumnHeaderRenderer3"
        EnhancedColumnHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer3.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer4
        '
        EnhancedColumnHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer4.Name = "EnhancedColumnHeaderRenderer4"
        EnhancedColumnHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer4.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer2
        '
        EnhancedRowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer2.Name = "EnhancedRowHeaderRenderer2"
        EnhancedRowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer2.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer5
        '
        EnhancedColumnHeaderRenderer5.Name = "EnhancedColumnHeaderRenderer5"
        EnhancedColumnHeaderRenderer5.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer6
        '
        EnhancedColumnHeaderRenderer6.Name = "EnhancedColumnHeaderRenderer6"
        EnhancedColumnHeaderRenderer6.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer3
        '
        EnhancedRowHeaderRenderer3.Name = "EnhancedRowHeaderRenderer3"
        EnhancedRowHeaderRenderer3.TextRotationAngle = 0
        '
        'ColumnHeaderRenderer3
        '
        ColumnHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer3.Name = "ColumnHeaderRenderer3"
        ColumnHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer3.TextRotationAngle = 0
        '
        'RowHeaderRenderer3
        '
        RowHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer3.Name = "RowHeaderRenderer3"
        RowHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer3.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer7
        '
        EnhancedColumnHeaderRenderer7.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer7.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer7.Name = "EnhancedColumnHeaderRenderer7"
        EnhancedColumnHeaderRenderer7.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer7.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer8
        '
        EnhancedColumnHeaderRenderer8.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer8.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer8.Name = "EnhancedColumnHeaderRenderer8"
        EnhancedColumnHeaderRenderer8.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer8.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer4
        '
        EnhancedRowHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer4.Name = "EnhancedRowHeaderRenderer4"
        EnhancedRowHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer4.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer9
        '
        EnhancedColumnHeaderRenderer9.Name = "EnhancedColumnHeaderRenderer9"
        EnhancedColumnHeaderRenderer9.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer10
        '
        EnhancedColumnHeaderRenderer10.Name = "EnhancedColumnHeaderRenderer10"
        EnhancedColumnHeaderRenderer10.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer5
        '
        EnhancedRowHeaderRenderer5.Name = "EnhancedRowHeaderRenderer5"
        EnhancedRowHeaderRenderer5.TextRotationAngle = 0
        '
        'ColumnHeaderRenderer4
        '
        ColumnHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer4.Name = "ColumnHeaderRenderer4"
        ColumnHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer4.TextRotationAngle = 0
        '
        'RowHeaderRenderer4
        '
        RowHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer4.Name = "RowHeaderRenderer4"
        RowHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer4.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer11
        '
        EnhancedColumnHeaderRenderer11.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer11.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer11.Name = "EnhancedColumnHeaderRenderer11"
        EnhancedColumnHeaderRenderer11.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer11.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer12
        '
        EnhancedColumnHeaderRenderer12.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer12.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer12.Name = "EnhancedColumnHeaderRenderer12"
        EnhancedColumnHeaderRenderer12.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer12.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer6
        '
        EnhancedRowHeaderRenderer6.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer6.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer6.Name = "EnhancedRowHeaderRenderer6"
        EnhancedRowHeaderRenderer6.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer6.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer13
        '
        EnhancedColumnHeaderRenderer13.Name = "EnhancedColumnHeaderRenderer13"
        EnhancedColumnHeaderRenderer13.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer14
        '
        EnhancedColumnHeaderRenderer14.Name = "EnhancedColumnHeaderRenderer14"
        EnhancedColumnHeaderRenderer14.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer7
        '
        EnhancedRowHeaderRenderer7.Name = "EnhancedRowHeaderRenderer7"
        EnhancedRowHeaderRenderer7.TextRotationAngle = 0
        '
        'ColumnHeaderRenderer5
        '
        ColumnHeaderRenderer5.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer5.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer5.Name = "ColumnHeaderRenderer5"
        ColumnHeaderRenderer5.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer5.TextRotationAngle = 0
        '
        'RowHeaderRenderer5
        '
        RowHeaderRenderer5.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer5.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer5.Name = "RowHeaderRenderer5"
        RowHeaderRenderer5.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer5.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer15
        '
        EnhancedColumnHeaderRenderer15.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer15.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer15.Name = "EnhancedColumnHeaderRenderer15"
        EnhancedColumnHeaderRenderer15.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer15.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer16
        '
        EnhancedColumnHeaderRenderer16.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer16.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer16.Name = "EnhancedColumnHeaderRenderer16"
        EnhancedColumnHeaderRenderer16.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer16.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer8
        '
        EnhancedRowHeaderRenderer8.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer8.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer8.Name = "EnhancedRowHeaderRenderer8"
        EnhancedRowHeaderRenderer8.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer8.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer17
        '
        EnhancedColumnHeaderRenderer17.Name = "EnhancedColumnHeaderRenderer17"
        EnhancedColumnHeaderRenderer17.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer18
        '
        EnhancedColumnHeaderRenderer18.Name = "EnhancedColumnHeaderRenderer18"
        EnhancedColumnHeaderRenderer18.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer9
        '
        EnhancedRowHeaderRenderer9.Name = "EnhancedRowHeaderRenderer9"
        EnhancedRowHeaderRenderer9.TextRotationAngle = 0
        '
        'lbl_Ready
        '
        Me.lbl_Ready.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Ready.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Ready.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Ready.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Ready.Location = New System.Drawing.Point(19, 19)
        Me.lbl_Ready.Name = "lbl_Ready"
        Me.lbl_Ready.Size = New System.Drawing.Size(86, 20)
        Me.lbl_Ready.TabIndex = 0
        Me.lbl_Ready.Text = "請求年月"
        Me.lbl_Ready.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_File
        '
        Me.grp_File.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_File.Controls.Add(Me.icmb_Transmission)
        Me.grp_File.Controls.Add(Me.btn_SelectDrectory)
        Me.grp_File.Controls.Add(Me.icmb_Drive)
        Me.grp_File.Controls.Add(Me.ied_ClaimMonth)
        Me.grp_File.Controls.Add(Me.lbl_Drive)
        Me.grp_File.Controls.Add(Me.lbl_SelectSeikyuDate)
        Me.grp_File.Controls.Add(Me.lbl_Baitai)
        Me.grp_File.Controls.Add(Me.ied_FilePath)
        Me.grp_File.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_File.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_File.Location = New System.Drawing.Point(273, 316)
        Me.grp_File.Name = "grp_File"
        Me.grp_File.Size = New System.Drawing.Size(536, 68)
        Me.grp_File.TabIndex = 8
        Me.grp_File.TabStop = False
        Me.grp_File.Text = "送付ファイル作成条件"
        '
        'icmb_Transmission
        '
        Me.icmb_Transmission.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Transmission.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Transmission.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Transmission.DropDown.AllowResize = False
        Me.icmb_Transmission.DropDownMaxHeight = 98
        Me.icmb_Transmission.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Transmission.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat3D
        Me.icmb_Transmission.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ListItem1.Checked = True
        SubItem1.Value = "伝送（インターネット）"
        ListItem1.SubItems.AddRange(New GrapeCity.Win.Editors.SubItem() {SubItem1})
        SubItem2.Value = "伝送（ＩＳＤＮ）"
        ListItem2.SubItems.AddRange(New GrapeCity.Win.Editors.SubItem() {SubItem2})
        SubItem3.Value = "ＦＤ"
        ListItem3.SubItems.AddRange(New GrapeCity.Win.Editors.SubItem() {SubItem3})
        SubItem4.Value = "指定フォルダ"
        ListItem4.SubItems.AddRange(New GrapeCity.Win.Editors.SubItem() {SubItem4})
        Me.icmb_Transmission.Items.AddRange(New GrapeCity.Win.Editors.ListItem() {ListItem1, ListItem2, ListItem3, ListItem4})
        Me.icmb_Transmission.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Transmission.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Transmission.ListHeaderPane.Height = 19
        Me.icmb_Transmission.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_Transmission.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_Transmission.Location = New System.Drawing.Point(257, 18)
        Me.icmb_Transmission.Name = "icmb_Transmission"
        Me.icmb_Transmission.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.icmb_Transmission.Size = New System.Drawing.Size(230, 20)
        Me.icmb_Transmission.TabIndex = 2
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        '
        'btn_SelectDrectory
        '
        Me.btn_SelectDrectory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_SelectDrectory.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_SelectDrectory.Location = New System.Drawing.Point(489, 40)
        Me.btn_SelectDrectory.Name = "btn_SelectDrectory"
        Me.btn_SelectDrectory.Size = New System.Drawing.Size(40, 20)
        Me.btn_SelectDrectory.TabIndex = 5
        Me.btn_SelectDrectory.Text = "参照"
        Me.btn_SelectDrectory.UseVisualStyleBackColor = True
        Me.btn_SelectDrectory.Visible = False
        '
        'icmb_Drive
        '
        Me.icmb_Drive.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Drive.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Drive.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Drive.DropDown.AllowResize = False
        Me.icmb_Drive.DropDownMaxHeight = 98
        Me.icmb_Drive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Drive.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat3D
        Me.icmb_Drive.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Drive.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Drive.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Drive.ListHeaderPane.Height = 19
        Me.icmb_Drive.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_Drive.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_Drive.Location = New System.Drawing.Point(107, 40)
        Me.icmb_Drive.Name = "icmb_Drive"
        Me.icmb_Drive.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Drive.Size = New System.Drawing.Size(80, 20)
        Me.icmb_Drive.TabIndex = 3
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'ied_ClaimMonth
        '
        Me.ied_ClaimMonth.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_ClaimMonth.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ClaimMonth.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField6.ShowLeadingZero = True
        DateLiteralDisplayField7.Text = "年"
        DateMonthDisplayField6.ShowLeadingZero = True
        DateLiteralDisplayField8.Text = "月"
        Me.ied_ClaimMonth.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField6, DateEraYearDisplayField6, DateLiteralDisplayField7, DateMonthDisplayField6, DateLiteralDisplayField8})
        Me.ied_ClaimMonth.DropDown.AllowDrop = False
        DateLiteralField7.Text = "年"
        DateLiteralField8.Text = "月"
        Me.ied_ClaimMonth.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField6, DateEraYearField6, DateLiteralField7, DateMonthField6, DateLiteralField8})
        Me.ied_ClaimMonth.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.ied_ClaimMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_ClaimMonth.HighlightText = GrapeCity.Win.Editors.HighlightText.[Select]
        Me.ied_ClaimMonth.Location = New System.Drawing.Point(107, 18)
        Me.ied_ClaimMonth.Name = "ied_ClaimMonth"
        Me.GcShortcut1.SetShortcuts(Me.ied_ClaimMonth, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_ClaimMonth}, New String() {"ShortcutClear"}))
        Me.ied_ClaimMonth.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_ClaimMonth.Size = New System.Drawing.Size(80, 20)
        Me.ied_ClaimMonth.TabIndex = 1
        ValueProcess2.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.OnLostFocus
        Me.GcDateValidator1.GetValidateActions(Me.ied_ClaimMonth).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        Me.GcDateValidator1.GetValidateItems(Me.ied_ClaimMonth).AddRange(New Object() {GcDateTimeValidator_InvalidRange1})
        Me.ied_ClaimMonth.Value = Nothing
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.Hidden
        '
        'lbl_Drive
        '
        Me.lbl_Drive.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Drive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Drive.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Drive.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Drive.Location = New System.Drawing.Point(19, 40)
        Me.lbl_Drive.Name = "lbl_Drive"
        Me.lbl_Drive.Size = New System.Drawing.Size(86, 20)
        Me.lbl_Drive.TabIndex = 4
        Me.lbl_Drive.Text = "作成ドライブ"
        Me.lbl_Drive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_SelectSeikyuDate
        '
        Me.lbl_SelectSeikyuDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SelectSeikyuDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SelectSeikyuDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SelectSeikyuDate.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SelectSeikyuDate.Location = New System.Drawing.Point(19, 18)
        Me.lbl_SelectSeikyuDate.Name = "lbl_SelectSeikyuDate"
        Me.lbl_SelectSeikyuDate.Size = New System.Drawing.Size(86, 20)
        Me.lbl_SelectSeikyuDate.TabIndex = 0
        Me.lbl_SelectSeikyuDate.Text = "請求年月"
        Me.lbl_SelectSeikyuDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Baitai
        '
        Me.lbl_Baitai.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Baitai.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Baitai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Baitai.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Baitai.Location = New System.Drawing.Point(190, 18)
        Me.lbl_Baitai.Name = "lbl_Baitai"
        Me.lbl_Baitai.Size = New System.Drawing.Size(66, 20)
        Me.lbl_Baitai.TabIndex = 2
        Me.lbl_Baitai.Text = "作成媒体"
        Me.lbl_Baitai.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_FilePath
        '
        Me.ied_FilePath.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_FilePath.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_FilePath.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.ied_FilePath.Enabled = False
        Me.ied_FilePath.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.ied_FilePath.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_FilePath.Location = New System.Drawing.Point(107, 40)
        Me.ied_FilePath.Name = "ied_FilePath"
        Me.GcShortcut1.SetShortcuts(Me.ied_FilePath, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_FilePath}, New String() {"ShortcutClear"}))
        Me.ied_FilePath.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.ied_FilePath.Size = New System.Drawing.Size(380, 20)
        Me.ied_FilePath.TabIndex = 4
        Me.ied_FilePath.TabStop = False
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Enabled = False
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.Hidden
        '
        'spr_SendAfter_Sheet1
        '
        Me.spr_SendAfter_Sheet1.Reset()
        Me.spr_SendAfter_Sheet1.SheetName = "Sheet1"
        Me.spr_SendAfter_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_SendAfter_Sheet1.ColumnCount = 5
        Me.spr_SendAfter_Sheet1.RowCount = 0
        Me.spr_SendAfter_Sheet1.ActiveColumnIndex = -1
        Me.spr_SendAfter_Sheet1.ActiveRowIndex = -1
        Me.spr_SendAfter_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_SendAfter_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.spr_SendAfter_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ファイル名称"
        Me.spr_SendAfter_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "識別"
        Me.spr_SendAfter_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "提供年月"
        Me.spr_SendAfter_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "完了日時"
        Me.spr_SendAfter_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_SendAfter_Sheet1.Columns.Get(0).Label = "ファイル名称"
        Me.spr_SendAfter_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_SendAfter_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_SendAfter_Sheet1.Columns.Get(0).Width = 100.0!
        Me.spr_SendAfter_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_SendAfter_Sheet1.Columns.Get(1).Label = "識別"
        Me.spr_SendAfter_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_SendAfter_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_SendAfter_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_SendAfter_Sheet1.Columns.Get(2).Label = "提供年月"
        Me.spr_SendAfter_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_SendAfter_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_SendAfter_Sheet1.Columns.Get(2).Width = 100.0!
        Me.spr_SendAfter_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_SendAfter_Sheet1.Columns.Get(3).Label = "完了日時"
        Me.spr_SendAfter_Sheet1.Columns.Get(3).Resizable = False
        Me.spr_SendAfter_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_SendAfter_Sheet1.Columns.Get(3).Width = 209.0!
        Me.spr_SendAfter_Sheet1.Columns.Get(4).Visible = False
        Me.spr_SendAfter_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_SendAfter_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_SendAfter_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_SendAfter_Sheet1.RowHeader.Visible = False
        Me.spr_SendAfter_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_SendAfter_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_SendAfter_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_SendAfter_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_SendAfter_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btn_SendAction
        '
        Me.btn_SendAction.BackColor = System.Drawing.SystemColors.Control
        Me.btn_SendAction.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btn_SendAction.Image = CType(resources.GetObject("btn_SendAction.Image"), System.Drawing.Image)
        Me.btn_SendAction.Location = New System.Drawing.Point(467, 394)
        Me.btn_SendAction.Name = "btn_SendAction"
        Me.btn_SendAction.Size = New System.Drawing.Size(33, 33)
        Me.btn_SendAction.TabIndex = 9
        Me.btn_SendAction.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_SendAction.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(137, 215)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 14)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "件"
        '
        'spr_SendAfter
        '
        Me.spr_SendAfter.AccessibleDescription = "spr_SendAfter, Sheet1, Row 0, Column 0, "
        Me.spr_SendAfter.AllowUserZoom = False
        Me.spr_SendAfter.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.spr_SendAfter.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_SendAfter.FocusRenderer = DefaultFocusIndicatorRenderer2
        Me.spr_SendAfter.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_SendAfter.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_SendAfter.Location = New System.Drawing.Point(19, 43)
        Me.spr_SendAfter.Name = "spr_SendAfter"
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Renderer = ColumnHeaderRenderer1
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.SystemColors.Control
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Renderer = RowHeaderRenderer1
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle13.BackColor = System.Drawing.SystemColors.Control
        NamedStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle13.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle13.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle13.Renderer = CornerRenderer1
        NamedStyle13.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle14.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle14.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle14.Renderer = EnhancedColumnHeaderRenderer2
        NamedStyle14.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle15.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle15.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle15.Renderer = EnhancedColumnHeaderRenderer1
        NamedStyle15.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle16.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle16.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle16.Renderer = EnhancedRowHeaderRenderer1
        NamedStyle16.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle17.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle17.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle17.Renderer = EnhancedCornerRenderer1
        NamedStyle17.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle18.BackColor = System.Drawing.SystemColors.Window
        NamedStyle18.CellType = GeneralCellType1
        NamedStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle18.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle18.Renderer = GeneralCellType1
        Me.spr_SendAfter.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle7, NamedStyle13, NamedStyle14, NamedStyle15, NamedStyle16, NamedStyle17, NamedStyle18})
        Me.spr_SendAfter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_SendAfter.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_SendAfter.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_SendAfter_Sheet1})
        Me.spr_SendAfter.Size = New System.Drawing.Size(491, 137)
        CustomSkin2.ColumnFooterDefaultStyle = NamedStyle15
        CustomSkin2.ColumnHeaderDefaultStyle = NamedStyle14
        CustomSkin2.CornerDefaultStyle = NamedStyle17
        CustomSkin2.DefaultStyle = NamedStyle18
        CustomSkin2.FocusRenderer = DefaultFocusIndicatorRenderer2
        EnhancedInterfaceRenderer1.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer1.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        CustomSkin2.InterfaceRenderer = EnhancedInterfaceRenderer1
        CustomSkin2.Name = "CustomSkin2"
        CustomSkin2.RowHeaderDefaultStyle = NamedStyle16
        CustomSkin2.ScrollBarRenderer = EnhancedScrollBarRenderer1
        CustomSkin2.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_SendAfter.Skin = CustomSkin2
        Me.spr_SendAfter.TabIndex = 2
        Me.spr_SendAfter.SetActiveViewport(0, -1, -1)
        '
        'grp_Denso
        '
        Me.grp_Denso.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Denso.Controls.Add(Me.icmb_SelectSeikyuMonth)
        Me.grp_Denso.Controls.Add(Me.spr_SendAfter)
        Me.grp_Denso.Controls.Add(Me.lbl_Ready)
        Me.grp_Denso.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Denso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Denso.Location = New System.Drawing.Point(273, 434)
        Me.grp_Denso.Name = "grp_Denso"
        Me.grp_Denso.Size = New System.Drawing.Size(536, 192)
        Me.grp_Denso.TabIndex = 10
        Me.grp_Denso.TabStop = False
        Me.grp_Denso.Text = "送付ファイル作成済データ"
        '
        'icmb_SelectSeikyuMonth
        '
        Me.icmb_SelectSeikyuMonth.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_SelectSeikyuMonth.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_SelectSeikyuMonth.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_SelectSeikyuMonth.DropDown.AllowResize = False
        Me.icmb_SelectSeikyuMonth.DropDownMaxHeight = 98
        Me.icmb_SelectSeikyuMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_SelectSeikyuMonth.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat3D
        Me.icmb_SelectSeikyuMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_SelectSeikyuMonth.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_SelectSeikyuMonth.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_SelectSeikyuMonth.ListHeaderPane.Height = 19
        Me.icmb_SelectSeikyuMonth.ListHeaderPane.Visible = False
        ItemTemplate3.AutoItemHeight = False
        ItemTemplate3.Height = 12
        Me.icmb_SelectSeikyuMonth.ListItemTemplates.Add(ItemTemplate3)
        Me.icmb_SelectSeikyuMonth.Location = New System.Drawing.Point(107, 19)
        Me.icmb_SelectSeikyuMonth.Name = "icmb_SelectSeikyuMonth"
        Me.icmb_SelectSeikyuMonth.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.icmb_SelectSeikyuMonth.Size = New System.Drawing.Size(100, 20)
        Me.icmb_SelectSeikyuMonth.TabIndex = 1
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        '
        'spr_InvoiceList_Sheet1
        '
        Me.spr_InvoiceList_Sheet1.Reset()
        Me.spr_InvoiceList_Sheet1.SheetName = "Sheet1"
        Me.spr_InvoiceList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_InvoiceList_Sheet1.ColumnCount = 10
        Me.spr_InvoiceList_Sheet1.ColumnHeader.RowCount = 2
        Me.spr_InvoiceList_Sheet1.RowCount = 0
        Me.spr_InvoiceList_Sheet1.ActiveColumnIndex = -1
        Me.spr_InvoiceList_Sheet1.ActiveRowIndex = -1
        Me.spr_InvoiceList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_InvoiceList_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.spr_InvoiceList_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 3
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "請求明細書"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "請求明細書"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(0, 3).ColumnSpan = 2
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "本体報酬"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(0, 5).ColumnSpan = 2
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "特定入所者"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(0, 7).ColumnSpan = 2
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "出来高"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "件数"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "提供年月"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "保険"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "公費"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "保険"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "公費"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "保険"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "公費"
        Me.spr_InvoiceList_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.spr_InvoiceList_Sheet1.Columns.Default.Resizable = False
        Me.spr_InvoiceList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_InvoiceList_Sheet1.Columns.Get(0).Resizable = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_InvoiceList_Sheet1.Columns.Get(0).Width = 20.0!
        NumberCellType1.FixedPoint = False
        NumberCellType1.MaximumValue = 999999.99R
        NumberCellType1.MinimumValue = -999999.99R
        NumberCellType1.Separator = ","
        NumberCellType1.ShowSeparator = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.spr_InvoiceList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_InvoiceList_Sheet1.Columns.Get(1).Label = "件数"
        Me.spr_InvoiceList_Sheet1.Columns.Get(1).Resizable = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_InvoiceList_Sheet1.Columns.Get(1).Width = 31.0!
        Me.spr_InvoiceList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_InvoiceList_Sheet1.Columns.Get(2).Label = "提供年月"
        Me.spr_InvoiceList_Sheet1.Columns.Get(2).Locked = False
        Me.spr_InvoiceList_Sheet1.Columns.Get(2).Resizable = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_InvoiceList_Sheet1.Columns.Get(2).Width = 76.0!
        CurrencyCellType1.MaximumValue = New Decimal(New Integer() {276447231, 23283, 0, 131072})
        CurrencyCellType1.MinimumValue = New Decimal(New Integer() {276447231, 23283, 0, -2147352576})
        CurrencyCellType1.Separator = ","
        CurrencyCellType1.ShowCurrencySymbol = False
        CurrencyCellType1.ShowSeparator = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(3).CellType = CurrencyCellType1
        Me.spr_InvoiceList_Sheet1.Columns.Get(3).Label = "保険"
        Me.spr_InvoiceList_Sheet1.Columns.Get(3).Resizable = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_InvoiceList_Sheet1.Columns.Get(3).Width = 70.0!
        CurrencyCellType2.MaximumValue = New Decimal(New Integer() {276447231, 23283, 0, 131072})
        CurrencyCellType2.MinimumValue = New Decimal(New Integer() {276447231, 23283, 0, -2147352576})
        CurrencyCellType2.Separator = ","
        CurrencyCellType2.ShowCurrencySymbol = False
        CurrencyCellType2.ShowSeparator = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(4).CellType = CurrencyCellType2
        Me.spr_InvoiceList_Sheet1.Columns.Get(4).Label = "公費"
        Me.spr_InvoiceList_Sheet1.Columns.Get(4).Resizable = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_InvoiceList_Sheet1.Columns.Get(4).Width = 70.0!
        CurrencyCellType3.MaximumValue = New Decimal(New Integer() {276447231, 23283, 0, 131072})
        CurrencyCellType3.MinimumValue = New Decimal(New Integer() {276447231, 23283, 0, -2147352576})
        CurrencyCellType3.Separator = ","
        CurrencyCellType3.ShowCurrencySymbol = False
        CurrencyCellType3.ShowSeparator = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(5).CellType = CurrencyCellType3
        Me.spr_InvoiceList_Sheet1.Columns.Get(5).Label = "保険"
        Me.spr_InvoiceList_Sheet1.Columns.Get(5).Resizable = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CurrencyCellType4.MaximumValue = New Decimal(New Integer() {276447231, 23283, 0, 131072})
        CurrencyCellType4.MinimumValue = New Decimal(New Integer() {276447231, 23283, 0, -2147352576})
        CurrencyCellType4.Separator = ","
        CurrencyCellType4.ShowCurrencySymbol = False
        CurrencyCellType4.ShowSeparator = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(6).CellType = CurrencyCellType4
        Me.spr_InvoiceList_Sheet1.Columns.Get(6).Label = "公費"
        Me.spr_InvoiceList_Sheet1.Columns.Get(6).Resizable = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CurrencyCellType5.MaximumValue = New Decimal(New Integer() {276447231, 23283, 0, 131072})
        CurrencyCellType5.MinimumValue = New Decimal(New Integer() {276447231, 23283, 0, -2147352576})
        CurrencyCellType5.Separator = ","
        CurrencyCellType5.ShowCurrencySymbol = False
        CurrencyCellType5.ShowSeparator = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(7).CellType = CurrencyCellType5
        Me.spr_InvoiceList_Sheet1.Columns.Get(7).Label = "保険"
        Me.spr_InvoiceList_Sheet1.Columns.Get(7).Resizable = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CurrencyCellType6.MaximumValue = New Decimal(New Integer() {276447231, 23283, 0, 131072})
        CurrencyCellType6.MinimumValue = New Decimal(New Integer() {276447231, 23283, 0, -2147352576})
        CurrencyCellType6.Separator = ","
        CurrencyCellType6.ShowCurrencySymbol = False
        CurrencyCellType6.ShowSeparator = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(8).CellType = CurrencyCellType6
        Me.spr_InvoiceList_Sheet1.Columns.Get(8).Label = "公費"
        Me.spr_InvoiceList_Sheet1.Columns.Get(8).Resizable = True
        Me.spr_InvoiceList_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_InvoiceList_Sheet1.Columns.Get(9).Visible = False
        Me.spr_InvoiceList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_InvoiceList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_InvoiceList_Sheet1.RowHeader.Visible = False
        Me.spr_InvoiceList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_InvoiceList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_InvoiceList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_InvoiceList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_InvoiceList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_Print, Me.tlb_btn_PrintInvoiceList, Me.tlb_Sep2})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(0, 0)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(814, 56)
        Me.tlb_Menu.TabIndex = 12
        Me.tlb_Menu.TabStop = True
        '
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.ImageIndex = 5
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "      戻る      "
        '
        'tlb_Sep1
        '
        Me.tlb_Sep1.Name = "tlb_Sep1"
        Me.tlb_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Print
        '
        Me.tlb_btn_Print.ImageIndex = 6
        Me.tlb_btn_Print.Name = "tlb_btn_Print"
        Me.tlb_btn_Print.Text = "様式第一"
        '
        'tlb_btn_PrintInvoiceList
        '
        Me.tlb_btn_PrintInvoiceList.ImageIndex = 6
        Me.tlb_btn_PrintInvoiceList.Name = "tlb_btn_PrintInvoiceList"
        Me.tlb_btn_PrintInvoiceList.Text = "請求内容一覧"
        '
        'tlb_Sep2
        '
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        Me.ImageList1.Images.SetKeyName(5, "Meu1")
        Me.ImageList1.Images.SetKeyName(6, "Meu5")
        '
        'btn_Cancellation
        '
        Me.btn_Cancellation.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Cancellation.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btn_Cancellation.Image = CType(resources.GetObject("btn_Cancellation.Image"), System.Drawing.Image)
        Me.btn_Cancellation.Location = New System.Drawing.Point(577, 394)
        Me.btn_Cancellation.Name = "btn_Cancellation"
        Me.btn_Cancellation.Size = New System.Drawing.Size(33, 33)
        Me.btn_Cancellation.TabIndex = 11
        Me.btn_Cancellation.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Cancellation.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(5, 211)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 20)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "再審査申立書"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ReexaminationCnt
        '
        Me.lbl_ReexaminationCnt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ReexaminationCnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ReexaminationCnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ReexaminationCnt.Location = New System.Drawing.Point(93, 211)
        Me.lbl_ReexaminationCnt.Name = "lbl_ReexaminationCnt"
        Me.lbl_ReexaminationCnt.Size = New System.Drawing.Size(38, 20)
        Me.lbl_ReexaminationCnt.TabIndex = 5
        Me.lbl_ReexaminationCnt.Text = "0"
        Me.lbl_ReexaminationCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(137, 193)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 14)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "件"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(5, 189)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 20)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "給付管理票"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_BenefitCnt
        '
        Me.lbl_BenefitCnt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_BenefitCnt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BenefitCnt.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_BenefitCnt.Location = New System.Drawing.Point(93, 189)
        Me.lbl_BenefitCnt.Name = "lbl_BenefitCnt"
        Me.lbl_BenefitCnt.Size = New System.Drawing.Size(38, 20)
        Me.lbl_BenefitCnt.TabIndex = 2
        Me.lbl_BenefitCnt.Text = "0"
        Me.lbl_BenefitCnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'spr_InvoiceList
        '
        Me.spr_InvoiceList.AccessibleDescription = "spr_InvoiceList, Sheet1, Row 0, Column 0, "
        Me.spr_InvoiceList.AllowUserZoom = False
        Me.spr_InvoiceList.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.spr_InvoiceList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_InvoiceList.FocusRenderer = DefaultFocusIndicatorRenderer3
        Me.spr_InvoiceList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_InvoiceList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spr_InvoiceList.Location = New System.Drawing.Point(5, 20)
        Me.spr_InvoiceList.Name = "spr_InvoiceList"
        NamedStyle23.BackColor = System.Drawing.SystemColors.Control
        NamedStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle23.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle23.NoteIndicatorColor = System.Drawing.Color.Red
        ColumnHeaderRenderer6.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer6.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer6.Name = ""
        ColumnHeaderRenderer6.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer6.TextRotationAngle = 0
        NamedStyle23.Renderer = ColumnHeaderRenderer6
        NamedStyle23.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle24.BackColor = System.Drawing.SystemColors.Control
        NamedStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle24.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle24.NoteIndicatorColor = System.Drawing.Color.Red
        RowHeaderRenderer6.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer6.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer6.Name = ""
        RowHeaderRenderer6.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer6.TextRotationAngle = 0
        NamedStyle24.Renderer = RowHeaderRenderer6
        NamedStyle24.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle25.BackColor = System.Drawing.SystemColors.Control
        NamedStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle25.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle25.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle25.Renderer = CornerRenderer2
        NamedStyle25.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle26.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle26.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer19.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer19.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer19.Name = ""
        EnhancedColumnHeaderRenderer19.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer19.TextRotationAngle = 0
        NamedStyle26.Renderer = EnhancedColumnHeaderRenderer19
        NamedStyle26.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle27.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle27.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle27.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer20.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer20.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer20.Name = ""
        EnhancedColumnHeaderRenderer20.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer20.TextRotationAngle = 0
        NamedStyle27.Renderer = EnhancedColumnHeaderRenderer20
        NamedStyle27.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle28.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle28.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle28.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle28.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedRowHeaderRenderer10.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer10.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer10.Name = ""
        EnhancedRowHeaderRenderer10.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer10.TextRotationAngle = 0
        NamedStyle28.Renderer = EnhancedRowHeaderRenderer10
        NamedStyle28.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle29.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle29.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle29.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle29.Renderer = EnhancedCornerRenderer2
        NamedStyle29.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle30.BackColor = System.Drawing.SystemColors.Window
        NamedStyle30.CellType = GeneralCellType2
        NamedStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle30.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle30.Renderer = GeneralCellType2
        Me.spr_InvoiceList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle23, NamedStyle24, NamedStyle25, NamedStyle26, NamedStyle27, NamedStyle28, NamedStyle29, NamedStyle30})
        Me.spr_InvoiceList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_InvoiceList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_InvoiceList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_InvoiceList_Sheet1})
        Me.spr_InvoiceList.Size = New System.Drawing.Size(528, 166)
        NamedStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle31.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle31.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle31.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer21.Name = ""
        EnhancedColumnHeaderRenderer21.TextRotationAngle = 0
        NamedStyle31.Renderer = EnhancedColumnHeaderRenderer21
        NamedStyle31.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CustomSkin1.ColumnFooterDefaultStyle = NamedStyle31
        NamedStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle32.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle32.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer22.Name = ""
        EnhancedColumnHeaderRenderer22.TextRotationAngle = 0
        NamedStyle32.Renderer = EnhancedColumnHeaderRenderer22
        NamedStyle32.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CustomSkin1.ColumnHeaderDefaultStyle = NamedStyle32
        NamedStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle33.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle33.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle33.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle33.Renderer = EnhancedCornerRenderer3
        NamedStyle33.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CustomSkin1.CornerDefaultStyle = NamedStyle33
        NamedStyle34.BackColor = System.Drawing.SystemColors.Window
        NamedStyle34.CellType = GeneralCellType3
        NamedStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle34.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle34.Renderer = GeneralCellType3
        CustomSkin1.DefaultStyle = NamedStyle34
        CustomSkin1.FocusRenderer = DefaultFocusIndicatorRenderer3
        EnhancedInterfaceRenderer2.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer2.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer2.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        CustomSkin1.InterfaceRenderer = EnhancedInterfaceRenderer2
        CustomSkin1.Name = "CustomSkin1"
        NamedStyle35.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle35.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle35.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle35.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedRowHeaderRenderer11.Name = ""
        EnhancedRowHeaderRenderer11.TextRotationAngle = 0
        NamedStyle35.Renderer = EnhancedRowHeaderRenderer11
        NamedStyle35.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CustomSkin1.RowHeaderDefaultStyle = NamedStyle35
        CustomSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer2
        CustomSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_InvoiceList.Skin = CustomSkin1
        Me.spr_InvoiceList.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.lbl_ReexaminationCnt)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.lbl_BenefitCnt)
        Me.GroupBox3.Controls.Add(Me.spr_InvoiceList)
        Me.GroupBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(273, 67)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(536, 240)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "送付ファイル作成対象データ"
        '
        'GcTabPage1
        '
        Me.GcTabPage1.Controls.Add(Me.AxWebBrowser1)
        Me.GcTabPage1.Location = New System.Drawing.Point(4, 23)
        Me.GcTabPage1.Name = "GcTabPage1"
        Me.GcTabPage1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GcTabPage1.Size = New System.Drawing.Size(257, 531)
        Me.GcTabPage1.TabIndex = 0
        Me.GcTabPage1.Text = "入力のヒント"
        '
        'AxWebBrowser1
        '
        Me.AxWebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxWebBrowser1.Enabled = True
        Me.AxWebBrowser1.Location = New System.Drawing.Point(3, 3)
        Me.AxWebBrowser1.OcxState = CType(resources.GetObject("AxWebBrowser1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWebBrowser1.Size = New System.Drawing.Size(251, 525)
        Me.AxWebBrowser1.TabIndex = 0
        Me.AxWebBrowser1.TabStop = False
        '
        'tab_p_Jigyosyo
        '
        Me.tab_p_Jigyosyo.BackgroundImage = CType(resources.GetObject("tab_p_Jigyosyo.BackgroundImage"), System.Drawing.Image)
        Me.tab_p_Jigyosyo.Controls.Add(Me.spr_Jigyosyo)
        Me.tab_p_Jigyosyo.Location = New System.Drawing.Point(4, 23)
        Me.tab_p_Jigyosyo.Name = "tab_p_Jigyosyo"
        Me.tab_p_Jigyosyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tab_p_Jigyosyo.Size = New System.Drawing.Size(257, 531)
        Me.tab_p_Jigyosyo.TabIndex = 1
        Me.tab_p_Jigyosyo.Text = "事業所一覧"
        '
        'spr_Jigyosyo
        '
        Me.spr_Jigyosyo.AccessibleDescription = "spr_Jigyosyo, Sheet1, Row 0, Column 0, "
        Me.spr_Jigyosyo.AllowUserZoom = False
        Me.spr_Jigyosyo.BackColor = System.Drawing.SystemColors.Control
        Me.spr_Jigyosyo.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Jigyosyo.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_Jigyosyo.Location = New System.Drawing.Point(3, 3)
        Me.spr_Jigyosyo.Name = "spr_Jigyosyo"
        NamedStyle36.BackColor = System.Drawing.SystemColors.Control
        NamedStyle36.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle36.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle36.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle36.Renderer = ColumnHeaderRenderer1
        NamedStyle36.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle37.BackColor = System.Drawing.SystemColors.Control
        NamedStyle37.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle37.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle37.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle37.Renderer = RowHeaderRenderer1
        NamedStyle37.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle38.BackColor = System.Drawing.SystemColors.Control
        NamedStyle38.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle38.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle38.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle38.Renderer = CornerRenderer3
        NamedStyle38.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle39.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle39.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle39.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle39.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle39.Renderer = EnhancedColumnHeaderRenderer2
        NamedStyle39.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle40.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle40.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle40.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle40.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle40.Renderer = EnhancedColumnHeaderRenderer1
        NamedStyle40.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle41.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle41.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle41.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle41.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle41.Renderer = EnhancedRowHeaderRenderer1
        NamedStyle41.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle42.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle42.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle42.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle42.Renderer = EnhancedCornerRenderer4
        NamedStyle42.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle43.BackColor = System.Drawing.SystemColors.Window
        NamedStyle43.CellType = GeneralCellType4
        NamedStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle43.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle43.Renderer = GeneralCellType4
        Me.spr_Jigyosyo.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle36, NamedStyle37, NamedStyle38, NamedStyle39, NamedStyle40, NamedStyle41, NamedStyle42, NamedStyle43})
        Me.spr_Jigyosyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_Jigyosyo.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Jigyosyo.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.spr_Jigyosyo.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Cells
        Me.spr_Jigyosyo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Jigyosyo_Sheet1})
        Me.spr_Jigyosyo.Size = New System.Drawing.Size(250, 526)
        CustomSkin3.ColumnFooterDefaultStyle = NamedStyle40
        CustomSkin3.ColumnHeaderDefaultStyle = NamedStyle39
        CustomSkin3.CornerDefaultStyle = NamedStyle42
        CustomSkin3.DefaultStyle = NamedStyle43
        CustomSkin3.FocusRenderer = DefaultFocusIndicatorRenderer1
        EnhancedInterfaceRenderer3.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer3.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer3.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer3.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer3.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer3.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer3.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        CustomSkin3.InterfaceRenderer = EnhancedInterfaceRenderer3
        CustomSkin3.Name = "CustomSkin1"
        CustomSkin3.RowHeaderDefaultStyle = NamedStyle41
        CustomSkin3.ScrollBarRenderer = EnhancedScrollBarRenderer3
        CustomSkin3.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_Jigyosyo.Skin = CustomSkin3
        Me.spr_Jigyosyo.TabIndex = 0
        '
        'spr_Jigyosyo_Sheet1
        '
        Me.spr_Jigyosyo_Sheet1.Reset()
        Me.spr_Jigyosyo_Sheet1.SheetName = "Sheet1"
        Me.spr_Jigyosyo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_Jigyosyo_Sheet1.ColumnCount = 2
        Me.spr_Jigyosyo_Sheet1.RowCount = 0
        Me.spr_Jigyosyo_Sheet1.ActiveColumnIndex = -1
        Me.spr_Jigyosyo_Sheet1.ActiveRowIndex = -1
        Me.spr_Jigyosyo_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_Jigyosyo_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "事業所番号"
        Me.spr_Jigyosyo_Sheet1.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Jigyosyo_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "事業所名称"
        TextCellType1.MaxLength = 10
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).Label = "事業所番号"
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).Locked = True
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).Width = 74.0!
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).Label = "事業所名称"
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).Locked = True
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).Width = 228.0!
        Me.spr_Jigyosyo_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_Jigyosyo_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_Jigyosyo_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_Jigyosyo_Sheet1.RowHeader.Columns.Get(0).Width = 27.0!
        Me.spr_Jigyosyo_Sheet1.RowHeader.Visible = False
        Me.spr_Jigyosyo_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_Jigyosyo_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_Jigyosyo_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_Jigyosyo_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_Jigyosyo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tab_Guide
        '
        Me.tab_Guide.Location = New System.Drawing.Point(0, 67)
        Me.tab_Guide.Name = "tab_Guide"
        Me.tab_Guide.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, GrapeCity.Win.Containers.VisualStyle.Custom, CType((GrapeCity.Win.Containers.TabNavigatorType.Spin Or GrapeCity.Win.Containers.TabNavigatorType.DropDownList), GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_Guide.Size = New System.Drawing.Size(270, 558)
        Me.tab_Guide.SizeMode = GrapeCity.Win.Containers.TabSizeMode.FillToRight
        Me.tab_Guide.TabIndex = 13
        Me.tab_Guide.TabPages.Add(Me.tab_p_Guide)
        Me.tab_Guide.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.None, GrapeCity.Win.Common.TextHAlign.Left, GrapeCity.Win.Common.TextVAlign.Top, GrapeCity.Win.Common.ImageAlign.Left, GrapeCity.Win.Common.TextWrapMode.NoWrap, GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 18))
        Me.tab_Guide.TransparentBackground = True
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
        'SenderPrepareControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.tab_Guide)
        Me.Controls.Add(Me.grp_File)
        Me.Controls.Add(Me.btn_SendAction)
        Me.Controls.Add(Me.grp_Denso)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Controls.Add(Me.btn_Cancellation)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(105, 0)
        Me.Name = "SenderPrepareControl"
        Me.Size = New System.Drawing.Size(814, 628)
        Me.grp_File.ResumeLayout(False)
        CType(Me.icmb_Transmission, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Drive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_ClaimMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_FilePath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_SendAfter_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_SendAfter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Denso.ResumeLayout(False)
        CType(Me.icmb_SelectSeikyuMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_InvoiceList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_InvoiceList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GcTabPage1.ResumeLayout(False)
        CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_Jigyosyo.ResumeLayout(False)
        CType(Me.spr_Jigyosyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Jigyosyo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tab_Guide, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Guide.ResumeLayout(False)
        Me.tab_p_Guide.ResumeLayout(False)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
