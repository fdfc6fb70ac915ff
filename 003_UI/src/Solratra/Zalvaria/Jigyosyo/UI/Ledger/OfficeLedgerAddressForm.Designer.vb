Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OfficeLedgerAddressForm
    Inherits System.Windows.Forms.Form

    'Form はコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim MaskLiteralField2 As GrapeCity.Win.Editors.Fields.MaskLiteralField = New GrapeCity.Win.Editors.Fields.MaskLiteralField()
        Dim MaskPatternField1 As GrapeCity.Win.Editors.Fields.MaskPatternField = New GrapeCity.Win.Editors.Fields.MaskPatternField()
        Dim MaskPatternField2 As GrapeCity.Win.Editors.Fields.MaskPatternField = New GrapeCity.Win.Editors.Fields.MaskPatternField()
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Kigou1 = New System.Windows.Forms.Label()
        Me.ied_Bangou1 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Bangou2 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Kihou2 = New System.Windows.Forms.Label()
        Me.ied_Bangou3 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ims_YubinNo = New GrapeCity.Win.Editors.GcMask(Me.components)
        Me.lbl_Fax = New System.Windows.Forms.Label()
        Me.lbl_Tel = New System.Windows.Forms.Label()
        Me.ied_Bangou4 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.ied_Bangou5 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Bangou6 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_Shozaichi2 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.ied_Shozaichi1 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.grp_Address = New System.Windows.Forms.GroupBox()
        Me.lbl_Kigou4 = New System.Windows.Forms.Label()
        Me.lbl_Adress = New System.Windows.Forms.Label()
        Me.lbl_Yubin = New System.Windows.Forms.Label()
        Me.lbl_Kigou3 = New System.Windows.Forms.Label()
        CType(Me.ied_Bangou1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Bangou2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Bangou3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ims_YubinNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Bangou4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Bangou5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Bangou6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Shozaichi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Shozaichi1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Address.SuspendLayout()
        Me.SuspendLayout()
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_Kigou1
        '
        Me.lbl_Kigou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigou1.Location = New System.Drawing.Point(115, 85)
        Me.lbl_Kigou1.Name = "lbl_Kigou1"
        Me.lbl_Kigou1.Size = New System.Drawing.Size(8, 18)
        Me.lbl_Kigou1.TabIndex = 7
        Me.lbl_Kigou1.Text = "-"
        Me.lbl_Kigou1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_Bangou1
        '
        Me.ied_Bangou1.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Bangou1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou1.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Bangou1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Bangou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou1.Format = "9"
        Me.ied_Bangou1.HighlightText = True
        Me.ied_Bangou1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_Bangou1.Location = New System.Drawing.Point(81, 83)
        Me.ied_Bangou1.MaxLength = 4
        Me.ied_Bangou1.Name = "ied_Bangou1"
        Me.GcShortcut1.SetShortcuts(Me.ied_Bangou1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Bangou1}, New String() {"ShortcutClear"}))
        Me.ied_Bangou1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.ied_Bangou1.Size = New System.Drawing.Size(32, 20)
        Me.ied_Bangou1.TabIndex = 6
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_Bangou2
        '
        Me.ied_Bangou2.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Bangou2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou2.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Bangou2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Bangou2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou2.Format = "9"
        Me.ied_Bangou2.HighlightText = True
        Me.ied_Bangou2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_Bangou2.Location = New System.Drawing.Point(125, 83)
        Me.ied_Bangou2.MaxLength = 4
        Me.ied_Bangou2.Name = "ied_Bangou2"
        Me.GcShortcut1.SetShortcuts(Me.ied_Bangou2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Bangou2}, New String() {"ShortcutClear"}))
        Me.ied_Bangou2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.ied_Bangou2.Size = New System.Drawing.Size(32, 20)
        Me.ied_Bangou2.TabIndex = 8
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'lbl_Kihou2
        '
        Me.lbl_Kihou2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kihou2.Location = New System.Drawing.Point(159, 85)
        Me.lbl_Kihou2.Name = "lbl_Kihou2"
        Me.lbl_Kihou2.Size = New System.Drawing.Size(8, 18)
        Me.lbl_Kihou2.TabIndex = 9
        Me.lbl_Kihou2.Text = "-"
        Me.lbl_Kihou2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_Bangou3
        '
        Me.ied_Bangou3.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Bangou3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou3.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Bangou3.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Bangou3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou3.Format = "9"
        Me.ied_Bangou3.HighlightText = True
        Me.ied_Bangou3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_Bangou3.Location = New System.Drawing.Point(169, 83)
        Me.ied_Bangou3.MaxLength = 4
        Me.ied_Bangou3.Name = "ied_Bangou3"
        Me.GcShortcut1.SetShortcuts(Me.ied_Bangou3, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Bangou3}, New String() {"ShortcutClear"}))
        Me.ied_Bangou3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.ied_Bangou3.Size = New System.Drawing.Size(32, 20)
        Me.ied_Bangou3.TabIndex = 10
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ims_YubinNo
        '
        Me.ims_YubinNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ims_YubinNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ims_YubinNo.DisabledForeColor = System.Drawing.Color.Black
        MaskPatternField1.MaxLength = 3
        MaskPatternField1.MinLength = 3
        MaskPatternField1.Pattern = "\D"
        MaskLiteralField2.Text = "-"
        MaskPatternField2.MaxLength = 4
        MaskPatternField2.MinLength = 4
        MaskPatternField2.Pattern = "\D"
        Me.ims_YubinNo.Fields.AddRange(New GrapeCity.Win.Editors.Fields.MaskField() {MaskPatternField1, MaskLiteralField2, MaskPatternField2})
        Me.ims_YubinNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ims_YubinNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ims_YubinNo.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.ims_YubinNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ims_YubinNo.Location = New System.Drawing.Point(81, 20)
        Me.ims_YubinNo.Name = "ims_YubinNo"
        Me.GcShortcut1.SetShortcuts(Me.ims_YubinNo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ims_YubinNo}, New String() {"ShortcutClear"}))
        Me.ims_YubinNo.Size = New System.Drawing.Size(56, 20)
        Me.ims_YubinNo.TabIndex = 1
        '
        'lbl_Fax
        '
        Me.lbl_Fax.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Fax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Fax.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Fax.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Fax.Location = New System.Drawing.Point(204, 83)
        Me.lbl_Fax.Name = "lbl_Fax"
        Me.lbl_Fax.Size = New System.Drawing.Size(70, 20)
        Me.lbl_Fax.TabIndex = 11
        Me.lbl_Fax.Text = "FAX番号"
        Me.lbl_Fax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Tel
        '
        Me.lbl_Tel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Tel.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tel.Location = New System.Drawing.Point(10, 83)
        Me.lbl_Tel.Name = "lbl_Tel"
        Me.lbl_Tel.Size = New System.Drawing.Size(70, 20)
        Me.lbl_Tel.TabIndex = 5
        Me.lbl_Tel.Text = "電話番号"
        Me.lbl_Tel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_Bangou4
        '
        Me.ied_Bangou4.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Bangou4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou4.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Bangou4.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Bangou4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou4.Format = "9"
        Me.ied_Bangou4.HighlightText = True
        Me.ied_Bangou4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_Bangou4.Location = New System.Drawing.Point(275, 83)
        Me.ied_Bangou4.MaxLength = 4
        Me.ied_Bangou4.Name = "ied_Bangou4"
        Me.GcShortcut1.SetShortcuts(Me.ied_Bangou4, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Bangou4}, New String() {"ShortcutClear"}))
        Me.ied_Bangou4.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.ied_Bangou4.Size = New System.Drawing.Size(32, 20)
        Me.ied_Bangou4.TabIndex = 12
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Location = New System.Drawing.Point(298, 138)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Kakutei.TabIndex = 4
        Me.btn_Kakutei.Text = "確定"
        '
        'ied_Bangou5
        '
        Me.ied_Bangou5.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Bangou5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou5.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Bangou5.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Bangou5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou5.Format = "9"
        Me.ied_Bangou5.HighlightText = True
        Me.ied_Bangou5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_Bangou5.Location = New System.Drawing.Point(319, 83)
        Me.ied_Bangou5.MaxLength = 4
        Me.ied_Bangou5.Name = "ied_Bangou5"
        Me.GcShortcut1.SetShortcuts(Me.ied_Bangou5, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Bangou5}, New String() {"ShortcutClear"}))
        Me.ied_Bangou5.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.ied_Bangou5.Size = New System.Drawing.Size(32, 20)
        Me.ied_Bangou5.TabIndex = 14
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Name = "DropDownButton7"
        Me.DropDownButton7.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_Bangou6
        '
        Me.ied_Bangou6.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Bangou6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou6.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Bangou6.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Bangou6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou6.Format = "9"
        Me.ied_Bangou6.HighlightText = True
        Me.ied_Bangou6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ied_Bangou6.Location = New System.Drawing.Point(363, 83)
        Me.ied_Bangou6.MaxLength = 4
        Me.ied_Bangou6.Name = "ied_Bangou6"
        Me.GcShortcut1.SetShortcuts(Me.ied_Bangou6, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Bangou6}, New String() {"ShortcutClear"}))
        Me.ied_Bangou6.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.ied_Bangou6.Size = New System.Drawing.Size(32, 20)
        Me.ied_Bangou6.TabIndex = 16
        '
        'DropDownButton8
        '
        Me.DropDownButton8.Name = "DropDownButton8"
        Me.DropDownButton8.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_Shozaichi2
        '
        Me.ied_Shozaichi2.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Shozaichi2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Shozaichi2.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Shozaichi2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Shozaichi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Shozaichi2.Format = "Ｚ"
        Me.ied_Shozaichi2.HighlightText = True
        Me.ied_Shozaichi2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Shozaichi2.Location = New System.Drawing.Point(81, 62)
        Me.ied_Shozaichi2.MaxLength = 36
        Me.ied_Shozaichi2.Name = "ied_Shozaichi2"
        Me.GcShortcut1.SetShortcuts(Me.ied_Shozaichi2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Shozaichi2}, New String() {"ShortcutClear"}))
        Me.ied_Shozaichi2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_Shozaichi2.Size = New System.Drawing.Size(355, 20)
        Me.ied_Shozaichi2.TabIndex = 4
        '
        'ied_Shozaichi1
        '
        Me.ied_Shozaichi1.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Shozaichi1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Shozaichi1.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Shozaichi1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Shozaichi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Shozaichi1.Format = "Ｚ"
        Me.ied_Shozaichi1.HighlightText = True
        Me.ied_Shozaichi1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Shozaichi1.Location = New System.Drawing.Point(81, 41)
        Me.ied_Shozaichi1.MaxLength = 36
        Me.ied_Shozaichi1.Name = "ied_Shozaichi1"
        Me.GcShortcut1.SetShortcuts(Me.ied_Shozaichi1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Shozaichi1}, New String() {"ShortcutClear"}))
        Me.ied_Shozaichi1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.ied_Shozaichi1.Size = New System.Drawing.Size(355, 20)
        Me.ied_Shozaichi1.TabIndex = 3
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(382, 138)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 25)
        Me.btn_Cancel.TabIndex = 5
        Me.btn_Cancel.Text = "キャンセル"
        '
        'grp_Address
        '
        Me.grp_Address.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Address.Controls.Add(Me.ied_Bangou4)
        Me.grp_Address.Controls.Add(Me.ied_Bangou5)
        Me.grp_Address.Controls.Add(Me.lbl_Kigou4)
        Me.grp_Address.Controls.Add(Me.ied_Bangou6)
        Me.grp_Address.Controls.Add(Me.lbl_Kigou1)
        Me.grp_Address.Controls.Add(Me.ied_Bangou1)
        Me.grp_Address.Controls.Add(Me.ied_Bangou2)
        Me.grp_Address.Controls.Add(Me.lbl_Kihou2)
        Me.grp_Address.Controls.Add(Me.ied_Bangou3)
        Me.grp_Address.Controls.Add(Me.ims_YubinNo)
        Me.grp_Address.Controls.Add(Me.lbl_Fax)
        Me.grp_Address.Controls.Add(Me.lbl_Tel)
        Me.grp_Address.Controls.Add(Me.ied_Shozaichi2)
        Me.grp_Address.Controls.Add(Me.ied_Shozaichi1)
        Me.grp_Address.Controls.Add(Me.lbl_Adress)
        Me.grp_Address.Controls.Add(Me.lbl_Yubin)
        Me.grp_Address.Controls.Add(Me.lbl_Kigou3)
        Me.grp_Address.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Address.Location = New System.Drawing.Point(12, 9)
        Me.grp_Address.Name = "grp_Address"
        Me.grp_Address.Size = New System.Drawing.Size(450, 118)
        Me.grp_Address.TabIndex = 3
        Me.grp_Address.TabStop = False
        '
        'lbl_Kigou4
        '
        Me.lbl_Kigou4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigou4.Location = New System.Drawing.Point(353, 85)
        Me.lbl_Kigou4.Name = "lbl_Kigou4"
        Me.lbl_Kigou4.Size = New System.Drawing.Size(8, 18)
        Me.lbl_Kigou4.TabIndex = 15
        Me.lbl_Kigou4.Text = "-"
        Me.lbl_Kigou4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Adress
        '
        Me.lbl_Adress.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Adress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Adress.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Adress.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Adress.Location = New System.Drawing.Point(10, 41)
        Me.lbl_Adress.Name = "lbl_Adress"
        Me.lbl_Adress.Size = New System.Drawing.Size(70, 41)
        Me.lbl_Adress.TabIndex = 2
        Me.lbl_Adress.Text = "所在地"
        Me.lbl_Adress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Yubin
        '
        Me.lbl_Yubin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Yubin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Yubin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Yubin.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Yubin.Location = New System.Drawing.Point(10, 20)
        Me.lbl_Yubin.Name = "lbl_Yubin"
        Me.lbl_Yubin.Size = New System.Drawing.Size(70, 20)
        Me.lbl_Yubin.TabIndex = 0
        Me.lbl_Yubin.Text = "郵便番号"
        Me.lbl_Yubin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigou3
        '
        Me.lbl_Kigou3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigou3.Location = New System.Drawing.Point(309, 85)
        Me.lbl_Kigou3.Name = "lbl_Kigou3"
        Me.lbl_Kigou3.Size = New System.Drawing.Size(8, 18)
        Me.lbl_Kigou3.TabIndex = 13
        Me.lbl_Kigou3.Text = "-"
        Me.lbl_Kigou3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OfficeLedgerAddressForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(474, 172)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.grp_Address)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OfficeLedgerAddressForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "所在地等"
        CType(Me.ied_Bangou1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Bangou2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Bangou3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ims_YubinNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Bangou4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Bangou5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Bangou6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Shozaichi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Shozaichi1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Address.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Kigou1 As System.Windows.Forms.Label
    Friend WithEvents ied_Bangou1 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Bangou2 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Kihou2 As System.Windows.Forms.Label
    Friend WithEvents ied_Bangou3 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ims_YubinNo As GrapeCity.Win.Editors.GcMask
    Friend WithEvents lbl_Fax As System.Windows.Forms.Label
    Friend WithEvents lbl_Tel As System.Windows.Forms.Label
    Friend WithEvents ied_Bangou4 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents ied_Bangou5 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Bangou6 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Shozaichi2 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents ied_Shozaichi1 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents grp_Address As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kigou4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Adress As System.Windows.Forms.Label
    Friend WithEvents lbl_Yubin As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigou3 As System.Windows.Forms.Label
End Class
End Namespace
