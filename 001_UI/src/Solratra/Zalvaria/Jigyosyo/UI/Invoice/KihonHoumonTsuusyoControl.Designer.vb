Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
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
        Me.components = New System.ComponentModel.Container
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateDayDisplayField1 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField
        Dim DateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim LiteralField1 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim YFNengou2 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim LiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim MFTuki2 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim LiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DFHi As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField
        Dim LiteralField4 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim DateLiteralDisplayField5 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField
        Dim DateEraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField
        Dim DateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField
        Dim DateLiteralDisplayField7 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim DateDayDisplayField2 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField
        Dim DateLiteralDisplayField8 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField
        Dim LiteralField5 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField
        Dim YFNengou3 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField
        Dim LiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim MFTuki3 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField
        Dim LiteralField7 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim DFHi1 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField
        Dim LiteralField8 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate3 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KihonHoumonTsuusyoControl))
        Me.tab_Info = New GrapeCity.Win.Containers.GcTabControl
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        Me.tab_p_KohiInfo = New GrapeCity.Win.Containers.GcTabPage
        Me.lbl_HHIYK = New System.Windows.Forms.Label
        Me.lbl_HHISex = New System.Windows.Forms.Label
        Me.lbl_HHIMaleFemale = New System.Windows.Forms.Label
        Me.lbl_HHIYukoKikan = New System.Windows.Forms.Label
        Me.lbl_HHIStartYMD = New System.Windows.Forms.Label
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.idt_Days2 = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_EndYyMmDd = New System.Windows.Forms.Label
        Me.idt_Days1 = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.lbl_HHIYKubun = New System.Windows.Forms.Label
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.lbl_Kigo = New System.Windows.Forms.Label
        Me.lbl_HHIBirthday = New System.Windows.Forms.Label
        Me.lbl_StartYyMmDd = New System.Windows.Forms.Label
        Me.lbl_HHIBirth = New System.Windows.Forms.Label
        Me.lbl_KSKSienJgs = New System.Windows.Forms.Label
        Me.grp_KyotakuService = New System.Windows.Forms.GroupBox
        Me.icmb_KSKSienJgs = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.icmb_KSKSakuseiKubun = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_KSKSakuseiKubun = New System.Windows.Forms.Label
        Me.icmb_Reason = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.grp_Houmon = New System.Windows.Forms.GroupBox
        Me.lbl_StopReason = New System.Windows.Forms.Label
        Me.grp_HHInfo = New System.Windows.Forms.GroupBox
        Me.lbl_HHIEndYMD = New System.Windows.Forms.Label
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator
        Me.PublicExpenseControl = New PublicExpenseControl
        Me.ctrl_Title = New TitleControl
        Me.ctrl_ScreenSwitchControl = New ScreenSwitchControl
        CType(Me.tab_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Info.SuspendLayout()
        Me.tab_p_Guide.SuspendLayout()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_KohiInfo.SuspendLayout()
        CType(Me.idt_Days2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_Days1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_KyotakuService.SuspendLayout()
        CType(Me.icmb_KSKSienJgs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_KSKSakuseiKubun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Reason, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Houmon.SuspendLayout()
        Me.grp_HHInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tab_Info
        '
        Me.tab_Info.Location = New System.Drawing.Point(0, 1)
        Me.tab_Info.Name = "tab_Info"
        Me.tab_Info.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, CType(2, GrapeCity.Win.Containers.VisualStyle), CType(81922, GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_Info.Size = New System.Drawing.Size(270, 626)
        Me.tab_Info.SizeMode = CType(1, GrapeCity.Win.Containers.TabSizeMode)
        Me.tab_Info.TabIndex = 6
        Me.tab_Info.TabPages.Add(Me.tab_p_Guide)
        Me.tab_Info.TabPages.Add(Me.tab_p_KohiInfo)
        Me.tab_Info.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.None, GrapeCity.Win.Common.TextHAlign.Left, GrapeCity.Win.Common.TextVAlign.Top, CType(0, GrapeCity.Win.Common.ImageAlign), CType(0, GrapeCity.Win.Common.TextWrapMode), GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 18))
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
        'tab_p_KohiInfo
        '
        Me.tab_p_KohiInfo.Controls.Add(Me.PublicExpenseControl)
        Me.tab_p_KohiInfo.Location = New System.Drawing.Point(4, 22)
        Me.tab_p_KohiInfo.Name = "tab_p_KohiInfo"
        Me.tab_p_KohiInfo.Size = New System.Drawing.Size(262, 600)
        Me.tab_p_KohiInfo.TabIndex = 1
        Me.tab_p_KohiInfo.Text = "公費情報"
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
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'idt_Days2
        '
        Me.idt_Days2.AllowDrop = True
        Me.idt_Days2.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_Days2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_Days2.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "月"
        DateDayDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField4.Text = "日"
        'テキストボックス用のフィールドコレクションの初期化
        Me.idt_Days2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField2, DateMonthDisplayField1, DateLiteralDisplayField3, DateDayDisplayField1, DateLiteralDisplayField4})
        'ドロップダウンカレンダー用の書式の初期化
        Me.idt_Days2.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_Days2.DropDownCalendar.HeaderFormat = "ggg ee年 MM月"
        Me.idt_Days2.DropDownCalendar.UseHeaderFormat = True
        LiteralField3.Text = "年"
        LiteralField2.Text = "月"
        LiteralField4.Text = "日"
        'データ用のフィールドコレクションの初期化
        Me.idt_Days2.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {LiteralField1, YFNengou2, LiteralField3, MFTuki2, LiteralField2, DFHi, LiteralField4})
        Me.idt_Days2.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.idt_Days2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_Days2.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_Days2.Location = New System.Drawing.Point(114, 41)
        Me.idt_Days2.Name = "idt_Days2"
        'ショートカットキーを設定
        Me.GcShortcut1.SetShortcuts(Me.idt_Days2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_Days2}, New String() {"ShortcutClear"}))
        Me.idt_Days2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.idt_Days2.Size = New System.Drawing.Size(120, 20)
        Me.idt_Days2.TabIndex = 3
        ValueProcess1.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcDateValidator1.GetValidateActions(Me.idt_Days2).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        Me.GcDateValidator1.GetValidateItems(Me.idt_Days2).AddRange(New Object() {InvalidRange1})
        Me.idt_Days2.Value = Nothing
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'lbl_EndYyMmDd
        '
        Me.lbl_EndYyMmDd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_EndYyMmDd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_EndYyMmDd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_EndYyMmDd.ForeColor = System.Drawing.Color.Blue
        Me.lbl_EndYyMmDd.Location = New System.Drawing.Point(8, 41)
        Me.lbl_EndYyMmDd.Name = "lbl_EndYyMmDd"
        Me.lbl_EndYyMmDd.Size = New System.Drawing.Size(105, 20)
        Me.lbl_EndYyMmDd.TabIndex = 2
        Me.lbl_EndYyMmDd.Text = "中止年月日"
        Me.lbl_EndYyMmDd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'idt_Days1
        '
        Me.idt_Days1.AllowDrop = True
        Me.idt_Days1.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.idt_Days1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idt_Days1.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField6.Text = "年"
        DateMonthDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField7.Text = "月"
        DateDayDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField8.Text = "日"
        'テキストボックス用のフィールドコレクションの初期化
        Me.idt_Days1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField5, DateEraYearDisplayField2, DateLiteralDisplayField6, DateMonthDisplayField2, DateLiteralDisplayField7, DateDayDisplayField2, DateLiteralDisplayField8})
        'ドロップダウンカレンダー用の書式の初期化
        Me.idt_Days1.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_Days1.DropDownCalendar.HeaderFormat = "ggg ee年 MM月"
        Me.idt_Days1.DropDownCalendar.UseHeaderFormat = True
        LiteralField6.Text = "年"
        LiteralField7.Text = "月"
        LiteralField8.Text = "日"
        'データ用のフィールドコレクションの初期化
        Me.idt_Days1.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {LiteralField5, YFNengou3, LiteralField6, MFTuki3, LiteralField7, DFHi1, LiteralField8})
        Me.idt_Days1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_Days1.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.idt_Days1.Location = New System.Drawing.Point(114, 20)
        Me.idt_Days1.Name = "idt_Days1"
        'ショートカットキーを設定
        Me.GcShortcut1.SetShortcuts(Me.idt_Days1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.idt_Days1}, New String() {"ShortcutClear"}))
        Me.idt_Days1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.idt_Days1.Size = New System.Drawing.Size(120, 20)
        Me.idt_Days1.TabIndex = 1
        ValueProcess2.ValueProcessOption = CType(2, GrapeCity.Win.Editors.ValueProcessOption)
        Me.GcDateValidator1.GetValidateActions(Me.idt_Days1).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        Me.GcDateValidator1.GetValidateItems(Me.idt_Days1).AddRange(New Object() {InvalidRange2})
        Me.idt_Days1.Value = Nothing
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
        'lbl_Kigo
        '
        Me.lbl_Kigo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo.Location = New System.Drawing.Point(222, 84)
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
        Me.lbl_HHIBirthday.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HHIBirthday.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HHIBirthday.Location = New System.Drawing.Point(8, 18)
        Me.lbl_HHIBirthday.Name = "lbl_HHIBirthday"
        Me.lbl_HHIBirthday.Size = New System.Drawing.Size(105, 20)
        Me.lbl_HHIBirthday.TabIndex = 0
        Me.lbl_HHIBirthday.Text = "生年月日"
        Me.lbl_HHIBirthday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_StartYyMmDd
        '
        Me.lbl_StartYyMmDd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_StartYyMmDd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StartYyMmDd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_StartYyMmDd.ForeColor = System.Drawing.Color.Blue
        Me.lbl_StartYyMmDd.Location = New System.Drawing.Point(8, 20)
        Me.lbl_StartYyMmDd.Name = "lbl_StartYyMmDd"
        Me.lbl_StartYyMmDd.Size = New System.Drawing.Size(105, 20)
        Me.lbl_StartYyMmDd.TabIndex = 0
        Me.lbl_StartYyMmDd.Text = "開始年月日"
        Me.lbl_StartYyMmDd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.icmb_KSKSienJgs.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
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
        Me.icmb_KSKSakuseiKubun.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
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
        'icmb_Reason
        '
        Me.icmb_Reason.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Reason.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Reason.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Reason.DropDown.AllowResize = False
        Me.icmb_Reason.DropDownMaxHeight = 98
        Me.icmb_Reason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Reason.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.icmb_Reason.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Reason.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Reason.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Reason.ListHeaderPane.Height = 19
        Me.icmb_Reason.ListHeaderPane.Visible = False
        ItemTemplate3.AutoItemHeight = False
        ItemTemplate3.Height = 12
        Me.icmb_Reason.ListItemTemplates.Add(ItemTemplate3)
        Me.icmb_Reason.Location = New System.Drawing.Point(114, 62)
        Me.icmb_Reason.Name = "icmb_Reason"
        Me.icmb_Reason.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.icmb_Reason.Size = New System.Drawing.Size(169, 20)
        Me.icmb_Reason.TabIndex = 5
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        '
        'grp_Houmon
        '
        Me.grp_Houmon.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Houmon.Controls.Add(Me.icmb_Reason)
        Me.grp_Houmon.Controls.Add(Me.lbl_StopReason)
        Me.grp_Houmon.Controls.Add(Me.idt_Days2)
        Me.grp_Houmon.Controls.Add(Me.lbl_EndYyMmDd)
        Me.grp_Houmon.Controls.Add(Me.idt_Days1)
        Me.grp_Houmon.Controls.Add(Me.lbl_StartYyMmDd)
        Me.grp_Houmon.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Houmon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Houmon.Location = New System.Drawing.Point(278, 293)
        Me.grp_Houmon.Name = "grp_Houmon"
        Me.grp_Houmon.Size = New System.Drawing.Size(531, 94)
        Me.grp_Houmon.TabIndex = 9
        Me.grp_Houmon.TabStop = False
        Me.grp_Houmon.Text = "訪問通所期間"
        '
        'lbl_StopReason
        '
        Me.lbl_StopReason.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_StopReason.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StopReason.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_StopReason.ForeColor = System.Drawing.Color.Blue
        Me.lbl_StopReason.Location = New System.Drawing.Point(8, 62)
        Me.lbl_StopReason.Name = "lbl_StopReason"
        Me.lbl_StopReason.Size = New System.Drawing.Size(105, 20)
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
        Me.grp_HHInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_HHInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_HHInfo.Location = New System.Drawing.Point(278, 42)
        Me.grp_HHInfo.Name = "grp_HHInfo"
        Me.grp_HHInfo.Size = New System.Drawing.Size(531, 117)
        Me.grp_HHInfo.TabIndex = 7
        Me.grp_HHInfo.TabStop = False
        Me.grp_HHInfo.Text = "被保険者情報"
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
        'PublicExpenseControl
        '
        Me.PublicExpenseControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.PublicExpenseControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PublicExpenseControl.Location = New System.Drawing.Point(2, 4)
        Me.PublicExpenseControl.Name = "PublicExpenseControl"
        Me.PublicExpenseControl.Size = New System.Drawing.Size(255, 592)
        Me.PublicExpenseControl.TabIndex = 0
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
        Me.ctrl_ScreenSwitchControl.CurrentMode = PageMode.Creation
        Me.ctrl_ScreenSwitchControl.Location = New System.Drawing.Point(447, 599)
        Me.ctrl_ScreenSwitchControl.MaxPage = CType(3, Short)
        Me.ctrl_ScreenSwitchControl.Name = "ctrl_ScreenSwitchControl"
        Me.ctrl_ScreenSwitchControl.SelectedScreenType = ScreenSwitchControl.ScreenType.Kihon
        Me.ctrl_ScreenSwitchControl.Size = New System.Drawing.Size(354, 21)
        Me.ctrl_ScreenSwitchControl.TabIndex = 10
        '
        'KihonHoumonTsuusyoControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.tab_Info)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.ctrl_ScreenSwitchControl)
        Me.Controls.Add(Me.grp_KyotakuService)
        Me.Controls.Add(Me.grp_Houmon)
        Me.Controls.Add(Me.grp_HHInfo)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "KihonHoumonTsuusyoControl"
        Me.Size = New System.Drawing.Size(814, 628)
        CType(Me.tab_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Info.ResumeLayout(False)
        Me.tab_p_Guide.ResumeLayout(False)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_KohiInfo.ResumeLayout(False)
        CType(Me.idt_Days2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_Days1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_KyotakuService.ResumeLayout(False)
        CType(Me.icmb_KSKSienJgs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_KSKSakuseiKubun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Reason, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Houmon.ResumeLayout(False)
        Me.grp_HHInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tab_Info As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_KohiInfo As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents PublicExpenseControl As PublicExpenseControl
    Friend WithEvents lbl_HHIYK As System.Windows.Forms.Label
    Friend WithEvents lbl_HHISex As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIMaleFemale As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIYukoKikan As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIStartYMD As System.Windows.Forms.Label
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ctrl_Title As TitleControl
    Friend WithEvents idt_Days2 As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_EndYyMmDd As System.Windows.Forms.Label
    Friend WithEvents idt_Days1 As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents lbl_HHIYKubun As System.Windows.Forms.Label
    Friend WithEvents ctrl_ScreenSwitchControl As ScreenSwitchControl
    Friend WithEvents lbl_Kigo As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIBirthday As System.Windows.Forms.Label
    Friend WithEvents lbl_StartYyMmDd As System.Windows.Forms.Label
    Friend WithEvents lbl_HHIBirth As System.Windows.Forms.Label
    Friend WithEvents lbl_KSKSienJgs As System.Windows.Forms.Label
    Friend WithEvents grp_KyotakuService As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_KSKSakuseiKubun As System.Windows.Forms.Label
    Friend WithEvents icmb_Reason As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_Houmon As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_StopReason As System.Windows.Forms.Label
    Friend WithEvents grp_HHInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_HHIEndYMD As System.Windows.Forms.Label
    Friend WithEvents icmb_KSKSienJgs As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_KSKSakuseiKubun As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator
End Class
End Namespace
