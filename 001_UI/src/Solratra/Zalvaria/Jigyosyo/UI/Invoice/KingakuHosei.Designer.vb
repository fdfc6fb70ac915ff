Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim NumberRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberRange2 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberRange3 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberRange4 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberRange5 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberRange6 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberRange7 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberRange8 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberRange9 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberRange10 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberRange11 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberRange12 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField4 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField5 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField6 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField7 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField8 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField9 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField10 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField11 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim NumberIntegerPartDisplayField12 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim ValueProcess3 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim ValueProcess4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim ValueProcess5 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim ValueProcess6 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim ValueProcess7 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim ValueProcess8 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim ValueProcess9 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim ValueProcess10 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim ValueProcess11 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim ValueProcess12 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Me.lbl_HoseiHokenSeikyu = New System.Windows.Forms.Label
        Me.inm_HoseiHobetsu1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.lbl_HoseiHobetsu1 = New System.Windows.Forms.Label
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Kigo8 = New System.Windows.Forms.Label
        Me.inm_HoseiHobetsu2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton9 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Kigo6 = New System.Windows.Forms.Label
        Me.inm_HoseiHiyoGaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton
        Me.grp_KingakuHoseiNaiyo = New System.Windows.Forms.GroupBox
        Me.lbl_Kigo7 = New System.Windows.Forms.Label
        Me.lbl_HoseiHiyoGaku = New System.Windows.Forms.Label
        Me.inm_HoseiHokenSeikyu = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.lbl_HoseiHobetsu2 = New System.Windows.Forms.Label
        Me.lbl_Kigo9 = New System.Windows.Forms.Label
        Me.lbl_HoseiHobetsu3 = New System.Windows.Forms.Label
        Me.inm_HoseiHobetsu3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton10 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Kigo10 = New System.Windows.Forms.Label
        Me.lbl_HoseiRiyosya = New System.Windows.Forms.Label
        Me.inm_HoseiRiyosya = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton11 = New GrapeCity.Win.Editors.DropDownButton
        Me.btn_Kakutei = New System.Windows.Forms.Button
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.inm_HokenSeikyu = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_Hobetsu1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_HiyoGaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_Hobetsu2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_Hobetsu3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_RiyosyaFtn = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator
        Me.lbl_HiyoGaku = New System.Windows.Forms.Label
        Me.lbl_HokenSeikyu = New System.Windows.Forms.Label
        Me.lbl_Kigo2 = New System.Windows.Forms.Label
        Me.grp_AutoResult = New System.Windows.Forms.GroupBox
        Me.lbl_Kigo1 = New System.Windows.Forms.Label
        Me.lbl_Hobetsu1 = New System.Windows.Forms.Label
        Me.lbl_Kigo3 = New System.Windows.Forms.Label
        Me.lbl_Hobetsu2 = New System.Windows.Forms.Label
        Me.lbl_Kigo4 = New System.Windows.Forms.Label
        Me.lbl_Hobetsu3 = New System.Windows.Forms.Label
        Me.lbl_Kigo5 = New System.Windows.Forms.Label
        Me.lbl_RiyosyaFtn = New System.Windows.Forms.Label
        Me.btn_Back = New System.Windows.Forms.Button
        CType(Me.inm_HoseiHobetsu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_HoseiHobetsu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_HoseiHiyoGaku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_KingakuHoseiNaiyo.SuspendLayout()
        CType(Me.inm_HoseiHokenSeikyu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_HoseiHobetsu3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_HoseiRiyosya, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_HokenSeikyu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Hobetsu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_HiyoGaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Hobetsu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Hobetsu3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_RiyosyaFtn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_AutoResult.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_HoseiHokenSeikyu
        '
        Me.lbl_HoseiHokenSeikyu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoseiHokenSeikyu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoseiHokenSeikyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoseiHokenSeikyu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HoseiHokenSeikyu.Location = New System.Drawing.Point(100, 20)
        Me.lbl_HoseiHokenSeikyu.Name = "lbl_HoseiHokenSeikyu"
        Me.lbl_HoseiHokenSeikyu.Size = New System.Drawing.Size(68, 20)
        Me.lbl_HoseiHokenSeikyu.TabIndex = 3
        Me.lbl_HoseiHokenSeikyu.Text = "保険請求額"
        Me.lbl_HoseiHokenSeikyu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_HoseiHobetsu1
        '
        Me.inm_HoseiHobetsu1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        '使用不可時 背景色
        Me.inm_HoseiHobetsu1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '使用不可時 文字色
        Me.inm_HoseiHobetsu1.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {3, 0}
        Me.inm_HoseiHobetsu1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField1})
        Me.inm_HoseiHobetsu1.DropDown.AllowDrop = False
        Me.inm_HoseiHobetsu1.Enabled = False
        Me.inm_HoseiHobetsu1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HoseiHobetsu1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HoseiHobetsu1.Fields.IntegerPart.MaxDigits = 6
        Me.inm_HoseiHobetsu1.Fields.IntegerPart.MinDigits = 1
        Me.inm_HoseiHobetsu1.Fields.SignPrefix.NegativePattern = ""
        Me.inm_HoseiHobetsu1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_HoseiHobetsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHobetsu1.HighlightText = True
        Me.inm_HoseiHobetsu1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_HoseiHobetsu1.Location = New System.Drawing.Point(190, 41)
        Me.inm_HoseiHobetsu1.Name = "inm_HoseiHobetsu1"
        Me.inm_HoseiHobetsu1.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_HoseiHobetsu1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_HoseiHobetsu1}, New String() {"SetZero"}))
        Me.inm_HoseiHobetsu1.Size = New System.Drawing.Size(68, 20)
        Me.inm_HoseiHobetsu1.TabIndex = 7
        ValueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.SetZero
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HoseiHobetsu1).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        NumberRange1.MaxValue = CType(999999, Decimal)
        NumberRange1.MinValue = CType(0, Decimal)
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HoseiHobetsu1).AddRange(New Object() {NumberRange1})
        Me.inm_HoseiHobetsu1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_HoseiHobetsu1
        '
        Me.lbl_HoseiHobetsu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoseiHobetsu1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoseiHobetsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoseiHobetsu1.ForeColor = System.Drawing.Color.Black
        Me.lbl_HoseiHobetsu1.Location = New System.Drawing.Point(190, 20)
        Me.lbl_HoseiHobetsu1.Name = "lbl_HoseiHobetsu1"
        Me.lbl_HoseiHobetsu1.Size = New System.Drawing.Size(68, 20)
        Me.lbl_HoseiHobetsu1.TabIndex = 6
        Me.lbl_HoseiHobetsu1.Text = "法：10"
        Me.lbl_HoseiHobetsu1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DropDownButton8
        '
        Me.DropDownButton8.Name = "DropDownButton8"
        Me.DropDownButton8.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'lbl_Kigo8
        '
        Me.lbl_Kigo8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo8.Location = New System.Drawing.Point(262, 44)
        Me.lbl_Kigo8.Name = "lbl_Kigo8"
        Me.lbl_Kigo8.Size = New System.Drawing.Size(16, 12)
        Me.lbl_Kigo8.TabIndex = 8
        Me.lbl_Kigo8.Text = "＋"
        Me.lbl_Kigo8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_HoseiHobetsu2
        '
        Me.inm_HoseiHobetsu2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        '使用不可時 背景色
        Me.inm_HoseiHobetsu2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '使用不可時 文字色
        Me.inm_HoseiHobetsu2.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {3, 0}
        Me.inm_HoseiHobetsu2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField2})
        Me.inm_HoseiHobetsu2.DropDown.AllowDrop = False
        Me.inm_HoseiHobetsu2.Enabled = False
        Me.inm_HoseiHobetsu2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HoseiHobetsu2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HoseiHobetsu2.Fields.IntegerPart.MaxDigits = 6
        Me.inm_HoseiHobetsu2.Fields.IntegerPart.MinDigits = 1
        Me.inm_HoseiHobetsu2.Fields.SignPrefix.NegativePattern = ""
        Me.inm_HoseiHobetsu2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_HoseiHobetsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHobetsu2.HighlightText = True
        Me.inm_HoseiHobetsu2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_HoseiHobetsu2.Location = New System.Drawing.Point(282, 41)
        Me.inm_HoseiHobetsu2.Name = "inm_HoseiHobetsu2"
        Me.inm_HoseiHobetsu2.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_HoseiHobetsu2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_HoseiHobetsu2}, New String() {"SetZero"}))
        Me.inm_HoseiHobetsu2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton9})
        Me.inm_HoseiHobetsu2.Size = New System.Drawing.Size(68, 20)
        Me.inm_HoseiHobetsu2.TabIndex = 10
        ValueProcess2.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.SetZero
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HoseiHobetsu2).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        NumberRange2.MaxValue = CType(999999, Decimal)
        NumberRange2.MinValue = CType(0, Decimal)
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HoseiHobetsu2).AddRange(New Object() {NumberRange2})
        Me.inm_HoseiHobetsu2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton9
        '
        Me.DropDownButton9.Enabled = False
        Me.DropDownButton9.Name = "DropDownButton9"
        Me.DropDownButton9.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'lbl_Kigo6
        '
        Me.lbl_Kigo6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo6.Location = New System.Drawing.Point(82, 43)
        Me.lbl_Kigo6.Name = "lbl_Kigo6"
        Me.lbl_Kigo6.Size = New System.Drawing.Size(14, 16)
        Me.lbl_Kigo6.TabIndex = 2
        Me.lbl_Kigo6.Text = "≧"
        Me.lbl_Kigo6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_HoseiHiyoGaku
        '
        Me.inm_HoseiHiyoGaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        ' 使用不可時 背景色
        Me.inm_HoseiHiyoGaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ' 使用不可時 文字色
        Me.inm_HoseiHiyoGaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {3, 0}
        Me.inm_HoseiHiyoGaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField3})
        Me.inm_HoseiHiyoGaku.DropDown.AllowDrop = False
        Me.inm_HoseiHiyoGaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HoseiHiyoGaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HoseiHiyoGaku.Fields.IntegerPart.MaxDigits = 6
        Me.inm_HoseiHiyoGaku.Fields.IntegerPart.MinDigits = 1
        Me.inm_HoseiHiyoGaku.Fields.SignPrefix.NegativePattern = ""
        Me.inm_HoseiHiyoGaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_HoseiHiyoGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHiyoGaku.HighlightText = True
        Me.inm_HoseiHiyoGaku.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_HoseiHiyoGaku.Location = New System.Drawing.Point(10, 41)
        Me.inm_HoseiHiyoGaku.Name = "inm_HoseiHiyoGaku"
        Me.inm_HoseiHiyoGaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_HoseiHiyoGaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_HoseiHiyoGaku}, New String() {"SetZero"}))
        Me.inm_HoseiHiyoGaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.inm_HoseiHiyoGaku.Size = New System.Drawing.Size(68, 20)
        Me.inm_HoseiHiyoGaku.TabIndex = 1
        ValueProcess3.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.SetZero
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HoseiHiyoGaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess3})
        NumberRange3.MaxValue = CType(999999, Decimal)
        NumberRange3.MinValue = CType(0, Decimal)
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HoseiHiyoGaku).AddRange(New Object() {NumberRange3})
        Me.inm_HoseiHiyoGaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Name = "DropDownButton7"
        Me.DropDownButton7.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'grp_KingakuHoseiNaiyo
        '
        Me.grp_KingakuHoseiNaiyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_Kigo7)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_Kigo6)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHiyoGaku)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_HoseiHiyoGaku)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHokenSeikyu)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_HoseiHokenSeikyu)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHobetsu1)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_HoseiHobetsu1)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_Kigo8)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHobetsu2)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_HoseiHobetsu2)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_Kigo9)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_HoseiHobetsu3)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiHobetsu3)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_Kigo10)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.lbl_HoseiRiyosya)
        Me.grp_KingakuHoseiNaiyo.Controls.Add(Me.inm_HoseiRiyosya)
        Me.grp_KingakuHoseiNaiyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_KingakuHoseiNaiyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_KingakuHoseiNaiyo.Location = New System.Drawing.Point(8, 87)
        Me.grp_KingakuHoseiNaiyo.Name = "grp_KingakuHoseiNaiyo"
        Me.grp_KingakuHoseiNaiyo.Size = New System.Drawing.Size(538, 72)
        Me.grp_KingakuHoseiNaiyo.TabIndex = 5
        Me.grp_KingakuHoseiNaiyo.TabStop = False
        Me.grp_KingakuHoseiNaiyo.Text = "金額補正内容"
        '
        'lbl_Kigo7
        '
        Me.lbl_Kigo7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo7.Location = New System.Drawing.Point(172, 44)
        Me.lbl_Kigo7.Name = "lbl_Kigo7"
        Me.lbl_Kigo7.Size = New System.Drawing.Size(16, 12)
        Me.lbl_Kigo7.TabIndex = 5
        Me.lbl_Kigo7.Text = "＋"
        Me.lbl_Kigo7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HoseiHiyoGaku
        '
        Me.lbl_HoseiHiyoGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoseiHiyoGaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoseiHiyoGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoseiHiyoGaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HoseiHiyoGaku.Location = New System.Drawing.Point(10, 20)
        Me.lbl_HoseiHiyoGaku.Name = "lbl_HoseiHiyoGaku"
        Me.lbl_HoseiHiyoGaku.Size = New System.Drawing.Size(68, 20)
        Me.lbl_HoseiHiyoGaku.TabIndex = 0
        Me.lbl_HoseiHiyoGaku.Text = "費用額"
        Me.lbl_HoseiHiyoGaku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_HoseiHokenSeikyu
        '
        Me.inm_HoseiHokenSeikyu.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        ' 使用不可時 背景色
        Me.inm_HoseiHokenSeikyu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ' 使用不可時 文字色
        Me.inm_HoseiHokenSeikyu.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField4.GroupSizes = New Integer() {3, 0}
        Me.inm_HoseiHokenSeikyu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField4})
        Me.inm_HoseiHokenSeikyu.DropDown.AllowDrop = False
        Me.inm_HoseiHokenSeikyu.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HoseiHokenSeikyu.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HoseiHokenSeikyu.Fields.IntegerPart.MaxDigits = 6
        Me.inm_HoseiHokenSeikyu.Fields.IntegerPart.MinDigits = 1
        Me.inm_HoseiHokenSeikyu.Fields.SignPrefix.NegativePattern = ""
        Me.inm_HoseiHokenSeikyu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_HoseiHokenSeikyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHokenSeikyu.HighlightText = True
        Me.inm_HoseiHokenSeikyu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_HoseiHokenSeikyu.Location = New System.Drawing.Point(100, 41)
        Me.inm_HoseiHokenSeikyu.Name = "inm_HoseiHokenSeikyu"
        Me.inm_HoseiHokenSeikyu.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_HoseiHokenSeikyu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_HoseiHokenSeikyu}, New String() {"SetZero"}))
        Me.inm_HoseiHokenSeikyu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.inm_HoseiHokenSeikyu.Size = New System.Drawing.Size(68, 20)
        Me.inm_HoseiHokenSeikyu.TabIndex = 4
        ValueProcess4.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.SetZero
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HoseiHokenSeikyu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess4})
        NumberRange4.MaxValue = CType(999999, Decimal)
        NumberRange4.MinValue = CType(0, Decimal)
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HoseiHokenSeikyu).AddRange(New Object() {NumberRange4})
        Me.inm_HoseiHokenSeikyu.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'lbl_HoseiHobetsu2
        '
        Me.lbl_HoseiHobetsu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoseiHobetsu2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoseiHobetsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoseiHobetsu2.ForeColor = System.Drawing.Color.Black
        Me.lbl_HoseiHobetsu2.Location = New System.Drawing.Point(282, 20)
        Me.lbl_HoseiHobetsu2.Name = "lbl_HoseiHobetsu2"
        Me.lbl_HoseiHobetsu2.Size = New System.Drawing.Size(68, 20)
        Me.lbl_HoseiHobetsu2.TabIndex = 9
        Me.lbl_HoseiHobetsu2.Text = "法：21"
        Me.lbl_HoseiHobetsu2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo9
        '
        Me.lbl_Kigo9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo9.Location = New System.Drawing.Point(354, 44)
        Me.lbl_Kigo9.Name = "lbl_Kigo9"
        Me.lbl_Kigo9.Size = New System.Drawing.Size(16, 12)
        Me.lbl_Kigo9.TabIndex = 11
        Me.lbl_Kigo9.Text = "＋"
        Me.lbl_Kigo9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HoseiHobetsu3
        '
        Me.lbl_HoseiHobetsu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoseiHobetsu3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoseiHobetsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoseiHobetsu3.ForeColor = System.Drawing.Color.Black
        Me.lbl_HoseiHobetsu3.Location = New System.Drawing.Point(372, 20)
        Me.lbl_HoseiHobetsu3.Name = "lbl_HoseiHobetsu3"
        Me.lbl_HoseiHobetsu3.Size = New System.Drawing.Size(68, 20)
        Me.lbl_HoseiHobetsu3.TabIndex = 12
        Me.lbl_HoseiHobetsu3.Text = "法：12"
        Me.lbl_HoseiHobetsu3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_HoseiHobetsu3
        '
        Me.inm_HoseiHobetsu3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        '使用不可時 背景色
        Me.inm_HoseiHobetsu3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        '使用不可時 文字色
        Me.inm_HoseiHobetsu3.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        NumberIntegerPartDisplayField5.GroupSizes = New Integer() {3, 0}
        Me.inm_HoseiHobetsu3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField5})
        Me.inm_HoseiHobetsu3.DropDown.AllowDrop = False
        Me.inm_HoseiHobetsu3.Enabled = False
        Me.inm_HoseiHobetsu3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HoseiHobetsu3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HoseiHobetsu3.Fields.IntegerPart.MaxDigits = 6
        Me.inm_HoseiHobetsu3.Fields.IntegerPart.MinDigits = 1
        Me.inm_HoseiHobetsu3.Fields.SignPrefix.NegativePattern = ""
        Me.inm_HoseiHobetsu3.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_HoseiHobetsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiHobetsu3.HighlightText = True
        Me.inm_HoseiHobetsu3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_HoseiHobetsu3.Location = New System.Drawing.Point(372, 41)
        Me.inm_HoseiHobetsu3.Name = "inm_HoseiHobetsu3"
        Me.inm_HoseiHobetsu3.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_HoseiHobetsu3, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_HoseiHobetsu3}, New String() {"SetZero"}))
        Me.inm_HoseiHobetsu3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton10})
        Me.inm_HoseiHobetsu3.Size = New System.Drawing.Size(68, 20)
        Me.inm_HoseiHobetsu3.TabIndex = 13
        ValueProcess5.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.SetZero
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HoseiHobetsu3).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess5})
        NumberRange5.MaxValue = CType(999999, Decimal)
        NumberRange5.MinValue = CType(0, Decimal)
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HoseiHobetsu3).AddRange(New Object() {NumberRange5})
        Me.inm_HoseiHobetsu3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton10
        '
        Me.DropDownButton10.Enabled = False
        Me.DropDownButton10.Name = "DropDownButton10"
        Me.DropDownButton10.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'lbl_Kigo10
        '
        Me.lbl_Kigo10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo10.Location = New System.Drawing.Point(444, 44)
        Me.lbl_Kigo10.Name = "lbl_Kigo10"
        Me.lbl_Kigo10.Size = New System.Drawing.Size(16, 12)
        Me.lbl_Kigo10.TabIndex = 14
        Me.lbl_Kigo10.Text = "＋"
        Me.lbl_Kigo10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HoseiRiyosya
        '
        Me.lbl_HoseiRiyosya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HoseiRiyosya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HoseiRiyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HoseiRiyosya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HoseiRiyosya.Location = New System.Drawing.Point(460, 20)
        Me.lbl_HoseiRiyosya.Name = "lbl_HoseiRiyosya"
        Me.lbl_HoseiRiyosya.Size = New System.Drawing.Size(68, 20)
        Me.lbl_HoseiRiyosya.TabIndex = 15
        Me.lbl_HoseiRiyosya.Text = "利用者負担"
        Me.lbl_HoseiRiyosya.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_HoseiRiyosya
        '
        Me.inm_HoseiRiyosya.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        ' 使用不可時 背景色
        Me.inm_HoseiRiyosya.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ' 使用不可時 文字色
        Me.inm_HoseiRiyosya.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField6.GroupSizes = New Integer() {3, 0}
        Me.inm_HoseiRiyosya.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField6})
        Me.inm_HoseiRiyosya.DropDown.AllowDrop = False
        Me.inm_HoseiRiyosya.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HoseiRiyosya.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HoseiRiyosya.Fields.IntegerPart.MaxDigits = 6
        Me.inm_HoseiRiyosya.Fields.IntegerPart.MinDigits = 1
        Me.inm_HoseiRiyosya.Fields.SignPrefix.NegativePattern = ""
        Me.inm_HoseiRiyosya.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_HoseiRiyosya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HoseiRiyosya.HighlightText = True
        Me.inm_HoseiRiyosya.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_HoseiRiyosya.Location = New System.Drawing.Point(460, 41)
        Me.inm_HoseiRiyosya.Name = "inm_HoseiRiyosya"
        Me.inm_HoseiRiyosya.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_HoseiRiyosya, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_HoseiRiyosya}, New String() {"SetZero"}))
        Me.inm_HoseiRiyosya.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton11})
        Me.inm_HoseiRiyosya.Size = New System.Drawing.Size(68, 20)
        Me.inm_HoseiRiyosya.TabIndex = 16
        ValueProcess6.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.SetZero
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HoseiRiyosya).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess6})
        NumberRange6.MaxValue = CType(999999, Decimal)
        NumberRange6.MinValue = CType(0, Decimal)
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HoseiRiyosya).AddRange(New Object() {NumberRange6})
        Me.inm_HoseiRiyosya.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton11
        '
        Me.DropDownButton11.Name = "DropDownButton11"
        Me.DropDownButton11.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Location = New System.Drawing.Point(382, 169)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Kakutei.TabIndex = 6
        Me.btn_Kakutei.Text = "確定"
        '
        'inm_HokenSeikyu
        '
        Me.inm_HokenSeikyu.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        ' 使用不可時 背景色
        Me.inm_HokenSeikyu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        ' 使用不可時 文字色
        Me.inm_HokenSeikyu.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField7.GroupSizes = New Integer() {3, 0}
        Me.inm_HokenSeikyu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField7})
        Me.inm_HokenSeikyu.DropDown.AllowDrop = False
        Me.inm_HokenSeikyu.Enabled = False
        Me.inm_HokenSeikyu.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HokenSeikyu.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HokenSeikyu.Fields.IntegerPart.MaxDigits = 6
        Me.inm_HokenSeikyu.Fields.IntegerPart.MinDigits = 1
        Me.inm_HokenSeikyu.Fields.SignPrefix.NegativePattern = ""
        Me.inm_HokenSeikyu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_HokenSeikyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HokenSeikyu.Location = New System.Drawing.Point(100, 41)
        Me.inm_HokenSeikyu.Name = "inm_HokenSeikyu"
        Me.inm_HokenSeikyu.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_HokenSeikyu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_HokenSeikyu}, New String() {"SetZero"}))
        Me.inm_HokenSeikyu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.inm_HokenSeikyu.Size = New System.Drawing.Size(68, 20)
        Me.inm_HokenSeikyu.TabIndex = 4
        Me.inm_HokenSeikyu.TabStop = False
        ValueProcess7.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.SetZero
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HokenSeikyu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess7})
        NumberRange7.MaxValue = CType(999999, Decimal)
        NumberRange7.MinValue = CType(0, Decimal)
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HokenSeikyu).AddRange(New Object() {NumberRange7})
        Me.inm_HokenSeikyu.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Enabled = False
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'inm_Hobetsu1
        '
        Me.inm_Hobetsu1.BackColor = System.Drawing.Color.White
        Me.inm_Hobetsu1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Hobetsu1.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_Hobetsu1.DisabledForeColor = System.Drawing.Color.Silver
        NumberIntegerPartDisplayField8.GroupSizes = New Integer() {3, 0}
        Me.inm_Hobetsu1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField8})
        Me.inm_Hobetsu1.DropDown.AllowDrop = False
        Me.inm_Hobetsu1.Enabled = False
        Me.inm_Hobetsu1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Hobetsu1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Hobetsu1.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Hobetsu1.Fields.IntegerPart.MinDigits = 1
        Me.inm_Hobetsu1.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Hobetsu1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_Hobetsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Hobetsu1.Location = New System.Drawing.Point(190, 41)
        Me.inm_Hobetsu1.Name = "inm_Hobetsu1"
        Me.inm_Hobetsu1.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Hobetsu1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Hobetsu1}, New String() {"SetZero"}))
        Me.inm_Hobetsu1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.inm_Hobetsu1.Size = New System.Drawing.Size(68, 20)
        Me.inm_Hobetsu1.TabIndex = 7
        Me.inm_Hobetsu1.TabStop = False
        ValueProcess8.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.SetZero
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Hobetsu1).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess8})
        NumberRange8.MaxValue = CType(999999, Decimal)
        NumberRange8.MinValue = CType(0, Decimal)
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Hobetsu1).AddRange(New Object() {NumberRange8})
        Me.inm_Hobetsu1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Enabled = False
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'inm_HiyoGaku
        '
        Me.inm_HiyoGaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_HiyoGaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HiyoGaku.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField9.GroupSizes = New Integer() {3, 0}
        Me.inm_HiyoGaku.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField9})
        Me.inm_HiyoGaku.DropDown.AllowDrop = False
        Me.inm_HiyoGaku.Enabled = False
        Me.inm_HiyoGaku.Fields.DecimalPart.MaxDigits = 0
        Me.inm_HiyoGaku.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_HiyoGaku.Fields.IntegerPart.MaxDigits = 6
        Me.inm_HiyoGaku.Fields.IntegerPart.MinDigits = 1
        Me.inm_HiyoGaku.Fields.SignPrefix.NegativePattern = ""
        Me.inm_HiyoGaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_HiyoGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HiyoGaku.Location = New System.Drawing.Point(10, 41)
        Me.inm_HiyoGaku.Name = "inm_HiyoGaku"
        Me.inm_HiyoGaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_HiyoGaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_HiyoGaku}, New String() {"SetZero"}))
        Me.inm_HiyoGaku.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.inm_HiyoGaku.Size = New System.Drawing.Size(68, 20)
        Me.inm_HiyoGaku.TabIndex = 1
        Me.inm_HiyoGaku.TabStop = False
        ValueProcess9.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.SetZero
        Me.GcNumberValidator1.GetValidateActions(Me.inm_HiyoGaku).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess9})
        NumberRange9.MaxValue = CType(999999, Decimal)
        NumberRange9.MinValue = CType(0, Decimal)
        Me.GcNumberValidator1.GetValidateItems(Me.inm_HiyoGaku).AddRange(New Object() {NumberRange9})
        Me.inm_HiyoGaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Enabled = False
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'inm_Hobetsu2
        '
        Me.inm_Hobetsu2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Hobetsu2.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_Hobetsu2.DisabledForeColor = System.Drawing.Color.Silver
        NumberIntegerPartDisplayField10.GroupSizes = New Integer() {3, 0}
        Me.inm_Hobetsu2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField10})
        Me.inm_Hobetsu2.DropDown.AllowDrop = False
        Me.inm_Hobetsu2.Enabled = False
        Me.inm_Hobetsu2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Hobetsu2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Hobetsu2.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Hobetsu2.Fields.IntegerPart.MinDigits = 1
        Me.inm_Hobetsu2.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Hobetsu2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_Hobetsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Hobetsu2.Location = New System.Drawing.Point(282, 41)
        Me.inm_Hobetsu2.Name = "inm_Hobetsu2"
        Me.inm_Hobetsu2.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Hobetsu2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Hobetsu2}, New String() {"SetZero"}))
        Me.inm_Hobetsu2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.inm_Hobetsu2.Size = New System.Drawing.Size(68, 20)
        Me.inm_Hobetsu2.TabIndex = 10
        Me.inm_Hobetsu2.TabStop = False
        ValueProcess10.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.SetZero
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Hobetsu2).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess10})
        NumberRange10.MaxValue = CType(999999, Decimal)
        NumberRange10.MinValue = CType(0, Decimal)
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Hobetsu2).AddRange(New Object() {NumberRange10})
        Me.inm_Hobetsu2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Enabled = False
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'inm_Hobetsu3
        '
        Me.inm_Hobetsu3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Hobetsu3.DisabledBackColor = System.Drawing.Color.Silver
        Me.inm_Hobetsu3.DisabledForeColor = System.Drawing.Color.Silver
        NumberIntegerPartDisplayField11.GroupSizes = New Integer() {3, 0}
        Me.inm_Hobetsu3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField11})
        Me.inm_Hobetsu3.DropDown.AllowDrop = False
        Me.inm_Hobetsu3.Enabled = False
        Me.inm_Hobetsu3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_Hobetsu3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_Hobetsu3.Fields.IntegerPart.MaxDigits = 6
        Me.inm_Hobetsu3.Fields.IntegerPart.MinDigits = 1
        Me.inm_Hobetsu3.Fields.SignPrefix.NegativePattern = ""
        Me.inm_Hobetsu3.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_Hobetsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Hobetsu3.Location = New System.Drawing.Point(372, 41)
        Me.inm_Hobetsu3.Name = "inm_Hobetsu3"
        Me.inm_Hobetsu3.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Hobetsu3, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Hobetsu3}, New String() {"SetZero"}))
        Me.inm_Hobetsu3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.inm_Hobetsu3.Size = New System.Drawing.Size(68, 20)
        Me.inm_Hobetsu3.TabIndex = 13
        Me.inm_Hobetsu3.TabStop = False
        ValueProcess11.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.SetZero
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Hobetsu3).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess11})
        NumberRange11.MaxValue = CType(999999, Decimal)
        NumberRange11.MinValue = CType(0, Decimal)
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Hobetsu3).AddRange(New Object() {NumberRange11})
        Me.inm_Hobetsu3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Enabled = False
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'inm_RiyosyaFtn
        '
        Me.inm_RiyosyaFtn.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_RiyosyaFtn.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_RiyosyaFtn.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField12.GroupSizes = New Integer() {3, 0}
        Me.inm_RiyosyaFtn.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField12})
        Me.inm_RiyosyaFtn.DropDown.AllowDrop = False
        Me.inm_RiyosyaFtn.Enabled = False
        Me.inm_RiyosyaFtn.Fields.DecimalPart.MaxDigits = 0
        Me.inm_RiyosyaFtn.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
        Me.inm_RiyosyaFtn.Fields.IntegerPart.MaxDigits = 6
        Me.inm_RiyosyaFtn.Fields.IntegerPart.MinDigits = 1
        Me.inm_RiyosyaFtn.Fields.SignPrefix.NegativePattern = ""
        Me.inm_RiyosyaFtn.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_RiyosyaFtn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_RiyosyaFtn.Location = New System.Drawing.Point(460, 41)
        Me.inm_RiyosyaFtn.Name = "inm_RiyosyaFtn"
        Me.inm_RiyosyaFtn.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_RiyosyaFtn, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_RiyosyaFtn}, New String() {"SetZero"}))
        Me.inm_RiyosyaFtn.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.inm_RiyosyaFtn.Size = New System.Drawing.Size(68, 20)
        Me.inm_RiyosyaFtn.TabIndex = 16
        Me.inm_RiyosyaFtn.TabStop = False
        ValueProcess12.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.SetZero
        Me.GcNumberValidator1.GetValidateActions(Me.inm_RiyosyaFtn).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess12})
        NumberRange12.MaxValue = CType(999999, Decimal)
        NumberRange12.MinValue = CType(0, Decimal)
        Me.GcNumberValidator1.GetValidateItems(Me.inm_RiyosyaFtn).AddRange(New Object() {NumberRange12})
        Me.inm_RiyosyaFtn.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Enabled = False
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'lbl_HiyoGaku
        '
        Me.lbl_HiyoGaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HiyoGaku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HiyoGaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HiyoGaku.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HiyoGaku.Location = New System.Drawing.Point(10, 20)
        Me.lbl_HiyoGaku.Name = "lbl_HiyoGaku"
        Me.lbl_HiyoGaku.Size = New System.Drawing.Size(68, 20)
        Me.lbl_HiyoGaku.TabIndex = 0
        Me.lbl_HiyoGaku.Text = "費用額"
        Me.lbl_HiyoGaku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_HokenSeikyu
        '
        Me.lbl_HokenSeikyu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HokenSeikyu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_HokenSeikyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HokenSeikyu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_HokenSeikyu.Location = New System.Drawing.Point(100, 20)
        Me.lbl_HokenSeikyu.Name = "lbl_HokenSeikyu"
        Me.lbl_HokenSeikyu.Size = New System.Drawing.Size(68, 20)
        Me.lbl_HokenSeikyu.TabIndex = 3
        Me.lbl_HokenSeikyu.Text = "保険請求額"
        Me.lbl_HokenSeikyu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo2
        '
        Me.lbl_Kigo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo2.Location = New System.Drawing.Point(172, 44)
        Me.lbl_Kigo2.Name = "lbl_Kigo2"
        Me.lbl_Kigo2.Size = New System.Drawing.Size(16, 12)
        Me.lbl_Kigo2.TabIndex = 5
        Me.lbl_Kigo2.Text = "＋"
        Me.lbl_Kigo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_AutoResult
        '
        Me.grp_AutoResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_AutoResult.Controls.Add(Me.lbl_Kigo2)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Kigo1)
        Me.grp_AutoResult.Controls.Add(Me.inm_HiyoGaku)
        Me.grp_AutoResult.Controls.Add(Me.lbl_HiyoGaku)
        Me.grp_AutoResult.Controls.Add(Me.inm_HokenSeikyu)
        Me.grp_AutoResult.Controls.Add(Me.lbl_HokenSeikyu)
        Me.grp_AutoResult.Controls.Add(Me.inm_Hobetsu1)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Hobetsu1)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Kigo3)
        Me.grp_AutoResult.Controls.Add(Me.inm_Hobetsu2)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Hobetsu2)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Kigo4)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Hobetsu3)
        Me.grp_AutoResult.Controls.Add(Me.inm_Hobetsu3)
        Me.grp_AutoResult.Controls.Add(Me.lbl_Kigo5)
        Me.grp_AutoResult.Controls.Add(Me.lbl_RiyosyaFtn)
        Me.grp_AutoResult.Controls.Add(Me.inm_RiyosyaFtn)
        Me.grp_AutoResult.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_AutoResult.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_AutoResult.Location = New System.Drawing.Point(8, 9)
        Me.grp_AutoResult.Name = "grp_AutoResult"
        Me.grp_AutoResult.Size = New System.Drawing.Size(538, 72)
        Me.grp_AutoResult.TabIndex = 4
        Me.grp_AutoResult.TabStop = False
        Me.grp_AutoResult.Text = "金額自動計算結果"
        '
        'lbl_Kigo1
        '
        Me.lbl_Kigo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo1.Location = New System.Drawing.Point(82, 43)
        Me.lbl_Kigo1.Name = "lbl_Kigo1"
        Me.lbl_Kigo1.Size = New System.Drawing.Size(14, 16)
        Me.lbl_Kigo1.TabIndex = 2
        Me.lbl_Kigo1.Text = "＝"
        Me.lbl_Kigo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Hobetsu1
        '
        Me.lbl_Hobetsu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hobetsu1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hobetsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hobetsu1.ForeColor = System.Drawing.Color.Black
        Me.lbl_Hobetsu1.Location = New System.Drawing.Point(190, 20)
        Me.lbl_Hobetsu1.Name = "lbl_Hobetsu1"
        Me.lbl_Hobetsu1.Size = New System.Drawing.Size(68, 20)
        Me.lbl_Hobetsu1.TabIndex = 6
        Me.lbl_Hobetsu1.Text = "法：10"
        Me.lbl_Hobetsu1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo3
        '
        Me.lbl_Kigo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo3.Location = New System.Drawing.Point(262, 44)
        Me.lbl_Kigo3.Name = "lbl_Kigo3"
        Me.lbl_Kigo3.Size = New System.Drawing.Size(16, 12)
        Me.lbl_Kigo3.TabIndex = 8
        Me.lbl_Kigo3.Text = "＋"
        Me.lbl_Kigo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Hobetsu2
        '
        Me.lbl_Hobetsu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hobetsu2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hobetsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hobetsu2.ForeColor = System.Drawing.Color.Black
        Me.lbl_Hobetsu2.Location = New System.Drawing.Point(282, 20)
        Me.lbl_Hobetsu2.Name = "lbl_Hobetsu2"
        Me.lbl_Hobetsu2.Size = New System.Drawing.Size(68, 20)
        Me.lbl_Hobetsu2.TabIndex = 9
        Me.lbl_Hobetsu2.Text = "法：21"
        Me.lbl_Hobetsu2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo4
        '
        Me.lbl_Kigo4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo4.Location = New System.Drawing.Point(354, 44)
        Me.lbl_Kigo4.Name = "lbl_Kigo4"
        Me.lbl_Kigo4.Size = New System.Drawing.Size(16, 12)
        Me.lbl_Kigo4.TabIndex = 11
        Me.lbl_Kigo4.Text = "＋"
        Me.lbl_Kigo4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Hobetsu3
        '
        Me.lbl_Hobetsu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hobetsu3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hobetsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hobetsu3.ForeColor = System.Drawing.Color.Black
        Me.lbl_Hobetsu3.Location = New System.Drawing.Point(372, 20)
        Me.lbl_Hobetsu3.Name = "lbl_Hobetsu3"
        Me.lbl_Hobetsu3.Size = New System.Drawing.Size(68, 20)
        Me.lbl_Hobetsu3.TabIndex = 12
        Me.lbl_Hobetsu3.Text = "法：12"
        Me.lbl_Hobetsu3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Kigo5
        '
        Me.lbl_Kigo5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigo5.Location = New System.Drawing.Point(444, 44)
        Me.lbl_Kigo5.Name = "lbl_Kigo5"
        Me.lbl_Kigo5.Size = New System.Drawing.Size(16, 12)
        Me.lbl_Kigo5.TabIndex = 14
        Me.lbl_Kigo5.Text = "＋"
        Me.lbl_Kigo5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_RiyosyaFtn
        '
        Me.lbl_RiyosyaFtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_RiyosyaFtn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_RiyosyaFtn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_RiyosyaFtn.ForeColor = System.Drawing.Color.Blue
        Me.lbl_RiyosyaFtn.Location = New System.Drawing.Point(460, 20)
        Me.lbl_RiyosyaFtn.Name = "lbl_RiyosyaFtn"
        Me.lbl_RiyosyaFtn.Size = New System.Drawing.Size(68, 20)
        Me.lbl_RiyosyaFtn.TabIndex = 15
        Me.lbl_RiyosyaFtn.Text = "利用者負担"
        Me.lbl_RiyosyaFtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Back
        '
        Me.btn_Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Back.Location = New System.Drawing.Point(466, 169)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(80, 25)
        Me.btn_Back.TabIndex = 7
        Me.btn_Back.Text = "キャンセル"
        '
        'KingakuHosei
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(555, 202)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_KingakuHoseiNaiyo)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.grp_AutoResult)
        Me.Controls.Add(Me.btn_Back)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KingakuHosei"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "特定入所者介護サービス費等 明細情報金額補正"
        CType(Me.inm_HoseiHobetsu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_HoseiHobetsu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_HoseiHiyoGaku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_KingakuHoseiNaiyo.ResumeLayout(False)
        CType(Me.inm_HoseiHokenSeikyu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_HoseiHobetsu3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_HoseiRiyosya, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_HokenSeikyu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Hobetsu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_HiyoGaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Hobetsu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Hobetsu3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_RiyosyaFtn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_AutoResult.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_HoseiHokenSeikyu As System.Windows.Forms.Label
    Friend WithEvents inm_HoseiHobetsu1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents lbl_HoseiHobetsu1 As System.Windows.Forms.Label
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Kigo8 As System.Windows.Forms.Label
    Friend WithEvents inm_HoseiHobetsu2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents lbl_Kigo6 As System.Windows.Forms.Label
    Friend WithEvents inm_HoseiHiyoGaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_KingakuHoseiNaiyo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kigo7 As System.Windows.Forms.Label
    Friend WithEvents lbl_HoseiHiyoGaku As System.Windows.Forms.Label
    Friend WithEvents inm_HoseiHokenSeikyu As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents lbl_HoseiHobetsu2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigo9 As System.Windows.Forms.Label
    Friend WithEvents lbl_HoseiHobetsu3 As System.Windows.Forms.Label
    Friend WithEvents inm_HoseiHobetsu3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Kigo10 As System.Windows.Forms.Label
    Friend WithEvents lbl_HoseiRiyosya As System.Windows.Forms.Label
    Friend WithEvents inm_HoseiRiyosya As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents inm_HokenSeikyu As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Hobetsu1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_HiyoGaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Hobetsu2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Hobetsu3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_RiyosyaFtn As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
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
End Class
End Namespace
