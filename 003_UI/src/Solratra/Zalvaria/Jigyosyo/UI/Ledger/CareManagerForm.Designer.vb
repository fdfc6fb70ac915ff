Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CareManagerForm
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CareManagerForm))
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim ColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim RowHeaderRenderer2 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim EnhancedColumnHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim EnhancedColumnHeaderRenderer6 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim CustomSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim EnhancedColumnHeaderRenderer7 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim NamedStyle10 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim EnhancedColumnHeaderRenderer8 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim NamedStyle11 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer2 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle12 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim NamedStyle13 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim EnhancedRowHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Me.spr_CareManager_Sheet = New FarPoint.Win.Spread.SheetView
        Me.btn_Up = New System.Windows.Forms.Button
        Me.spr_CareManager = New FarPoint.Win.Spread.FpSpread
        Me.grp_CareManagerList = New System.Windows.Forms.GroupBox
        Me.lbl_Count = New System.Windows.Forms.Label
        Me.lbl_Ninzu = New System.Windows.Forms.Label
        Me.btn_Down = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.btn_Kakutei = New System.Windows.Forms.Button
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.ied_CareManagerNo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_CareManagerName = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.btn_Delete = New System.Windows.Forms.Button
        Me.grp_CareManagerInfo = New System.Windows.Forms.GroupBox
        Me.lbl_CareManagerName = New System.Windows.Forms.Label
        Me.lbl_CareManagerNo = New System.Windows.Forms.Label
        CType(Me.spr_CareManager_Sheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_CareManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_CareManagerList.SuspendLayout()
        CType(Me.ied_CareManagerNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_CareManagerName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_CareManagerInfo.SuspendLayout()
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
        'spr_CareManager_Sheet
        '
        Me.spr_CareManager_Sheet.Reset()
        Me.spr_CareManager_Sheet.SheetName = "spr_CareManagerSheet"
        '  列数・行数を指定
        Me.spr_CareManager_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_CareManager_Sheet.ColumnCount = 4
        Me.spr_CareManager_Sheet.RowCount = 0
        Me.spr_CareManager_Sheet.RowHeader.ColumnCount = 0
        Me.spr_CareManager_Sheet.ActiveColumnIndex = -1
        Me.spr_CareManager_Sheet.ActiveRowIndex = -1
        Me.spr_CareManager_Sheet.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_CareManager_Sheet.ColumnHeader.Cells.Get(0, 0).Value = "番号"
        Me.spr_CareManager_Sheet.ColumnHeader.Cells.Get(0, 1).Value = "氏名"
        Me.spr_CareManager_Sheet.ColumnHeader.Cells.Get(0, 2).Value = "ケアマネ"
        Me.spr_CareManager_Sheet.ColumnHeader.Cells.Get(0, 3).Value = "委託先事業所"
        Me.spr_CareManager_Sheet.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_CareManager_Sheet.Columns.Get(0).Label = "番号"
        Me.spr_CareManager_Sheet.Columns.Get(0).Resizable = False
        Me.spr_CareManager_Sheet.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_CareManager_Sheet.Columns.Get(0).Width = 70.0!
        Me.spr_CareManager_Sheet.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_CareManager_Sheet.Columns.Get(1).Label = "氏名"
        Me.spr_CareManager_Sheet.Columns.Get(1).Resizable = False
        Me.spr_CareManager_Sheet.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_CareManager_Sheet.Columns.Get(1).Width = 222.0!
        Me.spr_CareManager_Sheet.Columns.Get(2).Label = "ケアマネ"
        Me.spr_CareManager_Sheet.Columns.Get(2).Visible = False
        Me.spr_CareManager_Sheet.Columns.Get(3).Label = "委託先事業所"
        Me.spr_CareManager_Sheet.Columns.Get(3).Visible = False
        Me.spr_CareManager_Sheet.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_CareManager_Sheet.RowHeader.Columns.Default.Resizable = False
        Me.spr_CareManager_Sheet.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_CareManager_Sheet.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_CareManager_Sheet.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_CareManager_Sheet.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_CareManager_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '            
        'btn_Up
        '            
        Me.btn_Up.Enabled = False
        Me.btn_Up.Image = CType(resources.GetObject("btn_Up.Image"), System.Drawing.Image)
        Me.btn_Up.Location = New System.Drawing.Point(184, 110)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(33, 33)
        Me.btn_Up.TabIndex = 10
        '            
        'spr_CareManager
        '            
        Me.spr_CareManager.AccessibleDescription = ""
        Me.spr_CareManager.AllowUserZoom = False
        Me.spr_CareManager.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_CareManager.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_CareManager.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_CareManager.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_CareManager.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_CareManager.Location = New System.Drawing.Point(8, 32)
        Me.spr_CareManager.Name = "spr_CareManager"
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        ColumnHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer2.Name = ""
        ColumnHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer2.TextRotationAngle = 0
        NamedStyle1.Renderer = ColumnHeaderRenderer2
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        RowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer2.Name = ""
        RowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer2.TextRotationAngle = 0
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
        EnhancedColumnHeaderRenderer5.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer5.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer5.Name = ""
        EnhancedColumnHeaderRenderer5.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer5.TextRotationAngle = 0
        NamedStyle4.Renderer = EnhancedColumnHeaderRenderer5
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer6.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer6.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer6.Name = ""
        EnhancedColumnHeaderRenderer6.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer6.TextRotationAngle = 0
        NamedStyle5.Renderer = EnhancedColumnHeaderRenderer6
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedRowHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer3.Name = ""
        EnhancedRowHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer3.TextRotationAngle = 0
        NamedStyle6.Renderer = EnhancedRowHeaderRenderer3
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
        Me.spr_CareManager.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.spr_CareManager.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_CareManager.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Me.spr_CareManager.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Rows
        Me.spr_CareManager.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_CareManager_Sheet})
        Me.spr_CareManager.Size = New System.Drawing.Size(313, 144)
        NamedStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle9.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle9.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer7.Name = ""
        EnhancedColumnHeaderRenderer7.TextRotationAngle = 0
        NamedStyle9.Renderer = EnhancedColumnHeaderRenderer7
        NamedStyle9.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CustomSkin1.ColumnFooterDefaultStyle = NamedStyle9
        NamedStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle10.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle10.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer8.Name = ""
        EnhancedColumnHeaderRenderer8.TextRotationAngle = 0
        NamedStyle10.Renderer = EnhancedColumnHeaderRenderer8
        NamedStyle10.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CustomSkin1.ColumnHeaderDefaultStyle = NamedStyle10
        NamedStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle11.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle11.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle11.Renderer = EnhancedCornerRenderer2
        NamedStyle11.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CustomSkin1.CornerDefaultStyle = NamedStyle11
        NamedStyle12.BackColor = System.Drawing.SystemColors.Window
        NamedStyle12.CellType = GeneralCellType2
        NamedStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle12.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle12.Renderer = GeneralCellType2
        CustomSkin1.DefaultStyle = NamedStyle12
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
        NamedStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle13.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle13.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedRowHeaderRenderer4.Name = ""
        EnhancedRowHeaderRenderer4.TextRotationAngle = 0
        NamedStyle13.Renderer = EnhancedRowHeaderRenderer4
        NamedStyle13.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CustomSkin1.RowHeaderDefaultStyle = NamedStyle13
        CustomSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        CustomSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_CareManager.Skin = CustomSkin1
        Me.spr_CareManager.TabIndex = 0
        '            
        'grp_CareManagerList
        '            
        Me.grp_CareManagerList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_CareManagerList.Controls.Add(Me.lbl_Count)
        Me.grp_CareManagerList.Controls.Add(Me.lbl_Ninzu)
        Me.grp_CareManagerList.Controls.Add(Me.spr_CareManager)
        Me.grp_CareManagerList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_CareManagerList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_CareManagerList.Location = New System.Drawing.Point(8, 159)
        Me.grp_CareManagerList.Name = "grp_CareManagerList"
        Me.grp_CareManagerList.Size = New System.Drawing.Size(328, 186)
        Me.grp_CareManagerList.TabIndex = 9
        Me.grp_CareManagerList.TabStop = False
        Me.grp_CareManagerList.Text = "ケアマネジャー一覧"
        '            
        'lbl_Count
        '            
        Me.lbl_Count.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.lbl_Count.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Count.Location = New System.Drawing.Point(269, 12)
        Me.lbl_Count.Name = "lbl_Count"
        Me.lbl_Count.Size = New System.Drawing.Size(48, 16)
        Me.lbl_Count.TabIndex = 17
        Me.lbl_Count.Text = "0 名"
        Me.lbl_Count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '            
        'lbl_Ninzu
        '            
        Me.lbl_Ninzu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Ninzu.Location = New System.Drawing.Point(211, 12)
        Me.lbl_Ninzu.Name = "lbl_Ninzu"
        Me.lbl_Ninzu.Size = New System.Drawing.Size(67, 16)
        Me.lbl_Ninzu.TabIndex = 1
        Me.lbl_Ninzu.Text = "登録人数："
        Me.lbl_Ninzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '            
        'btn_Down
        '            
        Me.btn_Down.Image = CType(resources.GetObject("btn_Down.Image"), System.Drawing.Image)
        Me.btn_Down.Location = New System.Drawing.Point(98, 110)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(33, 33)
        Me.btn_Down.TabIndex = 8
        '            
        'btn_Cancel
        '            
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(256, 359)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 25)
        Me.btn_Cancel.TabIndex = 13
        Me.btn_Cancel.Text = "キャンセル"
        '            
        'btn_Kakutei
        '            
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Location = New System.Drawing.Point(171, 359)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Kakutei.TabIndex = 12
        Me.btn_Kakutei.Text = "確定"
        '            
        'ied_CareManagerNo
        '            
        Me.ied_CareManagerNo.AllowSpace = GrapeCity.Win.Editors.AllowSpace.None
        Me.ied_CareManagerNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_CareManagerNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_CareManagerNo.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_CareManagerNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_CareManagerNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_CareManagerNo.Format = "9"
        Me.ied_CareManagerNo.HighlightText = True
        Me.ied_CareManagerNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ied_CareManagerNo.Location = New System.Drawing.Point(128, 21)
        Me.ied_CareManagerNo.MaxLength = 8
        Me.ied_CareManagerNo.Name = "ied_CareManagerNo"
        Me.GcShortcut1.SetShortcuts(Me.ied_CareManagerNo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_CareManagerNo}, New String() {"ShortcutClear"}))
        Me.ied_CareManagerNo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.ied_CareManagerNo.Size = New System.Drawing.Size(55, 20)
        Me.ied_CareManagerNo.TabIndex = 1
        '            
        'DropDownButton1
        '            
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '            
        'ied_CareManagerName
        '            
        Me.ied_CareManagerName.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_CareManagerName.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_CareManagerName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_CareManagerName.Format = "Ｚ"
        Me.ied_CareManagerName.HighlightText = True
        Me.ied_CareManagerName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_CareManagerName.Location = New System.Drawing.Point(128, 43)
        Me.ied_CareManagerName.MaxLength = 24
        Me.ied_CareManagerName.Name = "ied_CareManagerName"
        Me.GcShortcut1.SetShortcuts(Me.ied_CareManagerName, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_CareManagerName}, New String() {"ShortcutClear"}))
        Me.ied_CareManagerName.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_CareManagerName.Size = New System.Drawing.Size(192, 20)
        Me.ied_CareManagerName.TabIndex = 3
        '            
        'DropDownButton2
        '            
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '            
        'btn_Delete
        '            
        Me.btn_Delete.Enabled = False
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Location = New System.Drawing.Point(248, 115)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(80, 25)
        Me.btn_Delete.TabIndex = 11
        Me.btn_Delete.Text = "行削除"
        '            
        'grp_CareManagerInfo
        '            
        Me.grp_CareManagerInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_CareManagerInfo.Controls.Add(Me.ied_CareManagerName)
        Me.grp_CareManagerInfo.Controls.Add(Me.ied_CareManagerNo)
        Me.grp_CareManagerInfo.Controls.Add(Me.lbl_CareManagerName)
        Me.grp_CareManagerInfo.Controls.Add(Me.lbl_CareManagerNo)
        Me.grp_CareManagerInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_CareManagerInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_CareManagerInfo.Location = New System.Drawing.Point(8, 15)
        Me.grp_CareManagerInfo.Name = "grp_CareManagerInfo"
        Me.grp_CareManagerInfo.Size = New System.Drawing.Size(328, 75)
        Me.grp_CareManagerInfo.TabIndex = 7
        Me.grp_CareManagerInfo.TabStop = False
        Me.grp_CareManagerInfo.Text = "ケアマネジャー情報"
        '            
        'lbl_CareManagerName
        '            
        Me.lbl_CareManagerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_CareManagerName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CareManagerName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_CareManagerName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CareManagerName.Location = New System.Drawing.Point(8, 43)
        Me.lbl_CareManagerName.Name = "lbl_CareManagerName"
        Me.lbl_CareManagerName.Size = New System.Drawing.Size(120, 20)
        Me.lbl_CareManagerName.TabIndex = 2
        Me.lbl_CareManagerName.Text = "ケアマネジャー氏名"
        Me.lbl_CareManagerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '            
        'lbl_CareManagerNo
        '            
        Me.lbl_CareManagerNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_CareManagerNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CareManagerNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_CareManagerNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CareManagerNo.Location = New System.Drawing.Point(8, 21)
        Me.lbl_CareManagerNo.Name = "lbl_CareManagerNo"
        Me.lbl_CareManagerNo.Size = New System.Drawing.Size(120, 20)
        Me.lbl_CareManagerNo.TabIndex = 0
        Me.lbl_CareManagerNo.Text = "ケアマネジャー番号"
        Me.lbl_CareManagerNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '            
        'CareManagerForm
        '            
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(344, 398)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.grp_CareManagerList)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.grp_CareManagerInfo)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CareManagerForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ケアマネジャー設定"
        CType(Me.spr_CareManager_Sheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_CareManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_CareManagerList.ResumeLayout(False)
        CType(Me.ied_CareManagerNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_CareManagerName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_CareManagerInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spr_CareManager_Sheet As FarPoint.Win.Spread.SheetView
    Friend WithEvents spr_CareManager As FarPoint.Win.Spread.FpSpread
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents grp_CareManagerList As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Count As System.Windows.Forms.Label
    Friend WithEvents lbl_Ninzu As System.Windows.Forms.Label
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents ied_CareManagerNo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_CareManagerName As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents grp_CareManagerInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_CareManagerName As System.Windows.Forms.Label
    Friend WithEvents lbl_CareManagerNo As System.Windows.Forms.Label
End Class
End Namespace
