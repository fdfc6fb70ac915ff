Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SyafukuKeigenControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SyafukuKeigenControl))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp_TKRiyosyaFtnGaku = New System.Windows.Forms.GroupBox()
        Me.lbl_RiyosyaFtnG = New System.Windows.Forms.Label()
        Me.lbl_TKRFTokuteiNyusyosya = New System.Windows.Forms.Label()
        Me.lbl_TKRFSyokuhiKyojuhi = New System.Windows.Forms.Label()
        Me.lbl_TKRFTsujoService = New System.Windows.Forms.Label()
        Me.inm_TKRFTokuteiNyusyosya = New CustomControl.CustomNumber()
        Me.inm_TKRFSyokuhiKyojuhi = New CustomControl.CustomNumber()
        Me.inm_TKRFTsujoService = New CustomControl.CustomNumber()
        Me.lbl_TKKTokuteiNyusyosya = New System.Windows.Forms.Label()
        Me.lbl_TKKSyokuhiKyojuhi = New System.Windows.Forms.Label()
        Me.lbl_TKKTsujoService = New System.Windows.Forms.Label()
        Me.lbl_HoubetsuNo21 = New System.Windows.Forms.Label()
        Me.lbl_HoubetsuNo10 = New System.Windows.Forms.Label()
        Me.grp_Hoken = New System.Windows.Forms.GroupBox()
        Me.icmb_HKSeikyuHokensyaIchiran = New CustomControl.CustomComboBox()
        Me.imsk_HKBiko = New CustomControl.CustomTextBox()
        Me.inm_HKKeigenRitsu = New CustomControl.CustomNumber()
        Me.lbl_HKKeigenRitsu = New System.Windows.Forms.Label()
        Me.lbl_HKBikou = New System.Windows.Forms.Label()
        Me.lbl_HKSeikyuHokensya = New System.Windows.Forms.Label()
        Me.lbl_Kigou1 = New System.Windows.Forms.Label()
        Me.grp_TsusyoKaigo = New System.Windows.Forms.GroupBox()
        Me.grp_TKKeigenGaku = New System.Windows.Forms.GroupBox()
        Me.icmb_Service = New CustomControl.CustomComboBox()
        Me.inm_TKKTokuteiNyusyosya = New CustomControl.CustomNumber()
        Me.inm_TKKSyokuhiKyojuhi = New CustomControl.CustomNumber()
        Me.inm_TKKTsujoService = New CustomControl.CustomNumber()
        Me.lbl_Service = New System.Windows.Forms.Label()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.spr_ReductionInfoList = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Down = New System.Windows.Forms.Button()
        Me.btn_Up = New System.Windows.Forms.Button()
        Me.ctrl_Title = New UI.Invoice.TitleControl()
        Me.ctrl_ScreenSwitchControl = New UI.Invoice.ScreenSwitchControl()
        Me.grp_TKRiyosyaFtnGaku.SuspendLayout()
        Me.grp_TsusyoKaigo.SuspendLayout()
        CType(Me.spr_ReductionInfoList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp_TKRiyosyaFtnGaku
        '
        Me.grp_TKRiyosyaFtnGaku.Controls.Add(Me.lbl_RiyosyaFtnG)
        Me.grp_TKRiyosyaFtnGaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TKRiyosyaFtnGaku.Location = New System.Drawing.Point(37, 63)
        Me.grp_TKRiyosyaFtnGaku.Name = "grp_TKRiyosyaFtnGaku"
        Me.grp_TKRiyosyaFtnGaku.Size = New System.Drawing.Size(270, 100)
        Me.grp_TKRiyosyaFtnGaku.TabIndex = 2
        Me.grp_TKRiyosyaFtnGaku.TabStop = False
        Me.grp_TKRiyosyaFtnGaku.Text = "利用者負担額"
        '
        'lbl_RiyosyaFtnG
        '
        Me.lbl_RiyosyaFtnG.BackColor = System.Drawing.Color.Lime
        Me.lbl_RiyosyaFtnG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_RiyosyaFtnG.ForeColor = System.Drawing.Color.Blue
        Me.lbl_RiyosyaFtnG.Location = New System.Drawing.Point(6, 0)
        Me.lbl_RiyosyaFtnG.Name = "lbl_RiyosyaFtnG"
        Me.lbl_RiyosyaFtnG.Size = New System.Drawing.Size(99, 20)
        Me.lbl_RiyosyaFtnG.TabIndex = 0
        Me.lbl_RiyosyaFtnG.Text = "利用者負担額"
        Me.lbl_RiyosyaFtnG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TKRFTokuteiNyusyosya
        '
        Me.lbl_TKRFTokuteiNyusyosya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKRFTokuteiNyusyosya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKRFTokuteiNyusyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKRFTokuteiNyusyosya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKRFTokuteiNyusyosya.Location = New System.Drawing.Point(70, 305)
        Me.lbl_TKRFTokuteiNyusyosya.Name = "lbl_TKRFTokuteiNyusyosya"
        Me.lbl_TKRFTokuteiNyusyosya.Size = New System.Drawing.Size(102, 20)
        Me.lbl_TKRFTokuteiNyusyosya.TabIndex = 4
        Me.lbl_TKRFTokuteiNyusyosya.Text = "特定入所者"
        Me.lbl_TKRFTokuteiNyusyosya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TKRFSyokuhiKyojuhi
        '
        Me.lbl_TKRFSyokuhiKyojuhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKRFSyokuhiKyojuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKRFSyokuhiKyojuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKRFSyokuhiKyojuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKRFSyokuhiKyojuhi.Location = New System.Drawing.Point(70, 283)
        Me.lbl_TKRFSyokuhiKyojuhi.Name = "lbl_TKRFSyokuhiKyojuhi"
        Me.lbl_TKRFSyokuhiKyojuhi.Size = New System.Drawing.Size(102, 20)
        Me.lbl_TKRFSyokuhiKyojuhi.TabIndex = 2
        Me.lbl_TKRFSyokuhiKyojuhi.Text = "食費・居住費"
        Me.lbl_TKRFSyokuhiKyojuhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TKRFTsujoService
        '
        Me.lbl_TKRFTsujoService.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKRFTsujoService.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKRFTsujoService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKRFTsujoService.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKRFTsujoService.Location = New System.Drawing.Point(70, 261)
        Me.lbl_TKRFTsujoService.Name = "lbl_TKRFTsujoService"
        Me.lbl_TKRFTsujoService.Size = New System.Drawing.Size(102, 20)
        Me.lbl_TKRFTsujoService.TabIndex = 0
        Me.lbl_TKRFTsujoService.Text = "通常サービス"
        Me.lbl_TKRFTsujoService.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_TKRFTokuteiNyusyosya
        '
        Me.inm_TKRFTokuteiNyusyosya.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TKRFTokuteiNyusyosya.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TKRFTokuteiNyusyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TKRFTokuteiNyusyosya.ForeColor = System.Drawing.Color.Black
        Me.inm_TKRFTokuteiNyusyosya.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TKRFTokuteiNyusyosya.IsHyouji = True
        Me.inm_TKRFTokuteiNyusyosya.Location = New System.Drawing.Point(173, 305)
        Me.inm_TKRFTokuteiNyusyosya.MaxLength = 8
        Me.inm_TKRFTokuteiNyusyosya.Name = "inm_TKRFTokuteiNyusyosya"
        Me.inm_TKRFTokuteiNyusyosya.NegativeColor = System.Drawing.Color.Red
        Me.inm_TKRFTokuteiNyusyosya.Size = New System.Drawing.Size(145, 20)
        Me.inm_TKRFTokuteiNyusyosya.TabIndex = 7
        Me.inm_TKRFTokuteiNyusyosya.Text = "0"
        Me.inm_TKRFTokuteiNyusyosya.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TKRFTokuteiNyusyosya.UseNegativeColor = True
        Me.inm_TKRFTokuteiNyusyosya.UseUporDown = False
        Me.inm_TKRFTokuteiNyusyosya.ValueSign = CustomControl.CustomNumber.DataType.PlusNumber
        '
        'inm_TKRFSyokuhiKyojuhi
        '
        Me.inm_TKRFSyokuhiKyojuhi.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TKRFSyokuhiKyojuhi.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TKRFSyokuhiKyojuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TKRFSyokuhiKyojuhi.ForeColor = System.Drawing.Color.Black
        Me.inm_TKRFSyokuhiKyojuhi.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TKRFSyokuhiKyojuhi.IsHyouji = True
        Me.inm_TKRFSyokuhiKyojuhi.Location = New System.Drawing.Point(173, 283)
        Me.inm_TKRFSyokuhiKyojuhi.MaxLength = 8
        Me.inm_TKRFSyokuhiKyojuhi.Name = "inm_TKRFSyokuhiKyojuhi"
        Me.inm_TKRFSyokuhiKyojuhi.NegativeColor = System.Drawing.Color.Red
        Me.inm_TKRFSyokuhiKyojuhi.Size = New System.Drawing.Size(145, 20)
        Me.inm_TKRFSyokuhiKyojuhi.TabIndex = 6
        Me.inm_TKRFSyokuhiKyojuhi.Text = "0"
        Me.inm_TKRFSyokuhiKyojuhi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TKRFSyokuhiKyojuhi.UseNegativeColor = True
        Me.inm_TKRFSyokuhiKyojuhi.UseUporDown = False
        Me.inm_TKRFSyokuhiKyojuhi.ValueSign = CustomControl.CustomNumber.DataType.PlusNumber
        '
        'inm_TKRFTsujoService
        '
        Me.inm_TKRFTsujoService.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TKRFTsujoService.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TKRFTsujoService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TKRFTsujoService.ForeColor = System.Drawing.Color.Black
        Me.inm_TKRFTsujoService.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TKRFTsujoService.IsHyouji = True
        Me.inm_TKRFTsujoService.Location = New System.Drawing.Point(173, 261)
        Me.inm_TKRFTsujoService.MaxLength = 8
        Me.inm_TKRFTsujoService.Name = "inm_TKRFTsujoService"
        Me.inm_TKRFTsujoService.NegativeColor = System.Drawing.Color.Red
        Me.inm_TKRFTsujoService.Size = New System.Drawing.Size(145, 20)
        Me.inm_TKRFTsujoService.TabIndex = 5
        Me.inm_TKRFTsujoService.Text = "0"
        Me.inm_TKRFTsujoService.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TKRFTsujoService.UseNegativeColor = True
        Me.inm_TKRFTsujoService.UseUporDown = False
        Me.inm_TKRFTsujoService.ValueSign = CustomControl.CustomNumber.DataType.PlusNumber
        '
        'lbl_TKKTokuteiNyusyosya
        '
        Me.lbl_TKKTokuteiNyusyosya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKKTokuteiNyusyosya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKKTokuteiNyusyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKKTokuteiNyusyosya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKKTokuteiNyusyosya.Location = New System.Drawing.Point(354, 305)
        Me.lbl_TKKTokuteiNyusyosya.Name = "lbl_TKKTokuteiNyusyosya"
        Me.lbl_TKKTokuteiNyusyosya.Size = New System.Drawing.Size(102, 20)
        Me.lbl_TKKTokuteiNyusyosya.TabIndex = 4
        Me.lbl_TKKTokuteiNyusyosya.Text = "特定入所者"
        Me.lbl_TKKTokuteiNyusyosya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TKKSyokuhiKyojuhi
        '
        Me.lbl_TKKSyokuhiKyojuhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKKSyokuhiKyojuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKKSyokuhiKyojuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKKSyokuhiKyojuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKKSyokuhiKyojuhi.Location = New System.Drawing.Point(354, 283)
        Me.lbl_TKKSyokuhiKyojuhi.Name = "lbl_TKKSyokuhiKyojuhi"
        Me.lbl_TKKSyokuhiKyojuhi.Size = New System.Drawing.Size(102, 20)
        Me.lbl_TKKSyokuhiKyojuhi.TabIndex = 2
        Me.lbl_TKKSyokuhiKyojuhi.Text = "食費・居住費"
        Me.lbl_TKKSyokuhiKyojuhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TKKTsujoService
        '
        Me.lbl_TKKTsujoService.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TKKTsujoService.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TKKTsujoService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TKKTsujoService.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TKKTsujoService.Location = New System.Drawing.Point(354, 261)
        Me.lbl_TKKTsujoService.Name = "lbl_TKKTsujoService"
        Me.lbl_TKKTsujoService.Size = New System.Drawing.Size(102, 20)
        Me.lbl_TKKTsujoService.TabIndex = 0
        Me.lbl_TKKTsujoService.Text = "通常サービス"
        Me.lbl_TKKTsujoService.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HoubetsuNo21
        '
        Me.lbl_HoubetsuNo21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoubetsuNo21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoubetsuNo21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoubetsuNo21.Location = New System.Drawing.Point(348, 401)
        Me.lbl_HoubetsuNo21.Name = "lbl_HoubetsuNo21"
        Me.lbl_HoubetsuNo21.Size = New System.Drawing.Size(288, 20)
        Me.lbl_HoubetsuNo21.TabIndex = 21
        Me.lbl_HoubetsuNo21.Text = "軽減額"
        Me.lbl_HoubetsuNo21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HoubetsuNo10
        '
        Me.lbl_HoubetsuNo10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoubetsuNo10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoubetsuNo10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoubetsuNo10.ForeColor = System.Drawing.Color.Black
        Me.lbl_HoubetsuNo10.Location = New System.Drawing.Point(58, 401)
        Me.lbl_HoubetsuNo10.Name = "lbl_HoubetsuNo10"
        Me.lbl_HoubetsuNo10.Size = New System.Drawing.Size(290, 20)
        Me.lbl_HoubetsuNo10.TabIndex = 20
        Me.lbl_HoubetsuNo10.Text = "利用者負担額"
        Me.lbl_HoubetsuNo10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_Hoken
        '
        Me.grp_Hoken.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Hoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Hoken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Hoken.Location = New System.Drawing.Point(21, 69)
        Me.grp_Hoken.Name = "grp_Hoken"
        Me.grp_Hoken.Size = New System.Drawing.Size(631, 98)
        Me.grp_Hoken.TabIndex = 11
        Me.grp_Hoken.TabStop = False
        Me.grp_Hoken.Text = "保険者情報"
        '
        'icmb_HKSeikyuHokensyaIchiran
        '
        Me.icmb_HKSeikyuHokensyaIchiran.AllowSpace = CustomControl.CustomComboBox.DataType.AlphaKana
        Me.icmb_HKSeikyuHokensyaIchiran.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_HKSeikyuHokensyaIchiran.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_HKSeikyuHokensyaIchiran.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_HKSeikyuHokensyaIchiran.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_HKSeikyuHokensyaIchiran.FormattingEnabled = True
        Me.icmb_HKSeikyuHokensyaIchiran.IntegralHeight = False
        Me.icmb_HKSeikyuHokensyaIchiran.Location = New System.Drawing.Point(145, 90)
        Me.icmb_HKSeikyuHokensyaIchiran.Name = "icmb_HKSeikyuHokensyaIchiran"
        Me.icmb_HKSeikyuHokensyaIchiran.Size = New System.Drawing.Size(269, 21)
        Me.icmb_HKSeikyuHokensyaIchiran.SubItems = CType(resources.GetObject("icmb_HKSeikyuHokensyaIchiran.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_HKSeikyuHokensyaIchiran.TabIndex = 1
        '
        'imsk_HKBiko
        '
        Me.imsk_HKBiko.AllowSpace = CustomControl.CustomTextBox.DataType.Symbol
        Me.imsk_HKBiko.Canhyphen = False
        Me.imsk_HKBiko.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.imsk_HKBiko.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imsk_HKBiko.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.imsk_HKBiko.Format = "HK"
        Me.imsk_HKBiko.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.imsk_HKBiko.Location = New System.Drawing.Point(145, 134)
        Me.imsk_HKBiko.MaxLength = 20
        Me.imsk_HKBiko.Name = "imsk_HKBiko"
        Me.imsk_HKBiko.Size = New System.Drawing.Size(217, 20)
        Me.imsk_HKBiko.TabIndex = 3
        '
        'inm_HKKeigenRitsu
        '
        Me.inm_HKKeigenRitsu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_HKKeigenRitsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HKKeigenRitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HKKeigenRitsu.ForeColor = System.Drawing.Color.Black
        Me.inm_HKKeigenRitsu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HKKeigenRitsu.IsHyouji = True
        Me.inm_HKKeigenRitsu.Location = New System.Drawing.Point(145, 112)
        Me.inm_HKKeigenRitsu.MaxLength = 4
        Me.inm_HKKeigenRitsu.Name = "inm_HKKeigenRitsu"
        Me.inm_HKKeigenRitsu.NegativeColor = System.Drawing.Color.Empty
        Me.inm_HKKeigenRitsu.Size = New System.Drawing.Size(52, 20)
        Me.inm_HKKeigenRitsu.TabIndex = 2
        Me.inm_HKKeigenRitsu.Text = "0"
        Me.inm_HKKeigenRitsu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HKKeigenRitsu.TextFormat = CustomControl.CustomNumber.DataFormat.TheousandDigit
        Me.inm_HKKeigenRitsu.UseNegativeColor = True
        Me.inm_HKKeigenRitsu.ValueSign = CustomControl.CustomNumber.DataType.PlusNumber
        '
        'lbl_HKKeigenRitsu
        '
        Me.lbl_HKKeigenRitsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HKKeigenRitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HKKeigenRitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HKKeigenRitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HKKeigenRitsu.Location = New System.Drawing.Point(42, 112)
        Me.lbl_HKKeigenRitsu.Name = "lbl_HKKeigenRitsu"
        Me.lbl_HKKeigenRitsu.Size = New System.Drawing.Size(102, 20)
        Me.lbl_HKKeigenRitsu.TabIndex = 2
        Me.lbl_HKKeigenRitsu.Text = "軽減率"
        Me.lbl_HKKeigenRitsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HKBikou
        '
        Me.lbl_HKBikou.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HKBikou.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HKBikou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HKBikou.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HKBikou.Location = New System.Drawing.Point(42, 134)
        Me.lbl_HKBikou.Name = "lbl_HKBikou"
        Me.lbl_HKBikou.Size = New System.Drawing.Size(102, 20)
        Me.lbl_HKBikou.TabIndex = 5
        Me.lbl_HKBikou.Text = "備考"
        Me.lbl_HKBikou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HKSeikyuHokensya
        '
        Me.lbl_HKSeikyuHokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HKSeikyuHokensya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HKSeikyuHokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HKSeikyuHokensya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HKSeikyuHokensya.Location = New System.Drawing.Point(42, 90)
        Me.lbl_HKSeikyuHokensya.Name = "lbl_HKSeikyuHokensya"
        Me.lbl_HKSeikyuHokensya.Size = New System.Drawing.Size(102, 20)
        Me.lbl_HKSeikyuHokensya.TabIndex = 0
        Me.lbl_HKSeikyuHokensya.Text = "請求先保険者"
        Me.lbl_HKSeikyuHokensya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigou1
        '
        Me.lbl_Kigou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigou1.Location = New System.Drawing.Point(202, 114)
        Me.lbl_Kigou1.Name = "lbl_Kigou1"
        Me.lbl_Kigou1.Size = New System.Drawing.Size(20, 17)
        Me.lbl_Kigou1.TabIndex = 4
        Me.lbl_Kigou1.Text = "％"
        Me.lbl_Kigou1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_TsusyoKaigo
        '
        Me.grp_TsusyoKaigo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TsusyoKaigo.Controls.Add(Me.grp_TKRiyosyaFtnGaku)
        Me.grp_TsusyoKaigo.Controls.Add(Me.grp_TKKeigenGaku)
        Me.grp_TsusyoKaigo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_TsusyoKaigo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TsusyoKaigo.Location = New System.Drawing.Point(21, 176)
        Me.grp_TsusyoKaigo.Name = "grp_TsusyoKaigo"
        Me.grp_TsusyoKaigo.Size = New System.Drawing.Size(631, 176)
        Me.grp_TsusyoKaigo.TabIndex = 12
        Me.grp_TsusyoKaigo.TabStop = False
        Me.grp_TsusyoKaigo.Text = "サービス種類情報"
        '
        'grp_TKKeigenGaku
        '
        Me.grp_TKKeigenGaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TKKeigenGaku.Location = New System.Drawing.Point(321, 63)
        Me.grp_TKKeigenGaku.Name = "grp_TKKeigenGaku"
        Me.grp_TKKeigenGaku.Size = New System.Drawing.Size(270, 100)
        Me.grp_TKKeigenGaku.TabIndex = 3
        Me.grp_TKKeigenGaku.TabStop = False
        Me.grp_TKKeigenGaku.Text = "軽減額"
        '
        'icmb_Service
        '
        Me.icmb_Service.AllowSpace = CustomControl.CustomComboBox.DataType.AlphaKana
        Me.icmb_Service.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Service.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Service.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Service.FormattingEnabled = True
        Me.icmb_Service.IntegralHeight = False
        Me.icmb_Service.Location = New System.Drawing.Point(145, 203)
        Me.icmb_Service.Name = "icmb_Service"
        Me.icmb_Service.Size = New System.Drawing.Size(210, 21)
        Me.icmb_Service.SubItems = CType(resources.GetObject("icmb_Service.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Service.TabIndex = 4
        '
        'inm_TKKTokuteiNyusyosya
        '
        Me.inm_TKKTokuteiNyusyosya.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TKKTokuteiNyusyosya.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TKKTokuteiNyusyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TKKTokuteiNyusyosya.ForeColor = System.Drawing.Color.Black
        Me.inm_TKKTokuteiNyusyosya.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TKKTokuteiNyusyosya.IsHyouji = True
        Me.inm_TKKTokuteiNyusyosya.Location = New System.Drawing.Point(457, 305)
        Me.inm_TKKTokuteiNyusyosya.MaxLength = 8
        Me.inm_TKKTokuteiNyusyosya.Name = "inm_TKKTokuteiNyusyosya"
        Me.inm_TKKTokuteiNyusyosya.NegativeColor = System.Drawing.Color.Red
        Me.inm_TKKTokuteiNyusyosya.Size = New System.Drawing.Size(145, 20)
        Me.inm_TKKTokuteiNyusyosya.TabIndex = 10
        Me.inm_TKKTokuteiNyusyosya.Text = "0"
        Me.inm_TKKTokuteiNyusyosya.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TKKTokuteiNyusyosya.UseNegativeColor = True
        Me.inm_TKKTokuteiNyusyosya.UseUporDown = False
        Me.inm_TKKTokuteiNyusyosya.ValueSign = CustomControl.CustomNumber.DataType.PlusNumber
        '
        'inm_TKKSyokuhiKyojuhi
        '
        Me.inm_TKKSyokuhiKyojuhi.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TKKSyokuhiKyojuhi.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TKKSyokuhiKyojuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TKKSyokuhiKyojuhi.ForeColor = System.Drawing.Color.Black
        Me.inm_TKKSyokuhiKyojuhi.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TKKSyokuhiKyojuhi.IsHyouji = True
        Me.inm_TKKSyokuhiKyojuhi.Location = New System.Drawing.Point(457, 283)
        Me.inm_TKKSyokuhiKyojuhi.MaxLength = 8
        Me.inm_TKKSyokuhiKyojuhi.Name = "inm_TKKSyokuhiKyojuhi"
        Me.inm_TKKSyokuhiKyojuhi.NegativeColor = System.Drawing.Color.Red
        Me.inm_TKKSyokuhiKyojuhi.Size = New System.Drawing.Size(145, 20)
        Me.inm_TKKSyokuhiKyojuhi.TabIndex = 9
        Me.inm_TKKSyokuhiKyojuhi.Text = "0"
        Me.inm_TKKSyokuhiKyojuhi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TKKSyokuhiKyojuhi.UseNegativeColor = True
        Me.inm_TKKSyokuhiKyojuhi.UseUporDown = False
        Me.inm_TKKSyokuhiKyojuhi.ValueSign = CustomControl.CustomNumber.DataType.PlusNumber
        '
        'inm_TKKTsujoService
        '
        Me.inm_TKKTsujoService.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TKKTsujoService.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TKKTsujoService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TKKTsujoService.ForeColor = System.Drawing.Color.Black
        Me.inm_TKKTsujoService.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TKKTsujoService.IsHyouji = True
        Me.inm_TKKTsujoService.Location = New System.Drawing.Point(457, 261)
        Me.inm_TKKTsujoService.MaxLength = 8
        Me.inm_TKKTsujoService.Name = "inm_TKKTsujoService"
        Me.inm_TKKTsujoService.NegativeColor = System.Drawing.Color.Red
        Me.inm_TKKTsujoService.Size = New System.Drawing.Size(145, 20)
        Me.inm_TKKTsujoService.TabIndex = 8
        Me.inm_TKKTsujoService.Text = "0"
        Me.inm_TKKTsujoService.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TKKTsujoService.UseNegativeColor = True
        Me.inm_TKKTsujoService.UseUporDown = False
        Me.inm_TKKTsujoService.ValueSign = CustomControl.CustomNumber.DataType.PlusNumber
        '
        'lbl_Service
        '
        Me.lbl_Service.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Service.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Service.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Service.Location = New System.Drawing.Point(42, 204)
        Me.lbl_Service.Name = "lbl_Service"
        Me.lbl_Service.Size = New System.Drawing.Size(102, 20)
        Me.lbl_Service.TabIndex = 0
        Me.lbl_Service.Text = "サービス種類"
        Me.lbl_Service.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Delete
        '
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete.Location = New System.Drawing.Point(528, 361)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(100, 30)
        Me.btn_Delete.TabIndex = 14
        Me.btn_Delete.Text = "行削除"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(10, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 34)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "請求明細書"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spr_ReductionInfoList
        '
        Me.spr_ReductionInfoList.AllowUserToAddRows = False
        Me.spr_ReductionInfoList.AllowUserToDeleteRows = False
        Me.spr_ReductionInfoList.AllowUserToResizeColumns = False
        Me.spr_ReductionInfoList.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_ReductionInfoList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.spr_ReductionInfoList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_ReductionInfoList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_ReductionInfoList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_ReductionInfoList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.spr_ReductionInfoList.ColumnHeadersHeight = 22
        Me.spr_ReductionInfoList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_ReductionInfoList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.spr_ReductionInfoList.EnableHeadersVisualStyles = False
        Me.spr_ReductionInfoList.Location = New System.Drawing.Point(22, 421)
        Me.spr_ReductionInfoList.MultiSelect = False
        Me.spr_ReductionInfoList.Name = "spr_ReductionInfoList"
        Me.spr_ReductionInfoList.ReadOnly = True
        Me.spr_ReductionInfoList.RowHeadersVisible = False
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_ReductionInfoList.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.spr_ReductionInfoList.RowTemplate.Height = 21
        Me.spr_ReductionInfoList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_ReductionInfoList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_ReductionInfoList.Size = New System.Drawing.Size(630, 213)
        Me.spr_ReductionInfoList.StandardTab = True
        Me.spr_ReductionInfoList.TabIndex = 12
        '
        'Column1
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column1.HeaderText = "ｺｰﾄﾞ"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 35
        '
        'Column2
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle18.Format = "##,###,##0"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column2.HeaderText = "通常サービス"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle19.Format = "##,###,##0"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column3.HeaderText = "食費・居住費"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column4
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle20.Format = "##,###,##0"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column4.HeaderText = "特定入所者"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 90
        '
        'Column5
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle21.Format = "##,###,##0"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column5.HeaderText = "通常サービス"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column6
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle22.Format = "##,###,##0"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column6.HeaderText = "食費・居住費"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column7
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle23.Format = "##,###,##0"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column7.HeaderText = "特定入所者"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 90
        '
        'Column8
        '
        Me.Column8.HeaderText = "Column8"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Visible = False
        '
        'btn_Down
        '
        Me.btn_Down.BackColor = System.Drawing.Color.Transparent
        Me.btn_Down.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Down.Image = Global.My.Resources.Resources.btn_down_touroku
        Me.btn_Down.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Down.Location = New System.Drawing.Point(192, 361)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(113, 30)
        Me.btn_Down.TabIndex = 11
        Me.btn_Down.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Down.UseVisualStyleBackColor = False
        '
        'btn_Up
        '
        Me.btn_Up.BackColor = System.Drawing.Color.Transparent
        Me.btn_Up.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Up.Image = Global.My.Resources.Resources.btn_up_syusei
        Me.btn_Up.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.Location = New System.Drawing.Point(331, 361)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(113, 30)
        Me.btn_Up.TabIndex = 13
        Me.btn_Up.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.UseVisualStyleBackColor = False
        '
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_Title.Location = New System.Drawing.Point(171, 26)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(862, 34)
        Me.ctrl_Title.TabIndex = 18
        Me.ctrl_Title.TabStop = False
        '
        'ctrl_ScreenSwitchControl
        '
        Me.ctrl_ScreenSwitchControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_ScreenSwitchControl.btn_EndEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_KinkyuEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_KinkyuVisible = False
        Me.ctrl_ScreenSwitchControl.btn_NextEnabled = False
        Me.ctrl_ScreenSwitchControl.btn_TokuteiEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoVisible = False
        Me.ctrl_ScreenSwitchControl.btn_TokuteiVisible = False
        Me.ctrl_ScreenSwitchControl.CurrentMode = Business.PageMode.Creation
        Me.ctrl_ScreenSwitchControl.lab_gamenInfoVisible = False
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(890, 46)
        Me.ctrl_ScreenSwitchControl.MaxPage = CType(4, Short)
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = UI.Invoice.ScreenSwitchControl.ScreenType.Syafuku
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(173, 593)
        Me.ctrl_ScreenSwitchControl.StyleNo = ""
        Me.ctrl_ScreenSwitchControl.TabIndex = 15
        '
        'SyafukuKeigenControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.inm_TKKTokuteiNyusyosya)
        Me.Controls.Add(Me.lbl_TKRFTokuteiNyusyosya)
        Me.Controls.Add(Me.lbl_TKKTokuteiNyusyosya)
        Me.Controls.Add(Me.icmb_Service)
        Me.Controls.Add(Me.inm_TKKSyokuhiKyojuhi)
        Me.Controls.Add(Me.lbl_TKRFSyokuhiKyojuhi)
        Me.Controls.Add(Me.lbl_TKKSyokuhiKyojuhi)
        Me.Controls.Add(Me.inm_TKKTsujoService)
        Me.Controls.Add(Me.icmb_HKSeikyuHokensyaIchiran)
        Me.Controls.Add(Me.lbl_TKKTsujoService)
        Me.Controls.Add(Me.lbl_TKRFTsujoService)
        Me.Controls.Add(Me.inm_TKRFTokuteiNyusyosya)
        Me.Controls.Add(Me.spr_ReductionInfoList)
        Me.Controls.Add(Me.inm_TKRFSyokuhiKyojuhi)
        Me.Controls.Add(Me.imsk_HKBiko)
        Me.Controls.Add(Me.inm_TKRFTsujoService)
        Me.Controls.Add(Me.lbl_Service)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.inm_HKKeigenRitsu)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.lbl_HKKeigenRitsu)
        Me.Controls.Add(Me.lbl_HKBikou)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbl_HKSeikyuHokensya)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.lbl_Kigou1)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Controls.Add(Me.lbl_HoubetsuNo21)
        Me.Controls.Add(Me.lbl_HoubetsuNo10)
        Me.Controls.Add(Me.grp_Hoken)
        Me.Controls.Add(Me.grp_TsusyoKaigo)
        Me.Controls.Add(Me.btn_Delete)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "SyafukuKeigenControl"
        Me.Size = New System.Drawing.Size(1060, 650)
        Me.grp_TKRiyosyaFtnGaku.ResumeLayout(False)
        Me.grp_TsusyoKaigo.ResumeLayout(False)
        CType(Me.spr_ReductionInfoList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grp_TKRiyosyaFtnGaku As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_TKRFTokuteiNyusyosya As System.Windows.Forms.Label
    Friend WithEvents lbl_TKRFSyokuhiKyojuhi As System.Windows.Forms.Label
    Friend WithEvents lbl_TKRFTsujoService As System.Windows.Forms.Label
    Friend WithEvents ctrl_Title As UI.Invoice.TitleControl
    Friend WithEvents lbl_TKKTokuteiNyusyosya As System.Windows.Forms.Label
    Friend WithEvents lbl_TKKSyokuhiKyojuhi As System.Windows.Forms.Label
    Friend WithEvents lbl_TKKTsujoService As System.Windows.Forms.Label
    Friend WithEvents ctrl_ScreenSwitchControl As UI.Invoice.ScreenSwitchControl
    Friend WithEvents lbl_HoubetsuNo21 As System.Windows.Forms.Label
    Friend WithEvents lbl_HoubetsuNo10 As System.Windows.Forms.Label
    Friend WithEvents grp_Hoken As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_HKKeigenRitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_HKBikou As System.Windows.Forms.Label
    Friend WithEvents lbl_HKSeikyuHokensya As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigou1 As System.Windows.Forms.Label
    Friend WithEvents grp_TsusyoKaigo As System.Windows.Forms.GroupBox
    Friend WithEvents grp_TKKeigenGaku As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Service As System.Windows.Forms.Label
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Public Sub New()
        InitializeComponent()
    End Sub
    Friend WithEvents lbl_RiyosyaFtnG As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spr_ReductionInfoList As System.Windows.Forms.DataGridView
    Friend WithEvents icmb_HKSeikyuHokensyaIchiran As CustomControl.CustomComboBox
    Friend WithEvents icmb_Service As CustomControl.CustomComboBox
    Friend WithEvents inm_TKRFSyokuhiKyojuhi As CustomControl.CustomNumber
    Friend WithEvents inm_TKRFTokuteiNyusyosya As CustomControl.CustomNumber
    Friend WithEvents inm_TKKTsujoService As CustomControl.CustomNumber
    Friend WithEvents inm_TKKSyokuhiKyojuhi As CustomControl.CustomNumber
    Friend WithEvents inm_TKKTokuteiNyusyosya As CustomControl.CustomNumber
    Friend WithEvents imsk_HKBiko As CustomControl.CustomTextBox
    Friend WithEvents inm_TKRFTsujoService As CustomControl.CustomNumber
    Friend WithEvents inm_HKKeigenRitsu As CustomControl.CustomNumber
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Up As System.Windows.Forms.Button

End Class
End Namespace
