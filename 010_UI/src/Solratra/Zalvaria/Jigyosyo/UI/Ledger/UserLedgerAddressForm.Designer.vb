Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserLedgerAddressForm
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim MaskLiteralField1 As GrapeCity.Win.Editors.Fields.MaskLiteralField
        Dim MaskPatternField1 As GrapeCity.Win.Editors.Fields.MaskPatternField = New GrapeCity.Win.Editors.Fields.MaskPatternField
        MaskLiteralField1 = New GrapeCity.Win.Editors.Fields.MaskLiteralField
        Dim MaskPatternField3 As GrapeCity.Win.Editors.Fields.MaskPatternField = New GrapeCity.Win.Editors.Fields.MaskPatternField
        Me.ied_Bangou6 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_Bangou1 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_Bangou2 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_Bangou3 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Tel1 = New System.Windows.Forms.Label
        Me.lbl_YubinNumber = New System.Windows.Forms.Label
        Me.lbl_Jusyo = New System.Windows.Forms.Label
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_Jusyo1 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.ims_YubinNo = New GrapeCity.Win.Editors.GcMask(Me.components)
        Me.lbl_Kigou3 = New System.Windows.Forms.Label
        Me.lbl_Kigou4 = New System.Windows.Forms.Label
        Me.lbl_Kigou1 = New System.Windows.Forms.Label
        Me.lbl_Kigou2 = New System.Windows.Forms.Label
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.ied_Bangou4 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_Bangou5 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_Jusyo2 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.grp_Memo = New System.Windows.Forms.GroupBox
        Me.lbl_Tel2 = New System.Windows.Forms.Label
        Me.btn_Kakutei = New System.Windows.Forms.Button
        CType(Me.ied_Bangou6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Bangou1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Bangou2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Bangou3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Jusyo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ims_YubinNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Bangou4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Bangou5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Jusyo2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Memo.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ied_Bangou6.ImeMode = System.Windows.Forms.ImeMode.Disable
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
        'ied_Bangou1
        '
        Me.ied_Bangou1.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Bangou1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou1.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Bangou1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Bangou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou1.Format = "9"
        Me.ied_Bangou1.HighlightText = True
        Me.ied_Bangou1.ImeMode = System.Windows.Forms.ImeMode.Disable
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
        Me.ied_Bangou2.ImeMode = System.Windows.Forms.ImeMode.Disable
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
        'ied_Bangou3
        '
        Me.ied_Bangou3.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Bangou3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou3.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Bangou3.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Bangou3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou3.Format = "9"
        Me.ied_Bangou3.HighlightText = True
        Me.ied_Bangou3.ImeMode = System.Windows.Forms.ImeMode.Disable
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
        'lbl_Tel1
        '
        Me.lbl_Tel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tel1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Tel1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tel1.Location = New System.Drawing.Point(10, 83)
        Me.lbl_Tel1.Name = "lbl_Tel1"
        Me.lbl_Tel1.Size = New System.Drawing.Size(70, 20)
        Me.lbl_Tel1.TabIndex = 5
        Me.lbl_Tel1.Text = "電話番号1"
        Me.lbl_Tel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_YubinNumber
        '
        Me.lbl_YubinNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_YubinNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_YubinNumber.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_YubinNumber.ForeColor = System.Drawing.Color.Blue
        Me.lbl_YubinNumber.Location = New System.Drawing.Point(10, 20)
        Me.lbl_YubinNumber.Name = "lbl_YubinNumber"
        Me.lbl_YubinNumber.Size = New System.Drawing.Size(70, 20)
        Me.lbl_YubinNumber.TabIndex = 0
        Me.lbl_YubinNumber.Text = "郵便番号"
        Me.lbl_YubinNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Jusyo
        '
        Me.lbl_Jusyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Jusyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Jusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Jusyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Jusyo.Location = New System.Drawing.Point(10, 41)
        Me.lbl_Jusyo.Name = "lbl_Jusyo"
        Me.lbl_Jusyo.Size = New System.Drawing.Size(70, 41)
        Me.lbl_Jusyo.TabIndex = 2
        Me.lbl_Jusyo.Text = "住所"
        Me.lbl_Jusyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_Jusyo1
        '
        Me.ied_Jusyo1.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Jusyo1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Jusyo1.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Jusyo1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Jusyo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Jusyo1.Format = "Ｚ"
        Me.ied_Jusyo1.HighlightText = True
        Me.ied_Jusyo1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Jusyo1.Location = New System.Drawing.Point(81, 41)
        Me.ied_Jusyo1.MaxLength = 36
        Me.ied_Jusyo1.Name = "ied_Jusyo1"
        Me.GcShortcut1.SetShortcuts(Me.ied_Jusyo1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Jusyo1}, New String() {"ShortcutClear"}))
        Me.ied_Jusyo1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.ied_Jusyo1.Size = New System.Drawing.Size(355, 20)
        Me.ied_Jusyo1.TabIndex = 3
        '
        'ims_YubinNo
        '
        Me.ims_YubinNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ims_YubinNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ims_YubinNo.DisabledForeColor = System.Drawing.Color.Black
        MaskPatternField1.MaxLength = 3
        MaskPatternField1.MinLength = 3
        MaskPatternField1.Pattern = "\D"
        MaskLiteralField1.Text = "-"
        MaskPatternField3.MaxLength = 4
        MaskPatternField3.MinLength = 4
        MaskPatternField3.Pattern = "\D"
        Me.ims_YubinNo.Fields.AddRange(New GrapeCity.Win.Editors.Fields.MaskField() {MaskPatternField1, MaskLiteralField1, MaskPatternField3})
        Me.ims_YubinNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ims_YubinNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ims_YubinNo.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.ims_YubinNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ims_YubinNo.Location = New System.Drawing.Point(81, 20)
        Me.ims_YubinNo.Name = "ims_YubinNo"
        Me.GcShortcut1.SetShortcuts(Me.ims_YubinNo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ims_YubinNo}, New String() {"ShortcutClear"}))
        Me.ims_YubinNo.Size = New System.Drawing.Size(56, 20)
        Me.ims_YubinNo.TabIndex = 1
        '
        'lbl_Kigou3
        '
        Me.lbl_Kigou3.Location = New System.Drawing.Point(309, 85)
        Me.lbl_Kigou3.Name = "lbl_Kigou3"
        Me.lbl_Kigou3.Size = New System.Drawing.Size(8, 18)
        Me.lbl_Kigou3.TabIndex = 13
        Me.lbl_Kigou3.Text = "-"
        Me.lbl_Kigou3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigou4
        '
        Me.lbl_Kigou4.Location = New System.Drawing.Point(353, 85)
        Me.lbl_Kigou4.Name = "lbl_Kigou4"
        Me.lbl_Kigou4.Size = New System.Drawing.Size(8, 18)
        Me.lbl_Kigou4.TabIndex = 15
        Me.lbl_Kigou4.Text = "-"
        Me.lbl_Kigou4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigou1
        '
        Me.lbl_Kigou1.Location = New System.Drawing.Point(115, 85)
        Me.lbl_Kigou1.Name = "lbl_Kigou1"
        Me.lbl_Kigou1.Size = New System.Drawing.Size(8, 18)
        Me.lbl_Kigou1.TabIndex = 7
        Me.lbl_Kigou1.Text = "-"
        Me.lbl_Kigou1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigou2
        '
        Me.lbl_Kigou2.Location = New System.Drawing.Point(159, 85)
        Me.lbl_Kigou2.Name = "lbl_Kigou2"
        Me.lbl_Kigou2.Size = New System.Drawing.Size(8, 18)
        Me.lbl_Kigou2.TabIndex = 9
        Me.lbl_Kigou2.Text = "-"
        Me.lbl_Kigou2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GcShortcut1
        '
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
        Me.ied_Bangou4.ImeMode = System.Windows.Forms.ImeMode.Disable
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
        'ied_Bangou5
        '
        Me.ied_Bangou5.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Bangou5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou5.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Bangou5.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Bangou5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou5.Format = "9"
        Me.ied_Bangou5.HighlightText = True
        Me.ied_Bangou5.ImeMode = System.Windows.Forms.ImeMode.Disable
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
        'ied_Jusyo2
        '
        Me.ied_Jusyo2.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_Jusyo2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Jusyo2.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_Jusyo2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_Jusyo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Jusyo2.Format = "Ｚ"
        Me.ied_Jusyo2.HighlightText = True
        Me.ied_Jusyo2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Jusyo2.Location = New System.Drawing.Point(81, 62)
        Me.ied_Jusyo2.MaxLength = 36
        Me.ied_Jusyo2.Name = "ied_Jusyo2"
        Me.GcShortcut1.SetShortcuts(Me.ied_Jusyo2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Jusyo2}, New String() {"ShortcutClear"}))
        Me.ied_Jusyo2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_Jusyo2.Size = New System.Drawing.Size(355, 20)
        Me.ied_Jusyo2.TabIndex = 4
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'btn_Cancel
        '
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(381, 137)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 25)
        Me.btn_Cancel.TabIndex = 5
        Me.btn_Cancel.Text = "キャンセル"
        '
        'grp_Memo
        '
        Me.grp_Memo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Memo.Controls.Add(Me.lbl_Kigou3)
        Me.grp_Memo.Controls.Add(Me.lbl_Kigou4)
        Me.grp_Memo.Controls.Add(Me.lbl_Kigou1)
        Me.grp_Memo.Controls.Add(Me.lbl_Kigou2)
        Me.grp_Memo.Controls.Add(Me.ied_Bangou4)
        Me.grp_Memo.Controls.Add(Me.ied_Bangou5)
        Me.grp_Memo.Controls.Add(Me.ied_Bangou6)
        Me.grp_Memo.Controls.Add(Me.ied_Bangou1)
        Me.grp_Memo.Controls.Add(Me.ied_Bangou2)
        Me.grp_Memo.Controls.Add(Me.ied_Bangou3)
        Me.grp_Memo.Controls.Add(Me.lbl_Tel1)
        Me.grp_Memo.Controls.Add(Me.ied_Jusyo1)
        Me.grp_Memo.Controls.Add(Me.ims_YubinNo)
        Me.grp_Memo.Controls.Add(Me.lbl_YubinNumber)
        Me.grp_Memo.Controls.Add(Me.lbl_Jusyo)
        Me.grp_Memo.Controls.Add(Me.ied_Jusyo2)
        Me.grp_Memo.Controls.Add(Me.lbl_Tel2)
        Me.grp_Memo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Memo.Location = New System.Drawing.Point(11, 8)
        Me.grp_Memo.Name = "grp_Memo"
        Me.grp_Memo.Size = New System.Drawing.Size(450, 118)
        Me.grp_Memo.TabIndex = 3
        Me.grp_Memo.TabStop = False
        '
        'lbl_Tel2
        '
        Me.lbl_Tel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tel2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Tel2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tel2.Location = New System.Drawing.Point(204, 83)
        Me.lbl_Tel2.Name = "lbl_Tel2"
        Me.lbl_Tel2.Size = New System.Drawing.Size(70, 20)
        Me.lbl_Tel2.TabIndex = 11
        Me.lbl_Tel2.Text = "電話番号2"
        Me.lbl_Tel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Location = New System.Drawing.Point(297, 137)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Kakutei.TabIndex = 4
        Me.btn_Kakutei.Text = "確定"
        '
        'UserLedgerAddressForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(472, 170)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.grp_Memo)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UserLedgerAddressForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "住所等"
        CType(Me.ied_Bangou6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Bangou1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Bangou2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Bangou3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Jusyo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ims_YubinNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Bangou4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Bangou5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Jusyo2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Memo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ied_Bangou6 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Bangou1 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Bangou2 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Bangou3 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Tel1 As System.Windows.Forms.Label
    Friend WithEvents lbl_YubinNumber As System.Windows.Forms.Label
    Friend WithEvents lbl_Jusyo As System.Windows.Forms.Label
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Jusyo1 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents ims_YubinNo As GrapeCity.Win.Editors.GcMask
    Friend WithEvents lbl_Kigou3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigou4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigou1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigou2 As System.Windows.Forms.Label
    Friend WithEvents ied_Bangou4 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Bangou5 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Jusyo2 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents grp_Memo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Tel2 As System.Windows.Forms.Label
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
End Class
End Namespace
