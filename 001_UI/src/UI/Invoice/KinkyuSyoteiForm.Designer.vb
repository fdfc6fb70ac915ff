Namespace UI.Invoice
Partial Class KinkyuSyoteiForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grp_KinkyuSyotei = New System.Windows.Forms.GroupBox()
        Me.lbl_SyoteiSum = New System.Windows.Forms.Label()
        Me.lbl_KSComment2 = New System.Windows.Forms.Label()
        Me.lbl_KSComment1 = New System.Windows.Forms.Label()
        Me.lbl_ShoteDays = New System.Windows.Forms.Label()
        Me.lbl_SyoteTani = New System.Windows.Forms.Label()
        Me.lbl_KSHeader2 = New System.Windows.Forms.Label()
        Me.lbl_KSHeader1 = New System.Windows.Forms.Label()
        Me.grp_Kinkyu = New System.Windows.Forms.GroupBox()
        Me.lbl_KinkyuSum = New System.Windows.Forms.Label()
        Me.lbl_KComment2 = New System.Windows.Forms.Label()
        Me.lbl_KComment1 = New System.Windows.Forms.Label()
        Me.lbl_KinkyuDays = New System.Windows.Forms.Label()
        Me.lbl_KinkyuTani = New System.Windows.Forms.Label()
        Me.lbl_KHeader2 = New System.Windows.Forms.Label()
        Me.lbl_KHeader1 = New System.Windows.Forms.Label()
        Me.grp_Info = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ied_Syoubyou1 = New CustomControl.CustomTextBox()
        Me.ied_Syoubyou3 = New CustomControl.CustomTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.idt_CDate2 = New CustomControl.CustomDateTime()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.idt_CDate3 = New CustomControl.CustomDateTime()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.idt_CDate1 = New CustomControl.CustomDateTime()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ied_Syoubyou2 = New CustomControl.CustomTextBox()
        Me.grp_SyoteiInfo = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.idt_ShoteCDate3 = New CustomControl.CustomDateTime()
        Me.lbl_ISHaeder5 = New System.Windows.Forms.Label()
        Me.lbl_ISHaeder3 = New System.Windows.Forms.Label()
        Me.lbl_ISHaeder1 = New System.Windows.Forms.Label()
        Me.ied_ShoteSyoubyou2 = New CustomControl.CustomTextBox()
        Me.idt_ShoteCDate2 = New CustomControl.CustomDateTime()
        Me.ied_ShoteSyoubyou3 = New CustomControl.CustomTextBox()
        Me.idt_ShoteCDate1 = New CustomControl.CustomDateTime()
        Me.ied_ShoteSyoubyou1 = New CustomControl.CustomTextBox()
        Me.ctrl_Title = New UI.TitleControl()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Manual = New System.Windows.Forms.ToolStripMenuItem()
        Me.grp_Tokutei = New System.Windows.Forms.GroupBox()
        Me.inm_TokuteiKouhi3 = New CustomControl.CustomNumber()
        Me.inm_TokuteiKouhi2 = New CustomControl.CustomNumber()
        Me.inm_TokuteiKouhi1 = New CustomControl.CustomNumber()
        Me.inm_Tokutei5 = New CustomControl.CustomNumber()
        Me.inm_Tokutei4 = New CustomControl.CustomNumber()
        Me.inm_Tokutei3 = New CustomControl.CustomNumber()
        Me.inm_Tokutei2 = New CustomControl.CustomNumber()
        Me.inm_Tokutei1 = New CustomControl.CustomNumber()
        Me.lbl_Kouhi3 = New System.Windows.Forms.Label()
        Me.lbl_Kouhi2 = New System.Windows.Forms.Label()
        Me.lbl_Kouhi1 = New System.Windows.Forms.Label()
        Me.lbl_THaeder6 = New System.Windows.Forms.Label()
        Me.lbl_THaeder5 = New System.Windows.Forms.Label()
        Me.lbl_THaeder3 = New System.Windows.Forms.Label()
        Me.lbl_THaeder4 = New System.Windows.Forms.Label()
        Me.lbl_THaeder1 = New System.Windows.Forms.Label()
        Me.lbl_THaeder2 = New System.Windows.Forms.Label()
        Me.grp_Other = New System.Windows.Forms.GroupBox()
        Me.inm_TDate = New CustomControl.CustomNumber()
        Me.inm_ODate = New CustomControl.CustomNumber()
        Me.ied_TMedical = New CustomControl.CustomTextBox()
        Me.ied_OMedical = New CustomControl.CustomTextBox()
        Me.lbl_OHaeder4 = New System.Windows.Forms.Label()
        Me.lbl_OHaeder2 = New System.Windows.Forms.Label()
        Me.lbl_OHaeder3 = New System.Windows.Forms.Label()
        Me.lbl_OHaeder1 = New System.Windows.Forms.Label()
        Me.lbl_TotalPage = New System.Windows.Forms.Label()
        Me.lbl_Head = New System.Windows.Forms.Label()
        Me.lbl_CurrentPage = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grp_Button1 = New System.Windows.Forms.GroupBox()
        Me.btn_DeletePage = New System.Windows.Forms.Button()
        Me.btn_AddPage = New System.Windows.Forms.Button()
        Me.grp_Button2 = New System.Windows.Forms.GroupBox()
        Me.btn_BeforePage = New System.Windows.Forms.Button()
        Me.btn_NextPage = New System.Windows.Forms.Button()
        Me.grp_button3 = New System.Windows.Forms.GroupBox()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.btn_Back = New System.Windows.Forms.Button()
        Me.grp_Code = New System.Windows.Forms.GroupBox()
        Me.icn_TekiyouScroll = New System.Windows.Forms.Panel()
        Me.ied_Tekiyo20 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo19 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo13 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo18 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo9 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo17 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo12 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo16 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo6 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo15 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo11 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo14 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo8 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo10 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo5 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo7 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo4 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo3 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo2 = New CustomControl.CustomTextBox()
        Me.ied_Tekiyo1 = New CustomControl.CustomTextBox()
        Me.lbl_Header20 = New System.Windows.Forms.Label()
        Me.lbl_Header19 = New System.Windows.Forms.Label()
        Me.lbl_Header18 = New System.Windows.Forms.Label()
        Me.lbl_Header17 = New System.Windows.Forms.Label()
        Me.lbl_Header16 = New System.Windows.Forms.Label()
        Me.lbl_Header15 = New System.Windows.Forms.Label()
        Me.lbl_Header14 = New System.Windows.Forms.Label()
        Me.lbl_Header13 = New System.Windows.Forms.Label()
        Me.lbl_Header12 = New System.Windows.Forms.Label()
        Me.lbl_Header11 = New System.Windows.Forms.Label()
        Me.lbl_Header10 = New System.Windows.Forms.Label()
        Me.lbl_Header9 = New System.Windows.Forms.Label()
        Me.lbl_Header8 = New System.Windows.Forms.Label()
        Me.lbl_Header7 = New System.Windows.Forms.Label()
        Me.lbl_Header6 = New System.Windows.Forms.Label()
        Me.lbl_Header5 = New System.Windows.Forms.Label()
        Me.lbl_Header4 = New System.Windows.Forms.Label()
        Me.lbl_Header3 = New System.Windows.Forms.Label()
        Me.lbl_Header2 = New System.Windows.Forms.Label()
        Me.lbl_Header1 = New System.Windows.Forms.Label()
        Me.grp_KinkyuSyotei.SuspendLayout()
        Me.grp_Kinkyu.SuspendLayout()
        Me.grp_Info.SuspendLayout()
        Me.grp_SyoteiInfo.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.grp_Tokutei.SuspendLayout()
        Me.grp_Other.SuspendLayout()
        Me.grp_Button1.SuspendLayout()
        Me.grp_Button2.SuspendLayout()
        Me.grp_button3.SuspendLayout()
        Me.grp_Code.SuspendLayout()
        Me.icn_TekiyouScroll.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_KinkyuSyotei
        '
        Me.grp_KinkyuSyotei.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_KinkyuSyotei.Controls.Add(Me.lbl_SyoteiSum)
        Me.grp_KinkyuSyotei.Controls.Add(Me.lbl_KSComment2)
        Me.grp_KinkyuSyotei.Controls.Add(Me.lbl_KSComment1)
        Me.grp_KinkyuSyotei.Controls.Add(Me.lbl_ShoteDays)
        Me.grp_KinkyuSyotei.Controls.Add(Me.lbl_SyoteTani)
        Me.grp_KinkyuSyotei.Controls.Add(Me.lbl_KSHeader2)
        Me.grp_KinkyuSyotei.Controls.Add(Me.lbl_KSHeader1)
        Me.grp_KinkyuSyotei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_KinkyuSyotei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_KinkyuSyotei.Location = New System.Drawing.Point(5, 66)
        Me.grp_KinkyuSyotei.Name = "grp_KinkyuSyotei"
        Me.grp_KinkyuSyotei.Size = New System.Drawing.Size(259, 68)
        Me.grp_KinkyuSyotei.TabIndex = 0
        Me.grp_KinkyuSyotei.TabStop = False
        Me.grp_KinkyuSyotei.Text = "所定疾患施設療養費"
        '
        'lbl_SyoteiSum
        '
        Me.lbl_SyoteiSum.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_SyoteiSum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SyoteiSum.Enabled = False
        Me.lbl_SyoteiSum.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SyoteiSum.ForeColor = System.Drawing.Color.Black
        Me.lbl_SyoteiSum.Location = New System.Drawing.Point(175, 36)
        Me.lbl_SyoteiSum.Name = "lbl_SyoteiSum"
        Me.lbl_SyoteiSum.Size = New System.Drawing.Size(60, 20)
        Me.lbl_SyoteiSum.TabIndex = 6
        Me.lbl_SyoteiSum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_KSComment2
        '
        Me.lbl_KSComment2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KSComment2.Location = New System.Drawing.Point(155, 38)
        Me.lbl_KSComment2.Name = "lbl_KSComment2"
        Me.lbl_KSComment2.Size = New System.Drawing.Size(15, 18)
        Me.lbl_KSComment2.TabIndex = 5
        Me.lbl_KSComment2.Text = "＝"
        Me.lbl_KSComment2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KSComment1
        '
        Me.lbl_KSComment1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KSComment1.Location = New System.Drawing.Point(72, 38)
        Me.lbl_KSComment1.Name = "lbl_KSComment1"
        Me.lbl_KSComment1.Size = New System.Drawing.Size(14, 18)
        Me.lbl_KSComment1.TabIndex = 3
        Me.lbl_KSComment1.Text = "×"
        Me.lbl_KSComment1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ShoteDays
        '
        Me.lbl_ShoteDays.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ShoteDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShoteDays.Enabled = False
        Me.lbl_ShoteDays.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ShoteDays.ForeColor = System.Drawing.Color.Black
        Me.lbl_ShoteDays.Location = New System.Drawing.Point(91, 36)
        Me.lbl_ShoteDays.Name = "lbl_ShoteDays"
        Me.lbl_ShoteDays.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ShoteDays.TabIndex = 4
        Me.lbl_ShoteDays.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_SyoteTani
        '
        Me.lbl_SyoteTani.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_SyoteTani.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SyoteTani.Enabled = False
        Me.lbl_SyoteTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SyoteTani.ForeColor = System.Drawing.Color.Black
        Me.lbl_SyoteTani.Location = New System.Drawing.Point(7, 36)
        Me.lbl_SyoteTani.Name = "lbl_SyoteTani"
        Me.lbl_SyoteTani.Size = New System.Drawing.Size(60, 20)
        Me.lbl_SyoteTani.TabIndex = 2
        Me.lbl_SyoteTani.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_KSHeader2
        '
        Me.lbl_KSHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KSHeader2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KSHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KSHeader2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KSHeader2.Location = New System.Drawing.Point(91, 16)
        Me.lbl_KSHeader2.Name = "lbl_KSHeader2"
        Me.lbl_KSHeader2.Size = New System.Drawing.Size(60, 20)
        Me.lbl_KSHeader2.TabIndex = 1
        Me.lbl_KSHeader2.Text = "日数"
        Me.lbl_KSHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KSHeader1
        '
        Me.lbl_KSHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KSHeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KSHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KSHeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KSHeader1.Location = New System.Drawing.Point(7, 16)
        Me.lbl_KSHeader1.Name = "lbl_KSHeader1"
        Me.lbl_KSHeader1.Size = New System.Drawing.Size(60, 20)
        Me.lbl_KSHeader1.TabIndex = 0
        Me.lbl_KSHeader1.Text = "単位数"
        Me.lbl_KSHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_Kinkyu
        '
        Me.grp_Kinkyu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KinkyuSum)
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KComment2)
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KComment1)
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KinkyuDays)
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KinkyuTani)
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KHeader2)
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KHeader1)
        Me.grp_Kinkyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Kinkyu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Kinkyu.Location = New System.Drawing.Point(5, 179)
        Me.grp_Kinkyu.Name = "grp_Kinkyu"
        Me.grp_Kinkyu.Size = New System.Drawing.Size(259, 68)
        Me.grp_Kinkyu.TabIndex = 1
        Me.grp_Kinkyu.TabStop = False
        Me.grp_Kinkyu.Text = "緊急時治療管理"
        '
        'lbl_KinkyuSum
        '
        Me.lbl_KinkyuSum.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_KinkyuSum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KinkyuSum.Enabled = False
        Me.lbl_KinkyuSum.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KinkyuSum.ForeColor = System.Drawing.Color.Black
        Me.lbl_KinkyuSum.Location = New System.Drawing.Point(175, 36)
        Me.lbl_KinkyuSum.Name = "lbl_KinkyuSum"
        Me.lbl_KinkyuSum.Size = New System.Drawing.Size(60, 20)
        Me.lbl_KinkyuSum.TabIndex = 6
        Me.lbl_KinkyuSum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_KComment2
        '
        Me.lbl_KComment2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KComment2.Location = New System.Drawing.Point(155, 38)
        Me.lbl_KComment2.Name = "lbl_KComment2"
        Me.lbl_KComment2.Size = New System.Drawing.Size(15, 18)
        Me.lbl_KComment2.TabIndex = 5
        Me.lbl_KComment2.Text = "＝"
        Me.lbl_KComment2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KComment1
        '
        Me.lbl_KComment1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KComment1.Location = New System.Drawing.Point(72, 38)
        Me.lbl_KComment1.Name = "lbl_KComment1"
        Me.lbl_KComment1.Size = New System.Drawing.Size(14, 18)
        Me.lbl_KComment1.TabIndex = 3
        Me.lbl_KComment1.Text = "×"
        Me.lbl_KComment1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KinkyuDays
        '
        Me.lbl_KinkyuDays.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_KinkyuDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KinkyuDays.Enabled = False
        Me.lbl_KinkyuDays.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KinkyuDays.ForeColor = System.Drawing.Color.Black
        Me.lbl_KinkyuDays.Location = New System.Drawing.Point(91, 36)
        Me.lbl_KinkyuDays.Name = "lbl_KinkyuDays"
        Me.lbl_KinkyuDays.Size = New System.Drawing.Size(60, 20)
        Me.lbl_KinkyuDays.TabIndex = 4
        Me.lbl_KinkyuDays.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_KinkyuTani
        '
        Me.lbl_KinkyuTani.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_KinkyuTani.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KinkyuTani.Enabled = False
        Me.lbl_KinkyuTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KinkyuTani.ForeColor = System.Drawing.Color.Black
        Me.lbl_KinkyuTani.Location = New System.Drawing.Point(7, 36)
        Me.lbl_KinkyuTani.Name = "lbl_KinkyuTani"
        Me.lbl_KinkyuTani.Size = New System.Drawing.Size(60, 20)
        Me.lbl_KinkyuTani.TabIndex = 2
        Me.lbl_KinkyuTani.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_KHeader2
        '
        Me.lbl_KHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KHeader2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KHeader2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KHeader2.Location = New System.Drawing.Point(91, 16)
        Me.lbl_KHeader2.Name = "lbl_KHeader2"
        Me.lbl_KHeader2.Size = New System.Drawing.Size(60, 20)
        Me.lbl_KHeader2.TabIndex = 1
        Me.lbl_KHeader2.Text = "日数"
        Me.lbl_KHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KHeader1
        '
        Me.lbl_KHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KHeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KHeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KHeader1.Location = New System.Drawing.Point(7, 16)
        Me.lbl_KHeader1.Name = "lbl_KHeader1"
        Me.lbl_KHeader1.Size = New System.Drawing.Size(60, 20)
        Me.lbl_KHeader1.TabIndex = 0
        Me.lbl_KHeader1.Text = "単位数"
        Me.lbl_KHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_Info
        '
        Me.grp_Info.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Info.Controls.Add(Me.Label4)
        Me.grp_Info.Controls.Add(Me.ied_Syoubyou1)
        Me.grp_Info.Controls.Add(Me.ied_Syoubyou3)
        Me.grp_Info.Controls.Add(Me.Label5)
        Me.grp_Info.Controls.Add(Me.idt_CDate2)
        Me.grp_Info.Controls.Add(Me.Label6)
        Me.grp_Info.Controls.Add(Me.idt_CDate3)
        Me.grp_Info.Controls.Add(Me.Label7)
        Me.grp_Info.Controls.Add(Me.idt_CDate1)
        Me.grp_Info.Controls.Add(Me.Label8)
        Me.grp_Info.Controls.Add(Me.ied_Syoubyou2)
        Me.grp_Info.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Info.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Info.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.grp_Info.Location = New System.Drawing.Point(268, 179)
        Me.grp_Info.Name = "grp_Info"
        Me.grp_Info.Size = New System.Drawing.Size(579, 106)
        Me.grp_Info.TabIndex = 15
        Me.grp_Info.TabStop = False
        Me.grp_Info.Text = "緊急時治療管理"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(315, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(250, 20)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "治療開始年月日"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ied_Syoubyou1
        '
        Me.ied_Syoubyou1.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Syoubyou1.Canhyphen = False
        Me.ied_Syoubyou1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Syoubyou1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Syoubyou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Syoubyou1.Format = "Ｚ"
        Me.ied_Syoubyou1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Syoubyou1.Location = New System.Drawing.Point(30, 36)
        Me.ied_Syoubyou1.MaxLength = 20
        Me.ied_Syoubyou1.Name = "ied_Syoubyou1"
        Me.ied_Syoubyou1.Size = New System.Drawing.Size(286, 20)
        Me.ied_Syoubyou1.TabIndex = 15
        '
        'ied_Syoubyou3
        '
        Me.ied_Syoubyou3.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Syoubyou3.Canhyphen = False
        Me.ied_Syoubyou3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Syoubyou3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Syoubyou3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Syoubyou3.Format = "Ｚ"
        Me.ied_Syoubyou3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Syoubyou3.Location = New System.Drawing.Point(30, 78)
        Me.ied_Syoubyou3.MaxLength = 20
        Me.ied_Syoubyou3.Name = "ied_Syoubyou3"
        Me.ied_Syoubyou3.Size = New System.Drawing.Size(286, 20)
        Me.ied_Syoubyou3.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(30, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(286, 20)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "傷病名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'idt_CDate2
        '
        Me.idt_CDate2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_CDate2.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.文字列和暦
        Me.idt_CDate2.ComboColor = System.Drawing.Color.White
        Me.idt_CDate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_CDate2.Format = CustomControl.CustomDateTime.FormatType.Year_Month_LeftSpace_Day
        Me.idt_CDate2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_CDate2.Location = New System.Drawing.Point(316, 57)
        Me.idt_CDate2.Name = "idt_CDate2"
        Me.idt_CDate2.Size = New System.Drawing.Size(250, 21)
        Me.idt_CDate2.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(8, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 20)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "③"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'idt_CDate3
        '
        Me.idt_CDate3.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_CDate3.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.文字列和暦
        Me.idt_CDate3.ComboColor = System.Drawing.Color.White
        Me.idt_CDate3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_CDate3.Format = CustomControl.CustomDateTime.FormatType.Year_Month_LeftSpace_Day
        Me.idt_CDate3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_CDate3.Location = New System.Drawing.Point(316, 78)
        Me.idt_CDate3.Name = "idt_CDate3"
        Me.idt_CDate3.Size = New System.Drawing.Size(250, 21)
        Me.idt_CDate3.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(8, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 20)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "②"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'idt_CDate1
        '
        Me.idt_CDate1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_CDate1.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.文字列和暦
        Me.idt_CDate1.ComboColor = System.Drawing.Color.White
        Me.idt_CDate1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_CDate1.Format = CustomControl.CustomDateTime.FormatType.Year_Month_LeftSpace_Day
        Me.idt_CDate1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_CDate1.Location = New System.Drawing.Point(316, 36)
        Me.idt_CDate1.Name = "idt_CDate1"
        Me.idt_CDate1.Size = New System.Drawing.Size(250, 21)
        Me.idt_CDate1.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(8, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 20)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "①"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_Syoubyou2
        '
        Me.ied_Syoubyou2.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Syoubyou2.Canhyphen = False
        Me.ied_Syoubyou2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Syoubyou2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Syoubyou2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Syoubyou2.Format = "Ｚ"
        Me.ied_Syoubyou2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Syoubyou2.Location = New System.Drawing.Point(30, 57)
        Me.ied_Syoubyou2.MaxLength = 20
        Me.ied_Syoubyou2.Name = "ied_Syoubyou2"
        Me.ied_Syoubyou2.Size = New System.Drawing.Size(286, 20)
        Me.ied_Syoubyou2.TabIndex = 17
        '
        'grp_SyoteiInfo
        '
        Me.grp_SyoteiInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_SyoteiInfo.Controls.Add(Me.Label3)
        Me.grp_SyoteiInfo.Controls.Add(Me.Label2)
        Me.grp_SyoteiInfo.Controls.Add(Me.idt_ShoteCDate3)
        Me.grp_SyoteiInfo.Controls.Add(Me.lbl_ISHaeder5)
        Me.grp_SyoteiInfo.Controls.Add(Me.lbl_ISHaeder3)
        Me.grp_SyoteiInfo.Controls.Add(Me.lbl_ISHaeder1)
        Me.grp_SyoteiInfo.Controls.Add(Me.ied_ShoteSyoubyou2)
        Me.grp_SyoteiInfo.Controls.Add(Me.idt_ShoteCDate2)
        Me.grp_SyoteiInfo.Controls.Add(Me.ied_ShoteSyoubyou3)
        Me.grp_SyoteiInfo.Controls.Add(Me.idt_ShoteCDate1)
        Me.grp_SyoteiInfo.Controls.Add(Me.ied_ShoteSyoubyou1)
        Me.grp_SyoteiInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_SyoteiInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_SyoteiInfo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.grp_SyoteiInfo.Location = New System.Drawing.Point(268, 66)
        Me.grp_SyoteiInfo.Name = "grp_SyoteiInfo"
        Me.grp_SyoteiInfo.Size = New System.Drawing.Size(579, 106)
        Me.grp_SyoteiInfo.TabIndex = 9
        Me.grp_SyoteiInfo.TabStop = False
        Me.grp_SyoteiInfo.Text = "所定疾患施設療養費"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(315, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(250, 20)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "療養開始年月日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(30, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(286, 20)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "傷病名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'idt_ShoteCDate3
        '
        Me.idt_ShoteCDate3.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_ShoteCDate3.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.文字列和暦
        Me.idt_ShoteCDate3.ComboColor = System.Drawing.Color.White
        Me.idt_ShoteCDate3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_ShoteCDate3.Format = CustomControl.CustomDateTime.FormatType.Year_Month_LeftSpace_Day
        Me.idt_ShoteCDate3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_ShoteCDate3.Location = New System.Drawing.Point(316, 78)
        Me.idt_ShoteCDate3.Name = "idt_ShoteCDate3"
        Me.idt_ShoteCDate3.Size = New System.Drawing.Size(250, 21)
        Me.idt_ShoteCDate3.TabIndex = 14
        '
        'lbl_ISHaeder5
        '
        Me.lbl_ISHaeder5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ISHaeder5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ISHaeder5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ISHaeder5.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ISHaeder5.Location = New System.Drawing.Point(8, 78)
        Me.lbl_ISHaeder5.Name = "lbl_ISHaeder5"
        Me.lbl_ISHaeder5.Size = New System.Drawing.Size(22, 20)
        Me.lbl_ISHaeder5.TabIndex = 8
        Me.lbl_ISHaeder5.Text = "③"
        Me.lbl_ISHaeder5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ISHaeder3
        '
        Me.lbl_ISHaeder3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ISHaeder3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ISHaeder3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ISHaeder3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ISHaeder3.Location = New System.Drawing.Point(8, 57)
        Me.lbl_ISHaeder3.Name = "lbl_ISHaeder3"
        Me.lbl_ISHaeder3.Size = New System.Drawing.Size(22, 20)
        Me.lbl_ISHaeder3.TabIndex = 4
        Me.lbl_ISHaeder3.Text = "②"
        Me.lbl_ISHaeder3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ISHaeder1
        '
        Me.lbl_ISHaeder1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ISHaeder1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ISHaeder1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ISHaeder1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ISHaeder1.Location = New System.Drawing.Point(8, 36)
        Me.lbl_ISHaeder1.Name = "lbl_ISHaeder1"
        Me.lbl_ISHaeder1.Size = New System.Drawing.Size(22, 20)
        Me.lbl_ISHaeder1.TabIndex = 0
        Me.lbl_ISHaeder1.Text = "①"
        Me.lbl_ISHaeder1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_ShoteSyoubyou2
        '
        Me.ied_ShoteSyoubyou2.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_ShoteSyoubyou2.Canhyphen = False
        Me.ied_ShoteSyoubyou2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_ShoteSyoubyou2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ShoteSyoubyou2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_ShoteSyoubyou2.Format = "Ｚ"
        Me.ied_ShoteSyoubyou2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_ShoteSyoubyou2.Location = New System.Drawing.Point(30, 57)
        Me.ied_ShoteSyoubyou2.MaxLength = 20
        Me.ied_ShoteSyoubyou2.Name = "ied_ShoteSyoubyou2"
        Me.ied_ShoteSyoubyou2.Size = New System.Drawing.Size(286, 20)
        Me.ied_ShoteSyoubyou2.TabIndex = 11
        '
        'idt_ShoteCDate2
        '
        Me.idt_ShoteCDate2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_ShoteCDate2.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.文字列和暦
        Me.idt_ShoteCDate2.ComboColor = System.Drawing.Color.White
        Me.idt_ShoteCDate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_ShoteCDate2.Format = CustomControl.CustomDateTime.FormatType.Year_Month_LeftSpace_Day
        Me.idt_ShoteCDate2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_ShoteCDate2.Location = New System.Drawing.Point(316, 57)
        Me.idt_ShoteCDate2.Name = "idt_ShoteCDate2"
        Me.idt_ShoteCDate2.Size = New System.Drawing.Size(250, 21)
        Me.idt_ShoteCDate2.TabIndex = 12
        '
        'ied_ShoteSyoubyou3
        '
        Me.ied_ShoteSyoubyou3.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_ShoteSyoubyou3.Canhyphen = False
        Me.ied_ShoteSyoubyou3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_ShoteSyoubyou3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ShoteSyoubyou3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_ShoteSyoubyou3.Format = "Ｚ"
        Me.ied_ShoteSyoubyou3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_ShoteSyoubyou3.Location = New System.Drawing.Point(30, 78)
        Me.ied_ShoteSyoubyou3.MaxLength = 20
        Me.ied_ShoteSyoubyou3.Name = "ied_ShoteSyoubyou3"
        Me.ied_ShoteSyoubyou3.Size = New System.Drawing.Size(286, 20)
        Me.ied_ShoteSyoubyou3.TabIndex = 13
        '
        'idt_ShoteCDate1
        '
        Me.idt_ShoteCDate1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_ShoteCDate1.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.文字列和暦
        Me.idt_ShoteCDate1.ComboColor = System.Drawing.Color.White
        Me.idt_ShoteCDate1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_ShoteCDate1.Format = CustomControl.CustomDateTime.FormatType.Year_Month_LeftSpace_Day
        Me.idt_ShoteCDate1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_ShoteCDate1.Location = New System.Drawing.Point(316, 36)
        Me.idt_ShoteCDate1.Name = "idt_ShoteCDate1"
        Me.idt_ShoteCDate1.Size = New System.Drawing.Size(250, 21)
        Me.idt_ShoteCDate1.TabIndex = 10
        '
        'ied_ShoteSyoubyou1
        '
        Me.ied_ShoteSyoubyou1.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_ShoteSyoubyou1.Canhyphen = False
        Me.ied_ShoteSyoubyou1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_ShoteSyoubyou1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ShoteSyoubyou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_ShoteSyoubyou1.Format = "Ｚ"
        Me.ied_ShoteSyoubyou1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_ShoteSyoubyou1.Location = New System.Drawing.Point(30, 36)
        Me.ied_ShoteSyoubyou1.MaxLength = 20
        Me.ied_ShoteSyoubyou1.Name = "ied_ShoteSyoubyou1"
        Me.ied_ShoteSyoubyou1.Size = New System.Drawing.Size(286, 20)
        Me.ied_ShoteSyoubyou1.TabIndex = 9
        '
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_Title.Location = New System.Drawing.Point(10, 25)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(810, 34)
        Me.ctrl_Title.TabIndex = 17
        Me.ctrl_Title.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackgroundImage = Global.My.Resources.Resources.MenuStrip_BackImage
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(854, 22)
        Me.MenuStrip1.TabIndex = 19
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.AutoSize = False
        Me.ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Manual})
        Me.ToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, -2, 0, 0)
        Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.ToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'mnu_Manual
        '
        Me.mnu_Manual.Name = "mnu_Manual"
        Me.mnu_Manual.Size = New System.Drawing.Size(156, 22)
        Me.mnu_Manual.Text = "マニュアル(&M)"
        '
        'grp_Tokutei
        '
        Me.grp_Tokutei.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Tokutei.Controls.Add(Me.inm_TokuteiKouhi3)
        Me.grp_Tokutei.Controls.Add(Me.inm_TokuteiKouhi2)
        Me.grp_Tokutei.Controls.Add(Me.inm_TokuteiKouhi1)
        Me.grp_Tokutei.Controls.Add(Me.inm_Tokutei5)
        Me.grp_Tokutei.Controls.Add(Me.inm_Tokutei4)
        Me.grp_Tokutei.Controls.Add(Me.inm_Tokutei3)
        Me.grp_Tokutei.Controls.Add(Me.inm_Tokutei2)
        Me.grp_Tokutei.Controls.Add(Me.inm_Tokutei1)
        Me.grp_Tokutei.Controls.Add(Me.lbl_Kouhi3)
        Me.grp_Tokutei.Controls.Add(Me.lbl_Kouhi2)
        Me.grp_Tokutei.Controls.Add(Me.lbl_Kouhi1)
        Me.grp_Tokutei.Controls.Add(Me.lbl_THaeder6)
        Me.grp_Tokutei.Controls.Add(Me.lbl_THaeder5)
        Me.grp_Tokutei.Controls.Add(Me.lbl_THaeder3)
        Me.grp_Tokutei.Controls.Add(Me.lbl_THaeder4)
        Me.grp_Tokutei.Controls.Add(Me.lbl_THaeder1)
        Me.grp_Tokutei.Controls.Add(Me.lbl_THaeder2)
        Me.grp_Tokutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Tokutei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Tokutei.Location = New System.Drawing.Point(5, 289)
        Me.grp_Tokutei.Name = "grp_Tokutei"
        Me.grp_Tokutei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp_Tokutei.Size = New System.Drawing.Size(259, 195)
        Me.grp_Tokutei.TabIndex = 1
        Me.grp_Tokutei.TabStop = False
        Me.grp_Tokutei.Text = "特定治療（点数）"
        '
        'inm_TokuteiKouhi3
        '
        Me.inm_TokuteiKouhi3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TokuteiKouhi3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TokuteiKouhi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TokuteiKouhi3.ForeColor = System.Drawing.Color.Black
        Me.inm_TokuteiKouhi3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TokuteiKouhi3.IsHyouji = False
        Me.inm_TokuteiKouhi3.Location = New System.Drawing.Point(184, 160)
        Me.inm_TokuteiKouhi3.MaxLength = 6
        Me.inm_TokuteiKouhi3.Name = "inm_TokuteiKouhi3"
        Me.inm_TokuteiKouhi3.NegativeColor = System.Drawing.Color.Black
        Me.inm_TokuteiKouhi3.ShortcutsEnabled = False
        Me.inm_TokuteiKouhi3.Size = New System.Drawing.Size(70, 20)
        Me.inm_TokuteiKouhi3.TabIndex = 8
        Me.inm_TokuteiKouhi3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TokuteiKouhi3.ValueSign = CustomControl.CustomNumber.DataType.整数
        '
        'inm_TokuteiKouhi2
        '
        Me.inm_TokuteiKouhi2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TokuteiKouhi2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TokuteiKouhi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TokuteiKouhi2.ForeColor = System.Drawing.Color.Black
        Me.inm_TokuteiKouhi2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TokuteiKouhi2.IsHyouji = False
        Me.inm_TokuteiKouhi2.Location = New System.Drawing.Point(115, 160)
        Me.inm_TokuteiKouhi2.MaxLength = 6
        Me.inm_TokuteiKouhi2.Name = "inm_TokuteiKouhi2"
        Me.inm_TokuteiKouhi2.NegativeColor = System.Drawing.Color.Black
        Me.inm_TokuteiKouhi2.ShortcutsEnabled = False
        Me.inm_TokuteiKouhi2.Size = New System.Drawing.Size(70, 20)
        Me.inm_TokuteiKouhi2.TabIndex = 7
        Me.inm_TokuteiKouhi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TokuteiKouhi2.ValueSign = CustomControl.CustomNumber.DataType.整数
        '
        'inm_TokuteiKouhi1
        '
        Me.inm_TokuteiKouhi1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TokuteiKouhi1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TokuteiKouhi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TokuteiKouhi1.ForeColor = System.Drawing.Color.Black
        Me.inm_TokuteiKouhi1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TokuteiKouhi1.IsHyouji = False
        Me.inm_TokuteiKouhi1.Location = New System.Drawing.Point(46, 160)
        Me.inm_TokuteiKouhi1.MaxLength = 6
        Me.inm_TokuteiKouhi1.Name = "inm_TokuteiKouhi1"
        Me.inm_TokuteiKouhi1.NegativeColor = System.Drawing.Color.Black
        Me.inm_TokuteiKouhi1.ShortcutsEnabled = False
        Me.inm_TokuteiKouhi1.Size = New System.Drawing.Size(70, 20)
        Me.inm_TokuteiKouhi1.TabIndex = 6
        Me.inm_TokuteiKouhi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TokuteiKouhi1.ValueSign = CustomControl.CustomNumber.DataType.整数
        '
        'inm_Tokutei5
        '
        Me.inm_Tokutei5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Tokutei5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tokutei5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Tokutei5.ForeColor = System.Drawing.Color.Black
        Me.inm_Tokutei5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Tokutei5.IsHyouji = False
        Me.inm_Tokutei5.Location = New System.Drawing.Point(89, 104)
        Me.inm_Tokutei5.MaxLength = 6
        Me.inm_Tokutei5.Name = "inm_Tokutei5"
        Me.inm_Tokutei5.NegativeColor = System.Drawing.Color.Black
        Me.inm_Tokutei5.ShortcutsEnabled = False
        Me.inm_Tokutei5.Size = New System.Drawing.Size(67, 20)
        Me.inm_Tokutei5.TabIndex = 5
        Me.inm_Tokutei5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Tokutei5.ValueSign = CustomControl.CustomNumber.DataType.整数
        '
        'inm_Tokutei4
        '
        Me.inm_Tokutei4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Tokutei4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tokutei4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Tokutei4.ForeColor = System.Drawing.Color.Black
        Me.inm_Tokutei4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Tokutei4.IsHyouji = False
        Me.inm_Tokutei4.Location = New System.Drawing.Point(89, 83)
        Me.inm_Tokutei4.MaxLength = 6
        Me.inm_Tokutei4.Name = "inm_Tokutei4"
        Me.inm_Tokutei4.NegativeColor = System.Drawing.Color.Black
        Me.inm_Tokutei4.ShortcutsEnabled = False
        Me.inm_Tokutei4.Size = New System.Drawing.Size(67, 20)
        Me.inm_Tokutei4.TabIndex = 4
        Me.inm_Tokutei4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Tokutei4.ValueSign = CustomControl.CustomNumber.DataType.整数
        '
        'inm_Tokutei3
        '
        Me.inm_Tokutei3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Tokutei3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tokutei3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Tokutei3.ForeColor = System.Drawing.Color.Black
        Me.inm_Tokutei3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Tokutei3.IsHyouji = False
        Me.inm_Tokutei3.Location = New System.Drawing.Point(89, 62)
        Me.inm_Tokutei3.MaxLength = 6
        Me.inm_Tokutei3.Name = "inm_Tokutei3"
        Me.inm_Tokutei3.NegativeColor = System.Drawing.Color.Black
        Me.inm_Tokutei3.ShortcutsEnabled = False
        Me.inm_Tokutei3.Size = New System.Drawing.Size(67, 20)
        Me.inm_Tokutei3.TabIndex = 3
        Me.inm_Tokutei3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Tokutei3.ValueSign = CustomControl.CustomNumber.DataType.整数
        '
        'inm_Tokutei2
        '
        Me.inm_Tokutei2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Tokutei2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tokutei2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Tokutei2.ForeColor = System.Drawing.Color.Black
        Me.inm_Tokutei2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Tokutei2.IsHyouji = False
        Me.inm_Tokutei2.Location = New System.Drawing.Point(89, 41)
        Me.inm_Tokutei2.MaxLength = 6
        Me.inm_Tokutei2.Name = "inm_Tokutei2"
        Me.inm_Tokutei2.NegativeColor = System.Drawing.Color.Black
        Me.inm_Tokutei2.ShortcutsEnabled = False
        Me.inm_Tokutei2.Size = New System.Drawing.Size(67, 20)
        Me.inm_Tokutei2.TabIndex = 2
        Me.inm_Tokutei2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Tokutei2.ValueSign = CustomControl.CustomNumber.DataType.整数
        '
        'inm_Tokutei1
        '
        Me.inm_Tokutei1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Tokutei1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tokutei1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Tokutei1.ForeColor = System.Drawing.Color.Black
        Me.inm_Tokutei1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Tokutei1.IsHyouji = False
        Me.inm_Tokutei1.Location = New System.Drawing.Point(89, 20)
        Me.inm_Tokutei1.MaxLength = 6
        Me.inm_Tokutei1.Name = "inm_Tokutei1"
        Me.inm_Tokutei1.NegativeColor = System.Drawing.Color.Black
        Me.inm_Tokutei1.ShortcutsEnabled = False
        Me.inm_Tokutei1.Size = New System.Drawing.Size(67, 20)
        Me.inm_Tokutei1.TabIndex = 1
        Me.inm_Tokutei1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Tokutei1.ValueSign = CustomControl.CustomNumber.DataType.整数
        '
        'lbl_Kouhi3
        '
        Me.lbl_Kouhi3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kouhi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kouhi3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi3.Location = New System.Drawing.Point(184, 140)
        Me.lbl_Kouhi3.Name = "lbl_Kouhi3"
        Me.lbl_Kouhi3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi3.Size = New System.Drawing.Size(70, 20)
        Me.lbl_Kouhi3.TabIndex = 15
        Me.lbl_Kouhi3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi2
        '
        Me.lbl_Kouhi2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kouhi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kouhi2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi2.Location = New System.Drawing.Point(115, 140)
        Me.lbl_Kouhi2.Name = "lbl_Kouhi2"
        Me.lbl_Kouhi2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi2.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Kouhi2.TabIndex = 13
        Me.lbl_Kouhi2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kouhi1
        '
        Me.lbl_Kouhi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kouhi1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kouhi1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Kouhi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kouhi1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Kouhi1.Location = New System.Drawing.Point(46, 140)
        Me.lbl_Kouhi1.Name = "lbl_Kouhi1"
        Me.lbl_Kouhi1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Kouhi1.Size = New System.Drawing.Size(69, 20)
        Me.lbl_Kouhi1.TabIndex = 11
        Me.lbl_Kouhi1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_THaeder6
        '
        Me.lbl_THaeder6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THaeder6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THaeder6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_THaeder6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THaeder6.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THaeder6.Location = New System.Drawing.Point(8, 140)
        Me.lbl_THaeder6.Name = "lbl_THaeder6"
        Me.lbl_THaeder6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_THaeder6.Size = New System.Drawing.Size(38, 40)
        Me.lbl_THaeder6.TabIndex = 10
        Me.lbl_THaeder6.Text = "公費内訳"
        Me.lbl_THaeder6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_THaeder5
        '
        Me.lbl_THaeder5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THaeder5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THaeder5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_THaeder5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THaeder5.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THaeder5.Location = New System.Drawing.Point(8, 104)
        Me.lbl_THaeder5.Name = "lbl_THaeder5"
        Me.lbl_THaeder5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_THaeder5.Size = New System.Drawing.Size(80, 20)
        Me.lbl_THaeder5.TabIndex = 8
        Me.lbl_THaeder5.Text = "放射線治療"
        Me.lbl_THaeder5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_THaeder3
        '
        Me.lbl_THaeder3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THaeder3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THaeder3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_THaeder3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THaeder3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THaeder3.Location = New System.Drawing.Point(8, 62)
        Me.lbl_THaeder3.Name = "lbl_THaeder3"
        Me.lbl_THaeder3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_THaeder3.Size = New System.Drawing.Size(80, 20)
        Me.lbl_THaeder3.TabIndex = 4
        Me.lbl_THaeder3.Text = "手術"
        Me.lbl_THaeder3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_THaeder4
        '
        Me.lbl_THaeder4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THaeder4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THaeder4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_THaeder4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THaeder4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THaeder4.Location = New System.Drawing.Point(8, 83)
        Me.lbl_THaeder4.Name = "lbl_THaeder4"
        Me.lbl_THaeder4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_THaeder4.Size = New System.Drawing.Size(80, 20)
        Me.lbl_THaeder4.TabIndex = 6
        Me.lbl_THaeder4.Text = "麻酔"
        Me.lbl_THaeder4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_THaeder1
        '
        Me.lbl_THaeder1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THaeder1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THaeder1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_THaeder1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THaeder1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THaeder1.Location = New System.Drawing.Point(8, 20)
        Me.lbl_THaeder1.Name = "lbl_THaeder1"
        Me.lbl_THaeder1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_THaeder1.Size = New System.Drawing.Size(80, 20)
        Me.lbl_THaeder1.TabIndex = 0
        Me.lbl_THaeder1.Text = "ﾘﾊﾋﾞﾘﾃｰｼｮﾝ"
        Me.lbl_THaeder1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_THaeder2
        '
        Me.lbl_THaeder2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THaeder2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THaeder2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_THaeder2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THaeder2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THaeder2.Location = New System.Drawing.Point(8, 41)
        Me.lbl_THaeder2.Name = "lbl_THaeder2"
        Me.lbl_THaeder2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_THaeder2.Size = New System.Drawing.Size(80, 20)
        Me.lbl_THaeder2.TabIndex = 2
        Me.lbl_THaeder2.Text = "処置"
        Me.lbl_THaeder2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Other
        '
        Me.grp_Other.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Other.Controls.Add(Me.inm_TDate)
        Me.grp_Other.Controls.Add(Me.inm_ODate)
        Me.grp_Other.Controls.Add(Me.ied_TMedical)
        Me.grp_Other.Controls.Add(Me.ied_OMedical)
        Me.grp_Other.Controls.Add(Me.lbl_OHaeder4)
        Me.grp_Other.Controls.Add(Me.lbl_OHaeder2)
        Me.grp_Other.Controls.Add(Me.lbl_OHaeder3)
        Me.grp_Other.Controls.Add(Me.lbl_OHaeder1)
        Me.grp_Other.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Other.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Other.Location = New System.Drawing.Point(268, 494)
        Me.grp_Other.Name = "grp_Other"
        Me.grp_Other.Size = New System.Drawing.Size(579, 69)
        Me.grp_Other.TabIndex = 41
        Me.grp_Other.TabStop = False
        Me.grp_Other.Text = "他科受診"
        '
        'inm_TDate
        '
        Me.inm_TDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TDate.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TDate.ForeColor = System.Drawing.Color.Black
        Me.inm_TDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TDate.IsHyouji = False
        Me.inm_TDate.Location = New System.Drawing.Point(533, 39)
        Me.inm_TDate.MaxLength = 2
        Me.inm_TDate.Name = "inm_TDate"
        Me.inm_TDate.NegativeColor = System.Drawing.Color.Black
        Me.inm_TDate.ShortcutsEnabled = False
        Me.inm_TDate.Size = New System.Drawing.Size(40, 20)
        Me.inm_TDate.TabIndex = 44
        Me.inm_TDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TDate.ValueSign = CustomControl.CustomNumber.DataType.整数
        '
        'inm_ODate
        '
        Me.inm_ODate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_ODate.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_ODate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_ODate.ForeColor = System.Drawing.Color.Black
        Me.inm_ODate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_ODate.IsHyouji = False
        Me.inm_ODate.Location = New System.Drawing.Point(533, 18)
        Me.inm_ODate.MaxLength = 2
        Me.inm_ODate.Name = "inm_ODate"
        Me.inm_ODate.NegativeColor = System.Drawing.Color.Black
        Me.inm_ODate.ShortcutsEnabled = False
        Me.inm_ODate.Size = New System.Drawing.Size(40, 20)
        Me.inm_ODate.TabIndex = 42
        Me.inm_ODate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_ODate.ValueSign = CustomControl.CustomNumber.DataType.整数
        '
        'ied_TMedical
        '
        Me.ied_TMedical.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_TMedical.Canhyphen = False
        Me.ied_TMedical.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_TMedical.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_TMedical.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_TMedical.Format = "Ｚ"
        Me.ied_TMedical.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_TMedical.Location = New System.Drawing.Point(117, 39)
        Me.ied_TMedical.MaxLength = 20
        Me.ied_TMedical.Name = "ied_TMedical"
        Me.ied_TMedical.Size = New System.Drawing.Size(347, 20)
        Me.ied_TMedical.TabIndex = 43
        '
        'ied_OMedical
        '
        Me.ied_OMedical.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_OMedical.Canhyphen = False
        Me.ied_OMedical.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_OMedical.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_OMedical.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_OMedical.Format = "Ｚ"
        Me.ied_OMedical.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_OMedical.Location = New System.Drawing.Point(117, 18)
        Me.ied_OMedical.MaxLength = 20
        Me.ied_OMedical.Name = "ied_OMedical"
        Me.ied_OMedical.Size = New System.Drawing.Size(347, 20)
        Me.ied_OMedical.TabIndex = 41
        '
        'lbl_OHaeder4
        '
        Me.lbl_OHaeder4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_OHaeder4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_OHaeder4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_OHaeder4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_OHaeder4.Location = New System.Drawing.Point(464, 39)
        Me.lbl_OHaeder4.Name = "lbl_OHaeder4"
        Me.lbl_OHaeder4.Size = New System.Drawing.Size(70, 20)
        Me.lbl_OHaeder4.TabIndex = 6
        Me.lbl_OHaeder4.Text = "通院日数"
        Me.lbl_OHaeder4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_OHaeder2
        '
        Me.lbl_OHaeder2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_OHaeder2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_OHaeder2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_OHaeder2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_OHaeder2.Location = New System.Drawing.Point(464, 18)
        Me.lbl_OHaeder2.Name = "lbl_OHaeder2"
        Me.lbl_OHaeder2.Size = New System.Drawing.Size(70, 20)
        Me.lbl_OHaeder2.TabIndex = 2
        Me.lbl_OHaeder2.Text = "往診日数"
        Me.lbl_OHaeder2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_OHaeder3
        '
        Me.lbl_OHaeder3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_OHaeder3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_OHaeder3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_OHaeder3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_OHaeder3.Location = New System.Drawing.Point(8, 39)
        Me.lbl_OHaeder3.Name = "lbl_OHaeder3"
        Me.lbl_OHaeder3.Size = New System.Drawing.Size(110, 20)
        Me.lbl_OHaeder3.TabIndex = 4
        Me.lbl_OHaeder3.Text = "通院医療機関名"
        Me.lbl_OHaeder3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_OHaeder1
        '
        Me.lbl_OHaeder1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_OHaeder1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_OHaeder1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_OHaeder1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_OHaeder1.Location = New System.Drawing.Point(8, 18)
        Me.lbl_OHaeder1.Name = "lbl_OHaeder1"
        Me.lbl_OHaeder1.Size = New System.Drawing.Size(110, 20)
        Me.lbl_OHaeder1.TabIndex = 0
        Me.lbl_OHaeder1.Text = "往診医療機関名"
        Me.lbl_OHaeder1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TotalPage
        '
        Me.lbl_TotalPage.Location = New System.Drawing.Point(547, 595)
        Me.lbl_TotalPage.Name = "lbl_TotalPage"
        Me.lbl_TotalPage.Size = New System.Drawing.Size(26, 20)
        Me.lbl_TotalPage.TabIndex = 26
        Me.lbl_TotalPage.Text = "99"
        Me.lbl_TotalPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Head
        '
        Me.lbl_Head.Location = New System.Drawing.Point(516, 580)
        Me.lbl_Head.Name = "lbl_Head"
        Me.lbl_Head.Size = New System.Drawing.Size(60, 15)
        Me.lbl_Head.TabIndex = 23
        Me.lbl_Head.Text = "ページ ："
        Me.lbl_Head.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CurrentPage
        '
        Me.lbl_CurrentPage.Location = New System.Drawing.Point(509, 595)
        Me.lbl_CurrentPage.Name = "lbl_CurrentPage"
        Me.lbl_CurrentPage.Size = New System.Drawing.Size(28, 20)
        Me.lbl_CurrentPage.TabIndex = 24
        Me.lbl_CurrentPage.Text = "99"
        Me.lbl_CurrentPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(525, 593)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 25)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = " / "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_Button1
        '
        Me.grp_Button1.Controls.Add(Me.btn_DeletePage)
        Me.grp_Button1.Controls.Add(Me.btn_AddPage)
        Me.grp_Button1.Location = New System.Drawing.Point(13, 567)
        Me.grp_Button1.Name = "grp_Button1"
        Me.grp_Button1.Size = New System.Drawing.Size(215, 53)
        Me.grp_Button1.TabIndex = 47
        Me.grp_Button1.TabStop = False
        '
        'btn_DeletePage
        '
        Me.btn_DeletePage.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_DeletePage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_DeletePage.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_DeletePage.Location = New System.Drawing.Point(110, 17)
        Me.btn_DeletePage.Name = "btn_DeletePage"
        Me.btn_DeletePage.Size = New System.Drawing.Size(100, 30)
        Me.btn_DeletePage.TabIndex = 48
        Me.btn_DeletePage.Text = "ページ削除"
        Me.btn_DeletePage.UseVisualStyleBackColor = False
        '
        'btn_AddPage
        '
        Me.btn_AddPage.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_AddPage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AddPage.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_AddPage.Location = New System.Drawing.Point(4, 16)
        Me.btn_AddPage.Name = "btn_AddPage"
        Me.btn_AddPage.Size = New System.Drawing.Size(100, 30)
        Me.btn_AddPage.TabIndex = 47
        Me.btn_AddPage.Text = "ページ追加"
        Me.btn_AddPage.UseVisualStyleBackColor = False
        '
        'grp_Button2
        '
        Me.grp_Button2.Controls.Add(Me.btn_BeforePage)
        Me.grp_Button2.Controls.Add(Me.btn_NextPage)
        Me.grp_Button2.Location = New System.Drawing.Point(240, 567)
        Me.grp_Button2.Name = "grp_Button2"
        Me.grp_Button2.Size = New System.Drawing.Size(216, 53)
        Me.grp_Button2.TabIndex = 45
        Me.grp_Button2.TabStop = False
        '
        'btn_BeforePage
        '
        Me.btn_BeforePage.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_BeforePage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_BeforePage.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_BeforePage.Location = New System.Drawing.Point(4, 16)
        Me.btn_BeforePage.Name = "btn_BeforePage"
        Me.btn_BeforePage.Size = New System.Drawing.Size(100, 30)
        Me.btn_BeforePage.TabIndex = 45
        Me.btn_BeforePage.Text = "前ページ"
        Me.btn_BeforePage.UseVisualStyleBackColor = False
        '
        'btn_NextPage
        '
        Me.btn_NextPage.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_NextPage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_NextPage.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_NextPage.Location = New System.Drawing.Point(109, 17)
        Me.btn_NextPage.Name = "btn_NextPage"
        Me.btn_NextPage.Size = New System.Drawing.Size(100, 30)
        Me.btn_NextPage.TabIndex = 46
        Me.btn_NextPage.Text = "次ページ"
        Me.btn_NextPage.UseVisualStyleBackColor = False
        '
        'grp_button3
        '
        Me.grp_button3.Controls.Add(Me.btn_Kakutei)
        Me.grp_button3.Controls.Add(Me.btn_Back)
        Me.grp_button3.Location = New System.Drawing.Point(626, 567)
        Me.grp_button3.Name = "grp_button3"
        Me.grp_button3.Size = New System.Drawing.Size(217, 53)
        Me.grp_button3.TabIndex = 49
        Me.grp_button3.TabStop = False
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(6, 16)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 49
        Me.btn_Kakutei.Text = "確定"
        '
        'btn_Back
        '
        Me.btn_Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Back.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Back.Location = New System.Drawing.Point(112, 16)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(100, 30)
        Me.btn_Back.TabIndex = 50
        Me.btn_Back.Text = "キャンセル"
        '
        'grp_Code
        '
        Me.grp_Code.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Code.Controls.Add(Me.icn_TekiyouScroll)
        Me.grp_Code.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Code.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Code.Location = New System.Drawing.Point(268, 289)
        Me.grp_Code.Name = "grp_Code"
        Me.grp_Code.Size = New System.Drawing.Size(579, 201)
        Me.grp_Code.TabIndex = 21
        Me.grp_Code.TabStop = False
        Me.grp_Code.Text = "摘要"
        '
        'icn_TekiyouScroll
        '
        Me.icn_TekiyouScroll.AutoScroll = True
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo20)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo19)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo13)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo18)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo9)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo17)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo12)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo16)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo6)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo15)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo11)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo14)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo8)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo10)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo5)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo7)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo4)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo3)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo2)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo1)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header20)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header19)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header18)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header17)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header16)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header15)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header14)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header13)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header12)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header11)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header10)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header9)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header8)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header7)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header6)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header5)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header4)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header3)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header2)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header1)
        Me.icn_TekiyouScroll.Location = New System.Drawing.Point(5, 15)
        Me.icn_TekiyouScroll.Name = "icn_TekiyouScroll"
        Me.icn_TekiyouScroll.Size = New System.Drawing.Size(564, 180)
        Me.icn_TekiyouScroll.TabIndex = 0
        Me.icn_TekiyouScroll.TabStop = True
        '
        'ied_Tekiyo20
        '
        Me.ied_Tekiyo20.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo20.Canhyphen = False
        Me.ied_Tekiyo20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo20.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo20.Format = "Ｚ"
        Me.ied_Tekiyo20.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo20.Location = New System.Drawing.Point(64, 380)
        Me.ied_Tekiyo20.MaxLength = 32
        Me.ied_Tekiyo20.Name = "ied_Tekiyo20"
        Me.ied_Tekiyo20.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo20.TabIndex = 40
        '
        'ied_Tekiyo19
        '
        Me.ied_Tekiyo19.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo19.Canhyphen = False
        Me.ied_Tekiyo19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo19.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo19.Format = "Ｚ"
        Me.ied_Tekiyo19.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo19.Location = New System.Drawing.Point(64, 360)
        Me.ied_Tekiyo19.MaxLength = 32
        Me.ied_Tekiyo19.Name = "ied_Tekiyo19"
        Me.ied_Tekiyo19.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo19.TabIndex = 39
        '
        'ied_Tekiyo13
        '
        Me.ied_Tekiyo13.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo13.Canhyphen = False
        Me.ied_Tekiyo13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo13.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo13.Format = "Ｚ"
        Me.ied_Tekiyo13.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo13.Location = New System.Drawing.Point(64, 240)
        Me.ied_Tekiyo13.MaxLength = 32
        Me.ied_Tekiyo13.Name = "ied_Tekiyo13"
        Me.ied_Tekiyo13.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo13.TabIndex = 33
        '
        'ied_Tekiyo18
        '
        Me.ied_Tekiyo18.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo18.Canhyphen = False
        Me.ied_Tekiyo18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo18.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo18.Format = "Ｚ"
        Me.ied_Tekiyo18.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo18.Location = New System.Drawing.Point(64, 340)
        Me.ied_Tekiyo18.MaxLength = 32
        Me.ied_Tekiyo18.Name = "ied_Tekiyo18"
        Me.ied_Tekiyo18.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo18.TabIndex = 38
        '
        'ied_Tekiyo9
        '
        Me.ied_Tekiyo9.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo9.Canhyphen = False
        Me.ied_Tekiyo9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo9.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo9.Format = "Ｚ"
        Me.ied_Tekiyo9.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo9.Location = New System.Drawing.Point(64, 160)
        Me.ied_Tekiyo9.MaxLength = 32
        Me.ied_Tekiyo9.Name = "ied_Tekiyo9"
        Me.ied_Tekiyo9.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo9.TabIndex = 29
        '
        'ied_Tekiyo17
        '
        Me.ied_Tekiyo17.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo17.Canhyphen = False
        Me.ied_Tekiyo17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo17.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo17.Format = "Ｚ"
        Me.ied_Tekiyo17.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo17.Location = New System.Drawing.Point(64, 320)
        Me.ied_Tekiyo17.MaxLength = 32
        Me.ied_Tekiyo17.Name = "ied_Tekiyo17"
        Me.ied_Tekiyo17.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo17.TabIndex = 37
        '
        'ied_Tekiyo12
        '
        Me.ied_Tekiyo12.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo12.Canhyphen = False
        Me.ied_Tekiyo12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo12.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo12.Format = "Ｚ"
        Me.ied_Tekiyo12.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo12.Location = New System.Drawing.Point(64, 220)
        Me.ied_Tekiyo12.MaxLength = 32
        Me.ied_Tekiyo12.Name = "ied_Tekiyo12"
        Me.ied_Tekiyo12.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo12.TabIndex = 32
        '
        'ied_Tekiyo16
        '
        Me.ied_Tekiyo16.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo16.Canhyphen = False
        Me.ied_Tekiyo16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo16.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo16.Format = "Ｚ"
        Me.ied_Tekiyo16.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo16.Location = New System.Drawing.Point(64, 300)
        Me.ied_Tekiyo16.MaxLength = 32
        Me.ied_Tekiyo16.Name = "ied_Tekiyo16"
        Me.ied_Tekiyo16.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo16.TabIndex = 36
        '
        'ied_Tekiyo6
        '
        Me.ied_Tekiyo6.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo6.Canhyphen = False
        Me.ied_Tekiyo6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo6.Format = "Ｚ"
        Me.ied_Tekiyo6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo6.Location = New System.Drawing.Point(64, 100)
        Me.ied_Tekiyo6.MaxLength = 32
        Me.ied_Tekiyo6.Name = "ied_Tekiyo6"
        Me.ied_Tekiyo6.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo6.TabIndex = 26
        '
        'ied_Tekiyo15
        '
        Me.ied_Tekiyo15.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo15.Canhyphen = False
        Me.ied_Tekiyo15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo15.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo15.Format = "Ｚ"
        Me.ied_Tekiyo15.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo15.Location = New System.Drawing.Point(64, 280)
        Me.ied_Tekiyo15.MaxLength = 32
        Me.ied_Tekiyo15.Name = "ied_Tekiyo15"
        Me.ied_Tekiyo15.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo15.TabIndex = 35
        '
        'ied_Tekiyo11
        '
        Me.ied_Tekiyo11.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo11.Canhyphen = False
        Me.ied_Tekiyo11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo11.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo11.Format = "Ｚ"
        Me.ied_Tekiyo11.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo11.Location = New System.Drawing.Point(64, 200)
        Me.ied_Tekiyo11.MaxLength = 32
        Me.ied_Tekiyo11.Name = "ied_Tekiyo11"
        Me.ied_Tekiyo11.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo11.TabIndex = 31
        '
        'ied_Tekiyo14
        '
        Me.ied_Tekiyo14.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo14.Canhyphen = False
        Me.ied_Tekiyo14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo14.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo14.Format = "Ｚ"
        Me.ied_Tekiyo14.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo14.Location = New System.Drawing.Point(64, 260)
        Me.ied_Tekiyo14.MaxLength = 32
        Me.ied_Tekiyo14.Name = "ied_Tekiyo14"
        Me.ied_Tekiyo14.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo14.TabIndex = 34
        '
        'ied_Tekiyo8
        '
        Me.ied_Tekiyo8.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo8.Canhyphen = False
        Me.ied_Tekiyo8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo8.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo8.Format = "Ｚ"
        Me.ied_Tekiyo8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo8.Location = New System.Drawing.Point(64, 140)
        Me.ied_Tekiyo8.MaxLength = 32
        Me.ied_Tekiyo8.Name = "ied_Tekiyo8"
        Me.ied_Tekiyo8.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo8.TabIndex = 28
        '
        'ied_Tekiyo10
        '
        Me.ied_Tekiyo10.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo10.Canhyphen = False
        Me.ied_Tekiyo10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo10.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo10.Format = "Ｚ"
        Me.ied_Tekiyo10.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo10.Location = New System.Drawing.Point(64, 180)
        Me.ied_Tekiyo10.MaxLength = 32
        Me.ied_Tekiyo10.Name = "ied_Tekiyo10"
        Me.ied_Tekiyo10.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo10.TabIndex = 30
        '
        'ied_Tekiyo5
        '
        Me.ied_Tekiyo5.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo5.Canhyphen = False
        Me.ied_Tekiyo5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo5.Format = "Ｚ"
        Me.ied_Tekiyo5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo5.Location = New System.Drawing.Point(64, 80)
        Me.ied_Tekiyo5.MaxLength = 32
        Me.ied_Tekiyo5.Name = "ied_Tekiyo5"
        Me.ied_Tekiyo5.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo5.TabIndex = 25
        '
        'ied_Tekiyo7
        '
        Me.ied_Tekiyo7.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo7.Canhyphen = False
        Me.ied_Tekiyo7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo7.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo7.Format = "Ｚ"
        Me.ied_Tekiyo7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo7.Location = New System.Drawing.Point(64, 120)
        Me.ied_Tekiyo7.MaxLength = 32
        Me.ied_Tekiyo7.Name = "ied_Tekiyo7"
        Me.ied_Tekiyo7.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo7.TabIndex = 27
        '
        'ied_Tekiyo4
        '
        Me.ied_Tekiyo4.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo4.Canhyphen = False
        Me.ied_Tekiyo4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo4.Format = "Ｚ"
        Me.ied_Tekiyo4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo4.Location = New System.Drawing.Point(64, 60)
        Me.ied_Tekiyo4.MaxLength = 32
        Me.ied_Tekiyo4.Name = "ied_Tekiyo4"
        Me.ied_Tekiyo4.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo4.TabIndex = 24
        '
        'ied_Tekiyo3
        '
        Me.ied_Tekiyo3.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo3.Canhyphen = False
        Me.ied_Tekiyo3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo3.Format = "Ｚ"
        Me.ied_Tekiyo3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo3.Location = New System.Drawing.Point(64, 40)
        Me.ied_Tekiyo3.MaxLength = 32
        Me.ied_Tekiyo3.Name = "ied_Tekiyo3"
        Me.ied_Tekiyo3.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo3.TabIndex = 23
        '
        'ied_Tekiyo2
        '
        Me.ied_Tekiyo2.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo2.Canhyphen = False
        Me.ied_Tekiyo2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo2.Format = "Ｚ"
        Me.ied_Tekiyo2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo2.Location = New System.Drawing.Point(64, 20)
        Me.ied_Tekiyo2.MaxLength = 32
        Me.ied_Tekiyo2.Name = "ied_Tekiyo2"
        Me.ied_Tekiyo2.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo2.TabIndex = 22
        '
        'ied_Tekiyo1
        '
        Me.ied_Tekiyo1.AllowSpace = CustomControl.CustomTextBox.DataType.すべて
        Me.ied_Tekiyo1.Canhyphen = False
        Me.ied_Tekiyo1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyo1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Tekiyo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Tekiyo1.Format = "Ｚ"
        Me.ied_Tekiyo1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.ied_Tekiyo1.Location = New System.Drawing.Point(64, 0)
        Me.ied_Tekiyo1.MaxLength = 32
        Me.ied_Tekiyo1.Name = "ied_Tekiyo1"
        Me.ied_Tekiyo1.Size = New System.Drawing.Size(483, 20)
        Me.ied_Tekiyo1.TabIndex = 21
        '
        'lbl_Header20
        '
        Me.lbl_Header20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header20.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header20.Location = New System.Drawing.Point(4, 380)
        Me.lbl_Header20.Name = "lbl_Header20"
        Me.lbl_Header20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header20.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header20.TabIndex = 38
        Me.lbl_Header20.Text = "摘要20"
        Me.lbl_Header20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header19
        '
        Me.lbl_Header19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header19.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header19.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header19.Location = New System.Drawing.Point(4, 360)
        Me.lbl_Header19.Name = "lbl_Header19"
        Me.lbl_Header19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header19.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header19.TabIndex = 36
        Me.lbl_Header19.Text = "摘要19"
        Me.lbl_Header19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header18
        '
        Me.lbl_Header18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header18.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header18.Location = New System.Drawing.Point(4, 340)
        Me.lbl_Header18.Name = "lbl_Header18"
        Me.lbl_Header18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header18.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header18.TabIndex = 34
        Me.lbl_Header18.Text = "摘要18"
        Me.lbl_Header18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header17
        '
        Me.lbl_Header17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header17.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header17.Location = New System.Drawing.Point(4, 320)
        Me.lbl_Header17.Name = "lbl_Header17"
        Me.lbl_Header17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header17.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header17.TabIndex = 32
        Me.lbl_Header17.Text = "摘要17"
        Me.lbl_Header17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header16
        '
        Me.lbl_Header16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header16.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header16.Location = New System.Drawing.Point(4, 300)
        Me.lbl_Header16.Name = "lbl_Header16"
        Me.lbl_Header16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header16.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header16.TabIndex = 30
        Me.lbl_Header16.Text = "摘要16"
        Me.lbl_Header16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header15
        '
        Me.lbl_Header15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header15.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header15.Location = New System.Drawing.Point(4, 280)
        Me.lbl_Header15.Name = "lbl_Header15"
        Me.lbl_Header15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header15.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header15.TabIndex = 28
        Me.lbl_Header15.Text = "摘要15"
        Me.lbl_Header15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header14
        '
        Me.lbl_Header14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header14.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header14.Location = New System.Drawing.Point(4, 260)
        Me.lbl_Header14.Name = "lbl_Header14"
        Me.lbl_Header14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header14.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header14.TabIndex = 26
        Me.lbl_Header14.Text = "摘要14"
        Me.lbl_Header14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header13
        '
        Me.lbl_Header13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header13.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header13.Location = New System.Drawing.Point(4, 240)
        Me.lbl_Header13.Name = "lbl_Header13"
        Me.lbl_Header13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header13.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header13.TabIndex = 24
        Me.lbl_Header13.Text = "摘要13"
        Me.lbl_Header13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header12
        '
        Me.lbl_Header12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header12.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header12.Location = New System.Drawing.Point(4, 220)
        Me.lbl_Header12.Name = "lbl_Header12"
        Me.lbl_Header12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header12.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header12.TabIndex = 22
        Me.lbl_Header12.Text = "摘要12"
        Me.lbl_Header12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header11
        '
        Me.lbl_Header11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header11.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header11.Location = New System.Drawing.Point(4, 200)
        Me.lbl_Header11.Name = "lbl_Header11"
        Me.lbl_Header11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header11.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header11.TabIndex = 20
        Me.lbl_Header11.Text = "摘要11"
        Me.lbl_Header11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header10
        '
        Me.lbl_Header10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header10.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header10.Location = New System.Drawing.Point(4, 180)
        Me.lbl_Header10.Name = "lbl_Header10"
        Me.lbl_Header10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header10.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header10.TabIndex = 18
        Me.lbl_Header10.Text = "摘要10"
        Me.lbl_Header10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header9
        '
        Me.lbl_Header9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header9.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header9.Location = New System.Drawing.Point(4, 160)
        Me.lbl_Header9.Name = "lbl_Header9"
        Me.lbl_Header9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header9.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header9.TabIndex = 16
        Me.lbl_Header9.Text = "摘要9"
        Me.lbl_Header9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header8
        '
        Me.lbl_Header8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header8.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header8.Location = New System.Drawing.Point(4, 140)
        Me.lbl_Header8.Name = "lbl_Header8"
        Me.lbl_Header8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header8.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header8.TabIndex = 14
        Me.lbl_Header8.Text = "摘要8"
        Me.lbl_Header8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header7
        '
        Me.lbl_Header7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header7.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header7.Location = New System.Drawing.Point(4, 120)
        Me.lbl_Header7.Name = "lbl_Header7"
        Me.lbl_Header7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header7.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header7.TabIndex = 12
        Me.lbl_Header7.Text = "摘要7"
        Me.lbl_Header7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header6
        '
        Me.lbl_Header6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header6.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header6.Location = New System.Drawing.Point(4, 100)
        Me.lbl_Header6.Name = "lbl_Header6"
        Me.lbl_Header6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header6.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header6.TabIndex = 10
        Me.lbl_Header6.Text = "摘要6"
        Me.lbl_Header6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header5
        '
        Me.lbl_Header5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header5.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header5.Location = New System.Drawing.Point(4, 80)
        Me.lbl_Header5.Name = "lbl_Header5"
        Me.lbl_Header5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header5.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header5.TabIndex = 8
        Me.lbl_Header5.Text = "摘要5"
        Me.lbl_Header5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header4
        '
        Me.lbl_Header4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header4.Location = New System.Drawing.Point(4, 60)
        Me.lbl_Header4.Name = "lbl_Header4"
        Me.lbl_Header4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header4.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header4.TabIndex = 6
        Me.lbl_Header4.Text = "摘要4"
        Me.lbl_Header4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header3
        '
        Me.lbl_Header3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header3.Location = New System.Drawing.Point(4, 40)
        Me.lbl_Header3.Name = "lbl_Header3"
        Me.lbl_Header3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header3.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header3.TabIndex = 4
        Me.lbl_Header3.Text = "摘要3"
        Me.lbl_Header3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header2
        '
        Me.lbl_Header2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header2.Location = New System.Drawing.Point(4, 20)
        Me.lbl_Header2.Name = "lbl_Header2"
        Me.lbl_Header2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header2.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header2.TabIndex = 2
        Me.lbl_Header2.Text = "摘要2"
        Me.lbl_Header2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header1
        '
        Me.lbl_Header1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Header1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header1.Location = New System.Drawing.Point(4, 0)
        Me.lbl_Header1.Name = "lbl_Header1"
        Me.lbl_Header1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Header1.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header1.TabIndex = 0
        Me.lbl_Header1.Text = "摘要1"
        Me.lbl_Header1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'KinkyuSyoteiForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(854, 626)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_Code)
        Me.Controls.Add(Me.lbl_TotalPage)
        Me.Controls.Add(Me.lbl_Head)
        Me.Controls.Add(Me.lbl_CurrentPage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grp_Button1)
        Me.Controls.Add(Me.grp_Button2)
        Me.Controls.Add(Me.grp_button3)
        Me.Controls.Add(Me.grp_Other)
        Me.Controls.Add(Me.grp_Tokutei)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.grp_Kinkyu)
        Me.Controls.Add(Me.grp_KinkyuSyotei)
        Me.Controls.Add(Me.grp_SyoteiInfo)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.grp_Info)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KinkyuSyoteiForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "所定疾患施設療養費等情報"
        Me.grp_KinkyuSyotei.ResumeLayout(False)
        Me.grp_Kinkyu.ResumeLayout(False)
        Me.grp_Info.ResumeLayout(False)
        Me.grp_Info.PerformLayout()
        Me.grp_SyoteiInfo.ResumeLayout(False)
        Me.grp_SyoteiInfo.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.grp_Tokutei.ResumeLayout(False)
        Me.grp_Tokutei.PerformLayout()
        Me.grp_Other.ResumeLayout(False)
        Me.grp_Other.PerformLayout()
        Me.grp_Button1.ResumeLayout(False)
        Me.grp_Button2.ResumeLayout(False)
        Me.grp_button3.ResumeLayout(False)
        Me.grp_Code.ResumeLayout(False)
        Me.icn_TekiyouScroll.ResumeLayout(False)
        Me.icn_TekiyouScroll.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
