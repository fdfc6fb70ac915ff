Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserInsuranceInfoControl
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
        Me.components = New System.ComponentModel.Container()
        Dim ColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer
        Dim CurrencyCellType17 As FarPoint.Win.Spread.CellType.CurrencyCellType
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateEraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateEraYearField5 As GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateEraYearField6 As GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateLiteralDisplayField10 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField11 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField12 As GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateLiteralDisplayField13 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField14 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateLiteralField10 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField11 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField12 As GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateLiteralField13 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField14 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthDisplayField7 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateMonthDisplayField8 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateMonthField3 As GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateMonthField4 As GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType
        Dim GcDateTimeValidator_InvalidRange1 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim GcDateTimeValidator_InvalidRange2 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim GcNumberValidator_InvalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate
        Dim NamedStyle11 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle12 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle13 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle14 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle15 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle16 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle17 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle18 As FarPoint.Win.Spread.NamedStyle
        Dim NumberIntegerPartDisplayField9 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberSignDisplayField1 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim RowHeaderRenderer2 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        EnhancedColumnHeaderRenderer1 = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        EnhancedColumnHeaderRenderer2 = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        EnhancedRowHeaderRenderer1 = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim CustomSkin As FarPoint.Win.Spread.SpreadSkin
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        CurrencyCellType17 = New FarPoint.Win.Spread.CellType.CurrencyCellType()
        DefaultFocusIndicatorRenderer1 = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        NamedStyle11 = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        NamedStyle12 = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        NamedStyle13 = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        CornerRenderer1 = New FarPoint.Win.Spread.CellType.CornerRenderer()
        NamedStyle14 = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        NamedStyle15 = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        NamedStyle16 = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        NamedStyle17 = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        EnhancedCornerRenderer1 = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer()
        NamedStyle18 = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        GeneralCellType1 = New FarPoint.Win.Spread.CellType.GeneralCellType()
        CustomSkin = New FarPoint.Win.Spread.SpreadSkin()
        EnhancedInterfaceRenderer1 = New FarPoint.Win.Spread.EnhancedInterfaceRenderer()
        EnhancedScrollBarRenderer1 = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        DateLiteralDisplayField1 = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        DateEraYearDisplayField1 = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        DateLiteralDisplayField10 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateMonthDisplayField7 = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        DateLiteralDisplayField11 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateLiteralField1 = New GrapeCity.Win.Editors.Fields.DateEraField()
        DateEraYearField5 = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        DateLiteralField10 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        DateMonthField3 = New GrapeCity.Win.Editors.Fields.DateMonthField()
        DateLiteralField11 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim ValueProcess5 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        GcDateTimeValidator_InvalidRange1 = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        DateLiteralDisplayField12 = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        DateEraYearDisplayField2 = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        DateLiteralDisplayField13 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateMonthDisplayField8 = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        DateLiteralDisplayField14 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateLiteralField12 = New GrapeCity.Win.Editors.Fields.DateEraField()
        DateEraYearField6 = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        DateLiteralField13 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        DateMonthField4 = New GrapeCity.Win.Editors.Fields.DateMonthField()
        DateLiteralField14 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim ValueProcess6 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        GcDateTimeValidator_InvalidRange2 = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        NumberSignDisplayField1 = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        NumberIntegerPartDisplayField9 = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess7 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        GcNumberValidator_InvalidRange1 = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(UserInsuranceInfoControl))
        ItemTemplate1 = New GrapeCity.Win.Editors.ItemTemplate()
        Me.spr_HokenList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lbl_EndMonth = New System.Windows.Forms.Label()
        Me.spr_HokenList = New FarPoint.Win.Spread.FpSpread()
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_StartMonth = New System.Windows.Forms.Label()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.ied_ENengetsu = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_SNengetsu = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.inm_Nichigaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator()
        Me.lbl_Nichigaku = New System.Windows.Forms.Label()
        Me.btn_Down = New System.Windows.Forms.Button()
        Me.btn_Up = New System.Windows.Forms.Button()
        Me.lbl_Kigou = New System.Windows.Forms.Label()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.grp_HokenInfo = New System.Windows.Forms.GroupBox()
        Me.icmb_Kyufuritsu = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Kyufu = New System.Windows.Forms.Label()
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator()
        Me.ToolTip_Kyufuritsu = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.spr_HokenList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_HokenList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_ENengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_SNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Nichigaku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_HokenInfo.SuspendLayout()
        CType(Me.icmb_Kyufuritsu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ColumnHeaderRenderer3
        '
        ColumnHeaderRenderer3.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer3.TextRotationAngle = 0R
        '
        'RowHeaderRenderer2
        '
        RowHeaderRenderer2.Name = "RowHeaderRenderer1"
        RowHeaderRenderer2.TextRotationAngle = 0R
        '
        'EnhancedColumnHeaderRenderer1
        '
        EnhancedColumnHeaderRenderer1.Name = "EnhancedColumnHeaderRenderer1"
        EnhancedColumnHeaderRenderer1.TextRotationAngle = 0R
        '
        'EnhancedColumnHeaderRenderer2
        '
        EnhancedColumnHeaderRenderer2.Name = "EnhancedColumnHeaderRenderer2"
        EnhancedColumnHeaderRenderer2.TextRotationAngle = 0R
        '
        'EnhancedRowHeaderRenderer1
        '
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer1"
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0R
        '
        'spr_HokenList_Sheet1
        '
        Me.spr_HokenList_Sheet1.Reset()
        Me.spr_HokenList_Sheet1.SheetName = "Sheet1"
        Me.spr_HokenList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_HokenList_Sheet1.ColumnCount = 4
        Me.spr_HokenList_Sheet1.RowCount = 0
        Me.spr_HokenList_Sheet1.ActiveColumnIndex = -1
        Me.spr_HokenList_Sheet1.ActiveRowIndex = -1
        Me.spr_HokenList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_HokenList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "適用開始年月"
        Me.spr_HokenList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "適用終了年月"
        Me.spr_HokenList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "給付率"
        Me.spr_HokenList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "保険情報オブジェクト"
        Me.spr_HokenList_Sheet1.Columns.Get(0).CellType = TextCellType15
        Me.spr_HokenList_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_HokenList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_HokenList_Sheet1.Columns.Get(0).Label = "適用開始年月"
        Me.spr_HokenList_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_HokenList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_HokenList_Sheet1.Columns.Get(0).Width = 137.0!
        Me.spr_HokenList_Sheet1.Columns.Get(1).CellType = TextCellType16
        Me.spr_HokenList_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_HokenList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_HokenList_Sheet1.Columns.Get(1).Label = "適用終了年月"
        Me.spr_HokenList_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_HokenList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_HokenList_Sheet1.Columns.Get(1).Width = 137.0!
        Me.spr_HokenList_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_HokenList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_HokenList_Sheet1.Columns.Get(2).Label = "給付率"
        Me.spr_HokenList_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_HokenList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_HokenList_Sheet1.Columns.Get(2).Width = 137.0!
        CurrencyCellType17.DecimalPlaces = 0
        CurrencyCellType17.FixedPoint = False
        CurrencyCellType17.MaximumValue = New Decimal(New Integer() {9999, 0, 0, 0})
        CurrencyCellType17.MinimumValue = New Decimal(New Integer() {0, 0, 0, 0})
        CurrencyCellType17.ShowCurrencySymbol = False
        CurrencyCellType17.ShowSeparator = True
        Me.spr_HokenList_Sheet1.Columns.Get(3).CellType = CurrencyCellType17
        Me.spr_HokenList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_HokenList_Sheet1.Columns.Get(3).Label = "保険情報オブジェクト"
        Me.spr_HokenList_Sheet1.Columns.Get(3).Resizable = False
        Me.spr_HokenList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_HokenList_Sheet1.Columns.Get(3).Visible = False
        Me.spr_HokenList_Sheet1.Columns.Get(3).Width = 130.0!
        Me.spr_HokenList_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_HokenList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_HokenList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_HokenList_Sheet1.RowHeader.Visible = False
        Me.spr_HokenList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_HokenList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_HokenList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_HokenList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_HokenList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl_EndMonth
        '
        Me.lbl_EndMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_EndMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EndMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_EndMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_EndMonth.Location = New System.Drawing.Point(14, 44)
        Me.lbl_EndMonth.Name = "lbl_EndMonth"
        Me.lbl_EndMonth.Size = New System.Drawing.Size(82, 20)
        Me.lbl_EndMonth.TabIndex = 2
        Me.lbl_EndMonth.Text = "適用終了年月"
        Me.lbl_EndMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spr_HokenList
        '
        Me.spr_HokenList.AccessibleDescription = ""
        Me.spr_HokenList.AllowUserZoom = False
        Me.spr_HokenList.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.spr_HokenList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.spr_HokenList.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_HokenList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_HokenList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_HokenList.Location = New System.Drawing.Point(13, 164)
        Me.spr_HokenList.Name = "spr_HokenList"
        NamedStyle11.BackColor = System.Drawing.SystemColors.Control
        NamedStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle11.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle11.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle11.Renderer = ColumnHeaderRenderer3
        NamedStyle11.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle12.BackColor = System.Drawing.SystemColors.Control
        NamedStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle12.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle12.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle12.Renderer = RowHeaderRenderer2
        NamedStyle12.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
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
        Me.spr_HokenList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle11, NamedStyle12, NamedStyle13, NamedStyle14, NamedStyle15, NamedStyle16, NamedStyle17, NamedStyle18})
        Me.spr_HokenList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.spr_HokenList.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Me.spr_HokenList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_HokenList_Sheet1})
        Me.spr_HokenList.Size = New System.Drawing.Size(432, 142)
        CustomSkin.ColumnFooterDefaultStyle = NamedStyle15
        CustomSkin.ColumnHeaderDefaultStyle = NamedStyle14
        CustomSkin.CornerDefaultStyle = NamedStyle17
        CustomSkin.DefaultStyle = NamedStyle18
        CustomSkin.FocusRenderer = DefaultFocusIndicatorRenderer1
        EnhancedInterfaceRenderer1.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer1.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        CustomSkin.InterfaceRenderer = EnhancedInterfaceRenderer1
        CustomSkin.Name = "CustomSkin1"
        CustomSkin.RowHeaderDefaultStyle = NamedStyle16
        CustomSkin.ScrollBarRenderer = EnhancedScrollBarRenderer1
        CustomSkin.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer()
        Me.spr_HokenList.Skin = CustomSkin
        Me.spr_HokenList.TabIndex = 12
        Me.spr_HokenList.SetActiveViewport(0, -1, -1)
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_StartMonth
        '
        Me.lbl_StartMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_StartMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StartMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_StartMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_StartMonth.Location = New System.Drawing.Point(14, 24)
        Me.lbl_StartMonth.Name = "lbl_StartMonth"
        Me.lbl_StartMonth.Size = New System.Drawing.Size(82, 20)
        Me.lbl_StartMonth.TabIndex = 0
        Me.lbl_StartMonth.Text = "適用開始年月"
        Me.lbl_StartMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_ENengetsu
        '
        Me.ied_ENengetsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_ENengetsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ENengetsu.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField10.Text = "年"
        DateMonthDisplayField7.ShowLeadingZero = True
        DateLiteralDisplayField11.Text = "月"
        Me.ied_ENengetsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField10, DateMonthDisplayField7, DateLiteralDisplayField11})
        Me.ied_ENengetsu.DropDown.AllowDrop = False
        Me.ied_ENengetsu.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField10.Text = "年"
        DateLiteralField11.Text = "月"
        Me.ied_ENengetsu.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField5, DateLiteralField10, DateMonthField3, DateLiteralField11})
        Me.ied_ENengetsu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_ENengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_ENengetsu.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.ied_ENengetsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_ENengetsu.Location = New System.Drawing.Point(97, 44)
        Me.ied_ENengetsu.Name = "ied_ENengetsu"
        Me.GcShortcut1.SetShortcuts(Me.ied_ENengetsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_ENengetsu}, New String() {"ShortcutClear"}))
        Me.ied_ENengetsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_ENengetsu.Size = New System.Drawing.Size(84, 20)
        Me.ied_ENengetsu.TabIndex = 3
        ValueProcess5.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcDateValidator1.GetValidateActions(Me.ied_ENengetsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess5})
        Me.GcDateValidator1.GetValidateItems(Me.ied_ENengetsu).AddRange(New Object() {GcDateTimeValidator_InvalidRange1})
        Me.ied_ENengetsu.Value = Nothing
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_SNengetsu
        '
        Me.ied_SNengetsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_SNengetsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_SNengetsu.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField13.Text = "年"
        DateMonthDisplayField8.ShowLeadingZero = True
        DateLiteralDisplayField14.Text = "月"
        Me.ied_SNengetsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField12, DateEraYearDisplayField2, DateLiteralDisplayField13, DateMonthDisplayField8, DateLiteralDisplayField14})
        Me.ied_SNengetsu.DropDown.AllowDrop = False
        Me.ied_SNengetsu.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField13.Text = "年"
        DateLiteralField14.Text = "月"
        Me.ied_SNengetsu.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField12, DateEraYearField6, DateLiteralField13, DateMonthField4, DateLiteralField14})
        Me.ied_SNengetsu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_SNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_SNengetsu.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.ied_SNengetsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_SNengetsu.Location = New System.Drawing.Point(97, 24)
        Me.ied_SNengetsu.Name = "ied_SNengetsu"
        Me.GcShortcut1.SetShortcuts(Me.ied_SNengetsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_SNengetsu}, New String() {"ShortcutClear"}))
        Me.ied_SNengetsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.ied_SNengetsu.Size = New System.Drawing.Size(84, 20)
        Me.ied_SNengetsu.TabIndex = 1
        ValueProcess6.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcDateValidator1.GetValidateActions(Me.ied_SNengetsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess6})
        Me.GcDateValidator1.GetValidateItems(Me.ied_SNengetsu).AddRange(New Object() {GcDateTimeValidator_InvalidRange2})
        Me.ied_SNengetsu.Value = Nothing
        '
        'inm_Nichigaku
        '
        Me.inm_Nichigaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Nichigaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Nichigaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField9.GroupSizes = New Integer() {0}
        Me.inm_Nichigaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField1, NumberIntegerPartDisplayField9})
        Me.inm_Nichigaku.DropDown.AllowDrop = False
        Me.inm_Nichigaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Nichigaku.Enabled = False
        Me.inm_Nichigaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Nichigaku.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_Nichigaku.Fields.IntegerPart.MaxDigits = 3
        Me.inm_Nichigaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Nichigaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Nichigaku.HighlightText = True
        Me.inm_Nichigaku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_Nichigaku.Location = New System.Drawing.Point(97, 84)
        Me.inm_Nichigaku.Name = "inm_Nichigaku"
        Me.GcShortcut1.SetShortcuts(Me.inm_Nichigaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Nichigaku}, New String() {"SetZero"}))
        Me.inm_Nichigaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.inm_Nichigaku.Size = New System.Drawing.Size(45, 20)
        Me.inm_Nichigaku.TabIndex = 8
        Me.inm_Nichigaku.Tag = ""
        ValueProcess7.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Nichigaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess7})
        GcNumberValidator_InvalidRange1.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        GcNumberValidator_InvalidRange1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Nichigaku).AddRange(New Object() {GcNumberValidator_InvalidRange1})
        Me.inm_Nichigaku.Visible = False
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Enabled = False
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_Nichigaku
        '
        Me.lbl_Nichigaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Nichigaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Nichigaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Nichigaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Nichigaku.Location = New System.Drawing.Point(14, 84)
        Me.lbl_Nichigaku.Name = "lbl_Nichigaku"
        Me.lbl_Nichigaku.Size = New System.Drawing.Size(82, 20)
        Me.lbl_Nichigaku.TabIndex = 7
        Me.lbl_Nichigaku.Text = "標準負担日額"
        Me.lbl_Nichigaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Nichigaku.Visible = False
        '
        'btn_Down
        '
        Me.btn_Down.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Down.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Down.Image = CType(resources.GetObject("btn_Down.Image"), System.Drawing.Image)
        Me.btn_Down.Location = New System.Drawing.Point(141, 118)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(33, 33)
        Me.btn_Down.TabIndex = 9
        Me.btn_Down.UseVisualStyleBackColor = False
        '
        'btn_Up
        '
        Me.btn_Up.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Up.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Up.Image = CType(resources.GetObject("btn_Up.Image"), System.Drawing.Image)
        Me.btn_Up.Location = New System.Drawing.Point(251, 118)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(33, 33)
        Me.btn_Up.TabIndex = 13
        Me.btn_Up.UseVisualStyleBackColor = False
        '
        'lbl_Kigou
        '
        Me.lbl_Kigou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigou.Location = New System.Drawing.Point(148, 64)
        Me.lbl_Kigou.Name = "lbl_Kigou"
        Me.lbl_Kigou.Size = New System.Drawing.Size(20, 20)
        Me.lbl_Kigou.TabIndex = 6
        Me.lbl_Kigou.Text = "％"
        Me.lbl_Kigou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Delete
        '
        Me.btn_Delete.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete.Location = New System.Drawing.Point(364, 122)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(80, 25)
        Me.btn_Delete.TabIndex = 14
        Me.btn_Delete.Text = "行削除"
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'grp_HokenInfo
        '
        Me.grp_HokenInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_HokenInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_HokenInfo.Controls.Add(Me.icmb_Kyufuritsu)
        Me.grp_HokenInfo.Controls.Add(Me.btn_Delete)
        Me.grp_HokenInfo.Controls.Add(Me.btn_Down)
        Me.grp_HokenInfo.Controls.Add(Me.btn_Up)
        Me.grp_HokenInfo.Controls.Add(Me.inm_Nichigaku)
        Me.grp_HokenInfo.Controls.Add(Me.lbl_Kigou)
        Me.grp_HokenInfo.Controls.Add(Me.lbl_Kyufu)
        Me.grp_HokenInfo.Controls.Add(Me.ied_SNengetsu)
        Me.grp_HokenInfo.Controls.Add(Me.lbl_StartMonth)
        Me.grp_HokenInfo.Controls.Add(Me.spr_HokenList)
        Me.grp_HokenInfo.Controls.Add(Me.lbl_EndMonth)
        Me.grp_HokenInfo.Controls.Add(Me.ied_ENengetsu)
        Me.grp_HokenInfo.Controls.Add(Me.lbl_Nichigaku)
        Me.grp_HokenInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_HokenInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_HokenInfo.Location = New System.Drawing.Point(6, 8)
        Me.grp_HokenInfo.Name = "grp_HokenInfo"
        Me.grp_HokenInfo.Size = New System.Drawing.Size(458, 320)
        Me.grp_HokenInfo.TabIndex = 1
        Me.grp_HokenInfo.TabStop = False
        Me.grp_HokenInfo.Text = "保険情報"
        '
        'icmb_Kyufuritsu
        '
        Me.icmb_Kyufuritsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Kyufuritsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Kyufuritsu.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Kyufuritsu.DropDown.AllowResize = False
        Me.icmb_Kyufuritsu.DropDownMaxHeight = 98
        Me.icmb_Kyufuritsu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_Kyufuritsu.Format = "9"
        Me.icmb_Kyufuritsu.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Kyufuritsu.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Kyufuritsu.ListHeaderPane.Height = 19
        Me.icmb_Kyufuritsu.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_Kyufuritsu.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_Kyufuritsu.Location = New System.Drawing.Point(97, 64)
        Me.icmb_Kyufuritsu.MaxLength = 6
        Me.icmb_Kyufuritsu.Name = "icmb_Kyufuritsu"
        Me.icmb_Kyufuritsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.icmb_Kyufuritsu.Size = New System.Drawing.Size(45, 20)
        Me.icmb_Kyufuritsu.TabIndex = 7
        Me.ToolTip_Kyufuritsu.SetToolTip(Me.icmb_Kyufuritsu, "直接入力またはリストから選択")
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        '
        'lbl_Kyufu
        '
        Me.lbl_Kyufu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kyufu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kyufu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kyufu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kyufu.Location = New System.Drawing.Point(14, 64)
        Me.lbl_Kyufu.Name = "lbl_Kyufu"
        Me.lbl_Kyufu.Size = New System.Drawing.Size(82, 20)
        Me.lbl_Kyufu.TabIndex = 4
        Me.lbl_Kyufu.Text = "給付率"
        Me.lbl_Kyufu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTip_Kyufuritsu
        '
        Me.ToolTip_Kyufuritsu.AutoPopDelay = 5000
        Me.ToolTip_Kyufuritsu.InitialDelay = 100
        Me.ToolTip_Kyufuritsu.ReshowDelay = 100
        Me.ToolTip_Kyufuritsu.Tag = ""
        '
        'UserInsuranceInfoControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_HokenInfo)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "UserInsuranceInfoControl"
        Me.Size = New System.Drawing.Size(472, 340)
        CType(Me.spr_HokenList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_HokenList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_ENengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_SNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Nichigaku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_HokenInfo.ResumeLayout(False)
        CType(Me.icmb_Kyufuritsu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spr_HokenList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents spr_HokenList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents lbl_EndMonth As System.Windows.Forms.Label
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_StartMonth As System.Windows.Forms.Label
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents ied_ENengetsu As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_SNengetsu As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents inm_Nichigaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents lbl_Nichigaku As System.Windows.Forms.Label
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents lbl_Kigou As System.Windows.Forms.Label
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents grp_HokenInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kyufu As System.Windows.Forms.Label
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
    Friend WithEvents icmb_Kyufuritsu As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ToolTip_Kyufuritsu As System.Windows.Forms.ToolTip

End Class
End Namespace
