Namespace UI.Invoice
Partial Class TokuteiNyusyosyaForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbl_GokeiHobetsu3 = New System.Windows.Forms.Label()
        Me.lbl_GokeiHobetsu1 = New System.Windows.Forms.Label()
        Me.lbl_GokeiHobetsu2 = New System.Windows.Forms.Label()
        Me.lbl_Kigo1 = New System.Windows.Forms.Label()
        Me.lbl_HiyoGaku = New System.Windows.Forms.Label()
        Me.lbl_Kigo5 = New System.Windows.Forms.Label()
        Me.lbl_GokeiHnninFtnGk1 = New System.Windows.Forms.Label()
        Me.lbl_GokeiHnninFtnGk2 = New System.Windows.Forms.Label()
        Me.lbl_HokenSeikyu = New System.Windows.Forms.Label()
        Me.lbl_Kigo2 = New System.Windows.Forms.Label()
        Me.lbl_Kigo3 = New System.Windows.Forms.Label()
        Me.grp_TNKSGoukei = New System.Windows.Forms.GroupBox()
        Me.inm_HokenSeikyuGaku = New CustomControl.CustomNumber()
        Me.inm_HiyoGaku = New CustomControl.CustomNumber()
        Me.lbl_Line2 = New System.Windows.Forms.Label()
        Me.lbl_Kigo4 = New System.Windows.Forms.Label()
        Me.lbl_GokeiHnninFtnGk3 = New System.Windows.Forms.Label()
        Me.lbl_Line3 = New System.Windows.Forms.Label()
        Me.lbl_Kigo6 = New System.Windows.Forms.Label()
        Me.lbl_RiyosyaFtn = New System.Windows.Forms.Label()
        Me.inm_GokeiHobetsu2 = New CustomControl.CustomNumber()
        Me.inm_GokeiHobetsu5 = New CustomControl.CustomNumber()
        Me.inm_GokeiHobetsu3 = New CustomControl.CustomNumber()
        Me.inm_GokeiHobetsu6 = New CustomControl.CustomNumber()
        Me.inm_GokeiHnninFtnGk1 = New CustomControl.CustomNumber()
        Me.inm_GokeiHnninFtnGk2 = New CustomControl.CustomNumber()
        Me.inm_GokeiHnninFtnGk3 = New CustomControl.CustomNumber()
        Me.inm_GokeiHnninFtnGk4 = New CustomControl.CustomNumber()
        Me.inm_GokeiHnninFtnGk5 = New CustomControl.CustomNumber()
        Me.inm_GokeiHnninFtnGk6 = New CustomControl.CustomNumber()
        Me.inm_HokenSeikyuGaku1 = New CustomControl.CustomNumber()
        Me.inm_HiyoGaku1 = New CustomControl.CustomNumber()
        Me.inm_RiyosyaFtn = New CustomControl.CustomNumber()
        Me.inm_GokeiHobetsu1 = New CustomControl.CustomNumber()
        Me.inm_GokeiHobetsu4 = New CustomControl.CustomNumber()
        Me.inm_RiyosyaFtn1 = New CustomControl.CustomNumber()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.btn_AutoCreate = New System.Windows.Forms.Button()
        Me.btn_Back = New System.Windows.Forms.Button()
        Me.grp_TNNyuryoku = New System.Windows.Forms.GroupBox()
        Me.lbl_ServiceCodeItem = New System.Windows.Forms.Label()
        Me.lbl_KohiDaysuu = New System.Windows.Forms.Label()
        Me.lbl_TeikyoDaysuu = New System.Windows.Forms.Label()
        Me.lbl_FtnGendoGaku = New System.Windows.Forms.Label()
        Me.lbl_HiyoTnk = New System.Windows.Forms.Label()
        Me.lbl_ServiceCode = New System.Windows.Forms.Label()
        Me.lbl_Hobetsu3 = New System.Windows.Forms.Label()
        Me.lbl_Hobetsu1 = New System.Windows.Forms.Label()
        Me.lbl_Hobetsu2 = New System.Windows.Forms.Label()
        Me.inm_HiyoTnk = New CustomControl.CustomNumber()
        Me.inm_HiyoTnk1 = New CustomControl.CustomNumber()
        Me.inm_FtnGendoGaku = New CustomControl.CustomNumber()
        Me.inm_FtnGendoGaku1 = New CustomControl.CustomNumber()
        Me.inm_Kohi3 = New CustomControl.CustomNumber()
        Me.inm_Kohi6 = New CustomControl.CustomNumber()
        Me.inm_Kohi2 = New CustomControl.CustomNumber()
        Me.inm_Kohi5 = New CustomControl.CustomNumber()
        Me.inm_Kohi1 = New CustomControl.CustomNumber()
        Me.inm_Kohi4 = New CustomControl.CustomNumber()
        Me.inm_TeikyoDaysuu = New CustomControl.CustomNumber()
        Me.inm_TeikyoDaysuu1 = New CustomControl.CustomNumber()
        Me.lbl_ServiceName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_Number = New System.Windows.Forms.Label()
        Me.lbl_HokenGaku = New System.Windows.Forms.Label()
        Me.grp_TNIchiran = New System.Windows.Forms.GroupBox()
        Me.lbl_Kensu = New System.Windows.Forms.Label()
        Me.lbl_IchiranHobetsu3 = New System.Windows.Forms.Label()
        Me.lbl_IchiranHobetsu1 = New System.Windows.Forms.Label()
        Me.lbl_IchiranHobetsu2 = New System.Windows.Forms.Label()
        Me.btn_KingakuHosei = New System.Windows.Forms.Button()
        Me.spr_TNIchiran = New System.Windows.Forms.DataGridView()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_RowDelete = New System.Windows.Forms.Button()
        Me.spr_ServiceList = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Up = New System.Windows.Forms.Button()
        Me.btn_Down = New System.Windows.Forms.Button()
        Me.btn_Right = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TitleControl1 = New UI.Invoice.TitleControl()
        Me.mnu_Manual = New System.Windows.Forms.ToolStripMenuItem()
        Me.grp_TNKSGoukei.SuspendLayout()
        Me.grp_TNNyuryoku.SuspendLayout()
        Me.grp_TNIchiran.SuspendLayout()
        CType(Me.spr_TNIchiran, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_GokeiHobetsu3
        '
        Me.lbl_GokeiHobetsu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GokeiHobetsu3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GokeiHobetsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GokeiHobetsu3.Location = New System.Drawing.Point(493, 21)
        Me.lbl_GokeiHobetsu3.Name = "lbl_GokeiHobetsu3"
        Me.lbl_GokeiHobetsu3.Size = New System.Drawing.Size(80, 21)
        Me.lbl_GokeiHobetsu3.TabIndex = 0
        Me.lbl_GokeiHobetsu3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_GokeiHobetsu1
        '
        Me.lbl_GokeiHobetsu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GokeiHobetsu1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GokeiHobetsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GokeiHobetsu1.Location = New System.Drawing.Point(331, 21)
        Me.lbl_GokeiHobetsu1.Name = "lbl_GokeiHobetsu1"
        Me.lbl_GokeiHobetsu1.Size = New System.Drawing.Size(80, 21)
        Me.lbl_GokeiHobetsu1.TabIndex = 0
        Me.lbl_GokeiHobetsu1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_GokeiHobetsu2
        '
        Me.lbl_GokeiHobetsu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GokeiHobetsu2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GokeiHobetsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GokeiHobetsu2.Location = New System.Drawing.Point(412, 21)
        Me.lbl_GokeiHobetsu2.Name = "lbl_GokeiHobetsu2"
        Me.lbl_GokeiHobetsu2.Size = New System.Drawing.Size(80, 21)
        Me.lbl_GokeiHobetsu2.TabIndex = 0
        Me.lbl_GokeiHobetsu2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo1
        '
        Me.lbl_Kigo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo1.Location = New System.Drawing.Point(162, 45)
        Me.lbl_Kigo1.Name = "lbl_Kigo1"
        Me.lbl_Kigo1.Size = New System.Drawing.Size(14, 16)
        Me.lbl_Kigo1.TabIndex = 2
        Me.lbl_Kigo1.Text = "≧"
        Me.lbl_Kigo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HiyoGaku
        '
        Me.lbl_HiyoGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HiyoGaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HiyoGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HiyoGaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HiyoGaku.Location = New System.Drawing.Point(78, 21)
        Me.lbl_HiyoGaku.Name = "lbl_HiyoGaku"
        Me.lbl_HiyoGaku.Size = New System.Drawing.Size(68, 21)
        Me.lbl_HiyoGaku.TabIndex = 0
        Me.lbl_HiyoGaku.Text = "費用額"
        Me.lbl_HiyoGaku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo5
        '
        Me.lbl_Kigo5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo5.Location = New System.Drawing.Point(526, 65)
        Me.lbl_Kigo5.Name = "lbl_Kigo5"
        Me.lbl_Kigo5.Size = New System.Drawing.Size(13, 13)
        Me.lbl_Kigo5.TabIndex = 19
        Me.lbl_Kigo5.Text = "＋"
        Me.lbl_Kigo5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_GokeiHnninFtnGk1
        '
        Me.lbl_GokeiHnninFtnGk1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GokeiHnninFtnGk1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GokeiHnninFtnGk1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GokeiHnninFtnGk1.Location = New System.Drawing.Point(331, 79)
        Me.lbl_GokeiHnninFtnGk1.Name = "lbl_GokeiHnninFtnGk1"
        Me.lbl_GokeiHnninFtnGk1.Size = New System.Drawing.Size(80, 21)
        Me.lbl_GokeiHnninFtnGk1.TabIndex = 0
        Me.lbl_GokeiHnninFtnGk1.Text = "本人負担額"
        Me.lbl_GokeiHnninFtnGk1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_GokeiHnninFtnGk2
        '
        Me.lbl_GokeiHnninFtnGk2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GokeiHnninFtnGk2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GokeiHnninFtnGk2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GokeiHnninFtnGk2.Location = New System.Drawing.Point(412, 79)
        Me.lbl_GokeiHnninFtnGk2.Name = "lbl_GokeiHnninFtnGk2"
        Me.lbl_GokeiHnninFtnGk2.Size = New System.Drawing.Size(80, 21)
        Me.lbl_GokeiHnninFtnGk2.TabIndex = 0
        Me.lbl_GokeiHnninFtnGk2.Text = "本人負担額"
        Me.lbl_GokeiHnninFtnGk2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HokenSeikyu
        '
        Me.lbl_HokenSeikyu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HokenSeikyu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HokenSeikyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HokenSeikyu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HokenSeikyu.Location = New System.Drawing.Point(189, 21)
        Me.lbl_HokenSeikyu.Name = "lbl_HokenSeikyu"
        Me.lbl_HokenSeikyu.Size = New System.Drawing.Size(80, 21)
        Me.lbl_HokenSeikyu.TabIndex = 0
        Me.lbl_HokenSeikyu.Text = "保険請求額"
        Me.lbl_HokenSeikyu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo2
        '
        Me.lbl_Kigo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo2.Location = New System.Drawing.Point(287, 45)
        Me.lbl_Kigo2.Name = "lbl_Kigo2"
        Me.lbl_Kigo2.Size = New System.Drawing.Size(13, 16)
        Me.lbl_Kigo2.TabIndex = 5
        Me.lbl_Kigo2.Text = "＋"
        Me.lbl_Kigo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo3
        '
        Me.lbl_Kigo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo3.Location = New System.Drawing.Point(365, 65)
        Me.lbl_Kigo3.Name = "lbl_Kigo3"
        Me.lbl_Kigo3.Size = New System.Drawing.Size(13, 13)
        Me.lbl_Kigo3.TabIndex = 13
        Me.lbl_Kigo3.Text = "＋"
        Me.lbl_Kigo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_TNKSGoukei
        '
        Me.grp_TNKSGoukei.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_HokenSeikyuGaku)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_HiyoGaku)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Line2)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_GokeiHobetsu3)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_GokeiHobetsu1)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_GokeiHobetsu2)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Kigo1)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_HiyoGaku)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_HokenSeikyu)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Kigo2)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Kigo3)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Kigo4)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Kigo5)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_GokeiHnninFtnGk1)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_GokeiHnninFtnGk2)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_GokeiHnninFtnGk3)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Line3)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_Kigo6)
        Me.grp_TNKSGoukei.Controls.Add(Me.lbl_RiyosyaFtn)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHobetsu2)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHobetsu5)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHobetsu3)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHobetsu6)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHnninFtnGk1)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHnninFtnGk2)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHnninFtnGk3)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHnninFtnGk4)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHnninFtnGk5)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHnninFtnGk6)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_HokenSeikyuGaku1)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_HiyoGaku1)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_RiyosyaFtn)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHobetsu1)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_GokeiHobetsu4)
        Me.grp_TNKSGoukei.Controls.Add(Me.inm_RiyosyaFtn1)
        Me.grp_TNKSGoukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_TNKSGoukei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TNKSGoukei.Location = New System.Drawing.Point(6, 459)
        Me.grp_TNKSGoukei.Name = "grp_TNKSGoukei"
        Me.grp_TNKSGoukei.Size = New System.Drawing.Size(836, 131)
        Me.grp_TNKSGoukei.TabIndex = 15
        Me.grp_TNKSGoukei.TabStop = False
        Me.grp_TNKSGoukei.Text = "特定入所者介護サービス費等 合計"
        '
        'inm_HokenSeikyuGaku
        '
        Me.inm_HokenSeikyuGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HokenSeikyuGaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_HokenSeikyuGaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HokenSeikyuGaku.Enabled = False
        Me.inm_HokenSeikyuGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HokenSeikyuGaku.ForeColor = System.Drawing.Color.Black
        Me.inm_HokenSeikyuGaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HokenSeikyuGaku.IsHyouji = True
        Me.inm_HokenSeikyuGaku.Location = New System.Drawing.Point(189, 42)
        Me.inm_HokenSeikyuGaku.MaxLength = 6
        Me.inm_HokenSeikyuGaku.Name = "inm_HokenSeikyuGaku"
        Me.inm_HokenSeikyuGaku.NegativeColor = System.Drawing.Color.Red
        Me.inm_HokenSeikyuGaku.ShortcutsEnabled = False
        Me.inm_HokenSeikyuGaku.Size = New System.Drawing.Size(80, 20)
        Me.inm_HokenSeikyuGaku.TabIndex = 27
        Me.inm_HokenSeikyuGaku.Text = "0"
        Me.inm_HokenSeikyuGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HokenSeikyuGaku.UseNegativeColor = True
        '
        'inm_HiyoGaku
        '
        Me.inm_HiyoGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HiyoGaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_HiyoGaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HiyoGaku.Enabled = False
        Me.inm_HiyoGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HiyoGaku.ForeColor = System.Drawing.Color.Black
        Me.inm_HiyoGaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HiyoGaku.IsHyouji = True
        Me.inm_HiyoGaku.Location = New System.Drawing.Point(78, 42)
        Me.inm_HiyoGaku.MaxLength = 6
        Me.inm_HiyoGaku.Name = "inm_HiyoGaku"
        Me.inm_HiyoGaku.NegativeColor = System.Drawing.Color.Red
        Me.inm_HiyoGaku.ShortcutsEnabled = False
        Me.inm_HiyoGaku.Size = New System.Drawing.Size(68, 20)
        Me.inm_HiyoGaku.TabIndex = 26
        Me.inm_HiyoGaku.Text = "0"
        Me.inm_HiyoGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HiyoGaku.UseNegativeColor = True
        '
        'lbl_Line2
        '
        Me.lbl_Line2.BackColor = System.Drawing.Color.Black
        Me.lbl_Line2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Line2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Line2.Location = New System.Drawing.Point(319, 19)
        Me.lbl_Line2.Name = "lbl_Line2"
        Me.lbl_Line2.Size = New System.Drawing.Size(3, 103)
        Me.lbl_Line2.TabIndex = 6
        Me.lbl_Line2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo4
        '
        Me.lbl_Kigo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo4.Location = New System.Drawing.Point(445, 65)
        Me.lbl_Kigo4.Name = "lbl_Kigo4"
        Me.lbl_Kigo4.Size = New System.Drawing.Size(15, 13)
        Me.lbl_Kigo4.TabIndex = 16
        Me.lbl_Kigo4.Text = "＋"
        Me.lbl_Kigo4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_GokeiHnninFtnGk3
        '
        Me.lbl_GokeiHnninFtnGk3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_GokeiHnninFtnGk3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GokeiHnninFtnGk3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GokeiHnninFtnGk3.Location = New System.Drawing.Point(493, 79)
        Me.lbl_GokeiHnninFtnGk3.Name = "lbl_GokeiHnninFtnGk3"
        Me.lbl_GokeiHnninFtnGk3.Size = New System.Drawing.Size(80, 21)
        Me.lbl_GokeiHnninFtnGk3.TabIndex = 0
        Me.lbl_GokeiHnninFtnGk3.Text = "本人負担額"
        Me.lbl_GokeiHnninFtnGk3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Line3
        '
        Me.lbl_Line3.BackColor = System.Drawing.Color.Black
        Me.lbl_Line3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Line3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Line3.Location = New System.Drawing.Point(583, 19)
        Me.lbl_Line3.Name = "lbl_Line3"
        Me.lbl_Line3.Size = New System.Drawing.Size(3, 103)
        Me.lbl_Line3.TabIndex = 22
        Me.lbl_Line3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo6
        '
        Me.lbl_Kigo6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo6.Location = New System.Drawing.Point(605, 45)
        Me.lbl_Kigo6.Name = "lbl_Kigo6"
        Me.lbl_Kigo6.Size = New System.Drawing.Size(13, 16)
        Me.lbl_Kigo6.TabIndex = 23
        Me.lbl_Kigo6.Text = "＋"
        Me.lbl_Kigo6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RiyosyaFtn
        '
        Me.lbl_RiyosyaFtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_RiyosyaFtn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_RiyosyaFtn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_RiyosyaFtn.ForeColor = System.Drawing.Color.Blue
        Me.lbl_RiyosyaFtn.Location = New System.Drawing.Point(635, 21)
        Me.lbl_RiyosyaFtn.Name = "lbl_RiyosyaFtn"
        Me.lbl_RiyosyaFtn.Size = New System.Drawing.Size(80, 21)
        Me.lbl_RiyosyaFtn.TabIndex = 24
        Me.lbl_RiyosyaFtn.Text = "利用者負担"
        Me.lbl_RiyosyaFtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_GokeiHobetsu2
        '
        Me.inm_GokeiHobetsu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_GokeiHobetsu2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GokeiHobetsu2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_GokeiHobetsu2.Enabled = False
        Me.inm_GokeiHobetsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_GokeiHobetsu2.ForeColor = System.Drawing.Color.Black
        Me.inm_GokeiHobetsu2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GokeiHobetsu2.IsHyouji = True
        Me.inm_GokeiHobetsu2.Location = New System.Drawing.Point(412, 42)
        Me.inm_GokeiHobetsu2.MaxLength = 6
        Me.inm_GokeiHobetsu2.Name = "inm_GokeiHobetsu2"
        Me.inm_GokeiHobetsu2.NegativeColor = System.Drawing.Color.Red
        Me.inm_GokeiHobetsu2.ShortcutsEnabled = False
        Me.inm_GokeiHobetsu2.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHobetsu2.TabIndex = 28
        Me.inm_GokeiHobetsu2.Tag = "2"
        Me.inm_GokeiHobetsu2.Text = "0"
        Me.inm_GokeiHobetsu2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GokeiHobetsu2.UseNegativeColor = True
        '
        'inm_GokeiHobetsu5
        '
        Me.inm_GokeiHobetsu5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GokeiHobetsu5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_GokeiHobetsu5.Enabled = False
        Me.inm_GokeiHobetsu5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_GokeiHobetsu5.ForeColor = System.Drawing.Color.Black
        Me.inm_GokeiHobetsu5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GokeiHobetsu5.IsHyouji = False
        Me.inm_GokeiHobetsu5.Location = New System.Drawing.Point(412, 42)
        Me.inm_GokeiHobetsu5.MaxLength = 2
        Me.inm_GokeiHobetsu5.Name = "inm_GokeiHobetsu5"
        Me.inm_GokeiHobetsu5.NegativeColor = System.Drawing.Color.Red
        Me.inm_GokeiHobetsu5.ShortcutsEnabled = False
        Me.inm_GokeiHobetsu5.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHobetsu5.TabIndex = 33
        Me.inm_GokeiHobetsu5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GokeiHobetsu5.UseNegativeColor = True
        Me.inm_GokeiHobetsu5.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_GokeiHobetsu5.Visible = False
        '
        'inm_GokeiHobetsu3
        '
        Me.inm_GokeiHobetsu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_GokeiHobetsu3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GokeiHobetsu3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_GokeiHobetsu3.Enabled = False
        Me.inm_GokeiHobetsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_GokeiHobetsu3.ForeColor = System.Drawing.Color.Black
        Me.inm_GokeiHobetsu3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GokeiHobetsu3.IsHyouji = True
        Me.inm_GokeiHobetsu3.Location = New System.Drawing.Point(493, 42)
        Me.inm_GokeiHobetsu3.MaxLength = 6
        Me.inm_GokeiHobetsu3.Name = "inm_GokeiHobetsu3"
        Me.inm_GokeiHobetsu3.NegativeColor = System.Drawing.Color.Red
        Me.inm_GokeiHobetsu3.ShortcutsEnabled = False
        Me.inm_GokeiHobetsu3.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHobetsu3.TabIndex = 30
        Me.inm_GokeiHobetsu3.Tag = "3"
        Me.inm_GokeiHobetsu3.Text = "0"
        Me.inm_GokeiHobetsu3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GokeiHobetsu3.UseNegativeColor = True
        '
        'inm_GokeiHobetsu6
        '
        Me.inm_GokeiHobetsu6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GokeiHobetsu6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_GokeiHobetsu6.Enabled = False
        Me.inm_GokeiHobetsu6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_GokeiHobetsu6.ForeColor = System.Drawing.Color.Black
        Me.inm_GokeiHobetsu6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GokeiHobetsu6.IsHyouji = False
        Me.inm_GokeiHobetsu6.Location = New System.Drawing.Point(493, 42)
        Me.inm_GokeiHobetsu6.MaxLength = 2
        Me.inm_GokeiHobetsu6.Name = "inm_GokeiHobetsu6"
        Me.inm_GokeiHobetsu6.NegativeColor = System.Drawing.Color.Red
        Me.inm_GokeiHobetsu6.ShortcutsEnabled = False
        Me.inm_GokeiHobetsu6.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHobetsu6.TabIndex = 34
        Me.inm_GokeiHobetsu6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GokeiHobetsu6.UseNegativeColor = True
        Me.inm_GokeiHobetsu6.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_GokeiHobetsu6.Visible = False
        '
        'inm_GokeiHnninFtnGk1
        '
        Me.inm_GokeiHnninFtnGk1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GokeiHnninFtnGk1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_GokeiHnninFtnGk1.Enabled = False
        Me.inm_GokeiHnninFtnGk1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_GokeiHnninFtnGk1.ForeColor = System.Drawing.Color.Black
        Me.inm_GokeiHnninFtnGk1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GokeiHnninFtnGk1.IsHyouji = True
        Me.inm_GokeiHnninFtnGk1.Location = New System.Drawing.Point(331, 100)
        Me.inm_GokeiHnninFtnGk1.MaxLength = 5
        Me.inm_GokeiHnninFtnGk1.Name = "inm_GokeiHnninFtnGk1"
        Me.inm_GokeiHnninFtnGk1.NegativeColor = System.Drawing.Color.Red
        Me.inm_GokeiHnninFtnGk1.ShortcutsEnabled = False
        Me.inm_GokeiHnninFtnGk1.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHnninFtnGk1.TabIndex = 15
        Me.inm_GokeiHnninFtnGk1.Tag = "1"
        Me.inm_GokeiHnninFtnGk1.Text = "0"
        Me.inm_GokeiHnninFtnGk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GokeiHnninFtnGk1.UseNegativeColor = True
        Me.inm_GokeiHnninFtnGk1.ValueSign = CustomControl.CustomNumber.DataType.Char
        '
        'inm_GokeiHnninFtnGk2
        '
        Me.inm_GokeiHnninFtnGk2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GokeiHnninFtnGk2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_GokeiHnninFtnGk2.Enabled = False
        Me.inm_GokeiHnninFtnGk2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_GokeiHnninFtnGk2.ForeColor = System.Drawing.Color.Black
        Me.inm_GokeiHnninFtnGk2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GokeiHnninFtnGk2.IsHyouji = True
        Me.inm_GokeiHnninFtnGk2.Location = New System.Drawing.Point(412, 100)
        Me.inm_GokeiHnninFtnGk2.MaxLength = 5
        Me.inm_GokeiHnninFtnGk2.Name = "inm_GokeiHnninFtnGk2"
        Me.inm_GokeiHnninFtnGk2.NegativeColor = System.Drawing.Color.Red
        Me.inm_GokeiHnninFtnGk2.ShortcutsEnabled = False
        Me.inm_GokeiHnninFtnGk2.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHnninFtnGk2.TabIndex = 16
        Me.inm_GokeiHnninFtnGk2.Tag = "2"
        Me.inm_GokeiHnninFtnGk2.Text = "0"
        Me.inm_GokeiHnninFtnGk2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GokeiHnninFtnGk2.UseNegativeColor = True
        Me.inm_GokeiHnninFtnGk2.ValueSign = CustomControl.CustomNumber.DataType.Char
        '
        'inm_GokeiHnninFtnGk3
        '
        Me.inm_GokeiHnninFtnGk3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GokeiHnninFtnGk3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_GokeiHnninFtnGk3.Enabled = False
        Me.inm_GokeiHnninFtnGk3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_GokeiHnninFtnGk3.ForeColor = System.Drawing.Color.Black
        Me.inm_GokeiHnninFtnGk3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GokeiHnninFtnGk3.IsHyouji = True
        Me.inm_GokeiHnninFtnGk3.Location = New System.Drawing.Point(493, 100)
        Me.inm_GokeiHnninFtnGk3.MaxLength = 5
        Me.inm_GokeiHnninFtnGk3.Name = "inm_GokeiHnninFtnGk3"
        Me.inm_GokeiHnninFtnGk3.NegativeColor = System.Drawing.Color.Red
        Me.inm_GokeiHnninFtnGk3.ShortcutsEnabled = False
        Me.inm_GokeiHnninFtnGk3.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHnninFtnGk3.TabIndex = 17
        Me.inm_GokeiHnninFtnGk3.Tag = "3"
        Me.inm_GokeiHnninFtnGk3.Text = "0"
        Me.inm_GokeiHnninFtnGk3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GokeiHnninFtnGk3.UseNegativeColor = True
        Me.inm_GokeiHnninFtnGk3.ValueSign = CustomControl.CustomNumber.DataType.Char
        '
        'inm_GokeiHnninFtnGk4
        '
        Me.inm_GokeiHnninFtnGk4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GokeiHnninFtnGk4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_GokeiHnninFtnGk4.Enabled = False
        Me.inm_GokeiHnninFtnGk4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_GokeiHnninFtnGk4.ForeColor = System.Drawing.Color.Black
        Me.inm_GokeiHnninFtnGk4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GokeiHnninFtnGk4.IsHyouji = False
        Me.inm_GokeiHnninFtnGk4.Location = New System.Drawing.Point(331, 100)
        Me.inm_GokeiHnninFtnGk4.MaxLength = 2
        Me.inm_GokeiHnninFtnGk4.Name = "inm_GokeiHnninFtnGk4"
        Me.inm_GokeiHnninFtnGk4.NegativeColor = System.Drawing.Color.Red
        Me.inm_GokeiHnninFtnGk4.ShortcutsEnabled = False
        Me.inm_GokeiHnninFtnGk4.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHnninFtnGk4.TabIndex = 35
        Me.inm_GokeiHnninFtnGk4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GokeiHnninFtnGk4.UseNegativeColor = True
        Me.inm_GokeiHnninFtnGk4.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_GokeiHnninFtnGk4.Visible = False
        '
        'inm_GokeiHnninFtnGk5
        '
        Me.inm_GokeiHnninFtnGk5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GokeiHnninFtnGk5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_GokeiHnninFtnGk5.Enabled = False
        Me.inm_GokeiHnninFtnGk5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_GokeiHnninFtnGk5.ForeColor = System.Drawing.Color.Black
        Me.inm_GokeiHnninFtnGk5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GokeiHnninFtnGk5.IsHyouji = False
        Me.inm_GokeiHnninFtnGk5.Location = New System.Drawing.Point(412, 100)
        Me.inm_GokeiHnninFtnGk5.MaxLength = 2
        Me.inm_GokeiHnninFtnGk5.Name = "inm_GokeiHnninFtnGk5"
        Me.inm_GokeiHnninFtnGk5.NegativeColor = System.Drawing.Color.Red
        Me.inm_GokeiHnninFtnGk5.ShortcutsEnabled = False
        Me.inm_GokeiHnninFtnGk5.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHnninFtnGk5.TabIndex = 36
        Me.inm_GokeiHnninFtnGk5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GokeiHnninFtnGk5.UseNegativeColor = True
        Me.inm_GokeiHnninFtnGk5.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_GokeiHnninFtnGk5.Visible = False
        '
        'inm_GokeiHnninFtnGk6
        '
        Me.inm_GokeiHnninFtnGk6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GokeiHnninFtnGk6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_GokeiHnninFtnGk6.Enabled = False
        Me.inm_GokeiHnninFtnGk6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_GokeiHnninFtnGk6.ForeColor = System.Drawing.Color.Black
        Me.inm_GokeiHnninFtnGk6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GokeiHnninFtnGk6.IsHyouji = False
        Me.inm_GokeiHnninFtnGk6.Location = New System.Drawing.Point(493, 100)
        Me.inm_GokeiHnninFtnGk6.MaxLength = 2
        Me.inm_GokeiHnninFtnGk6.Name = "inm_GokeiHnninFtnGk6"
        Me.inm_GokeiHnninFtnGk6.NegativeColor = System.Drawing.Color.Red
        Me.inm_GokeiHnninFtnGk6.ShortcutsEnabled = False
        Me.inm_GokeiHnninFtnGk6.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHnninFtnGk6.TabIndex = 37
        Me.inm_GokeiHnninFtnGk6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GokeiHnninFtnGk6.UseNegativeColor = True
        Me.inm_GokeiHnninFtnGk6.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_GokeiHnninFtnGk6.Visible = False
        '
        'inm_HokenSeikyuGaku1
        '
        Me.inm_HokenSeikyuGaku1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_HokenSeikyuGaku1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HokenSeikyuGaku1.Enabled = False
        Me.inm_HokenSeikyuGaku1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HokenSeikyuGaku1.ForeColor = System.Drawing.Color.Black
        Me.inm_HokenSeikyuGaku1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HokenSeikyuGaku1.IsHyouji = False
        Me.inm_HokenSeikyuGaku1.Location = New System.Drawing.Point(189, 42)
        Me.inm_HokenSeikyuGaku1.MaxLength = 2
        Me.inm_HokenSeikyuGaku1.Name = "inm_HokenSeikyuGaku1"
        Me.inm_HokenSeikyuGaku1.NegativeColor = System.Drawing.Color.Red
        Me.inm_HokenSeikyuGaku1.ShortcutsEnabled = False
        Me.inm_HokenSeikyuGaku1.Size = New System.Drawing.Size(80, 20)
        Me.inm_HokenSeikyuGaku1.TabIndex = 39
        Me.inm_HokenSeikyuGaku1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HokenSeikyuGaku1.UseNegativeColor = True
        Me.inm_HokenSeikyuGaku1.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_HokenSeikyuGaku1.Visible = False
        '
        'inm_HiyoGaku1
        '
        Me.inm_HiyoGaku1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_HiyoGaku1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HiyoGaku1.Enabled = False
        Me.inm_HiyoGaku1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HiyoGaku1.ForeColor = System.Drawing.Color.Black
        Me.inm_HiyoGaku1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HiyoGaku1.IsHyouji = False
        Me.inm_HiyoGaku1.Location = New System.Drawing.Point(78, 42)
        Me.inm_HiyoGaku1.MaxLength = 2
        Me.inm_HiyoGaku1.Name = "inm_HiyoGaku1"
        Me.inm_HiyoGaku1.NegativeColor = System.Drawing.Color.Red
        Me.inm_HiyoGaku1.ShortcutsEnabled = False
        Me.inm_HiyoGaku1.Size = New System.Drawing.Size(68, 20)
        Me.inm_HiyoGaku1.TabIndex = 40
        Me.inm_HiyoGaku1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HiyoGaku1.UseNegativeColor = True
        Me.inm_HiyoGaku1.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_HiyoGaku1.Visible = False
        '
        'inm_RiyosyaFtn
        '
        Me.inm_RiyosyaFtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_RiyosyaFtn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_RiyosyaFtn.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_RiyosyaFtn.Enabled = False
        Me.inm_RiyosyaFtn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_RiyosyaFtn.ForeColor = System.Drawing.Color.Black
        Me.inm_RiyosyaFtn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_RiyosyaFtn.IsHyouji = True
        Me.inm_RiyosyaFtn.Location = New System.Drawing.Point(635, 42)
        Me.inm_RiyosyaFtn.MaxLength = 6
        Me.inm_RiyosyaFtn.Name = "inm_RiyosyaFtn"
        Me.inm_RiyosyaFtn.NegativeColor = System.Drawing.Color.Red
        Me.inm_RiyosyaFtn.ShortcutsEnabled = False
        Me.inm_RiyosyaFtn.Size = New System.Drawing.Size(80, 20)
        Me.inm_RiyosyaFtn.TabIndex = 31
        Me.inm_RiyosyaFtn.Text = "0"
        Me.inm_RiyosyaFtn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_RiyosyaFtn.UseNegativeColor = True
        '
        'inm_GokeiHobetsu1
        '
        Me.inm_GokeiHobetsu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_GokeiHobetsu1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GokeiHobetsu1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_GokeiHobetsu1.Enabled = False
        Me.inm_GokeiHobetsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_GokeiHobetsu1.ForeColor = System.Drawing.Color.Black
        Me.inm_GokeiHobetsu1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GokeiHobetsu1.IsHyouji = True
        Me.inm_GokeiHobetsu1.Location = New System.Drawing.Point(331, 42)
        Me.inm_GokeiHobetsu1.MaxLength = 6
        Me.inm_GokeiHobetsu1.Name = "inm_GokeiHobetsu1"
        Me.inm_GokeiHobetsu1.NegativeColor = System.Drawing.Color.Red
        Me.inm_GokeiHobetsu1.ShortcutsEnabled = False
        Me.inm_GokeiHobetsu1.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHobetsu1.TabIndex = 28
        Me.inm_GokeiHobetsu1.Tag = "1"
        Me.inm_GokeiHobetsu1.Text = "0"
        Me.inm_GokeiHobetsu1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GokeiHobetsu1.UseNegativeColor = True
        '
        'inm_GokeiHobetsu4
        '
        Me.inm_GokeiHobetsu4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_GokeiHobetsu4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_GokeiHobetsu4.Enabled = False
        Me.inm_GokeiHobetsu4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_GokeiHobetsu4.ForeColor = System.Drawing.Color.Black
        Me.inm_GokeiHobetsu4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_GokeiHobetsu4.IsHyouji = False
        Me.inm_GokeiHobetsu4.Location = New System.Drawing.Point(331, 42)
        Me.inm_GokeiHobetsu4.MaxLength = 2
        Me.inm_GokeiHobetsu4.Name = "inm_GokeiHobetsu4"
        Me.inm_GokeiHobetsu4.NegativeColor = System.Drawing.Color.Red
        Me.inm_GokeiHobetsu4.ShortcutsEnabled = False
        Me.inm_GokeiHobetsu4.Size = New System.Drawing.Size(80, 20)
        Me.inm_GokeiHobetsu4.TabIndex = 32
        Me.inm_GokeiHobetsu4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_GokeiHobetsu4.UseNegativeColor = True
        Me.inm_GokeiHobetsu4.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_GokeiHobetsu4.Visible = False
        '
        'inm_RiyosyaFtn1
        '
        Me.inm_RiyosyaFtn1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_RiyosyaFtn1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_RiyosyaFtn1.Enabled = False
        Me.inm_RiyosyaFtn1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_RiyosyaFtn1.ForeColor = System.Drawing.Color.Black
        Me.inm_RiyosyaFtn1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_RiyosyaFtn1.IsHyouji = False
        Me.inm_RiyosyaFtn1.Location = New System.Drawing.Point(635, 42)
        Me.inm_RiyosyaFtn1.MaxLength = 2
        Me.inm_RiyosyaFtn1.Name = "inm_RiyosyaFtn1"
        Me.inm_RiyosyaFtn1.NegativeColor = System.Drawing.Color.Red
        Me.inm_RiyosyaFtn1.ShortcutsEnabled = False
        Me.inm_RiyosyaFtn1.Size = New System.Drawing.Size(80, 20)
        Me.inm_RiyosyaFtn1.TabIndex = 38
        Me.inm_RiyosyaFtn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_RiyosyaFtn1.UseNegativeColor = True
        Me.inm_RiyosyaFtn1.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_RiyosyaFtn1.Visible = False
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.BackColor = System.Drawing.Color.Transparent
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(615, 593)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 18
        Me.btn_Kakutei.Text = "確定"
        Me.btn_Kakutei.UseVisualStyleBackColor = False
        '
        'btn_AutoCreate
        '
        Me.btn_AutoCreate.BackColor = System.Drawing.Color.Transparent
        Me.btn_AutoCreate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AutoCreate.Location = New System.Drawing.Point(352, 67)
        Me.btn_AutoCreate.Name = "btn_AutoCreate"
        Me.btn_AutoCreate.Size = New System.Drawing.Size(250, 30)
        Me.btn_AutoCreate.TabIndex = 2
        Me.btn_AutoCreate.Text = "明細情報画面の入力内容から自動作成"
        Me.btn_AutoCreate.UseVisualStyleBackColor = False
        '
        'btn_Back
        '
        Me.btn_Back.BackColor = System.Drawing.Color.Transparent
        Me.btn_Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Back.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Back.Location = New System.Drawing.Point(735, 593)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(100, 30)
        Me.btn_Back.TabIndex = 19
        Me.btn_Back.Text = "キャンセル"
        Me.btn_Back.UseVisualStyleBackColor = False
        '
        'grp_TNNyuryoku
        '
        Me.grp_TNNyuryoku.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_ServiceCodeItem)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_KohiDaysuu)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_TeikyoDaysuu)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_FtnGendoGaku)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_HiyoTnk)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_ServiceCode)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_Hobetsu3)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_Hobetsu1)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_Hobetsu2)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_HiyoTnk)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_HiyoTnk1)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_FtnGendoGaku)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_FtnGendoGaku1)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_Kohi3)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_Kohi6)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_Kohi2)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_Kohi5)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_Kohi1)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_Kohi4)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_TeikyoDaysuu)
        Me.grp_TNNyuryoku.Controls.Add(Me.inm_TeikyoDaysuu1)
        Me.grp_TNNyuryoku.Controls.Add(Me.lbl_ServiceName)
        Me.grp_TNNyuryoku.Controls.Add(Me.Label1)
        Me.grp_TNNyuryoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_TNNyuryoku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TNNyuryoku.Location = New System.Drawing.Point(352, 104)
        Me.grp_TNNyuryoku.Name = "grp_TNNyuryoku"
        Me.grp_TNNyuryoku.Size = New System.Drawing.Size(490, 118)
        Me.grp_TNNyuryoku.TabIndex = 4
        Me.grp_TNNyuryoku.TabStop = False
        Me.grp_TNNyuryoku.Text = "特定入所者情報入力"
        '
        'lbl_ServiceCodeItem
        '
        Me.lbl_ServiceCodeItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ServiceCodeItem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceCodeItem.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ServiceCodeItem.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_ServiceCodeItem.Location = New System.Drawing.Point(78, 23)
        Me.lbl_ServiceCodeItem.Name = "lbl_ServiceCodeItem"
        Me.lbl_ServiceCodeItem.Size = New System.Drawing.Size(61, 21)
        Me.lbl_ServiceCodeItem.TabIndex = 0
        Me.lbl_ServiceCodeItem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KohiDaysuu
        '
        Me.lbl_KohiDaysuu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KohiDaysuu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KohiDaysuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KohiDaysuu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KohiDaysuu.Location = New System.Drawing.Point(7, 69)
        Me.lbl_KohiDaysuu.Name = "lbl_KohiDaysuu"
        Me.lbl_KohiDaysuu.Size = New System.Drawing.Size(70, 42)
        Me.lbl_KohiDaysuu.TabIndex = 0
        Me.lbl_KohiDaysuu.Text = "公費日数"
        Me.lbl_KohiDaysuu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TeikyoDaysuu
        '
        Me.lbl_TeikyoDaysuu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_TeikyoDaysuu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TeikyoDaysuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TeikyoDaysuu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_TeikyoDaysuu.Location = New System.Drawing.Point(284, 46)
        Me.lbl_TeikyoDaysuu.Name = "lbl_TeikyoDaysuu"
        Me.lbl_TeikyoDaysuu.Size = New System.Drawing.Size(70, 21)
        Me.lbl_TeikyoDaysuu.TabIndex = 0
        Me.lbl_TeikyoDaysuu.Text = "提供日数"
        Me.lbl_TeikyoDaysuu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_FtnGendoGaku
        '
        Me.lbl_FtnGendoGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_FtnGendoGaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_FtnGendoGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_FtnGendoGaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_FtnGendoGaku.Location = New System.Drawing.Point(140, 46)
        Me.lbl_FtnGendoGaku.Name = "lbl_FtnGendoGaku"
        Me.lbl_FtnGendoGaku.Size = New System.Drawing.Size(81, 21)
        Me.lbl_FtnGendoGaku.TabIndex = 0
        Me.lbl_FtnGendoGaku.Text = "負担限度額"
        Me.lbl_FtnGendoGaku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HiyoTnk
        '
        Me.lbl_HiyoTnk.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HiyoTnk.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HiyoTnk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HiyoTnk.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HiyoTnk.Location = New System.Drawing.Point(7, 46)
        Me.lbl_HiyoTnk.Name = "lbl_HiyoTnk"
        Me.lbl_HiyoTnk.Size = New System.Drawing.Size(70, 21)
        Me.lbl_HiyoTnk.TabIndex = 0
        Me.lbl_HiyoTnk.Text = "費用単価"
        Me.lbl_HiyoTnk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ServiceCode
        '
        Me.lbl_ServiceCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceCode.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ServiceCode.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceCode.Location = New System.Drawing.Point(7, 23)
        Me.lbl_ServiceCode.Name = "lbl_ServiceCode"
        Me.lbl_ServiceCode.Size = New System.Drawing.Size(70, 21)
        Me.lbl_ServiceCode.TabIndex = 0
        Me.lbl_ServiceCode.Text = "ｻｰﾋﾞｽｺｰﾄﾞ"
        Me.lbl_ServiceCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Hobetsu3
        '
        Me.lbl_Hobetsu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hobetsu3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hobetsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hobetsu3.Location = New System.Drawing.Point(202, 69)
        Me.lbl_Hobetsu3.Name = "lbl_Hobetsu3"
        Me.lbl_Hobetsu3.Size = New System.Drawing.Size(61, 21)
        Me.lbl_Hobetsu3.TabIndex = 0
        Me.lbl_Hobetsu3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Hobetsu1
        '
        Me.lbl_Hobetsu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hobetsu1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hobetsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hobetsu1.Location = New System.Drawing.Point(78, 69)
        Me.lbl_Hobetsu1.Name = "lbl_Hobetsu1"
        Me.lbl_Hobetsu1.Size = New System.Drawing.Size(61, 21)
        Me.lbl_Hobetsu1.TabIndex = 0
        Me.lbl_Hobetsu1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Hobetsu2
        '
        Me.lbl_Hobetsu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hobetsu2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hobetsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hobetsu2.Location = New System.Drawing.Point(140, 69)
        Me.lbl_Hobetsu2.Name = "lbl_Hobetsu2"
        Me.lbl_Hobetsu2.Size = New System.Drawing.Size(61, 21)
        Me.lbl_Hobetsu2.TabIndex = 0
        Me.lbl_Hobetsu2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_HiyoTnk
        '
        Me.inm_HiyoTnk.AcceptsTab = True
        Me.inm_HiyoTnk.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_HiyoTnk.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HiyoTnk.Enabled = False
        Me.inm_HiyoTnk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HiyoTnk.ForeColor = System.Drawing.Color.Black
        Me.inm_HiyoTnk.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HiyoTnk.IsHyouji = True
        Me.inm_HiyoTnk.Location = New System.Drawing.Point(78, 46)
        Me.inm_HiyoTnk.MaxLength = 4
        Me.inm_HiyoTnk.Name = "inm_HiyoTnk"
        Me.inm_HiyoTnk.NegativeColor = System.Drawing.Color.Red
        Me.inm_HiyoTnk.ShortcutsEnabled = False
        Me.inm_HiyoTnk.Size = New System.Drawing.Size(61, 20)
        Me.inm_HiyoTnk.TabIndex = 4
        Me.inm_HiyoTnk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HiyoTnk.UseNegativeColor = True
        Me.inm_HiyoTnk.ValueSign = CustomControl.CustomNumber.DataType.Char
        '
        'inm_HiyoTnk1
        '
        Me.inm_HiyoTnk1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_HiyoTnk1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HiyoTnk1.Enabled = False
        Me.inm_HiyoTnk1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HiyoTnk1.ForeColor = System.Drawing.Color.Black
        Me.inm_HiyoTnk1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HiyoTnk1.IsHyouji = False
        Me.inm_HiyoTnk1.Location = New System.Drawing.Point(78, 46)
        Me.inm_HiyoTnk1.MaxLength = 4
        Me.inm_HiyoTnk1.Name = "inm_HiyoTnk1"
        Me.inm_HiyoTnk1.NegativeColor = System.Drawing.Color.Red
        Me.inm_HiyoTnk1.ShortcutsEnabled = False
        Me.inm_HiyoTnk1.Size = New System.Drawing.Size(61, 20)
        Me.inm_HiyoTnk1.TabIndex = 33
        Me.inm_HiyoTnk1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HiyoTnk1.UseNegativeColor = True
        Me.inm_HiyoTnk1.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_HiyoTnk1.Visible = False
        '
        'inm_FtnGendoGaku
        '
        Me.inm_FtnGendoGaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_FtnGendoGaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_FtnGendoGaku.Enabled = False
        Me.inm_FtnGendoGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_FtnGendoGaku.ForeColor = System.Drawing.Color.Black
        Me.inm_FtnGendoGaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_FtnGendoGaku.IsHyouji = True
        Me.inm_FtnGendoGaku.Location = New System.Drawing.Point(222, 46)
        Me.inm_FtnGendoGaku.MaxLength = 4
        Me.inm_FtnGendoGaku.Name = "inm_FtnGendoGaku"
        Me.inm_FtnGendoGaku.NegativeColor = System.Drawing.Color.Red
        Me.inm_FtnGendoGaku.ShortcutsEnabled = False
        Me.inm_FtnGendoGaku.Size = New System.Drawing.Size(61, 20)
        Me.inm_FtnGendoGaku.TabIndex = 5
        Me.inm_FtnGendoGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_FtnGendoGaku.UseNegativeColor = True
        Me.inm_FtnGendoGaku.ValueSign = CustomControl.CustomNumber.DataType.Char
        '
        'inm_FtnGendoGaku1
        '
        Me.inm_FtnGendoGaku1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_FtnGendoGaku1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_FtnGendoGaku1.Enabled = False
        Me.inm_FtnGendoGaku1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_FtnGendoGaku1.ForeColor = System.Drawing.Color.Black
        Me.inm_FtnGendoGaku1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_FtnGendoGaku1.IsHyouji = False
        Me.inm_FtnGendoGaku1.Location = New System.Drawing.Point(222, 46)
        Me.inm_FtnGendoGaku1.MaxLength = 4
        Me.inm_FtnGendoGaku1.Name = "inm_FtnGendoGaku1"
        Me.inm_FtnGendoGaku1.NegativeColor = System.Drawing.Color.Red
        Me.inm_FtnGendoGaku1.ShortcutsEnabled = False
        Me.inm_FtnGendoGaku1.Size = New System.Drawing.Size(61, 20)
        Me.inm_FtnGendoGaku1.TabIndex = 34
        Me.inm_FtnGendoGaku1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_FtnGendoGaku1.UseNegativeColor = True
        Me.inm_FtnGendoGaku1.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_FtnGendoGaku1.Visible = False
        '
        'inm_Kohi3
        '
        Me.inm_Kohi3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kohi3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_Kohi3.Enabled = False
        Me.inm_Kohi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kohi3.ForeColor = System.Drawing.Color.Black
        Me.inm_Kohi3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kohi3.IsHyouji = False
        Me.inm_Kohi3.Location = New System.Drawing.Point(202, 91)
        Me.inm_Kohi3.MaxLength = 2
        Me.inm_Kohi3.Name = "inm_Kohi3"
        Me.inm_Kohi3.NegativeColor = System.Drawing.Color.Red
        Me.inm_Kohi3.ShortcutsEnabled = False
        Me.inm_Kohi3.Size = New System.Drawing.Size(61, 20)
        Me.inm_Kohi3.TabIndex = 9
        Me.inm_Kohi3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kohi3.UseNegativeColor = True
        Me.inm_Kohi3.ValueSign = CustomControl.CustomNumber.DataType.Char
        '
        'inm_Kohi6
        '
        Me.inm_Kohi6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kohi6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_Kohi6.Enabled = False
        Me.inm_Kohi6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kohi6.ForeColor = System.Drawing.Color.Black
        Me.inm_Kohi6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kohi6.IsHyouji = False
        Me.inm_Kohi6.Location = New System.Drawing.Point(202, 91)
        Me.inm_Kohi6.MaxLength = 2
        Me.inm_Kohi6.Name = "inm_Kohi6"
        Me.inm_Kohi6.NegativeColor = System.Drawing.Color.Red
        Me.inm_Kohi6.ShortcutsEnabled = False
        Me.inm_Kohi6.Size = New System.Drawing.Size(61, 20)
        Me.inm_Kohi6.TabIndex = 37
        Me.inm_Kohi6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kohi6.UseNegativeColor = True
        Me.inm_Kohi6.ValueSign = CustomControl.CustomNumber.DataType.Char
        '
        'inm_Kohi2
        '
        Me.inm_Kohi2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kohi2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_Kohi2.Enabled = False
        Me.inm_Kohi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kohi2.ForeColor = System.Drawing.Color.Black
        Me.inm_Kohi2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kohi2.IsHyouji = False
        Me.inm_Kohi2.Location = New System.Drawing.Point(140, 91)
        Me.inm_Kohi2.MaxLength = 2
        Me.inm_Kohi2.Name = "inm_Kohi2"
        Me.inm_Kohi2.NegativeColor = System.Drawing.Color.Red
        Me.inm_Kohi2.ShortcutsEnabled = False
        Me.inm_Kohi2.Size = New System.Drawing.Size(61, 20)
        Me.inm_Kohi2.TabIndex = 8
        Me.inm_Kohi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kohi2.UseNegativeColor = True
        Me.inm_Kohi2.ValueSign = CustomControl.CustomNumber.DataType.Char
        '
        'inm_Kohi5
        '
        Me.inm_Kohi5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kohi5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_Kohi5.Enabled = False
        Me.inm_Kohi5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kohi5.ForeColor = System.Drawing.Color.Black
        Me.inm_Kohi5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kohi5.IsHyouji = False
        Me.inm_Kohi5.Location = New System.Drawing.Point(140, 91)
        Me.inm_Kohi5.MaxLength = 4
        Me.inm_Kohi5.Name = "inm_Kohi5"
        Me.inm_Kohi5.NegativeColor = System.Drawing.Color.Red
        Me.inm_Kohi5.ShortcutsEnabled = False
        Me.inm_Kohi5.Size = New System.Drawing.Size(61, 20)
        Me.inm_Kohi5.TabIndex = 37
        Me.inm_Kohi5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kohi5.UseNegativeColor = True
        Me.inm_Kohi5.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_Kohi5.Visible = False
        '
        'inm_Kohi1
        '
        Me.inm_Kohi1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kohi1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_Kohi1.Enabled = False
        Me.inm_Kohi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kohi1.ForeColor = System.Drawing.Color.Black
        Me.inm_Kohi1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kohi1.IsHyouji = False
        Me.inm_Kohi1.Location = New System.Drawing.Point(78, 91)
        Me.inm_Kohi1.MaxLength = 2
        Me.inm_Kohi1.Name = "inm_Kohi1"
        Me.inm_Kohi1.NegativeColor = System.Drawing.Color.Red
        Me.inm_Kohi1.ShortcutsEnabled = False
        Me.inm_Kohi1.Size = New System.Drawing.Size(61, 20)
        Me.inm_Kohi1.TabIndex = 7
        Me.inm_Kohi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kohi1.UseNegativeColor = True
        Me.inm_Kohi1.ValueSign = CustomControl.CustomNumber.DataType.Char
        '
        'inm_Kohi4
        '
        Me.inm_Kohi4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Kohi4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_Kohi4.Enabled = False
        Me.inm_Kohi4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Kohi4.ForeColor = System.Drawing.Color.Black
        Me.inm_Kohi4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Kohi4.IsHyouji = False
        Me.inm_Kohi4.Location = New System.Drawing.Point(78, 91)
        Me.inm_Kohi4.MaxLength = 4
        Me.inm_Kohi4.Name = "inm_Kohi4"
        Me.inm_Kohi4.NegativeColor = System.Drawing.Color.Red
        Me.inm_Kohi4.ShortcutsEnabled = False
        Me.inm_Kohi4.Size = New System.Drawing.Size(61, 20)
        Me.inm_Kohi4.TabIndex = 36
        Me.inm_Kohi4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Kohi4.UseNegativeColor = True
        Me.inm_Kohi4.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_Kohi4.Visible = False
        '
        'inm_TeikyoDaysuu
        '
        Me.inm_TeikyoDaysuu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TeikyoDaysuu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_TeikyoDaysuu.Enabled = False
        Me.inm_TeikyoDaysuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TeikyoDaysuu.ForeColor = System.Drawing.Color.Black
        Me.inm_TeikyoDaysuu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TeikyoDaysuu.IsHyouji = True
        Me.inm_TeikyoDaysuu.Location = New System.Drawing.Point(355, 46)
        Me.inm_TeikyoDaysuu.MaxLength = 2
        Me.inm_TeikyoDaysuu.Name = "inm_TeikyoDaysuu"
        Me.inm_TeikyoDaysuu.NegativeColor = System.Drawing.Color.Red
        Me.inm_TeikyoDaysuu.ShortcutsEnabled = False
        Me.inm_TeikyoDaysuu.Size = New System.Drawing.Size(61, 20)
        Me.inm_TeikyoDaysuu.TabIndex = 6
        Me.inm_TeikyoDaysuu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TeikyoDaysuu.UseNegativeColor = True
        Me.inm_TeikyoDaysuu.ValueSign = CustomControl.CustomNumber.DataType.Char
        '
        'inm_TeikyoDaysuu1
        '
        Me.inm_TeikyoDaysuu1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TeikyoDaysuu1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_TeikyoDaysuu1.Enabled = False
        Me.inm_TeikyoDaysuu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TeikyoDaysuu1.ForeColor = System.Drawing.Color.Black
        Me.inm_TeikyoDaysuu1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TeikyoDaysuu1.IsHyouji = False
        Me.inm_TeikyoDaysuu1.Location = New System.Drawing.Point(355, 46)
        Me.inm_TeikyoDaysuu1.MaxLength = 4
        Me.inm_TeikyoDaysuu1.Name = "inm_TeikyoDaysuu1"
        Me.inm_TeikyoDaysuu1.NegativeColor = System.Drawing.Color.Red
        Me.inm_TeikyoDaysuu1.ShortcutsEnabled = False
        Me.inm_TeikyoDaysuu1.Size = New System.Drawing.Size(61, 20)
        Me.inm_TeikyoDaysuu1.TabIndex = 35
        Me.inm_TeikyoDaysuu1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TeikyoDaysuu1.UseNegativeColor = True
        Me.inm_TeikyoDaysuu1.ValueSign = CustomControl.CustomNumber.DataType.Char
        Me.inm_TeikyoDaysuu1.Visible = False
        '
        'lbl_ServiceName
        '
        Me.lbl_ServiceName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ServiceName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ServiceName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_ServiceName.Location = New System.Drawing.Point(141, 27)
        Me.lbl_ServiceName.Name = "lbl_ServiceName"
        Me.lbl_ServiceName.Size = New System.Drawing.Size(337, 15)
        Me.lbl_ServiceName.TabIndex = 0
        Me.lbl_ServiceName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(140, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(339, 21)
        Me.Label1.TabIndex = 38
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Number
        '
        Me.lbl_Number.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Number.Location = New System.Drawing.Point(79, 49)
        Me.lbl_Number.Name = "lbl_Number"
        Me.lbl_Number.Size = New System.Drawing.Size(50, 21)
        Me.lbl_Number.TabIndex = 1
        Me.lbl_Number.Text = "999 件"
        Me.lbl_Number.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_HokenGaku
        '
        Me.lbl_HokenGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HokenGaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HokenGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HokenGaku.Location = New System.Drawing.Point(404, 47)
        Me.lbl_HokenGaku.Name = "lbl_HokenGaku"
        Me.lbl_HokenGaku.Size = New System.Drawing.Size(55, 21)
        Me.lbl_HokenGaku.TabIndex = 0
        Me.lbl_HokenGaku.Text = "保険"
        Me.lbl_HokenGaku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_TNIchiran
        '
        Me.grp_TNIchiran.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TNIchiran.Controls.Add(Me.lbl_Kensu)
        Me.grp_TNIchiran.Controls.Add(Me.lbl_HokenGaku)
        Me.grp_TNIchiran.Controls.Add(Me.lbl_IchiranHobetsu3)
        Me.grp_TNIchiran.Controls.Add(Me.lbl_IchiranHobetsu1)
        Me.grp_TNIchiran.Controls.Add(Me.lbl_IchiranHobetsu2)
        Me.grp_TNIchiran.Controls.Add(Me.lbl_Number)
        Me.grp_TNIchiran.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_TNIchiran.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TNIchiran.Location = New System.Drawing.Point(6, 258)
        Me.grp_TNIchiran.Name = "grp_TNIchiran"
        Me.grp_TNIchiran.Size = New System.Drawing.Size(836, 196)
        Me.grp_TNIchiran.TabIndex = 11
        Me.grp_TNIchiran.TabStop = False
        Me.grp_TNIchiran.Text = "特定入所者情報一覧"
        '
        'lbl_Kensu
        '
        Me.lbl_Kensu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kensu.Location = New System.Drawing.Point(10, 49)
        Me.lbl_Kensu.Name = "lbl_Kensu"
        Me.lbl_Kensu.Size = New System.Drawing.Size(77, 21)
        Me.lbl_Kensu.TabIndex = 6
        Me.lbl_Kensu.Text = "登録件数："
        Me.lbl_Kensu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IchiranHobetsu3
        '
        Me.lbl_IchiranHobetsu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IchiranHobetsu3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IchiranHobetsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IchiranHobetsu3.Location = New System.Drawing.Point(651, 47)
        Me.lbl_IchiranHobetsu3.Name = "lbl_IchiranHobetsu3"
        Me.lbl_IchiranHobetsu3.Size = New System.Drawing.Size(97, 21)
        Me.lbl_IchiranHobetsu3.TabIndex = 0
        Me.lbl_IchiranHobetsu3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_IchiranHobetsu1
        '
        Me.lbl_IchiranHobetsu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IchiranHobetsu1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IchiranHobetsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IchiranHobetsu1.Location = New System.Drawing.Point(459, 47)
        Me.lbl_IchiranHobetsu1.Name = "lbl_IchiranHobetsu1"
        Me.lbl_IchiranHobetsu1.Size = New System.Drawing.Size(96, 21)
        Me.lbl_IchiranHobetsu1.TabIndex = 0
        Me.lbl_IchiranHobetsu1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_IchiranHobetsu2
        '
        Me.lbl_IchiranHobetsu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IchiranHobetsu2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_IchiranHobetsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IchiranHobetsu2.Location = New System.Drawing.Point(555, 47)
        Me.lbl_IchiranHobetsu2.Name = "lbl_IchiranHobetsu2"
        Me.lbl_IchiranHobetsu2.Size = New System.Drawing.Size(96, 21)
        Me.lbl_IchiranHobetsu2.TabIndex = 0
        Me.lbl_IchiranHobetsu2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_KingakuHosei
        '
        Me.btn_KingakuHosei.BackColor = System.Drawing.Color.Transparent
        Me.btn_KingakuHosei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_KingakuHosei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_KingakuHosei.Location = New System.Drawing.Point(669, 271)
        Me.btn_KingakuHosei.Name = "btn_KingakuHosei"
        Me.btn_KingakuHosei.Size = New System.Drawing.Size(150, 30)
        Me.btn_KingakuHosei.TabIndex = 14
        Me.btn_KingakuHosei.Text = "選択行の金額補正"
        Me.btn_KingakuHosei.UseVisualStyleBackColor = False
        '
        'spr_TNIchiran
        '
        Me.spr_TNIchiran.AllowUserToAddRows = False
        Me.spr_TNIchiran.AllowUserToDeleteRows = False
        Me.spr_TNIchiran.AllowUserToResizeColumns = False
        Me.spr_TNIchiran.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_TNIchiran.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.spr_TNIchiran.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_TNIchiran.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_TNIchiran.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_TNIchiran.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.spr_TNIchiran.ColumnHeadersHeight = 34
        Me.spr_TNIchiran.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_TNIchiran.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18})
        Me.spr_TNIchiran.EnableHeadersVisualStyles = False
        Me.spr_TNIchiran.Location = New System.Drawing.Point(14, 327)
        Me.spr_TNIchiran.MultiSelect = False
        Me.spr_TNIchiran.Name = "spr_TNIchiran"
        Me.spr_TNIchiran.ReadOnly = True
        Me.spr_TNIchiran.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_TNIchiran.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.spr_TNIchiran.RowTemplate.Height = 21
        Me.spr_TNIchiran.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_TNIchiran.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_TNIchiran.Size = New System.Drawing.Size(818, 118)
        Me.spr_TNIchiran.StandardTab = True
        Me.spr_TNIchiran.TabIndex = 11
        '
        'Column4
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "XX-XXXX"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column4.HeaderText = "コード"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 60
        '
        'Column5
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column5.HeaderText = "サービス名称"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 110
        '
        'Column6
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "#,##0"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column6.HeaderText = "費用単価"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 69
        '
        'Column7
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "#,##0"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column7.HeaderText = "負担" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "限度額"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 60
        '
        'Column8
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "#0"
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column8.HeaderText = "日数"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 41
        '
        'Column9
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "###,##0"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column9.HeaderText = "費用額"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 55
        '
        'Column10
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "###,##0"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column10.HeaderText = "請求額"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 55
        '
        'Column11
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "#0"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column11.HeaderText = "日数"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 41
        '
        'Column12
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "###,##0"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column12.HeaderText = "請求額"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 55
        '
        'Column13
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "#0"
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column13.HeaderText = "日数"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 41
        '
        'Column14
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "###,##0"
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column14.HeaderText = "請求額"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 55
        '
        'Column15
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "#0"
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column15.HeaderText = "日数"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.Width = 41
        '
        'Column16
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "###,##0"
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column16.HeaderText = "請求額"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.Width = 55
        '
        'Column17
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "##,##0"
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column17.HeaderText = "利用者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "負担額"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column17.Width = 65
        '
        'Column18
        '
        Me.Column18.HeaderText = "Column18"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column18.Visible = False
        '
        'btn_RowDelete
        '
        Me.btn_RowDelete.BackColor = System.Drawing.Color.Transparent
        Me.btn_RowDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RowDelete.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RowDelete.Location = New System.Drawing.Point(742, 228)
        Me.btn_RowDelete.Name = "btn_RowDelete"
        Me.btn_RowDelete.Size = New System.Drawing.Size(100, 30)
        Me.btn_RowDelete.TabIndex = 13
        Me.btn_RowDelete.Text = "行削除"
        Me.btn_RowDelete.UseVisualStyleBackColor = False
        '
        'spr_ServiceList
        '
        Me.spr_ServiceList.AllowUserToAddRows = False
        Me.spr_ServiceList.AllowUserToDeleteRows = False
        Me.spr_ServiceList.AllowUserToResizeColumns = False
        Me.spr_ServiceList.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_ServiceList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.spr_ServiceList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_ServiceList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_ServiceList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_ServiceList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.spr_ServiceList.ColumnHeadersHeight = 22
        Me.spr_ServiceList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_ServiceList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.spr_ServiceList.EnableHeadersVisualStyles = False
        Me.spr_ServiceList.Location = New System.Drawing.Point(6, 67)
        Me.spr_ServiceList.MultiSelect = False
        Me.spr_ServiceList.Name = "spr_ServiceList"
        Me.spr_ServiceList.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_ServiceList.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.spr_ServiceList.RowHeadersVisible = False
        DataGridViewCellStyle12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_ServiceList.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.spr_ServiceList.RowTemplate.Height = 21
        Me.spr_ServiceList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_ServiceList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_ServiceList.Size = New System.Drawing.Size(291, 185)
        Me.spr_ServiceList.StandardTab = True
        Me.spr_ServiceList.TabIndex = 1
        '
        'Column1
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.Format = "XX-XXXX"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column1.HeaderText = "コード"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'Column2
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column2.HeaderText = "サービス名称"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 216
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Visible = False
        '
        'btn_Up
        '
        Me.btn_Up.BackColor = System.Drawing.Color.Transparent
        Me.btn_Up.Image = Global.My.Resources.Resources.btn_up_syusei
        Me.btn_Up.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.Location = New System.Drawing.Point(562, 228)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(113, 30)
        Me.btn_Up.TabIndex = 12
        Me.btn_Up.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.UseVisualStyleBackColor = False
        '
        'btn_Down
        '
        Me.btn_Down.BackColor = System.Drawing.Color.Transparent
        Me.btn_Down.Image = Global.My.Resources.Resources.btn_down_touroku
        Me.btn_Down.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Down.Location = New System.Drawing.Point(405, 228)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(113, 30)
        Me.btn_Down.TabIndex = 10
        Me.btn_Down.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Down.UseVisualStyleBackColor = False
        '
        'btn_Right
        '
        Me.btn_Right.BackColor = System.Drawing.Color.Transparent
        Me.btn_Right.Image = Global.My.Resources.Resources.btn_right_2
        Me.btn_Right.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Right.Location = New System.Drawing.Point(303, 147)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(43, 48)
        Me.btn_Right.TabIndex = 3
        Me.btn_Right.Text = "選択"
        Me.btn_Right.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Right.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackgroundImage = Global.My.Resources.Resources.MenuStrip_BackImage
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(854, 22)
        Me.MenuStrip1.TabIndex = 24
        Me.MenuStrip1.Text = "ヘルプ(&H)"
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.AutoSize = False
        Me.ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Manual})
        Me.ToolStripMenuItem.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, -2, 0, 0)
        Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.ToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'TitleControl1
        '
        Me.TitleControl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TitleControl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TitleControl1.Location = New System.Drawing.Point(6, 27)
        Me.TitleControl1.Name = "TitleControl1"
        Me.TitleControl1.Size = New System.Drawing.Size(836, 34)
        Me.TitleControl1.TabIndex = 23
        Me.TitleControl1.TabStop = False
        '
        'mnu_Manual
        '
        Me.mnu_Manual.Name = "mnu_Manual"
        Me.mnu_Manual.Size = New System.Drawing.Size(156, 22)
        Me.mnu_Manual.Text = "マニュアル(&M)"
        '
        'TokuteiNyusyosyaForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(854, 626)
        Me.ControlBox = False
        Me.Controls.Add(Me.spr_TNIchiran)
        Me.Controls.Add(Me.spr_ServiceList)
        Me.Controls.Add(Me.grp_TNKSGoukei)
        Me.Controls.Add(Me.btn_AutoCreate)
        Me.Controls.Add(Me.TitleControl1)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.btn_KingakuHosei)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.btn_Right)
        Me.Controls.Add(Me.btn_Back)
        Me.Controls.Add(Me.grp_TNNyuryoku)
        Me.Controls.Add(Me.grp_TNIchiran)
        Me.Controls.Add(Me.btn_RowDelete)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "TokuteiNyusyosyaForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "特定入所者介護サービス費等情報"
        Me.grp_TNKSGoukei.ResumeLayout(False)
        Me.grp_TNKSGoukei.PerformLayout()
        Me.grp_TNNyuryoku.ResumeLayout(False)
        Me.grp_TNNyuryoku.PerformLayout()
        Me.grp_TNIchiran.ResumeLayout(False)
        CType(Me.spr_TNIchiran, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
