Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OfficeKijyunhiyougakuForm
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
        Me.components = New System.ComponentModel.Container
        Me.btn_Kakutei = New System.Windows.Forms.Button
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.inm_Syokuhigaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_UnitKoshitsugaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_JuuraigataKoshitsugaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_Tasyoshitsugaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_UnitJunKoshitsugaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_hiyou_shin1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_hiyou_shin2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_hiyou_shin3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.grp_SyokuhiKyojuhiKijungaku = New System.Windows.Forms.GroupBox
        Me.inm_kijyun_shin3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_shin3 = New System.Windows.Forms.Label
        Me.inm_kijyun_shin2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_shin2 = New System.Windows.Forms.Label
        Me.inm_kijyun_shin1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_shin1 = New System.Windows.Forms.Label
        Me.lbl_Kijun = New System.Windows.Forms.Label
        Me.lbl_Hiyou = New System.Windows.Forms.Label
        Me.lbl_SyokujiKyojuhi = New System.Windows.Forms.Label
        Me.inm_TasyoshitsuKijungaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_JuuraigataKoshitsuKijungaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_UnitJunKoshitsuKijungaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_SyokuhiKijungaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.inm_UnitKoshitsuKijungaku = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.lbl_Tasyoshitsu = New System.Windows.Forms.Label
        Me.lbl_KoshitsuJunKoshitsu = New System.Windows.Forms.Label
        Me.lbl_UnitKoshitsu = New System.Windows.Forms.Label
        Me.lbl_Syokuhi = New System.Windows.Forms.Label
        Me.lbl_UnitJunKositsu = New System.Windows.Forms.Label
        CType(Me.inm_Syokuhigaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_UnitKoshitsugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_JuuraigataKoshitsugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Tasyoshitsugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_UnitJunKoshitsugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_hiyou_shin1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_hiyou_shin2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_hiyou_shin3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_SyokuhiKyojuhiKijungaku.SuspendLayout()
        CType(Me.inm_kijyun_shin3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_kijyun_shin2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_kijyun_shin1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_TasyoshitsuKijungaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_JuuraigataKoshitsuKijungaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_UnitJunKoshitsuKijungaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_SyokuhiKijungaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_UnitKoshitsuKijungaku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Location = New System.Drawing.Point(51, 232)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Kakutei.TabIndex = 9
        Me.btn_Kakutei.Text = "確定"
        '
        'GcShortcut1
        '
        '
        'inm_Syokuhigaku
        '
        Me.inm_Syokuhigaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Syokuhigaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Syokuhigaku.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_Syokuhigaku.DropDown.AllowDrop = False
        Me.inm_Syokuhigaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Syokuhigaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_Syokuhigaku.Fields.IntegerPart.MinDigits = 1
        Me.inm_Syokuhigaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_Syokuhigaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Syokuhigaku.HighlightText = True
        Me.inm_Syokuhigaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Syokuhigaku.Location = New System.Drawing.Point(118, 37)
        Me.inm_Syokuhigaku.Name = "inm_Syokuhigaku"
        Me.inm_Syokuhigaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Syokuhigaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Syokuhigaku}, New String() {"SetZero"}))
        Me.inm_Syokuhigaku.Size = New System.Drawing.Size(37, 20)
        Me.inm_Syokuhigaku.TabIndex = 1
        Me.inm_Syokuhigaku.Value = Nothing
        Me.inm_Syokuhigaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_UnitKoshitsugaku
        '
        Me.inm_UnitKoshitsugaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_UnitKoshitsugaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_UnitKoshitsugaku.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_UnitKoshitsugaku.DropDown.AllowDrop = False
        Me.inm_UnitKoshitsugaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_UnitKoshitsugaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_UnitKoshitsugaku.Fields.IntegerPart.MinDigits = 1
        Me.inm_UnitKoshitsugaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_UnitKoshitsugaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_UnitKoshitsugaku.HighlightText = True
        Me.inm_UnitKoshitsugaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_UnitKoshitsugaku.Location = New System.Drawing.Point(118, 58)
        Me.inm_UnitKoshitsugaku.Name = "inm_UnitKoshitsugaku"
        Me.inm_UnitKoshitsugaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_UnitKoshitsugaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_UnitKoshitsugaku}, New String() {"SetZero"}))
        Me.inm_UnitKoshitsugaku.Size = New System.Drawing.Size(37, 20)
        Me.inm_UnitKoshitsugaku.TabIndex = 2
        Me.inm_UnitKoshitsugaku.Value = Nothing
        Me.inm_UnitKoshitsugaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_JuuraigataKoshitsugaku
        '
        Me.inm_JuuraigataKoshitsugaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_JuuraigataKoshitsugaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_JuuraigataKoshitsugaku.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_JuuraigataKoshitsugaku.DropDown.AllowDrop = False
        Me.inm_JuuraigataKoshitsugaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_JuuraigataKoshitsugaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_JuuraigataKoshitsugaku.Fields.IntegerPart.MinDigits = 1
        Me.inm_JuuraigataKoshitsugaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_JuuraigataKoshitsugaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_JuuraigataKoshitsugaku.HighlightText = True
        Me.inm_JuuraigataKoshitsugaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_JuuraigataKoshitsugaku.Location = New System.Drawing.Point(118, 100)
        Me.inm_JuuraigataKoshitsugaku.Name = "inm_JuuraigataKoshitsugaku"
        Me.inm_JuuraigataKoshitsugaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_JuuraigataKoshitsugaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_JuuraigataKoshitsugaku}, New String() {"SetZero"}))
        Me.inm_JuuraigataKoshitsugaku.Size = New System.Drawing.Size(37, 20)
        Me.inm_JuuraigataKoshitsugaku.TabIndex = 4
        Me.inm_JuuraigataKoshitsugaku.Value = Nothing
        Me.inm_JuuraigataKoshitsugaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_Tasyoshitsugaku
        '
        Me.inm_Tasyoshitsugaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Tasyoshitsugaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tasyoshitsugaku.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_Tasyoshitsugaku.DropDown.AllowDrop = False
        Me.inm_Tasyoshitsugaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Tasyoshitsugaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_Tasyoshitsugaku.Fields.IntegerPart.MinDigits = 1
        Me.inm_Tasyoshitsugaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_Tasyoshitsugaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Tasyoshitsugaku.HighlightText = True
        Me.inm_Tasyoshitsugaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Tasyoshitsugaku.Location = New System.Drawing.Point(118, 121)
        Me.inm_Tasyoshitsugaku.Name = "inm_Tasyoshitsugaku"
        Me.inm_Tasyoshitsugaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Tasyoshitsugaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Tasyoshitsugaku}, New String() {"SetZero"}))
        Me.inm_Tasyoshitsugaku.Size = New System.Drawing.Size(37, 20)
        Me.inm_Tasyoshitsugaku.TabIndex = 5
        Me.inm_Tasyoshitsugaku.Value = Nothing
        Me.inm_Tasyoshitsugaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_UnitJunKoshitsugaku
        '
        Me.inm_UnitJunKoshitsugaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_UnitJunKoshitsugaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_UnitJunKoshitsugaku.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_UnitJunKoshitsugaku.DropDown.AllowDrop = False
        Me.inm_UnitJunKoshitsugaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_UnitJunKoshitsugaku.Fields.IntegerPart.MaxDigits = 4
        Me.inm_UnitJunKoshitsugaku.Fields.IntegerPart.MinDigits = 1
        Me.inm_UnitJunKoshitsugaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_UnitJunKoshitsugaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_UnitJunKoshitsugaku.HighlightText = True
        Me.inm_UnitJunKoshitsugaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_UnitJunKoshitsugaku.Location = New System.Drawing.Point(118, 79)
        Me.inm_UnitJunKoshitsugaku.Name = "inm_UnitJunKoshitsugaku"
        Me.inm_UnitJunKoshitsugaku.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_UnitJunKoshitsugaku, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_UnitJunKoshitsugaku}, New String() {"SetZero"}))
        Me.inm_UnitJunKoshitsugaku.Size = New System.Drawing.Size(37, 20)
        Me.inm_UnitJunKoshitsugaku.TabIndex = 3
        Me.inm_UnitJunKoshitsugaku.Value = Nothing
        Me.inm_UnitJunKoshitsugaku.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'inm_hiyou_shin1
        '
        Me.inm_hiyou_shin1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_hiyou_shin1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_hiyou_shin1.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_hiyou_shin1.DropDown.AllowDrop = False
        Me.inm_hiyou_shin1.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_hiyou_shin1.Fields.IntegerPart.MaxDigits = 4
        Me.inm_hiyou_shin1.Fields.IntegerPart.MinDigits = 1
        Me.inm_hiyou_shin1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_hiyou_shin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_hiyou_shin1.HighlightText = True
        Me.inm_hiyou_shin1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_hiyou_shin1.Location = New System.Drawing.Point(118, 142)
        Me.inm_hiyou_shin1.Name = "inm_hiyou_shin1"
        Me.inm_hiyou_shin1.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_hiyou_shin1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_hiyou_shin1}, New String() {"SetZero"}))
        Me.inm_hiyou_shin1.Size = New System.Drawing.Size(37, 20)
        Me.inm_hiyou_shin1.TabIndex = 6
        Me.inm_hiyou_shin1.Value = Nothing
        Me.inm_hiyou_shin1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        Me.inm_hiyou_shin1.Visible = False
        '
        'inm_hiyou_shin2
        '
        Me.inm_hiyou_shin2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_hiyou_shin2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_hiyou_shin2.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_hiyou_shin2.DropDown.AllowDrop = False
        Me.inm_hiyou_shin2.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_hiyou_shin2.Fields.IntegerPart.MaxDigits = 4
        Me.inm_hiyou_shin2.Fields.IntegerPart.MinDigits = 1
        Me.inm_hiyou_shin2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_hiyou_shin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_hiyou_shin2.HighlightText = True
        Me.inm_hiyou_shin2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_hiyou_shin2.Location = New System.Drawing.Point(118, 163)
        Me.inm_hiyou_shin2.Name = "inm_hiyou_shin2"
        Me.inm_hiyou_shin2.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_hiyou_shin2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_hiyou_shin2}, New String() {"SetZero"}))
        Me.inm_hiyou_shin2.Size = New System.Drawing.Size(37, 20)
        Me.inm_hiyou_shin2.TabIndex = 7
        Me.inm_hiyou_shin2.Value = Nothing
        Me.inm_hiyou_shin2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        Me.inm_hiyou_shin2.Visible = False
        '
        'inm_hiyou_shin3
        '
        Me.inm_hiyou_shin3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_hiyou_shin3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_hiyou_shin3.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_hiyou_shin3.DropDown.AllowDrop = False
        Me.inm_hiyou_shin3.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_hiyou_shin3.Fields.IntegerPart.MaxDigits = 4
        Me.inm_hiyou_shin3.Fields.IntegerPart.MinDigits = 1
        Me.inm_hiyou_shin3.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_hiyou_shin3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_hiyou_shin3.HighlightText = True
        Me.inm_hiyou_shin3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_hiyou_shin3.Location = New System.Drawing.Point(118, 184)
        Me.inm_hiyou_shin3.Name = "inm_hiyou_shin3"
        Me.inm_hiyou_shin3.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_hiyou_shin3, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_hiyou_shin3}, New String() {"SetZero"}))
        Me.inm_hiyou_shin3.Size = New System.Drawing.Size(37, 20)
        Me.inm_hiyou_shin3.TabIndex = 8
        Me.inm_hiyou_shin3.Value = Nothing
        Me.inm_hiyou_shin3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        Me.inm_hiyou_shin3.Visible = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(136, 232)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 25)
        Me.btn_Cancel.TabIndex = 10
        Me.btn_Cancel.Text = "キャンセル"
        '
        'grp_SyokuhiKyojuhiKijungaku
        '
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_kijyun_shin3)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_shin3)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_hiyou_shin3)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_kijyun_shin2)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_shin2)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_hiyou_shin2)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_kijyun_shin1)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_shin1)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_hiyou_shin1)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.lbl_Kijun)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.lbl_Hiyou)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.lbl_SyokujiKyojuhi)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_TasyoshitsuKijungaku)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_JuuraigataKoshitsuKijungaku)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_UnitJunKoshitsuKijungaku)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_SyokuhiKijungaku)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_UnitKoshitsuKijungaku)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_Syokuhigaku)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.lbl_Tasyoshitsu)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.lbl_KoshitsuJunKoshitsu)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.lbl_UnitKoshitsu)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.lbl_Syokuhi)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_UnitKoshitsugaku)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_JuuraigataKoshitsugaku)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_Tasyoshitsugaku)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.lbl_UnitJunKositsu)
        Me.grp_SyokuhiKyojuhiKijungaku.Controls.Add(Me.inm_UnitJunKoshitsugaku)
        Me.grp_SyokuhiKyojuhiKijungaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_SyokuhiKyojuhiKijungaku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_SyokuhiKyojuhiKijungaku.Location = New System.Drawing.Point(9, 12)
        Me.grp_SyokuhiKyojuhiKijungaku.Name = "grp_SyokuhiKyojuhiKijungaku"
        Me.grp_SyokuhiKyojuhiKijungaku.Size = New System.Drawing.Size(204, 215)
        Me.grp_SyokuhiKyojuhiKijungaku.TabIndex = 15
        Me.grp_SyokuhiKyojuhiKijungaku.TabStop = False
        Me.grp_SyokuhiKyojuhiKijungaku.Text = "基準費用額"
        '
        'inm_kijyun_shin3
        '
        Me.inm_kijyun_shin3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_kijyun_shin3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_kijyun_shin3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_kijyun_shin3.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_kijyun_shin3.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_kijyun_shin3.Enabled = False
        Me.inm_kijyun_shin3.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_kijyun_shin3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_kijyun_shin3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_kijyun_shin3.Location = New System.Drawing.Point(156, 184)
        Me.inm_kijyun_shin3.Name = "inm_kijyun_shin3"
        Me.inm_kijyun_shin3.ReadOnly = True
        Me.inm_kijyun_shin3.Size = New System.Drawing.Size(37, 20)
        Me.inm_kijyun_shin3.TabIndex = 26
        Me.inm_kijyun_shin3.TabStop = False
        Me.inm_kijyun_shin3.Value = Nothing
        Me.inm_kijyun_shin3.Visible = False
        '
        'inm_shin3
        '
        Me.inm_shin3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.inm_shin3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.inm_shin3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_shin3.ForeColor = System.Drawing.Color.Blue
        Me.inm_shin3.Location = New System.Drawing.Point(12, 184)
        Me.inm_shin3.Name = "inm_shin3"
        Me.inm_shin3.Size = New System.Drawing.Size(106, 20)
        Me.inm_shin3.TabIndex = 24
        Me.inm_shin3.Text = "新３"
        Me.inm_shin3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.inm_shin3.Visible = False
        '
        'inm_kijyun_shin2
        '
        Me.inm_kijyun_shin2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_kijyun_shin2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_kijyun_shin2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_kijyun_shin2.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_kijyun_shin2.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_kijyun_shin2.Enabled = False
        Me.inm_kijyun_shin2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_kijyun_shin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_kijyun_shin2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_kijyun_shin2.Location = New System.Drawing.Point(156, 163)
        Me.inm_kijyun_shin2.Name = "inm_kijyun_shin2"
        Me.inm_kijyun_shin2.ReadOnly = True
        Me.inm_kijyun_shin2.Size = New System.Drawing.Size(37, 20)
        Me.inm_kijyun_shin2.TabIndex = 23
        Me.inm_kijyun_shin2.TabStop = False
        Me.inm_kijyun_shin2.Value = Nothing
        Me.inm_kijyun_shin2.Visible = False
        '
        'inm_shin2
        '
        Me.inm_shin2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.inm_shin2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.inm_shin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_shin2.ForeColor = System.Drawing.Color.Blue
        Me.inm_shin2.Location = New System.Drawing.Point(12, 163)
        Me.inm_shin2.Name = "inm_shin2"
        Me.inm_shin2.Size = New System.Drawing.Size(106, 20)
        Me.inm_shin2.TabIndex = 21
        Me.inm_shin2.Text = "新２"
        Me.inm_shin2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.inm_shin2.Visible = False
        '
        'inm_kijyun_shin1
        '
        Me.inm_kijyun_shin1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_kijyun_shin1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_kijyun_shin1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_kijyun_shin1.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_kijyun_shin1.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_kijyun_shin1.Enabled = False
        Me.inm_kijyun_shin1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_kijyun_shin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_kijyun_shin1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_kijyun_shin1.Location = New System.Drawing.Point(156, 142)
        Me.inm_kijyun_shin1.Name = "inm_kijyun_shin1"
        Me.inm_kijyun_shin1.ReadOnly = True
        Me.inm_kijyun_shin1.Size = New System.Drawing.Size(37, 20)
        Me.inm_kijyun_shin1.TabIndex = 20
        Me.inm_kijyun_shin1.TabStop = False
        Me.inm_kijyun_shin1.Value = Nothing
        Me.inm_kijyun_shin1.Visible = False
        '
        'inm_shin1
        '
        Me.inm_shin1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.inm_shin1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.inm_shin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_shin1.ForeColor = System.Drawing.Color.Blue
        Me.inm_shin1.Location = New System.Drawing.Point(12, 142)
        Me.inm_shin1.Name = "inm_shin1"
        Me.inm_shin1.Size = New System.Drawing.Size(106, 20)
        Me.inm_shin1.TabIndex = 18
        Me.inm_shin1.Text = "新１"
        Me.inm_shin1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.inm_shin1.Visible = False
        '
        'lbl_Kijun
        '
        Me.lbl_Kijun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kijun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kijun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kijun.Location = New System.Drawing.Point(156, 16)
        Me.lbl_Kijun.Name = "lbl_Kijun"
        Me.lbl_Kijun.Size = New System.Drawing.Size(37, 20)
        Me.lbl_Kijun.TabIndex = 2
        Me.lbl_Kijun.Text = "基準"
        Me.lbl_Kijun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Hiyou
        '
        Me.lbl_Hiyou.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hiyou.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hiyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hiyou.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Hiyou.Location = New System.Drawing.Point(118, 16)
        Me.lbl_Hiyou.Name = "lbl_Hiyou"
        Me.lbl_Hiyou.Size = New System.Drawing.Size(37, 20)
        Me.lbl_Hiyou.TabIndex = 1
        Me.lbl_Hiyou.Text = "費用"
        Me.lbl_Hiyou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_SyokujiKyojuhi
        '
        Me.lbl_SyokujiKyojuhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SyokujiKyojuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SyokujiKyojuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SyokujiKyojuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SyokujiKyojuhi.Location = New System.Drawing.Point(12, 16)
        Me.lbl_SyokujiKyojuhi.Name = "lbl_SyokujiKyojuhi"
        Me.lbl_SyokujiKyojuhi.Size = New System.Drawing.Size(106, 20)
        Me.lbl_SyokujiKyojuhi.TabIndex = 0
        Me.lbl_SyokujiKyojuhi.Text = "食費・居住費"
        Me.lbl_SyokujiKyojuhi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inm_TasyoshitsuKijungaku
        '
        Me.inm_TasyoshitsuKijungaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TasyoshitsuKijungaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_TasyoshitsuKijungaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TasyoshitsuKijungaku.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_TasyoshitsuKijungaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TasyoshitsuKijungaku.Enabled = False
        Me.inm_TasyoshitsuKijungaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_TasyoshitsuKijungaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_TasyoshitsuKijungaku.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_TasyoshitsuKijungaku.Location = New System.Drawing.Point(156, 121)
        Me.inm_TasyoshitsuKijungaku.Name = "inm_TasyoshitsuKijungaku"
        Me.inm_TasyoshitsuKijungaku.ReadOnly = True
        Me.inm_TasyoshitsuKijungaku.Size = New System.Drawing.Size(37, 20)
        Me.inm_TasyoshitsuKijungaku.TabIndex = 17
        Me.inm_TasyoshitsuKijungaku.TabStop = False
        Me.inm_TasyoshitsuKijungaku.Value = Nothing
        '
        'inm_JuuraigataKoshitsuKijungaku
        '
        Me.inm_JuuraigataKoshitsuKijungaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_JuuraigataKoshitsuKijungaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_JuuraigataKoshitsuKijungaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_JuuraigataKoshitsuKijungaku.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_JuuraigataKoshitsuKijungaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_JuuraigataKoshitsuKijungaku.Enabled = False
        Me.inm_JuuraigataKoshitsuKijungaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_JuuraigataKoshitsuKijungaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_JuuraigataKoshitsuKijungaku.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_JuuraigataKoshitsuKijungaku.Location = New System.Drawing.Point(156, 100)
        Me.inm_JuuraigataKoshitsuKijungaku.Name = "inm_JuuraigataKoshitsuKijungaku"
        Me.inm_JuuraigataKoshitsuKijungaku.ReadOnly = True
        Me.inm_JuuraigataKoshitsuKijungaku.Size = New System.Drawing.Size(37, 20)
        Me.inm_JuuraigataKoshitsuKijungaku.TabIndex = 14
        Me.inm_JuuraigataKoshitsuKijungaku.TabStop = False
        Me.inm_JuuraigataKoshitsuKijungaku.Value = Nothing
        '
        'inm_UnitJunKoshitsuKijungaku
        '
        Me.inm_UnitJunKoshitsuKijungaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_UnitJunKoshitsuKijungaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_UnitJunKoshitsuKijungaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_UnitJunKoshitsuKijungaku.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_UnitJunKoshitsuKijungaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_UnitJunKoshitsuKijungaku.Enabled = False
        Me.inm_UnitJunKoshitsuKijungaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_UnitJunKoshitsuKijungaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_UnitJunKoshitsuKijungaku.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_UnitJunKoshitsuKijungaku.Location = New System.Drawing.Point(156, 79)
        Me.inm_UnitJunKoshitsuKijungaku.Name = "inm_UnitJunKoshitsuKijungaku"
        Me.inm_UnitJunKoshitsuKijungaku.ReadOnly = True
        Me.inm_UnitJunKoshitsuKijungaku.Size = New System.Drawing.Size(37, 20)
        Me.inm_UnitJunKoshitsuKijungaku.TabIndex = 11
        Me.inm_UnitJunKoshitsuKijungaku.TabStop = False
        Me.inm_UnitJunKoshitsuKijungaku.Value = Nothing
        '
        'inm_SyokuhiKijungaku
        '
        Me.inm_SyokuhiKijungaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_SyokuhiKijungaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_SyokuhiKijungaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_SyokuhiKijungaku.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_SyokuhiKijungaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_SyokuhiKijungaku.Enabled = False
        Me.inm_SyokuhiKijungaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_SyokuhiKijungaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_SyokuhiKijungaku.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_SyokuhiKijungaku.Location = New System.Drawing.Point(156, 37)
        Me.inm_SyokuhiKijungaku.Name = "inm_SyokuhiKijungaku"
        Me.inm_SyokuhiKijungaku.ReadOnly = True
        Me.inm_SyokuhiKijungaku.Size = New System.Drawing.Size(37, 20)
        Me.inm_SyokuhiKijungaku.TabIndex = 5
        Me.inm_SyokuhiKijungaku.TabStop = False
        Me.inm_SyokuhiKijungaku.Value = Nothing
        '
        'inm_UnitKoshitsuKijungaku
        '
        Me.inm_UnitKoshitsuKijungaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_UnitKoshitsuKijungaku.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_UnitKoshitsuKijungaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_UnitKoshitsuKijungaku.DisabledForeColor = System.Drawing.Color.Black
        Me.inm_UnitKoshitsuKijungaku.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_UnitKoshitsuKijungaku.Enabled = False
        Me.inm_UnitKoshitsuKijungaku.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.inm_UnitKoshitsuKijungaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_UnitKoshitsuKijungaku.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_UnitKoshitsuKijungaku.Location = New System.Drawing.Point(156, 58)
        Me.inm_UnitKoshitsuKijungaku.Name = "inm_UnitKoshitsuKijungaku"
        Me.inm_UnitKoshitsuKijungaku.ReadOnly = True
        Me.inm_UnitKoshitsuKijungaku.Size = New System.Drawing.Size(37, 20)
        Me.inm_UnitKoshitsuKijungaku.TabIndex = 8
        Me.inm_UnitKoshitsuKijungaku.TabStop = False
        Me.inm_UnitKoshitsuKijungaku.Value = Nothing
        '
        'lbl_Tasyoshitsu
        '
        Me.lbl_Tasyoshitsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tasyoshitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tasyoshitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Tasyoshitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tasyoshitsu.Location = New System.Drawing.Point(12, 121)
        Me.lbl_Tasyoshitsu.Name = "lbl_Tasyoshitsu"
        Me.lbl_Tasyoshitsu.Size = New System.Drawing.Size(106, 20)
        Me.lbl_Tasyoshitsu.TabIndex = 15
        Me.lbl_Tasyoshitsu.Text = "多床室"
        Me.lbl_Tasyoshitsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KoshitsuJunKoshitsu
        '
        Me.lbl_KoshitsuJunKoshitsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KoshitsuJunKoshitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KoshitsuJunKoshitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KoshitsuJunKoshitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KoshitsuJunKoshitsu.Location = New System.Drawing.Point(12, 100)
        Me.lbl_KoshitsuJunKoshitsu.Name = "lbl_KoshitsuJunKoshitsu"
        Me.lbl_KoshitsuJunKoshitsu.Size = New System.Drawing.Size(106, 20)
        Me.lbl_KoshitsuJunKoshitsu.TabIndex = 12
        Me.lbl_KoshitsuJunKoshitsu.Text = "従来型個室"
        Me.lbl_KoshitsuJunKoshitsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UnitKoshitsu
        '
        Me.lbl_UnitKoshitsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UnitKoshitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UnitKoshitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UnitKoshitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UnitKoshitsu.Location = New System.Drawing.Point(12, 58)
        Me.lbl_UnitKoshitsu.Name = "lbl_UnitKoshitsu"
        Me.lbl_UnitKoshitsu.Size = New System.Drawing.Size(106, 20)
        Me.lbl_UnitKoshitsu.TabIndex = 6
        Me.lbl_UnitKoshitsu.Text = "ユニット型個室"
        Me.lbl_UnitKoshitsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Syokuhi
        '
        Me.lbl_Syokuhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Syokuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Syokuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Syokuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Syokuhi.Location = New System.Drawing.Point(12, 37)
        Me.lbl_Syokuhi.Name = "lbl_Syokuhi"
        Me.lbl_Syokuhi.Size = New System.Drawing.Size(106, 20)
        Me.lbl_Syokuhi.TabIndex = 3
        Me.lbl_Syokuhi.Text = "食費"
        Me.lbl_Syokuhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UnitJunKositsu
        '
        Me.lbl_UnitJunKositsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UnitJunKositsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UnitJunKositsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UnitJunKositsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UnitJunKositsu.Location = New System.Drawing.Point(12, 79)
        Me.lbl_UnitJunKositsu.Name = "lbl_UnitJunKositsu"
        Me.lbl_UnitJunKositsu.Size = New System.Drawing.Size(106, 20)
        Me.lbl_UnitJunKositsu.TabIndex = 9
        Me.lbl_UnitJunKositsu.Text = "ユニット型準個室"
        Me.lbl_UnitJunKositsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OfficeKijyunhiyougakuForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(222, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_SyokuhiKyojuhiKijungaku)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OfficeKijyunhiyougakuForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "基準費用額設定"
        CType(Me.inm_Syokuhigaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_UnitKoshitsugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_JuuraigataKoshitsugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Tasyoshitsugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_UnitJunKoshitsugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_hiyou_shin1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_hiyou_shin2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_hiyou_shin3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_SyokuhiKyojuhiKijungaku.ResumeLayout(False)
        CType(Me.inm_kijyun_shin3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_kijyun_shin2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_kijyun_shin1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_TasyoshitsuKijungaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_JuuraigataKoshitsuKijungaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_UnitJunKoshitsuKijungaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_SyokuhiKijungaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_UnitKoshitsuKijungaku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents grp_SyokuhiKyojuhiKijungaku As System.Windows.Forms.GroupBox
    Friend WithEvents inm_kijyun_shin3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_shin3 As System.Windows.Forms.Label
    Friend WithEvents inm_hiyou_shin3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_kijyun_shin2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_shin2 As System.Windows.Forms.Label
    Friend WithEvents inm_hiyou_shin2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_kijyun_shin1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_shin1 As System.Windows.Forms.Label
    Friend WithEvents inm_hiyou_shin1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents lbl_Kijun As System.Windows.Forms.Label
    Friend WithEvents lbl_Hiyou As System.Windows.Forms.Label
    Friend WithEvents lbl_SyokujiKyojuhi As System.Windows.Forms.Label
    Friend WithEvents inm_TasyoshitsuKijungaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_JuuraigataKoshitsuKijungaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_UnitJunKoshitsuKijungaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_SyokuhiKijungaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_UnitKoshitsuKijungaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_Syokuhigaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents lbl_Tasyoshitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_KoshitsuJunKoshitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_UnitKoshitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_Syokuhi As System.Windows.Forms.Label
    Friend WithEvents inm_UnitKoshitsugaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_JuuraigataKoshitsugaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_Tasyoshitsugaku As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents lbl_UnitJunKositsu As System.Windows.Forms.Label
    Friend WithEvents inm_UnitJunKoshitsugaku As GrapeCity.Win.Editors.GcNumber
End Class
End Namespace
