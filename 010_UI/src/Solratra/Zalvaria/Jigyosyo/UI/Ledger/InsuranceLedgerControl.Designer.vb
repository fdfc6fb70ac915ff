Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InsuranceLedgerControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InsuranceLedgerControl))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim ItemTemplate_HokensyaKubun As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateEraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateLiteralDisplayField5 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField4 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateEraYearField2 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralField5 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthField2 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateLiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tab_List = New GrapeCity.Win.Containers.GcTabControl
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        Me.tab_p_Hokensya = New GrapeCity.Win.Containers.GcTabPage
        Me.spr_Hokensya = New FarPoint.Win.Spread.FpSpread
        Me.spr_Hokensya_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btn_Right = New System.Windows.Forms.Button
        Me.btn_Left = New System.Windows.Forms.Button
        Me.grp_HokensyaInfo = New System.Windows.Forms.GroupBox
        Me.lbl_HokensyaNo = New System.Windows.Forms.Label
        Me.ied_HokensyaNo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_HokensyaName = New System.Windows.Forms.Label
        Me.ied_HokensyaName = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_HokensyaKubun = New System.Windows.Forms.Label
        Me.icmb_HokensyaKubun = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Kikan = New System.Windows.Forms.Label
        Me.ied_StartMonth = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.lbl_Kara = New System.Windows.Forms.Label
        Me.ied_EndMonth = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.lbl_Service = New System.Windows.Forms.Label
        Me.spr_Service = New FarPoint.Win.Spread.FpSpread
        Me.spr_Service_Sheet1 = New FarPoint.Win.Spread.SheetView
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_List.SuspendLayout()
        Me.tab_p_Guide.SuspendLayout()
        Me.tab_p_Hokensya.SuspendLayout()
        CType(Me.spr_Hokensya, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Hokensya_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_HokensyaInfo.SuspendLayout()
        CType(Me.ied_HokensyaNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_HokensyaName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_HokensyaKubun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_StartMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_EndMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Service, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Service_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.ImageIndex = 4
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "      戻る      "
        '
        'tlb_Sep1
        '
        Me.tlb_Sep1.Name = "tlb_Sep1"
        Me.tlb_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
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
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_New, Me.tlb_btn_Delete, Me.tlb_Sep2})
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
        Me.tab_List.Size = New System.Drawing.Size(270, 558)
        Me.tab_List.SizeMode = GrapeCity.Win.Containers.TabSizeMode.Fixed
        Me.tab_List.TabIndex = 0
        Me.tab_List.TabPages.Add(Me.tab_p_Guide)
        Me.tab_List.TabPages.Add(Me.tab_p_Hokensya)
        Me.tab_List.TransparentBackground = True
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
        'tab_p_Hokensya
        '
        Me.tab_p_Hokensya.Controls.Add(Me.spr_Hokensya)
        Me.tab_p_Hokensya.Location = New System.Drawing.Point(4, 22)
        Me.tab_p_Hokensya.Name = "tab_p_Hokensya"
        Me.tab_p_Hokensya.Size = New System.Drawing.Size(262, 532)
        Me.tab_p_Hokensya.TabIndex = 1
        Me.tab_p_Hokensya.Text = "保険者一覧"
        '
        'spr_Hokensya
        '
        Me.spr_Hokensya.AccessibleDescription = "spr_Hokensya, Sheet1, Row 0, Column 0, "
        Me.spr_Hokensya.AllowUserZoom = False
        Me.spr_Hokensya.BackColor = System.Drawing.SystemColors.Control
        Me.spr_Hokensya.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Hokensya.Location = New System.Drawing.Point(3, 3)
        Me.spr_Hokensya.Name = "spr_Hokensya"
        Me.spr_Hokensya.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Hokensya.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.spr_Hokensya.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Rows
        Me.spr_Hokensya.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Hokensya_Sheet1})
        Me.spr_Hokensya.Size = New System.Drawing.Size(256, 526)
        Me.spr_Hokensya.TabIndex = 0
        '
        'spr_Hokensya_Sheet1
        '
        Me.spr_Hokensya_Sheet1.Reset()
        Me.spr_Hokensya_Sheet1.SheetName = "Sheet1"
        Me.spr_Hokensya_Sheet1.ColumnCount = 3
        Me.spr_Hokensya_Sheet1.RowCount = 0
        Me.spr_Hokensya_Sheet1.ActiveColumnIndex = -1
        Me.spr_Hokensya_Sheet1.ActiveRowIndex = -1
        Me.spr_Hokensya_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_Hokensya_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "保険者番号"
        Me.spr_Hokensya_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "保険者名称"
        Me.spr_Hokensya_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "開始年月"
        TextCellType1.MaxLength = 6
        Me.spr_Hokensya_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr_Hokensya_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Hokensya_Sheet1.Columns.Get(0).Label = "保険者番号"
        Me.spr_Hokensya_Sheet1.Columns.Get(0).Locked = True
        Me.spr_Hokensya_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_Hokensya_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Hokensya_Sheet1.Columns.Get(0).Width = 66.0!
        Me.spr_Hokensya_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_Hokensya_Sheet1.Columns.Get(1).Label = "保険者名称"
        Me.spr_Hokensya_Sheet1.Columns.Get(1).Locked = True
        Me.spr_Hokensya_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_Hokensya_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Hokensya_Sheet1.Columns.Get(1).Width = 100.0!
        Me.spr_Hokensya_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Hokensya_Sheet1.Columns.Get(2).Label = "開始年月"
        Me.spr_Hokensya_Sheet1.Columns.Get(2).Locked = True
        Me.spr_Hokensya_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_Hokensya_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Hokensya_Sheet1.Columns.Get(2).Width = 86.0!
        Me.spr_Hokensya_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_Hokensya_Sheet1.RowHeader.Visible = False
        Me.spr_Hokensya_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_Hokensya_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_Hokensya_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_Hokensya_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_Hokensya_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btn_Right
        '
        Me.btn_Right.Image = CType(resources.GetObject("btn_Right.Image"), System.Drawing.Image)
        Me.btn_Right.Location = New System.Drawing.Point(283, 174)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(33, 33)
        Me.btn_Right.TabIndex = 1
        '
        'btn_Left
        '
        Me.btn_Left.Image = CType(resources.GetObject("btn_Left.Image"), System.Drawing.Image)
        Me.btn_Left.Location = New System.Drawing.Point(283, 288)
        Me.btn_Left.Name = "btn_Left"
        Me.btn_Left.Size = New System.Drawing.Size(33, 33)
        Me.btn_Left.TabIndex = 3
        '
        'grp_HokensyaInfo
        '
        Me.grp_HokensyaInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_HokensyaInfo.Controls.Add(Me.lbl_HokensyaNo)
        Me.grp_HokensyaInfo.Controls.Add(Me.ied_HokensyaNo)
        Me.grp_HokensyaInfo.Controls.Add(Me.lbl_HokensyaName)
        Me.grp_HokensyaInfo.Controls.Add(Me.ied_HokensyaName)
        Me.grp_HokensyaInfo.Controls.Add(Me.lbl_HokensyaKubun)
        Me.grp_HokensyaInfo.Controls.Add(Me.icmb_HokensyaKubun)
        Me.grp_HokensyaInfo.Controls.Add(Me.lbl_Kikan)
        Me.grp_HokensyaInfo.Controls.Add(Me.ied_StartMonth)
        Me.grp_HokensyaInfo.Controls.Add(Me.lbl_Kara)
        Me.grp_HokensyaInfo.Controls.Add(Me.ied_EndMonth)
        Me.grp_HokensyaInfo.Controls.Add(Me.lbl_Service)
        Me.grp_HokensyaInfo.Controls.Add(Me.spr_Service)
        Me.grp_HokensyaInfo.Enabled = False
        Me.grp_HokensyaInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_HokensyaInfo.Location = New System.Drawing.Point(330, 67)
        Me.grp_HokensyaInfo.Name = "grp_HokensyaInfo"
        Me.grp_HokensyaInfo.Size = New System.Drawing.Size(474, 556)
        Me.grp_HokensyaInfo.TabIndex = 2
        Me.grp_HokensyaInfo.TabStop = False
        '
        'lbl_HokensyaNo
        '
        Me.lbl_HokensyaNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HokensyaNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HokensyaNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HokensyaNo.Location = New System.Drawing.Point(29, 34)
        Me.lbl_HokensyaNo.Name = "lbl_HokensyaNo"
        Me.lbl_HokensyaNo.Size = New System.Drawing.Size(71, 20)
        Me.lbl_HokensyaNo.TabIndex = 0
        Me.lbl_HokensyaNo.Text = "保険者番号"
        Me.lbl_HokensyaNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_HokensyaNo
        '
        Me.ied_HokensyaNo.AllowSpace = GrapeCity.Win.Editors.AllowSpace.None
        Me.ied_HokensyaNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_HokensyaNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_HokensyaNo.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_HokensyaNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_HokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_HokensyaNo.Format = "9"
        Me.ied_HokensyaNo.HighlightText = True
        Me.ied_HokensyaNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_HokensyaNo.Location = New System.Drawing.Point(101, 34)
        Me.ied_HokensyaNo.MaxLength = 6
        Me.ied_HokensyaNo.Name = "ied_HokensyaNo"
        Me.ied_HokensyaNo.Size = New System.Drawing.Size(56, 20)
        Me.ied_HokensyaNo.TabIndex = 1
        '
        'lbl_HokensyaName
        '
        Me.lbl_HokensyaName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HokensyaName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HokensyaName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HokensyaName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HokensyaName.Location = New System.Drawing.Point(29, 56)
        Me.lbl_HokensyaName.Name = "lbl_HokensyaName"
        Me.lbl_HokensyaName.Size = New System.Drawing.Size(71, 20)
        Me.lbl_HokensyaName.TabIndex = 2
        Me.lbl_HokensyaName.Text = "保険者名称"
        Me.lbl_HokensyaName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_HokensyaName
        '
        Me.ied_HokensyaName.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_HokensyaName.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_HokensyaName.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_HokensyaName.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_HokensyaName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_HokensyaName.Format = "HＺ"
        Me.ied_HokensyaName.HighlightText = True
        Me.ied_HokensyaName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_HokensyaName.Location = New System.Drawing.Point(101, 56)
        Me.ied_HokensyaName.MaxLength = 24
        Me.ied_HokensyaName.Name = "ied_HokensyaName"
        Me.ied_HokensyaName.Size = New System.Drawing.Size(278, 20)
        Me.ied_HokensyaName.TabIndex = 3
        '
        'lbl_HokensyaKubun
        '
        Me.lbl_HokensyaKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HokensyaKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HokensyaKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HokensyaKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HokensyaKubun.Location = New System.Drawing.Point(29, 78)
        Me.lbl_HokensyaKubun.Name = "lbl_HokensyaKubun"
        Me.lbl_HokensyaKubun.Size = New System.Drawing.Size(71, 20)
        Me.lbl_HokensyaKubun.TabIndex = 4
        Me.lbl_HokensyaKubun.Text = "保険者区分"
        Me.lbl_HokensyaKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_HokensyaKubun
        '
        Me.icmb_HokensyaKubun.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_HokensyaKubun.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_HokensyaKubun.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_HokensyaKubun.DropDown.AllowResize = False
        Me.icmb_HokensyaKubun.DropDownMaxHeight = 98
        Me.icmb_HokensyaKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_HokensyaKubun.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_HokensyaKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_HokensyaKubun.ListHeaderPane.Visible = False
        ItemTemplate_HokensyaKubun.AutoItemHeight = False
        ItemTemplate_HokensyaKubun.Height = 12
        Me.icmb_HokensyaKubun.ListItemTemplates.Add(ItemTemplate_HokensyaKubun)
        Me.icmb_HokensyaKubun.Location = New System.Drawing.Point(101, 78)
        Me.icmb_HokensyaKubun.Name = "icmb_HokensyaKubun"
        Me.icmb_HokensyaKubun.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_HokensyaKubun.Size = New System.Drawing.Size(142, 20)
        Me.icmb_HokensyaKubun.TabIndex = 5
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'lbl_Kikan
        '
        Me.lbl_Kikan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kikan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kikan.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kikan.Location = New System.Drawing.Point(29, 100)
        Me.lbl_Kikan.Name = "lbl_Kikan"
        Me.lbl_Kikan.Size = New System.Drawing.Size(71, 20)
        Me.lbl_Kikan.TabIndex = 6
        Me.lbl_Kikan.Text = "適用期間"
        Me.lbl_Kikan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_StartMonth
        '
        Me.ied_StartMonth.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_StartMonth.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_StartMonth.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        Me.ied_StartMonth.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3})
        Me.ied_StartMonth.DropDown.AllowDrop = False
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        Me.ied_StartMonth.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3})
        Me.ied_StartMonth.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.ied_StartMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_StartMonth.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.ied_StartMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_StartMonth.Location = New System.Drawing.Point(101, 100)
        Me.ied_StartMonth.Name = "ied_StartMonth"
        Me.ied_StartMonth.Size = New System.Drawing.Size(84, 20)
        Me.ied_StartMonth.TabIndex = 7
        Me.ied_StartMonth.Value = Nothing
        '
        'lbl_Kara
        '
        Me.lbl_Kara.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kara.Location = New System.Drawing.Point(187, 100)
        Me.lbl_Kara.Name = "lbl_Kara"
        Me.lbl_Kara.Size = New System.Drawing.Size(16, 20)
        Me.lbl_Kara.TabIndex = 8
        Me.lbl_Kara.Text = "～"
        Me.lbl_Kara.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ied_EndMonth
        '
        Me.ied_EndMonth.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_EndMonth.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_EndMonth.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField5.Text = "年"
        DateMonthDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField6.Text = "月"
        Me.ied_EndMonth.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField4, DateEraYearDisplayField2, DateLiteralDisplayField5, DateMonthDisplayField2, DateLiteralDisplayField6})
        Me.ied_EndMonth.DropDown.AllowDrop = False
        DateLiteralField5.Text = "年"
        DateLiteralField6.Text = "月"
        Me.ied_EndMonth.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField4, DateEraYearField2, DateLiteralField5, DateMonthField2, DateLiteralField6})
        Me.ied_EndMonth.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.ied_EndMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_EndMonth.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.ied_EndMonth.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_EndMonth.Location = New System.Drawing.Point(205, 100)
        Me.ied_EndMonth.Name = "ied_EndMonth"
        Me.ied_EndMonth.Size = New System.Drawing.Size(84, 20)
        Me.ied_EndMonth.TabIndex = 9
        Me.ied_EndMonth.Value = Nothing
        '
        'lbl_Service
        '
        Me.lbl_Service.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Service.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Service.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Service.Location = New System.Drawing.Point(29, 132)
        Me.lbl_Service.Name = "lbl_Service"
        Me.lbl_Service.Size = New System.Drawing.Size(160, 20)
        Me.lbl_Service.TabIndex = 10
        Me.lbl_Service.Text = "基準該当サービス費比率"
        Me.lbl_Service.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spr_Service
        '
        Me.spr_Service.AccessibleDescription = "spr_Service, Sheet1, Row 0, Column 0, "
        Me.spr_Service.AllowUserZoom = False
        Me.spr_Service.BackColor = System.Drawing.SystemColors.Control
        Me.spr_Service.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_Service.Location = New System.Drawing.Point(29, 154)
        Me.spr_Service.Name = "spr_Service"
        Me.spr_Service.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Service.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.spr_Service.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Service_Sheet1})
        Me.spr_Service.Size = New System.Drawing.Size(420, 390)
        Me.spr_Service.TabIndex = 11
        '
        'spr_Service_Sheet1
        '
        Me.spr_Service_Sheet1.Reset()
        Me.spr_Service_Sheet1.SheetName = "Sheet1"
        Me.spr_Service_Sheet1.ColumnCount = 3
        Me.spr_Service_Sheet1.RowCount = 0
        Me.spr_Service_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "種類"
        Me.spr_Service_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "サービス種類名称"
        Me.spr_Service_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "比率（％）"
        Me.spr_Service_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Service_Sheet1.Columns.Get(0).Label = "種類"
        Me.spr_Service_Sheet1.Columns.Get(0).Locked = True
        Me.spr_Service_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_Service_Sheet1.Columns.Get(0).Width = 40.0!
        Me.spr_Service_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_Service_Sheet1.Columns.Get(1).Label = "サービス種類名称"
        Me.spr_Service_Sheet1.Columns.Get(1).Locked = True
        Me.spr_Service_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_Service_Sheet1.Columns.Get(1).Width = 270.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 100.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.spr_Service_Sheet1.Columns.Get(2).CellType = NumberCellType1
        Me.spr_Service_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Service_Sheet1.Columns.Get(2).Label = "比率（％）"
        Me.spr_Service_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_Service_Sheet1.Columns.Get(2).Width = 80.0!
        Me.spr_Service_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
        Me.spr_Service_Sheet1.Protect = True
        Me.spr_Service_Sheet1.RowHeader.Visible = False
        Me.spr_Service_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'InsuranceLedgerControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.btn_Right)
        Me.Controls.Add(Me.tab_List)
        Me.Controls.Add(Me.grp_HokensyaInfo)
        Me.Controls.Add(Me.btn_Left)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(105, 0)
        Me.Name = "InsuranceLedgerControl"
        Me.Size = New System.Drawing.Size(814, 628)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_List.ResumeLayout(False)
        Me.tab_p_Guide.ResumeLayout(False)
        Me.tab_p_Hokensya.ResumeLayout(False)
        CType(Me.spr_Hokensya, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Hokensya_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_HokensyaInfo.ResumeLayout(False)
        CType(Me.ied_HokensyaNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_HokensyaName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_HokensyaKubun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_StartMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_EndMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Service, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Service_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tab_List As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_Hokensya As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents spr_Hokensya As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Hokensya_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btn_Right As System.Windows.Forms.Button
    Friend WithEvents btn_Left As System.Windows.Forms.Button
    Friend WithEvents grp_HokensyaInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_HokensyaNo As System.Windows.Forms.Label
    Friend WithEvents ied_HokensyaNo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents lbl_HokensyaName As System.Windows.Forms.Label
    Friend WithEvents ied_HokensyaName As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents lbl_HokensyaKubun As System.Windows.Forms.Label
    Friend WithEvents icmb_HokensyaKubun As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Kikan As System.Windows.Forms.Label
    Friend WithEvents ied_StartMonth As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents lbl_Kara As System.Windows.Forms.Label
    Friend WithEvents ied_EndMonth As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents lbl_Service As System.Windows.Forms.Label
    Friend WithEvents spr_Service As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Service_Sheet1 As FarPoint.Win.Spread.SheetView

End Class
End Namespace
