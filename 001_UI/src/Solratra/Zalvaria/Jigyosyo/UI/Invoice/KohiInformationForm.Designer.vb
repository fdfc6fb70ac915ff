Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KohiInformationForm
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
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer2 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer6 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess1 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange1 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField2 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess2 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim NumberIntegerPartDisplayField3 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField
        Dim ValueProcess3 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess
        Dim InvalidRange3 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim ColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim RowHeaderRenderer3 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim EnhancedColumnHeaderRenderer7 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim EnhancedColumnHeaderRenderer8 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim EnhancedRowHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim SpreadSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim EnhancedColumnHeaderRenderer9 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim NamedStyle10 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim EnhancedColumnHeaderRenderer10 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim NamedStyle11 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer2 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle12 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim NamedStyle13 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim EnhancedRowHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Me.lbl_Kohi3 = New System.Windows.Forms.Label
        Me.ied_KohiJukyuNo2 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Kohi2 = New System.Windows.Forms.Label
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.grp_JKNoShusei = New System.Windows.Forms.GroupBox
        Me.ied_KohiJukyuNo1 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_Kohi1 = New System.Windows.Forms.Label
        Me.ied_KohiJukyuNo3 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.btn_Back = New System.Windows.Forms.Button
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.inm_KRCKohi1 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_KRCKohi2 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton
        Me.inm_KRCKohi3 = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator
        Me.spr_KohiSelect_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btn_Kakutei = New System.Windows.Forms.Button
        Me.spr_KohiSelect = New FarPoint.Win.Spread.FpSpread
        Me.lbl_KyufuKohi1 = New System.Windows.Forms.Label
        Me.lbl_percent1 = New System.Windows.Forms.Label
        Me.lbl_Percent3 = New System.Windows.Forms.Label
        Me.grp_KyufuRitsuChange = New System.Windows.Forms.GroupBox
        Me.lbl_Percent2 = New System.Windows.Forms.Label
        Me.lbl_KyufuKohi2 = New System.Windows.Forms.Label
        Me.lbl_KyufuKohi3 = New System.Windows.Forms.Label
        CType(Me.ied_KohiJukyuNo2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_JKNoShusei.SuspendLayout()
        CType(Me.ied_KohiJukyuNo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_KohiJukyuNo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_KRCKohi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_KRCKohi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_KRCKohi3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_KohiSelect_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_KohiSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_KyufuRitsuChange.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeaderRenderer1
        '
        ColumnHeaderRenderer1.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'RowHeaderRenderer1
        '
        RowHeaderRenderer1.Name = "RowHeaderRenderer1"
        RowHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer1
        '
        EnhancedColumnHeaderRenderer1.Name = "EnhancedColumnHeaderRenderer1"
        EnhancedColumnHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer2
        '
        EnhancedColumnHeaderRenderer2.Name = "EnhancedColumnHeaderRenderer2"
        EnhancedColumnHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer1
        '
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer1"
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0.0R
        '
        'ColumnHeaderRenderer2
        '
        ColumnHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer2.Name = "ColumnHeaderRenderer2"
        ColumnHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'RowHeaderRenderer2
        '
        RowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer2.Name = "RowHeaderRenderer2"
        RowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer3
        '
        EnhancedColumnHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer3.Name = "EnhancedColumnHeaderRenderer3"
        EnhancedColumnHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer3.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer4
        '
        EnhancedColumnHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer4.Name = "EnhancedColumnHeaderRenderer4"
        EnhancedColumnHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer4.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer2
        '
        EnhancedRowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer2.Name = "EnhancedRowHeaderRenderer2"
        EnhancedRowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer2.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer5
        '
        EnhancedColumnHeaderRenderer5.Name = "EnhancedColumnHeaderRenderer5"
        EnhancedColumnHeaderRenderer5.TextRotationAngle = 0.0R
        '
        'EnhancedColumnHeaderRenderer6
        '
        EnhancedColumnHeaderRenderer6.Name = "EnhancedColumnHeaderRenderer6"
        EnhancedColumnHeaderRenderer6.TextRotationAngle = 0.0R
        '
        'EnhancedRowHeaderRenderer3
        '
        EnhancedRowHeaderRenderer3.Name = "EnhancedRowHeaderRenderer3"
        EnhancedRowHeaderRenderer3.TextRotationAngle = 0.0R
        '
        'lbl_Kohi3
        '
        Me.lbl_Kohi3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kohi3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kohi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kohi3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kohi3.Location = New System.Drawing.Point(18, 62)
        Me.lbl_Kohi3.Name = "lbl_Kohi3"
        Me.lbl_Kohi3.Size = New System.Drawing.Size(70, 20)
        Me.lbl_Kohi3.TabIndex = 4
        Me.lbl_Kohi3.Text = "公費3"
        Me.lbl_Kohi3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ied_KohiJukyuNo2
        '
        Me.ied_KohiJukyuNo2.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ied_KohiJukyuNo2.Enabled = False
        Me.ied_KohiJukyuNo2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.ied_KohiJukyuNo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_KohiJukyuNo2.Format = "9"
        Me.ied_KohiJukyuNo2.HighlightText = True
        Me.ied_KohiJukyuNo2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ied_KohiJukyuNo2.Location = New System.Drawing.Point(88, 42)
        Me.ied_KohiJukyuNo2.MaxLength = 7
        Me.ied_KohiJukyuNo2.Name = "ied_KohiJukyuNo2"
        Me.GcShortcut1.SetShortcuts(Me.ied_KohiJukyuNo2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_KohiJukyuNo2}, New String() {"ShortcutClear"}))
        Me.ied_KohiJukyuNo2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_KohiJukyuNo2.Size = New System.Drawing.Size(70, 20)
        Me.ied_KohiJukyuNo2.TabIndex = 3
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Enabled = False
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'lbl_Kohi2
        '
        Me.lbl_Kohi2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kohi2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kohi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kohi2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kohi2.Location = New System.Drawing.Point(18, 42)
        Me.lbl_Kohi2.Name = "lbl_Kohi2"
        Me.lbl_Kohi2.Size = New System.Drawing.Size(70, 20)
        Me.lbl_Kohi2.TabIndex = 2
        Me.lbl_Kohi2.Text = "公費2"
        Me.lbl_Kohi2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Enabled = False
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'grp_JKNoShusei
        '
        Me.grp_JKNoShusei.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_JKNoShusei.Controls.Add(Me.ied_KohiJukyuNo1)
        Me.grp_JKNoShusei.Controls.Add(Me.lbl_Kohi1)
        Me.grp_JKNoShusei.Controls.Add(Me.lbl_Kohi2)
        Me.grp_JKNoShusei.Controls.Add(Me.lbl_Kohi3)
        Me.grp_JKNoShusei.Controls.Add(Me.ied_KohiJukyuNo2)
        Me.grp_JKNoShusei.Controls.Add(Me.ied_KohiJukyuNo3)
        Me.grp_JKNoShusei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_JKNoShusei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_JKNoShusei.Location = New System.Drawing.Point(7, 173)
        Me.grp_JKNoShusei.Name = "grp_JKNoShusei"
        Me.grp_JKNoShusei.Size = New System.Drawing.Size(176, 98)
        Me.grp_JKNoShusei.TabIndex = 6
        Me.grp_JKNoShusei.TabStop = False
        Me.grp_JKNoShusei.Text = "公費受給者番号の修正"
        '
        'ied_KohiJukyuNo1
        '
        Me.ied_KohiJukyuNo1.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ied_KohiJukyuNo1.Enabled = False
        Me.ied_KohiJukyuNo1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.ied_KohiJukyuNo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_KohiJukyuNo1.Format = "9"
        Me.ied_KohiJukyuNo1.HighlightText = True
        Me.ied_KohiJukyuNo1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ied_KohiJukyuNo1.Location = New System.Drawing.Point(88, 22)
        Me.ied_KohiJukyuNo1.MaxLength = 7
        Me.ied_KohiJukyuNo1.Name = "ied_KohiJukyuNo1"
        Me.GcShortcut1.SetShortcuts(Me.ied_KohiJukyuNo1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_KohiJukyuNo1}, New String() {"ShortcutClear"}))
        Me.ied_KohiJukyuNo1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.ied_KohiJukyuNo1.Size = New System.Drawing.Size(70, 20)
        Me.ied_KohiJukyuNo1.TabIndex = 1
        '
        'lbl_Kohi1
        '
        Me.lbl_Kohi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kohi1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kohi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kohi1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kohi1.Location = New System.Drawing.Point(18, 22)
        Me.lbl_Kohi1.Name = "lbl_Kohi1"
        Me.lbl_Kohi1.Size = New System.Drawing.Size(70, 20)
        Me.lbl_Kohi1.TabIndex = 0
        Me.lbl_Kohi1.Text = "公費1"
        Me.lbl_Kohi1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ied_KohiJukyuNo3
        '
        Me.ied_KohiJukyuNo3.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ied_KohiJukyuNo3.Enabled = False
        Me.ied_KohiJukyuNo3.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.ied_KohiJukyuNo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_KohiJukyuNo3.Format = "9"
        Me.ied_KohiJukyuNo3.HighlightText = True
        Me.ied_KohiJukyuNo3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ied_KohiJukyuNo3.Location = New System.Drawing.Point(88, 62)
        Me.ied_KohiJukyuNo3.MaxLength = 7
        Me.ied_KohiJukyuNo3.Name = "ied_KohiJukyuNo3"
        Me.GcShortcut1.SetShortcuts(Me.ied_KohiJukyuNo3, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_KohiJukyuNo3}, New String() {"ShortcutClear"}))
        Me.ied_KohiJukyuNo3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.ied_KohiJukyuNo3.Size = New System.Drawing.Size(70, 20)
        Me.ied_KohiJukyuNo3.TabIndex = 5
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Enabled = False
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'btn_Back
        '
        Me.btn_Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Back.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Back.Location = New System.Drawing.Point(359, 277)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(80, 25)
        Me.btn_Back.TabIndex = 9
        Me.btn_Back.Text = "キャンセル"
        '
        'inm_KRCKohi1
        '
        Me.inm_KRCKohi1.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {0}
        NumberIntegerPartDisplayField1.MinDigits = 0
        Me.inm_KRCKohi1.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField1})
        Me.inm_KRCKohi1.DropDown.AllowDrop = False
        Me.inm_KRCKohi1.Enabled = False
        Me.inm_KRCKohi1.Fields.DecimalPart.MaxDigits = 0
        Me.inm_KRCKohi1.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_KRCKohi1.Fields.IntegerPart.MaxDigits = 3
        Me.inm_KRCKohi1.Fields.SignPrefix.NegativePattern = ""
        Me.inm_KRCKohi1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.inm_KRCKohi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_KRCKohi1.HighlightText = True
        Me.inm_KRCKohi1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_KRCKohi1.Location = New System.Drawing.Point(88, 22)
        Me.inm_KRCKohi1.Name = "inm_KRCKohi1"
        Me.inm_KRCKohi1.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_KRCKohi1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_KRCKohi1}, New String() {"SetZero"}))
        Me.inm_KRCKohi1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.inm_KRCKohi1.Size = New System.Drawing.Size(46, 20)
        Me.inm_KRCKohi1.TabIndex = 1
        ValueProcess1.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.ClearStringOrConvertNull
        Me.GcNumberValidator1.GetValidateActions(Me.inm_KRCKohi1).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess1})
        InvalidRange1.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        InvalidRange1.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_KRCKohi1).AddRange(New Object() {InvalidRange1})
        Me.inm_KRCKohi1.Value = Nothing
        Me.inm_KRCKohi1.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Plus
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Enabled = False
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'inm_KRCKohi2
        '
        Me.inm_KRCKohi2.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField2.GroupSizes = New Integer() {0}
        NumberIntegerPartDisplayField2.MinDigits = 0
        Me.inm_KRCKohi2.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField2})
        Me.inm_KRCKohi2.DropDown.AllowDrop = False
        Me.inm_KRCKohi2.Enabled = False
        Me.inm_KRCKohi2.Fields.DecimalPart.MaxDigits = 0
        Me.inm_KRCKohi2.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_KRCKohi2.Fields.IntegerPart.MaxDigits = 3
        Me.inm_KRCKohi2.Fields.SignPrefix.NegativePattern = ""
        Me.inm_KRCKohi2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.inm_KRCKohi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_KRCKohi2.HighlightText = True
        Me.inm_KRCKohi2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_KRCKohi2.Location = New System.Drawing.Point(88, 42)
        Me.inm_KRCKohi2.Name = "inm_KRCKohi2"
        Me.inm_KRCKohi2.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_KRCKohi2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_KRCKohi2}, New String() {"SetZero"}))
        Me.inm_KRCKohi2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.inm_KRCKohi2.Size = New System.Drawing.Size(46, 20)
        Me.inm_KRCKohi2.TabIndex = 4
        ValueProcess2.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.ClearStringOrConvertNull
        Me.GcNumberValidator1.GetValidateActions(Me.inm_KRCKohi2).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess2})
        InvalidRange2.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        InvalidRange2.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_KRCKohi2).AddRange(New Object() {InvalidRange2})
        Me.inm_KRCKohi2.Value = Nothing
        Me.inm_KRCKohi2.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Plus
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Enabled = False
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'inm_KRCKohi3
        '
        Me.inm_KRCKohi3.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        NumberIntegerPartDisplayField3.GroupSizes = New Integer() {0}
        NumberIntegerPartDisplayField3.MinDigits = 0
        Me.inm_KRCKohi3.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberIntegerPartDisplayField3})
        Me.inm_KRCKohi3.DropDown.AllowDrop = False
        Me.inm_KRCKohi3.Enabled = False
        Me.inm_KRCKohi3.Fields.DecimalPart.MaxDigits = 0
        Me.inm_KRCKohi3.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_KRCKohi3.Fields.IntegerPart.MaxDigits = 3
        Me.inm_KRCKohi3.Fields.SignPrefix.NegativePattern = ""
        Me.inm_KRCKohi3.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.inm_KRCKohi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_KRCKohi3.HighlightText = True
        Me.inm_KRCKohi3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.inm_KRCKohi3.Location = New System.Drawing.Point(88, 62)
        Me.inm_KRCKohi3.Name = "inm_KRCKohi3"
        Me.inm_KRCKohi3.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_KRCKohi3, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_KRCKohi3}, New String() {"SetZero"}))
        Me.inm_KRCKohi3.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.inm_KRCKohi3.Size = New System.Drawing.Size(46, 20)
        Me.inm_KRCKohi3.TabIndex = 7
        ValueProcess3.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.ClearStringOrConvertNull
        Me.GcNumberValidator1.GetValidateActions(Me.inm_KRCKohi3).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess3})
        InvalidRange3.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        InvalidRange3.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_KRCKohi3).AddRange(New Object() {InvalidRange3})
        Me.inm_KRCKohi3.Value = Nothing
        Me.inm_KRCKohi3.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Plus
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Enabled = False
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = GrapeCity.Win.Editors.ButtonVisibility.Never
        '
        'spr_KohiSelect_Sheet1
        '
        Me.spr_KohiSelect_Sheet1.Reset()
        Me.spr_KohiSelect_Sheet1.SheetName = "Sheet1"
        Me.spr_KohiSelect_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '列数の設定
        Me.spr_KohiSelect_Sheet1.ColumnCount = 8
        '行数の設定
        Me.spr_KohiSelect_Sheet1.RowCount = 0
        'アクティブにする列インデックスの設定
        Me.spr_KohiSelect_Sheet1.ActiveColumnIndex = -1
        'アクティブにする行インデックスの設定
        Me.spr_KohiSelect_Sheet1.ActiveRowIndex = -1
        Me.spr_KohiSelect_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_KohiSelect_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        '列の見出しの設定
        Me.spr_KohiSelect_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "選択"
        Me.spr_KohiSelect_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "法別番号"
        Me.spr_KohiSelect_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "公費略称"
        Me.spr_KohiSelect_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "負担者番号"
        Me.spr_KohiSelect_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "受給者番号"
        Me.spr_KohiSelect_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "給付率"
        Me.spr_KohiSelect_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "本人負担額"
        Me.spr_KohiSelect_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.spr_KohiSelect_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        Me.spr_KohiSelect_Sheet1.Columns.Default.Resizable = False
        '列の設定
        Me.spr_KohiSelect_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.spr_KohiSelect_Sheet1.Columns.Get(0).Label = "選択"
        Me.spr_KohiSelect_Sheet1.Columns.Get(0).Width = 21.0!
        Me.spr_KohiSelect_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_KohiSelect_Sheet1.Columns.Get(1).Label = "法別番号"
        Me.spr_KohiSelect_Sheet1.Columns.Get(1).Locked = True
        Me.spr_KohiSelect_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KohiSelect_Sheet1.Columns.Get(1).Width = 39.0!
        Me.spr_KohiSelect_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_KohiSelect_Sheet1.Columns.Get(2).Label = "公費略称"
        Me.spr_KohiSelect_Sheet1.Columns.Get(2).Locked = True
        Me.spr_KohiSelect_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KohiSelect_Sheet1.Columns.Get(2).Width = 96.0!
        TextCellType1.MaxLength = 8
        Me.spr_KohiSelect_Sheet1.Columns.Get(3).CellType = TextCellType1
        Me.spr_KohiSelect_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_KohiSelect_Sheet1.Columns.Get(3).Label = "負担者番号"
        Me.spr_KohiSelect_Sheet1.Columns.Get(3).Locked = True
        Me.spr_KohiSelect_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KohiSelect_Sheet1.Columns.Get(3).Width = 70.0!
        TextCellType2.MaxLength = 7
        Me.spr_KohiSelect_Sheet1.Columns.Get(4).CellType = TextCellType2
        Me.spr_KohiSelect_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_KohiSelect_Sheet1.Columns.Get(4).Label = "受給者番号"
        Me.spr_KohiSelect_Sheet1.Columns.Get(4).Locked = True
        Me.spr_KohiSelect_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KohiSelect_Sheet1.Columns.Get(4).Width = 70.0!
        Me.spr_KohiSelect_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_KohiSelect_Sheet1.Columns.Get(5).Label = "給付率"
        Me.spr_KohiSelect_Sheet1.Columns.Get(5).Locked = True
        Me.spr_KohiSelect_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KohiSelect_Sheet1.Columns.Get(5).Width = 45.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 999999.0R
        NumberCellType1.MinimumValue = 0.0R
        NumberCellType1.ShowSeparator = True
        NumberCellType1.SpinDecimalIncrement = 0.0!
        NumberCellType1.SpinIntegerIncrement = 0.0!
        Me.spr_KohiSelect_Sheet1.Columns.Get(6).CellType = NumberCellType1
        Me.spr_KohiSelect_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_KohiSelect_Sheet1.Columns.Get(6).Label = "本人負担額"
        Me.spr_KohiSelect_Sheet1.Columns.Get(6).Locked = True
        Me.spr_KohiSelect_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_KohiSelect_Sheet1.Columns.Get(6).Width = 70.0!
        Me.spr_KohiSelect_Sheet1.Columns.Get(7).Locked = True
        Me.spr_KohiSelect_Sheet1.Columns.Get(7).Visible = False
        Me.spr_KohiSelect_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_KohiSelect_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.spr_KohiSelect_Sheet1.RowHeader.Visible = False
        Me.spr_KohiSelect_Sheet1.Rows.Default.Resizable = False
        Me.spr_KohiSelect_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_KohiSelect_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_KohiSelect_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(275, 277)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(80, 25)
        Me.btn_Kakutei.TabIndex = 8
        Me.btn_Kakutei.Text = "確定"
        '
        'spr_KohiSelect
        '
        Me.spr_KohiSelect.AccessibleDescription = ""
        Me.spr_KohiSelect.AllowUserZoom = False
        Me.spr_KohiSelect.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_KohiSelect.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_KohiSelect.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_KohiSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spr_KohiSelect.Location = New System.Drawing.Point(7, 7)
        Me.spr_KohiSelect.Name = "spr_KohiSelect"
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        ColumnHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer3.Name = ""
        ColumnHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer3.TextRotationAngle = 0.0R
        NamedStyle1.Renderer = ColumnHeaderRenderer3
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        RowHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer3.Name = ""
        RowHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer3.TextRotationAngle = 0.0R
        NamedStyle2.Renderer = RowHeaderRenderer3
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle3.BackColor = System.Drawing.SystemColors.Control
        NamedStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Renderer = CornerRenderer1
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer7.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer7.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer7.Name = ""
        EnhancedColumnHeaderRenderer7.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer7.TextRotationAngle = 0.0R
        NamedStyle4.Renderer = EnhancedColumnHeaderRenderer7
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer8.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer8.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer8.Name = ""
        EnhancedColumnHeaderRenderer8.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer8.TextRotationAngle = 0.0R
        NamedStyle5.Renderer = EnhancedColumnHeaderRenderer8
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedRowHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer4.Name = ""
        EnhancedRowHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer4.TextRotationAngle = 0.0R
        NamedStyle6.Renderer = EnhancedRowHeaderRenderer4
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Renderer = EnhancedCornerRenderer1
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle8.BackColor = System.Drawing.SystemColors.Window
        NamedStyle8.CellType = GeneralCellType1
        NamedStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Renderer = GeneralCellType1
        Me.spr_KohiSelect.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8})
        Me.spr_KohiSelect.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_KohiSelect.SelectionBlockOptions = CType(((FarPoint.Win.Spread.SelectionBlockOptions.Cells Or FarPoint.Win.Spread.SelectionBlockOptions.Rows) _
                    Or FarPoint.Win.Spread.SelectionBlockOptions.Sheet), FarPoint.Win.Spread.SelectionBlockOptions)
        Me.spr_KohiSelect.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_KohiSelect_Sheet1})
        Me.spr_KohiSelect.Size = New System.Drawing.Size(432, 156)
        NamedStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle9.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle9.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer9.Name = ""
        EnhancedColumnHeaderRenderer9.TextRotationAngle = 0.0R
        NamedStyle9.Renderer = EnhancedColumnHeaderRenderer9
        NamedStyle9.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SpreadSkin1.ColumnFooterDefaultStyle = NamedStyle9
        NamedStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle10.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle10.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedColumnHeaderRenderer10.Name = ""
        EnhancedColumnHeaderRenderer10.TextRotationAngle = 0.0R
        NamedStyle10.Renderer = EnhancedColumnHeaderRenderer10
        NamedStyle10.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SpreadSkin1.ColumnHeaderDefaultStyle = NamedStyle10
        NamedStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle11.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle11.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle11.Renderer = EnhancedCornerRenderer2
        NamedStyle11.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SpreadSkin1.CornerDefaultStyle = NamedStyle11
        NamedStyle12.BackColor = System.Drawing.SystemColors.Window
        NamedStyle12.CellType = GeneralCellType2
        NamedStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle12.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle12.Renderer = GeneralCellType2
        SpreadSkin1.DefaultStyle = NamedStyle12
        SpreadSkin1.FocusRenderer = DefaultFocusIndicatorRenderer1
        EnhancedInterfaceRenderer1.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer1.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        SpreadSkin1.InterfaceRenderer = EnhancedInterfaceRenderer1
        SpreadSkin1.Name = "CustomSkin1"
        NamedStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle13.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle13.NoteIndicatorColor = System.Drawing.Color.Red
        EnhancedRowHeaderRenderer5.Name = ""
        EnhancedRowHeaderRenderer5.TextRotationAngle = 0.0R
        NamedStyle13.Renderer = EnhancedRowHeaderRenderer5
        NamedStyle13.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        SpreadSkin1.RowHeaderDefaultStyle = NamedStyle13
        SpreadSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        SpreadSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_KohiSelect.Skin = SpreadSkin1
        Me.spr_KohiSelect.TabIndex = 5
        Me.spr_KohiSelect.TabStop = False
        '
        'lbl_KyufuKohi1
        '
        Me.lbl_KyufuKohi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KyufuKohi1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KyufuKohi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyufuKohi1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KyufuKohi1.Location = New System.Drawing.Point(18, 22)
        Me.lbl_KyufuKohi1.Name = "lbl_KyufuKohi1"
        Me.lbl_KyufuKohi1.Size = New System.Drawing.Size(70, 20)
        Me.lbl_KyufuKohi1.TabIndex = 0
        Me.lbl_KyufuKohi1.Text = "公費1"
        Me.lbl_KyufuKohi1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_percent1
        '
        Me.lbl_percent1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_percent1.Location = New System.Drawing.Point(140, 26)
        Me.lbl_percent1.Name = "lbl_percent1"
        Me.lbl_percent1.Size = New System.Drawing.Size(24, 18)
        Me.lbl_percent1.TabIndex = 2
        Me.lbl_percent1.Text = "％"
        '
        'lbl_Percent3
        '
        Me.lbl_Percent3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Percent3.Location = New System.Drawing.Point(140, 67)
        Me.lbl_Percent3.Name = "lbl_Percent3"
        Me.lbl_Percent3.Size = New System.Drawing.Size(24, 18)
        Me.lbl_Percent3.TabIndex = 8
        Me.lbl_Percent3.Text = "％"
        '
        'grp_KyufuRitsuChange
        '
        Me.grp_KyufuRitsuChange.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_KyufuRitsuChange.Controls.Add(Me.lbl_Percent3)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.lbl_Percent2)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.lbl_percent1)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.inm_KRCKohi1)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.lbl_KyufuKohi1)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.lbl_KyufuKohi2)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.lbl_KyufuKohi3)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.inm_KRCKohi2)
        Me.grp_KyufuRitsuChange.Controls.Add(Me.inm_KRCKohi3)
        Me.grp_KyufuRitsuChange.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_KyufuRitsuChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_KyufuRitsuChange.Location = New System.Drawing.Point(189, 173)
        Me.grp_KyufuRitsuChange.Name = "grp_KyufuRitsuChange"
        Me.grp_KyufuRitsuChange.Size = New System.Drawing.Size(214, 98)
        Me.grp_KyufuRitsuChange.TabIndex = 7
        Me.grp_KyufuRitsuChange.TabStop = False
        Me.grp_KyufuRitsuChange.Text = "給付率の変更"
        '
        'lbl_Percent2
        '
        Me.lbl_Percent2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Percent2.Location = New System.Drawing.Point(140, 46)
        Me.lbl_Percent2.Name = "lbl_Percent2"
        Me.lbl_Percent2.Size = New System.Drawing.Size(24, 18)
        Me.lbl_Percent2.TabIndex = 5
        Me.lbl_Percent2.Text = "％"
        '
        'lbl_KyufuKohi2
        '
        Me.lbl_KyufuKohi2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KyufuKohi2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KyufuKohi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyufuKohi2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KyufuKohi2.Location = New System.Drawing.Point(18, 42)
        Me.lbl_KyufuKohi2.Name = "lbl_KyufuKohi2"
        Me.lbl_KyufuKohi2.Size = New System.Drawing.Size(70, 20)
        Me.lbl_KyufuKohi2.TabIndex = 3
        Me.lbl_KyufuKohi2.Text = "公費2"
        Me.lbl_KyufuKohi2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KyufuKohi3
        '
        Me.lbl_KyufuKohi3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KyufuKohi3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KyufuKohi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KyufuKohi3.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KyufuKohi3.Location = New System.Drawing.Point(18, 62)
        Me.lbl_KyufuKohi3.Name = "lbl_KyufuKohi3"
        Me.lbl_KyufuKohi3.Size = New System.Drawing.Size(70, 20)
        Me.lbl_KyufuKohi3.TabIndex = 6
        Me.lbl_KyufuKohi3.Text = "公費3"
        Me.lbl_KyufuKohi3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KohiInformationForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(446, 308)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_JKNoShusei)
        Me.Controls.Add(Me.btn_Back)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.spr_KohiSelect)
        Me.Controls.Add(Me.grp_KyufuRitsuChange)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KohiInformationForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "公費選択"
        CType(Me.ied_KohiJukyuNo2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_JKNoShusei.ResumeLayout(False)
        CType(Me.ied_KohiJukyuNo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_KohiJukyuNo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_KRCKohi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_KRCKohi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_KRCKohi3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_KohiSelect_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_KohiSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_KyufuRitsuChange.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Kohi3 As System.Windows.Forms.Label
    Friend WithEvents ied_KohiJukyuNo2 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Kohi2 As System.Windows.Forms.Label
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_JKNoShusei As System.Windows.Forms.GroupBox
    Friend WithEvents ied_KohiJukyuNo1 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents lbl_Kohi1 As System.Windows.Forms.Label
    Friend WithEvents ied_KohiJukyuNo3 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    Friend WithEvents inm_KRCKohi1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents inm_KRCKohi2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_KRCKohi3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents spr_KohiSelect_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents spr_KohiSelect As FarPoint.Win.Spread.FpSpread
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents lbl_KyufuKohi1 As System.Windows.Forms.Label
    Friend WithEvents lbl_percent1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Percent3 As System.Windows.Forms.Label
    Friend WithEvents grp_KyufuRitsuChange As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Percent2 As System.Windows.Forms.Label
    Friend WithEvents lbl_KyufuKohi2 As System.Windows.Forms.Label
    Friend WithEvents lbl_KyufuKohi3 As System.Windows.Forms.Label

End Class
End Namespace
