Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KihonShisetsuControl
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KihonShisetsuControl))
        Me.lbl_PeriodHeader3 = New System.Windows.Forms.Label()
        Me.lbl_PeriodHeader2 = New System.Windows.Forms.Label()
        Me.lbl_PeriodHeader5 = New System.Windows.Forms.Label()
        Me.grp_HHInfo = New System.Windows.Forms.GroupBox()
        Me.lbl_Kigo = New System.Windows.Forms.Label()
        Me.lbl_HHIBirthday = New System.Windows.Forms.Label()
        Me.lbl_HHIBirth = New System.Windows.Forms.Label()
        Me.lbl_HHIYKubun = New System.Windows.Forms.Label()
        Me.lbl_HHIYK = New System.Windows.Forms.Label()
        Me.lbl_HHISex = New System.Windows.Forms.Label()
        Me.lbl_HHIMaleFemale = New System.Windows.Forms.Label()
        Me.lbl_HHIKSNTokurei = New System.Windows.Forms.Label()
        Me.lbl_HHIKSNT = New System.Windows.Forms.Label()
        Me.lbl_HHIYukoKikan = New System.Windows.Forms.Label()
        Me.lbl_HHIStartYMD = New System.Windows.Forms.Label()
        Me.lbl_HHIEndYMD = New System.Windows.Forms.Label()
        Me.grp_Houmon = New System.Windows.Forms.GroupBox()
        Me.inm_PGaiDays = New CustomControl.CustomNumber()
        Me.inm_PJituDays = New CustomControl.CustomNumber()
        Me.icmb_PTaisyo = New CustomControl.CustomComboBox()
        Me.icmb_PNyuusyo = New CustomControl.CustomComboBox()
        Me.idt_PTo = New CustomControl.CustomDateTime()
        Me.idt_PFrom = New CustomControl.CustomDateTime()
        Me.lbl_PeriodHeader6 = New System.Windows.Forms.Label()
        Me.lbl_PeriodHeader1 = New System.Windows.Forms.Label()
        Me.lbl_PeriodHeader4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ctrl_Title = New UI.Invoice.TitleControl()
        Me.PublicExpenseControl = New UI.Invoice.PublicExpenseControl()
        Me.ctrl_ScreenSwitchControl = New UI.Invoice.ScreenSwitchControl()
        Me.grp_HHInfo.SuspendLayout()
        Me.grp_Houmon.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_PeriodHeader3
        '
        Me.lbl_PeriodHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_PeriodHeader3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PeriodHeader3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PeriodHeader3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PeriodHeader3.Location = New System.Drawing.Point(8, 64)
        Me.lbl_PeriodHeader3.Name = "lbl_PeriodHeader3"
        Me.lbl_PeriodHeader3.Size = New System.Drawing.Size(127, 21)
        Me.lbl_PeriodHeader3.TabIndex = 6
        Me.lbl_PeriodHeader3.Text = "入所実日数"
        Me.lbl_PeriodHeader3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PeriodHeader2
        '
        Me.lbl_PeriodHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_PeriodHeader2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PeriodHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PeriodHeader2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PeriodHeader2.Location = New System.Drawing.Point(8, 42)
        Me.lbl_PeriodHeader2.Name = "lbl_PeriodHeader2"
        Me.lbl_PeriodHeader2.Size = New System.Drawing.Size(127, 21)
        Me.lbl_PeriodHeader2.TabIndex = 4
        Me.lbl_PeriodHeader2.Text = "退所年月日"
        Me.lbl_PeriodHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PeriodHeader5
        '
        Me.lbl_PeriodHeader5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_PeriodHeader5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PeriodHeader5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PeriodHeader5.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PeriodHeader5.Location = New System.Drawing.Point(8, 130)
        Me.lbl_PeriodHeader5.Name = "lbl_PeriodHeader5"
        Me.lbl_PeriodHeader5.Size = New System.Drawing.Size(127, 21)
        Me.lbl_PeriodHeader5.TabIndex = 10
        Me.lbl_PeriodHeader5.Text = "退所後の状況"
        Me.lbl_PeriodHeader5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_HHInfo
        '
        Me.grp_HHInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_HHInfo.Controls.Add(Me.lbl_Kigo)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIBirthday)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIBirth)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIYKubun)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIYK)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHISex)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIMaleFemale)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIKSNTokurei)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIKSNT)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIYukoKikan)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIStartYMD)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIEndYMD)
        Me.grp_HHInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_HHInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_HHInfo.Location = New System.Drawing.Point(300, 66)
        Me.grp_HHInfo.Name = "grp_HHInfo"
        Me.grp_HHInfo.Size = New System.Drawing.Size(531, 135)
        Me.grp_HHInfo.TabIndex = 6
        Me.grp_HHInfo.TabStop = False
        Me.grp_HHInfo.Text = "被保険者情報"
        '
        'lbl_Kigo
        '
        Me.lbl_Kigo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo.Location = New System.Drawing.Point(267, 86)
        Me.lbl_Kigo.Name = "lbl_Kigo"
        Me.lbl_Kigo.Size = New System.Drawing.Size(20, 16)
        Me.lbl_Kigo.TabIndex = 8
        Me.lbl_Kigo.Text = "～"
        Me.lbl_Kigo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HHIBirthday
        '
        Me.lbl_HHIBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHIBirthday.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIBirthday.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIBirthday.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHIBirthday.Location = New System.Drawing.Point(8, 18)
        Me.lbl_HHIBirthday.Name = "lbl_HHIBirthday"
        Me.lbl_HHIBirthday.Size = New System.Drawing.Size(127, 21)
        Me.lbl_HHIBirthday.TabIndex = 0
        Me.lbl_HHIBirthday.Text = "生年月日"
        Me.lbl_HHIBirthday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIBirth
        '
        Me.lbl_HHIBirth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIBirth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIBirth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIBirth.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIBirth.Location = New System.Drawing.Point(136, 18)
        Me.lbl_HHIBirth.Name = "lbl_HHIBirth"
        Me.lbl_HHIBirth.Size = New System.Drawing.Size(130, 21)
        Me.lbl_HHIBirth.TabIndex = 1
        Me.lbl_HHIBirth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIYKubun
        '
        Me.lbl_HHIYKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHIYKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIYKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIYKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHIYKubun.Location = New System.Drawing.Point(8, 40)
        Me.lbl_HHIYKubun.Name = "lbl_HHIYKubun"
        Me.lbl_HHIYKubun.Size = New System.Drawing.Size(127, 21)
        Me.lbl_HHIYKubun.TabIndex = 2
        Me.lbl_HHIYKubun.Text = "要介護状態"
        Me.lbl_HHIYKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIYK
        '
        Me.lbl_HHIYK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIYK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIYK.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIYK.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIYK.Location = New System.Drawing.Point(136, 40)
        Me.lbl_HHIYK.Name = "lbl_HHIYK"
        Me.lbl_HHIYK.Size = New System.Drawing.Size(98, 21)
        Me.lbl_HHIYK.TabIndex = 3
        Me.lbl_HHIYK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHISex
        '
        Me.lbl_HHISex.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHISex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHISex.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHISex.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHISex.Location = New System.Drawing.Point(8, 62)
        Me.lbl_HHISex.Name = "lbl_HHISex"
        Me.lbl_HHISex.Size = New System.Drawing.Size(127, 21)
        Me.lbl_HHISex.TabIndex = 4
        Me.lbl_HHISex.Text = "性別"
        Me.lbl_HHISex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIMaleFemale
        '
        Me.lbl_HHIMaleFemale.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIMaleFemale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIMaleFemale.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIMaleFemale.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIMaleFemale.Location = New System.Drawing.Point(136, 62)
        Me.lbl_HHIMaleFemale.Name = "lbl_HHIMaleFemale"
        Me.lbl_HHIMaleFemale.Size = New System.Drawing.Size(40, 21)
        Me.lbl_HHIMaleFemale.TabIndex = 5
        Me.lbl_HHIMaleFemale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIKSNTokurei
        '
        Me.lbl_HHIKSNTokurei.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHIKSNTokurei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIKSNTokurei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIKSNTokurei.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHIKSNTokurei.Location = New System.Drawing.Point(8, 106)
        Me.lbl_HHIKSNTokurei.Name = "lbl_HHIKSNTokurei"
        Me.lbl_HHIKSNTokurei.Size = New System.Drawing.Size(127, 21)
        Me.lbl_HHIKSNTokurei.TabIndex = 10
        Me.lbl_HHIKSNTokurei.Text = "旧措置入所者特例"
        Me.lbl_HHIKSNTokurei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIKSNT
        '
        Me.lbl_HHIKSNT.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIKSNT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIKSNT.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIKSNT.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIKSNT.Location = New System.Drawing.Point(136, 106)
        Me.lbl_HHIKSNT.Name = "lbl_HHIKSNT"
        Me.lbl_HHIKSNT.Size = New System.Drawing.Size(40, 21)
        Me.lbl_HHIKSNT.TabIndex = 11
        Me.lbl_HHIKSNT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIYukoKikan
        '
        Me.lbl_HHIYukoKikan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHIYukoKikan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIYukoKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIYukoKikan.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHIYukoKikan.Location = New System.Drawing.Point(8, 84)
        Me.lbl_HHIYukoKikan.Name = "lbl_HHIYukoKikan"
        Me.lbl_HHIYukoKikan.Size = New System.Drawing.Size(127, 21)
        Me.lbl_HHIYukoKikan.TabIndex = 6
        Me.lbl_HHIYukoKikan.Text = "認定有効期間"
        Me.lbl_HHIYukoKikan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIStartYMD
        '
        Me.lbl_HHIStartYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIStartYMD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIStartYMD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIStartYMD.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIStartYMD.Location = New System.Drawing.Point(136, 84)
        Me.lbl_HHIStartYMD.Name = "lbl_HHIStartYMD"
        Me.lbl_HHIStartYMD.Size = New System.Drawing.Size(130, 21)
        Me.lbl_HHIStartYMD.TabIndex = 7
        Me.lbl_HHIStartYMD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIEndYMD
        '
        Me.lbl_HHIEndYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIEndYMD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIEndYMD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIEndYMD.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIEndYMD.Location = New System.Drawing.Point(288, 84)
        Me.lbl_HHIEndYMD.Name = "lbl_HHIEndYMD"
        Me.lbl_HHIEndYMD.Size = New System.Drawing.Size(130, 21)
        Me.lbl_HHIEndYMD.TabIndex = 9
        Me.lbl_HHIEndYMD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Houmon
        '
        Me.grp_Houmon.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Houmon.Controls.Add(Me.inm_PGaiDays)
        Me.grp_Houmon.Controls.Add(Me.inm_PJituDays)
        Me.grp_Houmon.Controls.Add(Me.icmb_PTaisyo)
        Me.grp_Houmon.Controls.Add(Me.icmb_PNyuusyo)
        Me.grp_Houmon.Controls.Add(Me.idt_PTo)
        Me.grp_Houmon.Controls.Add(Me.idt_PFrom)
        Me.grp_Houmon.Controls.Add(Me.lbl_PeriodHeader6)
        Me.grp_Houmon.Controls.Add(Me.lbl_PeriodHeader1)
        Me.grp_Houmon.Controls.Add(Me.lbl_PeriodHeader4)
        Me.grp_Houmon.Controls.Add(Me.lbl_PeriodHeader3)
        Me.grp_Houmon.Controls.Add(Me.lbl_PeriodHeader2)
        Me.grp_Houmon.Controls.Add(Me.lbl_PeriodHeader5)
        Me.grp_Houmon.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Houmon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Houmon.Location = New System.Drawing.Point(300, 221)
        Me.grp_Houmon.Name = "grp_Houmon"
        Me.grp_Houmon.Size = New System.Drawing.Size(531, 163)
        Me.grp_Houmon.TabIndex = 7
        Me.grp_Houmon.TabStop = False
        Me.grp_Houmon.Text = "施設入所期間"
        '
        'inm_PGaiDays
        '
        Me.inm_PGaiDays.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PGaiDays.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PGaiDays.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PGaiDays.ForeColor = System.Drawing.Color.Black
        Me.inm_PGaiDays.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PGaiDays.IsHyouji = True
        Me.inm_PGaiDays.Location = New System.Drawing.Point(136, 86)
        Me.inm_PGaiDays.MaxLength = 2
        Me.inm_PGaiDays.Name = "inm_PGaiDays"
        Me.inm_PGaiDays.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PGaiDays.Size = New System.Drawing.Size(40, 20)
        Me.inm_PGaiDays.TabIndex = 5
        Me.inm_PGaiDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PGaiDays.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'inm_PJituDays
        '
        Me.inm_PJituDays.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_PJituDays.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PJituDays.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_PJituDays.ForeColor = System.Drawing.Color.Black
        Me.inm_PJituDays.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_PJituDays.IsHyouji = True
        Me.inm_PJituDays.Location = New System.Drawing.Point(136, 64)
        Me.inm_PJituDays.MaxLength = 2
        Me.inm_PJituDays.Name = "inm_PJituDays"
        Me.inm_PJituDays.NegativeColor = System.Drawing.Color.Empty
        Me.inm_PJituDays.Size = New System.Drawing.Size(40, 20)
        Me.inm_PJituDays.TabIndex = 4
        Me.inm_PJituDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_PJituDays.ValueSign = CustomControl.CustomNumber.DataType.Positive
        '
        'icmb_PTaisyo
        '
        Me.icmb_PTaisyo.AllowSpace = CustomControl.CustomComboBox.DataType.Hangul
        Me.icmb_PTaisyo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_PTaisyo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_PTaisyo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_PTaisyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_PTaisyo.FormattingEnabled = True
        Me.icmb_PTaisyo.IntegralHeight = False
        Me.icmb_PTaisyo.Location = New System.Drawing.Point(136, 130)
        Me.icmb_PTaisyo.Name = "icmb_PTaisyo"
        Me.icmb_PTaisyo.Size = New System.Drawing.Size(250, 21)
        Me.icmb_PTaisyo.SubItems = CType(resources.GetObject("icmb_PTaisyo.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_PTaisyo.TabIndex = 7
        '
        'icmb_PNyuusyo
        '
        Me.icmb_PNyuusyo.AllowSpace = CustomControl.CustomComboBox.DataType.Hangul
        Me.icmb_PNyuusyo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_PNyuusyo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_PNyuusyo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_PNyuusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_PNyuusyo.FormattingEnabled = True
        Me.icmb_PNyuusyo.IntegralHeight = False
        Me.icmb_PNyuusyo.Location = New System.Drawing.Point(136, 108)
        Me.icmb_PNyuusyo.Name = "icmb_PNyuusyo"
        Me.icmb_PNyuusyo.Size = New System.Drawing.Size(250, 21)
        Me.icmb_PNyuusyo.SubItems = CType(resources.GetObject("icmb_PNyuusyo.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_PNyuusyo.TabIndex = 6
        '
        'idt_PTo
        '
        Me.idt_PTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_PTo.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.Reiwa
        Me.idt_PTo.ComboColor = System.Drawing.Color.White
        Me.idt_PTo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_PTo.Format = CustomControl.CustomDateTime.FormatType.YMD
        Me.idt_PTo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_PTo.InitialDate = ""
        Me.idt_PTo.Location = New System.Drawing.Point(136, 42)
        Me.idt_PTo.Name = "idt_PTo"
        Me.idt_PTo.Size = New System.Drawing.Size(250, 21)
        Me.idt_PTo.TabIndex = 3
        '
        'idt_PFrom
        '
        Me.idt_PFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_PFrom.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.Default
        Me.idt_PFrom.ComboColor = System.Drawing.Color.White
        Me.idt_PFrom.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_PFrom.Format = CustomControl.CustomDateTime.FormatType.YMD
        Me.idt_PFrom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_PFrom.InitialDate = ""
        Me.idt_PFrom.Location = New System.Drawing.Point(136, 20)
        Me.idt_PFrom.Name = "idt_PFrom"
        Me.idt_PFrom.Size = New System.Drawing.Size(250, 21)
        Me.idt_PFrom.TabIndex = 2
        '
        'lbl_PeriodHeader6
        '
        Me.lbl_PeriodHeader6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_PeriodHeader6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PeriodHeader6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PeriodHeader6.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PeriodHeader6.Location = New System.Drawing.Point(8, 108)
        Me.lbl_PeriodHeader6.Name = "lbl_PeriodHeader6"
        Me.lbl_PeriodHeader6.Size = New System.Drawing.Size(127, 21)
        Me.lbl_PeriodHeader6.TabIndex = 10
        Me.lbl_PeriodHeader6.Text = "入所前の状況"
        Me.lbl_PeriodHeader6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PeriodHeader1
        '
        Me.lbl_PeriodHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_PeriodHeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PeriodHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PeriodHeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PeriodHeader1.Location = New System.Drawing.Point(8, 20)
        Me.lbl_PeriodHeader1.Name = "lbl_PeriodHeader1"
        Me.lbl_PeriodHeader1.Size = New System.Drawing.Size(127, 21)
        Me.lbl_PeriodHeader1.TabIndex = 0
        Me.lbl_PeriodHeader1.Text = "入所年月日"
        Me.lbl_PeriodHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PeriodHeader4
        '
        Me.lbl_PeriodHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_PeriodHeader4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PeriodHeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PeriodHeader4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PeriodHeader4.Location = New System.Drawing.Point(8, 86)
        Me.lbl_PeriodHeader4.Name = "lbl_PeriodHeader4"
        Me.lbl_PeriodHeader4.Size = New System.Drawing.Size(127, 21)
        Me.lbl_PeriodHeader4.TabIndex = 8
        Me.lbl_PeriodHeader4.Text = "外泊日数"
        Me.lbl_PeriodHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(10, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 34)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "請求明細書"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_Title.Location = New System.Drawing.Point(171, 26)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(805, 34)
        Me.ctrl_Title.TabIndex = 9
        Me.ctrl_Title.TabStop = False
        '
        'PublicExpenseControl
        '
        Me.PublicExpenseControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.PublicExpenseControl.Location = New System.Drawing.Point(3, 63)
        Me.PublicExpenseControl.Name = "PublicExpenseControl"
        Me.PublicExpenseControl.Size = New System.Drawing.Size(280, 587)
        Me.PublicExpenseControl.TabIndex = 0
        '
        'ctrl_ScreenSwitchControl
        '
        Me.ctrl_ScreenSwitchControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_ScreenSwitchControl.btn_EndEnabled = False
        Me.ctrl_ScreenSwitchControl.btn_KinkyuEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_KinkyuVisible = False
        Me.ctrl_ScreenSwitchControl.btn_NextEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_TokuteiEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoEnabled = True
        Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoVisible = False
        Me.ctrl_ScreenSwitchControl.btn_TokuteiVisible = False
        Me.ctrl_ScreenSwitchControl.CurrentMode = UI.PageMode.Creation
        Me.ctrl_ScreenSwitchControl.lab_gamenInfoVisible = False
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(890, 46)
        Me.ctrl_ScreenSwitchControl.MaxPage = CType(3, Short)
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = UI.Invoice.ScreenSwitchControl.ScreenType.Kihon
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(168, 604)
        Me.ctrl_ScreenSwitchControl.StyleNo = ""
        Me.ctrl_ScreenSwitchControl.TabIndex = 8
        '
        'KihonShisetsuControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PublicExpenseControl)
        Me.Controls.Add(Me.grp_HHInfo)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Controls.Add(Me.grp_Houmon)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "KihonShisetsuControl"
        Me.Size = New System.Drawing.Size(1060, 650)
        Me.grp_HHInfo.ResumeLayout(False)
        Me.grp_Houmon.ResumeLayout(False)
        Me.grp_Houmon.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_PeriodHeader3 As System.Windows.Forms.Label
    Friend WithEvents lbl_PeriodHeader2 As System.Windows.Forms.Label
    Friend WithEvents lbl_PeriodHeader5 As System.Windows.Forms.Label
    Friend WithEvents PublicExpenseControl As PublicExpenseControl
    Friend WithEvents grp_HHInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kigo As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIBirthday As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIBirth As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIYKubun As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIYK As System.Windows.Forms.Label
    Friend WithEvents lbl_HHISex As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIMaleFemale As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIKSNTokurei As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIKSNT As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIYukoKikan As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIStartYMD As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIEndYMD As System.Windows.Forms.Label
    Friend WithEvents ctrl_ScreenSwitchControl As ScreenSwitchControl
    Friend WithEvents ctrl_Title As TitleControl
    Friend WithEvents grp_Houmon As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_PeriodHeader1 As System.Windows.Forms.Label
    Friend WithEvents lbl_PeriodHeader4 As System.Windows.Forms.Label
    Friend WithEvents inm_PGaiDays As CustomControl.CustomNumber
    Friend WithEvents inm_PJituDays As CustomControl.CustomNumber
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents idt_PTo As CustomControl.CustomDateTime
    Friend WithEvents idt_PFrom As CustomControl.CustomDateTime
    Friend WithEvents icmb_PNyuusyo As CustomControl.CustomComboBox
    Friend WithEvents icmb_PTaisyo As CustomControl.CustomComboBox
    Friend WithEvents lbl_PeriodHeader6 As System.Windows.Forms.Label

End Class
End Namespace
