Imports System.Windows.Forms

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OfficePrintForm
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
        Dim DateLiteralDisplayField7 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        Dim DateEraYearDisplayField7 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        Dim DateLiteralDisplayField8 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateLiteralDisplayField9 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateLiteralField7 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField()
        Dim DateEraYearField7 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        Dim DateLiteralField8 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateLiteralField9 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim ValueProcessOption1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange3 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        Me.lbl_DummyJigyosyoName = New System.Windows.Forms.Label()
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken = New System.Windows.Forms.GroupBox()
        Me.lbl_JigyosyoName = New System.Windows.Forms.Label()
        Me.lbl_hed_JigyosyoNo = New System.Windows.Forms.Label()
        Me.lbl_JigyosyoNo = New System.Windows.Forms.Label()
        Me.idt_TaisyoNengetu = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_hed_TaisyoNengetu = New System.Windows.Forms.Label()
        Me.lbl_hed_JigyosyoName = New System.Windows.Forms.Label()
        Me.rdo_JigyosyoDaityo = New System.Windows.Forms.RadioButton()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator()
        Me.rdo_JigyosyoServiceDaityo = New System.Windows.Forms.RadioButton()
        Me.grp_InsatuTaisyo = New System.Windows.Forms.GroupBox()
        Me.rdo_JigyosyoCareManagerDaityo = New System.Windows.Forms.RadioButton()
        Me.btn_Return = New System.Windows.Forms.Button()
        Me.btn_Print = New System.Windows.Forms.Button()
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.SuspendLayout()
        CType(Me.idt_TaisyoNengetu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_InsatuTaisyo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_DummyJigyosyoName
        '
        Me.lbl_DummyJigyosyoName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_DummyJigyosyoName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_DummyJigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_DummyJigyosyoName.Location = New System.Drawing.Point(100, 42)
        Me.lbl_DummyJigyosyoName.Name = "lbl_DummyJigyosyoName"
        Me.lbl_DummyJigyosyoName.Size = New System.Drawing.Size(234, 20)
        Me.lbl_DummyJigyosyoName.TabIndex = 3
        '
        'grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken
        '
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_JigyosyoName)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_DummyJigyosyoName)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_hed_JigyosyoNo)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_JigyosyoNo)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.idt_TaisyoNengetu)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_hed_TaisyoNengetu)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_hed_JigyosyoName)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Location = New System.Drawing.Point(13, 105)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Name = "grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken"
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Size = New System.Drawing.Size(350, 94)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.TabIndex = 8
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.TabStop = False
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Text = "事業所サービス台帳対象絞り込み条件"
        '
        'lbl_JigyosyoName
        '
        Me.lbl_JigyosyoName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_JigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_JigyosyoName.Location = New System.Drawing.Point(102, 46)
        Me.lbl_JigyosyoName.Name = "lbl_JigyosyoName"
        Me.lbl_JigyosyoName.Size = New System.Drawing.Size(230, 13)
        Me.lbl_JigyosyoName.TabIndex = 6
        '
        'lbl_hed_JigyosyoNo
        '
        Me.lbl_hed_JigyosyoNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_hed_JigyosyoNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_hed_JigyosyoNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_hed_JigyosyoNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_hed_JigyosyoNo.Location = New System.Drawing.Point(16, 20)
        Me.lbl_hed_JigyosyoNo.Name = "lbl_hed_JigyosyoNo"
        Me.lbl_hed_JigyosyoNo.Size = New System.Drawing.Size(82, 20)
        Me.lbl_hed_JigyosyoNo.TabIndex = 0
        Me.lbl_hed_JigyosyoNo.Text = "事業所番号"
        Me.lbl_hed_JigyosyoNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_JigyosyoNo
        '
        Me.lbl_JigyosyoNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_JigyosyoNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_JigyosyoNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_JigyosyoNo.Location = New System.Drawing.Point(100, 20)
        Me.lbl_JigyosyoNo.Name = "lbl_JigyosyoNo"
        Me.lbl_JigyosyoNo.Size = New System.Drawing.Size(80, 20)
        Me.lbl_JigyosyoNo.TabIndex = 1
        Me.lbl_JigyosyoNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'idt_TaisyoNengetu
        '
        Me.idt_TaisyoNengetu.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_TaisyoNengetu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_TaisyoNengetu.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField7.ShowLeadingZero = True
        DateLiteralDisplayField8.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField9.Text = "月"
        Me.idt_TaisyoNengetu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField7, DateEraYearDisplayField7, DateLiteralDisplayField8, DateMonthDisplayField1, DateLiteralDisplayField9})
        Me.idt_TaisyoNengetu.DropDown.AllowDrop = False
        Me.idt_TaisyoNengetu.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField8.Text = "年"
        DateLiteralField9.Text = "月"
        Me.idt_TaisyoNengetu.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField7, DateEraYearField7, DateLiteralField8, DateMonthField1, DateLiteralField9})
        Me.idt_TaisyoNengetu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Default
        Me.idt_TaisyoNengetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_TaisyoNengetu.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_TaisyoNengetu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.idt_TaisyoNengetu.Location = New System.Drawing.Point(100, 64)
        Me.idt_TaisyoNengetu.Name = "idt_TaisyoNengetu"
        Me.GcShortcut1.SetShortcuts(Me.idt_TaisyoNengetu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_TaisyoNengetu}, New String() {"ShortcutClear"}))
        Me.idt_TaisyoNengetu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.idt_TaisyoNengetu.Size = New System.Drawing.Size(80, 20)
        Me.idt_TaisyoNengetu.TabIndex = 5
        ValueProcessOption1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Date
        Me.GcDateValidator1.GetValidateActions(Me.idt_TaisyoNengetu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcessOption1})
        Me.GcDateValidator1.GetValidateItems(Me.idt_TaisyoNengetu).AddRange(New Object() {InvalidRange3})
        Me.idt_TaisyoNengetu.Value = New Date(2003, 4, 1, 0, 0, 0, 0)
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
        Me.lbl_hed_TaisyoNengetu.Location = New System.Drawing.Point(16, 64)
        Me.lbl_hed_TaisyoNengetu.Name = "lbl_hed_TaisyoNengetu"
        Me.lbl_hed_TaisyoNengetu.Size = New System.Drawing.Size(82, 20)
        Me.lbl_hed_TaisyoNengetu.TabIndex = 4
        Me.lbl_hed_TaisyoNengetu.Text = "対象年月"
        Me.lbl_hed_TaisyoNengetu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_hed_JigyosyoName
        '
        Me.lbl_hed_JigyosyoName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_hed_JigyosyoName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_hed_JigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_hed_JigyosyoName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_hed_JigyosyoName.Location = New System.Drawing.Point(16, 42)
        Me.lbl_hed_JigyosyoName.Name = "lbl_hed_JigyosyoName"
        Me.lbl_hed_JigyosyoName.Size = New System.Drawing.Size(82, 20)
        Me.lbl_hed_JigyosyoName.TabIndex = 2
        Me.lbl_hed_JigyosyoName.Text = "事業所名称"
        Me.lbl_hed_JigyosyoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo_JigyosyoDaityo
        '
        Me.rdo_JigyosyoDaityo.Checked = True
        Me.rdo_JigyosyoDaityo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_JigyosyoDaityo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_JigyosyoDaityo.Location = New System.Drawing.Point(46, 16)
        Me.rdo_JigyosyoDaityo.Name = "rdo_JigyosyoDaityo"
        Me.rdo_JigyosyoDaityo.Size = New System.Drawing.Size(100, 20)
        Me.rdo_JigyosyoDaityo.TabIndex = 0
        Me.rdo_JigyosyoDaityo.TabStop = True
        Me.rdo_JigyosyoDaityo.Text = "事業所台帳"
        '
        'GcDateValidator1
        '
        '
        'rdo_JigyosyoServiceDaityo
        '
        Me.rdo_JigyosyoServiceDaityo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_JigyosyoServiceDaityo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_JigyosyoServiceDaityo.Location = New System.Drawing.Point(46, 38)
        Me.rdo_JigyosyoServiceDaityo.Name = "rdo_JigyosyoServiceDaityo"
        Me.rdo_JigyosyoServiceDaityo.Size = New System.Drawing.Size(140, 20)
        Me.rdo_JigyosyoServiceDaityo.TabIndex = 1
        Me.rdo_JigyosyoServiceDaityo.TabStop = True
        Me.rdo_JigyosyoServiceDaityo.Text = "事業所サービス台帳"
        '
        'grp_InsatuTaisyo
        '
        Me.grp_InsatuTaisyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_InsatuTaisyo.Controls.Add(Me.rdo_JigyosyoCareManagerDaityo)
        Me.grp_InsatuTaisyo.Controls.Add(Me.rdo_JigyosyoServiceDaityo)
        Me.grp_InsatuTaisyo.Controls.Add(Me.rdo_JigyosyoDaityo)
        Me.grp_InsatuTaisyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_InsatuTaisyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_InsatuTaisyo.Location = New System.Drawing.Point(13, 6)
        Me.grp_InsatuTaisyo.Name = "grp_InsatuTaisyo"
        Me.grp_InsatuTaisyo.Size = New System.Drawing.Size(350, 86)
        Me.grp_InsatuTaisyo.TabIndex = 7
        Me.grp_InsatuTaisyo.TabStop = False
        Me.grp_InsatuTaisyo.Text = "印刷対象"
        '
        'rdo_JigyosyoCareManagerDaityo
        '
        Me.rdo_JigyosyoCareManagerDaityo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_JigyosyoCareManagerDaityo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.rdo_JigyosyoCareManagerDaityo.Location = New System.Drawing.Point(46, 60)
        Me.rdo_JigyosyoCareManagerDaityo.Name = "rdo_JigyosyoCareManagerDaityo"
        Me.rdo_JigyosyoCareManagerDaityo.Size = New System.Drawing.Size(170, 20)
        Me.rdo_JigyosyoCareManagerDaityo.TabIndex = 2
        Me.rdo_JigyosyoCareManagerDaityo.TabStop = True
        Me.rdo_JigyosyoCareManagerDaityo.Text = "事業所ケアマネジャー台帳"
        '
        'btn_Return
        '
        Me.btn_Return.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Return.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Return.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Return.Location = New System.Drawing.Point(283, 212)
        Me.btn_Return.Name = "btn_Return"
        Me.btn_Return.Size = New System.Drawing.Size(80, 25)
        Me.btn_Return.TabIndex = 10
        Me.btn_Return.Text = "戻る"
        Me.btn_Return.UseVisualStyleBackColor = False
        '
        'btn_Print
        '
        Me.btn_Print.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Print.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Print.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Print.Location = New System.Drawing.Point(195, 212)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(80, 25)
        Me.btn_Print.TabIndex = 9
        Me.btn_Print.Text = "印刷"
        Me.btn_Print.UseVisualStyleBackColor = False
        '
        'OfficePrintForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(376, 246)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken)
        Me.Controls.Add(Me.grp_InsatuTaisyo)
        Me.Controls.Add(Me.btn_Return)
        Me.Controls.Add(Me.btn_Print)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OfficePrintForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷"
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.ResumeLayout(False)
        CType(Me.idt_TaisyoNengetu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_InsatuTaisyo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_DummyJigyosyoName As System.Windows.Forms.Label
    Friend WithEvents grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_JigyosyoName As System.Windows.Forms.Label
    Friend WithEvents lbl_hed_JigyosyoNo As System.Windows.Forms.Label
    Friend WithEvents lbl_JigyosyoNo As System.Windows.Forms.Label
    Friend WithEvents idt_TaisyoNengetu As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_hed_TaisyoNengetu As System.Windows.Forms.Label
    Friend WithEvents lbl_hed_JigyosyoName As System.Windows.Forms.Label
    Friend WithEvents rdo_JigyosyoDaityo As System.Windows.Forms.RadioButton
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
    Friend WithEvents rdo_JigyosyoServiceDaityo As System.Windows.Forms.RadioButton
    Friend WithEvents grp_InsatuTaisyo As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_JigyosyoCareManagerDaityo As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Return As System.Windows.Forms.Button
    Friend WithEvents btn_Print As System.Windows.Forms.Button
End Class
End Namespace
