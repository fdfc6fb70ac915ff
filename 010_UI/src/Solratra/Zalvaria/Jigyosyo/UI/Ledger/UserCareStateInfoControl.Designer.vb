Imports GrapeCity.Win.Editors

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserCareStateInfoControl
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer()
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer()
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim SpreadSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin()
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateDayDisplayField1 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField()
        Dim DateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField()
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateDayField1 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField()
        Dim DateLiteralField4 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserCareStateInfoControl))
        Dim DateLiteralDisplayField5 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        Dim DateEraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        Dim DateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateLiteralDisplayField7 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateDayDisplayField2 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField()
        Dim DateLiteralDisplayField8 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateLiteralField5 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField()
        Dim DateEraYearField2 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        Dim DateLiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateMonthField2 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateLiteralField7 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateDayField2 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField()
        Dim DateLiteralField8 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.grp_List = New System.Windows.Forms.GroupBox()
        Me.spr_KaigoList = New FarPoint.Win.Spread.FpSpread()
        Me.spr_KaigoList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.idt_OwariNengatsu = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_StartYYmm = New System.Windows.Forms.Label()
        Me.btn_Down2 = New System.Windows.Forms.Button()
        Me.btn_Up2 = New System.Windows.Forms.Button()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.idt_HajimeNengetsu = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.grp_TourokuInfo = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.icmb_KaigoCondition = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_KaigoCondition = New System.Windows.Forms.Label()
        Me.btn_Delete2 = New System.Windows.Forms.Button()
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator()
        Me.grp_List.SuspendLayout()
        CType(Me.spr_KaigoList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_KaigoList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_OwariNengatsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_HajimeNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TourokuInfo.SuspendLayout()
        CType(Me.icmb_KaigoCondition, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        '
        'grp_List
        '
        Me.grp_List.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_List.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_List.Controls.Add(Me.spr_KaigoList)
        Me.grp_List.Location = New System.Drawing.Point(3, 214)
        Me.grp_List.Name = "grp_List"
        Me.grp_List.Size = New System.Drawing.Size(459, 288)
        Me.grp_List.TabIndex = 7
        Me.grp_List.TabStop = False
        '
        'spr_KaigoList
        '
        Me.spr_KaigoList.AccessibleDescription = ""
        Me.spr_KaigoList.AllowUserZoom = False
        Me.spr_KaigoList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_KaigoList.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.spr_KaigoList.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_KaigoList.HorizontalScrollBarPolicy = CType(2, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.spr_KaigoList.Location = New System.Drawing.Point(14, 18)
        Me.spr_KaigoList.Name = "spr_KaigoList"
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
        Me.spr_KaigoList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.spr_KaigoList.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.spr_KaigoList.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Me.spr_KaigoList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_KaigoList_Sheet1})
        Me.spr_KaigoList.Size = New System.Drawing.Size(430, 255)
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
        SpreadSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer()
        Me.spr_KaigoList.Skin = SpreadSkin1
        Me.spr_KaigoList.TabIndex = 0
        Me.spr_KaigoList.SetActiveViewport(0, -1, -1)
        '
        'spr_KaigoList_Sheet1
        '
        Me.spr_KaigoList_Sheet1.Reset()
        Me.spr_KaigoList_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_KaigoList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_KaigoList_Sheet1.ColumnCount = 4
        Me.spr_KaigoList_Sheet1.RowCount = 0
        Me.spr_KaigoList_Sheet1.ActiveColumnIndex = -1
        Me.spr_KaigoList_Sheet1.ActiveRowIndex = -1
        Me.spr_KaigoList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_KaigoList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "認定開始年月日"
        Me.spr_KaigoList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "認定終了年月日"
        Me.spr_KaigoList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "要介護状態"
        Me.spr_KaigoList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "要介護情報オブジェクト"
        Me.spr_KaigoList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_KaigoList_Sheet1.Columns.Get(0).Label = "認定開始年月日"
        Me.spr_KaigoList_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_KaigoList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KaigoList_Sheet1.Columns.Get(0).Width = 136.0!
        Me.spr_KaigoList_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.spr_KaigoList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_KaigoList_Sheet1.Columns.Get(1).Label = "認定終了年月日"
        Me.spr_KaigoList_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_KaigoList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KaigoList_Sheet1.Columns.Get(1).Width = 136.0!
        Me.spr_KaigoList_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.spr_KaigoList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_KaigoList_Sheet1.Columns.Get(2).Label = "要介護状態"
        Me.spr_KaigoList_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_KaigoList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KaigoList_Sheet1.Columns.Get(2).Width = 136.0!
        Me.spr_KaigoList_Sheet1.Columns.Get(3).Label = "要介護情報オブジェクト"
        Me.spr_KaigoList_Sheet1.Columns.Get(3).Visible = False
        Me.spr_KaigoList_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_KaigoList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_KaigoList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_KaigoList_Sheet1.RowHeader.Columns.Get(0).Width = 34.0!
        Me.spr_KaigoList_Sheet1.RowHeader.Visible = False
        Me.spr_KaigoList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_KaigoList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.[Single]
        Me.spr_KaigoList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_KaigoList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_KaigoList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'idt_OwariNengatsu
        '
        Me.idt_OwariNengatsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_OwariNengatsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_OwariNengatsu.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        DateDayDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField4.Text = "日"
        Me.idt_OwariNengatsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3, DateDayDisplayField1, DateLiteralDisplayField4})
        Me.idt_OwariNengatsu.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_OwariNengatsu.DropDownCalendar.HeaderFormat = "ggg ee年MM月"
        Me.idt_OwariNengatsu.DropDownCalendar.UseHeaderFormat = True
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        DateLiteralField4.Text = "日"
        Me.idt_OwariNengatsu.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3, DateDayField1, DateLiteralField4})
        Me.idt_OwariNengatsu.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.idt_OwariNengatsu.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_OwariNengatsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_OwariNengatsu.Location = New System.Drawing.Point(106, 58)
        Me.idt_OwariNengatsu.Name = "idt_OwariNengatsu"
        Me.GcShortcut1.SetShortcuts(Me.idt_OwariNengatsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.idt_OwariNengatsu, Object)}, New String() {"ShortcutClear"}))
        Me.idt_OwariNengatsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.idt_OwariNengatsu.Size = New System.Drawing.Size(122, 20)
        Me.idt_OwariNengatsu.TabIndex = 5
        ValueProcess1.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcDateValidator1.GetValidateActions(Me.idt_OwariNengatsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        Me.GcDateValidator1.GetValidateItems(Me.idt_OwariNengatsu).AddRange(New Object() {InvalidRange1})
        Me.idt_OwariNengatsu.Value = Nothing
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'lbl_StartYYmm
        '
        Me.lbl_StartYYmm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_StartYYmm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StartYYmm.ForeColor = System.Drawing.Color.Blue
        Me.lbl_StartYYmm.Location = New System.Drawing.Point(12, 38)
        Me.lbl_StartYYmm.Name = "lbl_StartYYmm"
        Me.lbl_StartYYmm.Size = New System.Drawing.Size(93, 20)
        Me.lbl_StartYYmm.TabIndex = 2
        Me.lbl_StartYYmm.Text = "認定開始年月日"
        Me.lbl_StartYYmm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Down2
        '
        Me.btn_Down2.Image = CType(resources.GetObject("btn_Down2.Image"), System.Drawing.Image)
        Me.btn_Down2.Location = New System.Drawing.Point(142, 144)
        Me.btn_Down2.Name = "btn_Down2"
        Me.btn_Down2.Size = New System.Drawing.Size(33, 33)
        Me.btn_Down2.TabIndex = 6
        '
        'btn_Up2
        '
        Me.btn_Up2.Image = CType(resources.GetObject("btn_Up2.Image"), System.Drawing.Image)
        Me.btn_Up2.Location = New System.Drawing.Point(252, 144)
        Me.btn_Up2.Name = "btn_Up2"
        Me.btn_Up2.Size = New System.Drawing.Size(33, 33)
        Me.btn_Up2.TabIndex = 8
        '
        'idt_HajimeNengetsu
        '
        Me.idt_HajimeNengetsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_HajimeNengetsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_HajimeNengetsu.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField6.Text = "年"
        DateMonthDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField7.Text = "月"
        DateDayDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField8.Text = "日"
        Me.idt_HajimeNengetsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField5, DateEraYearDisplayField2, DateLiteralDisplayField6, DateMonthDisplayField2, DateLiteralDisplayField7, DateDayDisplayField2, DateLiteralDisplayField8})
        Me.idt_HajimeNengetsu.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_HajimeNengetsu.DropDownCalendar.HeaderFormat = "ggg ee年MM月"
        Me.idt_HajimeNengetsu.DropDownCalendar.UseHeaderFormat = True
        DateLiteralField6.Text = "年"
        DateLiteralField7.Text = "月"
        DateLiteralField8.Text = "日"
        Me.idt_HajimeNengetsu.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField5, DateEraYearField2, DateLiteralField6, DateMonthField2, DateLiteralField7, DateDayField2, DateLiteralField8})
        Me.idt_HajimeNengetsu.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.idt_HajimeNengetsu.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_HajimeNengetsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_HajimeNengetsu.Location = New System.Drawing.Point(106, 38)
        Me.idt_HajimeNengetsu.Name = "idt_HajimeNengetsu"
        Me.GcShortcut1.SetShortcuts(Me.idt_HajimeNengetsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {CType(Me.idt_HajimeNengetsu, Object)}, New String() {"ShortcutClear"}))
        Me.idt_HajimeNengetsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.idt_HajimeNengetsu.Size = New System.Drawing.Size(122, 20)
        Me.idt_HajimeNengetsu.TabIndex = 3
        ValueProcess2.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcDateValidator1.GetValidateActions(Me.idt_HajimeNengetsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        Me.GcDateValidator1.GetValidateItems(Me.idt_HajimeNengetsu).AddRange(New Object() {InvalidRange2})
        Me.idt_HajimeNengetsu.Value = Nothing
        '
        'grp_TourokuInfo
        '
        Me.grp_TourokuInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_TourokuInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TourokuInfo.Controls.Add(Me.Label1)
        Me.grp_TourokuInfo.Controls.Add(Me.icmb_KaigoCondition)
        Me.grp_TourokuInfo.Controls.Add(Me.lbl_KaigoCondition)
        Me.grp_TourokuInfo.Controls.Add(Me.idt_HajimeNengetsu)
        Me.grp_TourokuInfo.Controls.Add(Me.lbl_StartYYmm)
        Me.grp_TourokuInfo.Controls.Add(Me.idt_OwariNengatsu)
        Me.grp_TourokuInfo.Location = New System.Drawing.Point(3, 6)
        Me.grp_TourokuInfo.Name = "grp_TourokuInfo"
        Me.grp_TourokuInfo.Size = New System.Drawing.Size(459, 92)
        Me.grp_TourokuInfo.TabIndex = 5
        Me.grp_TourokuInfo.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(12, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "認定終了年月日"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_KaigoCondition
        '
        Me.icmb_KaigoCondition.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_KaigoCondition.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_KaigoCondition.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_KaigoCondition.DropDown.AllowResize = False
        Me.icmb_KaigoCondition.DropDownMaxHeight = 98
        Me.icmb_KaigoCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KaigoCondition.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.icmb_KaigoCondition.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_KaigoCondition.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_KaigoCondition.ListHeaderPane.Height = 19
        Me.icmb_KaigoCondition.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_KaigoCondition.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_KaigoCondition.Location = New System.Drawing.Point(106, 18)
        Me.icmb_KaigoCondition.Name = "icmb_KaigoCondition"
        Me.icmb_KaigoCondition.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_KaigoCondition.Size = New System.Drawing.Size(134, 20)
        Me.icmb_KaigoCondition.TabIndex = 1
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'lbl_KaigoCondition
        '
        Me.lbl_KaigoCondition.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KaigoCondition.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KaigoCondition.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KaigoCondition.Location = New System.Drawing.Point(12, 18)
        Me.lbl_KaigoCondition.Name = "lbl_KaigoCondition"
        Me.lbl_KaigoCondition.Size = New System.Drawing.Size(93, 20)
        Me.lbl_KaigoCondition.TabIndex = 0
        Me.lbl_KaigoCondition.Text = "要介護状態"
        Me.lbl_KaigoCondition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Delete2
        '
        Me.btn_Delete2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Delete2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete2.Location = New System.Drawing.Point(364, 149)
        Me.btn_Delete2.Name = "btn_Delete2"
        Me.btn_Delete2.Size = New System.Drawing.Size(80, 25)
        Me.btn_Delete2.TabIndex = 9
        Me.btn_Delete2.Text = "行削除"
        Me.btn_Delete2.UseVisualStyleBackColor = False
        '
        'UserCareStateInfoControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_List)
        Me.Controls.Add(Me.btn_Down2)
        Me.Controls.Add(Me.btn_Up2)
        Me.Controls.Add(Me.grp_TourokuInfo)
        Me.Controls.Add(Me.btn_Delete2)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "UserCareStateInfoControl"
        Me.Size = New System.Drawing.Size(464, 511)
        Me.grp_List.ResumeLayout(False)
        CType(Me.spr_KaigoList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_KaigoList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_OwariNengatsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_HajimeNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TourokuInfo.ResumeLayout(False)
        CType(Me.icmb_KaigoCondition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_List As System.Windows.Forms.GroupBox
    Friend WithEvents spr_KaigoList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_KaigoList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents idt_OwariNengatsu As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_StartYYmm As System.Windows.Forms.Label
    Friend WithEvents btn_Down2 As System.Windows.Forms.Button
    Friend WithEvents btn_Up2 As System.Windows.Forms.Button
    Friend WithEvents idt_HajimeNengetsu As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents grp_TourokuInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents icmb_KaigoCondition As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_KaigoCondition As System.Windows.Forms.Label
    Friend WithEvents btn_Delete2 As System.Windows.Forms.Button

End Class
End Namespace
