Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MeisaiServiceForm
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
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim ItemTemplate3 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim ItemTemplate4 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim ItemTemplate5 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Me.icmb_State = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Header5 = New System.Windows.Forms.Label()
        Me.lbl_Header2 = New System.Windows.Forms.Label()
        Me.lbl_Header4 = New System.Windows.Forms.Label()
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.icn_Sochi = New GrapeCity.Win.Containers.GcContainer()
        Me.chk_Sochi = New System.Windows.Forms.CheckBox()
        Me.grp_ServiceInfo = New System.Windows.Forms.GroupBox()
        Me.inm_SyoyouJikan = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton()
        Me.icmb_Hyoketsu = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.lbl_Header3 = New System.Windows.Forms.Label()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.lbl_Header1 = New System.Windows.Forms.Label()
        Me.grp_JigyosyoInfo = New System.Windows.Forms.GroupBox()
        Me.chk_Save = New System.Windows.Forms.CheckBox()
        Me.icmb_NightWorkKijun = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton()
        Me.icmb_AllocationKubun = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.icmb_OfficeKubun = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_NightWorkKijun = New System.Windows.Forms.Label()
        Me.lbl_AllocationKubun = New System.Windows.Forms.Label()
        Me.lbl_OfficeKubun = New System.Windows.Forms.Label()
        Me.btn_RetrievalButton = New System.Windows.Forms.Button()
        Me.lbl_Service = New System.Windows.Forms.Label()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        CType(Me.icmb_State, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.icn_Sochi.SuspendLayout()
        Me.grp_ServiceInfo.SuspendLayout()
        CType(Me.inm_SyoyouJikan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Hyoketsu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_JigyosyoInfo.SuspendLayout()
        CType(Me.icmb_NightWorkKijun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_AllocationKubun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_OfficeKubun, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'icmb_State
        '
        Me.icmb_State.BackColor = System.Drawing.Color.White
        Me.icmb_State.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_State.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_State.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_State.DropDown.AllowResize = False
        Me.icmb_State.DropDownMaxHeight = 98
        Me.icmb_State.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_State.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[System]
        Me.icmb_State.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_State.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_State.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_State.ListHeaderPane.Height = 19
        Me.icmb_State.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_State.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_State.Location = New System.Drawing.Point(131, 20)
        Me.icmb_State.Name = "icmb_State"
        Me.icmb_State.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_State.Size = New System.Drawing.Size(132, 20)
        Me.icmb_State.TabIndex = 1
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'lbl_Header5
        '
        Me.lbl_Header5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header5.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header5.Location = New System.Drawing.Point(10, 83)
        Me.lbl_Header5.Name = "lbl_Header5"
        Me.lbl_Header5.Size = New System.Drawing.Size(120, 20)
        Me.lbl_Header5.TabIndex = 6
        Me.lbl_Header5.Text = "所要時間"
        Me.lbl_Header5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header2
        '
        Me.lbl_Header2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header2.Location = New System.Drawing.Point(10, 20)
        Me.lbl_Header2.Name = "lbl_Header2"
        Me.lbl_Header2.Size = New System.Drawing.Size(120, 20)
        Me.lbl_Header2.TabIndex = 0
        Me.lbl_Header2.Text = "要介護状態"
        Me.lbl_Header2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Header4
        '
        Me.lbl_Header4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header4.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header4.Location = New System.Drawing.Point(10, 62)
        Me.lbl_Header4.Name = "lbl_Header4"
        Me.lbl_Header4.Size = New System.Drawing.Size(120, 20)
        Me.lbl_Header4.TabIndex = 4
        Me.lbl_Header4.Text = "旧措置入所者"
        Me.lbl_Header4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'icn_Sochi
        '
        Me.icn_Sochi.BackColor = System.Drawing.Color.White
        Me.icn_Sochi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.icn_Sochi.Controls.Add(Me.chk_Sochi)
        Me.icn_Sochi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icn_Sochi.Location = New System.Drawing.Point(131, 62)
        Me.icn_Sochi.Name = "icn_Sochi"
        Me.icn_Sochi.Size = New System.Drawing.Size(132, 20)
        Me.icn_Sochi.TabIndex = 5
        '
        'chk_Sochi
        '
        Me.chk_Sochi.Location = New System.Drawing.Point(4, -5)
        Me.chk_Sochi.Name = "chk_Sochi"
        Me.chk_Sochi.Size = New System.Drawing.Size(128, 29)
        Me.chk_Sochi.TabIndex = 0
        Me.chk_Sochi.Text = "旧措置入所者特例"
        '
        'grp_ServiceInfo
        '
        Me.grp_ServiceInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_ServiceInfo.Controls.Add(Me.inm_SyoyouJikan)
        Me.grp_ServiceInfo.Controls.Add(Me.icn_Sochi)
        Me.grp_ServiceInfo.Controls.Add(Me.icmb_Hyoketsu)
        Me.grp_ServiceInfo.Controls.Add(Me.icmb_State)
        Me.grp_ServiceInfo.Controls.Add(Me.lbl_Header5)
        Me.grp_ServiceInfo.Controls.Add(Me.lbl_Header4)
        Me.grp_ServiceInfo.Controls.Add(Me.lbl_Header2)
        Me.grp_ServiceInfo.Controls.Add(Me.lbl_Header3)
        Me.grp_ServiceInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_ServiceInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_ServiceInfo.Location = New System.Drawing.Point(10, 49)
        Me.grp_ServiceInfo.Name = "grp_ServiceInfo"
        Me.grp_ServiceInfo.Size = New System.Drawing.Size(462, 116)
        Me.grp_ServiceInfo.TabIndex = 8
        Me.grp_ServiceInfo.TabStop = False
        Me.grp_ServiceInfo.Text = "サービス情報"
        '
        'inm_SyoyouJikan
        '
        Me.inm_SyoyouJikan.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_SyoyouJikan.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_SyoyouJikan.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {0}
        NumberIntegerPartDisplayField1.MinDigits = 0
        Me.inm_SyoyouJikan.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField1})
        Me.inm_SyoyouJikan.DropDown.AllowDrop = False
        Me.inm_SyoyouJikan.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_SyoyouJikan.Fields.DecimalPart.MaxDigits = 0
        Me.inm_SyoyouJikan.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_SyoyouJikan.Fields.IntegerPart.MaxDigits = 4
        Me.inm_SyoyouJikan.Fields.SignPrefix.NegativePattern = ""
        Me.inm_SyoyouJikan.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_SyoyouJikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_SyoyouJikan.HighlightText = True
        Me.inm_SyoyouJikan.Location = New System.Drawing.Point(131, 83)
        Me.inm_SyoyouJikan.MaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.inm_SyoyouJikan.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.inm_SyoyouJikan.Name = "inm_SyoyouJikan"
        Me.inm_SyoyouJikan.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.inm_SyoyouJikan.Size = New System.Drawing.Size(44, 20)
        Me.inm_SyoyouJikan.TabIndex = 7
        Me.inm_SyoyouJikan.Value = Nothing
        Me.inm_SyoyouJikan.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Enabled = False
        Me.DropDownButton7.Name = "DropDownButton7"
        Me.DropDownButton7.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'icmb_Hyoketsu
        '
        Me.icmb_Hyoketsu.BackColor = System.Drawing.Color.White
        Me.icmb_Hyoketsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Hyoketsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Hyoketsu.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Hyoketsu.DropDown.AllowResize = False
        Me.icmb_Hyoketsu.DropDownMaxHeight = 98
        Me.icmb_Hyoketsu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Hyoketsu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[System]
        Me.icmb_Hyoketsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Hyoketsu.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Hyoketsu.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Hyoketsu.ListHeaderPane.Height = 19
        Me.icmb_Hyoketsu.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_Hyoketsu.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_Hyoketsu.Location = New System.Drawing.Point(131, 41)
        Me.icmb_Hyoketsu.Name = "icmb_Hyoketsu"
        Me.icmb_Hyoketsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.icmb_Hyoketsu.Size = New System.Drawing.Size(132, 20)
        Me.icmb_Hyoketsu.TabIndex = 3
        '
        'lbl_Header3
        '
        Me.lbl_Header3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header3.Location = New System.Drawing.Point(10, 41)
        Me.lbl_Header3.Name = "lbl_Header3"
        Me.lbl_Header3.Size = New System.Drawing.Size(120, 20)
        Me.lbl_Header3.TabIndex = 2
        Me.lbl_Header3.Text = "定員超過・人員欠如"
        Me.lbl_Header3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Cancel.Location = New System.Drawing.Point(390, 306)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 25)
        Me.btn_Cancel.TabIndex = 11
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'lbl_Header1
        '
        Me.lbl_Header1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Header1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Header1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Header1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Header1.Location = New System.Drawing.Point(11, 10)
        Me.lbl_Header1.Name = "lbl_Header1"
        Me.lbl_Header1.Size = New System.Drawing.Size(85, 30)
        Me.lbl_Header1.TabIndex = 6
        Me.lbl_Header1.Text = "サービス種類"
        Me.lbl_Header1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_JigyosyoInfo
        '
        Me.grp_JigyosyoInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_JigyosyoInfo.Controls.Add(Me.chk_Save)
        Me.grp_JigyosyoInfo.Controls.Add(Me.icmb_NightWorkKijun)
        Me.grp_JigyosyoInfo.Controls.Add(Me.icmb_AllocationKubun)
        Me.grp_JigyosyoInfo.Controls.Add(Me.icmb_OfficeKubun)
        Me.grp_JigyosyoInfo.Controls.Add(Me.lbl_NightWorkKijun)
        Me.grp_JigyosyoInfo.Controls.Add(Me.lbl_AllocationKubun)
        Me.grp_JigyosyoInfo.Controls.Add(Me.lbl_OfficeKubun)
        Me.grp_JigyosyoInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_JigyosyoInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_JigyosyoInfo.Location = New System.Drawing.Point(10, 179)
        Me.grp_JigyosyoInfo.Name = "grp_JigyosyoInfo"
        Me.grp_JigyosyoInfo.Size = New System.Drawing.Size(462, 121)
        Me.grp_JigyosyoInfo.TabIndex = 9
        Me.grp_JigyosyoInfo.TabStop = False
        Me.grp_JigyosyoInfo.Text = "事業所情報"
        '
        'chk_Save
        '
        Me.chk_Save.Checked = True
        Me.chk_Save.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Save.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Save.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_Save.Location = New System.Drawing.Point(350, 96)
        Me.chk_Save.Name = "chk_Save"
        Me.chk_Save.Size = New System.Drawing.Size(121, 19)
        Me.chk_Save.TabIndex = 6
        Me.chk_Save.Text = "設定を保存する"
        '
        'icmb_NightWorkKijun
        '
        Me.icmb_NightWorkKijun.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_NightWorkKijun.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_NightWorkKijun.DropDown.AllowResize = False
        Me.icmb_NightWorkKijun.DropDownMaxHeight = 98
        Me.icmb_NightWorkKijun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_NightWorkKijun.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[System]
        Me.icmb_NightWorkKijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_NightWorkKijun.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_NightWorkKijun.ListHeaderPane.Height = 19
        Me.icmb_NightWorkKijun.ListHeaderPane.Visible = False
        ItemTemplate3.AutoItemHeight = False
        ItemTemplate3.Height = 12
        Me.icmb_NightWorkKijun.ListItemTemplates.Add(ItemTemplate3)
        Me.icmb_NightWorkKijun.Location = New System.Drawing.Point(131, 62)
        Me.icmb_NightWorkKijun.Name = "icmb_NightWorkKijun"
        Me.icmb_NightWorkKijun.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.icmb_NightWorkKijun.Size = New System.Drawing.Size(220, 20)
        Me.icmb_NightWorkKijun.TabIndex = 5
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Name = "DropDownButton6"
        '
        'icmb_AllocationKubun
        '
        Me.icmb_AllocationKubun.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_AllocationKubun.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_AllocationKubun.DropDown.AllowResize = False
        Me.icmb_AllocationKubun.DropDownMaxHeight = 98
        Me.icmb_AllocationKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_AllocationKubun.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[System]
        Me.icmb_AllocationKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_AllocationKubun.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_AllocationKubun.ListHeaderPane.Height = 19
        Me.icmb_AllocationKubun.ListHeaderPane.Visible = False
        ItemTemplate4.AutoItemHeight = False
        ItemTemplate4.Height = 12
        Me.icmb_AllocationKubun.ListItemTemplates.Add(ItemTemplate4)
        Me.icmb_AllocationKubun.Location = New System.Drawing.Point(131, 41)
        Me.icmb_AllocationKubun.Name = "icmb_AllocationKubun"
        Me.icmb_AllocationKubun.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.icmb_AllocationKubun.Size = New System.Drawing.Size(220, 20)
        Me.icmb_AllocationKubun.TabIndex = 3
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        '
        'icmb_OfficeKubun
        '
        Me.icmb_OfficeKubun.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_OfficeKubun.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_OfficeKubun.DropDown.AllowResize = False
        Me.icmb_OfficeKubun.DropDownMaxHeight = 98
        Me.icmb_OfficeKubun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_OfficeKubun.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.[System]
        Me.icmb_OfficeKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_OfficeKubun.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_OfficeKubun.ListHeaderPane.Height = 19
        Me.icmb_OfficeKubun.ListHeaderPane.Visible = False
        ItemTemplate5.AutoItemHeight = False
        ItemTemplate5.Height = 12
        Me.icmb_OfficeKubun.ListItemTemplates.Add(ItemTemplate5)
        Me.icmb_OfficeKubun.Location = New System.Drawing.Point(131, 20)
        Me.icmb_OfficeKubun.Name = "icmb_OfficeKubun"
        Me.icmb_OfficeKubun.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.icmb_OfficeKubun.Size = New System.Drawing.Size(320, 20)
        Me.icmb_OfficeKubun.TabIndex = 1
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        '
        'lbl_NightWorkKijun
        '
        Me.lbl_NightWorkKijun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_NightWorkKijun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_NightWorkKijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_NightWorkKijun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_NightWorkKijun.Location = New System.Drawing.Point(10, 62)
        Me.lbl_NightWorkKijun.Name = "lbl_NightWorkKijun"
        Me.lbl_NightWorkKijun.Size = New System.Drawing.Size(120, 20)
        Me.lbl_NightWorkKijun.TabIndex = 4
        Me.lbl_NightWorkKijun.Text = "夜間勤務条件基準"
        Me.lbl_NightWorkKijun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_AllocationKubun
        '
        Me.lbl_AllocationKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_AllocationKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_AllocationKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_AllocationKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_AllocationKubun.Location = New System.Drawing.Point(10, 41)
        Me.lbl_AllocationKubun.Name = "lbl_AllocationKubun"
        Me.lbl_AllocationKubun.Size = New System.Drawing.Size(120, 20)
        Me.lbl_AllocationKubun.TabIndex = 2
        Me.lbl_AllocationKubun.Text = "人員配置区分"
        Me.lbl_AllocationKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_OfficeKubun
        '
        Me.lbl_OfficeKubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_OfficeKubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_OfficeKubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_OfficeKubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_OfficeKubun.Location = New System.Drawing.Point(10, 20)
        Me.lbl_OfficeKubun.Name = "lbl_OfficeKubun"
        Me.lbl_OfficeKubun.Size = New System.Drawing.Size(120, 20)
        Me.lbl_OfficeKubun.TabIndex = 0
        Me.lbl_OfficeKubun.Text = "事業所・施設区分"
        Me.lbl_OfficeKubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_RetrievalButton
        '
        Me.btn_RetrievalButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_RetrievalButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_RetrievalButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RetrievalButton.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RetrievalButton.Location = New System.Drawing.Point(306, 306)
        Me.btn_RetrievalButton.Name = "btn_RetrievalButton"
        Me.btn_RetrievalButton.Size = New System.Drawing.Size(80, 25)
        Me.btn_RetrievalButton.TabIndex = 10
        Me.btn_RetrievalButton.Text = "検 索"
        Me.btn_RetrievalButton.UseVisualStyleBackColor = False
        '
        'lbl_Service
        '
        Me.lbl_Service.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Service.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Service.ForeColor = System.Drawing.Color.Black
        Me.lbl_Service.Location = New System.Drawing.Point(97, 10)
        Me.lbl_Service.Name = "lbl_Service"
        Me.lbl_Service.Size = New System.Drawing.Size(375, 30)
        Me.lbl_Service.TabIndex = 7
        Me.lbl_Service.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MeisaiServiceForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(480, 342)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_ServiceInfo)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.lbl_Header1)
        Me.Controls.Add(Me.grp_JigyosyoInfo)
        Me.Controls.Add(Me.btn_RetrievalButton)
        Me.Controls.Add(Me.lbl_Service)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MeisaiServiceForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "サービスコード検索"
        CType(Me.icmb_State, System.ComponentModel.ISupportInitialize).EndInit()
        Me.icn_Sochi.ResumeLayout(False)
        Me.grp_ServiceInfo.ResumeLayout(False)
        CType(Me.inm_SyoyouJikan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Hyoketsu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_JigyosyoInfo.ResumeLayout(False)
        CType(Me.icmb_NightWorkKijun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_AllocationKubun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_OfficeKubun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents icmb_State As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Header5 As System.Windows.Forms.Label
    Friend WithEvents lbl_Header2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Header4 As System.Windows.Forms.Label
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icn_Sochi As GrapeCity.Win.Containers.GcContainer
    Friend WithEvents chk_Sochi As System.Windows.Forms.CheckBox
    Friend WithEvents grp_ServiceInfo As System.Windows.Forms.GroupBox
    Friend WithEvents icmb_Hyoketsu As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents lbl_Header3 As System.Windows.Forms.Label
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents lbl_Header1 As System.Windows.Forms.Label
    Friend WithEvents grp_JigyosyoInfo As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Save As System.Windows.Forms.CheckBox
    Friend WithEvents icmb_NightWorkKijun As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_AllocationKubun As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_OfficeKubun As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_NightWorkKijun As System.Windows.Forms.Label
    Friend WithEvents lbl_AllocationKubun As System.Windows.Forms.Label
    Friend WithEvents lbl_OfficeKubun As System.Windows.Forms.Label
    Friend WithEvents btn_RetrievalButton As System.Windows.Forms.Button
    Friend WithEvents lbl_Service As System.Windows.Forms.Label
    Friend WithEvents inm_SyoyouJikan As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
End Class
End Namespace
