Imports System.Windows.Forms

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KihonTankiNyuusyoControl : Inherits System.Windows.Forms.UserControl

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
        Me.components = New System.ComponentModel.Container()
        Dim DateDayDisplayField1 As GrapeCity.Win.Editors.Fields.DateDayDisplayField
        Dim DateDayDisplayField2 As GrapeCity.Win.Editors.Fields.DateDayDisplayField
        Dim DateDayField1 As GrapeCity.Win.Editors.Fields.DateDayField
        Dim DateDayField2 As GrapeCity.Win.Editors.Fields.DateDayField
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateEraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateEraYearField2 As GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField5 As GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField7 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralDisplayField8 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField4 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField5 As GrapeCity.Win.Editors.Fields.DateEraField
        Dim DateLiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField7 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateLiteralField8 As GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField
        Dim DateMonthField2 As GrapeCity.Win.Editors.Fields.DateMonthField
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim InvalidRange3 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        InvalidRange1 = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        DateLiteralDisplayField1 = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        DateEraYearDisplayField1 = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        DateLiteralDisplayField2 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateMonthDisplayField1 = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        DateLiteralDisplayField3 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateDayDisplayField1 = New GrapeCity.Win.Editors.Fields.DateDayDisplayField()
        DateLiteralDisplayField4 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateLiteralField1 = New GrapeCity.Win.Editors.Fields.DateEraField()
        DateEraYearField1 = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        DateLiteralField2 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        DateMonthField1 = New GrapeCity.Win.Editors.Fields.DateMonthField()
        DateLiteralField3 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        DateDayField1 = New GrapeCity.Win.Editors.Fields.DateDayField()
        DateLiteralField4 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        InvalidRange2 = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        DateLiteralDisplayField5 = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        DateEraYearDisplayField2 = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        DateLiteralDisplayField6 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateMonthDisplayField2 = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        DateLiteralDisplayField7 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateDayDisplayField2 = New GrapeCity.Win.Editors.Fields.DateDayDisplayField()
        DateLiteralDisplayField8 = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        DateLiteralField5 = New GrapeCity.Win.Editors.Fields.DateEraField()
        DateEraYearField2 = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        DateLiteralField6 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        DateMonthField2 = New GrapeCity.Win.Editors.Fields.DateMonthField()
        DateLiteralField7 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        DateDayField2 = New GrapeCity.Win.Editors.Fields.DateDayField()
        DateLiteralField8 = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim ValueProcess3 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        InvalidRange3 = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(KihonTankiNyuusyoControl))
        Me.lbl_KSKSienJgs = New System.Windows.Forms.Label()
        Me.lbl_PeriodHeader1 = New System.Windows.Forms.Label()
        Me.lbl_KSKSakuseiKubun = New System.Windows.Forms.Label()
        Me.grp_KyotakuService = New System.Windows.Forms.GroupBox()
        Me.icmb_KSKSienJgs = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.icmb_KSKSakuseiKubun = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.inm_PJituDays = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.idt_PTo = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.idt_PFrom = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.tab_p_KohiInfo = New GrapeCity.Win.Containers.GcTabPage()
        Me.PublicExpenseControl = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.PublicExpenseControl()
        Me.tab_Info = New GrapeCity.Win.Containers.GcTabControl()
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage()
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser()
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator()
        Me.grp_HHInfo = New System.Windows.Forms.GroupBox()
        Me.lbl_Kigo = New System.Windows.Forms.Label()
        Me.lbl_HHIBirthday = New System.Windows.Forms.Label()
        Me.lbl_HHIBirth = New System.Windows.Forms.Label()
        Me.lbl_HHIYKubun = New System.Windows.Forms.Label()
        Me.lbl_HHIYK = New System.Windows.Forms.Label()
        Me.lbl_HHISex = New System.Windows.Forms.Label()
        Me.lbl_HHIMaleFemale = New System.Windows.Forms.Label()
        Me.lbl_HHIYukoKikan = New System.Windows.Forms.Label()
        Me.lbl_HHIStartYMD = New System.Windows.Forms.Label()
        Me.lbl_HHIEndYMD = New System.Windows.Forms.Label()
        Me.lbl_PeriodHeader2 = New System.Windows.Forms.Label()
        Me.grp_Houmon = New System.Windows.Forms.GroupBox()
        Me.lbl_PeriodHeader4 = New System.Windows.Forms.Label()
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator()
        Me.ctrl_Title = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.TitleControl()
        Me.ctrl_ScreenSwitchControl = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl()
        Me.grp_KyotakuService.SuspendLayout()
        CType(Me.icmb_KSKSienJgs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_KSKSakuseiKubun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_PJituDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_PTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_PFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_KohiInfo.SuspendLayout()
        CType(Me.tab_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Info.SuspendLayout()
        Me.tab_p_Guide.SuspendLayout()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_HHInfo.SuspendLayout()
        Me.grp_Houmon.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_KSKSienJgs
        '
        Me.lbl_KSKSienJgs.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KSKSienJgs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KSKSienJgs.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KSKSienJgs.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KSKSienJgs.Location = New System.Drawing.Point(8, 39)
        Me.lbl_KSKSienJgs.Name = "lbl_KSKSienJgs"
        Me.lbl_KSKSienJgs.Size = New System.Drawing.Size(105, 20)
        Me.lbl_KSKSienJgs.TabIndex = 2
        Me.lbl_KSKSienJgs.Text = "支援事業所"
        Me.lbl_KSKSienJgs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PeriodHeader1
        '
        Me.lbl_PeriodHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_PeriodHeader1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PeriodHeader1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PeriodHeader1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PeriodHeader1.Location = New System.Drawing.Point(8, 20)
        Me.lbl_PeriodHeader1.Name = "lbl_PeriodHeader1"
        Me.lbl_PeriodHeader1.Size = New System.Drawing.Size(105, 20)
        Me.lbl_PeriodHeader1.TabIndex = 0
        Me.lbl_PeriodHeader1.Text = "入所年月日"
        Me.lbl_PeriodHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KSKSakuseiKubun
        '
        Me.lbl_KSKSakuseiKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KSKSakuseiKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KSKSakuseiKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KSKSakuseiKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KSKSakuseiKubun.Location = New System.Drawing.Point(8, 18)
        Me.lbl_KSKSakuseiKubun.Name = "lbl_KSKSakuseiKubun"
        Me.lbl_KSKSakuseiKubun.Size = New System.Drawing.Size(105, 20)
        Me.lbl_KSKSakuseiKubun.TabIndex = 0
        Me.lbl_KSKSakuseiKubun.Text = "作成区分"
        Me.lbl_KSKSakuseiKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_KyotakuService
        '
        Me.grp_KyotakuService.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_KyotakuService.Controls.Add(Me.icmb_KSKSienJgs)
        Me.grp_KyotakuService.Controls.Add(Me.icmb_KSKSakuseiKubun)
        Me.grp_KyotakuService.Controls.Add(Me.lbl_KSKSakuseiKubun)
        Me.grp_KyotakuService.Controls.Add(Me.lbl_KSKSienJgs)
        Me.grp_KyotakuService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_KyotakuService.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_KyotakuService.Location = New System.Drawing.Point(278, 179)
        Me.grp_KyotakuService.Name = "grp_KyotakuService"
        Me.grp_KyotakuService.Size = New System.Drawing.Size(531, 94)
        Me.grp_KyotakuService.TabIndex = 8
        Me.grp_KyotakuService.TabStop = False
        Me.grp_KyotakuService.Text = "サービス計画"
        '
        'icmb_KSKSienJgs
        '
        Me.icmb_KSKSienJgs.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_KSKSienJgs.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_KSKSienJgs.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_KSKSienJgs.DropDown.AllowResize = False
        Me.icmb_KSKSienJgs.DropDownMaxHeight = 98
        Me.icmb_KSKSienJgs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KSKSienJgs.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_KSKSienJgs.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_KSKSienJgs.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_KSKSienJgs.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_KSKSienJgs.ListHeaderPane.Height = 19
        Me.icmb_KSKSienJgs.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_KSKSienJgs.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_KSKSienJgs.Location = New System.Drawing.Point(114, 39)
        Me.icmb_KSKSienJgs.Name = "icmb_KSKSienJgs"
        Me.icmb_KSKSienJgs.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.icmb_KSKSienJgs.Size = New System.Drawing.Size(405, 20)
        Me.icmb_KSKSienJgs.TabIndex = 3
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        '
        'icmb_KSKSakuseiKubun
        '
        Me.icmb_KSKSakuseiKubun.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_KSKSakuseiKubun.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_KSKSakuseiKubun.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_KSKSakuseiKubun.DropDown.AllowResize = False
        Me.icmb_KSKSakuseiKubun.DropDownMaxHeight = 98
        Me.icmb_KSKSakuseiKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KSKSakuseiKubun.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_KSKSakuseiKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_KSKSakuseiKubun.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_KSKSakuseiKubun.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_KSKSakuseiKubun.ListHeaderPane.Height = 19
        Me.icmb_KSKSakuseiKubun.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_KSKSakuseiKubun.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_KSKSakuseiKubun.Location = New System.Drawing.Point(114, 18)
        Me.icmb_KSKSakuseiKubun.Name = "icmb_KSKSakuseiKubun"
        Me.icmb_KSKSakuseiKubun.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.icmb_KSKSakuseiKubun.Size = New System.Drawing.Size(292, 20)
        Me.icmb_KSKSakuseiKubun.TabIndex = 1
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        '
        'inm_PJituDays
        '
        Me.inm_PJituDays.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_PJituDays.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_PJituDays.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {0}
        NumberIntegerPartDisplayField1.MinDigits = 0
        Me.inm_PJituDays.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField1})
        Me.inm_PJituDays.DropDown.AllowDrop = False
        Me.inm_PJituDays.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PJituDays.Fields.DecimalPart.MaxDigits = 0
        Me.inm_PJituDays.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_PJituDays.Fields.IntegerPart.MaxDigits = 2
        Me.inm_PJituDays.Fields.SignPrefix.NegativePattern = ""
        Me.inm_PJituDays.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_PJituDays.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_PJituDays.HighlightText = True
        Me.inm_PJituDays.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_PJituDays.Location = New System.Drawing.Point(114, 62)
        Me.inm_PJituDays.Name = "inm_PJituDays"
        Me.inm_PJituDays.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_PJituDays, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_PJituDays}, New String() {"SetZero"}))
        Me.inm_PJituDays.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.inm_PJituDays.Size = New System.Drawing.Size(22, 20)
        Me.inm_PJituDays.TabIndex = 5
        ValueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.ValidateOnly
        Me.GcNumberValidator1.GetValidateActions(Me.inm_PJituDays).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        InvalidRange1.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        InvalidRange1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_PJituDays).AddRange(New Object() {InvalidRange1})
        Me.inm_PJituDays.Value = Nothing
        Me.inm_PJituDays.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'idt_PTo
        '
        Me.idt_PTo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_PTo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_PTo.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        DateDayDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField4.Text = "日"
        Me.idt_PTo.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3, DateDayDisplayField1, DateLiteralDisplayField4})
        Me.idt_PTo.DropDown.ShowShadow = True
        Me.idt_PTo.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.idt_PTo.DropDownCalendar.HeaderFormat = "ggg ee年 MM月"
        Me.idt_PTo.DropDownCalendar.UseHeaderFormat = True
        DateLiteralField2.Text = "年"
        DateLiteralField3.Text = "月"
        DateLiteralField4.Text = "日"
        Me.idt_PTo.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField1, DateEraYearField1, DateLiteralField2, DateMonthField1, DateLiteralField3, DateDayField1, DateLiteralField4})
        Me.idt_PTo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.idt_PTo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_PTo.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_PTo.Location = New System.Drawing.Point(114, 41)
        Me.idt_PTo.Name = "idt_PTo"
        Me.GcShortcut1.SetShortcuts(Me.idt_PTo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_PTo}, New String() {"ShortcutClear"}))
        Me.idt_PTo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.idt_PTo.Size = New System.Drawing.Size(120, 20)
        Me.idt_PTo.TabIndex = 3
        ValueProcess2.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.ValidateOnly
        Me.GcDateValidator1.GetValidateActions(Me.idt_PTo).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        Me.GcDateValidator1.GetValidateItems(Me.idt_PTo).AddRange(New Object() {InvalidRange2})
        Me.idt_PTo.Value = Nothing
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        '
        'idt_PFrom
        '
        Me.idt_PFrom.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_PFrom.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_PFrom.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField6.Text = "年"
        DateMonthDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField7.Text = "月"
        DateDayDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField8.Text = "日"
        Me.idt_PFrom.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField5, DateEraYearDisplayField2, DateLiteralDisplayField6, DateMonthDisplayField2, DateLiteralDisplayField7, DateDayDisplayField2, DateLiteralDisplayField8})
        Me.idt_PFrom.DropDown.ShowShadow = True
        Me.idt_PFrom.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.idt_PFrom.DropDownCalendar.HeaderFormat = "ggg ee年 MM月"
        Me.idt_PFrom.DropDownCalendar.UseHeaderFormat = True
        DateLiteralField6.Text = "年"
        DateLiteralField7.Text = "月"
        DateLiteralField8.Text = "日"
        Me.idt_PFrom.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField5, DateEraYearField2, DateLiteralField6, DateMonthField2, DateLiteralField7, DateDayField2, DateLiteralField8})
        Me.idt_PFrom.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.idt_PFrom.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_PFrom.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_PFrom.Location = New System.Drawing.Point(114, 20)
        Me.idt_PFrom.Name = "idt_PFrom"
        Me.GcShortcut1.SetShortcuts(Me.idt_PFrom, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_PFrom}, New String() {"ShortcutClear"}))
        Me.idt_PFrom.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.idt_PFrom.Size = New System.Drawing.Size(120, 20)
        Me.idt_PFrom.TabIndex = 1
        ValueProcess3.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.ValidateOnly
        Me.GcDateValidator1.GetValidateActions(Me.idt_PFrom).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess3})
        Me.GcDateValidator1.GetValidateItems(Me.idt_PFrom).AddRange(New Object() {InvalidRange3})
        Me.idt_PFrom.Value = Nothing
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'tab_p_KohiInfo
        '
        Me.tab_p_KohiInfo.Controls.Add(Me.PublicExpenseControl)
        Me.tab_p_KohiInfo.Location = New System.Drawing.Point(4, 22)
        Me.tab_p_KohiInfo.Name = "tab_p_KohiInfo"
        Me.tab_p_KohiInfo.Size = New System.Drawing.Size(262, 600)
        Me.tab_p_KohiInfo.TabIndex = 1
        Me.tab_p_KohiInfo.Text = "公費情報"
        '
        'PublicExpenseControl
        '
        Me.PublicExpenseControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.PublicExpenseControl.Location = New System.Drawing.Point(2, 4)
        Me.PublicExpenseControl.Name = "PublicExpenseControl"
        Me.PublicExpenseControl.Size = New System.Drawing.Size(255, 592)
        Me.PublicExpenseControl.TabIndex = 0
        '
        'tab_Info
        '
        Me.tab_Info.Location = New System.Drawing.Point(0, 1)
        Me.tab_Info.Name = "tab_Info"
        Me.tab_Info.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, GrapeCity.Win.Containers.VisualStyle.Office2007Style, CType((GrapeCity.Win.Containers.TabNavigatorType.Menu Or GrapeCity.Win.Containers.TabNavigatorType.Large), GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_Info.Size = New System.Drawing.Size(270, 626)
        Me.tab_Info.SizeMode = GrapeCity.Win.Containers.TabSizeMode.FillInEqually
        Me.tab_Info.TabIndex = 6
        Me.tab_Info.TabPages.Add(Me.tab_p_Guide)
        Me.tab_Info.TabPages.Add(Me.tab_p_KohiInfo)
        Me.tab_Info.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.Normal, GrapeCity.Win.Common.TextHAlign.Left, GrapeCity.Win.Common.TextVAlign.Top, GrapeCity.Win.Common.ImageAlign.Left, GrapeCity.Win.Common.TextWrapMode.NoWrap, GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 18))
        Me.tab_Info.TransparentBackground = True
        '
        'tab_p_Guide
        '
        Me.tab_p_Guide.Controls.Add(Me.WebBrowser)
        Me.tab_p_Guide.Location = New System.Drawing.Point(4, 22)
        Me.tab_p_Guide.Name = "tab_p_Guide"
        Me.tab_p_Guide.Size = New System.Drawing.Size(262, 600)
        Me.tab_p_Guide.TabIndex = 0
        Me.tab_p_Guide.Text = "入力のヒント"
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Enabled = True
        Me.WebBrowser.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser.Size = New System.Drawing.Size(256, 594)
        Me.WebBrowser.TabIndex = 0
        Me.WebBrowser.TabStop = False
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
        Me.grp_HHInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_HHInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_HHInfo.Location = New System.Drawing.Point(278, 42)
        Me.grp_HHInfo.Name = "grp_HHInfo"
        Me.grp_HHInfo.Size = New System.Drawing.Size(531, 117)
        Me.grp_HHInfo.TabIndex = 7
        Me.grp_HHInfo.TabStop = False
        Me.grp_HHInfo.Text = "被保険者情報"
        '
        'lbl_Kigo
        '
        Me.lbl_Kigo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo.Location = New System.Drawing.Point(225, 85)
        Me.lbl_Kigo.Name = "lbl_Kigo"
        Me.lbl_Kigo.Size = New System.Drawing.Size(20, 16)
        Me.lbl_Kigo.TabIndex = 8
        Me.lbl_Kigo.Text = "～"
        '
        'lbl_HHIBirthday
        '
        Me.lbl_HHIBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHIBirthday.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIBirthday.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIBirthday.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHIBirthday.Location = New System.Drawing.Point(8, 18)
        Me.lbl_HHIBirthday.Name = "lbl_HHIBirthday"
        Me.lbl_HHIBirthday.Size = New System.Drawing.Size(105, 20)
        Me.lbl_HHIBirthday.TabIndex = 0
        Me.lbl_HHIBirthday.Text = "生年月日"
        Me.lbl_HHIBirthday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIBirth
        '
        Me.lbl_HHIBirth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIBirth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIBirth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIBirth.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIBirth.Location = New System.Drawing.Point(114, 18)
        Me.lbl_HHIBirth.Name = "lbl_HHIBirth"
        Me.lbl_HHIBirth.Size = New System.Drawing.Size(130, 20)
        Me.lbl_HHIBirth.TabIndex = 1
        Me.lbl_HHIBirth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIYKubun
        '
        Me.lbl_HHIYKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHIYKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIYKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIYKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHIYKubun.Location = New System.Drawing.Point(8, 39)
        Me.lbl_HHIYKubun.Name = "lbl_HHIYKubun"
        Me.lbl_HHIYKubun.Size = New System.Drawing.Size(105, 20)
        Me.lbl_HHIYKubun.TabIndex = 2
        Me.lbl_HHIYKubun.Text = "要介護状態"
        Me.lbl_HHIYKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIYK
        '
        Me.lbl_HHIYK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIYK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIYK.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIYK.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIYK.Location = New System.Drawing.Point(114, 39)
        Me.lbl_HHIYK.Name = "lbl_HHIYK"
        Me.lbl_HHIYK.Size = New System.Drawing.Size(81, 20)
        Me.lbl_HHIYK.TabIndex = 3
        Me.lbl_HHIYK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHISex
        '
        Me.lbl_HHISex.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHISex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHISex.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHISex.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHISex.Location = New System.Drawing.Point(8, 60)
        Me.lbl_HHISex.Name = "lbl_HHISex"
        Me.lbl_HHISex.Size = New System.Drawing.Size(105, 20)
        Me.lbl_HHISex.TabIndex = 4
        Me.lbl_HHISex.Text = "性別"
        Me.lbl_HHISex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIMaleFemale
        '
        Me.lbl_HHIMaleFemale.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIMaleFemale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIMaleFemale.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIMaleFemale.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIMaleFemale.Location = New System.Drawing.Point(114, 60)
        Me.lbl_HHIMaleFemale.Name = "lbl_HHIMaleFemale"
        Me.lbl_HHIMaleFemale.Size = New System.Drawing.Size(40, 20)
        Me.lbl_HHIMaleFemale.TabIndex = 5
        Me.lbl_HHIMaleFemale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIYukoKikan
        '
        Me.lbl_HHIYukoKikan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HHIYukoKikan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIYukoKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIYukoKikan.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHIYukoKikan.Location = New System.Drawing.Point(8, 81)
        Me.lbl_HHIYukoKikan.Name = "lbl_HHIYukoKikan"
        Me.lbl_HHIYukoKikan.Size = New System.Drawing.Size(105, 20)
        Me.lbl_HHIYukoKikan.TabIndex = 6
        Me.lbl_HHIYukoKikan.Text = "認定有効期間"
        Me.lbl_HHIYukoKikan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIStartYMD
        '
        Me.lbl_HHIStartYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIStartYMD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIStartYMD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIStartYMD.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIStartYMD.Location = New System.Drawing.Point(114, 81)
        Me.lbl_HHIStartYMD.Name = "lbl_HHIStartYMD"
        Me.lbl_HHIStartYMD.Size = New System.Drawing.Size(106, 20)
        Me.lbl_HHIStartYMD.TabIndex = 7
        Me.lbl_HHIStartYMD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_HHIEndYMD
        '
        Me.lbl_HHIEndYMD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HHIEndYMD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HHIEndYMD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIEndYMD.ForeColor = System.Drawing.Color.Black
        Me.lbl_HHIEndYMD.Location = New System.Drawing.Point(246, 81)
        Me.lbl_HHIEndYMD.Name = "lbl_HHIEndYMD"
        Me.lbl_HHIEndYMD.Size = New System.Drawing.Size(106, 20)
        Me.lbl_HHIEndYMD.TabIndex = 9
        Me.lbl_HHIEndYMD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PeriodHeader2
        '
        Me.lbl_PeriodHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_PeriodHeader2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PeriodHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PeriodHeader2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PeriodHeader2.Location = New System.Drawing.Point(8, 41)
        Me.lbl_PeriodHeader2.Name = "lbl_PeriodHeader2"
        Me.lbl_PeriodHeader2.Size = New System.Drawing.Size(105, 20)
        Me.lbl_PeriodHeader2.TabIndex = 2
        Me.lbl_PeriodHeader2.Text = "退所年月日"
        Me.lbl_PeriodHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Houmon
        '
        Me.grp_Houmon.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Houmon.Controls.Add(Me.inm_PJituDays)
        Me.grp_Houmon.Controls.Add(Me.lbl_PeriodHeader4)
        Me.grp_Houmon.Controls.Add(Me.idt_PTo)
        Me.grp_Houmon.Controls.Add(Me.idt_PFrom)
        Me.grp_Houmon.Controls.Add(Me.lbl_PeriodHeader2)
        Me.grp_Houmon.Controls.Add(Me.lbl_PeriodHeader1)
        Me.grp_Houmon.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Houmon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Houmon.Location = New System.Drawing.Point(278, 293)
        Me.grp_Houmon.Name = "grp_Houmon"
        Me.grp_Houmon.Size = New System.Drawing.Size(531, 94)
        Me.grp_Houmon.TabIndex = 9
        Me.grp_Houmon.TabStop = False
        Me.grp_Houmon.Text = "短期入所期間"
        '
        'lbl_PeriodHeader4
        '
        Me.lbl_PeriodHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_PeriodHeader4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_PeriodHeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PeriodHeader4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_PeriodHeader4.Location = New System.Drawing.Point(8, 62)
        Me.lbl_PeriodHeader4.Name = "lbl_PeriodHeader4"
        Me.lbl_PeriodHeader4.Size = New System.Drawing.Size(105, 20)
        Me.lbl_PeriodHeader4.TabIndex = 4
        Me.lbl_PeriodHeader4.Text = "実日数"
        Me.lbl_PeriodHeader4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctrl_Title
        '
        Me.ctrl_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_Title.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ctrl_Title.Location = New System.Drawing.Point(278, 4)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(531, 34)
        Me.ctrl_Title.TabIndex = 11
        Me.ctrl_Title.TabStop = False
        '
        'ctrl_ScreenSwitchControl
        '
        Me.ctrl_ScreenSwitchControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ctrl_ScreenSwitchControl.btn_EndEnabled = False
        Me.ctrl_ScreenSwitchControl.btn_NextEnabled = True
        Me.ctrl_ScreenSwitchControl.CurrentMode = Solratra.Zalvaria.Jigyosyo.UI.Invoice.PageMode.Creation
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(447, 599)
        Me.ctrl_ScreenSwitchControl.MaxPage = 3
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl.ScreenType.Kihon
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(354, 21)
        Me.ctrl_ScreenSwitchControl.TabIndex = 10
        '
        'KihonTankiNyuusyoControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.grp_KyotakuService)
        Me.Controls.Add(Me.tab_Info)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Controls.Add(Me.grp_HHInfo)
        Me.Controls.Add(Me.grp_Houmon)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "KihonTankiNyuusyoControl"
        Me.Size = New System.Drawing.Size(814, 628)
        Me.grp_KyotakuService.ResumeLayout(False)
        CType(Me.icmb_KSKSienJgs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_KSKSakuseiKubun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_PJituDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_PTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_PFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_KohiInfo.ResumeLayout(False)
        CType(Me.tab_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Info.ResumeLayout(False)
        Me.tab_p_Guide.ResumeLayout(False)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_HHInfo.ResumeLayout(False)
        Me.grp_Houmon.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_KSKSienJgs As System.Windows.Forms.Label
    Friend WithEvents PublicExpenseControl As Solratra.Zalvaria.Jigyosyo.UI.Invoice.PublicExpenseControl
    Friend WithEvents lbl_PeriodHeader1 As System.Windows.Forms.Label
    Friend WithEvents lbl_KSKSakuseiKubun As System.Windows.Forms.Label
    Friend WithEvents grp_KyotakuService As System.Windows.Forms.GroupBox
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents inm_PJituDays As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents idt_PTo As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents idt_PFrom As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents tab_p_KohiInfo As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents tab_Info As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents ctrl_Title As Solratra.Zalvaria.Jigyosyo.UI.Invoice.TitleControl
    Friend WithEvents ctrl_ScreenSwitchControl As Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl
    Friend WithEvents grp_HHInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kigo As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIBirthday As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIBirth As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIYKubun As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIYK As System.Windows.Forms.Label
    Friend WithEvents lbl_HHISex As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIMaleFemale As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIYukoKikan As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIStartYMD As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIEndYMD As System.Windows.Forms.Label
    Friend WithEvents lbl_PeriodHeader2 As System.Windows.Forms.Label
    Friend WithEvents grp_Houmon As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_PeriodHeader4 As System.Windows.Forms.Label
    Friend WithEvents icmb_KSKSakuseiKubun As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_KSKSienJgs As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
End Class
End Namespace
