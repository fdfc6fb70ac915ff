Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KohiInformationForm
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbl_Kohi3 = New System.Windows.Forms.Label()
        Me.lbl_Kohi2 = New System.Windows.Forms.Label()
        Me.grp_JKNoShusei = New System.Windows.Forms.GroupBox()
        Me.ied_KohiJukyuNo2 = New CustomControl.CustomTextBox()
        Me.ied_KohiJukyuNo3 = New CustomControl.CustomTextBox()
        Me.ied_KohiJukyuNo1 = New CustomControl.CustomTextBox()
        Me.lbl_Kohi1 = New System.Windows.Forms.Label()
        Me.btn_Back = New System.Windows.Forms.Button()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.lbl_KyufuKohi1 = New System.Windows.Forms.Label()
        Me.lbl_percent1 = New System.Windows.Forms.Label()
        Me.lbl_Percent3 = New System.Windows.Forms.Label()
        Me.grp_KyufuRitsuChange = New System.Windows.Forms.GroupBox()
        Me.inm_KRCKohi3 = New CustomControl.CustomNumber()
        Me.inm_KRCKohi1 = New CustomControl.CustomNumber()
        Me.inm_KRCKohi2 = New CustomControl.CustomNumber()
        Me.lbl_Percent2 = New System.Windows.Forms.Label()
        Me.lbl_KyufuKohi2 = New System.Windows.Forms.Label()
        Me.lbl_KyufuKohi3 = New System.Windows.Forms.Label()
        Me.spr_KohiSelect = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp_JKNoShusei.SuspendLayout()
        Me.grp_KyufuRitsuChange.SuspendLayout()
        CType(Me.spr_KohiSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Kohi3
        '
        Me.lbl_Kohi3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kohi3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kohi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kohi3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kohi3.Location = New System.Drawing.Point(18, 64)
        Me.lbl_Kohi3.Name = "lbl_Kohi3"
        Me.lbl_Kohi3.Size = New System.Drawing.Size(70, 21)
        Me.lbl_Kohi3.TabIndex = 4
        Me.lbl_Kohi3.Text = "公費3"
        Me.lbl_Kohi3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kohi2
        '
        Me.lbl_Kohi2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kohi2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kohi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kohi2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kohi2.Location = New System.Drawing.Point(18, 43)
        Me.lbl_Kohi2.Name = "lbl_Kohi2"
        Me.lbl_Kohi2.Size = New System.Drawing.Size(70, 21)
        Me.lbl_Kohi2.TabIndex = 2
        Me.lbl_Kohi2.Text = "公費2"
        Me.lbl_Kohi2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_JKNoShusei
        '
        Me.grp_JKNoShusei.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_JKNoShusei.Controls.Add(Me.ied_KohiJukyuNo2)
        Me.grp_JKNoShusei.Controls.Add(Me.ied_KohiJukyuNo3)
        Me.grp_JKNoShusei.Controls.Add(Me.ied_KohiJukyuNo1)
        Me.grp_JKNoShusei.Controls.Add(Me.lbl_Kohi1)
        Me.grp_JKNoShusei.Controls.Add(Me.lbl_Kohi2)
        Me.grp_JKNoShusei.Controls.Add(Me.lbl_Kohi3)
        Me.grp_JKNoShusei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_JKNoShusei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_JKNoShusei.Location = New System.Drawing.Point(6, 170)
        Me.grp_JKNoShusei.Name = "grp_JKNoShusei"
        Me.grp_JKNoShusei.Size = New System.Drawing.Size(237, 98)
        Me.grp_JKNoShusei.TabIndex = 6
        Me.grp_JKNoShusei.TabStop = False
        Me.grp_JKNoShusei.Text = "公費受給者番号の変更"
        '
        'ied_KohiJukyuNo2
        '
        Me.ied_KohiJukyuNo2.AllowSpace = CustomControl.CustomTextBox.DataType.Number
        Me.ied_KohiJukyuNo2.Canhyphen = False
        Me.ied_KohiJukyuNo2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_KohiJukyuNo2.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.ied_KohiJukyuNo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_KohiJukyuNo2.Format = "9"
        Me.ied_KohiJukyuNo2.Location = New System.Drawing.Point(88, 43)
        Me.ied_KohiJukyuNo2.MaxLength = 7
        Me.ied_KohiJukyuNo2.Name = "ied_KohiJukyuNo2"
        Me.ied_KohiJukyuNo2.Size = New System.Drawing.Size(60, 20)
        Me.ied_KohiJukyuNo2.TabIndex = 3
        Me.ied_KohiJukyuNo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ied_KohiJukyuNo3
        '
        Me.ied_KohiJukyuNo3.AllowSpace = CustomControl.CustomTextBox.DataType.Number
        Me.ied_KohiJukyuNo3.Canhyphen = False
        Me.ied_KohiJukyuNo3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_KohiJukyuNo3.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.ied_KohiJukyuNo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_KohiJukyuNo3.Format = "9"
        Me.ied_KohiJukyuNo3.Location = New System.Drawing.Point(88, 64)
        Me.ied_KohiJukyuNo3.MaxLength = 7
        Me.ied_KohiJukyuNo3.Name = "ied_KohiJukyuNo3"
        Me.ied_KohiJukyuNo3.Size = New System.Drawing.Size(60, 20)
        Me.ied_KohiJukyuNo3.TabIndex = 4
        Me.ied_KohiJukyuNo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ied_KohiJukyuNo1
        '
        Me.ied_KohiJukyuNo1.AllowSpace = CustomControl.CustomTextBox.DataType.Number
        Me.ied_KohiJukyuNo1.Canhyphen = False
        Me.ied_KohiJukyuNo1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_KohiJukyuNo1.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.ied_KohiJukyuNo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_KohiJukyuNo1.Format = "9"
        Me.ied_KohiJukyuNo1.Location = New System.Drawing.Point(88, 22)
        Me.ied_KohiJukyuNo1.MaxLength = 7
        Me.ied_KohiJukyuNo1.Name = "ied_KohiJukyuNo1"
        Me.ied_KohiJukyuNo1.Size = New System.Drawing.Size(60, 20)
        Me.ied_KohiJukyuNo1.TabIndex = 2
        Me.ied_KohiJukyuNo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_Kohi1
        '
        Me.lbl_Kohi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kohi1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kohi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kohi1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kohi1.Location = New System.Drawing.Point(18, 22)
        Me.lbl_Kohi1.Name = "lbl_Kohi1"
        Me.lbl_Kohi1.Size = New System.Drawing.Size(70, 21)
        Me.lbl_Kohi1.TabIndex = 0
        Me.lbl_Kohi1.Text = "公費1"
        Me.lbl_Kohi1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Back
        '
        Me.btn_Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Back.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Back.Location = New System.Drawing.Point(490, 274)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(100, 30)
        Me.btn_Back.TabIndex = 9
        Me.btn_Back.Text = "キャンセル"
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(368, 274)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 8
        Me.btn_Kakutei.Text = "確定"
        '
        'lbl_KyufuKohi1
        '
        Me.lbl_KyufuKohi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KyufuKohi1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KyufuKohi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyufuKohi1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KyufuKohi1.Location = New System.Drawing.Point(18, 22)
        Me.lbl_KyufuKohi1.Name = "lbl_KyufuKohi1"
        Me.lbl_KyufuKohi1.Size = New System.Drawing.Size(70, 21)
        Me.lbl_KyufuKohi1.TabIndex = 0
        Me.lbl_KyufuKohi1.Text = "公費1"
        Me.lbl_KyufuKohi1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_percent1
        '
        Me.lbl_percent1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_percent1.Location = New System.Drawing.Point(140, 26)
        Me.lbl_percent1.Name = "lbl_percent1"
        Me.lbl_percent1.Size = New System.Drawing.Size(24, 18)
        Me.lbl_percent1.TabIndex = 2
        Me.lbl_percent1.Text = "％"
        '
        'lbl_Percent3
        '
        Me.lbl_Percent3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Percent3.Location = New System.Drawing.Point(140, 67)
        Me.lbl_Percent3.Name = "lbl_Percent3"
        Me.lbl_Percent3.Size = New System.Drawing.Size(24, 18)
        Me.lbl_Percent3.TabIndex = 8
        Me.lbl_Percent3.Text = "％"
        '
        'grp_KyufuRitsuChange
        '
        Me.grp_KyufuRitsuChange.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_KyufuRitsuChange.Controls.Add(Me.inm_KRCKohi3)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.inm_KRCKohi1)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.inm_KRCKohi2)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.lbl_Percent3)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.lbl_Percent2)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.lbl_percent1)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.lbl_KyufuKohi1)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.lbl_KyufuKohi2)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.lbl_KyufuKohi3)
        Me.grp_KyufuRitsuChange.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_KyufuRitsuChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_KyufuRitsuChange.Location = New System.Drawing.Point(259, 170)
        Me.grp_KyufuRitsuChange.Name = "grp_KyufuRitsuChange"
        Me.grp_KyufuRitsuChange.Size = New System.Drawing.Size(238, 98)
        Me.grp_KyufuRitsuChange.TabIndex = 7
        Me.grp_KyufuRitsuChange.TabStop = False
        Me.grp_KyufuRitsuChange.Text = "給付率の変更"
        '
        'inm_KRCKohi3
        '
        Me.inm_KRCKohi3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_KRCKohi3.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.inm_KRCKohi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_KRCKohi3.ForeColor = System.Drawing.Color.Black
        Me.inm_KRCKohi3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_KRCKohi3.IsHyouji = False
        Me.inm_KRCKohi3.Location = New System.Drawing.Point(88, 64)
        Me.inm_KRCKohi3.MaxLength = 3
        Me.inm_KRCKohi3.Name = "inm_KRCKohi3"
        Me.inm_KRCKohi3.NegativeColor = System.Drawing.Color.Empty
        Me.inm_KRCKohi3.Size = New System.Drawing.Size(46, 20)
        Me.inm_KRCKohi3.TabIndex = 7
        Me.inm_KRCKohi3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_KRCKohi3.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_KRCKohi1
        '
        Me.inm_KRCKohi1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_KRCKohi1.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.inm_KRCKohi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_KRCKohi1.ForeColor = System.Drawing.Color.Black
        Me.inm_KRCKohi1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_KRCKohi1.IsHyouji = False
        Me.inm_KRCKohi1.Location = New System.Drawing.Point(88, 22)
        Me.inm_KRCKohi1.MaxLength = 3
        Me.inm_KRCKohi1.Name = "inm_KRCKohi1"
        Me.inm_KRCKohi1.NegativeColor = System.Drawing.Color.Empty
        Me.inm_KRCKohi1.Size = New System.Drawing.Size(46, 20)
        Me.inm_KRCKohi1.TabIndex = 5
        Me.inm_KRCKohi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_KRCKohi1.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_KRCKohi2
        '
        Me.inm_KRCKohi2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_KRCKohi2.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.inm_KRCKohi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_KRCKohi2.ForeColor = System.Drawing.Color.Black
        Me.inm_KRCKohi2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_KRCKohi2.IsHyouji = False
        Me.inm_KRCKohi2.Location = New System.Drawing.Point(88, 43)
        Me.inm_KRCKohi2.MaxLength = 3
        Me.inm_KRCKohi2.Name = "inm_KRCKohi2"
        Me.inm_KRCKohi2.NegativeColor = System.Drawing.Color.Empty
        Me.inm_KRCKohi2.Size = New System.Drawing.Size(46, 20)
        Me.inm_KRCKohi2.TabIndex = 6
        Me.inm_KRCKohi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_KRCKohi2.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'lbl_Percent2
        '
        Me.lbl_Percent2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Percent2.Location = New System.Drawing.Point(140, 46)
        Me.lbl_Percent2.Name = "lbl_Percent2"
        Me.lbl_Percent2.Size = New System.Drawing.Size(24, 18)
        Me.lbl_Percent2.TabIndex = 5
        Me.lbl_Percent2.Text = "％"
        '
        'lbl_KyufuKohi2
        '
        Me.lbl_KyufuKohi2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KyufuKohi2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KyufuKohi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyufuKohi2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KyufuKohi2.Location = New System.Drawing.Point(18, 43)
        Me.lbl_KyufuKohi2.Name = "lbl_KyufuKohi2"
        Me.lbl_KyufuKohi2.Size = New System.Drawing.Size(70, 21)
        Me.lbl_KyufuKohi2.TabIndex = 3
        Me.lbl_KyufuKohi2.Text = "公費2"
        Me.lbl_KyufuKohi2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KyufuKohi3
        '
        Me.lbl_KyufuKohi3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KyufuKohi3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KyufuKohi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyufuKohi3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KyufuKohi3.Location = New System.Drawing.Point(18, 64)
        Me.lbl_KyufuKohi3.Name = "lbl_KyufuKohi3"
        Me.lbl_KyufuKohi3.Size = New System.Drawing.Size(70, 21)
        Me.lbl_KyufuKohi3.TabIndex = 6
        Me.lbl_KyufuKohi3.Text = "公費3"
        Me.lbl_KyufuKohi3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spr_KohiSelect
        '
        Me.spr_KohiSelect.AllowUserToAddRows = False
        Me.spr_KohiSelect.AllowUserToDeleteRows = False
        Me.spr_KohiSelect.AllowUserToResizeColumns = False
        Me.spr_KohiSelect.AllowUserToResizeRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.spr_KohiSelect.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.spr_KohiSelect.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_KohiSelect.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_KohiSelect.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_KohiSelect.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.spr_KohiSelect.ColumnHeadersHeight = 38
        Me.spr_KohiSelect.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_KohiSelect.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column4, Me.Column3, Me.Column5, Me.Column6, Me.Column7, Me.Column12})
        Me.spr_KohiSelect.EnableHeadersVisualStyles = False
        Me.spr_KohiSelect.Location = New System.Drawing.Point(6, 12)
        Me.spr_KohiSelect.MultiSelect = False
        Me.spr_KohiSelect.Name = "spr_KohiSelect"
        Me.spr_KohiSelect.ReadOnly = True
        Me.spr_KohiSelect.RowHeadersVisible = False
        DataGridViewCellStyle14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_KohiSelect.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me.spr_KohiSelect.RowTemplate.Height = 21
        Me.spr_KohiSelect.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_KohiSelect.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_KohiSelect.Size = New System.Drawing.Size(584, 142)
        Me.spr_KohiSelect.StandardTab = True
        Me.spr_KohiSelect.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = "選択"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.Width = 30
        '
        'Column2
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column2.HeaderText = "法別番号"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 45
        '
        'Column4
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column4.HeaderText = "公費略称"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 180
        '
        'Column3
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column3.HeaderText = "負担者番号"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 85
        '
        'Column5
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column5.HeaderText = "受給者番号"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 85
        '
        'Column6
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column6.HeaderText = "給付率"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 55
        '
        'Column7
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N0"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column7.HeaderText = "本人負担額"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 85
        '
        'Column12
        '
        Me.Column12.HeaderText = "Column12"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Visible = False
        '
        'KohiInformationForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(602, 312)
        Me.ControlBox = False
        Me.Controls.Add(Me.spr_KohiSelect)
        Me.Controls.Add(Me.grp_JKNoShusei)
        Me.Controls.Add(Me.btn_Back)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.grp_KyufuRitsuChange)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KohiInformationForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "適用公費選択"
        Me.grp_JKNoShusei.ResumeLayout(False)
        Me.grp_JKNoShusei.PerformLayout()
        Me.grp_KyufuRitsuChange.ResumeLayout(False)
        Me.grp_KyufuRitsuChange.PerformLayout()
        CType(Me.spr_KohiSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Kohi3 As Label
    Friend WithEvents lbl_Kohi2 As Label
    Friend WithEvents grp_JKNoShusei As GroupBox
    Friend WithEvents lbl_Kohi1 As Label
    Friend WithEvents btn_Back As Button
    Friend WithEvents btn_Kakutei As Button
    Friend WithEvents lbl_KyufuKohi1 As Label
    Friend WithEvents lbl_percent1 As Label
    Friend WithEvents lbl_Percent3 As Label
    Friend WithEvents grp_KyufuRitsuChange As GroupBox
    Friend WithEvents lbl_Percent2 As Label
    Friend WithEvents lbl_KyufuKohi2 As Label
    Friend WithEvents lbl_KyufuKohi3 As Label
    Friend WithEvents ied_KohiJukyuNo2 As CustomControl.CustomTextBox
    Friend WithEvents ied_KohiJukyuNo3 As CustomControl.CustomTextBox
    Friend WithEvents ied_KohiJukyuNo1 As CustomControl.CustomTextBox
    Friend WithEvents inm_KRCKohi1 As CustomControl.CustomNumber
    Friend WithEvents inm_KRCKohi2 As CustomControl.CustomNumber
    Friend WithEvents inm_KRCKohi3 As CustomControl.CustomNumber
    Friend WithEvents spr_KohiSelect As DataGridView
    Friend WithEvents Column1 As DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
End Class
End Namespace
