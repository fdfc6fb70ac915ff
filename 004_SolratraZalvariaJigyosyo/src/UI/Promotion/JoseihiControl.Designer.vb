Namespace UI.Promotion
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JoseihiControl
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
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim DefaultFocusIndicatorRenderer2 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedCornerRenderer As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim EnhancedInterfaceRenderer As FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedRowHeaderRenderer As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim RowHeaderRenderer As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        EnhancedColumnHeaderRenderer1 = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        EnhancedColumnHeaderRenderer2 = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        DefaultFocusIndicatorRenderer1 = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        NamedStyle1 = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        NamedStyle2 = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        NamedStyle3 = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        CornerRenderer1 = New FarPoint.Win.Spread.CellType.CornerRenderer
        NamedStyle4 = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        NamedStyle5 = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        NamedStyle6 = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        NamedStyle7 = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        NamedStyle8 = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        GeneralCellType1 = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim SpreadSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        EnhancedScrollBarRenderer1 = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim SpreadSkin2 As FarPoint.Win.Spread.SpreadSkin
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        NumberCellType1 = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType2 = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType3 = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType4 = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType5 = New FarPoint.Win.Spread.CellType.NumberCellType
        resources = New System.ComponentModel.ComponentResourceManager(GetType(JoseihiControl))
        DefaultFocusIndicatorRenderer2 = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        SpreadSkin2 = New FarPoint.Win.Spread.SpreadSkin
        EnhancedInterfaceRenderer1 = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        NumberCellType6 = New FarPoint.Win.Spread.CellType.NumberCellType
        NumberCellType7 = New FarPoint.Win.Spread.CellType.NumberCellType
        ItemTemplate1 = New GrapeCity.Win.Editors.ItemTemplate
        ItemTemplate2 = New GrapeCity.Win.Editors.ItemTemplate
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton
        Me.btn_Edit = New System.Windows.Forms.Button
        Me.spr_MonthlyList = New FarPoint.Win.Spread.FpSpread
        Me.spr_MonthlyList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        Me.grp_AnotherMunicipality = New System.Windows.Forms.GroupBox
        Me.spr_Municipality = New FarPoint.Win.Spread.FpSpread
        Me.spr_Municipality_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.tlb_btn_Print = New System.Windows.Forms.ToolBarButton
        Me.tab_Info = New GrapeCity.Win.Containers.GcTabControl
        Me.tab_p_CreationInfo = New GrapeCity.Win.Containers.GcTabPage
        Me.grp_TeikyoNengetsu = New System.Windows.Forms.GroupBox
        Me.icmb_ServiceKind = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_ServiceSyurui = New System.Windows.Forms.Label
        Me.icmb_ClaimYear = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.btn_Settei = New System.Windows.Forms.Button
        Me.btn_Reset = New System.Windows.Forms.Button
        Me.lbl_SeikyuYear = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tlb_Sep3 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_UserPrint = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep4 = New System.Windows.Forms.ToolBarButton
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        CType(Me.spr_MonthlyList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_MonthlyList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_Guide.SuspendLayout()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_AnotherMunicipality.SuspendLayout()
        CType(Me.spr_Municipality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Municipality_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tab_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Info.SuspendLayout()
        Me.tab_p_CreationInfo.SuspendLayout()
        Me.grp_TeikyoNengetsu.SuspendLayout()
        CType(Me.icmb_ServiceKind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_ClaimYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ColumnHeaderRenderer1
        '
        ColumnHeaderRenderer1.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer1.TextRotationAngle = 0
        '
        'RowHeaderRenderer
        '
        RowHeaderRenderer.Name = "RowHeaderRenderer1"
        RowHeaderRenderer.TextRotationAngle = 0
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
        'EnhancedRowHeaderRenderer
        '
        EnhancedRowHeaderRenderer.Name = "EnhancedRowHeaderRenderer1"
        EnhancedRowHeaderRenderer.TextRotationAngle = 0
        '
        'tlb_Sep1
        '
        Me.tlb_Sep1.Name = "tlb_Sep1"
        Me.tlb_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.ImageIndex = 9
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "クリア"
        '
        'tlb_Sep2
        '
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btn_Edit
        '
        Me.btn_Edit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Edit.Location = New System.Drawing.Point(714, 348)
        Me.btn_Edit.Name = "btn_Edit"
        Me.btn_Edit.Size = New System.Drawing.Size(80, 25)
        Me.btn_Edit.TabIndex = 7
        Me.btn_Edit.Text = "編集"
        '
        'spr_MonthlyList
        '
        Me.spr_MonthlyList.AccessibleDescription = "spr_MonthlyList, Sheet1, Row 0, Column 0, "
        Me.spr_MonthlyList.AllowUserZoom = False
        Me.spr_MonthlyList.BackColor = System.Drawing.SystemColors.Control
        Me.spr_MonthlyList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_MonthlyList.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_MonthlyList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_MonthlyList.Location = New System.Drawing.Point(286, 66)
        Me.spr_MonthlyList.Name = "spr_MonthlyList"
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
        NamedStyle2.Renderer = RowHeaderRenderer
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
        NamedStyle6.Renderer = EnhancedRowHeaderRenderer
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Renderer = EnhancedCornerRenderer
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle8.BackColor = System.Drawing.SystemColors.Window
        NamedStyle8.CellType = GeneralCellType1
        NamedStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Renderer = GeneralCellType1
        Me.spr_MonthlyList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.spr_MonthlyList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_MonthlyList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_MonthlyList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_MonthlyList_Sheet1})
        Me.spr_MonthlyList.Size = New System.Drawing.Size(512, 264)
        SpreadSkin1.ColumnFooterDefaultStyle = NamedStyle5
        SpreadSkin1.ColumnHeaderDefaultStyle = NamedStyle4
        SpreadSkin1.CornerDefaultStyle = NamedStyle7
        SpreadSkin1.DefaultStyle = NamedStyle8
        SpreadSkin1.FocusRenderer = DefaultFocusIndicatorRenderer1
        EnhancedInterfaceRenderer.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        SpreadSkin1.InterfaceRenderer = EnhancedInterfaceRenderer
        SpreadSkin1.Name = "CustomSkin1"
        SpreadSkin1.RowHeaderDefaultStyle = NamedStyle6
        SpreadSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        SpreadSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_MonthlyList.Skin = SpreadSkin1
        Me.spr_MonthlyList.TabIndex = 6
        Me.spr_MonthlyList.SetActiveViewport(0, -1, -1)
        '
        'spr_MonthlyList_Sheet1
        '
        Me.spr_MonthlyList_Sheet1.Reset()
        Me.spr_MonthlyList_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_MonthlyList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_MonthlyList_Sheet1.ColumnCount = 7
        Me.spr_MonthlyList_Sheet1.RowCount = 0
        Me.spr_MonthlyList_Sheet1.ActiveColumnIndex = -1
        Me.spr_MonthlyList_Sheet1.ActiveRowIndex = -1
        Me.spr_MonthlyList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_MonthlyList_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.spr_MonthlyList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "請求年月"
        Me.spr_MonthlyList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "件数"
        Me.spr_MonthlyList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "利用者負担総額"
        Me.spr_MonthlyList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "通常サービス"
        Me.spr_MonthlyList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "食費・居住費"
        Me.spr_MonthlyList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "特定入所者"
        Me.spr_MonthlyList_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.spr_MonthlyList_Sheet1.Columns.Default.Resizable = False
        TextCellType1.MaxLength = 8
        Me.spr_MonthlyList_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr_MonthlyList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_MonthlyList_Sheet1.Columns.Get(0).Label = "請求年月"
        Me.spr_MonthlyList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_MonthlyList_Sheet1.Columns.Get(0).Width = 85.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.FixedPoint = False
        NumberCellType1.MaximumValue = 9999
        NumberCellType1.MinimumValue = 0
        NumberCellType1.ShowSeparator = True
        Me.spr_MonthlyList_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.spr_MonthlyList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_MonthlyList_Sheet1.Columns.Get(1).Label = "件数"
        Me.spr_MonthlyList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_MonthlyList_Sheet1.Columns.Get(1).Width = 50.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.FixedPoint = False
        NumberCellType2.MaximumValue = 99999999
        NumberCellType2.MinimumValue = 0
        NumberCellType2.ShowSeparator = True
        Me.spr_MonthlyList_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.spr_MonthlyList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_MonthlyList_Sheet1.Columns.Get(2).Label = "利用者負担総額"
        Me.spr_MonthlyList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_MonthlyList_Sheet1.Columns.Get(2).Width = 100.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.FixedPoint = False
        NumberCellType3.MaximumValue = 99999999
        NumberCellType3.MinimumValue = 0
        NumberCellType3.ShowSeparator = True
        Me.spr_MonthlyList_Sheet1.Columns.Get(3).CellType = NumberCellType3
        Me.spr_MonthlyList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_MonthlyList_Sheet1.Columns.Get(3).Label = "通常サービス"
        Me.spr_MonthlyList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_MonthlyList_Sheet1.Columns.Get(3).Width = 85.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.FixedPoint = False
        NumberCellType4.MaximumValue = 99999999
        NumberCellType4.MinimumValue = 0
        NumberCellType4.ShowSeparator = True
        Me.spr_MonthlyList_Sheet1.Columns.Get(4).CellType = NumberCellType4
        Me.spr_MonthlyList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_MonthlyList_Sheet1.Columns.Get(4).Label = "食費・居住費"
        Me.spr_MonthlyList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_MonthlyList_Sheet1.Columns.Get(4).Width = 85.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.FixedPoint = False
        NumberCellType5.MaximumValue = 99999999
        NumberCellType5.MinimumValue = 0
        NumberCellType5.ShowSeparator = True
        Me.spr_MonthlyList_Sheet1.Columns.Get(5).CellType = NumberCellType5
        Me.spr_MonthlyList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_MonthlyList_Sheet1.Columns.Get(5).Label = "特定入所者"
        Me.spr_MonthlyList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_MonthlyList_Sheet1.Columns.Get(5).Width = 85.0!
        Me.spr_MonthlyList_Sheet1.Columns.Get(6).Visible = False
        Me.spr_MonthlyList_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_MonthlyList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.spr_MonthlyList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_MonthlyList_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.spr_MonthlyList_Sheet1.RowHeader.Visible = False
        Me.spr_MonthlyList_Sheet1.Rows.Default.Resizable = False
        Me.spr_MonthlyList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_MonthlyList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_MonthlyList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_MonthlyList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_MonthlyList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.ImageIndex = 8
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "      戻る      "
        '
        'tab_p_Guide
        '
        Me.tab_p_Guide.Controls.Add(Me.WebBrowser)
        Me.tab_p_Guide.Location = New System.Drawing.Point(4, 21)
        Me.tab_p_Guide.Name = "tab_p_Guide"
        Me.tab_p_Guide.Size = New System.Drawing.Size(257, 537)
        Me.tab_p_Guide.TabIndex = 0
        Me.tab_p_Guide.Text = "入力のヒント"
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Enabled = True
        Me.WebBrowser.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser.Size = New System.Drawing.Size(251, 531)
        Me.WebBrowser.TabIndex = 0
        Me.WebBrowser.TabStop = False
        '
        'grp_AnotherMunicipality
        '
        Me.grp_AnotherMunicipality.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_AnotherMunicipality.Controls.Add(Me.spr_Municipality)
        Me.grp_AnotherMunicipality.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_AnotherMunicipality.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_AnotherMunicipality.Location = New System.Drawing.Point(286, 386)
        Me.grp_AnotherMunicipality.Name = "grp_AnotherMunicipality"
        Me.grp_AnotherMunicipality.Size = New System.Drawing.Size(512, 238)
        Me.grp_AnotherMunicipality.TabIndex = 8
        Me.grp_AnotherMunicipality.TabStop = False
        Me.grp_AnotherMunicipality.Text = "市町村別"
        '
        'spr_Municipality
        '
        Me.spr_Municipality.AccessibleDescription = "spr_Municipality, Sheet1, Row 0, Column 0, "
        Me.spr_Municipality.AllowUserZoom = False
        Me.spr_Municipality.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_Municipality.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Municipality.FocusRenderer = DefaultFocusIndicatorRenderer2
        Me.spr_Municipality.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.spr_Municipality.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_Municipality.Location = New System.Drawing.Point(45, 32)
        Me.spr_Municipality.Name = "spr_Municipality"
        Me.spr_Municipality.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.spr_Municipality.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_Municipality.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Municipality.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Municipality_Sheet1})
        Me.spr_Municipality.Size = New System.Drawing.Size(425, 178)
        SpreadSkin2.ColumnFooterDefaultStyle = NamedStyle5
        SpreadSkin2.ColumnHeaderDefaultStyle = NamedStyle4
        SpreadSkin2.CornerDefaultStyle = NamedStyle7
        SpreadSkin2.DefaultStyle = NamedStyle8
        SpreadSkin2.FocusRenderer = DefaultFocusIndicatorRenderer2
        EnhancedInterfaceRenderer1.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer1.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        SpreadSkin2.InterfaceRenderer = EnhancedInterfaceRenderer1
        SpreadSkin2.Name = "CustomSkin1"
        SpreadSkin2.RowHeaderDefaultStyle = NamedStyle6
        SpreadSkin2.ScrollBarRenderer = EnhancedScrollBarRenderer1
        SpreadSkin2.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_Municipality.Skin = SpreadSkin2
        Me.spr_Municipality.TabIndex = 0
        Me.spr_Municipality.SetActiveViewport(0, -1, -1)
        '
        'spr_Municipality_Sheet1
        '
        Me.spr_Municipality_Sheet1.Reset()
        Me.spr_Municipality_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_Municipality_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_Municipality_Sheet1.ColumnCount = 5
        Me.spr_Municipality_Sheet1.RowCount = 0
        Me.spr_Municipality_Sheet1.ActiveColumnIndex = -1
        Me.spr_Municipality_Sheet1.ActiveRowIndex = -1
        Me.spr_Municipality_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_Municipality_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.spr_Municipality_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "請求先保険者番号"
        Me.spr_Municipality_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "保険者名称"
        Me.spr_Municipality_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "軽減件数"
        Me.spr_Municipality_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "軽減額"
        Me.spr_Municipality_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.spr_Municipality_Sheet1.Columns.Default.Resizable = False
        Me.spr_Municipality_Sheet1.Columns.Get(0).CellType = TextCellType2
        Me.spr_Municipality_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Municipality_Sheet1.Columns.Get(0).Label = "請求先保険者番号"
        Me.spr_Municipality_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Municipality_Sheet1.Columns.Get(0).Width = 110.0!
        Me.spr_Municipality_Sheet1.Columns.Get(1).CellType = TextCellType3
        Me.spr_Municipality_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_Municipality_Sheet1.Columns.Get(1).Label = "保険者名称"
        Me.spr_Municipality_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Municipality_Sheet1.Columns.Get(1).Width = 140.0!
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.FixedPoint = False
        NumberCellType6.MaximumValue = 9999
        NumberCellType6.MinimumValue = 0
        NumberCellType6.ShowSeparator = True
        Me.spr_Municipality_Sheet1.Columns.Get(2).CellType = NumberCellType6
        Me.spr_Municipality_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Municipality_Sheet1.Columns.Get(2).Label = "軽減件数"
        Me.spr_Municipality_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Municipality_Sheet1.Columns.Get(2).Width = 70.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.FixedPoint = False
        NumberCellType7.MaximumValue = 99999999
        NumberCellType7.MinimumValue = 0
        NumberCellType7.ShowSeparator = True
        Me.spr_Municipality_Sheet1.Columns.Get(3).CellType = NumberCellType7
        Me.spr_Municipality_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Municipality_Sheet1.Columns.Get(3).Label = "軽減額"
        Me.spr_Municipality_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Municipality_Sheet1.Columns.Get(3).Width = 83.0!
        Me.spr_Municipality_Sheet1.Columns.Get(4).Visible = False
        Me.spr_Municipality_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_Municipality_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.spr_Municipality_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_Municipality_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.spr_Municipality_Sheet1.RowHeader.Visible = False
        Me.spr_Municipality_Sheet1.Rows.Default.Resizable = False
        Me.spr_Municipality_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_Municipality_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_Municipality_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_Municipality_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_Municipality_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tlb_btn_Print
        '
        Me.tlb_btn_Print.ImageIndex = 10
        Me.tlb_btn_Print.Name = "tlb_btn_Print"
        Me.tlb_btn_Print.Text = "助成費"
        '
        'tab_Info
        '
        Me.tab_Info.Location = New System.Drawing.Point(0, 65)
        Me.tab_Info.Name = "tab_Info"
        Me.tab_Info.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, CType(2, GrapeCity.Win.Containers.VisualStyle), CType(81922, GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_Info.Size = New System.Drawing.Size(265, 562)
        Me.tab_Info.SizeMode = GrapeCity.Win.Containers.TabSizeMode.FillToRight
        Me.tab_Info.TabIndex = 5
        Me.tab_Info.TabPages.Add(Me.tab_p_Guide)
        Me.tab_Info.TabPages.Add(Me.tab_p_CreationInfo)
        Me.tab_Info.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.None, GrapeCity.Win.Common.TextHAlign.Left, CType(0, GrapeCity.Win.Common.TextVAlign), CType(0, GrapeCity.Win.Common.ImageAlign), CType(0, GrapeCity.Win.Common.TextWrapMode), GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 17))
        Me.tab_Info.TransparentBackground = True
        '
        'tab_p_CreationInfo
        '
        Me.tab_p_CreationInfo.Controls.Add(Me.grp_TeikyoNengetsu)
        Me.tab_p_CreationInfo.Location = New System.Drawing.Point(4, 21)
        Me.tab_p_CreationInfo.Name = "tab_p_CreationInfo"
        Me.tab_p_CreationInfo.Size = New System.Drawing.Size(257, 537)
        Me.tab_p_CreationInfo.TabIndex = 1
        Me.tab_p_CreationInfo.Text = "作成情報"
        '
        'grp_TeikyoNengetsu
        '
        Me.grp_TeikyoNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TeikyoNengetsu.Controls.Add(Me.icmb_ServiceKind)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.lbl_ServiceSyurui)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.icmb_ClaimYear)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.btn_Settei)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.btn_Reset)
        Me.grp_TeikyoNengetsu.Controls.Add(Me.lbl_SeikyuYear)
        Me.grp_TeikyoNengetsu.Location = New System.Drawing.Point(6, 4)
        Me.grp_TeikyoNengetsu.Name = "grp_TeikyoNengetsu"
        Me.grp_TeikyoNengetsu.Size = New System.Drawing.Size(246, 116)
        Me.grp_TeikyoNengetsu.TabIndex = 0
        Me.grp_TeikyoNengetsu.TabStop = False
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
        Me.icmb_ServiceKind.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceKind.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_ServiceKind.ListHeaderPane.Height = 19
        Me.icmb_ServiceKind.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_ServiceKind.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_ServiceKind.Location = New System.Drawing.Point(94, 40)
        Me.icmb_ServiceKind.Name = "icmb_ServiceKind"
        Me.icmb_ServiceKind.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.icmb_ServiceKind.Size = New System.Drawing.Size(138, 20)
        Me.icmb_ServiceKind.TabIndex = 3
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Enabled = False
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'lbl_ServiceSyurui
        '
        Me.lbl_ServiceSyurui.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceSyurui.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceSyurui.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceSyurui.Location = New System.Drawing.Point(10, 40)
        Me.lbl_ServiceSyurui.Name = "lbl_ServiceSyurui"
        Me.lbl_ServiceSyurui.Size = New System.Drawing.Size(82, 20)
        Me.lbl_ServiceSyurui.TabIndex = 2
        Me.lbl_ServiceSyurui.Text = "サービス種類"
        Me.lbl_ServiceSyurui.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_ClaimYear
        '
        Me.icmb_ClaimYear.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_ClaimYear.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ClaimYear.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_ClaimYear.DropDown.AllowResize = False
        Me.icmb_ClaimYear.DropDownMaxHeight = 98
        Me.icmb_ClaimYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ClaimYear.Enabled = False
        Me.icmb_ClaimYear.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_ClaimYear.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ClaimYear.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_ClaimYear.ListHeaderPane.Height = 19
        Me.icmb_ClaimYear.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_ClaimYear.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_ClaimYear.Location = New System.Drawing.Point(94, 16)
        Me.icmb_ClaimYear.Name = "icmb_ClaimYear"
        Me.icmb_ClaimYear.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_ClaimYear.Size = New System.Drawing.Size(92, 20)
        Me.icmb_ClaimYear.TabIndex = 1
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Enabled = False
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'btn_Settei
        '
        Me.btn_Settei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Settei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Settei.Location = New System.Drawing.Point(70, 80)
        Me.btn_Settei.Name = "btn_Settei"
        Me.btn_Settei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Settei.TabIndex = 4
        Me.btn_Settei.Text = "設定"
        '
        'btn_Reset
        '
        Me.btn_Reset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Reset.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Reset.Location = New System.Drawing.Point(154, 80)
        Me.btn_Reset.Name = "btn_Reset"
        Me.btn_Reset.Size = New System.Drawing.Size(80, 25)
        Me.btn_Reset.TabIndex = 5
        Me.btn_Reset.Text = "リセット"
        '
        'lbl_SeikyuYear
        '
        Me.lbl_SeikyuYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SeikyuYear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SeikyuYear.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SeikyuYear.Location = New System.Drawing.Point(10, 16)
        Me.lbl_SeikyuYear.Name = "lbl_SeikyuYear"
        Me.lbl_SeikyuYear.Size = New System.Drawing.Size(82, 20)
        Me.lbl_SeikyuYear.TabIndex = 0
        Me.lbl_SeikyuYear.Text = "請求年度"
        Me.lbl_SeikyuYear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        '
        'tlb_Sep3
        '
        Me.tlb_Sep3.Name = "tlb_Sep3"
        Me.tlb_Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_UserPrint
        '
        Me.tlb_btn_UserPrint.ImageIndex = 10
        Me.tlb_btn_UserPrint.Name = "tlb_btn_UserPrint"
        Me.tlb_btn_UserPrint.Text = "社福一覧"
        '
        'tlb_Sep4
        '
        Me.tlb_Sep4.Name = "tlb_Sep4"
        Me.tlb_Sep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_Delete, Me.tlb_Sep2, Me.tlb_btn_Print, Me.tlb_Sep3, Me.tlb_btn_UserPrint, Me.tlb_Sep4})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(0, 0)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(814, 56)
        Me.tlb_Menu.TabIndex = 9
        Me.tlb_Menu.TabStop = True
        '
        'JoseihiControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.btn_Edit)
        Me.Controls.Add(Me.spr_MonthlyList)
        Me.Controls.Add(Me.grp_AnotherMunicipality)
        Me.Controls.Add(Me.tab_Info)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(105, 0)
        Me.Name = "JoseihiControl"
        Me.Size = New System.Drawing.Size(814, 628)
        CType(Me.spr_MonthlyList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_MonthlyList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_Guide.ResumeLayout(False)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_AnotherMunicipality.ResumeLayout(False)
        CType(Me.spr_Municipality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Municipality_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tab_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Info.ResumeLayout(False)
        Me.tab_p_CreationInfo.ResumeLayout(False)
        Me.grp_TeikyoNengetsu.ResumeLayout(False)
        CType(Me.icmb_ServiceKind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_ClaimYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btn_Edit As System.Windows.Forms.Button
    Friend WithEvents spr_MonthlyList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_MonthlyList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents grp_AnotherMunicipality As System.Windows.Forms.GroupBox
    Friend WithEvents spr_Municipality As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Municipality_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents tab_Info As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_CreationInfo As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents grp_TeikyoNengetsu As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_ServiceKind As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_ServiceSyurui As System.Windows.Forms.Label
    Friend WithEvents icmb_ClaimYear As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Settei As System.Windows.Forms.Button
    Friend WithEvents btn_Reset As System.Windows.Forms.Button
    Friend WithEvents lbl_SeikyuYear As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tlb_Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_UserPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar

End Class
End Namespace
