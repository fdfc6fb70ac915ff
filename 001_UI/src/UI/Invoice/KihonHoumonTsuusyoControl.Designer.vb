Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KihonHoumonTsuusyoControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KihonHoumonTsuusyoControl))
        Me.lbl_HHIYK = New System.Windows.Forms.Label()
        Me.lbl_HHISex = New System.Windows.Forms.Label()
        Me.lbl_HHIMaleFemale = New System.Windows.Forms.Label()
        Me.lbl_HHIYukoKikan = New System.Windows.Forms.Label()
        Me.lbl_HHIStartYMD = New System.Windows.Forms.Label()
        Me.lbl_EndYyMmDd = New System.Windows.Forms.Label()
        Me.lbl_HHIYKubun = New System.Windows.Forms.Label()
        Me.lbl_Kigo = New System.Windows.Forms.Label()
        Me.lbl_HHIBirthday = New System.Windows.Forms.Label()
        Me.lbl_StartYyMmDd = New System.Windows.Forms.Label()
        Me.lbl_HHIBirth = New System.Windows.Forms.Label()
        Me.lbl_KSKSienJgs = New System.Windows.Forms.Label()
        Me.grp_KyotakuService = New System.Windows.Forms.GroupBox()
        Me.lbl_KSKSakuseiKubun = New System.Windows.Forms.Label()
        Me.grp_Houmon = New System.Windows.Forms.GroupBox()
        Me.lbl_StopReason = New System.Windows.Forms.Label()
        Me.grp_HHInfo = New System.Windows.Forms.GroupBox()
        Me.lbl_HHIEndYMD = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PublicExpenseControl = New UI.Invoice.PublicExpenseControl()
        Me.ctrl_Title = New UI.Invoice.TitleControl()
        Me.ctrl_ScreenSwitchControl = New UI.Invoice.ScreenSwitchControl()
        Me.icmb_KSKSienJgs = New CustomControl.CustomComboBox()
        Me.icmb_KSKSakuseiKubun = New CustomControl.CustomComboBox()
        Me.icmb_Reason = New CustomControl.CustomComboBox()
        Me.idt_Days2 = New CustomControl.CustomDateTime()
        Me.idt_Days1 = New CustomControl.CustomDateTime()
        Me.grp_KyotakuService.SuspendLayout()
        Me.grp_Houmon.SuspendLayout()
        Me.grp_HHInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_HHIYK
        '
        Me.lbl_HHIYK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIYK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIYK.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIYK.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIYK.Location = New System.Drawing.Point(114, 40)
        Me.lbl_HHIYK.Name = "lbl_HHIYK"
        Me.lbl_HHIYK.Size = New System.Drawing.Size(81, 21)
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
        Me.lbl_HHISex.Size = New System.Drawing.Size(105, 21)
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
        Me.lbl_HHIMaleFemale.Location = New System.Drawing.Point(114, 62)
        Me.lbl_HHIMaleFemale.Name = "lbl_HHIMaleFemale"
        Me.lbl_HHIMaleFemale.Size = New System.Drawing.Size(40, 21)
        Me.lbl_HHIMaleFemale.TabIndex = 5
        Me.lbl_HHIMaleFemale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIYukoKikan
        '
        Me.lbl_HHIYukoKikan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHIYukoKikan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIYukoKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIYukoKikan.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHIYukoKikan.Location = New System.Drawing.Point(8, 84)
        Me.lbl_HHIYukoKikan.Name = "lbl_HHIYukoKikan"
        Me.lbl_HHIYukoKikan.Size = New System.Drawing.Size(105, 21)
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
        Me.lbl_HHIStartYMD.Location = New System.Drawing.Point(114, 84)
        Me.lbl_HHIStartYMD.Name = "lbl_HHIStartYMD"
        Me.lbl_HHIStartYMD.Size = New System.Drawing.Size(130, 21)
        Me.lbl_HHIStartYMD.TabIndex = 7
        Me.lbl_HHIStartYMD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_EndYyMmDd
        '
        Me.lbl_EndYyMmDd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_EndYyMmDd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EndYyMmDd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_EndYyMmDd.ForeColor = System.Drawing.Color.Blue
        Me.lbl_EndYyMmDd.Location = New System.Drawing.Point(8, 42)
        Me.lbl_EndYyMmDd.Name = "lbl_EndYyMmDd"
        Me.lbl_EndYyMmDd.Size = New System.Drawing.Size(105, 21)
        Me.lbl_EndYyMmDd.TabIndex = 2
        Me.lbl_EndYyMmDd.Text = "中止年月日"
        Me.lbl_EndYyMmDd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIYKubun
        '
        Me.lbl_HHIYKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHIYKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIYKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIYKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHIYKubun.Location = New System.Drawing.Point(8, 40)
        Me.lbl_HHIYKubun.Name = "lbl_HHIYKubun"
        Me.lbl_HHIYKubun.Size = New System.Drawing.Size(105, 21)
        Me.lbl_HHIYKubun.TabIndex = 2
        Me.lbl_HHIYKubun.Text = "要介護状態"
        Me.lbl_HHIYKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigo
        '
        Me.lbl_Kigo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo.Location = New System.Drawing.Point(245, 87)
        Me.lbl_Kigo.Name = "lbl_Kigo"
        Me.lbl_Kigo.Size = New System.Drawing.Size(20, 14)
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
        Me.lbl_HHIBirthday.Size = New System.Drawing.Size(105, 21)
        Me.lbl_HHIBirthday.TabIndex = 0
        Me.lbl_HHIBirthday.Text = "生年月日"
        Me.lbl_HHIBirthday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_StartYyMmDd
        '
        Me.lbl_StartYyMmDd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_StartYyMmDd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StartYyMmDd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_StartYyMmDd.ForeColor = System.Drawing.Color.Blue
        Me.lbl_StartYyMmDd.Location = New System.Drawing.Point(8, 20)
        Me.lbl_StartYyMmDd.Name = "lbl_StartYyMmDd"
        Me.lbl_StartYyMmDd.Size = New System.Drawing.Size(105, 21)
        Me.lbl_StartYyMmDd.TabIndex = 0
        Me.lbl_StartYyMmDd.Text = "開始年月日"
        Me.lbl_StartYyMmDd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIBirth
        '
        Me.lbl_HHIBirth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIBirth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIBirth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIBirth.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIBirth.Location = New System.Drawing.Point(114, 18)
        Me.lbl_HHIBirth.Name = "lbl_HHIBirth"
        Me.lbl_HHIBirth.Size = New System.Drawing.Size(130, 21)
        Me.lbl_HHIBirth.TabIndex = 1
        Me.lbl_HHIBirth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KSKSienJgs
        '
        Me.lbl_KSKSienJgs.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KSKSienJgs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KSKSienJgs.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KSKSienJgs.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KSKSienJgs.Location = New System.Drawing.Point(8, 40)
        Me.lbl_KSKSienJgs.Name = "lbl_KSKSienJgs"
        Me.lbl_KSKSienJgs.Size = New System.Drawing.Size(105, 21)
        Me.lbl_KSKSienJgs.TabIndex = 2
        Me.lbl_KSKSienJgs.Text = "支援事業所"
        Me.lbl_KSKSienJgs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_KyotakuService
        '
        Me.grp_KyotakuService.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_KyotakuService.Controls.Add(Me.icmb_KSKSienJgs)
        Me.grp_KyotakuService.Controls.Add(Me.icmb_KSKSakuseiKubun)
        Me.grp_KyotakuService.Controls.Add(Me.lbl_KSKSakuseiKubun)
        Me.grp_KyotakuService.Controls.Add(Me.lbl_KSKSienJgs)
        Me.grp_KyotakuService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_KyotakuService.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_KyotakuService.Location = New System.Drawing.Point(304, 206)
        Me.grp_KyotakuService.Name = "grp_KyotakuService"
        Me.grp_KyotakuService.Size = New System.Drawing.Size(583, 94)
        Me.grp_KyotakuService.TabIndex = 1
        Me.grp_KyotakuService.TabStop = False
        Me.grp_KyotakuService.Text = "サービス計画"
        '
        'lbl_KSKSakuseiKubun
        '
        Me.lbl_KSKSakuseiKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KSKSakuseiKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KSKSakuseiKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KSKSakuseiKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KSKSakuseiKubun.Location = New System.Drawing.Point(8, 18)
        Me.lbl_KSKSakuseiKubun.Name = "lbl_KSKSakuseiKubun"
        Me.lbl_KSKSakuseiKubun.Size = New System.Drawing.Size(105, 21)
        Me.lbl_KSKSakuseiKubun.TabIndex = 0
        Me.lbl_KSKSakuseiKubun.Text = "作成区分"
        Me.lbl_KSKSakuseiKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Houmon
        '
        Me.grp_Houmon.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Houmon.Controls.Add(Me.icmb_Reason)
        Me.grp_Houmon.Controls.Add(Me.idt_Days2)
        Me.grp_Houmon.Controls.Add(Me.idt_Days1)
        Me.grp_Houmon.Controls.Add(Me.lbl_StopReason)
        Me.grp_Houmon.Controls.Add(Me.lbl_EndYyMmDd)
        Me.grp_Houmon.Controls.Add(Me.lbl_StartYyMmDd)
        Me.grp_Houmon.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Houmon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Houmon.Location = New System.Drawing.Point(304, 320)
        Me.grp_Houmon.Name = "grp_Houmon"
        Me.grp_Houmon.Size = New System.Drawing.Size(583, 94)
        Me.grp_Houmon.TabIndex = 2
        Me.grp_Houmon.TabStop = False
        Me.grp_Houmon.Text = "訪問通所期間"
        '
        'lbl_StopReason
        '
        Me.lbl_StopReason.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_StopReason.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StopReason.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_StopReason.ForeColor = System.Drawing.Color.Blue
        Me.lbl_StopReason.Location = New System.Drawing.Point(8, 64)
        Me.lbl_StopReason.Name = "lbl_StopReason"
        Me.lbl_StopReason.Size = New System.Drawing.Size(105, 21)
        Me.lbl_StopReason.TabIndex = 4
        Me.lbl_StopReason.Text = "中止理由"
        Me.lbl_StopReason.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIYukoKikan)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIStartYMD)
        Me.grp_HHInfo.Controls.Add(Me.lbl_HHIEndYMD)
        Me.grp_HHInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_HHInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_HHInfo.Location = New System.Drawing.Point(304, 69)
        Me.grp_HHInfo.Name = "grp_HHInfo"
        Me.grp_HHInfo.Size = New System.Drawing.Size(583, 117)
        Me.grp_HHInfo.TabIndex = 7
        Me.grp_HHInfo.TabStop = False
        Me.grp_HHInfo.Text = "被保険者情報"
        '
        'lbl_HHIEndYMD
        '
        Me.lbl_HHIEndYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIEndYMD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIEndYMD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIEndYMD.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIEndYMD.Location = New System.Drawing.Point(266, 84)
        Me.lbl_HHIEndYMD.Name = "lbl_HHIEndYMD"
        Me.lbl_HHIEndYMD.Size = New System.Drawing.Size(130, 21)
        Me.lbl_HHIEndYMD.TabIndex = 9
        Me.lbl_HHIEndYMD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(10, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 34)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "請求明細書"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PublicExpenseControl
        '
        Me.PublicExpenseControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.PublicExpenseControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PublicExpenseControl.Location = New System.Drawing.Point(11, 65)
        Me.PublicExpenseControl.Name = "PublicExpenseControl"
        Me.PublicExpenseControl.Size = New System.Drawing.Size(280, 578)
        Me.PublicExpenseControl.TabIndex = 1
        '
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_Title.Location = New System.Drawing.Point(171, 26)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(805, 34)
        Me.ctrl_Title.TabIndex = 11
        Me.ctrl_Title.TabStop = False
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
        Me.ctrl_ScreenSwitchControl.CurrentMode = PageMode.Creation
        Me.ctrl_ScreenSwitchControl.lab_gamenInfoVisible = False
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(890, 46)
        Me.ctrl_ScreenSwitchControl.MaxPage = 3
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = UI.Invoice.ScreenSwitchControl.ScreenType.Kihon
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(168, 604)
        Me.ctrl_ScreenSwitchControl.StyleNo = ""
        Me.ctrl_ScreenSwitchControl.TabIndex = 7
        '
        'icmb_KSKSienJgs
        '
        Me.icmb_KSKSienJgs.AllowSpace = CustomControl.CustomComboBox.DataType.全て
        Me.icmb_KSKSienJgs.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_KSKSienJgs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KSKSienJgs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_KSKSienJgs.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_KSKSienJgs.FormattingEnabled = True
        Me.icmb_KSKSienJgs.IntegralHeight = False
        Me.icmb_KSKSienJgs.Location = New System.Drawing.Point(114, 40)
        Me.icmb_KSKSienJgs.Name = "icmb_KSKSienJgs"
        Me.icmb_KSKSienJgs.Size = New System.Drawing.Size(451, 21)
        Me.icmb_KSKSienJgs.SubItems = CType(resources.GetObject("icmb_KSKSienJgs.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_KSKSienJgs.TabIndex = 3
        '
        'icmb_KSKSakuseiKubun
        '
        Me.icmb_KSKSakuseiKubun.AllowSpace = CustomControl.CustomComboBox.DataType.全て
        Me.icmb_KSKSakuseiKubun.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_KSKSakuseiKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KSKSakuseiKubun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_KSKSakuseiKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_KSKSakuseiKubun.FormattingEnabled = True
        Me.icmb_KSKSakuseiKubun.IntegralHeight = False
        Me.icmb_KSKSakuseiKubun.Location = New System.Drawing.Point(114, 18)
        Me.icmb_KSKSakuseiKubun.Name = "icmb_KSKSakuseiKubun"
        Me.icmb_KSKSakuseiKubun.Size = New System.Drawing.Size(359, 21)
        Me.icmb_KSKSakuseiKubun.SubItems = CType(resources.GetObject("icmb_KSKSakuseiKubun.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_KSKSakuseiKubun.TabIndex = 2
        '
        'icmb_Reason
        '
        Me.icmb_Reason.AllowSpace = CustomControl.CustomComboBox.DataType.全て
        Me.icmb_Reason.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Reason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Reason.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Reason.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Reason.FormattingEnabled = True
        Me.icmb_Reason.IntegralHeight = False
        Me.icmb_Reason.Location = New System.Drawing.Point(114, 64)
        Me.icmb_Reason.Name = "icmb_Reason"
        Me.icmb_Reason.Size = New System.Drawing.Size(250, 21)
        Me.icmb_Reason.SubItems = CType(resources.GetObject("icmb_Reason.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Reason.TabIndex = 6
        '
        'idt_Days2
        '
        Me.idt_Days2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_Days2.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.和暦のみ
        Me.idt_Days2.ComboColor = System.Drawing.Color.White
        Me.idt_Days2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_Days2.Format = CustomControl.CustomDateTime.FormatType.和暦
        Me.idt_Days2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_Days2.InitialDate = ""
        Me.idt_Days2.Location = New System.Drawing.Point(114, 42)
        Me.idt_Days2.Name = "idt_Days2"
        Me.idt_Days2.Size = New System.Drawing.Size(250, 21)
        Me.idt_Days2.TabIndex = 5
        '
        'idt_Days1
        '
        Me.idt_Days1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_Days1.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.和暦のみ
        Me.idt_Days1.ComboColor = System.Drawing.Color.White
        Me.idt_Days1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_Days1.Format = CustomControl.CustomDateTime.FormatType.和暦
        Me.idt_Days1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_Days1.InitialDate = ""
        Me.idt_Days1.Location = New System.Drawing.Point(114, 20)
        Me.idt_Days1.Name = "idt_Days1"
        Me.idt_Days1.Size = New System.Drawing.Size(250, 21)
        Me.idt_Days1.TabIndex = 4
        '
        'KihonHoumonTsuusyoControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PublicExpenseControl)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Controls.Add(Me.grp_KyotakuService)
        Me.Controls.Add(Me.grp_Houmon)
        Me.Controls.Add(Me.grp_HHInfo)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "KihonHoumonTsuusyoControl"
        Me.Size = New System.Drawing.Size(1060, 650)
        Me.grp_KyotakuService.ResumeLayout(False)
        Me.grp_Houmon.ResumeLayout(False)
        Me.grp_HHInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PublicExpenseControl As PublicExpenseControl
    Friend WithEvents lbl_HHIYK As System.Windows.Forms.Label
    Friend WithEvents lbl_HHISex As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIMaleFemale As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIYukoKikan As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIStartYMD As System.Windows.Forms.Label
    Friend WithEvents ctrl_Title As TitleControl
    Friend WithEvents lbl_EndYyMmDd As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIYKubun As System.Windows.Forms.Label
    Friend WithEvents ctrl_ScreenSwitchControl As ScreenSwitchControl
    Friend WithEvents lbl_Kigo As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIBirthday As System.Windows.Forms.Label
    Friend WithEvents lbl_StartYyMmDd As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIBirth As System.Windows.Forms.Label
    Friend WithEvents lbl_KSKSienJgs As System.Windows.Forms.Label
    Friend WithEvents grp_KyotakuService As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_KSKSakuseiKubun As System.Windows.Forms.Label
    Friend WithEvents grp_Houmon As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_StopReason As System.Windows.Forms.Label
    Friend WithEvents grp_HHInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_HHIEndYMD As System.Windows.Forms.Label
    Friend WithEvents icmb_Reason As CustomControl.CustomComboBox
    Friend WithEvents idt_Days2 As CustomControl.CustomDateTime
    Friend WithEvents idt_Days1 As CustomControl.CustomDateTime
    Friend WithEvents icmb_KSKSienJgs As CustomControl.CustomComboBox
    Friend WithEvents icmb_KSKSakuseiKubun As CustomControl.CustomComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
End Namespace
