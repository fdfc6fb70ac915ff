Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserPrintForm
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        Dim DateEraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        Dim DateLiteralDisplayField5 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateLiteralField4 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField()
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        Dim DateLiteralField5 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateLiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Me.lbl_hed_HiHokensyaNo = New System.Windows.Forms.Label()
        Me.btn_Print = New System.Windows.Forms.Button()
        Me.lbl_HiHokensyaNo = New System.Windows.Forms.Label()
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_hed_TaisyoNengetu = New System.Windows.Forms.Label()
        Me.btn_Return = New System.Windows.Forms.Button()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.idt_TaisyoNengetu = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.rdo_Kana = New System.Windows.Forms.RadioButton()
        Me.grp_NarabeKae = New System.Windows.Forms.GroupBox()
        Me.rdo_HiHokensyaNo = New System.Windows.Forms.RadioButton()
        Me.lbl_DummyName = New System.Windows.Forms.Label()
        Me.lbl_Name = New System.Windows.Forms.Label()
        Me.chk_KojinHyoAllInsatu = New System.Windows.Forms.CheckBox()
        Me.lbl_SyokisaiHokensyaNo = New System.Windows.Forms.Label()
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken = New System.Windows.Forms.GroupBox()
        Me.lbl_hed_SyokisaiHokensyaNo = New System.Windows.Forms.Label()
        Me.lbl_hed_Name = New System.Windows.Forms.Label()
        Me.grp_InsatuTaisyo = New System.Windows.Forms.GroupBox()
        Me.rdo_IchiranHyoInsatu = New System.Windows.Forms.RadioButton()
        Me.rdo_KojinHyoInsatu = New System.Windows.Forms.RadioButton()
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator()
        CType(Me.idt_TaisyoNengetu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_NarabeKae.SuspendLayout()
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.SuspendLayout()
        Me.grp_InsatuTaisyo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_hed_HiHokensyaNo
        '
        Me.lbl_hed_HiHokensyaNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_hed_HiHokensyaNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_hed_HiHokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_hed_HiHokensyaNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_hed_HiHokensyaNo.Location = New System.Drawing.Point(16, 42)
        Me.lbl_hed_HiHokensyaNo.Name = "lbl_hed_HiHokensyaNo"
        Me.lbl_hed_HiHokensyaNo.Size = New System.Drawing.Size(106, 20)
        Me.lbl_hed_HiHokensyaNo.TabIndex = 2
        Me.lbl_hed_HiHokensyaNo.Text = "被保険者番号"
        Me.lbl_hed_HiHokensyaNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Print
        '
        Me.btn_Print.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Print.Location = New System.Drawing.Point(196, 266)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(80, 25)
        Me.btn_Print.TabIndex = 9
        Me.btn_Print.Text = "印刷"
        '
        'lbl_HiHokensyaNo
        '
        Me.lbl_HiHokensyaNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HiHokensyaNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HiHokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HiHokensyaNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_HiHokensyaNo.Location = New System.Drawing.Point(124, 42)
        Me.lbl_HiHokensyaNo.Name = "lbl_HiHokensyaNo"
        Me.lbl_HiHokensyaNo.Size = New System.Drawing.Size(80, 20)
        Me.lbl_HiHokensyaNo.TabIndex = 3
        Me.lbl_HiHokensyaNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_hed_TaisyoNengetu
        '
        Me.lbl_hed_TaisyoNengetu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_hed_TaisyoNengetu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_hed_TaisyoNengetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_hed_TaisyoNengetu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_hed_TaisyoNengetu.Location = New System.Drawing.Point(16, 86)
        Me.lbl_hed_TaisyoNengetu.Name = "lbl_hed_TaisyoNengetu"
        Me.lbl_hed_TaisyoNengetu.Size = New System.Drawing.Size(106, 20)
        Me.lbl_hed_TaisyoNengetu.TabIndex = 6
        Me.lbl_hed_TaisyoNengetu.Text = "対象年月"
        Me.lbl_hed_TaisyoNengetu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Return
        '
        Me.btn_Return.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Return.Location = New System.Drawing.Point(284, 266)
        Me.btn_Return.Name = "btn_Return"
        Me.btn_Return.Size = New System.Drawing.Size(80, 25)
        Me.btn_Return.TabIndex = 10
        Me.btn_Return.Text = "戻る"
        '
        'GcShortcut1
        '
        '
        'idt_TaisyoNengetu
        '
        Me.idt_TaisyoNengetu.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_TaisyoNengetu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_TaisyoNengetu.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField5.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField6.Text = "月"
        Me.idt_TaisyoNengetu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField4, DateEraYearDisplayField2, DateLiteralDisplayField5, DateMonthDisplayField1, DateLiteralDisplayField6})
        Me.idt_TaisyoNengetu.DropDown.AllowDrop = False
        Me.idt_TaisyoNengetu.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField5.Text = "年"
        DateLiteralField6.Text = "月"
        Me.idt_TaisyoNengetu.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField4, DateEraYearField1, DateLiteralField5, DateMonthField1, DateLiteralField6})
        Me.idt_TaisyoNengetu.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.idt_TaisyoNengetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_TaisyoNengetu.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_TaisyoNengetu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.idt_TaisyoNengetu.Location = New System.Drawing.Point(124, 86)
        Me.idt_TaisyoNengetu.Name = "idt_TaisyoNengetu"
        Me.GcShortcut1.SetShortcuts(Me.idt_TaisyoNengetu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_TaisyoNengetu}, New String() {"ShortcutClear"}))
        Me.idt_TaisyoNengetu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.idt_TaisyoNengetu.Size = New System.Drawing.Size(80, 20)
        Me.idt_TaisyoNengetu.TabIndex = 7
        ValueProcess2.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcDateValidator1.GetValidateActions(Me.idt_TaisyoNengetu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        Me.GcDateValidator1.GetValidateItems(Me.idt_TaisyoNengetu).AddRange(New Object() {InvalidRange2})
        Me.idt_TaisyoNengetu.Value = New Date(2003, 4, 1, 0, 0, 0, 0)
        '
        'rdo_Kana
        '
        Me.rdo_Kana.Checked = True
        Me.rdo_Kana.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Kana.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_Kana.Location = New System.Drawing.Point(46, 16)
        Me.rdo_Kana.Name = "rdo_Kana"
        Me.rdo_Kana.Size = New System.Drawing.Size(100, 20)
        Me.rdo_Kana.TabIndex = 0
        Me.rdo_Kana.TabStop = True
        Me.rdo_Kana.Text = "フリガナ"
        '
        'grp_NarabeKae
        '
        Me.grp_NarabeKae.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_NarabeKae.Controls.Add(Me.rdo_HiHokensyaNo)
        Me.grp_NarabeKae.Controls.Add(Me.rdo_Kana)
        Me.grp_NarabeKae.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_NarabeKae.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_NarabeKae.Location = New System.Drawing.Point(14, 210)
        Me.grp_NarabeKae.Name = "grp_NarabeKae"
        Me.grp_NarabeKae.Size = New System.Drawing.Size(350, 45)
        Me.grp_NarabeKae.TabIndex = 8
        Me.grp_NarabeKae.TabStop = False
        Me.grp_NarabeKae.Text = "並べ替え"
        '
        'rdo_HiHokensyaNo
        '
        Me.rdo_HiHokensyaNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_HiHokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_HiHokensyaNo.Location = New System.Drawing.Point(202, 16)
        Me.rdo_HiHokensyaNo.Name = "rdo_HiHokensyaNo"
        Me.rdo_HiHokensyaNo.Size = New System.Drawing.Size(100, 20)
        Me.rdo_HiHokensyaNo.TabIndex = 1
        Me.rdo_HiHokensyaNo.Text = "被保険者番号"
        '
        'lbl_DummyName
        '
        Me.lbl_DummyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_DummyName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_DummyName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_DummyName.Location = New System.Drawing.Point(124, 20)
        Me.lbl_DummyName.Name = "lbl_DummyName"
        Me.lbl_DummyName.Size = New System.Drawing.Size(216, 20)
        Me.lbl_DummyName.TabIndex = 8
        '
        'lbl_Name
        '
        Me.lbl_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Name.Location = New System.Drawing.Point(125, 23)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(214, 15)
        Me.lbl_Name.TabIndex = 1
        Me.lbl_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_KojinHyoAllInsatu
        '
        Me.chk_KojinHyoAllInsatu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_KojinHyoAllInsatu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_KojinHyoAllInsatu.Location = New System.Drawing.Point(202, 46)
        Me.chk_KojinHyoAllInsatu.Name = "chk_KojinHyoAllInsatu"
        Me.chk_KojinHyoAllInsatu.Size = New System.Drawing.Size(100, 20)
        Me.chk_KojinHyoAllInsatu.TabIndex = 2
        Me.chk_KojinHyoAllInsatu.Text = "全ての利用者"
        '
        'lbl_SyokisaiHokensyaNo
        '
        Me.lbl_SyokisaiHokensyaNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_SyokisaiHokensyaNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SyokisaiHokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SyokisaiHokensyaNo.Location = New System.Drawing.Point(124, 64)
        Me.lbl_SyokisaiHokensyaNo.Name = "lbl_SyokisaiHokensyaNo"
        Me.lbl_SyokisaiHokensyaNo.Size = New System.Drawing.Size(80, 20)
        Me.lbl_SyokisaiHokensyaNo.TabIndex = 5
        Me.lbl_SyokisaiHokensyaNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_RiyosyaDaityoTaisyoSiborikomiZyoken
        '
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_Name)
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_DummyName)
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_SyokisaiHokensyaNo)
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_hed_SyokisaiHokensyaNo)
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_hed_Name)
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.idt_TaisyoNengetu)
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_hed_TaisyoNengetu)
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_HiHokensyaNo)
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_hed_HiHokensyaNo)
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Location = New System.Drawing.Point(14, 87)
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Name = "grp_RiyosyaDaityoTaisyoSiborikomiZyoken"
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Size = New System.Drawing.Size(350, 117)
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.TabIndex = 7
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.TabStop = False
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.Text = "利用者台帳対象絞り込み条件"
        '
        'lbl_hed_SyokisaiHokensyaNo
        '
        Me.lbl_hed_SyokisaiHokensyaNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_hed_SyokisaiHokensyaNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_hed_SyokisaiHokensyaNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_hed_SyokisaiHokensyaNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_hed_SyokisaiHokensyaNo.Location = New System.Drawing.Point(16, 64)
        Me.lbl_hed_SyokisaiHokensyaNo.Name = "lbl_hed_SyokisaiHokensyaNo"
        Me.lbl_hed_SyokisaiHokensyaNo.Size = New System.Drawing.Size(106, 20)
        Me.lbl_hed_SyokisaiHokensyaNo.TabIndex = 4
        Me.lbl_hed_SyokisaiHokensyaNo.Text = "保険者"
        Me.lbl_hed_SyokisaiHokensyaNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_hed_Name
        '
        Me.lbl_hed_Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_hed_Name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_hed_Name.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_hed_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_hed_Name.ForeColor = System.Drawing.Color.Blue
        Me.lbl_hed_Name.Location = New System.Drawing.Point(16, 20)
        Me.lbl_hed_Name.Name = "lbl_hed_Name"
        Me.lbl_hed_Name.Size = New System.Drawing.Size(106, 20)
        Me.lbl_hed_Name.TabIndex = 0
        Me.lbl_hed_Name.Text = "氏名"
        Me.lbl_hed_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_InsatuTaisyo
        '
        Me.grp_InsatuTaisyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_InsatuTaisyo.Controls.Add(Me.chk_KojinHyoAllInsatu)
        Me.grp_InsatuTaisyo.Controls.Add(Me.rdo_IchiranHyoInsatu)
        Me.grp_InsatuTaisyo.Controls.Add(Me.rdo_KojinHyoInsatu)
        Me.grp_InsatuTaisyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_InsatuTaisyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_InsatuTaisyo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grp_InsatuTaisyo.Location = New System.Drawing.Point(14, 7)
        Me.grp_InsatuTaisyo.Name = "grp_InsatuTaisyo"
        Me.grp_InsatuTaisyo.Size = New System.Drawing.Size(350, 74)
        Me.grp_InsatuTaisyo.TabIndex = 6
        Me.grp_InsatuTaisyo.TabStop = False
        Me.grp_InsatuTaisyo.Text = "印刷対象"
        '
        'rdo_IchiranHyoInsatu
        '
        Me.rdo_IchiranHyoInsatu.Checked = True
        Me.rdo_IchiranHyoInsatu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_IchiranHyoInsatu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_IchiranHyoInsatu.Location = New System.Drawing.Point(46, 16)
        Me.rdo_IchiranHyoInsatu.Name = "rdo_IchiranHyoInsatu"
        Me.rdo_IchiranHyoInsatu.Size = New System.Drawing.Size(100, 20)
        Me.rdo_IchiranHyoInsatu.TabIndex = 0
        Me.rdo_IchiranHyoInsatu.TabStop = True
        Me.rdo_IchiranHyoInsatu.Text = "一覧表印刷"
        '
        'rdo_KojinHyoInsatu
        '
        Me.rdo_KojinHyoInsatu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_KojinHyoInsatu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_KojinHyoInsatu.Location = New System.Drawing.Point(202, 16)
        Me.rdo_KojinHyoInsatu.Name = "rdo_KojinHyoInsatu"
        Me.rdo_KojinHyoInsatu.Size = New System.Drawing.Size(100, 20)
        Me.rdo_KojinHyoInsatu.TabIndex = 1
        Me.rdo_KojinHyoInsatu.TabStop = True
        Me.rdo_KojinHyoInsatu.Text = "個人票印刷"
        '
        'GcDateValidator1
        '
        '
        'UserPrintForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(378, 300)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Print)
        Me.Controls.Add(Me.btn_Return)
        Me.Controls.Add(Me.grp_NarabeKae)
        Me.Controls.Add(Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken)
        Me.Controls.Add(Me.grp_InsatuTaisyo)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UserPrintForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷"
        CType(Me.idt_TaisyoNengetu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_NarabeKae.ResumeLayout(False)
        Me.grp_RiyosyaDaityoTaisyoSiborikomiZyoken.ResumeLayout(False)
        Me.grp_InsatuTaisyo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_hed_HiHokensyaNo As System.Windows.Forms.Label
    Friend WithEvents btn_Print As System.Windows.Forms.Button
    Friend WithEvents lbl_HiHokensyaNo As System.Windows.Forms.Label
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_hed_TaisyoNengetu As System.Windows.Forms.Label
    Friend WithEvents btn_Return As System.Windows.Forms.Button
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents idt_TaisyoNengetu As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents rdo_Kana As System.Windows.Forms.RadioButton
    Friend WithEvents grp_NarabeKae As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_HiHokensyaNo As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_DummyName As System.Windows.Forms.Label
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    Friend WithEvents chk_KojinHyoAllInsatu As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_SyokisaiHokensyaNo As System.Windows.Forms.Label
    Friend WithEvents grp_RiyosyaDaityoTaisyoSiborikomiZyoken As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_hed_SyokisaiHokensyaNo As System.Windows.Forms.Label
    Friend WithEvents lbl_hed_Name As System.Windows.Forms.Label
    Friend WithEvents grp_InsatuTaisyo As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_IchiranHyoInsatu As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_KojinHyoInsatu As System.Windows.Forms.RadioButton
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
End Class
End Namespace
