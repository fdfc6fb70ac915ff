Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OfficeServiceInfoControl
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
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim EnhancedColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedCornerRenderer2 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate3 As GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate4 As GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate5 As GrapeCity.Win.Editors.ItemTemplate
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberSignDisplayField2 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        EnhancedColumnHeaderRenderer3 = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        EnhancedColumnHeaderRenderer4 = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        EnhancedRowHeaderRenderer2 = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        ItemTemplate1 = New GrapeCity.Win.Editors.ItemTemplate()
        ItemTemplate2 = New GrapeCity.Win.Editors.ItemTemplate()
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
        Dim SpreadSkin1 As FarPoint.Win.Spread.SpreadSkin
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType
        Dim ValueProcess3 As GrapeCity.Win.Editors.ValueProcess
        Dim ValueProcess4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        InvalidRange2 = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        TextCellType4 = New FarPoint.Win.Spread.CellType.TextCellType()
        TextCellType5 = New FarPoint.Win.Spread.CellType.TextCellType()
        TextCellType6 = New FarPoint.Win.Spread.CellType.TextCellType()
        DefaultFocusIndicatorRenderer1 = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        NamedStyle1 = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        NamedStyle2 = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        NamedStyle3 = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        CornerRenderer1 = New FarPoint.Win.Spread.CellType.CornerRenderer()
        NamedStyle4 = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        NamedStyle5 = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        NamedStyle6 = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        NamedStyle7 = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        EnhancedCornerRenderer2 = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer()
        NamedStyle8 = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        GeneralCellType1 = New FarPoint.Win.Spread.CellType.GeneralCellType()
        SpreadSkin1 = New FarPoint.Win.Spread.SpreadSkin()
        EnhancedInterfaceRenderer1 = New FarPoint.Win.Spread.EnhancedInterfaceRenderer()
        EnhancedScrollBarRenderer1 = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        NumberSignDisplayField2 = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        NumberIntegerPartDisplayField2 = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        ValueProcess3 = New GrapeCity.Win.Editors.ValueProcess()
        InvalidRange1 = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(OfficeServiceInfoControl))
        ItemTemplate3 = New GrapeCity.Win.Editors.ItemTemplate()
        ItemTemplate4 = New GrapeCity.Win.Editors.ItemTemplate()
        ItemTemplate5 = New GrapeCity.Win.Editors.ItemTemplate()
        Me.lbl_ServiceStartMonth = New System.Windows.Forms.Label
        Me.icmb_ServiceType = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.icmb_ServiceKind = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_ChiikiKubun = New System.Windows.Forms.Label
        Me.lbl_Waribikiritsu = New System.Windows.Forms.Label
        Me.idt_StartNengetsu = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.lbl_Service = New System.Windows.Forms.Label
        Me.spr_ServiceList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.spr_ServiceList = New FarPoint.Win.Spread.FpSpread
        Me.btn_CareManager = New System.Windows.Forms.Button
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator
        Me.inm_Waribiki = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.grp_ServiceInfo = New System.Windows.Forms.GroupBox
        Me.rdo_SyahukuNasi = New System.Windows.Forms.RadioButton
        Me.btn_Up = New System.Windows.Forms.Button
        Me.grp_SyahukuKeigen = New System.Windows.Forms.GroupBox
        Me.rdo_SyahukuAri = New System.Windows.Forms.RadioButton
        Me.btn_Down = New System.Windows.Forms.Button
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Percent = New System.Windows.Forms.Label
        Me.lbl_Syahuku = New System.Windows.Forms.Label
        Me.icmb_ChiikiKubun = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.grp_Touroku = New System.Windows.Forms.GroupBox
        Me.btn_ChiikiList = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btn_Kijyunhoyiogaku = New System.Windows.Forms.Button
        Me.icmb_Syogukaizen = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Syogukaizen = New System.Windows.Forms.Label
        Me.icmb_TokuteiJigyousyo = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_TokuteiJigyousyo = New System.Windows.Forms.Label
        Me.btn_Delete = New System.Windows.Forms.Button
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_CareManager = New System.Windows.Forms.Label
        CType(Me.icmb_ServiceType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_ServiceKind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_StartNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_ServiceList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Waribiki, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_ServiceInfo.SuspendLayout()
        Me.grp_SyahukuKeigen.SuspendLayout()
        CType(Me.icmb_ChiikiKubun, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Touroku.SuspendLayout()
        CType(Me.icmb_Syogukaizen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_TokuteiJigyousyo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'EnhancedColumnHeaderRenderer3
        '
        EnhancedColumnHeaderRenderer3.Name = "EnhancedColumnHeaderRenderer3"
        EnhancedColumnHeaderRenderer3.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer4
        '
        EnhancedColumnHeaderRenderer4.Name = "EnhancedColumnHeaderRenderer4"
        EnhancedColumnHeaderRenderer4.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer2
        '
        EnhancedRowHeaderRenderer2.Name = "EnhancedRowHeaderRenderer2"
        EnhancedRowHeaderRenderer2.TextRotationAngle = 0
        '
        'lbl_ServiceStartMonth
        '
        Me.lbl_ServiceStartMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceStartMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceStartMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ServiceStartMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceStartMonth.Location = New System.Drawing.Point(5, 46)
        Me.lbl_ServiceStartMonth.Name = "lbl_ServiceStartMonth"
        Me.lbl_ServiceStartMonth.Size = New System.Drawing.Size(82, 20)
        Me.lbl_ServiceStartMonth.TabIndex = 3
        Me.lbl_ServiceStartMonth.Text = "適用開始年月"
        Me.lbl_ServiceStartMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_ServiceType
        '
        Me.icmb_ServiceType.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_ServiceType.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceType.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_ServiceType.DropDown.AllowResize = False
        Me.icmb_ServiceType.DropDownMaxHeight = 98
        Me.icmb_ServiceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ServiceType.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_ServiceType.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_ServiceType.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceType.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_ServiceType.ListHeaderPane.Height = 19
        Me.icmb_ServiceType.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_ServiceType.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_ServiceType.Location = New System.Drawing.Point(88, 14)
        Me.icmb_ServiceType.Name = "icmb_ServiceType"
        Me.icmb_ServiceType.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_ServiceType.Size = New System.Drawing.Size(147, 20)
        Me.icmb_ServiceType.TabIndex = 1
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'icmb_ServiceKind
        '
        Me.icmb_ServiceKind.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_ServiceKind.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceKind.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_ServiceKind.DropDown.AllowResize = False
        Me.icmb_ServiceKind.DropDownMaxHeight = 98
        Me.icmb_ServiceKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ServiceKind.Enabled = False
        Me.icmb_ServiceKind.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_ServiceKind.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_ServiceKind.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceKind.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_ServiceKind.ListHeaderPane.Height = 19
        Me.icmb_ServiceKind.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_ServiceKind.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_ServiceKind.Location = New System.Drawing.Point(236, 14)
        Me.icmb_ServiceKind.Name = "icmb_ServiceKind"
        Me.icmb_ServiceKind.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.icmb_ServiceKind.Size = New System.Drawing.Size(221, 20)
        Me.icmb_ServiceKind.TabIndex = 2
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Enabled = False
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_ChiikiKubun
        '
        Me.lbl_ChiikiKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ChiikiKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ChiikiKubun.Enabled = False
        Me.lbl_ChiikiKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ChiikiKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ChiikiKubun.Location = New System.Drawing.Point(5, 99)
        Me.lbl_ChiikiKubun.Name = "lbl_ChiikiKubun"
        Me.lbl_ChiikiKubun.Size = New System.Drawing.Size(82, 20)
        Me.lbl_ChiikiKubun.TabIndex = 7
        Me.lbl_ChiikiKubun.Text = "地域区分"
        Me.lbl_ChiikiKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Waribikiritsu
        '
        Me.lbl_Waribikiritsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Waribikiritsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Waribikiritsu.Enabled = False
        Me.lbl_Waribikiritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Waribikiritsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Waribikiritsu.Location = New System.Drawing.Point(5, 78)
        Me.lbl_Waribikiritsu.Name = "lbl_Waribikiritsu"
        Me.lbl_Waribikiritsu.Size = New System.Drawing.Size(82, 20)
        Me.lbl_Waribikiritsu.TabIndex = 5
        Me.lbl_Waribikiritsu.Text = "割引率"
        Me.lbl_Waribikiritsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'idt_StartNengetsu
        '
        Me.idt_StartNengetsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_StartNengetsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_StartNengetsu.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        Me.idt_StartNengetsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3})
        Me.idt_StartNengetsu.DropDown.AllowDrop = False
        Me.idt_StartNengetsu.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        Me.idt_StartNengetsu.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3})
        Me.idt_StartNengetsu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.idt_StartNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_StartNengetsu.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_StartNengetsu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.idt_StartNengetsu.Location = New System.Drawing.Point(88, 46)
        Me.idt_StartNengetsu.Name = "idt_StartNengetsu"
        Me.GcShortcut1.SetShortcuts(Me.idt_StartNengetsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_StartNengetsu}, New String() {"Clear"}))
        Me.idt_StartNengetsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.idt_StartNengetsu.Size = New System.Drawing.Size(81, 20)
        Me.idt_StartNengetsu.TabIndex = 4
        ValueProcess4.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcDateValidator1.GetValidateActions(Me.idt_StartNengetsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess4})
        Me.GcDateValidator1.GetValidateItems(Me.idt_StartNengetsu).AddRange(New Object() {InvalidRange2})
        Me.idt_StartNengetsu.Value = Nothing
        '
        'lbl_Service
        '
        Me.lbl_Service.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Service.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Service.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Service.Location = New System.Drawing.Point(5, 14)
        Me.lbl_Service.Name = "lbl_Service"
        Me.lbl_Service.Size = New System.Drawing.Size(83, 20)
        Me.lbl_Service.TabIndex = 0
        Me.lbl_Service.Text = "サービス種類"
        Me.lbl_Service.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spr_ServiceList_Sheet1
        '
        Me.spr_ServiceList_Sheet1.Reset()
        Me.spr_ServiceList_Sheet1.SheetName = "Sheet1"
        Me.spr_ServiceList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_ServiceList_Sheet1.ColumnCount = 7
        Me.spr_ServiceList_Sheet1.RowCount = 0
        Me.spr_ServiceList_Sheet1.ActiveColumnIndex = -1
        Me.spr_ServiceList_Sheet1.ActiveRowIndex = -1
        Me.spr_ServiceList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_ServiceList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ｺｰﾄﾞ"
        Me.spr_ServiceList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "種別"
        Me.spr_ServiceList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "サービス種類"
        Me.spr_ServiceList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "適用開始年月"
        Me.spr_ServiceList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "適用終了年月"
        Me.spr_ServiceList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "割引率"
        Me.spr_ServiceList_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "事業所サービス"
        Me.spr_ServiceList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(0).Label = "ｺｰﾄﾞ"
        Me.spr_ServiceList_Sheet1.Columns.Get(0).Locked = True
        Me.spr_ServiceList_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_ServiceList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(0).Width = 32.0!
        Me.spr_ServiceList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(1).Label = "種別"
        Me.spr_ServiceList_Sheet1.Columns.Get(1).Locked = True
        Me.spr_ServiceList_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_ServiceList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(1).Width = 34.0!
        Me.spr_ServiceList_Sheet1.Columns.Get(2).CellType = TextCellType4
        Me.spr_ServiceList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_ServiceList_Sheet1.Columns.Get(2).Label = "サービス種類"
        Me.spr_ServiceList_Sheet1.Columns.Get(2).Locked = True
        Me.spr_ServiceList_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_ServiceList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(2).Width = 140.0!
        Me.spr_ServiceList_Sheet1.Columns.Get(3).CellType = TextCellType5
        Me.spr_ServiceList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(3).Label = "適用開始年月"
        Me.spr_ServiceList_Sheet1.Columns.Get(3).Locked = True
        Me.spr_ServiceList_Sheet1.Columns.Get(3).Resizable = False
        Me.spr_ServiceList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(3).Width = 85.0!
        Me.spr_ServiceList_Sheet1.Columns.Get(4).CellType = TextCellType6
        Me.spr_ServiceList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(4).Label = "適用終了年月"
        Me.spr_ServiceList_Sheet1.Columns.Get(4).Locked = True
        Me.spr_ServiceList_Sheet1.Columns.Get(4).Resizable = False
        Me.spr_ServiceList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(4).Width = 85.0!
        Me.spr_ServiceList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_ServiceList_Sheet1.Columns.Get(5).Label = "割引率"
        Me.spr_ServiceList_Sheet1.Columns.Get(5).Locked = True
        Me.spr_ServiceList_Sheet1.Columns.Get(5).Resizable = False
        Me.spr_ServiceList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_ServiceList_Sheet1.Columns.Get(5).Width = 45.0!
        Me.spr_ServiceList_Sheet1.Columns.Get(6).Label = "事業所サービス"
        Me.spr_ServiceList_Sheet1.Columns.Get(6).Resizable = False
        Me.spr_ServiceList_Sheet1.Columns.Get(6).Visible = False
        Me.spr_ServiceList_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_ServiceList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_ServiceList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_ServiceList_Sheet1.RowHeader.Visible = False
        Me.spr_ServiceList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_ServiceList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_ServiceList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_ServiceList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_ServiceList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'spr_ServiceList
        '
        Me.spr_ServiceList.AccessibleDescription = "spr_ServiceList, Sheet1, Row 0, Column 0, "
        Me.spr_ServiceList.AllowUserZoom = False
        Me.spr_ServiceList.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_ServiceList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_ServiceList.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_ServiceList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_ServiceList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_ServiceList.Location = New System.Drawing.Point(8, 16)
        Me.spr_ServiceList.Name = "spr_ServiceList"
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
        NamedStyle4.Renderer = EnhancedColumnHeaderRenderer4
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Renderer = EnhancedColumnHeaderRenderer3
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Renderer = EnhancedRowHeaderRenderer2
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Renderer = EnhancedCornerRenderer2
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle8.BackColor = System.Drawing.SystemColors.Window
        NamedStyle8.CellType = GeneralCellType1
        NamedStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Renderer = GeneralCellType1
        Me.spr_ServiceList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.spr_ServiceList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_ServiceList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_ServiceList.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Me.spr_ServiceList.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Rows
        Me.spr_ServiceList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_ServiceList_Sheet1})
        Me.spr_ServiceList.Size = New System.Drawing.Size(442, 185)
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
        Me.spr_ServiceList.Skin = SpreadSkin1
        Me.spr_ServiceList.TabIndex = 0
        Me.spr_ServiceList.SetActiveViewport(0, -1, -1)
        '
        'btn_CareManager
        '
        Me.btn_CareManager.Enabled = False
        Me.btn_CareManager.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_CareManager.Location = New System.Drawing.Point(320, 421)
        Me.btn_CareManager.Name = "btn_CareManager"
        Me.btn_CareManager.Size = New System.Drawing.Size(140, 25)
        Me.btn_CareManager.TabIndex = 23
        Me.btn_CareManager.Text = "ケアマネジャー設定"
        '
        'inm_Waribiki
        '
        Me.inm_Waribiki.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Waribiki.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Waribiki.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {0}
        Me.inm_Waribiki.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField2, NumberIntegerPartDisplayField2})
        Me.inm_Waribiki.DropDown.AllowDrop = False
        Me.inm_Waribiki.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Waribiki.Enabled = False
        Me.inm_Waribiki.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Waribiki.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_Waribiki.Fields.IntegerPart.MaxDigits = 3
        Me.inm_Waribiki.Fields.IntegerPart.MinDigits = 1
        Me.inm_Waribiki.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Waribiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Waribiki.HighlightText = True
        Me.inm_Waribiki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Waribiki.Location = New System.Drawing.Point(88, 78)
        Me.inm_Waribiki.Name = "inm_Waribiki"
        Me.inm_Waribiki.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Waribiki, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Waribiki}, New String() {"SetZero"}))
        Me.inm_Waribiki.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.inm_Waribiki.Size = New System.Drawing.Size(30, 20)
        Me.inm_Waribiki.TabIndex = 6
        ValueProcess3.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Waribiki).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess3})
        InvalidRange1.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        InvalidRange1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Waribiki).AddRange(New Object() {InvalidRange1})
        Me.inm_Waribiki.Value = Nothing
        Me.inm_Waribiki.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Enabled = False
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'grp_ServiceInfo
        '
        Me.grp_ServiceInfo.Controls.Add(Me.spr_ServiceList)
        Me.grp_ServiceInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_ServiceInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_ServiceInfo.Location = New System.Drawing.Point(2, 202)
        Me.grp_ServiceInfo.Name = "grp_ServiceInfo"
        Me.grp_ServiceInfo.Size = New System.Drawing.Size(460, 208)
        Me.grp_ServiceInfo.TabIndex = 20
        Me.grp_ServiceInfo.TabStop = False
        Me.grp_ServiceInfo.Text = "サービス情報"
        '
        'rdo_SyahukuNasi
        '
        Me.rdo_SyahukuNasi.Checked = True
        Me.rdo_SyahukuNasi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_SyahukuNasi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_SyahukuNasi.Location = New System.Drawing.Point(42, 8)
        Me.rdo_SyahukuNasi.Name = "rdo_SyahukuNasi"
        Me.rdo_SyahukuNasi.Size = New System.Drawing.Size(32, 18)
        Me.rdo_SyahukuNasi.TabIndex = 1
        Me.rdo_SyahukuNasi.TabStop = True
        Me.rdo_SyahukuNasi.Text = "無"
        '
        'btn_Up
        '
        Me.btn_Up.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Up.Image = CType(resources.GetObject("btn_Up.Image"), System.Drawing.Image)
        Me.btn_Up.Location = New System.Drawing.Point(246, 163)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(33, 33)
        Me.btn_Up.TabIndex = 21
        '
        'grp_SyahukuKeigen
        '
        Me.grp_SyahukuKeigen.Controls.Add(Me.rdo_SyahukuNasi)
        Me.grp_SyahukuKeigen.Controls.Add(Me.rdo_SyahukuAri)
        Me.grp_SyahukuKeigen.Enabled = False
        Me.grp_SyahukuKeigen.Location = New System.Drawing.Point(88, 115)
        Me.grp_SyahukuKeigen.Name = "grp_SyahukuKeigen"
        Me.grp_SyahukuKeigen.Size = New System.Drawing.Size(81, 29)
        Me.grp_SyahukuKeigen.TabIndex = 10
        Me.grp_SyahukuKeigen.TabStop = False
        '
        'rdo_SyahukuAri
        '
        Me.rdo_SyahukuAri.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_SyahukuAri.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_SyahukuAri.Location = New System.Drawing.Point(6, 8)
        Me.rdo_SyahukuAri.Name = "rdo_SyahukuAri"
        Me.rdo_SyahukuAri.Size = New System.Drawing.Size(42, 18)
        Me.rdo_SyahukuAri.TabIndex = 0
        Me.rdo_SyahukuAri.Text = "有"
        '
        'btn_Down
        '
        Me.btn_Down.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Down.Image = CType(resources.GetObject("btn_Down.Image"), System.Drawing.Image)
        Me.btn_Down.Location = New System.Drawing.Point(134, 163)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(33, 33)
        Me.btn_Down.TabIndex = 19
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        '
        'lbl_Percent
        '
        Me.lbl_Percent.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Percent.Location = New System.Drawing.Point(127, 82)
        Me.lbl_Percent.Name = "lbl_Percent"
        Me.lbl_Percent.Size = New System.Drawing.Size(24, 16)
        Me.lbl_Percent.TabIndex = 12
        Me.lbl_Percent.Text = "％"
        '
        'lbl_Syahuku
        '
        Me.lbl_Syahuku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Syahuku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Syahuku.Enabled = False
        Me.lbl_Syahuku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Syahuku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Syahuku.Location = New System.Drawing.Point(5, 120)
        Me.lbl_Syahuku.Name = "lbl_Syahuku"
        Me.lbl_Syahuku.Size = New System.Drawing.Size(82, 22)
        Me.lbl_Syahuku.TabIndex = 10
        Me.lbl_Syahuku.Text = "社福法人軽減"
        Me.lbl_Syahuku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_ChiikiKubun
        '
        Me.icmb_ChiikiKubun.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_ChiikiKubun.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ChiikiKubun.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_ChiikiKubun.DropDown.AllowResize = False
        Me.icmb_ChiikiKubun.DropDownMaxHeight = 98
        Me.icmb_ChiikiKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ChiikiKubun.Enabled = False
        Me.icmb_ChiikiKubun.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_ChiikiKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_ChiikiKubun.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ChiikiKubun.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_ChiikiKubun.ListHeaderPane.Height = 19
        Me.icmb_ChiikiKubun.ListHeaderPane.Visible = False
        ItemTemplate3.AutoItemHeight = False
        ItemTemplate3.Height = 12
        Me.icmb_ChiikiKubun.ListItemTemplates.Add(ItemTemplate3)
        Me.icmb_ChiikiKubun.Location = New System.Drawing.Point(88, 99)
        Me.icmb_ChiikiKubun.Name = "icmb_ChiikiKubun"
        Me.icmb_ChiikiKubun.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.icmb_ChiikiKubun.Size = New System.Drawing.Size(111, 20)
        Me.icmb_ChiikiKubun.TabIndex = 8
        '
        'grp_Touroku
        '
        Me.grp_Touroku.Controls.Add(Me.btn_ChiikiList)
        Me.grp_Touroku.Controls.Add(Me.Label1)
        Me.grp_Touroku.Controls.Add(Me.btn_Kijyunhoyiogaku)
        Me.grp_Touroku.Controls.Add(Me.icmb_ServiceKind)
        Me.grp_Touroku.Controls.Add(Me.icmb_Syogukaizen)
        Me.grp_Touroku.Controls.Add(Me.lbl_Syogukaizen)
        Me.grp_Touroku.Controls.Add(Me.icmb_TokuteiJigyousyo)
        Me.grp_Touroku.Controls.Add(Me.lbl_TokuteiJigyousyo)
        Me.grp_Touroku.Controls.Add(Me.lbl_Percent)
        Me.grp_Touroku.Controls.Add(Me.lbl_Syahuku)
        Me.grp_Touroku.Controls.Add(Me.icmb_ChiikiKubun)
        Me.grp_Touroku.Controls.Add(Me.inm_Waribiki)
        Me.grp_Touroku.Controls.Add(Me.lbl_ChiikiKubun)
        Me.grp_Touroku.Controls.Add(Me.lbl_Waribikiritsu)
        Me.grp_Touroku.Controls.Add(Me.idt_StartNengetsu)
        Me.grp_Touroku.Controls.Add(Me.lbl_ServiceStartMonth)
        Me.grp_Touroku.Controls.Add(Me.icmb_ServiceType)
        Me.grp_Touroku.Controls.Add(Me.lbl_Service)
        Me.grp_Touroku.Controls.Add(Me.grp_SyahukuKeigen)
        Me.grp_Touroku.Location = New System.Drawing.Point(2, 3)
        Me.grp_Touroku.Name = "grp_Touroku"
        Me.grp_Touroku.Size = New System.Drawing.Size(460, 154)
        Me.grp_Touroku.TabIndex = 6
        Me.grp_Touroku.TabStop = False
        '
        'btn_ChiikiList
        '
        Me.btn_ChiikiList.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.btn_ChiikiList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_ChiikiList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_ChiikiList.Image = Global.My.Resources.Resources.chiikiList
        Me.btn_ChiikiList.Location = New System.Drawing.Point(199, 98)
        Me.btn_ChiikiList.Name = "btn_ChiikiList"
        Me.btn_ChiikiList.Size = New System.Drawing.Size(63, 22)
        Me.btn_ChiikiList.TabIndex = 9
        Me.btn_ChiikiList.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(171, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(283, 20)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "（年月ごとの管理の仕方は「入力のヒント」を参照）"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Kijyunhoyiogaku
        '
        Me.btn_Kijyunhoyiogaku.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kijyunhoyiogaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kijyunhoyiogaku.Location = New System.Drawing.Point(262, 123)
        Me.btn_Kijyunhoyiogaku.Name = "btn_Kijyunhoyiogaku"
        Me.btn_Kijyunhoyiogaku.Size = New System.Drawing.Size(116, 25)
        Me.btn_Kijyunhoyiogaku.TabIndex = 18
        Me.btn_Kijyunhoyiogaku.Text = "基準費用額"
        '
        'icmb_Syogukaizen
        '
        Me.icmb_Syogukaizen.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Syogukaizen.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Syogukaizen.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Syogukaizen.DropDown.AllowResize = False
        Me.icmb_Syogukaizen.DropDownMaxHeight = 98
        Me.icmb_Syogukaizen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Syogukaizen.Enabled = False
        Me.icmb_Syogukaizen.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_Syogukaizen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Syogukaizen.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Syogukaizen.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Syogukaizen.ListHeaderPane.Height = 19
        Me.icmb_Syogukaizen.ListHeaderPane.Visible = False
        ItemTemplate4.AutoItemHeight = False
        ItemTemplate4.Height = 12
        Me.icmb_Syogukaizen.ListItemTemplates.Add(ItemTemplate4)
        Me.icmb_Syogukaizen.Location = New System.Drawing.Point(346, 99)
        Me.icmb_Syogukaizen.Name = "icmb_Syogukaizen"
        Me.icmb_Syogukaizen.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.icmb_Syogukaizen.Size = New System.Drawing.Size(111, 20)
        Me.icmb_Syogukaizen.TabIndex = 13
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Name = "DropDownButton7"
        '
        'lbl_Syogukaizen
        '
        Me.lbl_Syogukaizen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Syogukaizen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Syogukaizen.Enabled = False
        Me.lbl_Syogukaizen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Syogukaizen.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Syogukaizen.Location = New System.Drawing.Point(263, 99)
        Me.lbl_Syogukaizen.Name = "lbl_Syogukaizen"
        Me.lbl_Syogukaizen.Size = New System.Drawing.Size(82, 20)
        Me.lbl_Syogukaizen.TabIndex = 14
        Me.lbl_Syogukaizen.Text = "処遇改善加算"
        Me.lbl_Syogukaizen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_TokuteiJigyousyo
        '
        Me.icmb_TokuteiJigyousyo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_TokuteiJigyousyo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_TokuteiJigyousyo.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_TokuteiJigyousyo.DropDown.AllowResize = False
        Me.icmb_TokuteiJigyousyo.DropDownMaxHeight = 98
        Me.icmb_TokuteiJigyousyo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_TokuteiJigyousyo.Enabled = False
        Me.icmb_TokuteiJigyousyo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_TokuteiJigyousyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_TokuteiJigyousyo.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_TokuteiJigyousyo.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_TokuteiJigyousyo.ListHeaderPane.Height = 19
        Me.icmb_TokuteiJigyousyo.ListHeaderPane.Visible = False
        ItemTemplate5.AutoItemHeight = False
        ItemTemplate5.Height = 12
        Me.icmb_TokuteiJigyousyo.ListItemTemplates.Add(ItemTemplate5)
        Me.icmb_TokuteiJigyousyo.Location = New System.Drawing.Point(346, 78)
        Me.icmb_TokuteiJigyousyo.Name = "icmb_TokuteiJigyousyo"
        Me.icmb_TokuteiJigyousyo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.icmb_TokuteiJigyousyo.Size = New System.Drawing.Size(111, 20)
        Me.icmb_TokuteiJigyousyo.TabIndex = 12
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Name = "DropDownButton6"
        '
        'lbl_TokuteiJigyousyo
        '
        Me.lbl_TokuteiJigyousyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TokuteiJigyousyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TokuteiJigyousyo.Enabled = False
        Me.lbl_TokuteiJigyousyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TokuteiJigyousyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TokuteiJigyousyo.Location = New System.Drawing.Point(263, 78)
        Me.lbl_TokuteiJigyousyo.Name = "lbl_TokuteiJigyousyo"
        Me.lbl_TokuteiJigyousyo.Size = New System.Drawing.Size(82, 20)
        Me.lbl_TokuteiJigyousyo.TabIndex = 11
        Me.lbl_TokuteiJigyousyo.Text = "特定事業所"
        Me.lbl_TokuteiJigyousyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Delete
        '
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete.Location = New System.Drawing.Point(326, 169)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(80, 25)
        Me.btn_Delete.TabIndex = 22
        Me.btn_Delete.Text = "行削除"
        '
        'lbl_CareManager
        '
        Me.lbl_CareManager.AutoSize = True
        Me.lbl_CareManager.Location = New System.Drawing.Point(123, 427)
        Me.lbl_CareManager.Name = "lbl_CareManager"
        Me.lbl_CareManager.Size = New System.Drawing.Size(0, 12)
        Me.lbl_CareManager.TabIndex = 24
        '
        'OfficeServiceInfoControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.lbl_CareManager)
        Me.Controls.Add(Me.btn_CareManager)
        Me.Controls.Add(Me.grp_ServiceInfo)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.grp_Touroku)
        Me.Controls.Add(Me.btn_Delete)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "OfficeServiceInfoControl"
        Me.Size = New System.Drawing.Size(464, 448)
        CType(Me.icmb_ServiceType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_ServiceKind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_StartNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_ServiceList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Waribiki, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_ServiceInfo.ResumeLayout(False)
        Me.grp_SyahukuKeigen.ResumeLayout(False)
        CType(Me.icmb_ChiikiKubun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Touroku.ResumeLayout(False)
        CType(Me.icmb_Syogukaizen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_TokuteiJigyousyo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_ServiceStartMonth As System.Windows.Forms.Label
    Friend WithEvents icmb_ServiceType As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_ServiceKind As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_ChiikiKubun As System.Windows.Forms.Label
    Friend WithEvents lbl_Waribikiritsu As System.Windows.Forms.Label
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents idt_StartNengetsu As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents lbl_Service As System.Windows.Forms.Label
    Friend WithEvents spr_ServiceList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents spr_ServiceList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents btn_CareManager As System.Windows.Forms.Button
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents inm_Waribiki As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_ServiceInfo As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_SyahukuNasi As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents grp_SyahukuKeigen As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_SyahukuAri As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Percent As System.Windows.Forms.Label
    Friend WithEvents lbl_Syahuku As System.Windows.Forms.Label
    Friend WithEvents icmb_ChiikiKubun As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents grp_Touroku As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
    Friend WithEvents icmb_TokuteiJigyousyo As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_TokuteiJigyousyo As System.Windows.Forms.Label
    Friend WithEvents icmb_Syogukaizen As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Syogukaizen As System.Windows.Forms.Label
    Friend WithEvents btn_Kijyunhoyiogaku As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_ChiikiList As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_CareManager As System.Windows.Forms.Label

End Class
End Namespace
