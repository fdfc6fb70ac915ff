Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintForm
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim HeaderDefault As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim RowHeaderDefault As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim CornerDefault As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim DataAreaDefault As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim CustomSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim ColumnFooterEnhanced As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim ColumnHeaderEnhanced As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim CornerEnhanced As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim DataAreaDefault1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim RowHeaderEnhanced As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Me.rdo_SakuseiZumi = New System.Windows.Forms.RadioButton
        Me.spr_SeikyuNengetsu = New FarPoint.Win.Spread.FpSpread
        Me.spr_SeikyuNengetsu_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.lbl_Nengetsu = New System.Windows.Forms.Label
        Me.lbl_TeikyoNengetsu = New System.Windows.Forms.Label
        Me.grp_Taisyo = New System.Windows.Forms.GroupBox
        Me.rdo_OkuridasiZumi = New System.Windows.Forms.RadioButton
        Me.btn_Open = New System.Windows.Forms.Button
        Me.lbl_Name = New System.Windows.Forms.Label
        Me.lbl_HHNo = New System.Windows.Forms.Label
        Me.grp_SakuseiJokyo = New System.Windows.Forms.GroupBox
        Me.lbl_TitleName = New System.Windows.Forms.Label
        Me.lbl_HHNum = New System.Windows.Forms.Label
        Me.lbl_DummeyName = New System.Windows.Forms.Label
        Me.btn_Print_Select = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        CType(Me.spr_SeikyuNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_SeikyuNengetsu_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Taisyo.SuspendLayout()
        Me.grp_SakuseiJokyo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeaderRenderer1
        '
        CType(ColumnHeaderRenderer1, System.Windows.Forms.Control).Name = "ColumnHeaderRenderer1"
        CType(ColumnHeaderRenderer1, FarPoint.Win.FpButton).TextRotationAngle = 0
        '
        'RowHeaderRenderer1
        '
        CType(RowHeaderRenderer1, System.Windows.Forms.Control).Name = "RowHeaderRenderer1"
        CType(RowHeaderRenderer1, FarPoint.Win.FpButton).TextRotationAngle = 0
        '
        'rdo_SakuseiZumi
        '
        Me.rdo_SakuseiZumi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_SakuseiZumi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_SakuseiZumi.Location = New System.Drawing.Point(46, 16)
        Me.rdo_SakuseiZumi.Name = "rdo_SakuseiZumi"
        Me.rdo_SakuseiZumi.Size = New System.Drawing.Size(115, 20)
        Me.rdo_SakuseiZumi.TabIndex = 0
        Me.rdo_SakuseiZumi.Text = "明細書作成済"
        '
        'spr_SeikyuNengetsu
        '
        Me.spr_SeikyuNengetsu.AccessibleDescription = ""
        Me.spr_SeikyuNengetsu.AllowUserZoom = False
        Me.spr_SeikyuNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_SeikyuNengetsu.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_SeikyuNengetsu.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_SeikyuNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_SeikyuNengetsu.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_SeikyuNengetsu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spr_SeikyuNengetsu.Location = New System.Drawing.Point(16, 92)
        Me.spr_SeikyuNengetsu.Name = "spr_SeikyuNengetsu"
        HeaderDefault.BackColor = System.Drawing.SystemColors.Control
        HeaderDefault.ForeColor = System.Drawing.SystemColors.ControlText
        HeaderDefault.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        HeaderDefault.NoteIndicatorColor = System.Drawing.Color.Red
        HeaderDefault.Renderer = ColumnHeaderRenderer1
        HeaderDefault.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RowHeaderDefault.BackColor = System.Drawing.SystemColors.Control
        RowHeaderDefault.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderDefault.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RowHeaderDefault.NoteIndicatorColor = System.Drawing.Color.Red
        RowHeaderDefault.Renderer = RowHeaderRenderer1
        RowHeaderDefault.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CornerDefault.BackColor = System.Drawing.SystemColors.Control
        CornerDefault.ForeColor = System.Drawing.SystemColors.ControlText
        CornerDefault.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        CornerDefault.NoteIndicatorColor = System.Drawing.Color.Red
        CornerDefault.Renderer = CornerRenderer1
        CornerDefault.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        DataAreaDefault.BackColor = System.Drawing.SystemColors.Window
        DataAreaDefault.CellType = GeneralCellType1
        DataAreaDefault.ForeColor = System.Drawing.SystemColors.WindowText
        DataAreaDefault.NoteIndicatorColor = System.Drawing.Color.Red
        DataAreaDefault.Renderer = GeneralCellType1
        Me.spr_SeikyuNengetsu.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {HeaderDefault, RowHeaderDefault, CornerDefault, DataAreaDefault})
        Me.spr_SeikyuNengetsu.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_SeikyuNengetsu.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_SeikyuNengetsu_Sheet1})
        Me.spr_SeikyuNengetsu.Size = New System.Drawing.Size(222, 90)
        ColumnFooterEnhanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        ColumnFooterEnhanced.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnFooterEnhanced.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnFooterEnhanced.NoteIndicatorColor = System.Drawing.Color.Red
        CType(EnhancedColumnHeaderRenderer1, System.Windows.Forms.Control).Name = ""
        CType(EnhancedColumnHeaderRenderer1, FarPoint.Win.FpButton).TextRotationAngle = 0
        ColumnFooterEnhanced.Renderer = EnhancedColumnHeaderRenderer1
        ColumnFooterEnhanced.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CustomSkin1.ColumnFooterDefaultStyle = ColumnFooterEnhanced
        ColumnHeaderEnhanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        ColumnHeaderEnhanced.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderEnhanced.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnHeaderEnhanced.NoteIndicatorColor = System.Drawing.Color.Red
        CType(EnhancedColumnHeaderRenderer2, System.Windows.Forms.Control).Name = ""
        CType(EnhancedColumnHeaderRenderer2, FarPoint.Win.FpButton).TextRotationAngle = 0
        ColumnHeaderEnhanced.Renderer = EnhancedColumnHeaderRenderer2
        ColumnHeaderEnhanced.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CustomSkin1.ColumnHeaderDefaultStyle = ColumnHeaderEnhanced
        CornerEnhanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        CornerEnhanced.ForeColor = System.Drawing.SystemColors.ControlText
        CornerEnhanced.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        CornerEnhanced.NoteIndicatorColor = System.Drawing.Color.Red
        CornerEnhanced.Renderer = EnhancedCornerRenderer1
        CornerEnhanced.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CustomSkin1.CornerDefaultStyle = CornerEnhanced
        DataAreaDefault1.BackColor = System.Drawing.SystemColors.Window
        DataAreaDefault1.CellType = GeneralCellType2
        DataAreaDefault1.ForeColor = System.Drawing.SystemColors.WindowText
        DataAreaDefault1.NoteIndicatorColor = System.Drawing.Color.Red
        DataAreaDefault1.Renderer = GeneralCellType2
        CustomSkin1.DefaultStyle = DataAreaDefault1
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
        RowHeaderEnhanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        RowHeaderEnhanced.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderEnhanced.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RowHeaderEnhanced.NoteIndicatorColor = System.Drawing.Color.Red
        CType(EnhancedRowHeaderRenderer1, System.Windows.Forms.Control).Name = ""
        CType(EnhancedRowHeaderRenderer1, FarPoint.Win.FpButton).TextRotationAngle = 0
        RowHeaderEnhanced.Renderer = EnhancedRowHeaderRenderer1
        RowHeaderEnhanced.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CustomSkin1.RowHeaderDefaultStyle = RowHeaderEnhanced
        CustomSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        CustomSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_SeikyuNengetsu.Skin = CustomSkin1
        Me.spr_SeikyuNengetsu.TabIndex = 7
        Me.spr_SeikyuNengetsu.SetActiveViewport(0, -1, -1)
        '
        'spr_SeikyuNengetsu_Sheet1
        '
        Me.spr_SeikyuNengetsu_Sheet1.Reset()
        Me.spr_SeikyuNengetsu_Sheet1.SheetName = "Sheet1"
        Me.spr_SeikyuNengetsu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_SeikyuNengetsu_Sheet1.ColumnCount = 3
        Me.spr_SeikyuNengetsu_Sheet1.RowCount = 0
        Me.spr_SeikyuNengetsu_Sheet1.ActiveColumnIndex = -1
        Me.spr_SeikyuNengetsu_Sheet1.ActiveRowIndex = -1
        Me.spr_SeikyuNengetsu_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_SeikyuNengetsu_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.spr_SeikyuNengetsu_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "請求年月"
        Me.spr_SeikyuNengetsu_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "金額"
        Me.spr_SeikyuNengetsu_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "作成情報"
        Me.spr_SeikyuNengetsu_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Default.Resizable = False
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Get(0).CellType = TextCellType2
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Get(0).Label = "請求年月"
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Get(0).Width = 100.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 9999999.0R
        NumberCellType1.MinimumValue = 0.0R
        NumberCellType1.ShowSeparator = True
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Get(1).CellType = NumberCellType1
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Get(1).Label = "金額"
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Get(1).Width = 100.0!
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Get(2).Label = "作成情報"
        Me.spr_SeikyuNengetsu_Sheet1.Columns.Get(2).Visible = False
        Me.spr_SeikyuNengetsu_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_SeikyuNengetsu_Sheet1.Protect = False
        Me.spr_SeikyuNengetsu_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_SeikyuNengetsu_Sheet1.RowHeader.Visible = False
        Me.spr_SeikyuNengetsu_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_SeikyuNengetsu_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_SeikyuNengetsu_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_SeikyuNengetsu_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_SeikyuNengetsu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl_Nengetsu
        '
        Me.lbl_Nengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Nengetsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Nengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Nengetsu.ForeColor = System.Drawing.Color.Black
        Me.lbl_Nengetsu.Location = New System.Drawing.Point(99, 20)
        Me.lbl_Nengetsu.Name = "lbl_Nengetsu"
        Me.lbl_Nengetsu.Size = New System.Drawing.Size(82, 20)
        Me.lbl_Nengetsu.TabIndex = 1
        Me.lbl_Nengetsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TeikyoNengetsu
        '
        Me.lbl_TeikyoNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TeikyoNengetsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TeikyoNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TeikyoNengetsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TeikyoNengetsu.Location = New System.Drawing.Point(16, 20)
        Me.lbl_TeikyoNengetsu.Name = "lbl_TeikyoNengetsu"
        Me.lbl_TeikyoNengetsu.Size = New System.Drawing.Size(82, 20)
        Me.lbl_TeikyoNengetsu.TabIndex = 0
        Me.lbl_TeikyoNengetsu.Text = "提供年月"
        Me.lbl_TeikyoNengetsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Taisyo
        '
        Me.grp_Taisyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Taisyo.Controls.Add(Me.rdo_SakuseiZumi)
        Me.grp_Taisyo.Controls.Add(Me.rdo_OkuridasiZumi)
        Me.grp_Taisyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Taisyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Taisyo.Location = New System.Drawing.Point(9, 8)
        Me.grp_Taisyo.Name = "grp_Taisyo"
        Me.grp_Taisyo.Size = New System.Drawing.Size(350, 44)
        Me.grp_Taisyo.TabIndex = 6
        Me.grp_Taisyo.TabStop = False
        Me.grp_Taisyo.Text = "印刷対象"
        '
        'rdo_OkuridasiZumi
        '
        Me.rdo_OkuridasiZumi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_OkuridasiZumi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_OkuridasiZumi.Location = New System.Drawing.Point(186, 16)
        Me.rdo_OkuridasiZumi.Name = "rdo_OkuridasiZumi"
        Me.rdo_OkuridasiZumi.Size = New System.Drawing.Size(138, 20)
        Me.rdo_OkuridasiZumi.TabIndex = 1
        Me.rdo_OkuridasiZumi.Text = "送付ファイル作成済"
        '
        'btn_Open
        '
        Me.btn_Open.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Open.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Open.Location = New System.Drawing.Point(109, 260)
        Me.btn_Open.Name = "btn_Open"
        Me.btn_Open.Size = New System.Drawing.Size(80, 25)
        Me.btn_Open.TabIndex = 8
        Me.btn_Open.Text = "参照"
        Me.btn_Open.UseVisualStyleBackColor = False
        '
        'lbl_Name
        '
        Me.lbl_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Name.ForeColor = System.Drawing.Color.Black
        Me.lbl_Name.Location = New System.Drawing.Point(101, 65)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(230, 15)
        Me.lbl_Name.TabIndex = 6
        Me.lbl_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHNo
        '
        Me.lbl_HHNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHNo.Location = New System.Drawing.Point(16, 41)
        Me.lbl_HHNo.Name = "lbl_HHNo"
        Me.lbl_HHNo.Size = New System.Drawing.Size(82, 20)
        Me.lbl_HHNo.TabIndex = 2
        Me.lbl_HHNo.Text = "被保険者番号"
        Me.lbl_HHNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_SakuseiJokyo
        '
        Me.grp_SakuseiJokyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_SakuseiJokyo.Controls.Add(Me.lbl_Name)
        Me.grp_SakuseiJokyo.Controls.Add(Me.spr_SeikyuNengetsu)
        Me.grp_SakuseiJokyo.Controls.Add(Me.lbl_Nengetsu)
        Me.grp_SakuseiJokyo.Controls.Add(Me.lbl_TeikyoNengetsu)
        Me.grp_SakuseiJokyo.Controls.Add(Me.lbl_HHNo)
        Me.grp_SakuseiJokyo.Controls.Add(Me.lbl_TitleName)
        Me.grp_SakuseiJokyo.Controls.Add(Me.lbl_HHNum)
        Me.grp_SakuseiJokyo.Controls.Add(Me.lbl_DummeyName)
        Me.grp_SakuseiJokyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_SakuseiJokyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_SakuseiJokyo.Location = New System.Drawing.Point(9, 58)
        Me.grp_SakuseiJokyo.Name = "grp_SakuseiJokyo"
        Me.grp_SakuseiJokyo.Size = New System.Drawing.Size(350, 194)
        Me.grp_SakuseiJokyo.TabIndex = 7
        Me.grp_SakuseiJokyo.TabStop = False
        Me.grp_SakuseiJokyo.Text = "作成状況"
        '
        'lbl_TitleName
        '
        Me.lbl_TitleName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TitleName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TitleName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TitleName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TitleName.Location = New System.Drawing.Point(16, 62)
        Me.lbl_TitleName.Name = "lbl_TitleName"
        Me.lbl_TitleName.Size = New System.Drawing.Size(82, 20)
        Me.lbl_TitleName.TabIndex = 4
        Me.lbl_TitleName.Text = "氏名"
        Me.lbl_TitleName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHNum
        '
        Me.lbl_HHNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHNum.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHNum.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHNum.Location = New System.Drawing.Point(99, 41)
        Me.lbl_HHNum.Name = "lbl_HHNum"
        Me.lbl_HHNum.Size = New System.Drawing.Size(72, 20)
        Me.lbl_HHNum.TabIndex = 3
        Me.lbl_HHNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_DummeyName
        '
        Me.lbl_DummeyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_DummeyName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_DummeyName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_DummeyName.ForeColor = System.Drawing.Color.Black
        Me.lbl_DummeyName.Location = New System.Drawing.Point(99, 62)
        Me.lbl_DummeyName.Name = "lbl_DummeyName"
        Me.lbl_DummeyName.Size = New System.Drawing.Size(239, 20)
        Me.lbl_DummeyName.TabIndex = 5
        Me.lbl_DummeyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Print_Select
        '
        Me.btn_Print_Select.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Print_Select.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Print_Select.Location = New System.Drawing.Point(193, 260)
        Me.btn_Print_Select.Name = "btn_Print_Select"
        Me.btn_Print_Select.Size = New System.Drawing.Size(80, 25)
        Me.btn_Print_Select.TabIndex = 9
        Me.btn_Print_Select.Text = "印刷"
        Me.btn_Print_Select.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(277, 260)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 25)
        Me.btn_Cancel.TabIndex = 10
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'PrintForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(368, 298)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_Taisyo)
        Me.Controls.Add(Me.btn_Open)
        Me.Controls.Add(Me.grp_SakuseiJokyo)
        Me.Controls.Add(Me.btn_Print_Select)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷"
        CType(Me.spr_SeikyuNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_SeikyuNengetsu_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Taisyo.ResumeLayout(False)
        Me.grp_SakuseiJokyo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdo_SakuseiZumi As System.Windows.Forms.RadioButton
    Friend WithEvents spr_SeikyuNengetsu As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_SeikyuNengetsu_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_Nengetsu As System.Windows.Forms.Label
    Friend WithEvents lbl_TeikyoNengetsu As System.Windows.Forms.Label
    Friend WithEvents grp_Taisyo As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_OkuridasiZumi As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Open As System.Windows.Forms.Button
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    Friend WithEvents lbl_HHNo As System.Windows.Forms.Label
    Friend WithEvents grp_SakuseiJokyo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_TitleName As System.Windows.Forms.Label
    Friend WithEvents lbl_HHNum As System.Windows.Forms.Label
    Friend WithEvents lbl_DummeyName As System.Windows.Forms.Label
    Friend WithEvents btn_Print_Select As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
End Namespace
