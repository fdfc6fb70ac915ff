Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OfficeLedgerControl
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
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OfficeLedgerControl))
        Dim CustomSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle_HeaderDefault As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle_RowHeaderDefault As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle_CornerDefault As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle_ColumnHeaderEnhanced As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle_ColumnFooterEnhanced As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle_RowHeaderEnhanced As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle_CornerEnhanced As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle_DataAreaDefault As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim ItemTemplate_KijunGaitouTouKubun As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.btn_Right = New System.Windows.Forms.Button
        Me.spr_Jigyosyo_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Print = New System.Windows.Forms.ToolBarButton
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        Me.tab_p_Jigyosyo = New GrapeCity.Win.Containers.GcTabPage
        Me.spr_Jigyosyo = New FarPoint.Win.Spread.FpSpread
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.ied_JigyosyoName = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_JigyosyoNo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage
        Me.tlb_Sep3 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tab_List = New GrapeCity.Win.Containers.GcTabControl
        Me.chk_Jijigyosyo = New System.Windows.Forms.CheckBox
        Me.btn_Syozaiti = New System.Windows.Forms.Button
        Me.lbl_Type = New System.Windows.Forms.Label
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.ctrl_OfficeServiceControl = New OfficeServiceInfoControl
        Me.grp_JigyosyoInfo = New System.Windows.Forms.GroupBox
        Me.icmb_KijunGaitouTouKubun = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.lbl_JigyosyoName = New System.Windows.Forms.Label
        Me.lbl_Jigyosyo = New System.Windows.Forms.Label
        Me.btn_Left = New System.Windows.Forms.Button
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        CType(Me.spr_Jigyosyo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_Jigyosyo.SuspendLayout()
        CType(Me.spr_Jigyosyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_JigyosyoName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_JigyosyoNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_Guide.SuspendLayout()
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_List.SuspendLayout()
        Me.grp_JigyosyoInfo.SuspendLayout()
        CType(Me.icmb_KijunGaitouTouKubun, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'tlb_btn_New
        '
        Me.tlb_btn_New.ImageIndex = 5
        Me.tlb_btn_New.Name = "tlb_btn_New"
        Me.tlb_btn_New.Text = "新規作成"
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.ImageIndex = 6
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        '
        'tlb_Sep2
        '
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_Sep1
        '
        Me.tlb_Sep1.Name = "tlb_Sep1"
        Me.tlb_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'btn_Right
        '
        Me.btn_Right.Image = CType(resources.GetObject("btn_Right.Image"), System.Drawing.Image)
        Me.btn_Right.Location = New System.Drawing.Point(283, 174)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(33, 33)
        Me.btn_Right.TabIndex = 1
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
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.ImageIndex = 4
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "      戻る      "
        '
        'tlb_btn_Print
        '
        Me.tlb_btn_Print.ImageIndex = 7
        Me.tlb_btn_Print.Name = "tlb_btn_Print"
        Me.tlb_btn_Print.Text = "印刷"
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
        'tab_p_Jigyosyo
        '
        Me.tab_p_Jigyosyo.Controls.Add(Me.spr_Jigyosyo)
        Me.tab_p_Jigyosyo.Location = New System.Drawing.Point(4, 22)
        Me.tab_p_Jigyosyo.Name = "tab_p_Jigyosyo"
        Me.tab_p_Jigyosyo.Size = New System.Drawing.Size(262, 532)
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
        NamedStyle_HeaderDefault.BackColor = System.Drawing.SystemColors.Control
        NamedStyle_HeaderDefault.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle_HeaderDefault.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle_HeaderDefault.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle_HeaderDefault.Renderer = ColumnHeaderRenderer1
        NamedStyle_HeaderDefault.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle_RowHeaderDefault.BackColor = System.Drawing.SystemColors.Control
        NamedStyle_RowHeaderDefault.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle_RowHeaderDefault.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle_RowHeaderDefault.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle_RowHeaderDefault.Renderer = RowHeaderRenderer1
        NamedStyle_RowHeaderDefault.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle_CornerDefault.BackColor = System.Drawing.SystemColors.Control
        NamedStyle_CornerDefault.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle_CornerDefault.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle_CornerDefault.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle_CornerDefault.Renderer = CornerRenderer1
        NamedStyle_CornerDefault.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle_ColumnHeaderEnhanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle_ColumnHeaderEnhanced.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle_ColumnHeaderEnhanced.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle_ColumnHeaderEnhanced.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle_ColumnHeaderEnhanced.Renderer = EnhancedColumnHeaderRenderer2
        NamedStyle_ColumnHeaderEnhanced.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle_ColumnFooterEnhanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle_ColumnFooterEnhanced.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle_ColumnFooterEnhanced.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle_ColumnFooterEnhanced.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle_ColumnFooterEnhanced.Renderer = EnhancedColumnHeaderRenderer1
        NamedStyle_ColumnFooterEnhanced.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle_RowHeaderEnhanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle_RowHeaderEnhanced.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle_RowHeaderEnhanced.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle_RowHeaderEnhanced.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle_RowHeaderEnhanced.Renderer = EnhancedRowHeaderRenderer1
        NamedStyle_RowHeaderEnhanced.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle_CornerEnhanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle_CornerEnhanced.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle_CornerEnhanced.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle_CornerEnhanced.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle_CornerEnhanced.Renderer = EnhancedCornerRenderer1
        NamedStyle_CornerEnhanced.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle_DataAreaDefault.BackColor = System.Drawing.SystemColors.Window
        NamedStyle_DataAreaDefault.CellType = GeneralCellType1
        NamedStyle_DataAreaDefault.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle_DataAreaDefault.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle_DataAreaDefault.Renderer = GeneralCellType1
        Me.spr_Jigyosyo.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle_HeaderDefault, NamedStyle_RowHeaderDefault, NamedStyle_CornerDefault, NamedStyle_ColumnHeaderEnhanced, NamedStyle_ColumnFooterEnhanced, NamedStyle_RowHeaderEnhanced, NamedStyle_CornerEnhanced, NamedStyle_DataAreaDefault})
        Me.spr_Jigyosyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_Jigyosyo.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Jigyosyo.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.spr_Jigyosyo.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Rows
        Me.spr_Jigyosyo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Jigyosyo_Sheet1})
        Me.spr_Jigyosyo.Size = New System.Drawing.Size(256, 526)
        CustomSkin1.ColumnFooterDefaultStyle = NamedStyle_ColumnFooterEnhanced
        CustomSkin1.ColumnHeaderDefaultStyle = NamedStyle_ColumnHeaderEnhanced
        CustomSkin1.CornerDefaultStyle = NamedStyle_CornerEnhanced
        CustomSkin1.DefaultStyle = NamedStyle_DataAreaDefault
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
        CustomSkin1.RowHeaderDefaultStyle = NamedStyle_RowHeaderEnhanced
        CustomSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        CustomSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_Jigyosyo.Skin = CustomSkin1
        Me.spr_Jigyosyo.TabIndex = 0
        Me.spr_Jigyosyo.SetActiveViewport(0, -1, -1)
        '
        'ied_JigyosyoName
        '
        Me.ied_JigyosyoName.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_JigyosyoName.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_JigyosyoName.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_JigyosyoName.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_JigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_JigyosyoName.Format = "HＺ"
        Me.ied_JigyosyoName.HighlightText = True
        Me.ied_JigyosyoName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_JigyosyoName.Location = New System.Drawing.Point(101, 56)
        Me.ied_JigyosyoName.MaxLength = 24
        Me.ied_JigyosyoName.Name = "ied_JigyosyoName"
        Me.GcShortcut1.SetShortcuts(Me.ied_JigyosyoName, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_JigyosyoName}, New String() {"ShortcutClear"}))
        Me.ied_JigyosyoName.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.ied_JigyosyoName.Size = New System.Drawing.Size(278, 20)
        Me.ied_JigyosyoName.TabIndex = 4
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_JigyosyoNo
        '
        Me.ied_JigyosyoNo.AllowSpace = GrapeCity.Win.Editors.AllowSpace.None
        Me.ied_JigyosyoNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_JigyosyoNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_JigyosyoNo.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_JigyosyoNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_JigyosyoNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_JigyosyoNo.Format = "A9^IOQ"
        Me.ied_JigyosyoNo.HighlightText = True
        Me.ied_JigyosyoNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_JigyosyoNo.Location = New System.Drawing.Point(101, 34)
        Me.ied_JigyosyoNo.MaxLength = 10
        Me.ied_JigyosyoNo.Name = "ied_JigyosyoNo"
        Me.GcShortcut1.SetShortcuts(Me.ied_JigyosyoNo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_JigyosyoNo}, New String() {"Clear"}))
        Me.ied_JigyosyoNo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_JigyosyoNo.Size = New System.Drawing.Size(68, 20)
        Me.ied_JigyosyoNo.TabIndex = 2
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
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
        'tlb_Sep3
        '
        Me.tlb_Sep3.Name = "tlb_Sep3"
        Me.tlb_Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        '
        'tab_List
        '
        Me.tab_List.Location = New System.Drawing.Point(0, 67)
        Me.tab_List.Name = "tab_List"
        Me.tab_List.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, GrapeCity.Win.Containers.VisualStyle.System, CType((GrapeCity.Win.Containers.TabNavigatorType.Horizontal Or GrapeCity.Win.Containers.TabNavigatorType.Chevron), GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_List.Size = New System.Drawing.Size(270, 558)
        Me.tab_List.SizeMode = GrapeCity.Win.Containers.TabSizeMode.Fixed
        Me.tab_List.TabIndex = 0
        Me.tab_List.TabPages.Add(Me.tab_p_Guide)
        Me.tab_List.TabPages.Add(Me.tab_p_Jigyosyo)
        Me.tab_List.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.None, GrapeCity.Win.Common.TextHAlign.Left, GrapeCity.Win.Common.TextVAlign.Top, GrapeCity.Win.Common.ImageAlign.MiddleLeft, GrapeCity.Win.Common.TextWrapMode.False, GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 18))
        Me.tab_List.TransparentBackground = True
        '
        'chk_Jijigyosyo
        '
        Me.chk_Jijigyosyo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Jijigyosyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Jijigyosyo.Location = New System.Drawing.Point(11, 10)
        Me.chk_Jijigyosyo.Name = "chk_Jijigyosyo"
        Me.chk_Jijigyosyo.Size = New System.Drawing.Size(234, 20)
        Me.chk_Jijigyosyo.TabIndex = 0
        Me.chk_Jijigyosyo.Text = "請求業務、給付管理業務を行う事業所"
        '
        'btn_Syozaiti
        '
        Me.btn_Syozaiti.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Syozaiti.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Syozaiti.Location = New System.Drawing.Point(386, 54)
        Me.btn_Syozaiti.Name = "btn_Syozaiti"
        Me.btn_Syozaiti.Size = New System.Drawing.Size(80, 25)
        Me.btn_Syozaiti.TabIndex = 5
        Me.btn_Syozaiti.Text = "所在地等"
        '
        'lbl_Type
        '
        Me.lbl_Type.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Type.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Type.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Type.Location = New System.Drawing.Point(29, 78)
        Me.lbl_Type.Name = "lbl_Type"
        Me.lbl_Type.Size = New System.Drawing.Size(71, 20)
        Me.lbl_Type.TabIndex = 6
        Me.lbl_Type.Text = "事業所区分"
        Me.lbl_Type.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'ctrl_OfficeServiceControl
        '
        Me.ctrl_OfficeServiceControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_OfficeServiceControl.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_OfficeServiceControl.Location = New System.Drawing.Point(5, 105)
        Me.ctrl_OfficeServiceControl.Name = "ctrl_OfficeServiceControl"
        Me.ctrl_OfficeServiceControl.Size = New System.Drawing.Size(464, 445)
        Me.ctrl_OfficeServiceControl.TabIndex = 8
        '
        'grp_JigyosyoInfo
        '
        Me.grp_JigyosyoInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_JigyosyoInfo.Controls.Add(Me.ctrl_OfficeServiceControl)
        Me.grp_JigyosyoInfo.Controls.Add(Me.icmb_KijunGaitouTouKubun)
        Me.grp_JigyosyoInfo.Controls.Add(Me.chk_Jijigyosyo)
        Me.grp_JigyosyoInfo.Controls.Add(Me.btn_Syozaiti)
        Me.grp_JigyosyoInfo.Controls.Add(Me.lbl_Type)
        Me.grp_JigyosyoInfo.Controls.Add(Me.ied_JigyosyoName)
        Me.grp_JigyosyoInfo.Controls.Add(Me.lbl_JigyosyoName)
        Me.grp_JigyosyoInfo.Controls.Add(Me.ied_JigyosyoNo)
        Me.grp_JigyosyoInfo.Controls.Add(Me.lbl_Jigyosyo)
        Me.grp_JigyosyoInfo.Enabled = False
        Me.grp_JigyosyoInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_JigyosyoInfo.Location = New System.Drawing.Point(330, 67)
        Me.grp_JigyosyoInfo.Name = "grp_JigyosyoInfo"
        Me.grp_JigyosyoInfo.Size = New System.Drawing.Size(474, 556)
        Me.grp_JigyosyoInfo.TabIndex = 2
        Me.grp_JigyosyoInfo.TabStop = False
        '
        'icmb_KijunGaitouTouKubun
        '
        Me.icmb_KijunGaitouTouKubun.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_KijunGaitouTouKubun.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_KijunGaitouTouKubun.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_KijunGaitouTouKubun.DropDown.AllowResize = False
        Me.icmb_KijunGaitouTouKubun.DropDownMaxHeight = 98
        Me.icmb_KijunGaitouTouKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KijunGaitouTouKubun.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_KijunGaitouTouKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_KijunGaitouTouKubun.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_KijunGaitouTouKubun.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_KijunGaitouTouKubun.ListHeaderPane.Height = 19
        Me.icmb_KijunGaitouTouKubun.ListHeaderPane.Visible = False
        ItemTemplate_KijunGaitouTouKubun.AutoItemHeight = False
        ItemTemplate_KijunGaitouTouKubun.Height = 12
        Me.icmb_KijunGaitouTouKubun.ListItemTemplates.Add(ItemTemplate_KijunGaitouTouKubun)
        Me.icmb_KijunGaitouTouKubun.Location = New System.Drawing.Point(101, 78)
        Me.icmb_KijunGaitouTouKubun.Name = "icmb_KijunGaitouTouKubun"
        Me.icmb_KijunGaitouTouKubun.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_KijunGaitouTouKubun.Size = New System.Drawing.Size(142, 20)
        Me.icmb_KijunGaitouTouKubun.TabIndex = 7
        '
        'lbl_JigyosyoName
        '
        Me.lbl_JigyosyoName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_JigyosyoName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_JigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_JigyosyoName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_JigyosyoName.Location = New System.Drawing.Point(29, 56)
        Me.lbl_JigyosyoName.Name = "lbl_JigyosyoName"
        Me.lbl_JigyosyoName.Size = New System.Drawing.Size(71, 20)
        Me.lbl_JigyosyoName.TabIndex = 3
        Me.lbl_JigyosyoName.Text = "事業所名称"
        Me.lbl_JigyosyoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Jigyosyo
        '
        Me.lbl_Jigyosyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Jigyosyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Jigyosyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Jigyosyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Jigyosyo.Location = New System.Drawing.Point(29, 34)
        Me.lbl_Jigyosyo.Name = "lbl_Jigyosyo"
        Me.lbl_Jigyosyo.Size = New System.Drawing.Size(71, 20)
        Me.lbl_Jigyosyo.TabIndex = 1
        Me.lbl_Jigyosyo.Text = "事業所番号"
        Me.lbl_Jigyosyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Left
        '
        Me.btn_Left.Image = CType(resources.GetObject("btn_Left.Image"), System.Drawing.Image)
        Me.btn_Left.Location = New System.Drawing.Point(283, 288)
        Me.btn_Left.Name = "btn_Left"
        Me.btn_Left.Size = New System.Drawing.Size(33, 33)
        Me.btn_Left.TabIndex = 3
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_New, Me.tlb_btn_Delete, Me.tlb_Sep2, Me.tlb_btn_Print, Me.tlb_Sep3})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(0, 0)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(814, 56)
        Me.tlb_Menu.TabIndex = 4
        Me.tlb_Menu.TabStop = True
        '
        'OfficeLedgerControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.btn_Right)
        Me.Controls.Add(Me.tab_List)
        Me.Controls.Add(Me.grp_JigyosyoInfo)
        Me.Controls.Add(Me.btn_Left)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(105, 0)
        Me.Name = "OfficeLedgerControl"
        Me.Size = New System.Drawing.Size(814, 628)
        CType(Me.spr_Jigyosyo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_Jigyosyo.ResumeLayout(False)
        CType(Me.spr_Jigyosyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_JigyosyoName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_JigyosyoNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_Guide.ResumeLayout(False)
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_List.ResumeLayout(False)
        Me.grp_JigyosyoInfo.ResumeLayout(False)
        CType(Me.icmb_KijunGaitouTouKubun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btn_Right As System.Windows.Forms.Button
    Friend WithEvents spr_Jigyosyo_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents spr_Jigyosyo As FarPoint.Win.Spread.FpSpread
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_Jigyosyo As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents ied_JigyosyoName As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_JigyosyoNo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents tlb_Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tab_List As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents chk_Jijigyosyo As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Syozaiti As System.Windows.Forms.Button
    Friend WithEvents lbl_Type As System.Windows.Forms.Label
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ctrl_OfficeServiceControl As OfficeServiceInfoControl
    Friend WithEvents grp_JigyosyoInfo As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_KijunGaitouTouKubun As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents lbl_JigyosyoName As System.Windows.Forms.Label
    Friend WithEvents lbl_Jigyosyo As System.Windows.Forms.Label
    Friend WithEvents btn_Left As System.Windows.Forms.Button
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar

End Class
End Namespace
