Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TokuteiForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TokuteiForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbl_THeader1 = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu3_1 = New System.Windows.Forms.Label()
        Me.lbl_THeader3 = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu2_1 = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu1_1 = New System.Windows.Forms.Label()
        Me.btn_Copy = New System.Windows.Forms.Button()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.lbl_THeader2 = New System.Windows.Forms.Label()
        Me.lbl_ShikibetsuNo = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu2_2 = New System.Windows.Forms.Label()
        Me.lbl_ShikibetsuName = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu1_2 = New System.Windows.Forms.Label()
        Me.lbl_Number = New System.Windows.Forms.Label()
        Me.grp_TokuteiChiryoList = New System.Windows.Forms.GroupBox()
        Me.lbl_Kensu = New System.Windows.Forms.Label()
        Me.lbl_Houbetsu3_2 = New System.Windows.Forms.Label()
        Me.lbl_ShikibetsuNoHeader = New System.Windows.Forms.Label()
        Me.lbl_Comment = New System.Windows.Forms.Label()
        Me.lbl_THeader4 = New System.Windows.Forms.Label()
        Me.lbl_KinkyuTani = New System.Windows.Forms.Label()
        Me.btn_Back = New System.Windows.Forms.Button()
        Me.btn_RowDelete = New System.Windows.Forms.Button()
        Me.grp_NissuKaisu = New System.Windows.Forms.GroupBox()
        Me.ied_Tekiyou = New CustomControl.CustomTextBox()
        Me.inm_TokuteiKouhi3 = New CustomControl.CustomNumber()
        Me.inm_TokuteiKouhi2 = New CustomControl.CustomNumber()
        Me.inm_TokuteiKouhi1 = New CustomControl.CustomNumber()
        Me.inm_Days = New CustomControl.CustomNumber()
        Me.lbl_ShikibetsuName2 = New System.Windows.Forms.Label()
        Me.lbl_SHeader1 = New System.Windows.Forms.Label()
        Me.spr_ServiceList = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.spr_TokuteiList = New System.Windows.Forms.DataGridView()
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
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Right = New System.Windows.Forms.Button()
        Me.btn_Up = New System.Windows.Forms.Button()
        Me.btn_Down = New System.Windows.Forms.Button()
        Me.mnu_Help = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Manual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SpecificMasterControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.icmb_Syobyomei = New CustomControl.CustomComboBox()
        Me.ctrl_Title = New TitleControl()
        Me.grp_TokuteiChiryoList.SuspendLayout()
        Me.grp_NissuKaisu.SuspendLayout()
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_TokuteiList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnu_Help.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_THeader1
        '
        Me.lbl_THeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THeader1.Location = New System.Drawing.Point(6, 38)
        Me.lbl_THeader1.Name = "lbl_THeader1"
        Me.lbl_THeader1.Size = New System.Drawing.Size(80, 21)
        Me.lbl_THeader1.TabIndex = 5
        Me.lbl_THeader1.Text = "単位"
        Me.lbl_THeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Houbetsu3_1
        '
        Me.lbl_Houbetsu3_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu3_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Houbetsu3_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Houbetsu3_1.Location = New System.Drawing.Point(249, 84)
        Me.lbl_Houbetsu3_1.Name = "lbl_Houbetsu3_1"
        Me.lbl_Houbetsu3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Houbetsu3_1.Size = New System.Drawing.Size(80, 21)
        Me.lbl_Houbetsu3_1.TabIndex = 15
        Me.lbl_Houbetsu3_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_THeader3
        '
        Me.lbl_THeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THeader3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THeader3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_THeader3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THeader3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THeader3.Location = New System.Drawing.Point(6, 84)
        Me.lbl_THeader3.Name = "lbl_THeader3"
        Me.lbl_THeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_THeader3.Size = New System.Drawing.Size(80, 42)
        Me.lbl_THeader3.TabIndex = 10
        Me.lbl_THeader3.Text = "公費回数"
        Me.lbl_THeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Houbetsu2_1
        '
        Me.lbl_Houbetsu2_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu2_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Houbetsu2_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Houbetsu2_1.Location = New System.Drawing.Point(168, 84)
        Me.lbl_Houbetsu2_1.Name = "lbl_Houbetsu2_1"
        Me.lbl_Houbetsu2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Houbetsu2_1.Size = New System.Drawing.Size(80, 21)
        Me.lbl_Houbetsu2_1.TabIndex = 13
        Me.lbl_Houbetsu2_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Houbetsu1_1
        '
        Me.lbl_Houbetsu1_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu1_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Houbetsu1_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Houbetsu1_1.Location = New System.Drawing.Point(87, 84)
        Me.lbl_Houbetsu1_1.Name = "lbl_Houbetsu1_1"
        Me.lbl_Houbetsu1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Houbetsu1_1.Size = New System.Drawing.Size(80, 21)
        Me.lbl_Houbetsu1_1.TabIndex = 11
        Me.lbl_Houbetsu1_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Copy
        '
        Me.btn_Copy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Copy.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Copy.Location = New System.Drawing.Point(327, 63)
        Me.btn_Copy.Name = "btn_Copy"
        Me.btn_Copy.Size = New System.Drawing.Size(250, 30)
        Me.btn_Copy.TabIndex = 2
        Me.btn_Copy.Text = "前回算定した特別療養費を複写"
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(639, 593)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 14
        Me.btn_Kakutei.Text = "確定"
        '
        'lbl_THeader2
        '
        Me.lbl_THeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THeader2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THeader2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THeader2.Location = New System.Drawing.Point(6, 61)
        Me.lbl_THeader2.Name = "lbl_THeader2"
        Me.lbl_THeader2.Size = New System.Drawing.Size(80, 21)
        Me.lbl_THeader2.TabIndex = 7
        Me.lbl_THeader2.Text = "回数"
        Me.lbl_THeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ShikibetsuNo
        '
        Me.lbl_ShikibetsuNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ShikibetsuNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShikibetsuNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ShikibetsuNo.ForeColor = System.Drawing.Color.Black
        Me.lbl_ShikibetsuNo.Location = New System.Drawing.Point(87, 15)
        Me.lbl_ShikibetsuNo.Name = "lbl_ShikibetsuNo"
        Me.lbl_ShikibetsuNo.Size = New System.Drawing.Size(80, 21)
        Me.lbl_ShikibetsuNo.TabIndex = 1
        Me.lbl_ShikibetsuNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Houbetsu2_2
        '
        Me.lbl_Houbetsu2_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu2_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu2_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu2_2.Location = New System.Drawing.Point(485, 19)
        Me.lbl_Houbetsu2_2.Name = "lbl_Houbetsu2_2"
        Me.lbl_Houbetsu2_2.Size = New System.Drawing.Size(100, 20)
        Me.lbl_Houbetsu2_2.TabIndex = 3
        Me.lbl_Houbetsu2_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ShikibetsuName
        '
        Me.lbl_ShikibetsuName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ShikibetsuName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ShikibetsuName.ForeColor = System.Drawing.Color.Black
        Me.lbl_ShikibetsuName.Location = New System.Drawing.Point(169, 19)
        Me.lbl_ShikibetsuName.Name = "lbl_ShikibetsuName"
        Me.lbl_ShikibetsuName.Size = New System.Drawing.Size(321, 15)
        Me.lbl_ShikibetsuName.TabIndex = 3
        Me.lbl_ShikibetsuName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Houbetsu1_2
        '
        Me.lbl_Houbetsu1_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu1_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu1_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu1_2.Location = New System.Drawing.Point(385, 19)
        Me.lbl_Houbetsu1_2.Name = "lbl_Houbetsu1_2"
        Me.lbl_Houbetsu1_2.Size = New System.Drawing.Size(100, 20)
        Me.lbl_Houbetsu1_2.TabIndex = 2
        Me.lbl_Houbetsu1_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Number
        '
        Me.lbl_Number.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Number.Location = New System.Drawing.Point(103, 16)
        Me.lbl_Number.Name = "lbl_Number"
        Me.lbl_Number.Size = New System.Drawing.Size(48, 21)
        Me.lbl_Number.TabIndex = 1
        Me.lbl_Number.Text = "0 件"
        Me.lbl_Number.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_TokuteiChiryoList
        '
        Me.grp_TokuteiChiryoList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TokuteiChiryoList.Controls.Add(Me.lbl_Number)
        Me.grp_TokuteiChiryoList.Controls.Add(Me.lbl_Kensu)
        Me.grp_TokuteiChiryoList.Controls.Add(Me.lbl_Houbetsu1_2)
        Me.grp_TokuteiChiryoList.Controls.Add(Me.lbl_Houbetsu3_2)
        Me.grp_TokuteiChiryoList.Controls.Add(Me.lbl_Houbetsu2_2)
        Me.grp_TokuteiChiryoList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_TokuteiChiryoList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_TokuteiChiryoList.Location = New System.Drawing.Point(10, 337)
        Me.grp_TokuteiChiryoList.Name = "grp_TokuteiChiryoList"
        Me.grp_TokuteiChiryoList.Size = New System.Drawing.Size(885, 252)
        Me.grp_TokuteiChiryoList.TabIndex = 11
        Me.grp_TokuteiChiryoList.TabStop = False
        Me.grp_TokuteiChiryoList.Text = "特定診療一覧"
        '
        'lbl_Kensu
        '
        Me.lbl_Kensu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kensu.Location = New System.Drawing.Point(18, 16)
        Me.lbl_Kensu.Name = "lbl_Kensu"
        Me.lbl_Kensu.Size = New System.Drawing.Size(82, 21)
        Me.lbl_Kensu.TabIndex = 5
        Me.lbl_Kensu.Text = "登録件数："
        Me.lbl_Kensu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Houbetsu3_2
        '
        Me.lbl_Houbetsu3_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Houbetsu3_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Houbetsu3_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Houbetsu3_2.Location = New System.Drawing.Point(585, 19)
        Me.lbl_Houbetsu3_2.Name = "lbl_Houbetsu3_2"
        Me.lbl_Houbetsu3_2.Size = New System.Drawing.Size(100, 20)
        Me.lbl_Houbetsu3_2.TabIndex = 4
        Me.lbl_Houbetsu3_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ShikibetsuNoHeader
        '
        Me.lbl_ShikibetsuNoHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ShikibetsuNoHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShikibetsuNoHeader.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ShikibetsuNoHeader.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ShikibetsuNoHeader.Location = New System.Drawing.Point(6, 15)
        Me.lbl_ShikibetsuNoHeader.Name = "lbl_ShikibetsuNoHeader"
        Me.lbl_ShikibetsuNoHeader.Size = New System.Drawing.Size(80, 21)
        Me.lbl_ShikibetsuNoHeader.TabIndex = 0
        Me.lbl_ShikibetsuNoHeader.Text = "識別番号"
        Me.lbl_ShikibetsuNoHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Comment
        '
        Me.lbl_Comment.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Comment.Location = New System.Drawing.Point(173, 61)
        Me.lbl_Comment.Name = "lbl_Comment"
        Me.lbl_Comment.Size = New System.Drawing.Size(300, 20)
        Me.lbl_Comment.TabIndex = 9
        Me.lbl_Comment.Text = "→※入所(院)中・退所(院)後30日以内 99回"
        '
        'lbl_THeader4
        '
        Me.lbl_THeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_THeader4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_THeader4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_THeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_THeader4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_THeader4.Location = New System.Drawing.Point(6, 128)
        Me.lbl_THeader4.Name = "lbl_THeader4"
        Me.lbl_THeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_THeader4.Size = New System.Drawing.Size(80, 21)
        Me.lbl_THeader4.TabIndex = 17
        Me.lbl_THeader4.Text = "摘要"
        Me.lbl_THeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KinkyuTani
        '
        Me.lbl_KinkyuTani.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_KinkyuTani.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KinkyuTani.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KinkyuTani.ForeColor = System.Drawing.Color.Black
        Me.lbl_KinkyuTani.Location = New System.Drawing.Point(87, 38)
        Me.lbl_KinkyuTani.Name = "lbl_KinkyuTani"
        Me.lbl_KinkyuTani.Size = New System.Drawing.Size(80, 21)
        Me.lbl_KinkyuTani.TabIndex = 6
        Me.lbl_KinkyuTani.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Back
        '
        Me.btn_Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Back.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Back.Location = New System.Drawing.Point(745, 593)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(100, 30)
        Me.btn_Back.TabIndex = 15
        Me.btn_Back.Text = "キャンセル"
        '
        'btn_RowDelete
        '
        Me.btn_RowDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RowDelete.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RowDelete.Location = New System.Drawing.Point(771, 301)
        Me.btn_RowDelete.Name = "btn_RowDelete"
        Me.btn_RowDelete.Size = New System.Drawing.Size(100, 30)
        Me.btn_RowDelete.TabIndex = 13
        Me.btn_RowDelete.Text = "行削除"
        '
        'grp_NissuKaisu
        '
        Me.grp_NissuKaisu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_NissuKaisu.Controls.Add(Me.ied_Tekiyou)
        Me.grp_NissuKaisu.Controls.Add(Me.inm_TokuteiKouhi3)
        Me.grp_NissuKaisu.Controls.Add(Me.inm_TokuteiKouhi2)
        Me.grp_NissuKaisu.Controls.Add(Me.inm_TokuteiKouhi1)
        Me.grp_NissuKaisu.Controls.Add(Me.inm_Days)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_ShikibetsuNo)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_ShikibetsuNoHeader)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_Comment)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_THeader4)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_KinkyuTani)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_THeader2)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_THeader1)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_Houbetsu3_1)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_Houbetsu2_1)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_Houbetsu1_1)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_THeader3)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_ShikibetsuName)
        Me.grp_NissuKaisu.Controls.Add(Me.lbl_ShikibetsuName2)
        Me.grp_NissuKaisu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_NissuKaisu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_NissuKaisu.Location = New System.Drawing.Point(392, 128)
        Me.grp_NissuKaisu.Name = "grp_NissuKaisu"
        Me.grp_NissuKaisu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp_NissuKaisu.Size = New System.Drawing.Size(505, 158)
        Me.grp_NissuKaisu.TabIndex = 5
        Me.grp_NissuKaisu.TabStop = False
        '
        'ied_Tekiyou
        '
        Me.ied_Tekiyou.AllowSpace = CustomControl.CustomTextBox.DataType.String_Integer
        Me.ied_Tekiyou.Canhyphen = False
        Me.ied_Tekiyou.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Tekiyou.DisabledBackColor = System.Drawing.Color.Silver
        Me.ied_Tekiyou.Format = "Ｚ"
        Me.ied_Tekiyou.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Tekiyou.Location = New System.Drawing.Point(87, 128)
        Me.ied_Tekiyou.MaxLength = 50
        Me.ied_Tekiyou.Name = "ied_Tekiyou"
        Me.ied_Tekiyou.Size = New System.Drawing.Size(400, 20)
        Me.ied_Tekiyou.TabIndex = 9
        '
        'inm_TokuteiKouhi3
        '
        Me.inm_TokuteiKouhi3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TokuteiKouhi3.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_TokuteiKouhi3.Enabled = False
        Me.inm_TokuteiKouhi3.ForeColor = System.Drawing.Color.Black
        Me.inm_TokuteiKouhi3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TokuteiKouhi3.IsHyouji = False
        Me.inm_TokuteiKouhi3.Location = New System.Drawing.Point(249, 105)
        Me.inm_TokuteiKouhi3.MaxLength = 2
        Me.inm_TokuteiKouhi3.Name = "inm_TokuteiKouhi3"
        Me.inm_TokuteiKouhi3.NegativeColor = System.Drawing.Color.Red
        Me.inm_TokuteiKouhi3.ShortcutsEnabled = False
        Me.inm_TokuteiKouhi3.Size = New System.Drawing.Size(80, 20)
        Me.inm_TokuteiKouhi3.TabIndex = 8
        Me.inm_TokuteiKouhi3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TokuteiKouhi3.UseNegativeColor = True
        Me.inm_TokuteiKouhi3.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_TokuteiKouhi2
        '
        Me.inm_TokuteiKouhi2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TokuteiKouhi2.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_TokuteiKouhi2.Enabled = False
        Me.inm_TokuteiKouhi2.ForeColor = System.Drawing.Color.Black
        Me.inm_TokuteiKouhi2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TokuteiKouhi2.IsHyouji = False
        Me.inm_TokuteiKouhi2.Location = New System.Drawing.Point(168, 105)
        Me.inm_TokuteiKouhi2.MaxLength = 2
        Me.inm_TokuteiKouhi2.Name = "inm_TokuteiKouhi2"
        Me.inm_TokuteiKouhi2.NegativeColor = System.Drawing.Color.Red
        Me.inm_TokuteiKouhi2.ShortcutsEnabled = False
        Me.inm_TokuteiKouhi2.Size = New System.Drawing.Size(80, 20)
        Me.inm_TokuteiKouhi2.TabIndex = 7
        Me.inm_TokuteiKouhi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TokuteiKouhi2.UseNegativeColor = True
        Me.inm_TokuteiKouhi2.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_TokuteiKouhi1
        '
        Me.inm_TokuteiKouhi1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TokuteiKouhi1.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_TokuteiKouhi1.Enabled = False
        Me.inm_TokuteiKouhi1.ForeColor = System.Drawing.Color.Black
        Me.inm_TokuteiKouhi1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TokuteiKouhi1.IsHyouji = False
        Me.inm_TokuteiKouhi1.Location = New System.Drawing.Point(87, 105)
        Me.inm_TokuteiKouhi1.MaxLength = 2
        Me.inm_TokuteiKouhi1.Name = "inm_TokuteiKouhi1"
        Me.inm_TokuteiKouhi1.NegativeColor = System.Drawing.Color.Red
        Me.inm_TokuteiKouhi1.ShortcutsEnabled = False
        Me.inm_TokuteiKouhi1.Size = New System.Drawing.Size(80, 20)
        Me.inm_TokuteiKouhi1.TabIndex = 6
        Me.inm_TokuteiKouhi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TokuteiKouhi1.UseNegativeColor = True
        Me.inm_TokuteiKouhi1.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_Days
        '
        Me.inm_Days.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Days.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_Days.Enabled = False
        Me.inm_Days.ForeColor = System.Drawing.Color.Black
        Me.inm_Days.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Days.IsHyouji = False
        Me.inm_Days.Location = New System.Drawing.Point(87, 61)
        Me.inm_Days.MaxLength = 2
        Me.inm_Days.Name = "inm_Days"
        Me.inm_Days.NegativeColor = System.Drawing.Color.Red
        Me.inm_Days.ShortcutsEnabled = False
        Me.inm_Days.Size = New System.Drawing.Size(80, 20)
        Me.inm_Days.TabIndex = 5
        Me.inm_Days.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Days.UseNegativeColor = True
        Me.inm_Days.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'lbl_ShikibetsuName2
        '
        Me.lbl_ShikibetsuName2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ShikibetsuName2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShikibetsuName2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ShikibetsuName2.ForeColor = System.Drawing.Color.Black
        Me.lbl_ShikibetsuName2.Location = New System.Drawing.Point(168, 15)
        Me.lbl_ShikibetsuName2.Name = "lbl_ShikibetsuName2"
        Me.lbl_ShikibetsuName2.Size = New System.Drawing.Size(323, 21)
        Me.lbl_ShikibetsuName2.TabIndex = 18
        Me.lbl_ShikibetsuName2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_SHeader1
        '
        Me.lbl_SHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SHeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SHeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SHeader1.Location = New System.Drawing.Point(327, 99)
        Me.lbl_SHeader1.Name = "lbl_SHeader1"
        Me.lbl_SHeader1.Size = New System.Drawing.Size(70, 21)
        Me.lbl_SHeader1.TabIndex = 14
        Me.lbl_SHeader1.Text = "傷病名"
        Me.lbl_SHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spr_ServiceList
        '
        Me.spr_ServiceList.AllowUserToAddRows = False
        Me.spr_ServiceList.AllowUserToDeleteRows = False
        Me.spr_ServiceList.AllowUserToResizeColumns = False
        Me.spr_ServiceList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_ServiceList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.spr_ServiceList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_ServiceList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_ServiceList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_ServiceList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.spr_ServiceList.ColumnHeadersHeight = 22
        Me.spr_ServiceList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_ServiceList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column15})
        Me.spr_ServiceList.EnableHeadersVisualStyles = False
        Me.spr_ServiceList.Location = New System.Drawing.Point(10, 63)
        Me.spr_ServiceList.MultiSelect = False
        Me.spr_ServiceList.Name = "spr_ServiceList"
        Me.spr_ServiceList.ReadOnly = True
        Me.spr_ServiceList.RowHeadersVisible = False
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_ServiceList.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.spr_ServiceList.RowTemplate.Height = 21
        Me.spr_ServiceList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_ServiceList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_ServiceList.Size = New System.Drawing.Size(311, 263)
        Me.spr_ServiceList.StandardTab = True
        Me.spr_ServiceList.TabIndex = 1
        '
        'Column1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.Format = "9999"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column1.HeaderText = "識別"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'Column2
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column2.HeaderText = "識別名称"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 236
        '
        'Column15
        '
        Me.Column15.HeaderText = "Column15"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Visible = False
        '
        'spr_TokuteiList
        '
        Me.spr_TokuteiList.AllowUserToAddRows = False
        Me.spr_TokuteiList.AllowUserToDeleteRows = False
        Me.spr_TokuteiList.AllowUserToResizeColumns = False
        Me.spr_TokuteiList.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_TokuteiList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.spr_TokuteiList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_TokuteiList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_TokuteiList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_TokuteiList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.spr_TokuteiList.ColumnHeadersHeight = 22
        Me.spr_TokuteiList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_TokuteiList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column16})
        Me.spr_TokuteiList.EnableHeadersVisualStyles = False
        Me.spr_TokuteiList.Location = New System.Drawing.Point(28, 377)
        Me.spr_TokuteiList.MultiSelect = False
        Me.spr_TokuteiList.Name = "spr_TokuteiList"
        Me.spr_TokuteiList.ReadOnly = True
        Me.spr_TokuteiList.RowHeadersVisible = False
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_TokuteiList.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.spr_TokuteiList.RowTemplate.Height = 21
        Me.spr_TokuteiList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_TokuteiList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_TokuteiList.Size = New System.Drawing.Size(848, 208)
        Me.spr_TokuteiList.StandardTab = True
        Me.spr_TokuteiList.TabIndex = 11
        '
        'Column3
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column3.HeaderText = "傷病名"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 166
        '
        'Column4
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.Format = "9999"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column4.HeaderText = "識別"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 50
        '
        'Column5
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.Format = "#,##0"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column5.HeaderText = "単位"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 50
        '
        'Column6
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.Format = "#0"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column6.HeaderText = "回"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 40
        '
        'Column7
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.Format = "#,###,##0"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column7.HeaderText = "単位"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 60
        '
        'Column8
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle14.Format = "#0"
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column8.HeaderText = "回"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 40
        '
        'Column9
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle15.Format = "#,###,##0"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column9.HeaderText = "単位"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 60
        '
        'Column10
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle16.Format = "#0"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column10.HeaderText = "回"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 40
        '
        'Column11
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle17.Format = "#,###,##0"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column11.HeaderText = "単位"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 60
        '
        'Column12
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle18.Format = "#0"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column12.HeaderText = "回"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 40
        '
        'Column13
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle19.Format = "#,###,##0"
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column13.HeaderText = "単位"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 60
        '
        'Column14
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column14.HeaderText = "摘要"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 166
        '
        'Column16
        '
        Me.Column16.HeaderText = "Column16"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Visible = False
        '
        'btn_Right
        '
        Me.btn_Right.Image = Global.My.Resources.Resources.btn_right_2
        Me.btn_Right.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Right.Location = New System.Drawing.Point(335, 167)
        Me.btn_Right.Name = "btn_Right"
        Me.btn_Right.Size = New System.Drawing.Size(43, 48)
        Me.btn_Right.TabIndex = 3
        Me.btn_Right.Text = "選択"
        Me.btn_Right.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Right.UseVisualStyleBackColor = True
        '
        'btn_Up
        '
        Me.btn_Up.Image = Global.My.Resources.Resources.btn_up_syusei
        Me.btn_Up.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.Location = New System.Drawing.Point(622, 301)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(113, 30)
        Me.btn_Up.TabIndex = 12
        Me.btn_Up.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.UseVisualStyleBackColor = True
        '
        'btn_Down
        '
        Me.btn_Down.Image = Global.My.Resources.Resources.btn_down_touroku
        Me.btn_Down.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Down.Location = New System.Drawing.Point(471, 301)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(113, 30)
        Me.btn_Down.TabIndex = 10
        Me.btn_Down.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Down.UseVisualStyleBackColor = True
        '
        'mnu_Help
        '
        Me.mnu_Help.AutoSize = False
        Me.mnu_Help.BackgroundImage = Global.My.Resources.Resources.MenuStrip_BackImage
        Me.mnu_Help.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnu_Help.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem, Me.mnu_SpecificMasterControl})
        Me.mnu_Help.Location = New System.Drawing.Point(0, 0)
        Me.mnu_Help.Name = "mnu_Help"
        Me.mnu_Help.Size = New System.Drawing.Size(904, 22)
        Me.mnu_Help.TabIndex = 24
        Me.mnu_Help.Text = "ヘルプ（Ｈ）"
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.AutoSize = False
        Me.ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Manual})
        Me.ToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, -2, 0, 0)
        Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
        Me.ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'mnu_Manual
        '
        Me.mnu_Manual.Name = "mnu_Manual"
        Me.mnu_Manual.Size = New System.Drawing.Size(156, 22)
        Me.mnu_Manual.Text = "マニュアル(&M)"
        '
        'mnu_SpecificMasterControl
        '
        Me.mnu_SpecificMasterControl.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnu_SpecificMasterControl.AutoSize = False
        Me.mnu_SpecificMasterControl.Name = "mnu_SpecificMasterControl"
        Me.mnu_SpecificMasterControl.Size = New System.Drawing.Size(160, 22)
        Me.mnu_SpecificMasterControl.Text = "特定診療マスタ登録を参照"
        Me.mnu_SpecificMasterControl.Visible = False
        '
        'icmb_Syobyomei
        '
        Me.icmb_Syobyomei.AllowSpace = CustomControl.CustomComboBox.DataType.String_Integer
        Me.icmb_Syobyomei.ComFormat = "Ｚ"
        Me.icmb_Syobyomei.FormattingEnabled = True
        Me.icmb_Syobyomei.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.icmb_Syobyomei.IntegralHeight = False
        Me.icmb_Syobyomei.Location = New System.Drawing.Point(398, 99)
        Me.icmb_Syobyomei.Name = "icmb_Syobyomei"
        Me.icmb_Syobyomei.Size = New System.Drawing.Size(485, 21)
        Me.icmb_Syobyomei.SubItems = CType(resources.GetObject("icmb_Syobyomei.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Syobyomei.TabIndex = 4
        '
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_Title.Location = New System.Drawing.Point(10, 24)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(800, 34)
        Me.ctrl_Title.TabIndex = 23
        Me.ctrl_Title.TabStop = False
        '
        'TokuteiForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(904, 626)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Right)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.spr_TokuteiList)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.icmb_Syobyomei)
        Me.Controls.Add(Me.spr_ServiceList)
        Me.Controls.Add(Me.btn_Copy)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.grp_TokuteiChiryoList)
        Me.Controls.Add(Me.btn_Back)
        Me.Controls.Add(Me.btn_RowDelete)
        Me.Controls.Add(Me.grp_NissuKaisu)
        Me.Controls.Add(Me.lbl_SHeader1)
        Me.Controls.Add(Me.mnu_Help)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.mnu_Help
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TokuteiForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "特定診療費情報"
        Me.grp_TokuteiChiryoList.ResumeLayout(False)
        Me.grp_NissuKaisu.ResumeLayout(False)
        Me.grp_NissuKaisu.PerformLayout()
        CType(Me.spr_ServiceList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_TokuteiList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnu_Help.ResumeLayout(False)
        Me.mnu_Help.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_THeader1 As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu3_1 As System.Windows.Forms.Label
    Public WithEvents lbl_THeader3 As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu2_1 As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu1_1 As System.Windows.Forms.Label
    Friend WithEvents btn_Copy As System.Windows.Forms.Button
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents lbl_THeader2 As System.Windows.Forms.Label
    Friend WithEvents lbl_ShikibetsuNo As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu2_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_ShikibetsuName As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu1_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Number As System.Windows.Forms.Label
    Friend WithEvents grp_TokuteiChiryoList As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kensu As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu3_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_ShikibetsuNoHeader As System.Windows.Forms.Label
    Friend WithEvents lbl_Comment As System.Windows.Forms.Label
    Public WithEvents lbl_THeader4 As System.Windows.Forms.Label
    Friend WithEvents lbl_KinkyuTani As System.Windows.Forms.Label
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    Friend WithEvents btn_RowDelete As System.Windows.Forms.Button
    Public WithEvents grp_NissuKaisu As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_SHeader1 As System.Windows.Forms.Label
    Friend WithEvents spr_ServiceList As System.Windows.Forms.DataGridView
    Friend WithEvents icmb_Syobyomei As CustomControl.CustomComboBox
    Friend WithEvents inm_Days As CustomControl.CustomNumber
    Friend WithEvents inm_TokuteiKouhi1 As CustomControl.CustomNumber
    Friend WithEvents inm_TokuteiKouhi2 As CustomControl.CustomNumber
    Friend WithEvents inm_TokuteiKouhi3 As CustomControl.CustomNumber
    Friend WithEvents ied_Tekiyou As CustomControl.CustomTextBox
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents spr_TokuteiList As System.Windows.Forms.DataGridView
    Friend WithEvents mnu_Help As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctrl_Title As TitleControl
    Friend WithEvents btn_Right As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnu_SpecificMasterControl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_ShikibetsuName2 As System.Windows.Forms.Label
    Friend WithEvents mnu_Manual As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
