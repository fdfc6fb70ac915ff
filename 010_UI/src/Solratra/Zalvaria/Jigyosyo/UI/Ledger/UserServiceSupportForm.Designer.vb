Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserServiceSupportForm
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
        Me.components = New System.ComponentModel.Container()
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateDayDisplayField1 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField
        Dim DateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateDayField1 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField
        Dim DateLiteralField4 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim DateLiteralDisplayField5 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateEraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralDisplayField7 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateDayDisplayField2 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField
        Dim DateLiteralDisplayField8 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField5 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateEraYearField2 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthField2 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateLiteralField7 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateDayField2 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField
        Dim DateLiteralField8 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_SakuseiIrai = New System.Windows.Forms.Label
        Me.icmb_KubunNo = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.idt_Nengappi = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.idt_KeiyakuBi = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.btn_Kakutei = New System.Windows.Forms.Button
        Me.lbl_ShienJigyosyoNo = New System.Windows.Forms.Label
        Me.icmb_Jigyosyo = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.grp_KyotakuService = New System.Windows.Forms.GroupBox
        Me.lbl_KeiyakuBi = New System.Windows.Forms.Label
        Me.lbl_Kubun = New System.Windows.Forms.Label
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator
        CType(Me.icmb_KubunNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_Nengappi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_KeiyakuBi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Jigyosyo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_KyotakuService.SuspendLayout()
        Me.SuspendLayout()
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'lbl_SakuseiIrai
        '
        Me.lbl_SakuseiIrai.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SakuseiIrai.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SakuseiIrai.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SakuseiIrai.Location = New System.Drawing.Point(4, 66)
        Me.lbl_SakuseiIrai.Name = "lbl_SakuseiIrai"
        Me.lbl_SakuseiIrai.Size = New System.Drawing.Size(118, 20)
        Me.lbl_SakuseiIrai.TabIndex = 4
        Me.lbl_SakuseiIrai.Text = "作成依頼届出年月日"
        Me.lbl_SakuseiIrai.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_KubunNo
        '
        Me.icmb_KubunNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_KubunNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_KubunNo.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_KubunNo.DropDown.AllowResize = False
        Me.icmb_KubunNo.DropDownMaxHeight = 98
        Me.icmb_KubunNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KubunNo.Enabled = False
        Me.icmb_KubunNo.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.icmb_KubunNo.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_KubunNo.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_KubunNo.ListHeaderPane.Height = 19
        Me.icmb_KubunNo.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_KubunNo.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_KubunNo.Location = New System.Drawing.Point(123, 24)
        Me.icmb_KubunNo.Name = "icmb_KubunNo"
        Me.icmb_KubunNo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_KubunNo.Size = New System.Drawing.Size(292, 20)
        Me.icmb_KubunNo.TabIndex = 1
        '
        'idt_Nengappi
        '
        Me.idt_Nengappi.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_Nengappi.Cursor = System.Windows.Forms.Cursors.Default
        Me.idt_Nengappi.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_Nengappi.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        DateDayDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField4.Text = "日"
        Me.idt_Nengappi.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3, DateDayDisplayField1, DateLiteralDisplayField4})
        Me.idt_Nengappi.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_Nengappi.DropDownCalendar.HeaderFormat = "ggg ee年MM月"
        Me.idt_Nengappi.DropDownCalendar.UseHeaderFormat = True
        Me.idt_Nengappi.Enabled = False
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        DateLiteralField4.Text = "日"
        Me.idt_Nengappi.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3, DateDayField1, DateLiteralField4})
        Me.idt_Nengappi.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.idt_Nengappi.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_Nengappi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_Nengappi.Location = New System.Drawing.Point(123, 66)
        Me.idt_Nengappi.Name = "idt_Nengappi"
        Me.GcShortcut1.SetShortcuts(Me.idt_Nengappi, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_Nengappi}, New String() {"ShortcutClear"}))
        Me.idt_Nengappi.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.idt_Nengappi.Size = New System.Drawing.Size(120, 20)
        Me.idt_Nengappi.TabIndex = 5
        ValueProcess1.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcDateValidator1.GetValidateActions(Me.idt_Nengappi).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        Me.GcDateValidator1.GetValidateItems(Me.idt_Nengappi).AddRange(New Object() {InvalidRange1})
        Me.idt_Nengappi.Value = Nothing
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Enabled = False
        Me.DropDownButton3.Name = "DropDownButton3"
        '
        'idt_KeiyakuBi
        '
        Me.idt_KeiyakuBi.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_KeiyakuBi.Cursor = System.Windows.Forms.Cursors.Default
        Me.idt_KeiyakuBi.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_KeiyakuBi.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField6.Text = "年"
        DateMonthDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField7.Text = "月"
        DateDayDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField8.Text = "日"
        Me.idt_KeiyakuBi.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField5, DateEraYearDisplayField2, DateLiteralDisplayField6, DateMonthDisplayField2, DateLiteralDisplayField7, DateDayDisplayField2, DateLiteralDisplayField8})
        Me.idt_KeiyakuBi.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_KeiyakuBi.DropDownCalendar.HeaderFormat = "ggg ee年MM月"
        Me.idt_KeiyakuBi.DropDownCalendar.UseHeaderFormat = True
        Me.idt_KeiyakuBi.Enabled = False
        DateLiteralField6.Text = "年"
        DateLiteralField7.Text = "月"
        DateLiteralField8.Text = "日"
        Me.idt_KeiyakuBi.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField5, DateEraYearField2, DateLiteralField6, DateMonthField2, DateLiteralField7, DateDayField2, DateLiteralField8})
        Me.idt_KeiyakuBi.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.idt_KeiyakuBi.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_KeiyakuBi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_KeiyakuBi.Location = New System.Drawing.Point(123, 86)
        Me.idt_KeiyakuBi.Name = "idt_KeiyakuBi"
        Me.GcShortcut1.SetShortcuts(Me.idt_KeiyakuBi, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_KeiyakuBi}, New String() {"ShortcutClear"}))
        Me.idt_KeiyakuBi.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.idt_KeiyakuBi.Size = New System.Drawing.Size(120, 20)
        Me.idt_KeiyakuBi.TabIndex = 7
        ValueProcess2.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcDateValidator1.GetValidateActions(Me.idt_KeiyakuBi).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        Me.GcDateValidator1.GetValidateItems(Me.idt_KeiyakuBi).AddRange(New Object() {InvalidRange2})
        Me.idt_KeiyakuBi.Value = Nothing
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Enabled = False
        Me.DropDownButton4.Name = "DropDownButton4"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(336, 141)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 25)
        Me.btn_Cancel.TabIndex = 5
        Me.btn_Cancel.Text = "キャンセル"
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Location = New System.Drawing.Point(247, 141)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Kakutei.TabIndex = 4
        Me.btn_Kakutei.Text = "確定"
        '
        'lbl_ShienJigyosyoNo
        '
        Me.lbl_ShienJigyosyoNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ShienJigyosyoNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShienJigyosyoNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ShienJigyosyoNo.Location = New System.Drawing.Point(4, 45)
        Me.lbl_ShienJigyosyoNo.Name = "lbl_ShienJigyosyoNo"
        Me.lbl_ShienJigyosyoNo.Size = New System.Drawing.Size(118, 20)
        Me.lbl_ShienJigyosyoNo.TabIndex = 2
        Me.lbl_ShienJigyosyoNo.Text = "支援事業所番号"
        Me.lbl_ShienJigyosyoNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_Jigyosyo
        '
        Me.icmb_Jigyosyo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Jigyosyo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Jigyosyo.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Jigyosyo.DropDown.AllowResize = False
        Me.icmb_Jigyosyo.DropDownMaxHeight = 98
        Me.icmb_Jigyosyo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Jigyosyo.Enabled = False
        Me.icmb_Jigyosyo.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.icmb_Jigyosyo.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Jigyosyo.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Jigyosyo.ListHeaderPane.Height = 19
        Me.icmb_Jigyosyo.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_Jigyosyo.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_Jigyosyo.Location = New System.Drawing.Point(123, 45)
        Me.icmb_Jigyosyo.Name = "icmb_Jigyosyo"
        Me.icmb_Jigyosyo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.icmb_Jigyosyo.Size = New System.Drawing.Size(250, 20)
        Me.icmb_Jigyosyo.TabIndex = 3
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Enabled = False
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'grp_KyotakuService
        '
        Me.grp_KyotakuService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_KyotakuService.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_KyotakuService.Controls.Add(Me.idt_KeiyakuBi)
        Me.grp_KyotakuService.Controls.Add(Me.lbl_KeiyakuBi)
        Me.grp_KyotakuService.Controls.Add(Me.icmb_Jigyosyo)
        Me.grp_KyotakuService.Controls.Add(Me.idt_Nengappi)
        Me.grp_KyotakuService.Controls.Add(Me.lbl_Kubun)
        Me.grp_KyotakuService.Controls.Add(Me.lbl_ShienJigyosyoNo)
        Me.grp_KyotakuService.Controls.Add(Me.lbl_SakuseiIrai)
        Me.grp_KyotakuService.Controls.Add(Me.icmb_KubunNo)
        Me.grp_KyotakuService.Location = New System.Drawing.Point(2, 9)
        Me.grp_KyotakuService.Name = "grp_KyotakuService"
        Me.grp_KyotakuService.Size = New System.Drawing.Size(420, 122)
        Me.grp_KyotakuService.TabIndex = 3
        Me.grp_KyotakuService.TabStop = False
        '
        'lbl_KeiyakuBi
        '
        Me.lbl_KeiyakuBi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KeiyakuBi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KeiyakuBi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KeiyakuBi.Location = New System.Drawing.Point(4, 86)
        Me.lbl_KeiyakuBi.Name = "lbl_KeiyakuBi"
        Me.lbl_KeiyakuBi.Size = New System.Drawing.Size(118, 20)
        Me.lbl_KeiyakuBi.TabIndex = 6
        Me.lbl_KeiyakuBi.Text = "利用者の契約日"
        Me.lbl_KeiyakuBi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kubun
        '
        Me.lbl_Kubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kubun.Location = New System.Drawing.Point(4, 24)
        Me.lbl_Kubun.Name = "lbl_Kubun"
        Me.lbl_Kubun.Size = New System.Drawing.Size(118, 20)
        Me.lbl_Kubun.TabIndex = 0
        Me.lbl_Kubun.Text = "作成区分"
        Me.lbl_Kubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UserServiceSupportForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(424, 174)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.grp_KyotakuService)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UserServiceSupportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "サービス計画"
        CType(Me.icmb_KubunNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_Nengappi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_KeiyakuBi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Jigyosyo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_KyotakuService.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_SakuseiIrai As System.Windows.Forms.Label
    Friend WithEvents icmb_KubunNo As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents idt_Nengappi As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents lbl_ShienJigyosyoNo As System.Windows.Forms.Label
    Friend WithEvents icmb_Jigyosyo As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_KyotakuService As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kubun As System.Windows.Forms.Label
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
    Friend WithEvents idt_KeiyakuBi As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_KeiyakuBi As System.Windows.Forms.Label
End Class
End Namespace
