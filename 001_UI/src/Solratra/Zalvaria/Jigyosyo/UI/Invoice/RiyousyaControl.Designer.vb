Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RiyousyaControl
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
        Me.components = New System.ComponentModel.Container
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim ColumnHeaderDefaultStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim RowHeaderDefaultStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim CornerDefaultStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim ColumnHeaderEnhancedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim ColumnFooterEnhancedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim RowHeaderEnhancedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim CornerEnhancedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim DataAreaDefaultStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RiyousyaControl))
        Dim CustomSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Me.icmb_Youshiki = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.btn_Settei = New System.Windows.Forms.Button
        Me.btn_Reset = New System.Windows.Forms.Button
        Me.lbl_Teikyo = New System.Windows.Forms.Label
        Me.lbl_SakuseiYoushiki = New System.Windows.Forms.Label
        Me.grp_SakuseiYoushiki = New System.Windows.Forms.GroupBox
        Me.btn_Kakutei = New System.Windows.Forms.Button
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.tlb_Sep5 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Print = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep4 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_BatchPrint = New System.Windows.Forms.ToolBarButton
        Me.idt_Date = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.grp_TeikyoNengetsu = New System.Windows.Forms.GroupBox
        Me.tlb_Sep6 = New System.Windows.Forms.ToolBarButton
        Me.icmb_Hyoji = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage
        Me.lbl_Ninzu = New System.Windows.Forms.Label
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.tab_p_CreationInfo = New GrapeCity.Win.Containers.GcTabPage
        Me.lbl_GuideKoumoku1 = New System.Windows.Forms.Label
        Me.lbl_GuideKoumoku2 = New System.Windows.Forms.Label
        Me.lbl_Guide = New System.Windows.Forms.Label
        Me.lbl_Guide2 = New System.Windows.Forms.Label
        Me.lbl_Guide3 = New System.Windows.Forms.Label
        Me.lbl_GuideImportant = New System.Windows.Forms.Label
        Me.lbl_Count = New System.Windows.Forms.Label
        Me.tab_Info = New GrapeCity.Win.Containers.GcTabControl
        Me.gtab_p3_Ka = New GrapeCity.Win.Containers.GcTabPage
        Me.gtab_p4_Sa = New GrapeCity.Win.Containers.GcTabPage
        Me.gtab_p5_Ta = New GrapeCity.Win.Containers.GcTabPage
        Me.gtab_p6_Na = New GrapeCity.Win.Containers.GcTabPage
        Me.gtab_p7_Ha = New GrapeCity.Win.Containers.GcTabPage
        Me.gtab_p8_Ma = New GrapeCity.Win.Containers.GcTabPage
        Me.gtab_p2_A = New GrapeCity.Win.Containers.GcTabPage
        Me.grp_Riyousya = New System.Windows.Forms.GroupBox
        Me.spr_List = New FarPoint.Win.Spread.FpSpread
        Me.spr_List_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.gtab_AkasatanaSort = New GrapeCity.Win.Containers.GcTabControl
        Me.gtab_p1_All = New GrapeCity.Win.Containers.GcTabPage
        Me.gtab_p9_Ya = New GrapeCity.Win.Containers.GcTabPage
        Me.gtab_p10_Ra = New GrapeCity.Win.Containers.GcTabPage
        Me.gtab_p11_Wa = New GrapeCity.Win.Containers.GcTabPage
        Me.gtab_p12_Option = New GrapeCity.Win.Containers.GcTabPage
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep3 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Open = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Combo1 = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator
        CType(Me.icmb_Youshiki, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_SakuseiYoushiki.SuspendLayout()
        CType(Me.idt_Date, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TeikyoNengetsu.SuspendLayout()
        CType(Me.icmb_Hyoji, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_Guide.SuspendLayout()
        Me.tab_p_CreationInfo.SuspendLayout()
        Me.tab_Info.SuspendLayout()
        Me.grp_Riyousya.SuspendLayout()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gtab_AkasatanaSort.SuspendLayout()
        CType(Me.Combo1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'icmb_Youshiki
        '
        Me.icmb_Youshiki.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Youshiki.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Youshiki.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Youshiki.DropDown.AllowResize = False
        Me.icmb_Youshiki.DropDownMaxHeight = 98
        Me.icmb_Youshiki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Youshiki.Enabled = False
        Me.icmb_Youshiki.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Popup
        Me.icmb_Youshiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Youshiki.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Youshiki.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Youshiki.ListHeaderPane.Height = 19
        Me.icmb_Youshiki.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_Youshiki.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_Youshiki.Location = New System.Drawing.Point(74, 16)
        Me.icmb_Youshiki.Name = "icmb_Youshiki"
        Me.icmb_Youshiki.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.icmb_Youshiki.Size = New System.Drawing.Size(162, 20)
        Me.icmb_Youshiki.TabIndex = 1
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Enabled = False
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'btn_Settei
        '
        Me.btn_Settei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Settei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Settei.Location = New System.Drawing.Point(74, 44)
        Me.btn_Settei.Name = "btn_Settei"
        Me.btn_Settei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Settei.TabIndex = 2
        Me.btn_Settei.Text = "設定"
        '
        'btn_Reset
        '
        Me.btn_Reset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Reset.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Reset.Location = New System.Drawing.Point(158, 44)
        Me.btn_Reset.Name = "btn_Reset"
        Me.btn_Reset.Size = New System.Drawing.Size(80, 25)
        Me.btn_Reset.TabIndex = 3
        Me.btn_Reset.Text = "リセット"
        '
        'lbl_Teikyo
        '
        Me.lbl_Teikyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Teikyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Teikyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Teikyo.Location = New System.Drawing.Point(10, 16)
        Me.lbl_Teikyo.Name = "lbl_Teikyo"
        Me.lbl_Teikyo.Size = New System.Drawing.Size(64, 20)
        Me.lbl_Teikyo.TabIndex = 0
        Me.lbl_Teikyo.Text = "提供年月"
        Me.lbl_Teikyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_SakuseiYoushiki
        '
        Me.lbl_SakuseiYoushiki.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SakuseiYoushiki.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SakuseiYoushiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SakuseiYoushiki.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SakuseiYoushiki.Location = New System.Drawing.Point(10, 16)
        Me.lbl_SakuseiYoushiki.Name = "lbl_SakuseiYoushiki"
        Me.lbl_SakuseiYoushiki.Size = New System.Drawing.Size(64, 20)
        Me.lbl_SakuseiYoushiki.TabIndex = 0
        Me.lbl_SakuseiYoushiki.Text = "作成様式"
        Me.lbl_SakuseiYoushiki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_SakuseiYoushiki
        '
        Me.grp_SakuseiYoushiki.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_SakuseiYoushiki.Controls.Add(Me.icmb_Youshiki)
        Me.grp_SakuseiYoushiki.Controls.Add(Me.lbl_SakuseiYoushiki)
        Me.grp_SakuseiYoushiki.Controls.Add(Me.btn_Kakutei)
        Me.grp_SakuseiYoushiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_SakuseiYoushiki.Location = New System.Drawing.Point(6, 94)
        Me.grp_SakuseiYoushiki.Name = "grp_SakuseiYoushiki"
        Me.grp_SakuseiYoushiki.Size = New System.Drawing.Size(246, 82)
        Me.grp_SakuseiYoushiki.TabIndex = 1
        Me.grp_SakuseiYoushiki.TabStop = False
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(158, 44)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Kakutei.TabIndex = 2
        Me.btn_Kakutei.Text = "作成"
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.Hidden
        '
        'tlb_Sep5
        '
        Me.tlb_Sep5.Name = "tlb_Sep5"
        Me.tlb_Sep5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Print
        '
        Me.tlb_btn_Print.ImageIndex = 1
        Me.tlb_btn_Print.Name = "tlb_btn_Print"
        Me.tlb_btn_Print.Text = "印刷"
        '
        'tlb_Sep4
        '
        Me.tlb_Sep4.Name = "tlb_Sep4"
        Me.tlb_Sep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_BatchPrint
        '
        Me.tlb_btn_BatchPrint.ImageIndex = 1
        Me.tlb_btn_BatchPrint.Name = "tlb_btn_BatchPrint"
        Me.tlb_btn_BatchPrint.Text = "一括印刷"
        '
        'idt_Date
        '
        Me.idt_Date.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_Date.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_Date.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        Me.idt_Date.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3})
        Me.idt_Date.DropDown.AllowDrop = False
        Me.idt_Date.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        Me.idt_Date.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3})
        Me.idt_Date.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.idt_Date.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_Date.HighlightText = GrapeCity.Win.Editors.HighlightText.Input
        Me.idt_Date.Location = New System.Drawing.Point(74, 16)
        Me.idt_Date.Name = "idt_Date"
        Me.GcShortcut1.SetShortcuts(Me.idt_Date, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_Date}, New String() {"ShortcutClear"}))
        Me.idt_Date.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.idt_Date.Size = New System.Drawing.Size(80, 20)
        Me.idt_Date.TabIndex = 1
        ValueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Full
        Me.GcDateValidator1.GetValidateActions(Me.idt_Date).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        Me.GcDateValidator1.GetValidateItems(Me.idt_Date).AddRange(New Object() {InvalidRange1})
        Me.idt_Date.Value = New Date(2005, 10, 31, 19, 36, 0, 0)
        '
        'grp_TeikyoNengetsu
        '
        Me.grp_TeikyoNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TeikyoNengetsu.Controls.Add(Me.idt_Date)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.btn_Settei)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.btn_Reset)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.lbl_Teikyo)
        Me.grp_TeikyoNengetsu.Location = New System.Drawing.Point(6, 4)
        Me.grp_TeikyoNengetsu.Name = "grp_TeikyoNengetsu"
        Me.grp_TeikyoNengetsu.Size = New System.Drawing.Size(246, 82)
        Me.grp_TeikyoNengetsu.TabIndex = 0
        Me.grp_TeikyoNengetsu.TabStop = False
        '
        'tlb_Sep6
        '
        Me.tlb_Sep6.Name = "tlb_Sep6"
        Me.tlb_Sep6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'icmb_Hyoji
        '
        Me.icmb_Hyoji.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Hyoji.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Hyoji.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Hyoji.DropDown.AllowResize = False
        Me.icmb_Hyoji.DropDownMaxHeight = 98
        Me.icmb_Hyoji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Hyoji.Enabled = False
        Me.icmb_Hyoji.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Popup
        Me.icmb_Hyoji.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Hyoji.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Hyoji.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Hyoji.ListHeaderPane.Height = 19
        Me.icmb_Hyoji.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_Hyoji.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_Hyoji.Location = New System.Drawing.Point(6, 16)
        Me.icmb_Hyoji.Name = "icmb_Hyoji"
        Me.icmb_Hyoji.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Hyoji.Size = New System.Drawing.Size(181, 20)
        Me.icmb_Hyoji.TabIndex = 0
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Enabled = False
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Enabled = True
        Me.WebBrowser.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser.Size = New System.Drawing.Size(251, 531)
        Me.WebBrowser.TabIndex = 0
        Me.WebBrowser.TabStop = False
        '
        'tab_p_Guide
        '
        Me.tab_p_Guide.Controls.Add(Me.WebBrowser)
        Me.tab_p_Guide.Location = New System.Drawing.Point(4, 21)
        Me.tab_p_Guide.Name = "tab_p_Guide"
        Me.tab_p_Guide.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_p_Guide.Size = New System.Drawing.Size(257, 537)
        Me.tab_p_Guide.TabIndex = 0
        Me.tab_p_Guide.Text = "入力のヒント"
        '
        'lbl_Ninzu
        '
        Me.lbl_Ninzu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Ninzu.Location = New System.Drawing.Point(381, 19)
        Me.lbl_Ninzu.Name = "lbl_Ninzu"
        Me.lbl_Ninzu.Size = New System.Drawing.Size(91, 16)
        Me.lbl_Ninzu.TabIndex = 4
        Me.lbl_Ninzu.Text = "作成対象人数："
        Me.lbl_Ninzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tab_p_CreationInfo
        '
        Me.tab_p_CreationInfo.Controls.Add(Me.grp_TeikyoNengetsu)
        Me.tab_p_CreationInfo.Controls.Add(Me.grp_SakuseiYoushiki)
        Me.tab_p_CreationInfo.Controls.Add(Me.lbl_GuideKoumoku1)
        Me.tab_p_CreationInfo.Controls.Add(Me.lbl_GuideKoumoku2)
        Me.tab_p_CreationInfo.Controls.Add(Me.lbl_Guide)
        Me.tab_p_CreationInfo.Controls.Add(Me.lbl_Guide2)
        Me.tab_p_CreationInfo.Controls.Add(Me.lbl_Guide3)
        Me.tab_p_CreationInfo.Controls.Add(Me.lbl_GuideImportant)
        Me.tab_p_CreationInfo.Location = New System.Drawing.Point(4, 21)
        Me.tab_p_CreationInfo.Name = "tab_p_CreationInfo"
        Me.tab_p_CreationInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_p_CreationInfo.Size = New System.Drawing.Size(257, 537)
        Me.tab_p_CreationInfo.TabIndex = 1
        Me.tab_p_CreationInfo.Text = "作成情報"
        '
        'lbl_GuideKoumoku1
        '
        Me.lbl_GuideKoumoku1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GuideKoumoku1.Location = New System.Drawing.Point(10, 306)
        Me.lbl_GuideKoumoku1.Name = "lbl_GuideKoumoku1"
        Me.lbl_GuideKoumoku1.Size = New System.Drawing.Size(20, 28)
        Me.lbl_GuideKoumoku1.TabIndex = 2
        Me.lbl_GuideKoumoku1.Text = "1."
        Me.lbl_GuideKoumoku1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbl_GuideKoumoku1.Visible = False
        '
        'lbl_GuideKoumoku2
        '
        Me.lbl_GuideKoumoku2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GuideKoumoku2.Location = New System.Drawing.Point(10, 334)
        Me.lbl_GuideKoumoku2.Name = "lbl_GuideKoumoku2"
        Me.lbl_GuideKoumoku2.Size = New System.Drawing.Size(20, 18)
        Me.lbl_GuideKoumoku2.TabIndex = 4
        Me.lbl_GuideKoumoku2.Text = "2."
        Me.lbl_GuideKoumoku2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbl_GuideKoumoku2.Visible = False
        '
        'lbl_Guide
        '
        Me.lbl_Guide.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Guide.Location = New System.Drawing.Point(30, 306)
        Me.lbl_Guide.Name = "lbl_Guide"
        Me.lbl_Guide.Size = New System.Drawing.Size(210, 28)
        Me.lbl_Guide.TabIndex = 3
        Me.lbl_Guide.Text = "[提供年月]欄にサービスを提供した年月を設定"
        Me.lbl_Guide.Visible = False
        '
        'lbl_Guide2
        '
        Me.lbl_Guide2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Guide2.Location = New System.Drawing.Point(30, 334)
        Me.lbl_Guide2.Name = "lbl_Guide2"
        Me.lbl_Guide2.Size = New System.Drawing.Size(210, 18)
        Me.lbl_Guide2.TabIndex = 5
        Me.lbl_Guide2.Text = "<設定>ボタンを押下"
        Me.lbl_Guide2.Visible = False
        '
        'lbl_Guide3
        '
        Me.lbl_Guide3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Guide3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Guide3.Location = New System.Drawing.Point(10, 366)
        Me.lbl_Guide3.Name = "lbl_Guide3"
        Me.lbl_Guide3.Size = New System.Drawing.Size(230, 20)
        Me.lbl_Guide3.TabIndex = 6
        Me.lbl_Guide3.Text = "[作成様式]から、様式を選択"
        Me.lbl_Guide3.Visible = False
        '
        'lbl_GuideImportant
        '
        Me.lbl_GuideImportant.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_GuideImportant.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GuideImportant.ForeColor = System.Drawing.Color.Red
        Me.lbl_GuideImportant.Location = New System.Drawing.Point(10, 386)
        Me.lbl_GuideImportant.Name = "lbl_GuideImportant"
        Me.lbl_GuideImportant.Size = New System.Drawing.Size(230, 28)
        Me.lbl_GuideImportant.TabIndex = 7
        Me.lbl_GuideImportant.Text = "事業所台帳（サービス情報）に登録されている様式のみが押下可能"
        Me.lbl_GuideImportant.Visible = False
        '
        'lbl_Count
        '
        Me.lbl_Count.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Count.Location = New System.Drawing.Point(464, 19)
        Me.lbl_Count.Name = "lbl_Count"
        Me.lbl_Count.Size = New System.Drawing.Size(48, 16)
        Me.lbl_Count.TabIndex = 3
        Me.lbl_Count.Text = "999 名"
        Me.lbl_Count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tab_Info
        '
        Me.tab_Info.Location = New System.Drawing.Point(0, 65)
        Me.tab_Info.Name = "tab_Info"
        Me.tab_Info.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, GrapeCity.Win.Containers.VisualStyle.MicrosoftOutlook2003, CType((GrapeCity.Win.Containers.TabNavigatorType.Enabled Or GrapeCity.Win.Containers.TabNavigatorType.MoveTabScroll), GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_Info.Size = New System.Drawing.Size(265, 562)
        Me.tab_Info.SizeMode = GrapeCity.Win.Containers.TabSizeMode.FillToRight
        Me.tab_Info.TabIndex = 4
        Me.tab_Info.TabPages.Add(Me.tab_p_Guide)
        Me.tab_Info.TabPages.Add(Me.tab_p_CreationInfo)
        Me.tab_Info.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.None, GrapeCity.Win.Common.TextHAlign.Left, GrapeCity.Win.Common.TextVAlign.Top, GrapeCity.Win.Common.ImageAlign.MiddleLeft, GrapeCity.Win.Common.TextWrapMode.NoWrap, GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 17))
        Me.tab_Info.TransparentBackground = True
        '
        'gtab_p3_Ka
        '
        Me.gtab_p3_Ka.Location = New System.Drawing.Point(4, 4)
        Me.gtab_p3_Ka.Name = "gtab_p3_Ka"
        Me.gtab_p3_Ka.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p3_Ka.Size = New System.Drawing.Size(504, 494)
        Me.gtab_p3_Ka.TabIndex = 2
        Me.gtab_p3_Ka.Text = "カ"
        '
        'gtab_p4_Sa
        '
        Me.gtab_p4_Sa.Location = New System.Drawing.Point(4, 4)
        Me.gtab_p4_Sa.Name = "gtab_p4_Sa"
        Me.gtab_p4_Sa.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p4_Sa.Size = New System.Drawing.Size(504, 494)
        Me.gtab_p4_Sa.TabIndex = 3
        Me.gtab_p4_Sa.Text = "サ"
        '
        'gtab_p5_Ta
        '
        Me.gtab_p5_Ta.Location = New System.Drawing.Point(4, 4)
        Me.gtab_p5_Ta.Name = "gtab_p5_Ta"
        Me.gtab_p5_Ta.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p5_Ta.Size = New System.Drawing.Size(504, 494)
        Me.gtab_p5_Ta.TabIndex = 4
        Me.gtab_p5_Ta.Text = "タ"
        '
        'gtab_p6_Na
        '
        Me.gtab_p6_Na.Location = New System.Drawing.Point(4, 4)
        Me.gtab_p6_Na.Name = "gtab_p6_Na"
        Me.gtab_p6_Na.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p6_Na.Size = New System.Drawing.Size(504, 494)
        Me.gtab_p6_Na.TabIndex = 5
        Me.gtab_p6_Na.Text = "ナ"
        '
        'gtab_p7_Ha
        '
        Me.gtab_p7_Ha.Location = New System.Drawing.Point(4, 4)
        Me.gtab_p7_Ha.Name = "gtab_p7_Ha"
        Me.gtab_p7_Ha.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p7_Ha.Size = New System.Drawing.Size(504, 494)
        Me.gtab_p7_Ha.TabIndex = 6
        Me.gtab_p7_Ha.Text = "ハ"
        '
        'gtab_p8_Ma
        '
        Me.gtab_p8_Ma.Location = New System.Drawing.Point(4, 4)
        Me.gtab_p8_Ma.Name = "gtab_p8_Ma"
        Me.gtab_p8_Ma.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p8_Ma.Size = New System.Drawing.Size(504, 494)
        Me.gtab_p8_Ma.TabIndex = 7
        Me.gtab_p8_Ma.Text = "マ"
        '
        'gtab_p2_A
        '
        Me.gtab_p2_A.Location = New System.Drawing.Point(4, 4)
        Me.gtab_p2_A.Name = "gtab_p2_A"
        Me.gtab_p2_A.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p2_A.Size = New System.Drawing.Size(504, 494)
        Me.gtab_p2_A.TabIndex = 1
        Me.gtab_p2_A.Text = "ア"
        '
        'grp_Riyousya
        '
        Me.grp_Riyousya.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Riyousya.Controls.Add(Me.lbl_Count)
        Me.grp_Riyousya.Controls.Add(Me.lbl_Ninzu)
        Me.grp_Riyousya.Controls.Add(Me.icmb_Hyoji)
        Me.grp_Riyousya.Controls.Add(Me.spr_List)
        Me.grp_Riyousya.Controls.Add(Me.gtab_AkasatanaSort)
        Me.grp_Riyousya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Riyousya.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Riyousya.Location = New System.Drawing.Point(275, 63)
        Me.grp_Riyousya.Name = "grp_Riyousya"
        Me.grp_Riyousya.Size = New System.Drawing.Size(527, 562)
        Me.grp_Riyousya.TabIndex = 5
        Me.grp_Riyousya.TabStop = False
        Me.grp_Riyousya.Text = "利用者一覧"
        '
        'spr_List
        '
        Me.spr_List.AccessibleDescription = ""
        Me.spr_List.AllowUserZoom = False
        Me.spr_List.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_List.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_List.Enabled = False
        Me.spr_List.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_List.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_List.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.spr_List.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spr_List.Location = New System.Drawing.Point(8, 43)
        Me.spr_List.Name = "spr_List"
        ColumnHeaderDefaultStyle1.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderDefaultStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderDefaultStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnHeaderDefaultStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        ColumnHeaderDefaultStyle1.Renderer = ColumnHeaderRenderer1
        ColumnHeaderDefaultStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RowHeaderDefaultStyle1.BackColor = System.Drawing.SystemColors.Control
        RowHeaderDefaultStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderDefaultStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RowHeaderDefaultStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        RowHeaderDefaultStyle1.Renderer = RowHeaderRenderer1
        RowHeaderDefaultStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CornerDefaultStyle1.BackColor = System.Drawing.SystemColors.Control
        CornerDefaultStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        CornerDefaultStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        CornerDefaultStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        CornerDefaultStyle1.Renderer = CornerRenderer1
        CornerDefaultStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ColumnHeaderEnhancedStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        ColumnHeaderEnhancedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderEnhancedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnHeaderEnhancedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        ColumnHeaderEnhancedStyle1.Renderer = EnhancedColumnHeaderRenderer2
        ColumnHeaderEnhancedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ColumnFooterEnhancedStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        ColumnFooterEnhancedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnFooterEnhancedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnFooterEnhancedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        ColumnFooterEnhancedStyle1.Renderer = EnhancedColumnHeaderRenderer1
        ColumnFooterEnhancedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RowHeaderEnhancedStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        RowHeaderEnhancedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderEnhancedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RowHeaderEnhancedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        RowHeaderEnhancedStyle1.Renderer = EnhancedRowHeaderRenderer1
        RowHeaderEnhancedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CornerEnhancedStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        CornerEnhancedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        CornerEnhancedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        CornerEnhancedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        CornerEnhancedStyle1.Renderer = EnhancedCornerRenderer1
        CornerEnhancedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        DataAreaDefaultStyle1.BackColor = System.Drawing.SystemColors.Window
        DataAreaDefaultStyle1.CellType = GeneralCellType1
        DataAreaDefaultStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataAreaDefaultStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        DataAreaDefaultStyle1.Renderer = GeneralCellType1
        Me.spr_List.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {ColumnHeaderDefaultStyle1, RowHeaderDefaultStyle1, CornerDefaultStyle1, ColumnHeaderEnhancedStyle1, ColumnFooterEnhancedStyle1, RowHeaderEnhancedStyle1, CornerEnhancedStyle1, DataAreaDefaultStyle1})
        Me.spr_List.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_List.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Me.spr_List.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_List_Sheet1})
        Me.spr_List.Size = New System.Drawing.Size(507, 495)
        CustomSkin1.ColumnFooterDefaultStyle = ColumnFooterEnhancedStyle1
        CustomSkin1.ColumnHeaderDefaultStyle = ColumnHeaderEnhancedStyle1
        CustomSkin1.CornerDefaultStyle = CornerEnhancedStyle1
        CustomSkin1.DefaultStyle = DataAreaDefaultStyle1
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
        CustomSkin1.RowHeaderDefaultStyle = RowHeaderEnhancedStyle1
        CustomSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        CustomSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_List.Skin = CustomSkin1
        Me.spr_List.TabIndex = 2
        Me.spr_List.SetActiveViewport(0, -1, -1)
        '
        'spr_List_Sheet1
        '
        Me.spr_List_Sheet1.Reset()
        Me.spr_List_Sheet1.SheetName = "Sheet1"
        Me.spr_List_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_List_Sheet1.ColumnCount = 5
        Me.spr_List_Sheet1.RowCount = 0
        Me.spr_List_Sheet1.RowHeader.ColumnCount = 0
        Me.spr_List_Sheet1.ActiveColumnIndex = -1
        Me.spr_List_Sheet1.ActiveRowIndex = -1
        Me.spr_List_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_List_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "氏名"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "被保険者No."
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "明細書" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "作成済"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "送付ファイル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "作成済"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "CU"
        Me.spr_List_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.spr_List_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.spr_List_Sheet1.Columns.Default.Resizable = False
        Me.spr_List_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_List_Sheet1.Columns.Get(0).Label = "氏名"
        Me.spr_List_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(0).Width = 227.0!
        Me.spr_List_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.spr_List_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(1).Label = "被保険者No."
        Me.spr_List_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(1).Width = 87.0!
        Me.spr_List_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(2).Label = "明細書" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "作成済"
        Me.spr_List_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(3).Label = "送付ファイル" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "作成済"
        Me.spr_List_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(3).Width = 110.0!
        Me.spr_List_Sheet1.Columns.Get(4).Label = "CU"
        Me.spr_List_Sheet1.Columns.Get(4).Visible = False
        Me.spr_List_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_List_Sheet1.Protect = False
        Me.spr_List_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_List_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.spr_List_Sheet1.Rows.Default.Resizable = False
        Me.spr_List_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_List_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_List_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_List_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        '
        'gtab_AkasatanaSort
        '
        Me.gtab_AkasatanaSort.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.gtab_AkasatanaSort.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gtab_AkasatanaSort.Location = New System.Drawing.Point(6, 40)
        Me.gtab_AkasatanaSort.Multiline = True
        Me.gtab_AkasatanaSort.Name = "gtab_AkasatanaSort"
        Me.gtab_AkasatanaSort.Size = New System.Drawing.Size(512, 519)
        Me.gtab_AkasatanaSort.SizeMode = GrapeCity.Win.Containers.TabSizeMode.FillToRight
        Me.gtab_AkasatanaSort.TabIndex = 1
        Me.gtab_AkasatanaSort.TabPages.Add(Me.gtab_p1_All)
        Me.gtab_AkasatanaSort.TabPages.Add(Me.gtab_p2_A)
        Me.gtab_AkasatanaSort.TabPages.Add(Me.gtab_p3_Ka)
        Me.gtab_AkasatanaSort.TabPages.Add(Me.gtab_p4_Sa)
        Me.gtab_AkasatanaSort.TabPages.Add(Me.gtab_p5_Ta)
        Me.gtab_AkasatanaSort.TabPages.Add(Me.gtab_p6_Na)
        Me.gtab_AkasatanaSort.TabPages.Add(Me.gtab_p7_Ha)
        Me.gtab_AkasatanaSort.TabPages.Add(Me.gtab_p8_Ma)
        Me.gtab_AkasatanaSort.TabPages.Add(Me.gtab_p9_Ya)
        Me.gtab_AkasatanaSort.TabPages.Add(Me.gtab_p10_Ra)
        Me.gtab_AkasatanaSort.TabPages.Add(Me.gtab_p11_Wa)
        Me.gtab_AkasatanaSort.TabPages.Add(Me.gtab_p12_Option)
        Me.gtab_AkasatanaSort.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.None, GrapeCity.Win.Common.TextHAlign.Left, GrapeCity.Win.Common.TextVAlign.Top, GrapeCity.Win.Common.ImageAlign.MiddleLeft, GrapeCity.Win.Common.TextWrapMode.NoWrap, GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(46, 17))
        Me.gtab_AkasatanaSort.TextOrientation = GrapeCity.Win.Common.TextOrientation.Horizontal
        '
        'gtab_p1_All
        '
        Me.gtab_p1_All.Location = New System.Drawing.Point(4, 4)
        Me.gtab_p1_All.Name = "gtab_p1_All"
        Me.gtab_p1_All.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p1_All.Size = New System.Drawing.Size(504, 494)
        Me.gtab_p1_All.TabIndex = 0
        Me.gtab_p1_All.Text = "すべて"
        '
        'gtab_p9_Ya
        '
        Me.gtab_p9_Ya.Location = New System.Drawing.Point(4, 4)
        Me.gtab_p9_Ya.Name = "gtab_p9_Ya"
        Me.gtab_p9_Ya.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p9_Ya.Size = New System.Drawing.Size(504, 494)
        Me.gtab_p9_Ya.TabIndex = 8
        Me.gtab_p9_Ya.Text = "ヤ"
        '
        'gtab_p10_Ra
        '
        Me.gtab_p10_Ra.Location = New System.Drawing.Point(4, 4)
        Me.gtab_p10_Ra.Name = "gtab_p10_Ra"
        Me.gtab_p10_Ra.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p10_Ra.Size = New System.Drawing.Size(504, 494)
        Me.gtab_p10_Ra.TabIndex = 9
        Me.gtab_p10_Ra.Text = "ラ"
        '
        'gtab_p11_Wa
        '
        Me.gtab_p11_Wa.Location = New System.Drawing.Point(4, 4)
        Me.gtab_p11_Wa.Name = "gtab_p11_Wa"
        Me.gtab_p11_Wa.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p11_Wa.Size = New System.Drawing.Size(504, 494)
        Me.gtab_p11_Wa.TabIndex = 10
        Me.gtab_p11_Wa.Text = "ワ"
        '
        'gtab_p12_Option
        '
        Me.gtab_p12_Option.Location = New System.Drawing.Point(4, 4)
        Me.gtab_p12_Option.Name = "gtab_p12_Option"
        Me.gtab_p12_Option.Padding = New System.Windows.Forms.Padding(3)
        Me.gtab_p12_Option.Size = New System.Drawing.Size(504, 494)
        Me.gtab_p12_Option.TabIndex = 11
        Me.gtab_p12_Option.Text = "その他"
        '
        'tlb_Sep2
        '
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_New
        '
        Me.tlb_btn_New.ImageIndex = 3
        Me.tlb_btn_New.Name = "tlb_btn_New"
        Me.tlb_btn_New.Text = "新規作成"
        '
        'tlb_Sep1
        '
        Me.tlb_Sep1.Name = "tlb_Sep1"
        Me.tlb_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.ImageIndex = 4
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        '
        'tlb_Sep3
        '
        Me.tlb_Sep3.Name = "tlb_Sep3"
        Me.tlb_Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Open
        '
        Me.tlb_btn_Open.ImageIndex = 7
        Me.tlb_btn_Open.Name = "tlb_btn_Open"
        Me.tlb_btn_Open.Text = "開く"
        '
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.ImageIndex = 0
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "      戻る      "
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_New, Me.tlb_Sep2, Me.tlb_btn_Open, Me.tlb_Sep3, Me.tlb_btn_Delete, Me.tlb_Sep4, Me.tlb_btn_Print, Me.tlb_Sep5, Me.tlb_btn_BatchPrint, Me.tlb_Sep6})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(0, 0)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(814, 56)
        Me.tlb_Menu.TabIndex = 6
        Me.tlb_Menu.TabStop = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "01")
        Me.ImageList1.Images.SetKeyName(1, "05")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "02")
        Me.ImageList1.Images.SetKeyName(4, "04")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "03")
        Me.ImageList1.Images.SetKeyName(8, "Bef0")
        Me.ImageList1.Images.SetKeyName(9, "Bef1")
        Me.ImageList1.Images.SetKeyName(10, "Bef3")
        Me.ImageList1.Images.SetKeyName(11, "Bef4")
        Me.ImageList1.Images.SetKeyName(12, "Bef7")
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(0, 0)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(157, 2)
        Me.Combo1.TabIndex = 3
        Me.Combo1.TabStop = False
        '
        'RiyousyaControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.tab_Info)
        Me.Controls.Add(Me.grp_Riyousya)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Controls.Add(Me.Combo1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "RiyousyaControl"
        Me.Size = New System.Drawing.Size(814, 628)
        CType(Me.icmb_Youshiki, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_SakuseiYoushiki.ResumeLayout(False)
        CType(Me.idt_Date, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TeikyoNengetsu.ResumeLayout(False)
        CType(Me.icmb_Hyoji, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_Guide.ResumeLayout(False)
        Me.tab_p_CreationInfo.ResumeLayout(False)
        Me.tab_Info.ResumeLayout(False)
        Me.grp_Riyousya.ResumeLayout(False)
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gtab_AkasatanaSort.ResumeLayout(False)
        CType(Me.Combo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents icmb_Youshiki As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Settei As System.Windows.Forms.Button
    Friend WithEvents btn_Reset As System.Windows.Forms.Button
    Friend WithEvents lbl_Teikyo As System.Windows.Forms.Label
    Friend WithEvents lbl_SakuseiYoushiki As System.Windows.Forms.Label
    Friend WithEvents grp_SakuseiYoushiki As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents tlb_Sep5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_BatchPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents idt_Date As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents grp_TeikyoNengetsu As System.Windows.Forms.GroupBox
    Friend WithEvents tlb_Sep6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents icmb_Hyoji As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents lbl_Ninzu As System.Windows.Forms.Label
    Friend WithEvents tab_p_CreationInfo As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents lbl_GuideKoumoku1 As System.Windows.Forms.Label
    Friend WithEvents lbl_GuideKoumoku2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Guide As System.Windows.Forms.Label
    Friend WithEvents lbl_Guide2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Guide3 As System.Windows.Forms.Label
    Friend WithEvents lbl_GuideImportant As System.Windows.Forms.Label
    Friend WithEvents lbl_Count As System.Windows.Forms.Label
    Friend WithEvents tab_Info As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents gtab_p3_Ka As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents gtab_p4_Sa As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents gtab_p5_Ta As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents gtab_p6_Na As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents gtab_p7_Ha As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents gtab_p8_Ma As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents gtab_p2_A As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents grp_Riyousya As System.Windows.Forms.GroupBox
    Friend WithEvents spr_List As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_List_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents gtab_AkasatanaSort As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents gtab_p1_All As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents gtab_p9_Ya As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents gtab_p10_Ra As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents gtab_p11_Wa As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents gtab_p12_Option As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Open As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Combo1 As GrapeCity.Win.Editors.GcComboBox

    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
End Class
End Namespace
