Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Class KinkyuForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField5 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField6 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim NumberIntegerPartDisplayField7 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField8 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim DateEraDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        Dim DateLiteralDisplayField1 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateLiteralDisplayField2 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateDayDisplayField1 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField()
        Dim DateLiteralDisplayField3 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateEraField1 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField()
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        Dim DateLiteralField1 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateLiteralField2 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateDayField1 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField()
        Dim DateLiteralField3 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateEraDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        Dim DateEraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        Dim DateLiteralDisplayField4 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateLiteralDisplayField5 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateDayDisplayField2 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField()
        Dim DateLiteralDisplayField6 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateEraField2 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField()
        Dim DateEraYearField2 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        Dim DateLiteralField4 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateMonthField2 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateLiteralField5 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateDayField2 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField()
        Dim DateLiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateEraDisplayField3 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        Dim DateEraYearDisplayField3 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        Dim DateLiteralDisplayField7 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateMonthDisplayField3 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateLiteralDisplayField8 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateDayDisplayField3 As GrapeCity.Win.Editors.Fields.DateDayDisplayField = New GrapeCity.Win.Editors.Fields.DateDayDisplayField()
        Dim DateLiteralDisplayField9 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateEraField3 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField()
        Dim DateEraYearField3 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        Dim DateLiteralField7 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateMonthField3 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateLiteralField8 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateDayField3 As GrapeCity.Win.Editors.Fields.DateDayField = New GrapeCity.Win.Editors.Fields.DateDayField()
        Dim DateLiteralField9 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim NumberIntegerPartDisplayField9 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberIntegerPartDisplayField10 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Me.lbl_Header7 = New System.Windows.Forms.Label()
        Me.lbl_Header6 = New System.Windows.Forms.Label()
        Me.lbl_Header8 = New System.Windows.Forms.Label()
        Me.lbl_Header5 = New System.Windows.Forms.Label()
        Me.lbl_Header4 = New System.Windows.Forms.Label()
        Me.lbl_Header3 = New System.Windows.Forms.Label()
        Me.lbl_Header2 = New System.Windows.Forms.Label()
        Me.lbl_Header1 = New System.Windows.Forms.Label()
        Me.DropDownButton15 = New GrapeCity.Win.Editors.DropDownButton()
        Me.DropDownButton14 = New GrapeCity.Win.Editors.DropDownButton()
        Me.DropDownButton13 = New GrapeCity.Win.Editors.DropDownButton()
        Me.DropDownButton17 = New GrapeCity.Win.Editors.DropDownButton()
        Me.DropDownButton16 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Tekiyo20 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.DropDownButton23 = New GrapeCity.Win.Editors.DropDownButton()
        Me.DropDownButton12 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Header20 = New System.Windows.Forms.Label()
        Me.ied_Tekiyo19 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton22 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Header19 = New System.Windows.Forms.Label()
        Me.ied_Tekiyo18 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton21 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Header18 = New System.Windows.Forms.Label()
        Me.ied_Tekiyo17 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton20 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Header17 = New System.Windows.Forms.Label()
        Me.ied_Tekiyo16 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton19 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Header16 = New System.Windows.Forms.Label()
        Me.ied_Tekiyo15 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton18 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Header15 = New System.Windows.Forms.Label()
        Me.tab_List = New GrapeCity.Win.Containers.GcTabControl()
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage()
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser()
        Me.tab_p_KinkyuShisetsu = New GrapeCity.Win.Containers.GcTabPage()
        Me.grp_Kinkyu = New System.Windows.Forms.GroupBox()
        Me.lbl_KinkyuSum = New System.Windows.Forms.Label()
        Me.lbl_KComment2 = New System.Windows.Forms.Label()
        Me.lbl_KComment1 = New System.Windows.Forms.Label()
        Me.lbl_KinkyuDays = New System.Windows.Forms.Label()
        Me.lbl_KinkyuTani = New System.Windows.Forms.Label()
        Me.lbl_KHeader2 = New System.Windows.Forms.Label()
        Me.lbl_KHeader1 = New System.Windows.Forms.Label()
        Me.grp_Tokutei = New System.Windows.Forms.GroupBox()
        Me.inm_TokuteiKouhi3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton38 = New GrapeCity.Win.Editors.DropDownButton()
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator()
        Me.inm_TokuteiKouhi2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton37 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Tokutei5 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton35 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Tokutei4 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton34 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Tokutei3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton33 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Tokutei2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton32 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_Tokutei1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton31 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Kouhi3 = New System.Windows.Forms.Label()
        Me.lbl_Kouhi2 = New System.Windows.Forms.Label()
        Me.lbl_Kouhi1 = New System.Windows.Forms.Label()
        Me.lbl_THaeder6 = New System.Windows.Forms.Label()
        Me.lbl_THaeder5 = New System.Windows.Forms.Label()
        Me.lbl_THaeder3 = New System.Windows.Forms.Label()
        Me.lbl_THaeder4 = New System.Windows.Forms.Label()
        Me.lbl_THaeder1 = New System.Windows.Forms.Label()
        Me.lbl_THaeder2 = New System.Windows.Forms.Label()
        Me.inm_TokuteiKouhi1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton36 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Tekiyo14 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_Header13 = New System.Windows.Forms.Label()
        Me.ied_Tekiyo12 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_Header14 = New System.Windows.Forms.Label()
        Me.ied_Tekiyo13 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_Header12 = New System.Windows.Forms.Label()
        Me.ied_Tekiyo11 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_Header11 = New System.Windows.Forms.Label()
        Me.ied_Tekiyo10 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_Header10 = New System.Windows.Forms.Label()
        Me.ied_Tekiyo9 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_Header9 = New System.Windows.Forms.Label()
        Me.ied_Tekiyo8 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton11 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Head = New System.Windows.Forms.Label()
        Me.lbl_TotalPage = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_DeletePage = New System.Windows.Forms.Button()
        Me.btn_BeforePage = New System.Windows.Forms.Button()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.lbl_CurrentPage = New System.Windows.Forms.Label()
        Me.ctrl_Title = New Solratra.Zalvaria.Jigyosyo.UI.Invoice.TitleControl()
        Me.ied_Tekiyo6 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Tekiyo7 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Tekiyo5 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Tekiyo4 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Tekiyo3 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Tekiyo2 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Tekiyo1 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Syoubyou3 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.idt_CDate2 = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton27 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Syoubyou2 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Syoubyou1 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.idt_CDate1 = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton26 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_TMedical = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton25 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_OMedical = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton24 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_TDate = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton30 = New GrapeCity.Win.Editors.DropDownButton()
        Me.inm_ODate = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton29 = New GrapeCity.Win.Editors.DropDownButton()
        Me.idt_CDate3 = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton28 = New GrapeCity.Win.Editors.DropDownButton()
        Me.grp_Button1 = New System.Windows.Forms.GroupBox()
        Me.btn_AddPage = New System.Windows.Forms.Button()
        Me.grp_Button2 = New System.Windows.Forms.GroupBox()
        Me.btn_NextPage = New System.Windows.Forms.Button()
        Me.grp_button3 = New System.Windows.Forms.GroupBox()
        Me.btn_Back = New System.Windows.Forms.Button()
        Me.pnl_Page = New System.Windows.Forms.Panel()
        Me.grp_Code = New System.Windows.Forms.GroupBox()
        Me.icn_TekiyouScroll = New GrapeCity.Win.Containers.GcContainer()
        Me.lbl_IHaeder6 = New System.Windows.Forms.Label()
        Me.lbl_IHaeder4 = New System.Windows.Forms.Label()
        Me.lbl_IHaeder2 = New System.Windows.Forms.Label()
        Me.lbl_IHaeder5 = New System.Windows.Forms.Label()
        Me.lbl_IHaeder3 = New System.Windows.Forms.Label()
        Me.lbl_IHaeder1 = New System.Windows.Forms.Label()
        Me.grp_Other = New System.Windows.Forms.GroupBox()
        Me.lbl_OHaeder4 = New System.Windows.Forms.Label()
        Me.lbl_OHaeder2 = New System.Windows.Forms.Label()
        Me.lbl_OHaeder3 = New System.Windows.Forms.Label()
        Me.lbl_OHaeder1 = New System.Windows.Forms.Label()
        Me.grp_Info = New System.Windows.Forms.GroupBox()
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator()
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Tokutei1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Tokutei2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Tokutei3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Tokutei4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Tokutei5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TokuteiKouhi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TokuteiKouhi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TokuteiKouhi3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Syoubyou1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_CDate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Syoubyou2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_CDate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Syoubyou3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.idt_CDate3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Tekiyo20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_OMedical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_ODate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_TMedical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_List.SuspendLayout()
        Me.tab_p_Guide.SuspendLayout()
        Me.tab_p_KinkyuShisetsu.SuspendLayout()
        Me.grp_Kinkyu.SuspendLayout()
        Me.grp_Tokutei.SuspendLayout()
        Me.grp_Info.SuspendLayout()
        Me.grp_Code.SuspendLayout()
        Me.icn_TekiyouScroll.SuspendLayout()
        Me.grp_Other.SuspendLayout()
        Me.grp_Button1.SuspendLayout()
        Me.grp_Button2.SuspendLayout()
        Me.pnl_Page.SuspendLayout()
        Me.grp_button3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctrl_Title
        '
        Me.ctrl_Title.Location = New System.Drawing.Point(10, 25)
        Me.ctrl_Title.Name = "ctrl_Title"
        Me.ctrl_Title.Size = New System.Drawing.Size(802, 34)
        Me.ctrl_Title.TabIndex = 0
        '
        'tab_List
        '
        Me.tab_List.Controls.Add(Me.tab_p_Guide)
        Me.tab_List.Controls.Add(Me.tab_p_KinkyuShisetsu)
        Me.tab_List.Location = New System.Drawing.Point(3, 62)
        Me.tab_List.Name = "tab_List"
        Me.tab_List.Size = New System.Drawing.Size(258, 500)
        Me.tab_List.TabIndex = 1
        '
        'tab_p_Guide
        '
        Me.tab_p_Guide.Controls.Add(Me.WebBrowser)
        Me.tab_p_Guide.Name = "tab_p_Guide"
        Me.tab_p_Guide.TabIndex = 0
        Me.tab_p_Guide.Text = "入力のヒント"
        Me.tab_p_Guide.UseVisualStyleBackColor = True
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.TabIndex = 0
        '
        'tab_p_KinkyuShisetsu
        '
        Me.tab_p_KinkyuShisetsu.Controls.Add(Me.grp_Kinkyu)
        Me.tab_p_KinkyuShisetsu.Controls.Add(Me.grp_Tokutei)
        Me.tab_p_KinkyuShisetsu.Name = "tab_p_KinkyuShisetsu"
        Me.tab_p_KinkyuShisetsu.TabIndex = 1
        Me.tab_p_KinkyuShisetsu.Text = "緊急時施設療養"
        Me.tab_p_KinkyuShisetsu.UseVisualStyleBackColor = True
        '
        'grp_Kinkyu
        '
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KHeader1)
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KHeader2)
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KinkyuTani)
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KComment1)
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KinkyuDays)
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KComment2)
        Me.grp_Kinkyu.Controls.Add(Me.lbl_KinkyuSum)
        Me.grp_Kinkyu.Location = New System.Drawing.Point(3, 6)
        Me.grp_Kinkyu.Name = "grp_Kinkyu"
        Me.grp_Kinkyu.Size = New System.Drawing.Size(244, 68)
        Me.grp_Kinkyu.TabIndex = 0
        Me.grp_Kinkyu.TabStop = False
        Me.grp_Kinkyu.Text = "緊急時治療管理"
        '
        'lbl_KHeader1
        '
        Me.lbl_KHeader1.Location = New System.Drawing.Point(5, 16)
        Me.lbl_KHeader1.Name = "lbl_KHeader1"
        Me.lbl_KHeader1.Size = New System.Drawing.Size(60, 20)
        Me.lbl_KHeader1.TabIndex = 0
        Me.lbl_KHeader1.Text = "単位数"
        Me.lbl_KHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KHeader2
        '
        Me.lbl_KHeader2.Location = New System.Drawing.Point(85, 16)
        Me.lbl_KHeader2.Name = "lbl_KHeader2"
        Me.lbl_KHeader2.Size = New System.Drawing.Size(50, 20)
        Me.lbl_KHeader2.TabIndex = 1
        Me.lbl_KHeader2.Text = "日数"
        Me.lbl_KHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KinkyuTani
        '
        Me.lbl_KinkyuTani.Enabled = False
        Me.lbl_KinkyuTani.Location = New System.Drawing.Point(5, 36)
        Me.lbl_KinkyuTani.Name = "lbl_KinkyuTani"
        Me.lbl_KinkyuTani.Size = New System.Drawing.Size(60, 20)
        Me.lbl_KinkyuTani.TabIndex = 2
        Me.lbl_KinkyuTani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KComment1
        '
        Me.lbl_KComment1.Location = New System.Drawing.Point(68, 38)
        Me.lbl_KComment1.Name = "lbl_KComment1"
        Me.lbl_KComment1.Size = New System.Drawing.Size(14, 18)
        Me.lbl_KComment1.TabIndex = 3
        Me.lbl_KComment1.Text = "×"
        Me.lbl_KComment1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KinkyuDays
        '
        Me.lbl_KinkyuDays.Enabled = False
        Me.lbl_KinkyuDays.Location = New System.Drawing.Point(85, 36)
        Me.lbl_KinkyuDays.Name = "lbl_KinkyuDays"
        Me.lbl_KinkyuDays.Size = New System.Drawing.Size(50, 20)
        Me.lbl_KinkyuDays.TabIndex = 4
        Me.lbl_KinkyuDays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KComment2
        '
        Me.lbl_KComment2.Location = New System.Drawing.Point(139, 38)
        Me.lbl_KComment2.Name = "lbl_KComment2"
        Me.lbl_KComment2.Size = New System.Drawing.Size(15, 18)
        Me.lbl_KComment2.TabIndex = 5
        Me.lbl_KComment2.Text = "＝"
        Me.lbl_KComment2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KinkyuSum
        '
        Me.lbl_KinkyuSum.Enabled = False
        Me.lbl_KinkyuSum.Location = New System.Drawing.Point(158, 36)
        Me.lbl_KinkyuSum.Name = "lbl_KinkyuSum"
        Me.lbl_KinkyuSum.Size = New System.Drawing.Size(70, 20)
        Me.lbl_KinkyuSum.TabIndex = 6
        Me.lbl_KinkyuSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Tokutei
        '
        Me.grp_Tokutei.Controls.Add(Me.lbl_THaeder1)
        Me.grp_Tokutei.Controls.Add(Me.inm_Tokutei1)
        Me.grp_Tokutei.Controls.Add(Me.lbl_THaeder2)
        Me.grp_Tokutei.Controls.Add(Me.inm_Tokutei2)
        Me.grp_Tokutei.Controls.Add(Me.lbl_THaeder3)
        Me.grp_Tokutei.Controls.Add(Me.inm_Tokutei3)
        Me.grp_Tokutei.Controls.Add(Me.lbl_THaeder4)
        Me.grp_Tokutei.Controls.Add(Me.inm_Tokutei4)
        Me.grp_Tokutei.Controls.Add(Me.lbl_THaeder5)
        Me.grp_Tokutei.Controls.Add(Me.inm_Tokutei5)
        Me.grp_Tokutei.Controls.Add(Me.lbl_THaeder6)
        Me.grp_Tokutei.Controls.Add(Me.lbl_Kouhi1)
        Me.grp_Tokutei.Controls.Add(Me.lbl_Kouhi2)
        Me.grp_Tokutei.Controls.Add(Me.lbl_Kouhi3)
        Me.grp_Tokutei.Controls.Add(Me.inm_TokuteiKouhi1)
        Me.grp_Tokutei.Controls.Add(Me.inm_TokuteiKouhi2)
        Me.grp_Tokutei.Controls.Add(Me.inm_TokuteiKouhi3)
        Me.grp_Tokutei.Location = New System.Drawing.Point(3, 80)
        Me.grp_Tokutei.Name = "grp_Tokutei"
        Me.grp_Tokutei.Size = New System.Drawing.Size(244, 195)
        Me.grp_Tokutei.TabIndex = 1
        Me.grp_Tokutei.TabStop = False
        Me.grp_Tokutei.Text = "特定治療（点数）"
        '
        'lbl_THaeder1
        '
        Me.lbl_THaeder1.Location = New System.Drawing.Point(5, 20)
        Me.lbl_THaeder1.Name = "lbl_THaeder1"
        Me.lbl_THaeder1.Size = New System.Drawing.Size(80, 20)
        Me.lbl_THaeder1.TabIndex = 0
        Me.lbl_THaeder1.Text = "ﾘﾊﾋﾞﾘﾃｰｼｮﾝ"
        Me.lbl_THaeder1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_Tokutei1
        '
        Me.inm_Tokutei1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {3, 0}
        Me.inm_Tokutei1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField1})
        Me.inm_Tokutei1.DropDown.AllowDrop = False
        Me.inm_Tokutei1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Tokutei1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Tokutei1.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Tokutei1.Location = New System.Drawing.Point(86, 20)
        Me.inm_Tokutei1.Name = "inm_Tokutei1"
        Me.inm_Tokutei1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton31})
        Me.inm_Tokutei1.Size = New System.Drawing.Size(67, 20)
        Me.inm_Tokutei1.TabIndex = 1
        Me.inm_Tokutei1.Value = Nothing
        Me.inm_Tokutei1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_THaeder2
        '
        Me.lbl_THaeder2.Location = New System.Drawing.Point(5, 41)
        Me.lbl_THaeder2.Name = "lbl_THaeder2"
        Me.lbl_THaeder2.Size = New System.Drawing.Size(80, 20)
        Me.lbl_THaeder2.TabIndex = 2
        Me.lbl_THaeder2.Text = "処置"
        Me.lbl_THaeder2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_Tokutei2
        '
        Me.inm_Tokutei2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {3, 0}
        Me.inm_Tokutei2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField2})
        Me.inm_Tokutei2.DropDown.AllowDrop = False
        Me.inm_Tokutei2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Tokutei2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Tokutei2.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Tokutei2.Location = New System.Drawing.Point(86, 41)
        Me.inm_Tokutei2.Name = "inm_Tokutei2"
        Me.inm_Tokutei2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton32})
        Me.inm_Tokutei2.Size = New System.Drawing.Size(67, 20)
        Me.inm_Tokutei2.TabIndex = 3
        Me.inm_Tokutei2.Value = Nothing
        Me.inm_Tokutei2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_THaeder3
        '
        Me.lbl_THaeder3.Location = New System.Drawing.Point(5, 62)
        Me.lbl_THaeder3.Name = "lbl_THaeder3"
        Me.lbl_THaeder3.Size = New System.Drawing.Size(80, 20)
        Me.lbl_THaeder3.TabIndex = 4
        Me.lbl_THaeder3.Text = "手術"
        Me.lbl_THaeder3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_Tokutei3
        '
        Me.inm_Tokutei3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {3, 0}
        Me.inm_Tokutei3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField3})
        Me.inm_Tokutei3.DropDown.AllowDrop = False
        Me.inm_Tokutei3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Tokutei3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Tokutei3.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Tokutei3.Location = New System.Drawing.Point(86, 62)
        Me.inm_Tokutei3.Name = "inm_Tokutei3"
        Me.inm_Tokutei3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton33})
        Me.inm_Tokutei3.Size = New System.Drawing.Size(67, 20)
        Me.inm_Tokutei3.TabIndex = 5
        Me.inm_Tokutei3.Value = Nothing
        Me.inm_Tokutei3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_THaeder4
        '
        Me.lbl_THaeder4.Location = New System.Drawing.Point(5, 83)
        Me.lbl_THaeder4.Name = "lbl_THaeder4"
        Me.lbl_THaeder4.Size = New System.Drawing.Size(80, 20)
        Me.lbl_THaeder4.TabIndex = 6
        Me.lbl_THaeder4.Text = "麻酔"
        Me.lbl_THaeder4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_Tokutei4
        '
        Me.inm_Tokutei4.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField4.GroupSizes = New Integer() {3, 0}
        Me.inm_Tokutei4.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField4})
        Me.inm_Tokutei4.DropDown.AllowDrop = False
        Me.inm_Tokutei4.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Tokutei4.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Tokutei4.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Tokutei4.Location = New System.Drawing.Point(86, 83)
        Me.inm_Tokutei4.Name = "inm_Tokutei4"
        Me.inm_Tokutei4.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton34})
        Me.inm_Tokutei4.Size = New System.Drawing.Size(67, 20)
        Me.inm_Tokutei4.TabIndex = 7
        Me.inm_Tokutei4.Value = Nothing
        Me.inm_Tokutei4.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_THaeder5
        '
        Me.lbl_THaeder5.Location = New System.Drawing.Point(5, 104)
        Me.lbl_THaeder5.Name = "lbl_THaeder5"
        Me.lbl_THaeder5.Size = New System.Drawing.Size(80, 20)
        Me.lbl_THaeder5.TabIndex = 8
        Me.lbl_THaeder5.Text = "放射線治療"
        Me.lbl_THaeder5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_Tokutei5
        '
        Me.inm_Tokutei5.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField5.GroupSizes = New Integer() {3, 0}
        Me.inm_Tokutei5.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField5})
        Me.inm_Tokutei5.DropDown.AllowDrop = False
        Me.inm_Tokutei5.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Tokutei5.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Tokutei5.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Tokutei5.Location = New System.Drawing.Point(86, 104)
        Me.inm_Tokutei5.Name = "inm_Tokutei5"
        Me.inm_Tokutei5.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton35})
        Me.inm_Tokutei5.Size = New System.Drawing.Size(67, 20)
        Me.inm_Tokutei5.TabIndex = 9
        Me.inm_Tokutei5.Value = Nothing
        Me.inm_Tokutei5.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_THaeder6
        '
        Me.lbl_THaeder6.Location = New System.Drawing.Point(5, 140)
        Me.lbl_THaeder6.Name = "lbl_THaeder6"
        Me.lbl_THaeder6.Size = New System.Drawing.Size(38, 40)
        Me.lbl_THaeder6.TabIndex = 10
        Me.lbl_THaeder6.Text = "公費内訳"
        Me.lbl_THaeder6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kouhi1
        '
        Me.lbl_Kouhi1.Location = New System.Drawing.Point(43, 140)
        Me.lbl_Kouhi1.Name = "lbl_Kouhi1"
        Me.lbl_Kouhi1.Size = New System.Drawing.Size(64, 20)
        Me.lbl_Kouhi1.TabIndex = 11
        Me.lbl_Kouhi1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kouhi2
        '
        Me.lbl_Kouhi2.Location = New System.Drawing.Point(108, 140)
        Me.lbl_Kouhi2.Name = "lbl_Kouhi2"
        Me.lbl_Kouhi2.Size = New System.Drawing.Size(64, 20)
        Me.lbl_Kouhi2.TabIndex = 12
        Me.lbl_Kouhi2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kouhi3
        '
        Me.lbl_Kouhi3.Location = New System.Drawing.Point(173, 140)
        Me.lbl_Kouhi3.Name = "lbl_Kouhi3"
        Me.lbl_Kouhi3.Size = New System.Drawing.Size(64, 20)
        Me.lbl_Kouhi3.TabIndex = 13
        Me.lbl_Kouhi3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_TokuteiKouhi1
        '
        Me.inm_TokuteiKouhi1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField6.GroupSizes = New Integer() {3, 0}
        Me.inm_TokuteiKouhi1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField6})
        Me.inm_TokuteiKouhi1.DropDown.AllowDrop = False
        Me.inm_TokuteiKouhi1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TokuteiKouhi1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_TokuteiKouhi1.Fields.IntegerPart.MaxDigits = 6
        Me.inm_TokuteiKouhi1.Location = New System.Drawing.Point(43, 160)
        Me.inm_TokuteiKouhi1.Name = "inm_TokuteiKouhi1"
        Me.inm_TokuteiKouhi1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton36})
        Me.inm_TokuteiKouhi1.Size = New System.Drawing.Size(64, 20)
        Me.inm_TokuteiKouhi1.TabIndex = 14
        ValueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_TokuteiKouhi1).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        InvalidRange1.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        InvalidRange1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_TokuteiKouhi1).AddRange(New Object() {InvalidRange1})
        Me.inm_TokuteiKouhi1.Value = Nothing
        Me.inm_TokuteiKouhi1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_TokuteiKouhi2
        '
        Me.inm_TokuteiKouhi2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField7.GroupSizes = New Integer() {3, 0}
        Me.inm_TokuteiKouhi2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField7})
        Me.inm_TokuteiKouhi2.DropDown.AllowDrop = False
        Me.inm_TokuteiKouhi2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TokuteiKouhi2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_TokuteiKouhi2.Fields.IntegerPart.MaxDigits = 6
        Me.inm_TokuteiKouhi2.Location = New System.Drawing.Point(108, 160)
        Me.inm_TokuteiKouhi2.Name = "inm_TokuteiKouhi2"
        Me.inm_TokuteiKouhi2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton37})
        Me.inm_TokuteiKouhi2.Size = New System.Drawing.Size(64, 20)
        Me.inm_TokuteiKouhi2.TabIndex = 15
        Me.inm_TokuteiKouhi2.Value = Nothing
        Me.inm_TokuteiKouhi2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_TokuteiKouhi3
        '
        Me.inm_TokuteiKouhi3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField8.GroupSizes = New Integer() {3, 0}
        Me.inm_TokuteiKouhi3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField8})
        Me.inm_TokuteiKouhi3.DropDown.AllowDrop = False
        Me.inm_TokuteiKouhi3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TokuteiKouhi3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_TokuteiKouhi3.Fields.IntegerPart.MaxDigits = 6
        Me.inm_TokuteiKouhi3.Location = New System.Drawing.Point(173, 160)
        Me.inm_TokuteiKouhi3.Name = "inm_TokuteiKouhi3"
        Me.inm_TokuteiKouhi3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton38})
        Me.inm_TokuteiKouhi3.Size = New System.Drawing.Size(64, 20)
        Me.inm_TokuteiKouhi3.TabIndex = 16
        Me.inm_TokuteiKouhi3.Value = Nothing
        Me.inm_TokuteiKouhi3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'grp_Info
        '
        Me.grp_Info.Controls.Add(Me.lbl_IHaeder6)
        Me.grp_Info.Controls.Add(Me.lbl_IHaeder2)
        Me.grp_Info.Controls.Add(Me.lbl_IHaeder4)
        Me.grp_Info.Controls.Add(Me.lbl_IHaeder1)
        Me.grp_Info.Controls.Add(Me.ied_Syoubyou1)
        Me.grp_Info.Controls.Add(Me.idt_CDate1)
        Me.grp_Info.Controls.Add(Me.lbl_IHaeder3)
        Me.grp_Info.Controls.Add(Me.ied_Syoubyou2)
        Me.grp_Info.Controls.Add(Me.idt_CDate2)
        Me.grp_Info.Controls.Add(Me.lbl_IHaeder5)
        Me.grp_Info.Controls.Add(Me.ied_Syoubyou3)
        Me.grp_Info.Controls.Add(Me.idt_CDate3)
        Me.grp_Info.Location = New System.Drawing.Point(263, 66)
        Me.grp_Info.Name = "grp_Info"
        Me.grp_Info.Size = New System.Drawing.Size(581, 112)
        Me.grp_Info.TabIndex = 2
        Me.grp_Info.TabStop = False
        Me.grp_Info.Text = "緊急時"
        '
        'lbl_IHaeder6
        '
        Me.lbl_IHaeder6.Location = New System.Drawing.Point(8, 20)
        Me.lbl_IHaeder6.Name = "lbl_IHaeder6"
        Me.lbl_IHaeder6.Size = New System.Drawing.Size(26, 20)
        Me.lbl_IHaeder6.TabIndex = 0
        Me.lbl_IHaeder6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHaeder2
        '
        Me.lbl_IHaeder2.Location = New System.Drawing.Point(34, 20)
        Me.lbl_IHaeder2.Name = "lbl_IHaeder2"
        Me.lbl_IHaeder2.Size = New System.Drawing.Size(286, 20)
        Me.lbl_IHaeder2.TabIndex = 1
        Me.lbl_IHaeder2.Text = "傷病名"
        Me.lbl_IHaeder2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHaeder4
        '
        Me.lbl_IHaeder4.Location = New System.Drawing.Point(320, 20)
        Me.lbl_IHaeder4.Name = "lbl_IHaeder4"
        Me.lbl_IHaeder4.Size = New System.Drawing.Size(250, 20)
        Me.lbl_IHaeder4.TabIndex = 2
        Me.lbl_IHaeder4.Text = "治療開始年月日"
        Me.lbl_IHaeder4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IHaeder1
        '
        Me.lbl_IHaeder1.Location = New System.Drawing.Point(8, 40)
        Me.lbl_IHaeder1.Name = "lbl_IHaeder1"
        Me.lbl_IHaeder1.Size = New System.Drawing.Size(26, 20)
        Me.lbl_IHaeder1.TabIndex = 3
        Me.lbl_IHaeder1.Text = "①"
        Me.lbl_IHaeder1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_Syoubyou1
        '
        Me.ied_Syoubyou1.Location = New System.Drawing.Point(34, 40)
        Me.ied_Syoubyou1.MaxLength = 20
        Me.ied_Syoubyou1.Name = "ied_Syoubyou1"
        Me.ied_Syoubyou1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.ied_Syoubyou1.Size = New System.Drawing.Size(286, 20)
        Me.ied_Syoubyou1.TabIndex = 4
        '
        'idt_CDate1
        '
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField1.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField2.Text = "月"
        DateDayDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField3.Text = "日"
        Me.idt_CDate1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateEraDisplayField1, DateEraYearDisplayField1, DateLiteralDisplayField1, DateMonthDisplayField1, DateLiteralDisplayField2, DateDayDisplayField1, DateLiteralDisplayField3})
        Me.idt_CDate1.DropDown.AllowDrop = False
        DateLiteralField1.Text = "年"
        DateLiteralField2.Text = "月"
        DateLiteralField3.Text = "日"
        Me.idt_CDate1.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateEraField1, DateEraYearField1, DateLiteralField1, DateMonthField1, DateLiteralField2, DateDayField1, DateLiteralField3})
        Me.idt_CDate1.Location = New System.Drawing.Point(320, 40)
        Me.idt_CDate1.Name = "idt_CDate1"
        Me.idt_CDate1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton26})
        Me.idt_CDate1.Size = New System.Drawing.Size(250, 21)
        Me.idt_CDate1.TabIndex = 5
        Me.idt_CDate1.Value = Nothing
        '
        'lbl_IHaeder3
        '
        Me.lbl_IHaeder3.Location = New System.Drawing.Point(8, 61)
        Me.lbl_IHaeder3.Name = "lbl_IHaeder3"
        Me.lbl_IHaeder3.Size = New System.Drawing.Size(26, 20)
        Me.lbl_IHaeder3.TabIndex = 6
        Me.lbl_IHaeder3.Text = "②"
        Me.lbl_IHaeder3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_Syoubyou2
        '
        Me.ied_Syoubyou2.Location = New System.Drawing.Point(34, 61)
        Me.ied_Syoubyou2.MaxLength = 20
        Me.ied_Syoubyou2.Name = "ied_Syoubyou2"
        Me.ied_Syoubyou2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_Syoubyou2.Size = New System.Drawing.Size(286, 20)
        Me.ied_Syoubyou2.TabIndex = 7
        '
        'idt_CDate2
        '
        DateEraYearDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField4.Text = "年"
        DateMonthDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField5.Text = "月"
        DateDayDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField6.Text = "日"
        Me.idt_CDate2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateEraDisplayField2, DateEraYearDisplayField2, DateLiteralDisplayField4, DateMonthDisplayField2, DateLiteralDisplayField5, DateDayDisplayField2, DateLiteralDisplayField6})
        Me.idt_CDate2.DropDown.AllowDrop = False
        DateLiteralField4.Text = "年"
        DateLiteralField5.Text = "月"
        DateLiteralField6.Text = "日"
        Me.idt_CDate2.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateEraField2, DateEraYearField2, DateLiteralField4, DateMonthField2, DateLiteralField5, DateDayField2, DateLiteralField6})
        Me.idt_CDate2.Location = New System.Drawing.Point(320, 61)
        Me.idt_CDate2.Name = "idt_CDate2"
        Me.idt_CDate2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton27})
        Me.idt_CDate2.Size = New System.Drawing.Size(250, 21)
        Me.idt_CDate2.TabIndex = 8
        Me.idt_CDate2.Value = Nothing
        '
        'lbl_IHaeder5
        '
        Me.lbl_IHaeder5.Location = New System.Drawing.Point(8, 82)
        Me.lbl_IHaeder5.Name = "lbl_IHaeder5"
        Me.lbl_IHaeder5.Size = New System.Drawing.Size(26, 20)
        Me.lbl_IHaeder5.TabIndex = 9
        Me.lbl_IHaeder5.Text = "③"
        Me.lbl_IHaeder5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_Syoubyou3
        '
        Me.ied_Syoubyou3.Location = New System.Drawing.Point(34, 82)
        Me.ied_Syoubyou3.MaxLength = 20
        Me.ied_Syoubyou3.Name = "ied_Syoubyou3"
        Me.ied_Syoubyou3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.ied_Syoubyou3.Size = New System.Drawing.Size(286, 20)
        Me.ied_Syoubyou3.TabIndex = 10
        '
        'idt_CDate3
        '
        DateEraYearDisplayField3.ShowLeadingZero = True
        DateLiteralDisplayField7.Text = "年"
        DateMonthDisplayField3.ShowLeadingZero = True
        DateLiteralDisplayField8.Text = "月"
        DateDayDisplayField3.ShowLeadingZero = True
        DateLiteralDisplayField9.Text = "日"
        Me.idt_CDate3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateEraDisplayField3, DateEraYearDisplayField3, DateLiteralDisplayField7, DateMonthDisplayField3, DateLiteralDisplayField8, DateDayDisplayField3, DateLiteralDisplayField9})
        Me.idt_CDate3.DropDown.AllowDrop = False
        DateLiteralField7.Text = "年"
        DateLiteralField8.Text = "月"
        DateLiteralField9.Text = "日"
        Me.idt_CDate3.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateEraField3, DateEraYearField3, DateLiteralField7, DateMonthField3, DateLiteralField8, DateDayField3, DateLiteralField9})
        Me.idt_CDate3.Location = New System.Drawing.Point(320, 82)
        Me.idt_CDate3.Name = "idt_CDate3"
        Me.idt_CDate3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton28})
        Me.idt_CDate3.Size = New System.Drawing.Size(250, 21)
        Me.idt_CDate3.TabIndex = 11
        Me.idt_CDate3.Value = Nothing
        '
        'grp_Code
        '
        Me.grp_Code.Controls.Add(Me.icn_TekiyouScroll)
        Me.grp_Code.Location = New System.Drawing.Point(263, 184)
        Me.grp_Code.Name = "grp_Code"
        Me.grp_Code.Size = New System.Drawing.Size(579, 277)
        Me.grp_Code.TabIndex = 3
        Me.grp_Code.TabStop = False
        Me.grp_Code.Text = "摘要"
        '
        'icn_TekiyouScroll
        '
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header1)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header2)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header3)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header4)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header5)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header6)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header7)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header8)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header9)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header10)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header11)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header12)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header13)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header14)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header15)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header16)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header17)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header18)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header19)
        Me.icn_TekiyouScroll.Controls.Add(Me.lbl_Header20)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo1)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo2)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo3)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo4)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo5)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo6)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo7)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo8)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo9)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo10)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo11)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo12)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo13)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo14)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo15)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo16)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo17)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo18)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo19)
        Me.icn_TekiyouScroll.Controls.Add(Me.ied_Tekiyo20)
        Me.icn_TekiyouScroll.Location = New System.Drawing.Point(5, 15)
        Me.icn_TekiyouScroll.Name = "icn_TekiyouScroll"
        Me.icn_TekiyouScroll.Size = New System.Drawing.Size(564, 260)
        Me.icn_TekiyouScroll.TabIndex = 0
        Me.icn_TekiyouScroll.AutoScroll = True
        '
        'lbl_Header1
        '
        Me.lbl_Header1.Location = New System.Drawing.Point(4, 0)
        Me.lbl_Header1.Name = "lbl_Header1"
        Me.lbl_Header1.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header1.TabIndex = 0
        Me.lbl_Header1.Text = "摘要1"
        Me.lbl_Header1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header2
        '
        Me.lbl_Header2.Location = New System.Drawing.Point(4, 20)
        Me.lbl_Header2.Name = "lbl_Header2"
        Me.lbl_Header2.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header2.TabIndex = 1
        Me.lbl_Header2.Text = "摘要2"
        Me.lbl_Header2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header3
        '
        Me.lbl_Header3.Location = New System.Drawing.Point(4, 40)
        Me.lbl_Header3.Name = "lbl_Header3"
        Me.lbl_Header3.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header3.TabIndex = 2
        Me.lbl_Header3.Text = "摘要3"
        Me.lbl_Header3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header4
        '
        Me.lbl_Header4.Location = New System.Drawing.Point(4, 60)
        Me.lbl_Header4.Name = "lbl_Header4"
        Me.lbl_Header4.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header4.TabIndex = 3
        Me.lbl_Header4.Text = "摘要4"
        Me.lbl_Header4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header5
        '
        Me.lbl_Header5.Location = New System.Drawing.Point(4, 80)
        Me.lbl_Header5.Name = "lbl_Header5"
        Me.lbl_Header5.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header5.TabIndex = 4
        Me.lbl_Header5.Text = "摘要5"
        Me.lbl_Header5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header6
        '
        Me.lbl_Header6.Location = New System.Drawing.Point(4, 100)
        Me.lbl_Header6.Name = "lbl_Header6"
        Me.lbl_Header6.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header6.TabIndex = 5
        Me.lbl_Header6.Text = "摘要6"
        Me.lbl_Header6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header7
        '
        Me.lbl_Header7.Location = New System.Drawing.Point(4, 120)
        Me.lbl_Header7.Name = "lbl_Header7"
        Me.lbl_Header7.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header7.TabIndex = 6
        Me.lbl_Header7.Text = "摘要7"
        Me.lbl_Header7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header8
        '
        Me.lbl_Header8.Location = New System.Drawing.Point(4, 140)
        Me.lbl_Header8.Name = "lbl_Header8"
        Me.lbl_Header8.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header8.TabIndex = 7
        Me.lbl_Header8.Text = "摘要8"
        Me.lbl_Header8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header9
        '
        Me.lbl_Header9.Location = New System.Drawing.Point(4, 160)
        Me.lbl_Header9.Name = "lbl_Header9"
        Me.lbl_Header9.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header9.TabIndex = 8
        Me.lbl_Header9.Text = "摘要9"
        Me.lbl_Header9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header10
        '
        Me.lbl_Header10.Location = New System.Drawing.Point(4, 180)
        Me.lbl_Header10.Name = "lbl_Header10"
        Me.lbl_Header10.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header10.TabIndex = 9
        Me.lbl_Header10.Text = "摘要10"
        Me.lbl_Header10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header11
        '
        Me.lbl_Header11.Location = New System.Drawing.Point(4, 200)
        Me.lbl_Header11.Name = "lbl_Header11"
        Me.lbl_Header11.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header11.TabIndex = 10
        Me.lbl_Header11.Text = "摘要11"
        Me.lbl_Header11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header12
        '
        Me.lbl_Header12.Location = New System.Drawing.Point(4, 220)
        Me.lbl_Header12.Name = "lbl_Header12"
        Me.lbl_Header12.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header12.TabIndex = 11
        Me.lbl_Header12.Text = "摘要12"
        Me.lbl_Header12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header13
        '
        Me.lbl_Header13.Location = New System.Drawing.Point(4, 240)
        Me.lbl_Header13.Name = "lbl_Header13"
        Me.lbl_Header13.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header13.TabIndex = 12
        Me.lbl_Header13.Text = "摘要13"
        Me.lbl_Header13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header14
        '
        Me.lbl_Header14.Location = New System.Drawing.Point(4, 260)
        Me.lbl_Header14.Name = "lbl_Header14"
        Me.lbl_Header14.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header14.TabIndex = 13
        Me.lbl_Header14.Text = "摘要14"
        Me.lbl_Header14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header15
        '
        Me.lbl_Header15.Location = New System.Drawing.Point(4, 280)
        Me.lbl_Header15.Name = "lbl_Header15"
        Me.lbl_Header15.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header15.TabIndex = 14
        Me.lbl_Header15.Text = "摘要15"
        Me.lbl_Header15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header16
        '
        Me.lbl_Header16.Location = New System.Drawing.Point(4, 300)
        Me.lbl_Header16.Name = "lbl_Header16"
        Me.lbl_Header16.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header16.TabIndex = 15
        Me.lbl_Header16.Text = "摘要16"
        Me.lbl_Header16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header17
        '
        Me.lbl_Header17.Location = New System.Drawing.Point(4, 320)
        Me.lbl_Header17.Name = "lbl_Header17"
        Me.lbl_Header17.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header17.TabIndex = 16
        Me.lbl_Header17.Text = "摘要17"
        Me.lbl_Header17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header18
        '
        Me.lbl_Header18.Location = New System.Drawing.Point(4, 340)
        Me.lbl_Header18.Name = "lbl_Header18"
        Me.lbl_Header18.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header18.TabIndex = 17
        Me.lbl_Header18.Text = "摘要18"
        Me.lbl_Header18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header19
        '
        Me.lbl_Header19.Location = New System.Drawing.Point(4, 360)
        Me.lbl_Header19.Name = "lbl_Header19"
        Me.lbl_Header19.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header19.TabIndex = 18
        Me.lbl_Header19.Text = "摘要19"
        Me.lbl_Header19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header20
        '
        Me.lbl_Header20.Location = New System.Drawing.Point(4, 380)
        Me.lbl_Header20.Name = "lbl_Header20"
        Me.lbl_Header20.Size = New System.Drawing.Size(60, 20)
        Me.lbl_Header20.TabIndex = 19
        Me.lbl_Header20.Text = "摘要20"
        Me.lbl_Header20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_Tekiyo1
        '
        Me.ied_Tekiyo1.Location = New System.Drawing.Point(64, 0)
        Me.ied_Tekiyo1.MaxLength = 32
        Me.ied_Tekiyo1.Name = "ied_Tekiyo1"
        Me.ied_Tekiyo1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.ied_Tekiyo1.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo1.TabIndex = 20
        '
        'ied_Tekiyo2
        '
        Me.ied_Tekiyo2.Location = New System.Drawing.Point(64, 20)
        Me.ied_Tekiyo2.MaxLength = 32
        Me.ied_Tekiyo2.Name = "ied_Tekiyo2"
        Me.ied_Tekiyo2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.ied_Tekiyo2.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo2.TabIndex = 21
        '
        'ied_Tekiyo3
        '
        Me.ied_Tekiyo3.Location = New System.Drawing.Point(64, 40)
        Me.ied_Tekiyo3.MaxLength = 32
        Me.ied_Tekiyo3.Name = "ied_Tekiyo3"
        Me.ied_Tekiyo3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.ied_Tekiyo3.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo3.TabIndex = 22
        '
        'ied_Tekiyo4
        '
        Me.ied_Tekiyo4.Location = New System.Drawing.Point(64, 60)
        Me.ied_Tekiyo4.MaxLength = 32
        Me.ied_Tekiyo4.Name = "ied_Tekiyo4"
        Me.ied_Tekiyo4.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.ied_Tekiyo4.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo4.TabIndex = 23
        '
        'ied_Tekiyo5
        '
        Me.ied_Tekiyo5.Location = New System.Drawing.Point(64, 80)
        Me.ied_Tekiyo5.MaxLength = 32
        Me.ied_Tekiyo5.Name = "ied_Tekiyo5"
        Me.ied_Tekiyo5.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.ied_Tekiyo5.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo5.TabIndex = 24
        '
        'ied_Tekiyo6
        '
        Me.ied_Tekiyo6.Location = New System.Drawing.Point(64, 100)
        Me.ied_Tekiyo6.MaxLength = 32
        Me.ied_Tekiyo6.Name = "ied_Tekiyo6"
        Me.ied_Tekiyo6.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.ied_Tekiyo6.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo6.TabIndex = 25
        '
        'ied_Tekiyo7
        '
        Me.ied_Tekiyo7.Location = New System.Drawing.Point(64, 120)
        Me.ied_Tekiyo7.MaxLength = 32
        Me.ied_Tekiyo7.Name = "ied_Tekiyo7"
        Me.ied_Tekiyo7.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.ied_Tekiyo7.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo7.TabIndex = 26
        '
        'ied_Tekiyo8
        '
        Me.ied_Tekiyo8.Location = New System.Drawing.Point(64, 140)
        Me.ied_Tekiyo8.MaxLength = 32
        Me.ied_Tekiyo8.Name = "ied_Tekiyo8"
        Me.ied_Tekiyo8.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton11})
        Me.ied_Tekiyo8.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo8.TabIndex = 27
        '
        'ied_Tekiyo9
        '
        Me.ied_Tekiyo9.Location = New System.Drawing.Point(64, 160)
        Me.ied_Tekiyo9.MaxLength = 32
        Me.ied_Tekiyo9.Name = "ied_Tekiyo9"
        Me.ied_Tekiyo9.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton12})
        Me.ied_Tekiyo9.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo9.TabIndex = 28
        '
        'ied_Tekiyo10
        '
        Me.ied_Tekiyo10.Location = New System.Drawing.Point(64, 180)
        Me.ied_Tekiyo10.MaxLength = 32
        Me.ied_Tekiyo10.Name = "ied_Tekiyo10"
        Me.ied_Tekiyo10.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton23})
        Me.ied_Tekiyo10.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo10.TabIndex = 29
        '
        'ied_Tekiyo11
        '
        Me.ied_Tekiyo11.Location = New System.Drawing.Point(64, 200)
        Me.ied_Tekiyo11.MaxLength = 32
        Me.ied_Tekiyo11.Name = "ied_Tekiyo11"
        Me.ied_Tekiyo11.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton16})
        Me.ied_Tekiyo11.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo11.TabIndex = 30
        '
        'ied_Tekiyo12
        '
        Me.ied_Tekiyo12.Location = New System.Drawing.Point(64, 220)
        Me.ied_Tekiyo12.MaxLength = 32
        Me.ied_Tekiyo12.Name = "ied_Tekiyo12"
        Me.ied_Tekiyo12.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton13})
        Me.ied_Tekiyo12.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo12.TabIndex = 31
        '
        'ied_Tekiyo13
        '
        Me.ied_Tekiyo13.Location = New System.Drawing.Point(64, 240)
        Me.ied_Tekiyo13.MaxLength = 32
        Me.ied_Tekiyo13.Name = "ied_Tekiyo13"
        Me.ied_Tekiyo13.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton17})
        Me.ied_Tekiyo13.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo13.TabIndex = 32
        '
        'ied_Tekiyo14
        '
        Me.ied_Tekiyo14.Location = New System.Drawing.Point(64, 260)
        Me.ied_Tekiyo14.MaxLength = 32
        Me.ied_Tekiyo14.Name = "ied_Tekiyo14"
        Me.ied_Tekiyo14.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton14})
        Me.ied_Tekiyo14.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo14.TabIndex = 33
        '
        'ied_Tekiyo15
        '
        Me.ied_Tekiyo15.Location = New System.Drawing.Point(64, 280)
        Me.ied_Tekiyo15.MaxLength = 32
        Me.ied_Tekiyo15.Name = "ied_Tekiyo15"
        Me.ied_Tekiyo15.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton18})
        Me.ied_Tekiyo15.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo15.TabIndex = 34
        '
        'ied_Tekiyo16
        '
        Me.ied_Tekiyo16.Location = New System.Drawing.Point(64, 300)
        Me.ied_Tekiyo16.MaxLength = 32
        Me.ied_Tekiyo16.Name = "ied_Tekiyo16"
        Me.ied_Tekiyo16.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton19})
        Me.ied_Tekiyo16.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo16.TabIndex = 35
        '
        'ied_Tekiyo17
        '
        Me.ied_Tekiyo17.Location = New System.Drawing.Point(64, 320)
        Me.ied_Tekiyo17.MaxLength = 32
        Me.ied_Tekiyo17.Name = "ied_Tekiyo17"
        Me.ied_Tekiyo17.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton20})
        Me.ied_Tekiyo17.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo17.TabIndex = 36
        '
        'ied_Tekiyo18
        '
        Me.ied_Tekiyo18.Location = New System.Drawing.Point(64, 340)
        Me.ied_Tekiyo18.MaxLength = 32
        Me.ied_Tekiyo18.Name = "ied_Tekiyo18"
        Me.ied_Tekiyo18.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton21})
        Me.ied_Tekiyo18.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo18.TabIndex = 37
        '
        'ied_Tekiyo19
        '
        Me.ied_Tekiyo19.Location = New System.Drawing.Point(64, 360)
        Me.ied_Tekiyo19.MaxLength = 32
        Me.ied_Tekiyo19.Name = "ied_Tekiyo19"
        Me.ied_Tekiyo19.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton22})
        Me.ied_Tekiyo19.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo19.TabIndex = 38
        '
        'ied_Tekiyo20
        '
        Me.ied_Tekiyo20.Location = New System.Drawing.Point(64, 380)
        Me.ied_Tekiyo20.MaxLength = 32
        Me.ied_Tekiyo20.Name = "ied_Tekiyo20"
        Me.ied_Tekiyo20.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton15})
        Me.ied_Tekiyo20.Size = New System.Drawing.Size(466, 20)
        Me.ied_Tekiyo20.TabIndex = 39
        '
        'grp_Other
        '
        Me.grp_Other.Controls.Add(Me.lbl_OHaeder1)
        Me.grp_Other.Controls.Add(Me.ied_OMedical)
        Me.grp_Other.Controls.Add(Me.lbl_OHaeder2)
        Me.grp_Other.Controls.Add(Me.inm_ODate)
        Me.grp_Other.Controls.Add(Me.lbl_OHaeder3)
        Me.grp_Other.Controls.Add(Me.ied_TMedical)
        Me.grp_Other.Controls.Add(Me.lbl_OHaeder4)
        Me.grp_Other.Controls.Add(Me.inm_TDate)
        Me.grp_Other.Location = New System.Drawing.Point(263, 485)
        Me.grp_Other.Name = "grp_Other"
        Me.grp_Other.Size = New System.Drawing.Size(581, 77)
        Me.grp_Other.TabIndex = 4
        Me.grp_Other.TabStop = False
        Me.grp_Other.Text = "他科受診"
        '
        'lbl_OHaeder1
        '
        Me.lbl_OHaeder1.Location = New System.Drawing.Point(8, 18)
        Me.lbl_OHaeder1.Name = "lbl_OHaeder1"
        Me.lbl_OHaeder1.Size = New System.Drawing.Size(110, 20)
        Me.lbl_OHaeder1.TabIndex = 0
        Me.lbl_OHaeder1.Text = "往診医療機関名"
        Me.lbl_OHaeder1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_OMedical
        '
        Me.ied_OMedical.Location = New System.Drawing.Point(117, 18)
        Me.ied_OMedical.MaxLength = 20
        Me.ied_OMedical.Name = "ied_OMedical"
        Me.ied_OMedical.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton24})
        Me.ied_OMedical.Size = New System.Drawing.Size(347, 20)
        Me.ied_OMedical.TabIndex = 1
        '
        'lbl_OHaeder2
        '
        Me.lbl_OHaeder2.Location = New System.Drawing.Point(464, 18)
        Me.lbl_OHaeder2.Name = "lbl_OHaeder2"
        Me.lbl_OHaeder2.Size = New System.Drawing.Size(70, 20)
        Me.lbl_OHaeder2.TabIndex = 2
        Me.lbl_OHaeder2.Text = "往診日数"
        Me.lbl_OHaeder2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_ODate
        '
        Me.inm_ODate.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField9.GroupSizes = New Integer() {0}
        Me.inm_ODate.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField9})
        Me.inm_ODate.DropDown.AllowDrop = False
        Me.inm_ODate.Fields.DecimalPart.MaxDigits = 0
        Me.inm_ODate.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_ODate.Fields.IntegerPart.MaxDigits = 2
        Me.inm_ODate.Location = New System.Drawing.Point(533, 18)
        Me.inm_ODate.Name = "inm_ODate"
        Me.inm_ODate.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton29})
        Me.inm_ODate.Size = New System.Drawing.Size(40, 20)
        Me.inm_ODate.TabIndex = 3
        Me.inm_ODate.Value = Nothing
        Me.inm_ODate.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_OHaeder3
        '
        Me.lbl_OHaeder3.Location = New System.Drawing.Point(8, 39)
        Me.lbl_OHaeder3.Name = "lbl_OHaeder3"
        Me.lbl_OHaeder3.Size = New System.Drawing.Size(110, 20)
        Me.lbl_OHaeder3.TabIndex = 4
        Me.lbl_OHaeder3.Text = "通院医療機関名"
        Me.lbl_OHaeder3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_TMedical
        '
        Me.ied_TMedical.Location = New System.Drawing.Point(117, 39)
        Me.ied_TMedical.MaxLength = 20
        Me.ied_TMedical.Name = "ied_TMedical"
        Me.ied_TMedical.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton25})
        Me.ied_TMedical.Size = New System.Drawing.Size(347, 20)
        Me.ied_TMedical.TabIndex = 5
        '
        'lbl_OHaeder4
        '
        Me.lbl_OHaeder4.Location = New System.Drawing.Point(464, 39)
        Me.lbl_OHaeder4.Name = "lbl_OHaeder4"
        Me.lbl_OHaeder4.Size = New System.Drawing.Size(70, 20)
        Me.lbl_OHaeder4.TabIndex = 6
        Me.lbl_OHaeder4.Text = "通院日数"
        Me.lbl_OHaeder4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_TDate
        '
        Me.inm_TDate.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField10.GroupSizes = New Integer() {0}
        Me.inm_TDate.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField10})
        Me.inm_TDate.DropDown.AllowDrop = False
        Me.inm_TDate.Fields.DecimalPart.MaxDigits = 0
        Me.inm_TDate.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_TDate.Fields.IntegerPart.MaxDigits = 2
        Me.inm_TDate.Location = New System.Drawing.Point(533, 39)
        Me.inm_TDate.Name = "inm_TDate"
        Me.inm_TDate.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton30})
        Me.inm_TDate.Size = New System.Drawing.Size(40, 20)
        Me.inm_TDate.TabIndex = 7
        Me.inm_TDate.Value = Nothing
        Me.inm_TDate.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'grp_Button1
        '
        Me.grp_Button1.Controls.Add(Me.btn_AddPage)
        Me.grp_Button1.Controls.Add(Me.btn_DeletePage)
        Me.grp_Button1.Location = New System.Drawing.Point(13, 567)
        Me.grp_Button1.Name = "grp_Button1"
        Me.grp_Button1.Size = New System.Drawing.Size(215, 53)
        Me.grp_Button1.TabIndex = 5
        Me.grp_Button1.TabStop = False
        '
        'btn_AddPage
        '
        Me.btn_AddPage.Location = New System.Drawing.Point(4, 16)
        Me.btn_AddPage.Name = "btn_AddPage"
        Me.btn_AddPage.Size = New System.Drawing.Size(100, 30)
        Me.btn_AddPage.TabIndex = 0
        Me.btn_AddPage.Text = "ページ追加"
        Me.btn_AddPage.UseVisualStyleBackColor = True
        '
        'btn_DeletePage
        '
        Me.btn_DeletePage.Location = New System.Drawing.Point(110, 17)
        Me.btn_DeletePage.Name = "btn_DeletePage"
        Me.btn_DeletePage.Size = New System.Drawing.Size(100, 30)
        Me.btn_DeletePage.TabIndex = 1
        Me.btn_DeletePage.Text = "ページ削除"
        Me.btn_DeletePage.UseVisualStyleBackColor = True
        '
        'grp_Button2
        '
        Me.grp_Button2.Controls.Add(Me.btn_BeforePage)
        Me.grp_Button2.Controls.Add(Me.btn_NextPage)
        Me.grp_Button2.Location = New System.Drawing.Point(240, 567)
        Me.grp_Button2.Name = "grp_Button2"
        Me.grp_Button2.Size = New System.Drawing.Size(216, 53)
        Me.grp_Button2.TabIndex = 6
        Me.grp_Button2.TabStop = False
        '
        'btn_BeforePage
        '
        Me.btn_BeforePage.Location = New System.Drawing.Point(4, 16)
        Me.btn_BeforePage.Name = "btn_BeforePage"
        Me.btn_BeforePage.Size = New System.Drawing.Size(100, 30)
        Me.btn_BeforePage.TabIndex = 0
        Me.btn_BeforePage.Text = "前ページ"
        Me.btn_BeforePage.UseVisualStyleBackColor = True
        '
        'btn_NextPage
        '
        Me.btn_NextPage.Location = New System.Drawing.Point(109, 17)
        Me.btn_NextPage.Name = "btn_NextPage"
        Me.btn_NextPage.Size = New System.Drawing.Size(100, 30)
        Me.btn_NextPage.TabIndex = 1
        Me.btn_NextPage.Text = "次ページ"
        Me.btn_NextPage.UseVisualStyleBackColor = True
        '
        'pnl_Page
        '
        Me.pnl_Page.Controls.Add(Me.lbl_Head)
        Me.pnl_Page.Controls.Add(Me.lbl_CurrentPage)
        Me.pnl_Page.Controls.Add(Me.Label1)
        Me.pnl_Page.Controls.Add(Me.lbl_TotalPage)
        Me.pnl_Page.Location = New System.Drawing.Point(480, 575)
        Me.pnl_Page.Name = "pnl_Page"
        Me.pnl_Page.Size = New System.Drawing.Size(120, 45)
        Me.pnl_Page.TabIndex = 7
        '
        'lbl_Head
        '
        Me.lbl_Head.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Head.Name = "lbl_Head"
        Me.lbl_Head.Size = New System.Drawing.Size(60, 18)
        Me.lbl_Head.TabIndex = 0
        Me.lbl_Head.Text = "ページ ："
        Me.lbl_Head.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CurrentPage
        '
        Me.lbl_CurrentPage.Location = New System.Drawing.Point(10, 20)
        Me.lbl_CurrentPage.Name = "lbl_CurrentPage"
        Me.lbl_CurrentPage.Size = New System.Drawing.Size(30, 20)
        Me.lbl_CurrentPage.TabIndex = 1
        Me.lbl_CurrentPage.Text = "0"
        Me.lbl_CurrentPage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(42, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "/"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TotalPage
        '
        Me.lbl_TotalPage.Location = New System.Drawing.Point(64, 20)
        Me.lbl_TotalPage.Name = "lbl_TotalPage"
        Me.lbl_TotalPage.Size = New System.Drawing.Size(30, 20)
        Me.lbl_TotalPage.TabIndex = 3
        Me.lbl_TotalPage.Text = "0"
        Me.lbl_TotalPage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_button3
        '
        Me.grp_button3.Controls.Add(Me.btn_Kakutei)
        Me.grp_button3.Controls.Add(Me.btn_Back)
        Me.grp_button3.Location = New System.Drawing.Point(626, 567)
        Me.grp_button3.Name = "grp_button3"
        Me.grp_button3.Size = New System.Drawing.Size(217, 53)
        Me.grp_button3.TabIndex = 8
        Me.grp_button3.TabStop = False
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.Location = New System.Drawing.Point(6, 16)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 0
        Me.btn_Kakutei.Text = "確定"
        Me.btn_Kakutei.UseVisualStyleBackColor = True
        '
        'btn_Back
        '
        Me.btn_Back.Location = New System.Drawing.Point(112, 16)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(100, 30)
        Me.btn_Back.TabIndex = 1
        Me.btn_Back.Text = "キャンセル"
        Me.btn_Back.UseVisualStyleBackColor = True
        '
        'KinkyuForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 626)
        Me.Controls.Add(Me.ctrl_Title)
        Me.Controls.Add(Me.tab_List)
        Me.Controls.Add(Me.grp_Info)
        Me.Controls.Add(Me.grp_Code)
        Me.Controls.Add(Me.grp_Other)
        Me.Controls.Add(Me.grp_Button1)
        Me.Controls.Add(Me.grp_Button2)
        Me.Controls.Add(Me.pnl_Page)
        Me.Controls.Add(Me.grp_button3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KinkyuForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "緊急時施設療養情報"
        CType(Me.inm_TDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_TMedical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_ODate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_OMedical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Tekiyo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_CDate3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Syoubyou3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_CDate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Syoubyou2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.idt_CDate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Syoubyou1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_TokuteiKouhi3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_TokuteiKouhi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_TokuteiKouhi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Tokutei5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Tokutei4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Tokutei3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Tokutei2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Tokutei1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tab_List, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_button3.ResumeLayout(False)
        Me.grp_button3.PerformLayout()
        Me.pnl_Page.ResumeLayout(False)
        Me.pnl_Page.PerformLayout()
        Me.grp_Button2.ResumeLayout(False)
        Me.grp_Button2.PerformLayout()
        Me.grp_Button1.ResumeLayout(False)
        Me.grp_Button1.PerformLayout()
        Me.grp_Other.ResumeLayout(False)
        Me.grp_Other.PerformLayout()
        Me.icn_TekiyouScroll.ResumeLayout(False)
        Me.icn_TekiyouScroll.PerformLayout()
        Me.grp_Code.ResumeLayout(False)
        Me.grp_Code.PerformLayout()
        Me.grp_Info.ResumeLayout(False)
        Me.grp_Info.PerformLayout()
        Me.grp_Tokutei.ResumeLayout(False)
        Me.grp_Tokutei.PerformLayout()
        Me.grp_Kinkyu.ResumeLayout(False)
        Me.grp_Kinkyu.PerformLayout()
        Me.tab_p_KinkyuShisetsu.ResumeLayout(False)
        Me.tab_p_KinkyuShisetsu.PerformLayout()
        Me.tab_p_Guide.ResumeLayout(False)
        Me.tab_p_Guide.PerformLayout()
        Me.tab_List.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub



    Friend WithEvents DropDownButton15 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton14 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton13 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton17 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton16 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Tekiyo20 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton23 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton12 As GrapeCity.Win.Editors.DropDownButton
    Public WithEvents lbl_Header20 As System.Windows.Forms.Label
    Friend WithEvents ied_Tekiyo19 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton22 As GrapeCity.Win.Editors.DropDownButton
    Public WithEvents lbl_Header19 As System.Windows.Forms.Label
    Friend WithEvents ied_Tekiyo18 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton21 As GrapeCity.Win.Editors.DropDownButton
    Public WithEvents lbl_Header18 As System.Windows.Forms.Label
    Friend WithEvents ied_Tekiyo17 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton20 As GrapeCity.Win.Editors.DropDownButton
    Public WithEvents lbl_Header17 As System.Windows.Forms.Label
    Friend WithEvents ied_Tekiyo16 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton19 As GrapeCity.Win.Editors.DropDownButton
    Public WithEvents lbl_Header16 As System.Windows.Forms.Label
    Friend WithEvents ied_Tekiyo15 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton18 As GrapeCity.Win.Editors.DropDownButton
    Public WithEvents lbl_Header15 As System.Windows.Forms.Label
    Friend WithEvents tab_List As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_KinkyuShisetsu As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents grp_Kinkyu As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_KinkyuSum As System.Windows.Forms.Label
    Friend WithEvents lbl_KComment2 As System.Windows.Forms.Label
    Friend WithEvents lbl_KComment1 As System.Windows.Forms.Label
    Friend WithEvents lbl_KinkyuDays As System.Windows.Forms.Label
    Friend WithEvents lbl_KinkyuTani As System.Windows.Forms.Label
    Friend WithEvents lbl_KHeader2 As System.Windows.Forms.Label
    Friend WithEvents lbl_KHeader1 As System.Windows.Forms.Label
    Public WithEvents grp_Tokutei As System.Windows.Forms.GroupBox
    Friend WithEvents inm_TokuteiKouhi3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton38 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents inm_TokuteiKouhi2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton37 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Tokutei5 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton35 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Tokutei4 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton34 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Tokutei3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton33 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Tokutei2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton32 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Tokutei1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton31 As GrapeCity.Win.Editors.DropDownButton
    Public WithEvents lbl_Kouhi3 As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi2 As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi1 As System.Windows.Forms.Label
    Public WithEvents lbl_THaeder6 As System.Windows.Forms.Label
    Public WithEvents lbl_THaeder5 As System.Windows.Forms.Label
    Public WithEvents lbl_THaeder3 As System.Windows.Forms.Label
    Public WithEvents lbl_THaeder4 As System.Windows.Forms.Label
    Public WithEvents lbl_THaeder1 As System.Windows.Forms.Label
    Public WithEvents lbl_THaeder2 As System.Windows.Forms.Label
    Friend WithEvents inm_TokuteiKouhi1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton36 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Tekiyo14 As GrapeCity.Win.Editors.GcTextBox
    Public WithEvents lbl_Header13 As System.Windows.Forms.Label
    Friend WithEvents ied_Tekiyo12 As GrapeCity.Win.Editors.GcTextBox
    Public WithEvents lbl_Header14 As System.Windows.Forms.Label
    Friend WithEvents ied_Tekiyo13 As GrapeCity.Win.Editors.GcTextBox
    Public WithEvents lbl_Header12 As System.Windows.Forms.Label
    Friend WithEvents ied_Tekiyo11 As GrapeCity.Win.Editors.GcTextBox
    Public WithEvents lbl_Header11 As System.Windows.Forms.Label
    Friend WithEvents ied_Tekiyo10 As GrapeCity.Win.Editors.GcTextBox
    Public WithEvents lbl_Header10 As System.Windows.Forms.Label
    Friend WithEvents ied_Tekiyo9 As GrapeCity.Win.Editors.GcTextBox
    Public WithEvents lbl_Header9 As System.Windows.Forms.Label
    Friend WithEvents ied_Tekiyo8 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Head As System.Windows.Forms.Label
End Class
End Namespace
