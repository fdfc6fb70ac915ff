Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KingakuHosei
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
        Me.lbl_HoseiHokenSeikyu = New System.Windows.Forms.Label()
        Me.lbl_HoseiHobetsu1 = New System.Windows.Forms.Label()
        Me.lbl_Kigo8 = New System.Windows.Forms.Label()
        Me.lbl_Kigo6 = New System.Windows.Forms.Label()
        Me.grp_KingakuHoseiNaiyo = New System.Windows.Forms.GroupBox()
        Me.lbl_Kigo7 = New System.Windows.Forms.Label()
        Me.lbl_HoseiHiyoGaku = New System.Windows.Forms.Label()
        Me.lbl_HoseiHobetsu2 = New System.Windows.Forms.Label()
        Me.lbl_Kigo9 = New System.Windows.Forms.Label()
        Me.lbl_HoseiHobetsu3 = New System.Windows.Forms.Label()
        Me.lbl_Kigo10 = New System.Windows.Forms.Label()
        Me.lbl_HoseiRiyosya = New System.Windows.Forms.Label()
        Me.inm_HoseiHiyoGaku = New CustomControl.CustomNumber()
        Me.inm_HoseiHiyoGaku1 = New CustomControl.CustomNumber()
        Me.inm_HoseiHokenSeikyu = New CustomControl.CustomNumber()
        Me.inm_HoseiHokenSeikyu1 = New CustomControl.CustomNumber()
        Me.inm_HoseiHobetsu1 = New CustomControl.CustomNumber()
        Me.inm_HoseiHobetsu4 = New CustomControl.CustomNumber()
        Me.inm_HoseiHobetsu2 = New CustomControl.CustomNumber()
        Me.inm_HoseiHobetsu5 = New CustomControl.CustomNumber()
        Me.inm_HoseiHobetsu3 = New CustomControl.CustomNumber()
        Me.inm_HoseiHobetsu6 = New CustomControl.CustomNumber()
        Me.inm_HoseiRiyosya = New CustomControl.CustomNumber()
        Me.inm_HoseiRiyosya1 = New CustomControl.CustomNumber()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.lbl_HiyoGaku = New System.Windows.Forms.Label()
        Me.lbl_HokenSeikyu = New System.Windows.Forms.Label()
        Me.lbl_Kigo2 = New System.Windows.Forms.Label()
        Me.grp_AutoResult = New System.Windows.Forms.GroupBox()
        Me.inm_Hobetsu3 = New CustomControl.CustomNumber()
        Me.inm_Hobetsu2 = New CustomControl.CustomNumber()
        Me.inm_HiyoGaku = New CustomControl.CustomNumber()
        Me.lbl_Kigo1 = New System.Windows.Forms.Label()
        Me.lbl_Hobetsu1 = New System.Windows.Forms.Label()
        Me.lbl_Kigo3 = New System.Windows.Forms.Label()
        Me.lbl_Hobetsu2 = New System.Windows.Forms.Label()
        Me.lbl_Kigo4 = New System.Windows.Forms.Label()
        Me.lbl_Hobetsu3 = New System.Windows.Forms.Label()
        Me.lbl_Kigo5 = New System.Windows.Forms.Label()
        Me.lbl_RiyosyaFtn = New System.Windows.Forms.Label()
        Me.inm_Hobetsu5 = New CustomControl.CustomNumber()
        Me.inm_Hobetsu6 = New CustomControl.CustomNumber()
        Me.inm_Hobetsu1 = New CustomControl.CustomNumber()
        Me.inm_HiyoGaku1 = New CustomControl.CustomNumber()
        Me.inm_RiyosyaFtn1 = New CustomControl.CustomNumber()
        Me.inm_Hobetsu4 = New CustomControl.CustomNumber()
        Me.inm_HokenSeikyu = New CustomControl.CustomNumber()
        Me.inm_HokenSeikyu1 = New CustomControl.CustomNumber()
        Me.inm_RiyosyaFtn = New CustomControl.CustomNumber()
        Me.btn_Back = New System.Windows.Forms.Button()
        Me.grp_KingakuHoseiNaiyo.SuspendLayout()
        Me.grp_AutoResult.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_HoseiHokenSeikyu
        '
        Me.lbl_HoseiHokenSeikyu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoseiHokenSeikyu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoseiHokenSeikyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoseiHokenSeikyu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HoseiHokenSeikyu.Location = New System.Drawing.Point(122, 21)
        Me.lbl_HoseiHokenSeikyu.Name = "lbl_HoseiHokenSeikyu"
        Me.lbl_HoseiHokenSeikyu.Size = New System.Drawing.Size(80, 21)
        Me.lbl_HoseiHokenSeikyu.TabIndex = 0
        Me.lbl_HoseiHokenSeikyu.Text = "保険請求額"
        Me.lbl_HoseiHokenSeikyu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HoseiHobetsu1
        '
        Me.lbl_HoseiHobetsu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoseiHobetsu1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoseiHobetsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoseiHobetsu1.ForeColor = System.Drawing.Color.Black
        Me.lbl_HoseiHobetsu1.Location = New System.Drawing.Point(234, 21)
        Me.lbl_HoseiHobetsu1.Name = "lbl_HoseiHobetsu1"
        Me.lbl_HoseiHobetsu1.Size = New System.Drawing.Size(80, 21)
        Me.lbl_HoseiHobetsu1.TabIndex = 0
        Me.lbl_HoseiHobetsu1.Text = "法：10"
        Me.lbl_HoseiHobetsu1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo8
        '
        Me.lbl_Kigo8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo8.Location = New System.Drawing.Point(323, 43)
        Me.lbl_Kigo8.Name = "lbl_Kigo8"
        Me.lbl_Kigo8.Size = New System.Drawing.Size(16, 21)
        Me.lbl_Kigo8.TabIndex = 8
        Me.lbl_Kigo8.Text = "＋"
        Me.lbl_Kigo8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo6
        '
        Me.lbl_Kigo6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo6.Location = New System.Drawing.Point(97, 44)
        Me.lbl_Kigo6.Name = "lbl_Kigo6"
        Me.lbl_Kigo6.Size = New System.Drawing.Size(14, 21)
        Me.lbl_Kigo6.TabIndex = 2
        Me.lbl_Kigo6.Text = "≧"
        Me.lbl_Kigo6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_KingakuHoseiNaiyo
        '
        Me.grp_KingakuHoseiNaiyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_Kigo7)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_Kigo6)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_HoseiHiyoGaku)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_HoseiHokenSeikyu)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_HoseiHobetsu1)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_Kigo8)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_HoseiHobetsu2)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_Kigo9)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_HoseiHobetsu3)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_Kigo10)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_HoseiRiyosya)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHiyoGaku)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHiyoGaku1)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHokenSeikyu)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHokenSeikyu1)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHobetsu1)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHobetsu4)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHobetsu2)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHobetsu5)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHobetsu3)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHobetsu6)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiRiyosya)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiRiyosya1)
        Me.grp_KingakuHoseiNaiyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_KingakuHoseiNaiyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_KingakuHoseiNaiyo.Location = New System.Drawing.Point(8, 92)
        Me.grp_KingakuHoseiNaiyo.Name = "grp_KingakuHoseiNaiyo"
        Me.grp_KingakuHoseiNaiyo.Size = New System.Drawing.Size(656, 72)
        Me.grp_KingakuHoseiNaiyo.TabIndex = 5
        Me.grp_KingakuHoseiNaiyo.TabStop = False
        Me.grp_KingakuHoseiNaiyo.Text = "金額補正内容"
        '
        'lbl_Kigo7
        '
        Me.lbl_Kigo7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo7.Location = New System.Drawing.Point(210, 43)
        Me.lbl_Kigo7.Name = "lbl_Kigo7"
        Me.lbl_Kigo7.Size = New System.Drawing.Size(16, 21)
        Me.lbl_Kigo7.TabIndex = 5
        Me.lbl_Kigo7.Text = "＋"
        Me.lbl_Kigo7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HoseiHiyoGaku
        '
        Me.lbl_HoseiHiyoGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoseiHiyoGaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoseiHiyoGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoseiHiyoGaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HoseiHiyoGaku.Location = New System.Drawing.Point(10, 21)
        Me.lbl_HoseiHiyoGaku.Name = "lbl_HoseiHiyoGaku"
        Me.lbl_HoseiHiyoGaku.Size = New System.Drawing.Size(80, 21)
        Me.lbl_HoseiHiyoGaku.TabIndex = 0
        Me.lbl_HoseiHiyoGaku.Text = "費用額"
        Me.lbl_HoseiHiyoGaku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HoseiHobetsu2
        '
        Me.lbl_HoseiHobetsu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoseiHobetsu2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoseiHobetsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoseiHobetsu2.ForeColor = System.Drawing.Color.Black
        Me.lbl_HoseiHobetsu2.Location = New System.Drawing.Point(345, 21)
        Me.lbl_HoseiHobetsu2.Name = "lbl_HoseiHobetsu2"
        Me.lbl_HoseiHobetsu2.Size = New System.Drawing.Size(80, 21)
        Me.lbl_HoseiHobetsu2.TabIndex = 0
        Me.lbl_HoseiHobetsu2.Text = "法：21"
        Me.lbl_HoseiHobetsu2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo9
        '
        Me.lbl_Kigo9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo9.Location = New System.Drawing.Point(432, 43)
        Me.lbl_Kigo9.Name = "lbl_Kigo9"
        Me.lbl_Kigo9.Size = New System.Drawing.Size(16, 21)
        Me.lbl_Kigo9.TabIndex = 11
        Me.lbl_Kigo9.Text = "＋"
        Me.lbl_Kigo9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HoseiHobetsu3
        '
        Me.lbl_HoseiHobetsu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoseiHobetsu3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoseiHobetsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoseiHobetsu3.ForeColor = System.Drawing.Color.Black
        Me.lbl_HoseiHobetsu3.Location = New System.Drawing.Point(454, 21)
        Me.lbl_HoseiHobetsu3.Name = "lbl_HoseiHobetsu3"
        Me.lbl_HoseiHobetsu3.Size = New System.Drawing.Size(80, 21)
        Me.lbl_HoseiHobetsu3.TabIndex = 0
        Me.lbl_HoseiHobetsu3.Text = "法：12"
        Me.lbl_HoseiHobetsu3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo10
        '
        Me.lbl_Kigo10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo10.Location = New System.Drawing.Point(544, 43)
        Me.lbl_Kigo10.Name = "lbl_Kigo10"
        Me.lbl_Kigo10.Size = New System.Drawing.Size(16, 21)
        Me.lbl_Kigo10.TabIndex = 14
        Me.lbl_Kigo10.Text = "＋"
        Me.lbl_Kigo10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HoseiRiyosya
        '
        Me.lbl_HoseiRiyosya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoseiRiyosya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoseiRiyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoseiRiyosya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HoseiRiyosya.Location = New System.Drawing.Point(566, 21)
        Me.lbl_HoseiRiyosya.Name = "lbl_HoseiRiyosya"
        Me.lbl_HoseiRiyosya.Size = New System.Drawing.Size(80, 21)
        Me.lbl_HoseiRiyosya.TabIndex = 0
        Me.lbl_HoseiRiyosya.Text = "利用者負担"
        Me.lbl_HoseiRiyosya.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_HoseiHiyoGaku
        '
        Me.inm_HoseiHiyoGaku.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HoseiHiyoGaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HoseiHiyoGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHiyoGaku.ForeColor = System.Drawing.Color.Black
        Me.inm_HoseiHiyoGaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HoseiHiyoGaku.IsHyouji = True
        Me.inm_HoseiHiyoGaku.Location = New System.Drawing.Point(10, 44)
        Me.inm_HoseiHiyoGaku.MaxLength = 6
        Me.inm_HoseiHiyoGaku.Name = "inm_HoseiHiyoGaku"
        Me.inm_HoseiHiyoGaku.NegativeColor = System.Drawing.Color.Empty
        Me.inm_HoseiHiyoGaku.Size = New System.Drawing.Size(80, 20)
        Me.inm_HoseiHiyoGaku.TabIndex = 1
        Me.inm_HoseiHiyoGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HoseiHiyoGaku.UseNegativeColor = True
        Me.inm_HoseiHiyoGaku.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_HoseiHiyoGaku1
        '
        Me.inm_HoseiHiyoGaku1.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HoseiHiyoGaku1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HoseiHiyoGaku1.Enabled = False
        Me.inm_HoseiHiyoGaku1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHiyoGaku1.ForeColor = System.Drawing.Color.Black
        Me.inm_HoseiHiyoGaku1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HoseiHiyoGaku1.IsHyouji = False
        Me.inm_HoseiHiyoGaku1.Location = New System.Drawing.Point(10, 44)
        Me.inm_HoseiHiyoGaku1.MaxLength = 2
        Me.inm_HoseiHiyoGaku1.Name = "inm_HoseiHiyoGaku1"
        Me.inm_HoseiHiyoGaku1.NegativeColor = System.Drawing.Color.Red
        Me.inm_HoseiHiyoGaku1.Size = New System.Drawing.Size(80, 20)
        Me.inm_HoseiHiyoGaku1.TabIndex = 29
        Me.inm_HoseiHiyoGaku1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HoseiHiyoGaku1.UseNegativeColor = True
        Me.inm_HoseiHiyoGaku1.ValueSign = CustomControl.CustomNumber.DataType.Positive
        Me.inm_HoseiHiyoGaku1.Visible = False
        '
        'inm_HoseiHokenSeikyu
        '
        Me.inm_HoseiHokenSeikyu.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HoseiHokenSeikyu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HoseiHokenSeikyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHokenSeikyu.ForeColor = System.Drawing.Color.Black
        Me.inm_HoseiHokenSeikyu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HoseiHokenSeikyu.IsHyouji = True
        Me.inm_HoseiHokenSeikyu.Location = New System.Drawing.Point(122, 44)
        Me.inm_HoseiHokenSeikyu.MaxLength = 6
        Me.inm_HoseiHokenSeikyu.Name = "inm_HoseiHokenSeikyu"
        Me.inm_HoseiHokenSeikyu.NegativeColor = System.Drawing.Color.Empty
        Me.inm_HoseiHokenSeikyu.Size = New System.Drawing.Size(80, 20)
        Me.inm_HoseiHokenSeikyu.TabIndex = 2
        Me.inm_HoseiHokenSeikyu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HoseiHokenSeikyu.UseNegativeColor = True
        Me.inm_HoseiHokenSeikyu.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_HoseiHokenSeikyu1
        '
        Me.inm_HoseiHokenSeikyu1.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HoseiHokenSeikyu1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HoseiHokenSeikyu1.Enabled = False
        Me.inm_HoseiHokenSeikyu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHokenSeikyu1.ForeColor = System.Drawing.Color.Black
        Me.inm_HoseiHokenSeikyu1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HoseiHokenSeikyu1.IsHyouji = False
        Me.inm_HoseiHokenSeikyu1.Location = New System.Drawing.Point(122, 44)
        Me.inm_HoseiHokenSeikyu1.MaxLength = 2
        Me.inm_HoseiHokenSeikyu1.Name = "inm_HoseiHokenSeikyu1"
        Me.inm_HoseiHokenSeikyu1.NegativeColor = System.Drawing.Color.Red
        Me.inm_HoseiHokenSeikyu1.Size = New System.Drawing.Size(80, 20)
        Me.inm_HoseiHokenSeikyu1.TabIndex = 28
        Me.inm_HoseiHokenSeikyu1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HoseiHokenSeikyu1.UseNegativeColor = True
        Me.inm_HoseiHokenSeikyu1.ValueSign = CustomControl.CustomNumber.DataType.Positive
        Me.inm_HoseiHokenSeikyu1.Visible = False
        '
        'inm_HoseiHobetsu1
        '
        Me.inm_HoseiHobetsu1.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HoseiHobetsu1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HoseiHobetsu1.Enabled = False
        Me.inm_HoseiHobetsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHobetsu1.ForeColor = System.Drawing.Color.Black
        Me.inm_HoseiHobetsu1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HoseiHobetsu1.IsHyouji = True
        Me.inm_HoseiHobetsu1.Location = New System.Drawing.Point(234, 44)
        Me.inm_HoseiHobetsu1.MaxLength = 6
        Me.inm_HoseiHobetsu1.Name = "inm_HoseiHobetsu1"
        Me.inm_HoseiHobetsu1.NegativeColor = System.Drawing.Color.Empty
        Me.inm_HoseiHobetsu1.Size = New System.Drawing.Size(80, 20)
        Me.inm_HoseiHobetsu1.TabIndex = 3
        Me.inm_HoseiHobetsu1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HoseiHobetsu1.UseNegativeColor = True
        Me.inm_HoseiHobetsu1.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_HoseiHobetsu4
        '
        Me.inm_HoseiHobetsu4.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HoseiHobetsu4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HoseiHobetsu4.Enabled = False
        Me.inm_HoseiHobetsu4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHobetsu4.ForeColor = System.Drawing.Color.Black
        Me.inm_HoseiHobetsu4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HoseiHobetsu4.IsHyouji = False
        Me.inm_HoseiHobetsu4.Location = New System.Drawing.Point(234, 44)
        Me.inm_HoseiHobetsu4.MaxLength = 2
        Me.inm_HoseiHobetsu4.Name = "inm_HoseiHobetsu4"
        Me.inm_HoseiHobetsu4.NegativeColor = System.Drawing.Color.Red
        Me.inm_HoseiHobetsu4.Size = New System.Drawing.Size(80, 20)
        Me.inm_HoseiHobetsu4.TabIndex = 24
        Me.inm_HoseiHobetsu4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HoseiHobetsu4.UseNegativeColor = True
        Me.inm_HoseiHobetsu4.ValueSign = CustomControl.CustomNumber.DataType.Positive
        Me.inm_HoseiHobetsu4.Visible = False
        '
        'inm_HoseiHobetsu2
        '
        Me.inm_HoseiHobetsu2.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HoseiHobetsu2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HoseiHobetsu2.Enabled = False
        Me.inm_HoseiHobetsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHobetsu2.ForeColor = System.Drawing.Color.Black
        Me.inm_HoseiHobetsu2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HoseiHobetsu2.IsHyouji = True
        Me.inm_HoseiHobetsu2.Location = New System.Drawing.Point(345, 44)
        Me.inm_HoseiHobetsu2.MaxLength = 6
        Me.inm_HoseiHobetsu2.Name = "inm_HoseiHobetsu2"
        Me.inm_HoseiHobetsu2.NegativeColor = System.Drawing.Color.Empty
        Me.inm_HoseiHobetsu2.Size = New System.Drawing.Size(80, 20)
        Me.inm_HoseiHobetsu2.TabIndex = 4
        Me.inm_HoseiHobetsu2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HoseiHobetsu2.UseNegativeColor = True
        Me.inm_HoseiHobetsu2.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_HoseiHobetsu5
        '
        Me.inm_HoseiHobetsu5.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HoseiHobetsu5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HoseiHobetsu5.Enabled = False
        Me.inm_HoseiHobetsu5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHobetsu5.ForeColor = System.Drawing.Color.Black
        Me.inm_HoseiHobetsu5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HoseiHobetsu5.IsHyouji = False
        Me.inm_HoseiHobetsu5.Location = New System.Drawing.Point(345, 44)
        Me.inm_HoseiHobetsu5.MaxLength = 2
        Me.inm_HoseiHobetsu5.Name = "inm_HoseiHobetsu5"
        Me.inm_HoseiHobetsu5.NegativeColor = System.Drawing.Color.Red
        Me.inm_HoseiHobetsu5.Size = New System.Drawing.Size(80, 20)
        Me.inm_HoseiHobetsu5.TabIndex = 25
        Me.inm_HoseiHobetsu5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HoseiHobetsu5.UseNegativeColor = True
        Me.inm_HoseiHobetsu5.ValueSign = CustomControl.CustomNumber.DataType.Positive
        Me.inm_HoseiHobetsu5.Visible = False
        '
        'inm_HoseiHobetsu3
        '
        Me.inm_HoseiHobetsu3.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HoseiHobetsu3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HoseiHobetsu3.Enabled = False
        Me.inm_HoseiHobetsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHobetsu3.ForeColor = System.Drawing.Color.Black
        Me.inm_HoseiHobetsu3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HoseiHobetsu3.IsHyouji = True
        Me.inm_HoseiHobetsu3.Location = New System.Drawing.Point(454, 44)
        Me.inm_HoseiHobetsu3.MaxLength = 6
        Me.inm_HoseiHobetsu3.Name = "inm_HoseiHobetsu3"
        Me.inm_HoseiHobetsu3.NegativeColor = System.Drawing.Color.Empty
        Me.inm_HoseiHobetsu3.Size = New System.Drawing.Size(80, 20)
        Me.inm_HoseiHobetsu3.TabIndex = 5
        Me.inm_HoseiHobetsu3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HoseiHobetsu3.UseNegativeColor = True
        Me.inm_HoseiHobetsu3.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_HoseiHobetsu6
        '
        Me.inm_HoseiHobetsu6.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HoseiHobetsu6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HoseiHobetsu6.Enabled = False
        Me.inm_HoseiHobetsu6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHobetsu6.ForeColor = System.Drawing.Color.Black
        Me.inm_HoseiHobetsu6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HoseiHobetsu6.IsHyouji = False
        Me.inm_HoseiHobetsu6.Location = New System.Drawing.Point(454, 44)
        Me.inm_HoseiHobetsu6.MaxLength = 2
        Me.inm_HoseiHobetsu6.Name = "inm_HoseiHobetsu6"
        Me.inm_HoseiHobetsu6.NegativeColor = System.Drawing.Color.Red
        Me.inm_HoseiHobetsu6.Size = New System.Drawing.Size(80, 20)
        Me.inm_HoseiHobetsu6.TabIndex = 26
        Me.inm_HoseiHobetsu6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HoseiHobetsu6.UseNegativeColor = True
        Me.inm_HoseiHobetsu6.ValueSign = CustomControl.CustomNumber.DataType.Positive
        Me.inm_HoseiHobetsu6.Visible = False
        '
        'inm_HoseiRiyosya
        '
        Me.inm_HoseiRiyosya.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HoseiRiyosya.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HoseiRiyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiRiyosya.ForeColor = System.Drawing.Color.Black
        Me.inm_HoseiRiyosya.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HoseiRiyosya.IsHyouji = True
        Me.inm_HoseiRiyosya.Location = New System.Drawing.Point(566, 44)
        Me.inm_HoseiRiyosya.MaxLength = 6
        Me.inm_HoseiRiyosya.Name = "inm_HoseiRiyosya"
        Me.inm_HoseiRiyosya.NegativeColor = System.Drawing.Color.Empty
        Me.inm_HoseiRiyosya.Size = New System.Drawing.Size(80, 20)
        Me.inm_HoseiRiyosya.TabIndex = 6
        Me.inm_HoseiRiyosya.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HoseiRiyosya.UseNegativeColor = True
        Me.inm_HoseiRiyosya.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_HoseiRiyosya1
        '
        Me.inm_HoseiRiyosya1.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HoseiRiyosya1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HoseiRiyosya1.Enabled = False
        Me.inm_HoseiRiyosya1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiRiyosya1.ForeColor = System.Drawing.Color.Black
        Me.inm_HoseiRiyosya1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HoseiRiyosya1.IsHyouji = False
        Me.inm_HoseiRiyosya1.Location = New System.Drawing.Point(566, 44)
        Me.inm_HoseiRiyosya1.MaxLength = 2
        Me.inm_HoseiRiyosya1.Name = "inm_HoseiRiyosya1"
        Me.inm_HoseiRiyosya1.NegativeColor = System.Drawing.Color.Red
        Me.inm_HoseiRiyosya1.Size = New System.Drawing.Size(80, 20)
        Me.inm_HoseiRiyosya1.TabIndex = 27
        Me.inm_HoseiRiyosya1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HoseiRiyosya1.UseNegativeColor = True
        Me.inm_HoseiRiyosya1.ValueSign = CustomControl.CustomNumber.DataType.Positive
        Me.inm_HoseiRiyosya1.Visible = False
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(458, 169)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 7
        Me.btn_Kakutei.Text = "確定"
        '
        'lbl_HiyoGaku
        '
        Me.lbl_HiyoGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HiyoGaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HiyoGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HiyoGaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HiyoGaku.Location = New System.Drawing.Point(10, 21)
        Me.lbl_HiyoGaku.Name = "lbl_HiyoGaku"
        Me.lbl_HiyoGaku.Size = New System.Drawing.Size(80, 21)
        Me.lbl_HiyoGaku.TabIndex = 0
        Me.lbl_HiyoGaku.Text = "費用額"
        Me.lbl_HiyoGaku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HokenSeikyu
        '
        Me.lbl_HokenSeikyu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HokenSeikyu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HokenSeikyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HokenSeikyu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HokenSeikyu.Location = New System.Drawing.Point(122, 21)
        Me.lbl_HokenSeikyu.Name = "lbl_HokenSeikyu"
        Me.lbl_HokenSeikyu.Size = New System.Drawing.Size(80, 21)
        Me.lbl_HokenSeikyu.TabIndex = 0
        Me.lbl_HokenSeikyu.Text = "保険請求額"
        Me.lbl_HokenSeikyu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo2
        '
        Me.lbl_Kigo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo2.Location = New System.Drawing.Point(210, 43)
        Me.lbl_Kigo2.Name = "lbl_Kigo2"
        Me.lbl_Kigo2.Size = New System.Drawing.Size(16, 21)
        Me.lbl_Kigo2.TabIndex = 5
        Me.lbl_Kigo2.Text = "＋"
        Me.lbl_Kigo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_AutoResult
        '
        Me.grp_AutoResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_AutoResult.Controls.Add(Me.inm_Hobetsu3)
        Me.grp_AutoResult.Controls.Add(Me.inm_Hobetsu2)
        Me.grp_AutoResult.Controls.Add(Me.inm_HiyoGaku)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Kigo2)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Kigo1)
        Me.grp_AutoResult.Controls.Add(Me.lbl_HiyoGaku)
        Me.grp_AutoResult.Controls.Add(Me.lbl_HokenSeikyu)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Hobetsu1)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Kigo3)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Hobetsu2)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Kigo4)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Hobetsu3)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Kigo5)
        Me.grp_AutoResult.Controls.Add(Me.lbl_RiyosyaFtn)
        Me.grp_AutoResult.Controls.Add(Me.inm_Hobetsu5)
        Me.grp_AutoResult.Controls.Add(Me.inm_Hobetsu6)
        Me.grp_AutoResult.Controls.Add(Me.inm_Hobetsu1)
        Me.grp_AutoResult.Controls.Add(Me.inm_HiyoGaku1)
        Me.grp_AutoResult.Controls.Add(Me.inm_Hobetsu4)
        Me.grp_AutoResult.Controls.Add(Me.inm_HokenSeikyu)
        Me.grp_AutoResult.Controls.Add(Me.inm_HokenSeikyu1)
        Me.grp_AutoResult.Controls.Add(Me.inm_RiyosyaFtn)
        Me.grp_AutoResult.Controls.Add(Me.inm_RiyosyaFtn1)
        Me.grp_AutoResult.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_AutoResult.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_AutoResult.Location = New System.Drawing.Point(8, 9)
        Me.grp_AutoResult.Name = "grp_AutoResult"
        Me.grp_AutoResult.Size = New System.Drawing.Size(656, 72)
        Me.grp_AutoResult.TabIndex = 4
        Me.grp_AutoResult.TabStop = False
        Me.grp_AutoResult.Text = "金額自動計算結果"
        '
        'inm_Hobetsu3
        '
        Me.inm_Hobetsu3.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_Hobetsu3.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_Hobetsu3.Enabled = False
        Me.inm_Hobetsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Hobetsu3.ForeColor = System.Drawing.Color.Black
        Me.inm_Hobetsu3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Hobetsu3.IsHyouji = True
        Me.inm_Hobetsu3.Location = New System.Drawing.Point(454, 44)
        Me.inm_Hobetsu3.MaxLength = 6
        Me.inm_Hobetsu3.Name = "inm_Hobetsu3"
        Me.inm_Hobetsu3.NegativeColor = System.Drawing.Color.Black
        Me.inm_Hobetsu3.Size = New System.Drawing.Size(80, 20)
        Me.inm_Hobetsu3.TabIndex = 21
        Me.inm_Hobetsu3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Hobetsu3.UseNegativeColor = True
        Me.inm_Hobetsu3.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_Hobetsu2
        '
        Me.inm_Hobetsu2.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_Hobetsu2.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_Hobetsu2.Enabled = False
        Me.inm_Hobetsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Hobetsu2.ForeColor = System.Drawing.Color.Black
        Me.inm_Hobetsu2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Hobetsu2.IsHyouji = True
        Me.inm_Hobetsu2.Location = New System.Drawing.Point(345, 44)
        Me.inm_Hobetsu2.MaxLength = 6
        Me.inm_Hobetsu2.Name = "inm_Hobetsu2"
        Me.inm_Hobetsu2.NegativeColor = System.Drawing.Color.Black
        Me.inm_Hobetsu2.Size = New System.Drawing.Size(80, 20)
        Me.inm_Hobetsu2.TabIndex = 20
        Me.inm_Hobetsu2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Hobetsu2.UseNegativeColor = True
        Me.inm_Hobetsu2.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_HiyoGaku
        '
        Me.inm_HiyoGaku.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HiyoGaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HiyoGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HiyoGaku.ForeColor = System.Drawing.Color.Black
        Me.inm_HiyoGaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HiyoGaku.IsHyouji = True
        Me.inm_HiyoGaku.Location = New System.Drawing.Point(10, 44)
        Me.inm_HiyoGaku.MaxLength = 6
        Me.inm_HiyoGaku.Name = "inm_HiyoGaku"
        Me.inm_HiyoGaku.NegativeColor = System.Drawing.Color.Black
        Me.inm_HiyoGaku.Size = New System.Drawing.Size(80, 20)
        Me.inm_HiyoGaku.TabIndex = 17
        Me.inm_HiyoGaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HiyoGaku.UseNegativeColor = True
        Me.inm_HiyoGaku.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'lbl_Kigo1
        '
        Me.lbl_Kigo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo1.Location = New System.Drawing.Point(97, 43)
        Me.lbl_Kigo1.Name = "lbl_Kigo1"
        Me.lbl_Kigo1.Size = New System.Drawing.Size(14, 21)
        Me.lbl_Kigo1.TabIndex = 2
        Me.lbl_Kigo1.Text = "＝"
        Me.lbl_Kigo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Hobetsu1
        '
        Me.lbl_Hobetsu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hobetsu1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hobetsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hobetsu1.ForeColor = System.Drawing.Color.Black
        Me.lbl_Hobetsu1.Location = New System.Drawing.Point(234, 21)
        Me.lbl_Hobetsu1.Name = "lbl_Hobetsu1"
        Me.lbl_Hobetsu1.Size = New System.Drawing.Size(80, 21)
        Me.lbl_Hobetsu1.TabIndex = 0
        Me.lbl_Hobetsu1.Text = "法：10"
        Me.lbl_Hobetsu1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo3
        '
        Me.lbl_Kigo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo3.Location = New System.Drawing.Point(323, 43)
        Me.lbl_Kigo3.Name = "lbl_Kigo3"
        Me.lbl_Kigo3.Size = New System.Drawing.Size(16, 21)
        Me.lbl_Kigo3.TabIndex = 8
        Me.lbl_Kigo3.Text = "＋"
        Me.lbl_Kigo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Hobetsu2
        '
        Me.lbl_Hobetsu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hobetsu2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hobetsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hobetsu2.ForeColor = System.Drawing.Color.Black
        Me.lbl_Hobetsu2.Location = New System.Drawing.Point(345, 21)
        Me.lbl_Hobetsu2.Name = "lbl_Hobetsu2"
        Me.lbl_Hobetsu2.Size = New System.Drawing.Size(80, 21)
        Me.lbl_Hobetsu2.TabIndex = 0
        Me.lbl_Hobetsu2.Text = "法：21"
        Me.lbl_Hobetsu2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo4
        '
        Me.lbl_Kigo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo4.Location = New System.Drawing.Point(432, 43)
        Me.lbl_Kigo4.Name = "lbl_Kigo4"
        Me.lbl_Kigo4.Size = New System.Drawing.Size(16, 21)
        Me.lbl_Kigo4.TabIndex = 11
        Me.lbl_Kigo4.Text = "＋"
        Me.lbl_Kigo4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Hobetsu3
        '
        Me.lbl_Hobetsu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hobetsu3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hobetsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hobetsu3.ForeColor = System.Drawing.Color.Black
        Me.lbl_Hobetsu3.Location = New System.Drawing.Point(454, 21)
        Me.lbl_Hobetsu3.Name = "lbl_Hobetsu3"
        Me.lbl_Hobetsu3.Size = New System.Drawing.Size(80, 21)
        Me.lbl_Hobetsu3.TabIndex = 0
        Me.lbl_Hobetsu3.Text = "法：12"
        Me.lbl_Hobetsu3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo5
        '
        Me.lbl_Kigo5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo5.Location = New System.Drawing.Point(544, 43)
        Me.lbl_Kigo5.Name = "lbl_Kigo5"
        Me.lbl_Kigo5.Size = New System.Drawing.Size(16, 21)
        Me.lbl_Kigo5.TabIndex = 14
        Me.lbl_Kigo5.Text = "＋"
        Me.lbl_Kigo5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RiyosyaFtn
        '
        Me.lbl_RiyosyaFtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_RiyosyaFtn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_RiyosyaFtn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_RiyosyaFtn.ForeColor = System.Drawing.Color.Blue
        Me.lbl_RiyosyaFtn.Location = New System.Drawing.Point(566, 21)
        Me.lbl_RiyosyaFtn.Name = "lbl_RiyosyaFtn"
        Me.lbl_RiyosyaFtn.Size = New System.Drawing.Size(80, 21)
        Me.lbl_RiyosyaFtn.TabIndex = 0
        Me.lbl_RiyosyaFtn.Text = "利用者負担"
        Me.lbl_RiyosyaFtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_Hobetsu5
        '
        Me.inm_Hobetsu5.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_Hobetsu5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_Hobetsu5.Enabled = False
        Me.inm_Hobetsu5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Hobetsu5.ForeColor = System.Drawing.Color.Black
        Me.inm_Hobetsu5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Hobetsu5.IsHyouji = False
        Me.inm_Hobetsu5.Location = New System.Drawing.Point(345, 44)
        Me.inm_Hobetsu5.MaxLength = 2
        Me.inm_Hobetsu5.Name = "inm_Hobetsu5"
        Me.inm_Hobetsu5.NegativeColor = System.Drawing.Color.Red
        Me.inm_Hobetsu5.Size = New System.Drawing.Size(80, 20)
        Me.inm_Hobetsu5.TabIndex = 24
        Me.inm_Hobetsu5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Hobetsu5.UseNegativeColor = True
        Me.inm_Hobetsu5.ValueSign = CustomControl.CustomNumber.DataType.Positive
        Me.inm_Hobetsu5.Visible = False
        '
        'inm_Hobetsu6
        '
        Me.inm_Hobetsu6.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_Hobetsu6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_Hobetsu6.Enabled = False
        Me.inm_Hobetsu6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Hobetsu6.ForeColor = System.Drawing.Color.Black
        Me.inm_Hobetsu6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Hobetsu6.IsHyouji = False
        Me.inm_Hobetsu6.Location = New System.Drawing.Point(454, 44)
        Me.inm_Hobetsu6.MaxLength = 2
        Me.inm_Hobetsu6.Name = "inm_Hobetsu6"
        Me.inm_Hobetsu6.NegativeColor = System.Drawing.Color.Red
        Me.inm_Hobetsu6.Size = New System.Drawing.Size(80, 20)
        Me.inm_Hobetsu6.TabIndex = 25
        Me.inm_Hobetsu6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Hobetsu6.UseNegativeColor = True
        Me.inm_Hobetsu6.ValueSign = CustomControl.CustomNumber.DataType.Positive
        Me.inm_Hobetsu6.Visible = False
        '
        'inm_Hobetsu1
        '
        Me.inm_Hobetsu1.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_Hobetsu1.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_Hobetsu1.Enabled = False
        Me.inm_Hobetsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Hobetsu1.ForeColor = System.Drawing.Color.Black
        Me.inm_Hobetsu1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Hobetsu1.IsHyouji = True
        Me.inm_Hobetsu1.Location = New System.Drawing.Point(234, 44)
        Me.inm_Hobetsu1.MaxLength = 6
        Me.inm_Hobetsu1.Name = "inm_Hobetsu1"
        Me.inm_Hobetsu1.NegativeColor = System.Drawing.Color.Black
        Me.inm_Hobetsu1.Size = New System.Drawing.Size(80, 20)
        Me.inm_Hobetsu1.TabIndex = 19
        Me.inm_Hobetsu1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Hobetsu1.UseNegativeColor = True
        Me.inm_Hobetsu1.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_HiyoGaku1
        '
        Me.inm_HiyoGaku1.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HiyoGaku1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HiyoGaku1.Enabled = False
        Me.inm_HiyoGaku1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HiyoGaku1.ForeColor = System.Drawing.Color.Black
        Me.inm_HiyoGaku1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HiyoGaku1.IsHyouji = False
        Me.inm_HiyoGaku1.Location = New System.Drawing.Point(10, 44)
        Me.inm_HiyoGaku1.MaxLength = 2
        Me.inm_HiyoGaku1.Name = "inm_HiyoGaku1"
        Me.inm_HiyoGaku1.NegativeColor = System.Drawing.Color.Red
        Me.inm_HiyoGaku1.Size = New System.Drawing.Size(80, 20)
        Me.inm_HiyoGaku1.TabIndex = 28
        Me.inm_HiyoGaku1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HiyoGaku1.UseNegativeColor = True
        Me.inm_HiyoGaku1.ValueSign = CustomControl.CustomNumber.DataType.Positive
        Me.inm_HiyoGaku1.Visible = False
        '
        'inm_RiyosyaFtn1
        '
        Me.inm_RiyosyaFtn1.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_RiyosyaFtn1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_RiyosyaFtn1.Enabled = False
        Me.inm_RiyosyaFtn1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_RiyosyaFtn1.ForeColor = System.Drawing.Color.Black
        Me.inm_RiyosyaFtn1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_RiyosyaFtn1.IsHyouji = False
        Me.inm_RiyosyaFtn1.Location = New System.Drawing.Point(566, 44)
        Me.inm_RiyosyaFtn1.MaxLength = 2
        Me.inm_RiyosyaFtn1.Name = "inm_RiyosyaFtn1"
        Me.inm_RiyosyaFtn1.NegativeColor = System.Drawing.Color.Red
        Me.inm_RiyosyaFtn1.Size = New System.Drawing.Size(80, 20)
        Me.inm_RiyosyaFtn1.TabIndex = 26
        Me.inm_RiyosyaFtn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_RiyosyaFtn1.UseNegativeColor = True
        Me.inm_RiyosyaFtn1.ValueSign = CustomControl.CustomNumber.DataType.Positive
        Me.inm_RiyosyaFtn1.Visible = False
        '
        'inm_Hobetsu4
        '
        Me.inm_Hobetsu4.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_Hobetsu4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_Hobetsu4.Enabled = False
        Me.inm_Hobetsu4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Hobetsu4.ForeColor = System.Drawing.Color.Black
        Me.inm_Hobetsu4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Hobetsu4.IsHyouji = False
        Me.inm_Hobetsu4.Location = New System.Drawing.Point(234, 44)
        Me.inm_Hobetsu4.MaxLength = 2
        Me.inm_Hobetsu4.Name = "inm_Hobetsu4"
        Me.inm_Hobetsu4.NegativeColor = System.Drawing.Color.Red
        Me.inm_Hobetsu4.Size = New System.Drawing.Size(80, 20)
        Me.inm_Hobetsu4.TabIndex = 23
        Me.inm_Hobetsu4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Hobetsu4.UseNegativeColor = True
        Me.inm_Hobetsu4.ValueSign = CustomControl.CustomNumber.DataType.Positive
        Me.inm_Hobetsu4.Visible = False
        '
        'inm_HokenSeikyu
        '
        Me.inm_HokenSeikyu.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HokenSeikyu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HokenSeikyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HokenSeikyu.ForeColor = System.Drawing.Color.Black
        Me.inm_HokenSeikyu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HokenSeikyu.IsHyouji = True
        Me.inm_HokenSeikyu.Location = New System.Drawing.Point(122, 44)
        Me.inm_HokenSeikyu.MaxLength = 6
        Me.inm_HokenSeikyu.Name = "inm_HokenSeikyu"
        Me.inm_HokenSeikyu.NegativeColor = System.Drawing.Color.Black
        Me.inm_HokenSeikyu.Size = New System.Drawing.Size(80, 20)
        Me.inm_HokenSeikyu.TabIndex = 18
        Me.inm_HokenSeikyu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HokenSeikyu.UseNegativeColor = True
        Me.inm_HokenSeikyu.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_HokenSeikyu1
        '
        Me.inm_HokenSeikyu1.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_HokenSeikyu1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.inm_HokenSeikyu1.Enabled = False
        Me.inm_HokenSeikyu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HokenSeikyu1.ForeColor = System.Drawing.Color.Black
        Me.inm_HokenSeikyu1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HokenSeikyu1.IsHyouji = False
        Me.inm_HokenSeikyu1.Location = New System.Drawing.Point(122, 44)
        Me.inm_HokenSeikyu1.MaxLength = 2
        Me.inm_HokenSeikyu1.Name = "inm_HokenSeikyu1"
        Me.inm_HokenSeikyu1.NegativeColor = System.Drawing.Color.Red
        Me.inm_HokenSeikyu1.Size = New System.Drawing.Size(80, 20)
        Me.inm_HokenSeikyu1.TabIndex = 27
        Me.inm_HokenSeikyu1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HokenSeikyu1.UseNegativeColor = True
        Me.inm_HokenSeikyu1.ValueSign = CustomControl.CustomNumber.DataType.Positive
        Me.inm_HokenSeikyu1.Visible = False
        '
        'inm_RiyosyaFtn
        '
        Me.inm_RiyosyaFtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.inm_RiyosyaFtn.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_RiyosyaFtn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_RiyosyaFtn.ForeColor = System.Drawing.Color.Black
        Me.inm_RiyosyaFtn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_RiyosyaFtn.IsHyouji = True
        Me.inm_RiyosyaFtn.Location = New System.Drawing.Point(566, 44)
        Me.inm_RiyosyaFtn.MaxLength = 5
        Me.inm_RiyosyaFtn.Name = "inm_RiyosyaFtn"
        Me.inm_RiyosyaFtn.NegativeColor = System.Drawing.Color.Black
        Me.inm_RiyosyaFtn.Size = New System.Drawing.Size(80, 20)
        Me.inm_RiyosyaFtn.TabIndex = 22
        Me.inm_RiyosyaFtn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_RiyosyaFtn.UseNegativeColor = True
        Me.inm_RiyosyaFtn.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'btn_Back
        '
        Me.btn_Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Back.Location = New System.Drawing.Point(564, 169)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(100, 30)
        Me.btn_Back.TabIndex = 8
        Me.btn_Back.Text = "キャンセル"
        '
        'KingakuHosei
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(674, 207)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_KingakuHoseiNaiyo)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.grp_AutoResult)
        Me.Controls.Add(Me.btn_Back)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KingakuHosei"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "特定入所者介護サービス費等情報 明細情報金額補正"
        Me.grp_KingakuHoseiNaiyo.ResumeLayout(False)
        Me.grp_KingakuHoseiNaiyo.PerformLayout()
        Me.grp_AutoResult.ResumeLayout(False)
        Me.grp_AutoResult.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_HoseiHokenSeikyu As System.Windows.Forms.Label
    Friend WithEvents lbl_HoseiHobetsu1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo8 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo6 As System.Windows.Forms.Label
    Friend WithEvents grp_KingakuHoseiNaiyo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kigo7 As System.Windows.Forms.Label
    Friend WithEvents lbl_HoseiHiyoGaku As System.Windows.Forms.Label
    Friend WithEvents lbl_HoseiHobetsu2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo9 As System.Windows.Forms.Label
    Friend WithEvents lbl_HoseiHobetsu3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo10 As System.Windows.Forms.Label
    Friend WithEvents lbl_HoseiRiyosya As System.Windows.Forms.Label
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents lbl_HiyoGaku As System.Windows.Forms.Label
    Friend WithEvents lbl_HokenSeikyu As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo2 As System.Windows.Forms.Label
    Friend WithEvents grp_AutoResult As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kigo1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Hobetsu1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Hobetsu2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Hobetsu3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo5 As System.Windows.Forms.Label
    Friend WithEvents lbl_RiyosyaFtn As System.Windows.Forms.Label
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    Friend WithEvents inm_HiyoGaku As CustomControl.CustomNumber
    Friend WithEvents inm_RiyosyaFtn As CustomControl.CustomNumber
    Friend WithEvents inm_Hobetsu3 As CustomControl.CustomNumber
    Friend WithEvents inm_Hobetsu2 As CustomControl.CustomNumber
    Friend WithEvents inm_Hobetsu1 As CustomControl.CustomNumber
    Friend WithEvents inm_HokenSeikyu As CustomControl.CustomNumber
    Friend WithEvents inm_HoseiHiyoGaku As CustomControl.CustomNumber
    Friend WithEvents inm_HoseiRiyosya As CustomControl.CustomNumber
    Friend WithEvents inm_HoseiHobetsu3 As CustomControl.CustomNumber
    Friend WithEvents inm_HoseiHobetsu2 As CustomControl.CustomNumber
    Friend WithEvents inm_HoseiHobetsu1 As CustomControl.CustomNumber
    Friend WithEvents inm_HoseiHokenSeikyu As CustomControl.CustomNumber
    Friend WithEvents inm_HoseiHobetsu6 As CustomControl.CustomNumber
    Friend WithEvents inm_HoseiHobetsu5 As CustomControl.CustomNumber
    Friend WithEvents inm_HoseiHobetsu4 As CustomControl.CustomNumber
    Friend WithEvents inm_Hobetsu6 As CustomControl.CustomNumber
    Friend WithEvents inm_Hobetsu5 As CustomControl.CustomNumber
    Friend WithEvents inm_Hobetsu4 As CustomControl.CustomNumber
    Friend WithEvents inm_HoseiHiyoGaku1 As CustomControl.CustomNumber
    Friend WithEvents inm_HoseiHokenSeikyu1 As CustomControl.CustomNumber
    Friend WithEvents inm_HoseiRiyosya1 As CustomControl.CustomNumber
    Friend WithEvents inm_HiyoGaku1 As CustomControl.CustomNumber
    Friend WithEvents inm_HokenSeikyu1 As CustomControl.CustomNumber
    Friend WithEvents inm_RiyosyaFtn1 As CustomControl.CustomNumber
End Class
End Namespace
