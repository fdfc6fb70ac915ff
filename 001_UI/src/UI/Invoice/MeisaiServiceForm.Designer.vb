Namespace UI.Invoice
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class MeisaiServiceForm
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MeisaiServiceForm))
            Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Me.lbl_ExternalService = New System.Windows.Forms.Label()
            Me.lbl_State = New System.Windows.Forms.Label()
            Me.grp_ServiceInfo = New System.Windows.Forms.GroupBox()
            Me.lbl_ServiceList = New System.Windows.Forms.Label()
            Me.btn_RetrievalButton = New System.Windows.Forms.Button()
            Me.inm_UnitAge = New CustomControl.CustomNumber()
            Me.inm_ServiceMeisyo = New CustomControl.CustomTextBox()
            Me.icmb_ExternalService = New CustomControl.CustomComboBox()
            Me.icmb_Service = New CustomControl.CustomComboBox()
            Me.icmb_Tani = New CustomControl.CustomComboBox()
            Me.icmb_State = New CustomControl.CustomComboBox()
            Me.cmb_ShisetsuInsurance = New CustomControl.CustomComboBox()
            Me.chk_Kagensan = New System.Windows.Forms.CheckBox()
            Me.lbl_UnitAge = New System.Windows.Forms.Label()
            Me.lbl_ServiceMeisyo = New System.Windows.Forms.Label()
            Me.lbl_Service = New System.Windows.Forms.Label()
            Me.lbl_Tani = New System.Windows.Forms.Label()
            Me.lbl_ShisetsuInsurance = New System.Windows.Forms.Label()
            Me.btn_clear = New System.Windows.Forms.Button()
            Me.btn_Cancel = New System.Windows.Forms.Button()
            Me.btn_ServiceSelected = New System.Windows.Forms.Button()
            Me.spr_List = New System.Windows.Forms.DataGridView()
            Me.lbl_number = New System.Windows.Forms.Label()
            Me.lbl_Kensu = New System.Windows.Forms.Label()
            Me.lbl_ServiceList_Tip = New System.Windows.Forms.ToolTip(Me.components)
            Me.lbl_RetrievalButton = New System.Windows.Forms.Label()
            Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
            Me.grp_ServiceInfo.SuspendLayout()
            CType(Me.spr_List, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'lbl_ExternalService
            '
            Me.lbl_ExternalService.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_ExternalService.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lbl_ExternalService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.lbl_ExternalService.ForeColor = System.Drawing.Color.Blue
            Me.lbl_ExternalService.Location = New System.Drawing.Point(10, 94)
            Me.lbl_ExternalService.Name = "lbl_ExternalService"
            Me.lbl_ExternalService.Size = New System.Drawing.Size(125, 20)
            Me.lbl_ExternalService.TabIndex = 6
            Me.lbl_ExternalService.Text = "外部サービス種類"
            Me.lbl_ExternalService.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'lbl_State
            '
            Me.lbl_State.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_State.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lbl_State.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.lbl_State.ForeColor = System.Drawing.Color.Blue
            Me.lbl_State.Location = New System.Drawing.Point(629, 38)
            Me.lbl_State.Name = "lbl_State"
            Me.lbl_State.Size = New System.Drawing.Size(84, 20)
            Me.lbl_State.TabIndex = 0
            Me.lbl_State.Text = "要介護状態"
            Me.lbl_State.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'grp_ServiceInfo
            '
            Me.grp_ServiceInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
            Me.grp_ServiceInfo.Controls.Add(Me.lbl_ServiceList)
            Me.grp_ServiceInfo.Controls.Add(Me.btn_RetrievalButton)
            Me.grp_ServiceInfo.Controls.Add(Me.inm_UnitAge)
            Me.grp_ServiceInfo.Controls.Add(Me.inm_ServiceMeisyo)
            Me.grp_ServiceInfo.Controls.Add(Me.icmb_ExternalService)
            Me.grp_ServiceInfo.Controls.Add(Me.icmb_Service)
            Me.grp_ServiceInfo.Controls.Add(Me.icmb_Tani)
            Me.grp_ServiceInfo.Controls.Add(Me.icmb_State)
            Me.grp_ServiceInfo.Controls.Add(Me.cmb_ShisetsuInsurance)
            Me.grp_ServiceInfo.Controls.Add(Me.chk_Kagensan)
            Me.grp_ServiceInfo.Controls.Add(Me.lbl_UnitAge)
            Me.grp_ServiceInfo.Controls.Add(Me.lbl_ServiceMeisyo)
            Me.grp_ServiceInfo.Controls.Add(Me.lbl_Service)
            Me.grp_ServiceInfo.Controls.Add(Me.lbl_Tani)
            Me.grp_ServiceInfo.Controls.Add(Me.lbl_State)
            Me.grp_ServiceInfo.Controls.Add(Me.lbl_ExternalService)
            Me.grp_ServiceInfo.Controls.Add(Me.lbl_ShisetsuInsurance)
            Me.grp_ServiceInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.grp_ServiceInfo.ForeColor = System.Drawing.SystemColors.ControlText
            Me.grp_ServiceInfo.Location = New System.Drawing.Point(10, 12)
            Me.grp_ServiceInfo.Name = "grp_ServiceInfo"
            Me.grp_ServiceInfo.Size = New System.Drawing.Size(939, 134)
            Me.grp_ServiceInfo.TabIndex = 8
            Me.grp_ServiceInfo.TabStop = False
            Me.grp_ServiceInfo.Text = "検索条件"
            '
            'lbl_ServiceList
            '
            Me.lbl_ServiceList.BackColor = System.Drawing.Color.LightYellow
            Me.lbl_ServiceList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_ServiceList.Image = Global.My.Resources.Resources.hatena
            Me.lbl_ServiceList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.lbl_ServiceList.Location = New System.Drawing.Point(111, 14)
            Me.lbl_ServiceList.Name = "lbl_ServiceList"
            Me.lbl_ServiceList.Size = New System.Drawing.Size(308, 20)
            Me.lbl_ServiceList.TabIndex = 15
            Me.lbl_ServiceList.Text = "検索したいサービス種類が表示されない場合"
            Me.lbl_ServiceList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'btn_RetrievalButton
            '
            Me.btn_RetrievalButton.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btn_RetrievalButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.btn_RetrievalButton.Location = New System.Drawing.Point(720, 94)
            Me.btn_RetrievalButton.Name = "btn_RetrievalButton"
            Me.btn_RetrievalButton.Size = New System.Drawing.Size(100, 30)
            Me.btn_RetrievalButton.TabIndex = 9
            Me.btn_RetrievalButton.Text = "検索"
            Me.btn_RetrievalButton.UseVisualStyleBackColor = True
            '
            'inm_UnitAge
            '
            Me.inm_UnitAge.Cursor = System.Windows.Forms.Cursors.IBeam
            Me.inm_UnitAge.DisabledBackColor = System.Drawing.Color.Empty
            Me.inm_UnitAge.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.inm_UnitAge.ForeColor = System.Drawing.Color.Black
            Me.inm_UnitAge.ImeMode = System.Windows.Forms.ImeMode.Off
            Me.inm_UnitAge.IsHyouji = False
            Me.inm_UnitAge.Location = New System.Drawing.Point(480, 66)
            Me.inm_UnitAge.MaxLength = 6
            Me.inm_UnitAge.Name = "inm_UnitAge"
            Me.inm_UnitAge.NegativeColor = System.Drawing.Color.Empty
            Me.inm_UnitAge.ShortcutsEnabled = False
            Me.inm_UnitAge.Size = New System.Drawing.Size(58, 20)
            Me.inm_UnitAge.TabIndex = 5
            Me.inm_UnitAge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.inm_UnitAge.ValueSign = CustomControl.CustomNumber.DataType.PlusOnly
            '
            'inm_ServiceMeisyo
            '
            Me.inm_ServiceMeisyo.AllowSpace = CustomControl.CustomTextBox.DataType.NumberAlphabetKanaSpace
            Me.inm_ServiceMeisyo.Canhyphen = False
            Me.inm_ServiceMeisyo.Cursor = System.Windows.Forms.Cursors.IBeam
            Me.inm_ServiceMeisyo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            Me.inm_ServiceMeisyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.inm_ServiceMeisyo.Format = "Ｚ"
            Me.inm_ServiceMeisyo.ImeMode = System.Windows.Forms.ImeMode.[On]
            Me.inm_ServiceMeisyo.Location = New System.Drawing.Point(111, 66)
            Me.inm_ServiceMeisyo.MaxLength = 32
            Me.inm_ServiceMeisyo.Name = "inm_ServiceMeisyo"
            Me.inm_ServiceMeisyo.Size = New System.Drawing.Size(287, 20)
            Me.inm_ServiceMeisyo.TabIndex = 4
            '
            'icmb_ExternalService
            '
            Me.icmb_ExternalService.AllowSpace = CustomControl.CustomComboBox.DataType.NumberKatakanaSpace
            Me.icmb_ExternalService.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
            Me.icmb_ExternalService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.icmb_ExternalService.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.icmb_ExternalService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.icmb_ExternalService.FormattingEnabled = True
            Me.icmb_ExternalService.IntegralHeight = False
            Me.icmb_ExternalService.Location = New System.Drawing.Point(136, 94)
            Me.icmb_ExternalService.Name = "icmb_ExternalService"
            Me.icmb_ExternalService.Size = New System.Drawing.Size(262, 21)
            Me.icmb_ExternalService.SubItems = CType(resources.GetObject("icmb_ExternalService.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
            Me.icmb_ExternalService.TabIndex = 7
            '
            'icmb_Service
            '
            Me.icmb_Service.AllowSpace = CustomControl.CustomComboBox.DataType.NumberKatakanaSpace
            Me.icmb_Service.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
            Me.icmb_Service.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.icmb_Service.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.icmb_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.icmb_Service.FormattingEnabled = True
            Me.icmb_Service.IntegralHeight = False
            Me.icmb_Service.Location = New System.Drawing.Point(111, 39)
            Me.icmb_Service.Name = "icmb_Service"
            Me.icmb_Service.Size = New System.Drawing.Size(287, 21)
            Me.icmb_Service.SubItems = CType(resources.GetObject("icmb_Service.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
            Me.icmb_Service.TabIndex = 1
            '
            'icmb_Tani
            '
            Me.icmb_Tani.AllowSpace = CustomControl.CustomComboBox.DataType.NumberKatakanaSpace
            Me.icmb_Tani.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
            Me.icmb_Tani.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.icmb_Tani.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.icmb_Tani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.icmb_Tani.FormattingEnabled = True
            Me.icmb_Tani.IntegralHeight = False
            Me.icmb_Tani.Location = New System.Drawing.Point(714, 66)
            Me.icmb_Tani.Name = "icmb_Tani"
            Me.icmb_Tani.Size = New System.Drawing.Size(113, 21)
            Me.icmb_Tani.SubItems = CType(resources.GetObject("icmb_Tani.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
            Me.icmb_Tani.TabIndex = 6
            '
            'icmb_State
            '
            Me.icmb_State.AllowSpace = CustomControl.CustomComboBox.DataType.NumberKatakanaSpace
            Me.icmb_State.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
            Me.icmb_State.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.icmb_State.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.icmb_State.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.icmb_State.FormattingEnabled = True
            Me.icmb_State.IntegralHeight = False
            Me.icmb_State.Location = New System.Drawing.Point(714, 38)
            Me.icmb_State.Name = "icmb_State"
            Me.icmb_State.Size = New System.Drawing.Size(113, 21)
            Me.icmb_State.SubItems = CType(resources.GetObject("icmb_State.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
            Me.icmb_State.TabIndex = 3
            '
            'cmb_ShisetsuInsurance
            '
            Me.cmb_ShisetsuInsurance.AllowSpace = CustomControl.CustomComboBox.DataType.NumberKatakanaSpace
            Me.cmb_ShisetsuInsurance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
            Me.cmb_ShisetsuInsurance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmb_ShisetsuInsurance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.cmb_ShisetsuInsurance.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.cmb_ShisetsuInsurance.FormattingEnabled = True
            Me.cmb_ShisetsuInsurance.IntegralHeight = False
            Me.cmb_ShisetsuInsurance.Location = New System.Drawing.Point(539, 38)
            Me.cmb_ShisetsuInsurance.MaxDropDownItems = 10
            Me.cmb_ShisetsuInsurance.Name = "cmb_ShisetsuInsurance"
            Me.cmb_ShisetsuInsurance.Size = New System.Drawing.Size(68, 21)
            Me.cmb_ShisetsuInsurance.SubItems = CType(resources.GetObject("cmb_ShisetsuInsurance.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
            Me.cmb_ShisetsuInsurance.TabIndex = 2
            '
            'chk_Kagensan
            '
            Me.chk_Kagensan.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.chk_Kagensan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.chk_Kagensan.Location = New System.Drawing.Point(418, 94)
            Me.chk_Kagensan.Name = "chk_Kagensan"
            Me.chk_Kagensan.Size = New System.Drawing.Size(191, 19)
            Me.chk_Kagensan.TabIndex = 8
            Me.chk_Kagensan.Text = "加算・減算コードのみ表示"
            '
            'lbl_UnitAge
            '
            Me.lbl_UnitAge.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_UnitAge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lbl_UnitAge.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.lbl_UnitAge.ForeColor = System.Drawing.Color.Blue
            Me.lbl_UnitAge.Location = New System.Drawing.Point(418, 66)
            Me.lbl_UnitAge.Name = "lbl_UnitAge"
            Me.lbl_UnitAge.Size = New System.Drawing.Size(61, 20)
            Me.lbl_UnitAge.TabIndex = 10
            Me.lbl_UnitAge.Text = "単位数"
            Me.lbl_UnitAge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'lbl_ServiceMeisyo
            '
            Me.lbl_ServiceMeisyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_ServiceMeisyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lbl_ServiceMeisyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.lbl_ServiceMeisyo.ForeColor = System.Drawing.Color.Blue
            Me.lbl_ServiceMeisyo.Location = New System.Drawing.Point(10, 66)
            Me.lbl_ServiceMeisyo.Name = "lbl_ServiceMeisyo"
            Me.lbl_ServiceMeisyo.Size = New System.Drawing.Size(100, 20)
            Me.lbl_ServiceMeisyo.TabIndex = 8
            Me.lbl_ServiceMeisyo.Text = "サービス名称"
            Me.lbl_ServiceMeisyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'lbl_Service
            '
            Me.lbl_Service.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_Service.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.lbl_Service.ForeColor = System.Drawing.Color.Blue
            Me.lbl_Service.Location = New System.Drawing.Point(10, 39)
            Me.lbl_Service.Name = "lbl_Service"
            Me.lbl_Service.Size = New System.Drawing.Size(100, 20)
            Me.lbl_Service.TabIndex = 6
            Me.lbl_Service.Text = "サービス種類"
            Me.lbl_Service.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'lbl_Tani
            '
            Me.lbl_Tani.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_Tani.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lbl_Tani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.lbl_Tani.ForeColor = System.Drawing.Color.Blue
            Me.lbl_Tani.Location = New System.Drawing.Point(629, 66)
            Me.lbl_Tani.Name = "lbl_Tani"
            Me.lbl_Tani.Size = New System.Drawing.Size(84, 20)
            Me.lbl_Tani.TabIndex = 0
            Me.lbl_Tani.Text = "算定単位"
            Me.lbl_Tani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'lbl_ShisetsuInsurance
            '
            Me.lbl_ShisetsuInsurance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_ShisetsuInsurance.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.lbl_ShisetsuInsurance.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.lbl_ShisetsuInsurance.ForeColor = System.Drawing.Color.Blue
            Me.lbl_ShisetsuInsurance.Location = New System.Drawing.Point(418, 38)
            Me.lbl_ShisetsuInsurance.Name = "lbl_ShisetsuInsurance"
            Me.lbl_ShisetsuInsurance.Size = New System.Drawing.Size(120, 20)
            Me.lbl_ShisetsuInsurance.TabIndex = 2
            Me.lbl_ShisetsuInsurance.Text = "施設所在保険者"
            Me.lbl_ShisetsuInsurance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'btn_clear
            '
            Me.btn_clear.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btn_clear.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.btn_clear.Location = New System.Drawing.Point(842, 106)
            Me.btn_clear.Name = "btn_clear"
            Me.btn_clear.Size = New System.Drawing.Size(100, 30)
            Me.btn_clear.TabIndex = 11
            Me.btn_clear.Text = "クリア"
            Me.btn_clear.UseVisualStyleBackColor = True
            '
            'btn_Cancel
            '
            Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btn_Cancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.btn_Cancel.Location = New System.Drawing.Point(849, 453)
            Me.btn_Cancel.Name = "btn_Cancel"
            Me.btn_Cancel.Size = New System.Drawing.Size(100, 30)
            Me.btn_Cancel.TabIndex = 13
            Me.btn_Cancel.Text = "キャンセル"
            Me.btn_Cancel.UseVisualStyleBackColor = False
            '
            'btn_ServiceSelected
            '
            Me.btn_ServiceSelected.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.btn_ServiceSelected.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.btn_ServiceSelected.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btn_ServiceSelected.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.btn_ServiceSelected.Location = New System.Drawing.Point(647, 453)
            Me.btn_ServiceSelected.Name = "btn_ServiceSelected"
            Me.btn_ServiceSelected.Size = New System.Drawing.Size(170, 30)
            Me.btn_ServiceSelected.TabIndex = 12
            Me.btn_ServiceSelected.Text = "サービスコードを選択"
            Me.btn_ServiceSelected.UseVisualStyleBackColor = False
            '
            'spr_List
            '
            Me.spr_List.AllowUserToAddRows = False
            Me.spr_List.AllowUserToDeleteRows = False
            Me.spr_List.AllowUserToResizeColumns = False
            Me.spr_List.AllowUserToResizeRows = False
            DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.spr_List.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
            Me.spr_List.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
            Me.spr_List.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.spr_List.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
            DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
            DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.spr_List.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
            Me.spr_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            Me.spr_List.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12})
            Me.spr_List.EnableHeadersVisualStyles = False
            Me.spr_List.Location = New System.Drawing.Point(10, 174)
            Me.spr_List.MultiSelect = False
            Me.spr_List.Name = "spr_List"
            Me.spr_List.ReadOnly = True
            DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
            DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.spr_List.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
            Me.spr_List.RowHeadersVisible = False
            DataGridViewCellStyle28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            DataGridViewCellStyle28.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
            DataGridViewCellStyle28.SelectionForeColor = System.Drawing.Color.Black
            Me.spr_List.RowsDefaultCellStyle = DataGridViewCellStyle28
            Me.spr_List.RowTemplate.Height = 21
            Me.spr_List.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.spr_List.Size = New System.Drawing.Size(939, 268)
            Me.spr_List.StandardTab = True
            Me.spr_List.TabIndex = 10
            '
            'lbl_number
            '
            Me.lbl_number.AutoSize = True
            Me.lbl_number.Location = New System.Drawing.Point(821, 156)
            Me.lbl_number.Name = "lbl_number"
            Me.lbl_number.Size = New System.Drawing.Size(70, 13)
            Me.lbl_number.TabIndex = 13
            Me.lbl_number.Text = "該当件数:"
            '
            'lbl_Kensu
            '
            Me.lbl_Kensu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.lbl_Kensu.Location = New System.Drawing.Point(887, 154)
            Me.lbl_Kensu.Name = "lbl_Kensu"
            Me.lbl_Kensu.Size = New System.Drawing.Size(59, 17)
            Me.lbl_Kensu.TabIndex = 14
            Me.lbl_Kensu.Text = "999 件"
            Me.lbl_Kensu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            '
            'lbl_ServiceList_Tip
            '
            Me.lbl_ServiceList_Tip.AutoPopDelay = 30000
            Me.lbl_ServiceList_Tip.InitialDelay = 100
            Me.lbl_ServiceList_Tip.IsBalloon = True
            Me.lbl_ServiceList_Tip.ReshowDelay = 100
            Me.lbl_ServiceList_Tip.ToolTipTitle = "検索したいサービス種類が表示されない場合"
            '
            'lbl_RetrievalButton
            '
            Me.lbl_RetrievalButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_RetrievalButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.lbl_RetrievalButton.Location = New System.Drawing.Point(254, 278)
            Me.lbl_RetrievalButton.Name = "lbl_RetrievalButton"
            Me.lbl_RetrievalButton.Size = New System.Drawing.Size(450, 70)
            Me.lbl_RetrievalButton.TabIndex = 15
            Me.lbl_RetrievalButton.Text = "検索条件が変更されました。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "検索ボタンで再検索してください。"
            Me.lbl_RetrievalButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'Column2
            '
            DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            Me.Column2.DefaultCellStyle = DataGridViewCellStyle1
            Me.Column2.HeaderText = "コード"
            Me.Column2.Name = "Column2"
            Me.Column2.ReadOnly = True
            Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
            Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Me.Column2.Width = 80
            '
            'Column3
            '
            DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            Me.Column3.DefaultCellStyle = DataGridViewCellStyle2
            Me.Column3.HeaderText = "サービス名称"
            Me.Column3.Name = "Column3"
            Me.Column3.ReadOnly = True
            Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
            Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Me.Column3.Width = 290
            '
            'Column4
            '
            DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            DataGridViewCellStyle3.Format = "N0"
            DataGridViewCellStyle3.NullValue = "0"
            Me.Column4.DefaultCellStyle = DataGridViewCellStyle3
            Me.Column4.HeaderText = "単位数"
            Me.Column4.Name = "Column4"
            Me.Column4.ReadOnly = True
            Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
            Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Me.Column4.Width = 80
            '
            'Column5
            '
            DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            Me.Column5.DefaultCellStyle = DataGridViewCellStyle5
            Me.Column5.HeaderText = "算定単位"
            Me.Column5.Name = "Column5"
            Me.Column5.ReadOnly = True
            Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
            Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            '
            'Column6
            '
            DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            Me.Column6.DefaultCellStyle = DataGridViewCellStyle6
            Me.Column6.HeaderText = "給付率"
            Me.Column6.Name = "Column6"
            Me.Column6.ReadOnly = True
            Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
            Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Me.Column6.Width = 70
            '
            'Column7
            '
            DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
            DataGridViewCellStyle7.Format = "##,###"
            Me.Column7.DefaultCellStyle = DataGridViewCellStyle7
            Me.Column7.HeaderText = "利用者負担額 "
            Me.Column7.Name = "Column7"
            Me.Column7.ReadOnly = True
            Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
            Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Me.Column7.Width = 60
            '
            'Column8
            '
            DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            Me.Column8.DefaultCellStyle = DataGridViewCellStyle9
            Me.Column8.HeaderText = "サービス実日数"
            Me.Column8.Name = "Column8"
            Me.Column8.ReadOnly = True
            Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
            Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Me.Column8.Width = 80
            '
            'Column9
            '
            DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            Me.Column9.DefaultCellStyle = DataGridViewCellStyle10
            Me.Column9.HeaderText = "支給限度額対象区分"
            Me.Column9.Name = "Column9"
            Me.Column9.ReadOnly = True
            Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
            Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Me.Column9.Width = 90
            '
            'Column10
            '
            DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            Me.Column10.DefaultCellStyle = DataGridViewCellStyle11
            Me.Column10.HeaderText = "摘要欄記載条件"
            Me.Column10.Name = "Column10"
            Me.Column10.ReadOnly = True
            Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
            Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Me.Column10.Width = 250
            '
            'Column11
            '
            DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            Me.Column11.DefaultCellStyle = DataGridViewCellStyle12
            Me.Column11.HeaderText = "算定期間回数制限"
            Me.Column11.MinimumWidth = 150
            Me.Column11.Name = "Column11"
            Me.Column11.ReadOnly = True
            Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
            Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Me.Column11.Width = 150
            '
            'Column12
            '
            Me.Column12.HeaderText = "ServiceInfo"
            Me.Column12.Name = "Column12"
            Me.Column12.ReadOnly = True
            Me.Column12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
            Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Me.Column12.Visible = False
            '
            'MeisaiServiceForm
            '
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
            Me.ClientSize = New System.Drawing.Size(954, 492)
            Me.ControlBox = False
            Me.Controls.Add(Me.lbl_RetrievalButton)
            Me.Controls.Add(Me.lbl_Kensu)
            Me.Controls.Add(Me.btn_clear)
            Me.Controls.Add(Me.lbl_number)
            Me.Controls.Add(Me.spr_List)
            Me.Controls.Add(Me.btn_Cancel)
            Me.Controls.Add(Me.btn_ServiceSelected)
            Me.Controls.Add(Me.grp_ServiceInfo)
            Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "MeisaiServiceForm"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "サービスコード一覧"
            Me.grp_ServiceInfo.ResumeLayout(False)
            Me.grp_ServiceInfo.PerformLayout()
            CType(Me.spr_List, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents lbl_ExternalService As System.Windows.Forms.Label
        Friend WithEvents lbl_State As System.Windows.Forms.Label
        Friend WithEvents grp_ServiceInfo As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_ShisetsuInsurance As System.Windows.Forms.Label
        Friend WithEvents btn_Cancel As System.Windows.Forms.Button
        Friend WithEvents lbl_Service As System.Windows.Forms.Label
        Friend WithEvents chk_Kagensan As System.Windows.Forms.CheckBox
        Friend WithEvents lbl_Tani As System.Windows.Forms.Label
        Friend WithEvents btn_ServiceSelected As System.Windows.Forms.Button
        Friend WithEvents lbl_ServiceMeisyo As System.Windows.Forms.Label
        Friend WithEvents lbl_UnitAge As System.Windows.Forms.Label
        Friend WithEvents spr_List As System.Windows.Forms.DataGridView
        Friend WithEvents icmb_ExternalService As CustomControl.CustomComboBox
        Friend WithEvents icmb_Service As CustomControl.CustomComboBox
        Friend WithEvents icmb_Tani As CustomControl.CustomComboBox
        Friend WithEvents icmb_State As CustomControl.CustomComboBox
        Friend WithEvents cmb_ShisetsuInsurance As CustomControl.CustomComboBox
        Friend WithEvents btn_clear As System.Windows.Forms.Button
        Friend WithEvents btn_RetrievalButton As System.Windows.Forms.Button
        Friend WithEvents inm_UnitAge As CustomControl.CustomNumber
        Friend WithEvents inm_ServiceMeisyo As CustomControl.CustomTextBox
        Friend WithEvents lbl_number As System.Windows.Forms.Label
        Friend WithEvents lbl_Kensu As System.Windows.Forms.Label
        Friend WithEvents lbl_ServiceList As System.Windows.Forms.Label
        Friend WithEvents lbl_ServiceList_Tip As System.Windows.Forms.ToolTip
        Friend WithEvents lbl_RetrievalButton As System.Windows.Forms.Label
        Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    End Class
End Namespace
