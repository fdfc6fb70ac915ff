Namespace UI.Master
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpecificMasterControl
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
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tlb_sep_Sep = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton
        Me.tlb_sep_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tab_Guide = New GrapeCity.Win.Containers.GcTabControl
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        Me.grp_Kubun = New System.Windows.Forms.GroupBox
        Me.lbl_ServiceKind = New System.Windows.Forms.Label
        Me.icmb_ServiceKind = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.grp_List = New System.Windows.Forms.GroupBox
        Me.spr_List = New FarPoint.Win.Spread.FpSpread
        Me.spr_List_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.grp_Input = New System.Windows.Forms.GroupBox
        Me.lbl_ServiceCode = New System.Windows.Forms.Label
        Me.ied_ServiceItemCode = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_ServiceName = New System.Windows.Forms.Label
        Me.ied_ServiceName = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_Unitage = New System.Windows.Forms.Label
        Me.inm_Unitage = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.lbl_StartDate = New System.Windows.Forms.Label
        Me.idt_StartDate = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.lbl_EndDate = New System.Windows.Forms.Label
        Me.idt_EndDate = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.btn_Right = New System.Windows.Forms.Button
        Me.btn_Left = New System.Windows.Forms.Button
        Me.tab_p_Guide.SuspendLayout()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tab_Guide, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Guide.SuspendLayout()
        Me.grp_Kubun.SuspendLayout()
        CType(Me.icmb_ServiceKind, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_List.SuspendLayout()
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Input.SuspendLayout()
        CType(Me.ied_ServiceItemCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_ServiceName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Unitage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_StartDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_EndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_sep_Sep, Me.tlb_btn_New, Me.tlb_btn_Delete, Me.tlb_sep_Sep1})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.Location = New System.Drawing.Point(0, 0)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(814, 56)
        Me.tlb_Menu.TabIndex = 0
        Me.tlb_Menu.TabStop = True
        '
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "      戻る      "
        '
        'tlb_sep_Sep
        '
        Me.tlb_sep_Sep.Name = "tlb_sep_Sep"
        Me.tlb_sep_Sep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_New
        '
        Me.tlb_btn_New.Name = "tlb_btn_New"
        Me.tlb_btn_New.Text = "新規"
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        '
        'tlb_sep_Sep1
        '
        Me.tlb_sep_Sep1.Name = "tlb_sep_Sep1"
        Me.tlb_sep_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tab_Guide
        '
        Me.tab_Guide.Cursor = System.Windows.Forms.Cursors.Default
        Me.tab_Guide.Location = New System.Drawing.Point(0, 67)
        Me.tab_Guide.Name = "tab_Guide"
        Me.tab_Guide.Size = New System.Drawing.Size(270, 558)
        Me.tab_Guide.SizeMode = GrapeCity.Win.Containers.TabSizeMode.Fixed
        Me.tab_Guide.TabIndex = 5
        Me.tab_Guide.TabPages.Add(Me.tab_p_Guide)
        Me.tab_Guide.TransparentBackground = True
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
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(256, 526)
        Me.WebBrowser.TabIndex = 0
        Me.WebBrowser.TabStop = False
        '
        'grp_Kubun
        '
        Me.grp_Kubun.Controls.Add(Me.lbl_ServiceKind)
        Me.grp_Kubun.Controls.Add(Me.icmb_ServiceKind)
        Me.grp_Kubun.Location = New System.Drawing.Point(279, 62)
        Me.grp_Kubun.Name = "grp_Kubun"
        Me.grp_Kubun.Size = New System.Drawing.Size(530, 48)
        Me.grp_Kubun.TabIndex = 1
        Me.grp_Kubun.TabStop = False
        Me.grp_Kubun.Text = "サービス種類"
        '
        'lbl_ServiceKind
        '
        Me.lbl_ServiceKind.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceKind.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceKind.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceKind.Location = New System.Drawing.Point(12, 18)
        Me.lbl_ServiceKind.Name = "lbl_ServiceKind"
        Me.lbl_ServiceKind.Size = New System.Drawing.Size(110, 20)
        Me.lbl_ServiceKind.TabIndex = 0
        Me.lbl_ServiceKind.Text = "サービス種類"
        Me.lbl_ServiceKind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_ServiceKind
        '
        Me.icmb_ServiceKind.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_ServiceKind.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_ServiceKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ServiceKind.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.icmb_ServiceKind.Location = New System.Drawing.Point(123, 18)
        Me.icmb_ServiceKind.Name = "icmb_ServiceKind"
        Me.icmb_ServiceKind.Size = New System.Drawing.Size(300, 20)
        Me.icmb_ServiceKind.TabIndex = 1
        '
        'grp_List
        '
        Me.grp_List.Controls.Add(Me.spr_List)
        Me.grp_List.Location = New System.Drawing.Point(279, 114)
        Me.grp_List.Name = "grp_List"
        Me.grp_List.Size = New System.Drawing.Size(530, 250)
        Me.grp_List.TabIndex = 2
        Me.grp_List.TabStop = False
        Me.grp_List.Text = "登録済みの特定診療"
        '
        'spr_List
        '
        Me.spr_List.AccessibleDescription = "spr_List, Sheet1"
        Me.spr_List.AllowUserZoom = False
        Me.spr_List.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.spr_List.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_List.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_List.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spr_List.Location = New System.Drawing.Point(6, 18)
        Me.spr_List.Name = "spr_List"
        Me.spr_List.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_List.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.None
        Me.spr_List.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_List_Sheet1})
        Me.spr_List.Size = New System.Drawing.Size(518, 224)
        Me.spr_List.TabIndex = 0
        Me.spr_List.TabStop = False
        '
        'spr_List_Sheet1
        '
        Me.spr_List_Sheet1.Reset()
        Me.spr_List_Sheet1.SheetName = "Sheet1"
        Me.spr_List_Sheet1.ColumnCount = 6
        Me.spr_List_Sheet1.RowCount = 0
        Me.spr_List_Sheet1.ActiveColumnIndex = -1
        Me.spr_List_Sheet1.ActiveRowIndex = -1
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "コード"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "名称"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "単位数"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "適用開始"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "適用終了"
        Me.spr_List_Sheet1.Columns.Get(0).Label = "コード"
        Me.spr_List_Sheet1.Columns.Get(0).Locked = True
        Me.spr_List_Sheet1.Columns.Get(0).Width = 50.0!
        Me.spr_List_Sheet1.Columns.Get(1).Label = "名称"
        Me.spr_List_Sheet1.Columns.Get(1).Locked = True
        Me.spr_List_Sheet1.Columns.Get(1).Width = 220.0!
        Me.spr_List_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_List_Sheet1.Columns.Get(2).Label = "単位数"
        Me.spr_List_Sheet1.Columns.Get(2).Locked = True
        Me.spr_List_Sheet1.Columns.Get(2).Width = 50.0!
        Me.spr_List_Sheet1.Columns.Get(3).Label = "適用開始"
        Me.spr_List_Sheet1.Columns.Get(3).Locked = True
        Me.spr_List_Sheet1.Columns.Get(3).Width = 90.0!
        Me.spr_List_Sheet1.Columns.Get(4).Label = "適用終了"
        Me.spr_List_Sheet1.Columns.Get(4).Locked = True
        Me.spr_List_Sheet1.Columns.Get(4).Width = 90.0!
        Me.spr_List_Sheet1.Columns.Get(5).Locked = True
        Me.spr_List_Sheet1.Columns.Get(5).Visible = False
        Me.spr_List_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_List_Sheet1.RowHeader.Visible = False
        Me.spr_List_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_List_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_List_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_List_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        '
        'grp_Input
        '
        Me.grp_Input.Controls.Add(Me.lbl_ServiceCode)
        Me.grp_Input.Controls.Add(Me.ied_ServiceItemCode)
        Me.grp_Input.Controls.Add(Me.lbl_ServiceName)
        Me.grp_Input.Controls.Add(Me.ied_ServiceName)
        Me.grp_Input.Controls.Add(Me.lbl_Unitage)
        Me.grp_Input.Controls.Add(Me.inm_Unitage)
        Me.grp_Input.Controls.Add(Me.lbl_StartDate)
        Me.grp_Input.Controls.Add(Me.idt_StartDate)
        Me.grp_Input.Controls.Add(Me.lbl_EndDate)
        Me.grp_Input.Controls.Add(Me.idt_EndDate)
        Me.grp_Input.Location = New System.Drawing.Point(279, 404)
        Me.grp_Input.Name = "grp_Input"
        Me.grp_Input.Size = New System.Drawing.Size(530, 176)
        Me.grp_Input.TabIndex = 4
        Me.grp_Input.TabStop = False
        Me.grp_Input.Text = "特定診療情報"
        '
        'lbl_ServiceCode
        '
        Me.lbl_ServiceCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceCode.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceCode.Location = New System.Drawing.Point(12, 44)
        Me.lbl_ServiceCode.Name = "lbl_ServiceCode"
        Me.lbl_ServiceCode.Size = New System.Drawing.Size(110, 20)
        Me.lbl_ServiceCode.TabIndex = 2
        Me.lbl_ServiceCode.Text = "サービス項目コード"
        Me.lbl_ServiceCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_ServiceItemCode
        '
        Me.ied_ServiceItemCode.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ServiceItemCode.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_ServiceItemCode.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_ServiceItemCode.HighlightText = True
        Me.ied_ServiceItemCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_ServiceItemCode.Location = New System.Drawing.Point(123, 44)
        Me.ied_ServiceItemCode.MaxLength = 4
        Me.ied_ServiceItemCode.Name = "ied_ServiceItemCode"
        Me.ied_ServiceItemCode.Size = New System.Drawing.Size(44, 20)
        Me.ied_ServiceItemCode.TabIndex = 4
        '
        'lbl_ServiceName
        '
        Me.lbl_ServiceName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceName.Location = New System.Drawing.Point(12, 68)
        Me.lbl_ServiceName.Name = "lbl_ServiceName"
        Me.lbl_ServiceName.Size = New System.Drawing.Size(110, 20)
        Me.lbl_ServiceName.TabIndex = 5
        Me.lbl_ServiceName.Text = "名称"
        Me.lbl_ServiceName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_ServiceName
        '
        Me.ied_ServiceName.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ServiceName.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_ServiceName.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_ServiceName.HighlightText = True
        Me.ied_ServiceName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_ServiceName.Location = New System.Drawing.Point(123, 68)
        Me.ied_ServiceName.MaxLength = 50
        Me.ied_ServiceName.Name = "ied_ServiceName"
        Me.ied_ServiceName.Size = New System.Drawing.Size(380, 20)
        Me.ied_ServiceName.TabIndex = 6
        '
        'lbl_Unitage
        '
        Me.lbl_Unitage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Unitage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Unitage.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Unitage.Location = New System.Drawing.Point(12, 92)
        Me.lbl_Unitage.Name = "lbl_Unitage"
        Me.lbl_Unitage.Size = New System.Drawing.Size(110, 20)
        Me.lbl_Unitage.TabIndex = 7
        Me.lbl_Unitage.Text = "単位数"
        Me.lbl_Unitage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_Unitage
        '
        Me.inm_Unitage.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Unitage.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Unitage.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_Unitage.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Unitage.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Unitage.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Unitage.Fields.IntegerPart.MinDigits = 1
        Me.inm_Unitage.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Unitage.HighlightText = True
        Me.inm_Unitage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_Unitage.Location = New System.Drawing.Point(123, 92)
        Me.inm_Unitage.Name = "inm_Unitage"
        Me.inm_Unitage.Size = New System.Drawing.Size(60, 20)
        Me.inm_Unitage.TabIndex = 8
        Me.inm_Unitage.Value = Nothing
        '
        'lbl_StartDate
        '
        Me.lbl_StartDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_StartDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StartDate.ForeColor = System.Drawing.Color.Blue
        Me.lbl_StartDate.Location = New System.Drawing.Point(12, 116)
        Me.lbl_StartDate.Name = "lbl_StartDate"
        Me.lbl_StartDate.Size = New System.Drawing.Size(110, 20)
        Me.lbl_StartDate.TabIndex = 9
        Me.lbl_StartDate.Text = "適用開始年月日"
        Me.lbl_StartDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'idt_StartDate
        '
        Me.idt_StartDate.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_StartDate.DisabledForeColor = System.Drawing.Color.Black
        Me.idt_StartDate.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.idt_StartDate.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_StartDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_StartDate.Location = New System.Drawing.Point(123, 116)
        Me.idt_StartDate.Name = "idt_StartDate"
        Me.idt_StartDate.Size = New System.Drawing.Size(110, 20)
        Me.idt_StartDate.TabIndex = 10
        Me.idt_StartDate.Value = Nothing
        '
        'lbl_EndDate
        '
        Me.lbl_EndDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_EndDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EndDate.ForeColor = System.Drawing.Color.Blue
        Me.lbl_EndDate.Location = New System.Drawing.Point(12, 140)
        Me.lbl_EndDate.Name = "lbl_EndDate"
        Me.lbl_EndDate.Size = New System.Drawing.Size(110, 20)
        Me.lbl_EndDate.TabIndex = 11
        Me.lbl_EndDate.Text = "適用終了年月日"
        Me.lbl_EndDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'idt_EndDate
        '
        Me.idt_EndDate.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_EndDate.DisabledForeColor = System.Drawing.Color.Black
        Me.idt_EndDate.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.idt_EndDate.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_EndDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_EndDate.Location = New System.Drawing.Point(123, 140)
        Me.idt_EndDate.Name = "idt_EndDate"
        Me.idt_EndDate.Size = New System.Drawing.Size(110, 20)
        Me.idt_EndDate.TabIndex = 12
        Me.idt_EndDate.Value = Nothing
        '
        'btn_Right
        '
        Me.btn_Right.Location = New System.Drawing.Point(613, 370)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(95, 28)
        Me.btn_Right.TabIndex = 3
        Me.btn_Right.Text = "編集 ▼"
        Me.btn_Right.UseVisualStyleBackColor = True
        '
        'btn_Left
        '
        Me.btn_Left.Location = New System.Drawing.Point(714, 370)
        Me.btn_Left.Name = "btn_Left"
        Me.btn_Left.Size = New System.Drawing.Size(95, 28)
        Me.btn_Left.TabIndex = 3
        Me.btn_Left.Text = "登録 ▲"
        Me.btn_Left.UseVisualStyleBackColor = True
        '
        'SpecificMasterControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_Input)
        Me.Controls.Add(Me.btn_Left)
        Me.Controls.Add(Me.btn_Right)
        Me.Controls.Add(Me.grp_List)
        Me.Controls.Add(Me.grp_Kubun)
        Me.Controls.Add(Me.tab_Guide)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(105, 0)
        Me.Name = "SpecificMasterControl"
        Me.Size = New System.Drawing.Size(814, 628)
        Me.tab_p_Guide.ResumeLayout(False)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tab_Guide, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Guide.ResumeLayout(False)
        Me.grp_Kubun.ResumeLayout(False)
        CType(Me.icmb_ServiceKind, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_List.ResumeLayout(False)
        CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Input.ResumeLayout(False)
        CType(Me.ied_ServiceItemCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_ServiceName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Unitage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_StartDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_EndDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_sep_Sep As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_sep_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tab_Guide As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents grp_Kubun As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_ServiceKind As System.Windows.Forms.Label
    Friend WithEvents icmb_ServiceKind As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents grp_List As System.Windows.Forms.GroupBox
    Friend WithEvents spr_List As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_List_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grp_Input As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_ServiceCode As System.Windows.Forms.Label
    Friend WithEvents ied_ServiceItemCode As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents lbl_ServiceName As System.Windows.Forms.Label
    Friend WithEvents ied_ServiceName As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents lbl_Unitage As System.Windows.Forms.Label
    Friend WithEvents inm_Unitage As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents lbl_StartDate As System.Windows.Forms.Label
    Friend WithEvents idt_StartDate As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents lbl_EndDate As System.Windows.Forms.Label
    Friend WithEvents idt_EndDate As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents btn_Right As System.Windows.Forms.Button
    Friend WithEvents btn_Left As System.Windows.Forms.Button

End Class
End Namespace
