Namespace UI.Ledger
Partial Class OfficeServiceInfoControl
    Inherits System.Windows.Forms.UserControl

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OfficeServiceInfoControl))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.btn_CareManager = New System.Windows.Forms.Button
        Me.lbl_CareManager = New System.Windows.Forms.Label
        Me.btn_Delete = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Down_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Up_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.idt_EndNengetsu_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.spr_ServiceList = New System.Windows.Forms.DataGridView
        Me.grp_Touroku = New System.Windows.Forms.Panel
        Me.btn_Kijyunhoyiogaku = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.icmb_BaseupSien = New CustomControl.CustomComboBox
        Me.lbl_BaseupSien = New System.Windows.Forms.Label
        Me.icmb_Tokuteisyogukaizen = New CustomControl.CustomComboBox
        Me.lbl_Tokuteisyogukaizen = New System.Windows.Forms.Label
        Me.icmb_ServiceKind = New CustomControl.CustomComboBox
        Me.icmb_Syogukaizen = New CustomControl.CustomComboBox
        Me.icmb_ChiikiKubun = New CustomControl.CustomComboBox
        Me.icmb_ServiceType = New CustomControl.CustomComboBox
        Me.idt_StartNengetsu = New CustomControl.CustomDateTime
        Me.lbl_ServiceEndMonth = New System.Windows.Forms.Label
        Me.btn_ChiikiList = New System.Windows.Forms.Button
        Me.lbl_Syogukaizen = New System.Windows.Forms.Label
        Me.idt_EndNengetsu = New CustomControl.CustomDateTime
        Me.lbl_ServiceStartMonth = New System.Windows.Forms.Label
        Me.lbl_Service = New System.Windows.Forms.Label
        Me.icmb_ChiikiKubunSougou = New CustomControl.CustomComboBox
        Me.lbl_ChiikiKubun = New System.Windows.Forms.Label
        Me.lbl_TokuteiJigyousyo = New System.Windows.Forms.Label
        Me.inm_Waribiki = New CustomControl.CustomNumber
        Me.icmb_TokuteiJigyousyo = New CustomControl.CustomComboBox
        Me.lbl_Waribikiritsu = New System.Windows.Forms.Label
        Me.lbl_Syahuku = New System.Windows.Forms.Label
        Me.lbl_Percent = New System.Windows.Forms.Label
        Me.grp_SyahukuKeigen = New System.Windows.Forms.GroupBox
        Me.rdo_SyahukuNasi = New System.Windows.Forms.RadioButton
        Me.rdo_SyahukuAri = New System.Windows.Forms.RadioButton
        Me.lbl_ChiikiKubun_disable_hatena = New System.Windows.Forms.Label
        Me.lbl_ChiikiKubun_able_hatena = New System.Windows.Forms.Label
        Me.grp_ServiceInfo = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl_ChiikiKubun_Tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Up = New System.Windows.Forms.Button
        Me.btn_Down = New System.Windows.Forms.Button
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Touroku.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grp_SyahukuKeigen.SuspendLayout()
        Me.grp_ServiceInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_CareManager
        '
        Me.btn_CareManager.BackColor = System.Drawing.Color.Transparent
        Me.btn_CareManager.Enabled = False
        Me.btn_CareManager.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_CareManager.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_CareManager.Location = New System.Drawing.Point(875, 197)
        Me.btn_CareManager.Name = "btn_CareManager"
        Me.btn_CareManager.Size = New System.Drawing.Size(140, 30)
        Me.btn_CareManager.TabIndex = 33
        Me.btn_CareManager.Text = "ケアマネジャー設定"
        Me.btn_CareManager.UseVisualStyleBackColor = False
        '
        'lbl_CareManager
        '
        Me.lbl_CareManager.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_CareManager.Location = New System.Drawing.Point(639, 205)
        Me.lbl_CareManager.Name = "lbl_CareManager"
        Me.lbl_CareManager.Size = New System.Drawing.Size(230, 22)
        Me.lbl_CareManager.TabIndex = 33
        '
        'btn_Delete
        '
        Me.btn_Delete.BackColor = System.Drawing.Color.Transparent
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_Delete.Location = New System.Drawing.Point(915, 108)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(100, 30)
        Me.btn_Delete.TabIndex = 31
        Me.btn_Delete.Text = "行削除"
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'btn_Down_Tip
        '
        Me.btn_Down_Tip.AutoPopDelay = 5000
        Me.btn_Down_Tip.InitialDelay = 100
        Me.btn_Down_Tip.ReshowDelay = 100
        '
        'btn_Up_Tip
        '
        Me.btn_Up_Tip.AutoPopDelay = 5000
        Me.btn_Up_Tip.InitialDelay = 100
        Me.btn_Up_Tip.ReshowDelay = 100
        '
        'idt_EndNengetsu_Tip
        '
        Me.idt_EndNengetsu_Tip.AutoPopDelay = 5000
        Me.idt_EndNengetsu_Tip.InitialDelay = 100
        Me.idt_EndNengetsu_Tip.ReshowDelay = 100
        '
        'spr_ServiceList
        '
        Me.spr_ServiceList.AllowUserToAddRows = False
        Me.spr_ServiceList.AllowUserToResizeColumns = False
        Me.spr_ServiceList.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_ServiceList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.spr_ServiceList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_ServiceList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_ServiceList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_ServiceList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.spr_ServiceList.ColumnHeadersHeight = 22
        Me.spr_ServiceList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_ServiceList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column9, Me.Column17, Me.Column18, Me.Column6, Me.Column8, Me.Column7, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column19, Me.Column15, Me.Column16})
        Me.spr_ServiceList.EnableHeadersVisualStyles = False
        Me.spr_ServiceList.Location = New System.Drawing.Point(2, 7)
        Me.spr_ServiceList.MultiSelect = False
        Me.spr_ServiceList.Name = "spr_ServiceList"
        Me.spr_ServiceList.ReadOnly = True
        Me.spr_ServiceList.RowHeadersVisible = False
        DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_ServiceList.RowsDefaultCellStyle = DataGridViewCellStyle18
        Me.spr_ServiceList.RowTemplate.Height = 21
        Me.spr_ServiceList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_ServiceList.Size = New System.Drawing.Size(1010, 187)
        Me.spr_ServiceList.StandardTab = True
        Me.spr_ServiceList.TabIndex = 25
        '
        'grp_Touroku
        '
        Me.grp_Touroku.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.grp_Touroku.Controls.Add(Me.btn_Kijyunhoyiogaku)
        Me.grp_Touroku.Controls.Add(Me.Panel2)
        Me.grp_Touroku.Controls.Add(Me.lbl_TokuteiJigyousyo)
        Me.grp_Touroku.Controls.Add(Me.inm_Waribiki)
        Me.grp_Touroku.Controls.Add(Me.icmb_TokuteiJigyousyo)
        Me.grp_Touroku.Controls.Add(Me.lbl_Waribikiritsu)
        Me.grp_Touroku.Controls.Add(Me.lbl_Syahuku)
        Me.grp_Touroku.Controls.Add(Me.lbl_Percent)
        Me.grp_Touroku.Controls.Add(Me.grp_SyahukuKeigen)
        Me.grp_Touroku.Location = New System.Drawing.Point(0, 0)
        Me.grp_Touroku.Name = "grp_Touroku"
        Me.grp_Touroku.Size = New System.Drawing.Size(1015, 100)
        Me.grp_Touroku.TabIndex = 2
        '
        'btn_Kijyunhoyiogaku
        '
        Me.btn_Kijyunhoyiogaku.BackColor = System.Drawing.Color.Transparent
        Me.btn_Kijyunhoyiogaku.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kijyunhoyiogaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_Kijyunhoyiogaku.Location = New System.Drawing.Point(776, 72)
        Me.btn_Kijyunhoyiogaku.Name = "btn_Kijyunhoyiogaku"
        Me.btn_Kijyunhoyiogaku.Size = New System.Drawing.Size(116, 25)
        Me.btn_Kijyunhoyiogaku.TabIndex = 24
        Me.btn_Kijyunhoyiogaku.Text = "基準費用額"
        Me.btn_Kijyunhoyiogaku.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.icmb_BaseupSien)
        Me.Panel2.Controls.Add(Me.lbl_BaseupSien)
        Me.Panel2.Controls.Add(Me.icmb_Tokuteisyogukaizen)
        Me.Panel2.Controls.Add(Me.lbl_Tokuteisyogukaizen)
        Me.Panel2.Controls.Add(Me.icmb_ServiceKind)
        Me.Panel2.Controls.Add(Me.icmb_Syogukaizen)
        Me.Panel2.Controls.Add(Me.icmb_ChiikiKubun)
        Me.Panel2.Controls.Add(Me.icmb_ServiceType)
        Me.Panel2.Controls.Add(Me.idt_StartNengetsu)
        Me.Panel2.Controls.Add(Me.lbl_ServiceEndMonth)
        Me.Panel2.Controls.Add(Me.btn_ChiikiList)
        Me.Panel2.Controls.Add(Me.lbl_Syogukaizen)
        Me.Panel2.Controls.Add(Me.idt_EndNengetsu)
        Me.Panel2.Controls.Add(Me.lbl_ServiceStartMonth)
        Me.Panel2.Controls.Add(Me.lbl_Service)
        Me.Panel2.Controls.Add(Me.icmb_ChiikiKubunSougou)
        Me.Panel2.Controls.Add(Me.lbl_ChiikiKubun)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(770, 100)
        Me.Panel2.TabIndex = 1
        '
        'icmb_BaseupSien
        '
        Me.icmb_BaseupSien.AllowSpace = CustomControl.CustomComboBox.DataType.All
        Me.icmb_BaseupSien.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_BaseupSien.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_BaseupSien.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_BaseupSien.FormattingEnabled = True
        Me.icmb_BaseupSien.IntegralHeight = False
        Me.icmb_BaseupSien.Location = New System.Drawing.Point(626, 50)
        Me.icmb_BaseupSien.Name = "icmb_BaseupSien"
        Me.icmb_BaseupSien.Size = New System.Drawing.Size(143, 21)
        Me.icmb_BaseupSien.SubItems = CType(resources.GetObject("icmb_BaseupSien.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_BaseupSien.TabIndex = 20
        '
        'lbl_BaseupSien
        '
        Me.lbl_BaseupSien.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_BaseupSien.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_BaseupSien.Enabled = False
        Me.lbl_BaseupSien.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_BaseupSien.ForeColor = System.Drawing.Color.Blue
        Me.lbl_BaseupSien.Location = New System.Drawing.Point(465, 50)
        Me.lbl_BaseupSien.Name = "lbl_BaseupSien"
        Me.lbl_BaseupSien.Size = New System.Drawing.Size(160, 21)
        Me.lbl_BaseupSien.TabIndex = 109
        Me.lbl_BaseupSien.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_Tokuteisyogukaizen
        '
        Me.icmb_Tokuteisyogukaizen.AllowSpace = CustomControl.CustomComboBox.DataType.All
        Me.icmb_Tokuteisyogukaizen.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Tokuteisyogukaizen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Tokuteisyogukaizen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Tokuteisyogukaizen.FormattingEnabled = True
        Me.icmb_Tokuteisyogukaizen.IntegralHeight = False
        Me.icmb_Tokuteisyogukaizen.Location = New System.Drawing.Point(626, 28)
        Me.icmb_Tokuteisyogukaizen.Name = "icmb_Tokuteisyogukaizen"
        Me.icmb_Tokuteisyogukaizen.Size = New System.Drawing.Size(143, 21)
        Me.icmb_Tokuteisyogukaizen.SubItems = CType(resources.GetObject("icmb_Tokuteisyogukaizen.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Tokuteisyogukaizen.TabIndex = 19
        '
        'lbl_Tokuteisyogukaizen
        '
        Me.lbl_Tokuteisyogukaizen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tokuteisyogukaizen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tokuteisyogukaizen.Enabled = False
        Me.lbl_Tokuteisyogukaizen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Tokuteisyogukaizen.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tokuteisyogukaizen.Location = New System.Drawing.Point(465, 28)
        Me.lbl_Tokuteisyogukaizen.Name = "lbl_Tokuteisyogukaizen"
        Me.lbl_Tokuteisyogukaizen.Size = New System.Drawing.Size(160, 21)
        Me.lbl_Tokuteisyogukaizen.TabIndex = 108
        Me.lbl_Tokuteisyogukaizen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_ServiceKind
        '
        Me.icmb_ServiceKind.AllowSpace = CustomControl.CustomComboBox.DataType.All
        Me.icmb_ServiceKind.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_ServiceKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ServiceKind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_ServiceKind.FormattingEnabled = True
        Me.icmb_ServiceKind.IntegralHeight = False
        Me.icmb_ServiceKind.Location = New System.Drawing.Point(273, 5)
        Me.icmb_ServiceKind.MaxDropDownItems = 20
        Me.icmb_ServiceKind.Name = "icmb_ServiceKind"
        Me.icmb_ServiceKind.Size = New System.Drawing.Size(186, 21)
        Me.icmb_ServiceKind.SubItems = CType(resources.GetObject("icmb_ServiceKind.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_ServiceKind.TabIndex = 9
        '
        'icmb_Syogukaizen
        '
        Me.icmb_Syogukaizen.AllowSpace = CustomControl.CustomComboBox.DataType.All
        Me.icmb_Syogukaizen.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Syogukaizen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Syogukaizen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Syogukaizen.FormattingEnabled = True
        Me.icmb_Syogukaizen.IntegralHeight = False
        Me.icmb_Syogukaizen.Location = New System.Drawing.Point(626, 6)
        Me.icmb_Syogukaizen.Name = "icmb_Syogukaizen"
        Me.icmb_Syogukaizen.Size = New System.Drawing.Size(143, 21)
        Me.icmb_Syogukaizen.SubItems = CType(resources.GetObject("icmb_Syogukaizen.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Syogukaizen.TabIndex = 18
        '
        'icmb_ChiikiKubun
        '
        Me.icmb_ChiikiKubun.AllowSpace = CustomControl.CustomComboBox.DataType.All
        Me.icmb_ChiikiKubun.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_ChiikiKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ChiikiKubun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_ChiikiKubun.FormattingEnabled = True
        Me.icmb_ChiikiKubun.IntegralHeight = False
        Me.icmb_ChiikiKubun.Location = New System.Drawing.Point(107, 71)
        Me.icmb_ChiikiKubun.Name = "icmb_ChiikiKubun"
        Me.icmb_ChiikiKubun.Size = New System.Drawing.Size(142, 21)
        Me.icmb_ChiikiKubun.SubItems = CType(resources.GetObject("icmb_ChiikiKubun.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_ChiikiKubun.TabIndex = 16
        '
        'icmb_ServiceType
        '
        Me.icmb_ServiceType.AllowSpace = CustomControl.CustomComboBox.DataType.All
        Me.icmb_ServiceType.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_ServiceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ServiceType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_ServiceType.FormattingEnabled = True
        Me.icmb_ServiceType.IntegralHeight = False
        Me.icmb_ServiceType.Location = New System.Drawing.Point(107, 5)
        Me.icmb_ServiceType.Name = "icmb_ServiceType"
        Me.icmb_ServiceType.Size = New System.Drawing.Size(163, 21)
        Me.icmb_ServiceType.SubItems = CType(resources.GetObject("icmb_ServiceType.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_ServiceType.TabIndex = 8
        '
        'idt_StartNengetsu
        '
        Me.idt_StartNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.idt_StartNengetsu.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.IsShowIcon
        Me.idt_StartNengetsu.ComboColor = System.Drawing.Color.White
        Me.idt_StartNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_StartNengetsu.Format = CustomControl.CustomDateTime.FormatType.YYYYMM
        Me.idt_StartNengetsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_StartNengetsu.InitialDate = "20051001"
        Me.idt_StartNengetsu.Location = New System.Drawing.Point(107, 27)
        Me.idt_StartNengetsu.Name = "idt_StartNengetsu"
        Me.idt_StartNengetsu.Size = New System.Drawing.Size(193, 21)
        Me.idt_StartNengetsu.TabIndex = 10
        '
        'lbl_ServiceEndMonth
        '
        Me.lbl_ServiceEndMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceEndMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceEndMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ServiceEndMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceEndMonth.Location = New System.Drawing.Point(4, 49)
        Me.lbl_ServiceEndMonth.Name = "lbl_ServiceEndMonth"
        Me.lbl_ServiceEndMonth.Size = New System.Drawing.Size(102, 21)
        Me.lbl_ServiceEndMonth.TabIndex = 97
        Me.lbl_ServiceEndMonth.Text = "適用終了年月"
        Me.lbl_ServiceEndMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_ChiikiList
        '
        Me.btn_ChiikiList.BackColor = System.Drawing.Color.Transparent
        Me.btn_ChiikiList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_ChiikiList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_ChiikiList.Image = Global.My.Resources.Resources.sansyou
        Me.btn_ChiikiList.Location = New System.Drawing.Point(255, 70)
        Me.btn_ChiikiList.Name = "btn_ChiikiList"
        Me.btn_ChiikiList.Size = New System.Drawing.Size(63, 23)
        Me.btn_ChiikiList.TabIndex = 17
        Me.btn_ChiikiList.UseVisualStyleBackColor = False
        '
        'lbl_Syogukaizen
        '
        Me.lbl_Syogukaizen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Syogukaizen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Syogukaizen.Enabled = False
        Me.lbl_Syogukaizen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Syogukaizen.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Syogukaizen.Location = New System.Drawing.Point(465, 6)
        Me.lbl_Syogukaizen.Name = "lbl_Syogukaizen"
        Me.lbl_Syogukaizen.Size = New System.Drawing.Size(160, 21)
        Me.lbl_Syogukaizen.TabIndex = 104
        Me.lbl_Syogukaizen.Text = "処遇改善加算"
        Me.lbl_Syogukaizen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'idt_EndNengetsu
        '
        Me.idt_EndNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.idt_EndNengetsu.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.IsShowIcon
        Me.idt_EndNengetsu.ComboColor = System.Drawing.Color.White
        Me.idt_EndNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_EndNengetsu.Format = CustomControl.CustomDateTime.FormatType.YYYYMM
        Me.idt_EndNengetsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_EndNengetsu.InitialDate = "20150401"
        Me.idt_EndNengetsu.Location = New System.Drawing.Point(107, 49)
        Me.idt_EndNengetsu.Name = "idt_EndNengetsu"
        Me.idt_EndNengetsu.Size = New System.Drawing.Size(193, 21)
        Me.idt_EndNengetsu.TabIndex = 11
        '
        'lbl_ServiceStartMonth
        '
        Me.lbl_ServiceStartMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceStartMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceStartMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ServiceStartMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceStartMonth.Location = New System.Drawing.Point(4, 27)
        Me.lbl_ServiceStartMonth.Name = "lbl_ServiceStartMonth"
        Me.lbl_ServiceStartMonth.Size = New System.Drawing.Size(102, 21)
        Me.lbl_ServiceStartMonth.TabIndex = 96
        Me.lbl_ServiceStartMonth.Text = "適用開始年月"
        Me.lbl_ServiceStartMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Service
        '
        Me.lbl_Service.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Service.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Service.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Service.Location = New System.Drawing.Point(4, 5)
        Me.lbl_Service.Name = "lbl_Service"
        Me.lbl_Service.Size = New System.Drawing.Size(102, 21)
        Me.lbl_Service.TabIndex = 95
        Me.lbl_Service.Text = "サービス種類"
        Me.lbl_Service.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_ChiikiKubunSougou
        '
        Me.icmb_ChiikiKubunSougou.AllowSpace = CustomControl.CustomComboBox.DataType.All
        Me.icmb_ChiikiKubunSougou.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_ChiikiKubunSougou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_ChiikiKubunSougou.Enabled = False
        Me.icmb_ChiikiKubunSougou.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_ChiikiKubunSougou.FormattingEnabled = True
        Me.icmb_ChiikiKubunSougou.IntegralHeight = False
        Me.icmb_ChiikiKubunSougou.Items.AddRange(New Object() {"保険者の地域区分"})
        Me.icmb_ChiikiKubunSougou.Location = New System.Drawing.Point(107, 71)
        Me.icmb_ChiikiKubunSougou.Name = "icmb_ChiikiKubunSougou"
        Me.icmb_ChiikiKubunSougou.Size = New System.Drawing.Size(142, 21)
        Me.icmb_ChiikiKubunSougou.SubItems = CType(resources.GetObject("icmb_ChiikiKubunSougou.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_ChiikiKubunSougou.TabIndex = 106
        Me.icmb_ChiikiKubunSougou.TabStop = False
        Me.icmb_ChiikiKubunSougou.Visible = False
        '
        'lbl_ChiikiKubun
        '
        Me.lbl_ChiikiKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ChiikiKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ChiikiKubun.Enabled = False
        Me.lbl_ChiikiKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ChiikiKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ChiikiKubun.Location = New System.Drawing.Point(4, 71)
        Me.lbl_ChiikiKubun.Name = "lbl_ChiikiKubun"
        Me.lbl_ChiikiKubun.Size = New System.Drawing.Size(102, 21)
        Me.lbl_ChiikiKubun.TabIndex = 99
        Me.lbl_ChiikiKubun.Text = "地域区分"
        Me.lbl_ChiikiKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TokuteiJigyousyo
        '
        Me.lbl_TokuteiJigyousyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TokuteiJigyousyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TokuteiJigyousyo.Enabled = False
        Me.lbl_TokuteiJigyousyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_TokuteiJigyousyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TokuteiJigyousyo.Location = New System.Drawing.Point(776, 50)
        Me.lbl_TokuteiJigyousyo.Name = "lbl_TokuteiJigyousyo"
        Me.lbl_TokuteiJigyousyo.Size = New System.Drawing.Size(110, 21)
        Me.lbl_TokuteiJigyousyo.TabIndex = 103
        Me.lbl_TokuteiJigyousyo.Text = "特定事業所"
        Me.lbl_TokuteiJigyousyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_Waribiki
        '
        Me.inm_Waribiki.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Waribiki.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Waribiki.ForeColor = System.Drawing.Color.Black
        Me.inm_Waribiki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Waribiki.IsHyouji = True
        Me.inm_Waribiki.Location = New System.Drawing.Point(888, 6)
        Me.inm_Waribiki.MaxLength = 3
        Me.inm_Waribiki.Name = "inm_Waribiki"
        Me.inm_Waribiki.NegativeColor = System.Drawing.Color.Black
        Me.inm_Waribiki.Size = New System.Drawing.Size(35, 20)
        Me.inm_Waribiki.TabIndex = 21
        Me.inm_Waribiki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Waribiki.UseNegativeColor = True
        Me.inm_Waribiki.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'icmb_TokuteiJigyousyo
        '
        Me.icmb_TokuteiJigyousyo.AllowSpace = CustomControl.CustomComboBox.DataType.All
        Me.icmb_TokuteiJigyousyo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_TokuteiJigyousyo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_TokuteiJigyousyo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_TokuteiJigyousyo.FormattingEnabled = True
        Me.icmb_TokuteiJigyousyo.IntegralHeight = False
        Me.icmb_TokuteiJigyousyo.Location = New System.Drawing.Point(888, 50)
        Me.icmb_TokuteiJigyousyo.Name = "icmb_TokuteiJigyousyo"
        Me.icmb_TokuteiJigyousyo.Size = New System.Drawing.Size(112, 21)
        Me.icmb_TokuteiJigyousyo.SubItems = CType(resources.GetObject("icmb_TokuteiJigyousyo.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_TokuteiJigyousyo.TabIndex = 23
        '
        'lbl_Waribikiritsu
        '
        Me.lbl_Waribikiritsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Waribikiritsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Waribikiritsu.Enabled = False
        Me.lbl_Waribikiritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Waribikiritsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Waribikiritsu.Location = New System.Drawing.Point(776, 6)
        Me.lbl_Waribikiritsu.Name = "lbl_Waribikiritsu"
        Me.lbl_Waribikiritsu.Size = New System.Drawing.Size(110, 21)
        Me.lbl_Waribikiritsu.TabIndex = 98
        Me.lbl_Waribikiritsu.Text = "割引率"
        Me.lbl_Waribikiritsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Syahuku
        '
        Me.lbl_Syahuku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Syahuku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Syahuku.Enabled = False
        Me.lbl_Syahuku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Syahuku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Syahuku.Location = New System.Drawing.Point(776, 28)
        Me.lbl_Syahuku.Name = "lbl_Syahuku"
        Me.lbl_Syahuku.Size = New System.Drawing.Size(110, 21)
        Me.lbl_Syahuku.TabIndex = 100
        Me.lbl_Syahuku.Text = "社福法人軽減"
        Me.lbl_Syahuku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Percent
        '
        Me.lbl_Percent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.lbl_Percent.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Percent.Location = New System.Drawing.Point(926, 10)
        Me.lbl_Percent.Name = "lbl_Percent"
        Me.lbl_Percent.Size = New System.Drawing.Size(24, 16)
        Me.lbl_Percent.TabIndex = 102
        Me.lbl_Percent.Text = "％"
        '
        'grp_SyahukuKeigen
        '
        Me.grp_SyahukuKeigen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.grp_SyahukuKeigen.Controls.Add(Me.rdo_SyahukuNasi)
        Me.grp_SyahukuKeigen.Controls.Add(Me.rdo_SyahukuAri)
        Me.grp_SyahukuKeigen.Enabled = False
        Me.grp_SyahukuKeigen.Location = New System.Drawing.Point(888, 21)
        Me.grp_SyahukuKeigen.Name = "grp_SyahukuKeigen"
        Me.grp_SyahukuKeigen.Size = New System.Drawing.Size(81, 29)
        Me.grp_SyahukuKeigen.TabIndex = 22
        Me.grp_SyahukuKeigen.TabStop = False
        '
        'rdo_SyahukuNasi
        '
        Me.rdo_SyahukuNasi.Checked = True
        Me.rdo_SyahukuNasi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_SyahukuNasi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_SyahukuNasi.Location = New System.Drawing.Point(42, 10)
        Me.rdo_SyahukuNasi.Name = "rdo_SyahukuNasi"
        Me.rdo_SyahukuNasi.Size = New System.Drawing.Size(32, 18)
        Me.rdo_SyahukuNasi.TabIndex = 2
        Me.rdo_SyahukuNasi.TabStop = True
        Me.rdo_SyahukuNasi.Text = "無"
        '
        'rdo_SyahukuAri
        '
        Me.rdo_SyahukuAri.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_SyahukuAri.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_SyahukuAri.Location = New System.Drawing.Point(6, 10)
        Me.rdo_SyahukuAri.Name = "rdo_SyahukuAri"
        Me.rdo_SyahukuAri.Size = New System.Drawing.Size(42, 18)
        Me.rdo_SyahukuAri.TabIndex = 1
        Me.rdo_SyahukuAri.Text = "有"
        '
        'lbl_ChiikiKubun_disable_hatena
        '
        Me.lbl_ChiikiKubun_disable_hatena.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ChiikiKubun_disable_hatena.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ChiikiKubun_disable_hatena.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ChiikiKubun_disable_hatena.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ChiikiKubun_disable_hatena.Image = Global.My.Resources.Resources.ChiikiKubun_hikassei_hatena
        Me.lbl_ChiikiKubun_disable_hatena.Location = New System.Drawing.Point(4, 71)
        Me.lbl_ChiikiKubun_disable_hatena.Name = "lbl_ChiikiKubun_disable_hatena"
        Me.lbl_ChiikiKubun_disable_hatena.Size = New System.Drawing.Size(102, 21)
        Me.lbl_ChiikiKubun_disable_hatena.TabIndex = 105
        Me.lbl_ChiikiKubun_disable_hatena.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_ChiikiKubun_disable_hatena.Visible = False
        '
        'lbl_ChiikiKubun_able_hatena
        '
        Me.lbl_ChiikiKubun_able_hatena.BackColor = System.Drawing.Color.Lime
        Me.lbl_ChiikiKubun_able_hatena.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ChiikiKubun_able_hatena.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_ChiikiKubun_able_hatena.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ChiikiKubun_able_hatena.Image = Global.My.Resources.Resources.ChiikiKubun_kassei_hatena
        Me.lbl_ChiikiKubun_able_hatena.Location = New System.Drawing.Point(4, 71)
        Me.lbl_ChiikiKubun_able_hatena.Name = "lbl_ChiikiKubun_able_hatena"
        Me.lbl_ChiikiKubun_able_hatena.Size = New System.Drawing.Size(102, 21)
        Me.lbl_ChiikiKubun_able_hatena.TabIndex = 107
        Me.lbl_ChiikiKubun_able_hatena.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_ChiikiKubun_able_hatena.Visible = False
        '
        'grp_ServiceInfo
        '
        Me.grp_ServiceInfo.Controls.Add(Me.spr_ServiceList)
        Me.grp_ServiceInfo.Controls.Add(Me.lbl_CareManager)
        Me.grp_ServiceInfo.Controls.Add(Me.btn_CareManager)
        Me.grp_ServiceInfo.Location = New System.Drawing.Point(0, 144)
        Me.grp_ServiceInfo.Name = "grp_ServiceInfo"
        Me.grp_ServiceInfo.Size = New System.Drawing.Size(1015, 228)
        Me.grp_ServiceInfo.TabIndex = 68
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 18)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "サービス情報一覧"
        '
        'lbl_ChiikiKubun_Tip
        '
        Me.lbl_ChiikiKubun_Tip.AutoPopDelay = 30000
        Me.lbl_ChiikiKubun_Tip.InitialDelay = 100
        Me.lbl_ChiikiKubun_Tip.IsBalloon = True
        Me.lbl_ChiikiKubun_Tip.ReshowDelay = 100
        Me.lbl_ChiikiKubun_Tip.ToolTipTitle = "総合事業サービスの地域区分"
        '
        'btn_Up
        '
        Me.btn_Up.BackColor = System.Drawing.Color.Transparent
        Me.btn_Up.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_Up.Image = Global.My.Resources.Resources.btn_up_syusei
        Me.btn_Up.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.Location = New System.Drawing.Point(553, 108)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(113, 30)
        Me.btn_Up.TabIndex = 30
        Me.btn_Up.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.UseVisualStyleBackColor = False
        '
        'btn_Down
        '
        Me.btn_Down.BackColor = System.Drawing.Color.Transparent
        Me.btn_Down.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_Down.Image = Global.My.Resources.Resources.btn_down_touroku
        Me.btn_Down.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Down.Location = New System.Drawing.Point(406, 108)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(113, 30)
        Me.btn_Down.TabIndex = 29
        Me.btn_Down.UseVisualStyleBackColor = False
        '
        'Column1
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column1.HeaderText = "種別"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 42
        '
        'Column2
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column2.HeaderText = "サービス種類"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 115
        '
        'Column3
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column3.HeaderText = "適用開始年月"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 98
        '
        'Column4
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.NullValue = Nothing
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column4.HeaderText = "適用終了年月"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 98
        '
        'Column5
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column5.HeaderText = "地域区分"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 134
        '
        'Column9
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column9.HeaderText = "処遇改善"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 135
        '
        'Column17
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column17.HeaderText = "特定処遇改善"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column18
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column18.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column18.HeaderText = "ベースアップ等支援"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column18.Width = 140
        '
        'Column6
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column6.HeaderText = "割引率"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 54
        '
        'Column8
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column8.HeaderText = "社福"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 42
        '
        'Column7
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column7.HeaderText = "特定事業所"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 83
        '
        'Column10
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "#,##0"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column10.HeaderText = "食費"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 51
        '
        'Column11
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "#,##0"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column11.HeaderText = "ﾕﾆｯﾄ個"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 55
        '
        'Column12
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "#,##0"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column12.HeaderText = "ﾕﾆｯﾄ多"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 55
        '
        'Column13
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "#,##0"
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column13.HeaderText = "従来型"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 55
        '
        'Column14
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "#,##0"
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column14.HeaderText = "多室控なし"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 85
        '
        'Column19
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "#,##0"
        Me.Column19.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column19.HeaderText = "多室控あり"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column19.Width = 85
        '
        'Column15
        '
        Me.Column15.HeaderText = "Column15"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Visible = False
        Me.Column15.Width = 150
        '
        'Column16
        '
        Me.Column16.HeaderText = "Column16"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 17
        '
        'OfficeServiceInfoControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grp_ServiceInfo)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.lbl_ChiikiKubun_disable_hatena)
        Me.Controls.Add(Me.lbl_ChiikiKubun_able_hatena)
        Me.Controls.Add(Me.grp_Touroku)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Name = "OfficeServiceInfoControl"
        Me.Size = New System.Drawing.Size(1019, 375)
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Touroku.ResumeLayout(False)
        Me.grp_Touroku.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.grp_SyahukuKeigen.ResumeLayout(False)
        Me.grp_ServiceInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
