Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectJigyosyoForm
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
        Dim spreadSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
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
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.btn_Kakutei = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.spr_Jigyosyo = New FarPoint.Win.Spread.FpSpread
        Me.spr_Jigyosyo_Sheet1 = New FarPoint.Win.Spread.SheetView
        CType(Me.spr_Jigyosyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Jigyosyo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'btn_Kakutei
        '
        Me.btn_Kakutei.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_Kakutei.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.ForeColor = System.Drawing.Color.Blue
        Me.btn_Kakutei.Location = New System.Drawing.Point(298, 242)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Kakutei.TabIndex = 4
        Me.btn_Kakutei.Text = "確定"
        Me.btn_Kakutei.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Cancel.ForeColor = System.Drawing.Color.Blue
        Me.btn_Cancel.Location = New System.Drawing.Point(382, 242)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 25)
        Me.btn_Cancel.TabIndex = 5
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'spr_Jigyosyo
        '
        Me.spr_Jigyosyo.AccessibleDescription = "spr_Jigyosyo, Sheet1"
        Me.spr_Jigyosyo.AllowUserZoom = False
        Me.spr_Jigyosyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.spr_Jigyosyo.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Jigyosyo.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_Jigyosyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_Jigyosyo.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_Jigyosyo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spr_Jigyosyo.Location = New System.Drawing.Point(16, 14)
        Me.spr_Jigyosyo.Name = "spr_Jigyosyo"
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
        Me.spr_Jigyosyo.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {HeaderDefault, RowHeaderDefault, CornerDefault, DataAreaDefault})
        Me.spr_Jigyosyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_Jigyosyo.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Jigyosyo.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Horizontal
        Me.spr_Jigyosyo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Jigyosyo_Sheet1})
        Me.spr_Jigyosyo.Size = New System.Drawing.Size(448, 216)
        ColumnFooterEnhanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        ColumnFooterEnhanced.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnFooterEnhanced.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnFooterEnhanced.NoteIndicatorColor = System.Drawing.Color.Red
        CType(EnhancedColumnHeaderRenderer1, System.Windows.Forms.Control).Name = ""
        CType(EnhancedColumnHeaderRenderer1, FarPoint.Win.FpButton).TextRotationAngle = 0
        ColumnFooterEnhanced.Renderer = EnhancedColumnHeaderRenderer1
        ColumnFooterEnhanced.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        spreadSkin1.ColumnFooterDefaultStyle = ColumnFooterEnhanced
        ColumnHeaderEnhanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        ColumnHeaderEnhanced.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderEnhanced.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        ColumnHeaderEnhanced.NoteIndicatorColor = System.Drawing.Color.Red
        CType(EnhancedColumnHeaderRenderer2, System.Windows.Forms.Control).Name = ""
        CType(EnhancedColumnHeaderRenderer2, FarPoint.Win.FpButton).TextRotationAngle = 0
        ColumnHeaderEnhanced.Renderer = EnhancedColumnHeaderRenderer2
        ColumnHeaderEnhanced.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        spreadSkin1.ColumnHeaderDefaultStyle = ColumnHeaderEnhanced
        CornerEnhanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        CornerEnhanced.ForeColor = System.Drawing.SystemColors.ControlText
        CornerEnhanced.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        CornerEnhanced.NoteIndicatorColor = System.Drawing.Color.Red
        CornerEnhanced.Renderer = EnhancedCornerRenderer1
        CornerEnhanced.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        spreadSkin1.CornerDefaultStyle = CornerEnhanced
        DataAreaDefault1.BackColor = System.Drawing.SystemColors.Window
        DataAreaDefault1.CellType = GeneralCellType2
        DataAreaDefault1.ForeColor = System.Drawing.SystemColors.WindowText
        DataAreaDefault1.NoteIndicatorColor = System.Drawing.Color.Red
        DataAreaDefault1.Renderer = GeneralCellType2
        spreadSkin1.DefaultStyle = DataAreaDefault1
        spreadSkin1.FocusRenderer = DefaultFocusIndicatorRenderer1
        EnhancedInterfaceRenderer1.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer1.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        spreadSkin1.InterfaceRenderer = EnhancedInterfaceRenderer1
        spreadSkin1.Name = "CustomSkin1"
        RowHeaderEnhanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        RowHeaderEnhanced.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderEnhanced.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        RowHeaderEnhanced.NoteIndicatorColor = System.Drawing.Color.Red
        CType(EnhancedRowHeaderRenderer1, System.Windows.Forms.Control).Name = ""
        CType(EnhancedRowHeaderRenderer1, FarPoint.Win.FpButton).TextRotationAngle = 0
        RowHeaderEnhanced.Renderer = EnhancedRowHeaderRenderer1
        RowHeaderEnhanced.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        spreadSkin1.RowHeaderDefaultStyle = RowHeaderEnhanced
        spreadSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        spreadSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_Jigyosyo.Skin = spreadSkin1
        Me.spr_Jigyosyo.TabIndex = 3
        Me.spr_Jigyosyo.SetActiveViewport(0, -1, -1)
        '
        'spr_Jigyosyo_Sheet1
        '
        Me.spr_Jigyosyo_Sheet1.Reset()
        Me.spr_Jigyosyo_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_Jigyosyo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_Jigyosyo_Sheet1.ColumnCount = 2
        Me.spr_Jigyosyo_Sheet1.RowCount = 0
        Me.spr_Jigyosyo_Sheet1.RowHeader.ColumnCount = 0
        Me.spr_Jigyosyo_Sheet1.ActiveColumnIndex = -1
        Me.spr_Jigyosyo_Sheet1.ActiveRowIndex = -1
        Me.spr_Jigyosyo_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_Jigyosyo_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "事業所番号"
        Me.spr_Jigyosyo_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "事業所名称"
        Me.spr_Jigyosyo_Sheet1.ColumnHeader.Columns.Default.TabStop = True
        Me.spr_Jigyosyo_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.spr_Jigyosyo_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_Jigyosyo_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.spr_Jigyosyo_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.spr_Jigyosyo_Sheet1.ColumnHeader.Rows.Default.TabStop = True
        Me.spr_Jigyosyo_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).Label = "事業所番号"
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).Locked = True
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).TabStop = True
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.spr_Jigyosyo_Sheet1.Columns.Get(0).Width = 118.0!
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).Label = "事業所名称"
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).Locked = True
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).TabStop = True
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).VisualStyles = FarPoint.Win.VisualStyles.Inherit
        Me.spr_Jigyosyo_Sheet1.Columns.Get(1).Width = 308.0!
        Me.spr_Jigyosyo_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_Jigyosyo_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_Jigyosyo_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_Jigyosyo_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_Jigyosyo_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_Jigyosyo_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_Jigyosyo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'SelectJigyosyoForm
        '
        Me.AcceptButton = Me.btn_Kakutei
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(480, 280)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.spr_Jigyosyo)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectJigyosyoForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "事業所切り替え"
        CType(Me.spr_Jigyosyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Jigyosyo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents spr_Jigyosyo As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Jigyosyo_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
End Namespace
