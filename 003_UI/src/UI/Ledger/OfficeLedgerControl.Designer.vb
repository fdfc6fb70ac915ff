Namespace UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OfficeLedgerControl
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OfficeLedgerControl))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_Syozaiti = New System.Windows.Forms.Button()
        Me.lbl_Type = New System.Windows.Forms.Label()
        Me.lbl_JigyosyoBunrui = New System.Windows.Forms.Label()
        Me.lbl_JigyosyoName = New System.Windows.Forms.Label()
        Me.lbl_Jigyosyo = New System.Windows.Forms.Label()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.tlb_Menu = New System.Windows.Forms.ToolBar()
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_New = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep3 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_btn_Print = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep4 = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Maryuau = New System.Windows.Forms.ToolBarButton()
        Me.tlb_Sep5 = New System.Windows.Forms.ToolBarButton()
        Me.lbl_Title = New System.Windows.Forms.Label()
        Me.grp_JigyosyoInfo = New System.Windows.Forms.Panel()
        Me.icmb_KijunGaitouTouKubun = New CustomControl.CustomComboBox()
        Me.icmb_JigyosyoBunrui = New CustomControl.CustomComboBox()
        Me.ied_JigyosyoName = New CustomControl.CustomTextBox()
        Me.ied_JigyosyoNo = New CustomControl.CustomTextBox()
        Me.grid_StyleList = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.grp_ServiceInfo = New System.Windows.Forms.GroupBox()
        Me.ctrl_OfficeServiceControl = New UI.Ledger.OfficeServiceInfoControl()
        Me.lbl_TitleSansyou = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Manual = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_Remarks = New System.Windows.Forms.Label()
        Me.icmb_Jigyosyo = New CustomControl.CustomCmbBoxListView()
        Me.grp_JigyosyoInfo.SuspendLayout()
        CType(Me.grid_StyleList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_ServiceInfo.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ImageList1.Images.SetKeyName(8, "manyuaru.png")
        '
        'btn_Syozaiti
        '
        Me.btn_Syozaiti.BackColor = System.Drawing.Color.Transparent
        Me.btn_Syozaiti.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Syozaiti.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_Syozaiti.Location = New System.Drawing.Point(473, 53)
        Me.btn_Syozaiti.Name = "btn_Syozaiti"
        Me.btn_Syozaiti.Size = New System.Drawing.Size(80, 25)
        Me.btn_Syozaiti.TabIndex = 5
        Me.btn_Syozaiti.Text = "所在地等"
        Me.btn_Syozaiti.UseVisualStyleBackColor = False
        '
        'lbl_Type
        '
        Me.lbl_Type.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Type.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Type.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Type.Location = New System.Drawing.Point(7, 79)
        Me.lbl_Type.Name = "lbl_Type"
        Me.lbl_Type.Size = New System.Drawing.Size(104, 21)
        Me.lbl_Type.TabIndex = 6
        Me.lbl_Type.Text = "事業所区分"
        Me.lbl_Type.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_JigyosyoBunrui
        '
        Me.lbl_JigyosyoBunrui.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_JigyosyoBunrui.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_JigyosyoBunrui.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_JigyosyoBunrui.ForeColor = System.Drawing.Color.Blue
        Me.lbl_JigyosyoBunrui.Location = New System.Drawing.Point(7, 9)
        Me.lbl_JigyosyoBunrui.Name = "lbl_JigyosyoBunrui"
        Me.lbl_JigyosyoBunrui.Size = New System.Drawing.Size(104, 21)
        Me.lbl_JigyosyoBunrui.TabIndex = 10
        Me.lbl_JigyosyoBunrui.Text = "事業所の分類"
        Me.lbl_JigyosyoBunrui.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_JigyosyoName
        '
        Me.lbl_JigyosyoName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_JigyosyoName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_JigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_JigyosyoName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_JigyosyoName.Location = New System.Drawing.Point(7, 56)
        Me.lbl_JigyosyoName.Name = "lbl_JigyosyoName"
        Me.lbl_JigyosyoName.Size = New System.Drawing.Size(104, 21)
        Me.lbl_JigyosyoName.TabIndex = 3
        Me.lbl_JigyosyoName.Text = "事業所名称"
        Me.lbl_JigyosyoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Jigyosyo
        '
        Me.lbl_Jigyosyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Jigyosyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Jigyosyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Jigyosyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Jigyosyo.Location = New System.Drawing.Point(7, 33)
        Me.lbl_Jigyosyo.Name = "lbl_Jigyosyo"
        Me.lbl_Jigyosyo.Size = New System.Drawing.Size(104, 21)
        Me.lbl_Jigyosyo.TabIndex = 1
        Me.lbl_Jigyosyo.Text = "事業所番号"
        Me.lbl_Jigyosyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Save
        '
        Me.btn_Save.BackColor = System.Drawing.Color.Transparent
        Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Save.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Save.Location = New System.Drawing.Point(817, 600)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(100, 30)
        Me.btn_Save.TabIndex = 33
        Me.btn_Save.Text = "保存"
        Me.btn_Save.UseVisualStyleBackColor = False
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.AutoSize = False
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_New, Me.tlb_Sep2, Me.tlb_btn_Delete, Me.tlb_Sep3, Me.tlb_btn_Print, Me.tlb_Sep4, Me.tlb_Maryuau, Me.tlb_Sep5})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.Divider = False
        Me.tlb_Menu.Dock = System.Windows.Forms.DockStyle.None
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(266, 24)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(664, 54)
        Me.tlb_Menu.TabIndex = 35
        Me.tlb_Menu.TabStop = True
        '
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.ImageIndex = 4
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "    閉じる   "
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
        'tlb_Sep2
        '
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.ImageIndex = 6
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        '
        'tlb_Sep3
        '
        Me.tlb_Sep3.Name = "tlb_Sep3"
        Me.tlb_Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Print
        '
        Me.tlb_btn_Print.ImageIndex = 7
        Me.tlb_btn_Print.Name = "tlb_btn_Print"
        Me.tlb_btn_Print.Text = "印刷"
        '
        'tlb_Sep4
        '
        Me.tlb_Sep4.Name = "tlb_Sep4"
        Me.tlb_Sep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_Maryuau
        '
        Me.tlb_Maryuau.ImageIndex = 8
        Me.tlb_Maryuau.Name = "tlb_Maryuau"
        Me.tlb_Maryuau.Text = "マニュアル"
        '
        'tlb_Sep5
        '
        Me.tlb_Sep5.Name = "tlb_Sep5"
        Me.tlb_Sep5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'lbl_Title
        '
        Me.lbl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Title.ForeColor = System.Drawing.Color.White
        Me.lbl_Title.Location = New System.Drawing.Point(10, 36)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(248, 34)
        Me.lbl_Title.TabIndex = 29
        Me.lbl_Title.Text = "事業所台帳"
        Me.lbl_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_JigyosyoInfo
        '
        Me.grp_JigyosyoInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grp_JigyosyoInfo.Controls.Add(Me.icmb_KijunGaitouTouKubun)
        Me.grp_JigyosyoInfo.Controls.Add(Me.icmb_JigyosyoBunrui)
        Me.grp_JigyosyoInfo.Controls.Add(Me.ied_JigyosyoName)
        Me.grp_JigyosyoInfo.Controls.Add(Me.ied_JigyosyoNo)
        Me.grp_JigyosyoInfo.Controls.Add(Me.btn_Syozaiti)
        Me.grp_JigyosyoInfo.Controls.Add(Me.lbl_JigyosyoBunrui)
        Me.grp_JigyosyoInfo.Controls.Add(Me.lbl_Jigyosyo)
        Me.grp_JigyosyoInfo.Controls.Add(Me.lbl_JigyosyoName)
        Me.grp_JigyosyoInfo.Controls.Add(Me.lbl_Type)
        Me.grp_JigyosyoInfo.Enabled = False
        Me.grp_JigyosyoInfo.Location = New System.Drawing.Point(348, 84)
        Me.grp_JigyosyoInfo.Name = "grp_JigyosyoInfo"
        Me.grp_JigyosyoInfo.Size = New System.Drawing.Size(569, 109)
        Me.grp_JigyosyoInfo.TabIndex = 2
        '
        'icmb_KijunGaitouTouKubun
        '
        Me.icmb_KijunGaitouTouKubun.AllowSpace = CustomControl.CustomComboBox.DataType.NonSpace
        Me.icmb_KijunGaitouTouKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KijunGaitouTouKubun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_KijunGaitouTouKubun.FormattingEnabled = True
        Me.icmb_KijunGaitouTouKubun.IntegralHeight = False
        Me.icmb_KijunGaitouTouKubun.Location = New System.Drawing.Point(113, 79)
        Me.icmb_KijunGaitouTouKubun.Name = "icmb_KijunGaitouTouKubun"
        Me.icmb_KijunGaitouTouKubun.Size = New System.Drawing.Size(252, 21)
        Me.icmb_KijunGaitouTouKubun.SubItems = CType(resources.GetObject("icmb_KijunGaitouTouKubun.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_KijunGaitouTouKubun.TabIndex = 6
        '
        'icmb_JigyosyoBunrui
        '
        Me.icmb_JigyosyoBunrui.AllowSpace = CustomControl.CustomComboBox.DataType.NonSpace
        Me.icmb_JigyosyoBunrui.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_JigyosyoBunrui.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_JigyosyoBunrui.FormattingEnabled = True
        Me.icmb_JigyosyoBunrui.IntegralHeight = False
        Me.icmb_JigyosyoBunrui.Location = New System.Drawing.Point(113, 9)
        Me.icmb_JigyosyoBunrui.Name = "icmb_JigyosyoBunrui"
        Me.icmb_JigyosyoBunrui.Size = New System.Drawing.Size(440, 21)
        Me.icmb_JigyosyoBunrui.SubItems = CType(resources.GetObject("icmb_JigyosyoBunrui.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_JigyosyoBunrui.TabIndex = 2
        '
        'ied_JigyosyoName
        '
        Me.ied_JigyosyoName.AllowSpace = CustomControl.CustomTextBox.DataType.NonSpace
        Me.ied_JigyosyoName.Canhyphen = False
        Me.ied_JigyosyoName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_JigyosyoName.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_JigyosyoName.Format = "HＺ"
        Me.ied_JigyosyoName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_JigyosyoName.Location = New System.Drawing.Point(113, 56)
        Me.ied_JigyosyoName.MaxLength = 24
        Me.ied_JigyosyoName.Name = "ied_JigyosyoName"
        Me.ied_JigyosyoName.Size = New System.Drawing.Size(351, 20)
        Me.ied_JigyosyoName.TabIndex = 4
        '
        'ied_JigyosyoNo
        '
        Me.ied_JigyosyoNo.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_JigyosyoNo.Canhyphen = False
        Me.ied_JigyosyoNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_JigyosyoNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_JigyosyoNo.Format = "A9^IOQ"
        Me.ied_JigyosyoNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_JigyosyoNo.Location = New System.Drawing.Point(113, 33)
        Me.ied_JigyosyoNo.MaxLength = 10
        Me.ied_JigyosyoNo.Name = "ied_JigyosyoNo"
        Me.ied_JigyosyoNo.Size = New System.Drawing.Size(84, 20)
        Me.ied_JigyosyoNo.TabIndex = 3
        '
        'grid_StyleList
        '
        Me.grid_StyleList.AllowUserToAddRows = False
        Me.grid_StyleList.AllowUserToResizeColumns = False
        Me.grid_StyleList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grid_StyleList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grid_StyleList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grid_StyleList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grid_StyleList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_StyleList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grid_StyleList.ColumnHeadersHeight = 22
        Me.grid_StyleList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grid_StyleList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.grid_StyleList.EnableHeadersVisualStyles = False
        Me.grid_StyleList.Location = New System.Drawing.Point(934, 84)
        Me.grid_StyleList.MultiSelect = False
        Me.grid_StyleList.Name = "grid_StyleList"
        Me.grid_StyleList.ReadOnly = True
        Me.grid_StyleList.RowHeadersVisible = False
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.grid_StyleList.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.grid_StyleList.RowTemplate.Height = 21
        Me.grid_StyleList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grid_StyleList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_StyleList.Size = New System.Drawing.Size(118, 109)
        Me.grid_StyleList.StandardTab = True
        Me.grid_StyleList.TabIndex = 7
        '
        'Column1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column1.HeaderText = "作成可能様式"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 19)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "事業所一覧"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_Cancel.Location = New System.Drawing.Point(952, 600)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btn_Cancel.TabIndex = 34
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'grp_ServiceInfo
        '
        Me.grp_ServiceInfo.Controls.Add(Me.ctrl_OfficeServiceControl)
        Me.grp_ServiceInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_ServiceInfo.Location = New System.Drawing.Point(15, 199)
        Me.grp_ServiceInfo.Name = "grp_ServiceInfo"
        Me.grp_ServiceInfo.Size = New System.Drawing.Size(1037, 395)
        Me.grp_ServiceInfo.TabIndex = 8
        Me.grp_ServiceInfo.TabStop = False
        Me.grp_ServiceInfo.Text = "サービス情報"
        '
        'ctrl_OfficeServiceControl
        '
        Me.ctrl_OfficeServiceControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_OfficeServiceControl.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ctrl_OfficeServiceControl.Location = New System.Drawing.Point(7, 15)
        Me.ctrl_OfficeServiceControl.Name = "ctrl_OfficeServiceControl"
        Me.ctrl_OfficeServiceControl.Size = New System.Drawing.Size(1019, 375)
        Me.ctrl_OfficeServiceControl.TabIndex = 0
        '
        'lbl_TitleSansyou
        '
        Me.lbl_TitleSansyou.BackColor = System.Drawing.Color.Gray
        Me.lbl_TitleSansyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TitleSansyou.ForeColor = System.Drawing.Color.White
        Me.lbl_TitleSansyou.Image = Global.My.Resources.Resources.sansyou_mode
        Me.lbl_TitleSansyou.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_TitleSansyou.Location = New System.Drawing.Point(10, 36)
        Me.lbl_TitleSansyou.Name = "lbl_TitleSansyou"
        Me.lbl_TitleSansyou.Size = New System.Drawing.Size(248, 34)
        Me.lbl_TitleSansyou.TabIndex = 43
        Me.lbl_TitleSansyou.Text = "事業所台帳"
        Me.lbl_TitleSansyou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_TitleSansyou.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackgroundImage = Global.My.Resources.Resources.MenuStrip_BackImage
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1064, 22)
        Me.MenuStrip1.TabIndex = 27
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.AutoSize = False
        Me.ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Manual})
        Me.ToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, -2, 0, 0)
        Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
        Me.ToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.ToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'mnu_Manual
        '
        Me.mnu_Manual.Name = "mnu_Manual"
        Me.mnu_Manual.Size = New System.Drawing.Size(156, 22)
        Me.mnu_Manual.Text = "マニュアル(&M)"
        '
        'lbl_Remarks
        '
        Me.lbl_Remarks.ForeColor = System.Drawing.Color.Red
        Me.lbl_Remarks.Location = New System.Drawing.Point(703, 25)
        Me.lbl_Remarks.Name = "lbl_Remarks"
        Me.lbl_Remarks.Size = New System.Drawing.Size(361, 53)
        Me.lbl_Remarks.TabIndex = 44
        Me.lbl_Remarks.Text = "参照モードで起動されたため、保存はできません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "台帳を編集するには、一旦画面を閉じ、メ" & _
    "ニュー画面から起動してください。"
        Me.lbl_Remarks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Remarks.Visible = False
        '
        'icmb_Jigyosyo
        '
        Me.icmb_Jigyosyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Jigyosyo.IsNyuuryoku = False
        Me.icmb_Jigyosyo.IsShowColumnHeader = True
        Me.icmb_Jigyosyo.IsShowRowHeader = False
        Me.icmb_Jigyosyo.Location = New System.Drawing.Point(13, 111)
        Me.icmb_Jigyosyo.MaximumSize = New System.Drawing.Size(1080, 680)
        Me.icmb_Jigyosyo.MaxItems = 20
        Me.icmb_Jigyosyo.MaxLength = 35
        Me.icmb_Jigyosyo.MinimumSize = New System.Drawing.Size(40, 23)
        Me.icmb_Jigyosyo.Name = "icmb_Jigyosyo"
        Me.icmb_Jigyosyo.SelectedIndex = -1
        Me.icmb_Jigyosyo.Size = New System.Drawing.Size(318, 23)
        Me.icmb_Jigyosyo.TabIndex = 1
        '
        'OfficeLedgerControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1064, 642)
        Me.Controls.Add(Me.lbl_Remarks)
        Me.Controls.Add(Me.icmb_Jigyosyo)
        Me.Controls.Add(Me.grp_ServiceInfo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grid_StyleList)
        Me.Controls.Add(Me.grp_JigyosyoInfo)
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.lbl_TitleSansyou)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "OfficeLedgerControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "簡易入力ソフト　　<事業所が設定されていません>"
        Me.grp_JigyosyoInfo.ResumeLayout(False)
        Me.grp_JigyosyoInfo.PerformLayout()
        CType(Me.grid_StyleList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_ServiceInfo.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_Syozaiti As System.Windows.Forms.Button
    Friend WithEvents lbl_Type As System.Windows.Forms.Label
    Friend WithEvents lbl_JigyosyoName As System.Windows.Forms.Label
    Friend WithEvents lbl_Jigyosyo As System.Windows.Forms.Label
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents icmb_JigyosyoBunrui As CustomControl.CustomComboBox
    Friend WithEvents icmb_KijunGaitouTouKubun As CustomControl.CustomComboBox
    Friend WithEvents ctrl_OfficeServiceControl As UI.Ledger.OfficeServiceInfoControl
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents grp_ServiceInfo As System.Windows.Forms.GroupBox
    Friend WithEvents ied_JigyosyoName As CustomControl.CustomTextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Maryuau As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents tlb_Sep5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents grp_JigyosyoInfo As System.Windows.Forms.Panel
    Friend WithEvents grid_StyleList As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents icmb_Jigyosyo As CustomControl.CustomCmbBoxListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ied_JigyosyoNo As CustomControl.CustomTextBox
    Friend WithEvents lbl_JigyosyoBunrui As System.Windows.Forms.Label
    Friend WithEvents lbl_TitleSansyou As System.Windows.Forms.Label
    Friend WithEvents lbl_Remarks As System.Windows.Forms.Label
    Friend WithEvents mnu_Manual As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
