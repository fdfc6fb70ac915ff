Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PublicExpenseControl
    Inherits System.Windows.Forms.UserControl

    'UserControl ÇÕ Dispose ÇÉIÅ[Ç--ÉoÅ[ÉâÉCÉhÇµÇƒÅAÉRÉìÉeÉiÉäÉäÉXÉgÇÉNÉäÅ[ÉìÉAÉbÉvÇµÇ‹Ç∑ÅB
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

    'Ç±ÇÃÉç--É`ÉìÇÕ Windows ÉtÉHÅ[Éÿ ÉfÉUÉCÉiÇ--âvãÅÇ≥ÇÍÇ‹Ç∑ÅB
    Private components As System.ComponentModel.IContainer

    'ÉÅÉÇ: à»â∫ÇÃÉv--ÉVÉÉÉâé⁄ë±î≈ÇÕ Windows ÉtÉHÅ[Éÿ ÉfÉUÉCÉiÇ≈ïKóvÇ≈Ç∑ÅB
    'Windows ÉtÉHÅ[Éÿ ÉfÉUÉCÉiÇðégópÇµÇƒïœçXÇ≈Ç´Ç‹Ç∑ÅB
    'ÉRÅ[Éhé⁄ëïâÊñ Ç≈ïœçXÇ∑ÇÈÇ∆ÅAïœçXÉRÅ[ÉhÉGÉfÉBÉ^Ç≈ç⁄çsÇ≈Ç´Ç‹Ç∑ÅB
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grp_UseKohi = New System.Windows.Forms.GroupBox()
        Me.lbl_Kouhi3Per = New System.Windows.Forms.Label()
        Me.lbl_Kouhi2Per = New System.Windows.Forms.Label()
        Me.lbl_Kouhi1Per = New System.Windows.Forms.Label()
        Me.lbl_UKKyufuRitsu10 = New System.Windows.Forms.Label()
        Me.lbl_HyokiName = New System.Windows.Forms.Label()
        Me.lbl_UKKohi1 = New System.Windows.Forms.Label()
        Me.btn_UKToroku = New System.Windows.Forms.Button()
        Me.lbl_UKFtnsNo10 = New System.Windows.Forms.Label()
        Me.lbl_UKRyakusyo10 = New System.Windows.Forms.Label()
        Me.lbl_UKKohiRyakusyo = New System.Windows.Forms.Label()
        Me.lbl_UKFtnsNo = New System.Windows.Forms.Label()
        Me.lbl_UKJksNo = New System.Windows.Forms.Label()
        Me.lbl_UKKyufuRitsu = New System.Windows.Forms.Label()
        Me.lbl_UKHonninFtn = New System.Windows.Forms.Label()
        Me.lbl_UKHoubetsu10 = New System.Windows.Forms.Label()
        Me.lbl_UKHoubetsu21 = New System.Windows.Forms.Label()
        Me.lbl_UKHoubetsu12 = New System.Windows.Forms.Label()
        Me.lbl_UKRyakusyo21 = New System.Windows.Forms.Label()
        Me.lbl_UKRyakusyo12 = New System.Windows.Forms.Label()
        Me.lbl_UKFtnsNo21 = New System.Windows.Forms.Label()
        Me.lbl_UKFtnsNo12 = New System.Windows.Forms.Label()
        Me.lbl_UKHonninFtnGaku21 = New System.Windows.Forms.Label()
        Me.lbl_UKHonninFtnGaku10 = New System.Windows.Forms.Label()
        Me.lbl_UKHonninFtnGaku12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lbl_UKJksNo10 = New System.Windows.Forms.Label()
        Me.lbl_UKKyufuRitsu21 = New System.Windows.Forms.Label()
        Me.lbl_UKJksNo21 = New System.Windows.Forms.Label()
        Me.lbl_UKKyufuRitsu12 = New System.Windows.Forms.Label()
        Me.lbl_UKJksNo12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.grp_UseKohi.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_UseKohi
        '
        Me.grp_UseKohi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_UseKohi.Controls.Add(Me.lbl_Kouhi3Per)
        Me.grp_UseKohi.Controls.Add(Me.lbl_Kouhi2Per)
        Me.grp_UseKohi.Controls.Add(Me.lbl_Kouhi1Per)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKKyufuRitsu10)
        Me.grp_UseKohi.Controls.Add(Me.lbl_HyokiName)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKKohi1)
        Me.grp_UseKohi.Controls.Add(Me.btn_UKToroku)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKFtnsNo10)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKRyakusyo10)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKKohiRyakusyo)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKFtnsNo)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKJksNo)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKKyufuRitsu)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKHonninFtn)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKHoubetsu10)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKHoubetsu21)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKHoubetsu12)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKRyakusyo21)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKRyakusyo12)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKFtnsNo21)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKFtnsNo12)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKHonninFtnGaku21)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKHonninFtnGaku10)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKHonninFtnGaku12)
        Me.grp_UseKohi.Controls.Add(Me.Label2)
        Me.grp_UseKohi.Controls.Add(Me.Label3)
        Me.grp_UseKohi.Controls.Add(Me.Label4)
        Me.grp_UseKohi.Controls.Add(Me.Label5)
        Me.grp_UseKohi.Controls.Add(Me.Label6)
        Me.grp_UseKohi.Controls.Add(Me.Label7)
        Me.grp_UseKohi.Controls.Add(Me.Label8)
        Me.grp_UseKohi.Controls.Add(Me.Label9)
        Me.grp_UseKohi.Controls.Add(Me.Label10)
        Me.grp_UseKohi.Controls.Add(Me.Label11)
        Me.grp_UseKohi.Controls.Add(Me.Label12)
        Me.grp_UseKohi.Controls.Add(Me.Label13)
        Me.grp_UseKohi.Controls.Add(Me.Label14)
        Me.grp_UseKohi.Controls.Add(Me.Label15)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKJksNo10)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKKyufuRitsu21)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKJksNo21)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKKyufuRitsu12)
        Me.grp_UseKohi.Controls.Add(Me.lbl_UKJksNo12)
        Me.grp_UseKohi.Controls.Add(Me.Label1)
        Me.grp_UseKohi.Controls.Add(Me.Label16)
        Me.grp_UseKohi.Controls.Add(Me.Label17)
        Me.grp_UseKohi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_UseKohi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_UseKohi.Location = New System.Drawing.Point(0, 3)
        Me.grp_UseKohi.Name = "grp_UseKohi"
        Me.grp_UseKohi.Size = New System.Drawing.Size(280, 571)
        Me.grp_UseKohi.TabIndex = 3
        Me.grp_UseKohi.TabStop = False
        Me.grp_UseKohi.Text = "適用公費"
        '
        'lbl_Kouhi3Per
        '
        Me.lbl_Kouhi3Per.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kouhi3Per.Location = New System.Drawing.Point(132, 465)
        Me.lbl_Kouhi3Per.Name = "lbl_Kouhi3Per"
        Me.lbl_Kouhi3Per.Size = New System.Drawing.Size(22, 14)
        Me.lbl_Kouhi3Per.TabIndex = 42
        Me.lbl_Kouhi3Per.Text = "％"
        '
        'lbl_Kouhi2Per
        '
        Me.lbl_Kouhi2Per.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kouhi2Per.Location = New System.Drawing.Point(132, 299)
        Me.lbl_Kouhi2Per.Name = "lbl_Kouhi2Per"
        Me.lbl_Kouhi2Per.Size = New System.Drawing.Size(22, 14)
        Me.lbl_Kouhi2Per.TabIndex = 27
        Me.lbl_Kouhi2Per.Text = "％"
        '
        'lbl_Kouhi1Per
        '
        Me.lbl_Kouhi1Per.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kouhi1Per.Location = New System.Drawing.Point(132, 134)
        Me.lbl_Kouhi1Per.Name = "lbl_Kouhi1Per"
        Me.lbl_Kouhi1Per.Size = New System.Drawing.Size(22, 14)
        Me.lbl_Kouhi1Per.TabIndex = 12
        Me.lbl_Kouhi1Per.Text = "％"
        '
        'lbl_UKKyufuRitsu10
        '
        Me.lbl_UKKyufuRitsu10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKKyufuRitsu10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKKyufuRitsu10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKKyufuRitsu10.ForeColor = System.Drawing.Color.Black
        Me.lbl_UKKyufuRitsu10.Location = New System.Drawing.Point(98, 130)
        Me.lbl_UKKyufuRitsu10.Name = "lbl_UKKyufuRitsu10"
        Me.lbl_UKKyufuRitsu10.Size = New System.Drawing.Size(30, 21)
        Me.lbl_UKKyufuRitsu10.TabIndex = 11
        Me.lbl_UKKyufuRitsu10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_HyokiName
        '
        Me.lbl_HyokiName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HyokiName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HyokiName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HyokiName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HyokiName.Location = New System.Drawing.Point(17, 64)
        Me.lbl_HyokiName.Name = "lbl_HyokiName"
        Me.lbl_HyokiName.Size = New System.Drawing.Size(80, 21)
        Me.lbl_HyokiName.TabIndex = 4
        Me.lbl_HyokiName.Text = "法別番号"
        Me.lbl_HyokiName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKKohi1
        '
        Me.lbl_UKKohi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKKohi1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_UKKohi1.Location = New System.Drawing.Point(15, 20)
        Me.lbl_UKKohi1.Name = "lbl_UKKohi1"
        Me.lbl_UKKohi1.Size = New System.Drawing.Size(70, 20)
        Me.lbl_UKKohi1.TabIndex = 0
        Me.lbl_UKKohi1.Text = "<公費1>"
        Me.lbl_UKKohi1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_UKToroku
        '
        Me.btn_UKToroku.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_UKToroku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_UKToroku.Location = New System.Drawing.Point(128, 528)
        Me.btn_UKToroku.Name = "btn_UKToroku"
        Me.btn_UKToroku.Size = New System.Drawing.Size(140, 30)
        Me.btn_UKToroku.TabIndex = 1
        Me.btn_UKToroku.Text = "適用公費選択"
        '
        'lbl_UKFtnsNo10
        '
        Me.lbl_UKFtnsNo10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKFtnsNo10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKFtnsNo10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKFtnsNo10.Location = New System.Drawing.Point(98, 86)
        Me.lbl_UKFtnsNo10.Name = "lbl_UKFtnsNo10"
        Me.lbl_UKFtnsNo10.Size = New System.Drawing.Size(70, 21)
        Me.lbl_UKFtnsNo10.TabIndex = 7
        Me.lbl_UKFtnsNo10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_UKRyakusyo10
        '
        Me.lbl_UKRyakusyo10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKRyakusyo10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKRyakusyo10.Location = New System.Drawing.Point(99, 45)
        Me.lbl_UKRyakusyo10.Name = "lbl_UKRyakusyo10"
        Me.lbl_UKRyakusyo10.Size = New System.Drawing.Size(170, 15)
        Me.lbl_UKRyakusyo10.TabIndex = 3
        Me.lbl_UKRyakusyo10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKKohiRyakusyo
        '
        Me.lbl_UKKohiRyakusyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UKKohiRyakusyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKKohiRyakusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKKohiRyakusyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UKKohiRyakusyo.Location = New System.Drawing.Point(17, 42)
        Me.lbl_UKKohiRyakusyo.Name = "lbl_UKKohiRyakusyo"
        Me.lbl_UKKohiRyakusyo.Size = New System.Drawing.Size(80, 21)
        Me.lbl_UKKohiRyakusyo.TabIndex = 1
        Me.lbl_UKKohiRyakusyo.Text = "公費略称"
        Me.lbl_UKKohiRyakusyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKFtnsNo
        '
        Me.lbl_UKFtnsNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UKFtnsNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKFtnsNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKFtnsNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UKFtnsNo.Location = New System.Drawing.Point(17, 86)
        Me.lbl_UKFtnsNo.Name = "lbl_UKFtnsNo"
        Me.lbl_UKFtnsNo.Size = New System.Drawing.Size(80, 21)
        Me.lbl_UKFtnsNo.TabIndex = 6
        Me.lbl_UKFtnsNo.Text = "負担者番号"
        Me.lbl_UKFtnsNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKJksNo
        '
        Me.lbl_UKJksNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UKJksNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKJksNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKJksNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UKJksNo.Location = New System.Drawing.Point(17, 108)
        Me.lbl_UKJksNo.Name = "lbl_UKJksNo"
        Me.lbl_UKJksNo.Size = New System.Drawing.Size(80, 21)
        Me.lbl_UKJksNo.TabIndex = 8
        Me.lbl_UKJksNo.Text = "受給者番号"
        Me.lbl_UKJksNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKKyufuRitsu
        '
        Me.lbl_UKKyufuRitsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UKKyufuRitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKKyufuRitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKKyufuRitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UKKyufuRitsu.Location = New System.Drawing.Point(17, 130)
        Me.lbl_UKKyufuRitsu.Name = "lbl_UKKyufuRitsu"
        Me.lbl_UKKyufuRitsu.Size = New System.Drawing.Size(80, 21)
        Me.lbl_UKKyufuRitsu.TabIndex = 10
        Me.lbl_UKKyufuRitsu.Text = "給付率"
        Me.lbl_UKKyufuRitsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKHonninFtn
        '
        Me.lbl_UKHonninFtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UKHonninFtn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKHonninFtn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKHonninFtn.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UKHonninFtn.Location = New System.Drawing.Point(17, 152)
        Me.lbl_UKHonninFtn.Name = "lbl_UKHonninFtn"
        Me.lbl_UKHonninFtn.Size = New System.Drawing.Size(80, 21)
        Me.lbl_UKHonninFtn.TabIndex = 13
        Me.lbl_UKHonninFtn.Text = "本人負担額"
        Me.lbl_UKHonninFtn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKHoubetsu10
        '
        Me.lbl_UKHoubetsu10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKHoubetsu10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKHoubetsu10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKHoubetsu10.ForeColor = System.Drawing.Color.Black
        Me.lbl_UKHoubetsu10.Location = New System.Drawing.Point(98, 64)
        Me.lbl_UKHoubetsu10.Name = "lbl_UKHoubetsu10"
        Me.lbl_UKHoubetsu10.Size = New System.Drawing.Size(70, 21)
        Me.lbl_UKHoubetsu10.TabIndex = 5
        Me.lbl_UKHoubetsu10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKHoubetsu21
        '
        Me.lbl_UKHoubetsu21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKHoubetsu21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKHoubetsu21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKHoubetsu21.ForeColor = System.Drawing.Color.Black
        Me.lbl_UKHoubetsu21.Location = New System.Drawing.Point(98, 229)
        Me.lbl_UKHoubetsu21.Name = "lbl_UKHoubetsu21"
        Me.lbl_UKHoubetsu21.Size = New System.Drawing.Size(70, 21)
        Me.lbl_UKHoubetsu21.TabIndex = 20
        Me.lbl_UKHoubetsu21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKHoubetsu12
        '
        Me.lbl_UKHoubetsu12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKHoubetsu12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKHoubetsu12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKHoubetsu12.ForeColor = System.Drawing.Color.Black
        Me.lbl_UKHoubetsu12.Location = New System.Drawing.Point(98, 394)
        Me.lbl_UKHoubetsu12.Name = "lbl_UKHoubetsu12"
        Me.lbl_UKHoubetsu12.Size = New System.Drawing.Size(70, 21)
        Me.lbl_UKHoubetsu12.TabIndex = 35
        Me.lbl_UKHoubetsu12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKRyakusyo21
        '
        Me.lbl_UKRyakusyo21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKRyakusyo21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKRyakusyo21.Location = New System.Drawing.Point(99, 211)
        Me.lbl_UKRyakusyo21.Name = "lbl_UKRyakusyo21"
        Me.lbl_UKRyakusyo21.Size = New System.Drawing.Size(170, 15)
        Me.lbl_UKRyakusyo21.TabIndex = 18
        Me.lbl_UKRyakusyo21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKRyakusyo12
        '
        Me.lbl_UKRyakusyo12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKRyakusyo12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKRyakusyo12.Location = New System.Drawing.Point(99, 375)
        Me.lbl_UKRyakusyo12.Name = "lbl_UKRyakusyo12"
        Me.lbl_UKRyakusyo12.Size = New System.Drawing.Size(170, 15)
        Me.lbl_UKRyakusyo12.TabIndex = 33
        Me.lbl_UKRyakusyo12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKFtnsNo21
        '
        Me.lbl_UKFtnsNo21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKFtnsNo21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKFtnsNo21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKFtnsNo21.Location = New System.Drawing.Point(98, 251)
        Me.lbl_UKFtnsNo21.Name = "lbl_UKFtnsNo21"
        Me.lbl_UKFtnsNo21.Size = New System.Drawing.Size(70, 21)
        Me.lbl_UKFtnsNo21.TabIndex = 22
        Me.lbl_UKFtnsNo21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_UKFtnsNo12
        '
        Me.lbl_UKFtnsNo12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKFtnsNo12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKFtnsNo12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKFtnsNo12.Location = New System.Drawing.Point(98, 416)
        Me.lbl_UKFtnsNo12.Name = "lbl_UKFtnsNo12"
        Me.lbl_UKFtnsNo12.Size = New System.Drawing.Size(70, 21)
        Me.lbl_UKFtnsNo12.TabIndex = 37
        Me.lbl_UKFtnsNo12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_UKHonninFtnGaku21
        '
        Me.lbl_UKHonninFtnGaku21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKHonninFtnGaku21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKHonninFtnGaku21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKHonninFtnGaku21.Location = New System.Drawing.Point(98, 317)
        Me.lbl_UKHonninFtnGaku21.Name = "lbl_UKHonninFtnGaku21"
        Me.lbl_UKHonninFtnGaku21.Size = New System.Drawing.Size(70, 21)
        Me.lbl_UKHonninFtnGaku21.TabIndex = 29
        Me.lbl_UKHonninFtnGaku21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_UKHonninFtnGaku10
        '
        Me.lbl_UKHonninFtnGaku10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKHonninFtnGaku10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKHonninFtnGaku10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKHonninFtnGaku10.Location = New System.Drawing.Point(98, 152)
        Me.lbl_UKHonninFtnGaku10.Name = "lbl_UKHonninFtnGaku10"
        Me.lbl_UKHonninFtnGaku10.Size = New System.Drawing.Size(70, 21)
        Me.lbl_UKHonninFtnGaku10.TabIndex = 14
        Me.lbl_UKHonninFtnGaku10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_UKHonninFtnGaku12
        '
        Me.lbl_UKHonninFtnGaku12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKHonninFtnGaku12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKHonninFtnGaku12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKHonninFtnGaku12.Location = New System.Drawing.Point(98, 482)
        Me.lbl_UKHonninFtnGaku12.Name = "lbl_UKHonninFtnGaku12"
        Me.lbl_UKHonninFtnGaku12.Size = New System.Drawing.Size(70, 21)
        Me.lbl_UKHonninFtnGaku12.TabIndex = 44
        Me.lbl_UKHonninFtnGaku12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "<公費2>"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(17, 438)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 21)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "受給者番号"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(17, 460)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 21)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "給付率"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(17, 482)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 21)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "本人負担額"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(17, 394)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 21)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "法別番号"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(17, 416)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 21)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "負担者番号"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(17, 372)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 21)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "公費略称"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 350)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 20)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "<公費3>"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(17, 273)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 21)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "受給者番号"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(17, 295)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 21)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "給付率"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(17, 317)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 21)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "本人負担額"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(17, 229)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 21)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "法別番号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(17, 251)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 21)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "負担者番号"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(17, 207)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 21)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "公費略称"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UKJksNo10
        '
        Me.lbl_UKJksNo10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKJksNo10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKJksNo10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKJksNo10.Location = New System.Drawing.Point(98, 108)
        Me.lbl_UKJksNo10.Name = "lbl_UKJksNo10"
        Me.lbl_UKJksNo10.Size = New System.Drawing.Size(70, 21)
        Me.lbl_UKJksNo10.TabIndex = 9
        Me.lbl_UKJksNo10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_UKKyufuRitsu21
        '
        Me.lbl_UKKyufuRitsu21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKKyufuRitsu21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKKyufuRitsu21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKKyufuRitsu21.ForeColor = System.Drawing.Color.Black
        Me.lbl_UKKyufuRitsu21.Location = New System.Drawing.Point(98, 295)
        Me.lbl_UKKyufuRitsu21.Name = "lbl_UKKyufuRitsu21"
        Me.lbl_UKKyufuRitsu21.Size = New System.Drawing.Size(30, 21)
        Me.lbl_UKKyufuRitsu21.TabIndex = 26
        Me.lbl_UKKyufuRitsu21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_UKJksNo21
        '
        Me.lbl_UKJksNo21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKJksNo21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKJksNo21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKJksNo21.Location = New System.Drawing.Point(98, 273)
        Me.lbl_UKJksNo21.Name = "lbl_UKJksNo21"
        Me.lbl_UKJksNo21.Size = New System.Drawing.Size(70, 21)
        Me.lbl_UKJksNo21.TabIndex = 24
        Me.lbl_UKJksNo21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_UKKyufuRitsu12
        '
        Me.lbl_UKKyufuRitsu12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKKyufuRitsu12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKKyufuRitsu12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKKyufuRitsu12.ForeColor = System.Drawing.Color.Black
        Me.lbl_UKKyufuRitsu12.Location = New System.Drawing.Point(98, 460)
        Me.lbl_UKKyufuRitsu12.Name = "lbl_UKKyufuRitsu12"
        Me.lbl_UKKyufuRitsu12.Size = New System.Drawing.Size(30, 21)
        Me.lbl_UKKyufuRitsu12.TabIndex = 41
        Me.lbl_UKKyufuRitsu12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_UKJksNo12
        '
        Me.lbl_UKJksNo12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_UKJksNo12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UKJksNo12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UKJksNo12.Location = New System.Drawing.Point(98, 438)
        Me.lbl_UKJksNo12.Name = "lbl_UKJksNo12"
        Me.lbl_UKJksNo12.Size = New System.Drawing.Size(70, 21)
        Me.lbl_UKJksNo12.TabIndex = 39
        Me.lbl_UKJksNo12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(98, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 21)
        Me.Label1.TabIndex = 2
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label16.Location = New System.Drawing.Point(98, 207)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(172, 21)
        Me.Label16.TabIndex = 17
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label17.Location = New System.Drawing.Point(98, 372)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(172, 21)
        Me.Label17.TabIndex = 32
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PublicExpenseControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_UseKohi)
        Me.Name = "PublicExpenseControl"
        Me.Size = New System.Drawing.Size(280, 580)
        Me.grp_UseKohi.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_UseKohi As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kouhi3Per As System.Windows.Forms.Label
    Friend WithEvents lbl_Kouhi2Per As System.Windows.Forms.Label
    Friend WithEvents lbl_Kouhi1Per As System.Windows.Forms.Label
    Friend WithEvents lbl_UKKyufuRitsu10 As System.Windows.Forms.Label
    Friend WithEvents lbl_HyokiName As System.Windows.Forms.Label
    Friend WithEvents lbl_UKKohi1 As System.Windows.Forms.Label
    Friend WithEvents btn_UKToroku As System.Windows.Forms.Button
    Friend WithEvents lbl_UKFtnsNo10 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKRyakusyo10 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKKohiRyakusyo As System.Windows.Forms.Label
    Friend WithEvents lbl_UKFtnsNo As System.Windows.Forms.Label
    Friend WithEvents lbl_UKJksNo As System.Windows.Forms.Label
    Friend WithEvents lbl_UKKyufuRitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_UKHonninFtn As System.Windows.Forms.Label
    Friend WithEvents lbl_UKHoubetsu10 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKHoubetsu21 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKHoubetsu12 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKRyakusyo21 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKRyakusyo12 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKFtnsNo21 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKFtnsNo12 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKHonninFtnGaku21 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKHonninFtnGaku10 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKHonninFtnGaku12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKJksNo10 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKKyufuRitsu21 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKJksNo21 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKKyufuRitsu12 As System.Windows.Forms.Label
    Friend WithEvents lbl_UKJksNo12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
End Namespace
