Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserSyahukuInfoControl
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
        Me.components = New System.ComponentModel.Container()
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim RowHeaderRenderer2 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer()
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserSyahukuInfoControl))
        Dim DateLiteralDisplayField13 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        Dim DateEraYearDisplayField2 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        Dim DateLiteralDisplayField14 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateMonthDisplayField2 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateLiteralDisplayField15 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateLiteralField10 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField()
        Dim DateEraYearField2 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        Dim DateLiteralField11 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateMonthField2 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateLiteralField12 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim ValueProcess6 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange5 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer()
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle10 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle11 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer()
        Dim NamedStyle12 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim CustomSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin()
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim MaskPatternField1 As GrapeCity.Win.Editors.Fields.MaskPatternField = New GrapeCity.Win.Editors.Fields.MaskPatternField()
        Dim NumberSignDisplayField1 As GrapeCity.Win.Editors.Fields.NumberSignDisplayField = New GrapeCity.Win.Editors.Fields.NumberSignDisplayField()
        Dim NumberIntegerPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberIntegerPartDisplayField()
        Dim NumberDecimalSeparatorDisplayField1 As GrapeCity.Win.Editors.Fields.NumberDecimalSeparatorDisplayField = New GrapeCity.Win.Editors.Fields.NumberDecimalSeparatorDisplayField()
        Dim NumberDecimalPartDisplayField1 As GrapeCity.Win.Editors.Fields.NumberDecimalPartDisplayField = New GrapeCity.Win.Editors.Fields.NumberDecimalPartDisplayField()
        Dim ValueProcess4 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange4 As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = New GrapeCity.Win.Editors.GcNumberValidator.InvalidRange()
        Dim DateLiteralDisplayField8 As GrapeCity.Win.Editors.Fields.DateEraDisplayField = New GrapeCity.Win.Editors.Fields.DateEraDisplayField()
        Dim DateEraYearDisplayField1 As GrapeCity.Win.Editors.Fields.DateEraYearDisplayField = New GrapeCity.Win.Editors.Fields.DateEraYearDisplayField()
        Dim DateLiteralDisplayField9 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateMonthDisplayField1 As GrapeCity.Win.Editors.Fields.DateMonthDisplayField = New GrapeCity.Win.Editors.Fields.DateMonthDisplayField()
        Dim DateLiteralDisplayField10 As GrapeCity.Win.Editors.Fields.DateLiteralDisplayField = New GrapeCity.Win.Editors.Fields.DateLiteralDisplayField()
        Dim DateLiteralField5 As GrapeCity.Win.Editors.Fields.DateEraField = New GrapeCity.Win.Editors.Fields.DateEraField()
        Dim DateEraYearField1 As GrapeCity.Win.Editors.Fields.DateEraYearField = New GrapeCity.Win.Editors.Fields.DateEraYearField()
        Dim DateLiteralField6 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim DateMonthField1 As GrapeCity.Win.Editors.Fields.DateMonthField = New GrapeCity.Win.Editors.Fields.DateMonthField()
        Dim DateLiteralField7 As GrapeCity.Win.Editors.Fields.DateLiteralField = New GrapeCity.Win.Editors.Fields.DateLiteralField()
        Dim ValueProcess5 As GrapeCity.Win.Editors.ValueProcess = New GrapeCity.Win.Editors.ValueProcess()
        Dim InvalidRange2 As GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange = New GrapeCity.Win.Editors.GcDateTimeValidator.InvalidRange()
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.btn_Up5 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.ied_ENengetsu = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.Label5 = New System.Windows.Forms.Label
        Me.grp_List = New System.Windows.Forms.GroupBox
        Me.spr_SyahukuList = New FarPoint.Win.Spread.FpSpread
        Me.spr_SyahukuList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.imsk_Bikou = New GrapeCity.Win.Editors.GcMask(Me.components)
        Me.inm_Keigenritsu = New GrapeCity.Win.Editors.GcNumber(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_SNengetsu = New GrapeCity.Win.Editors.GcDateTime(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.GcNumberValidator1 = New GrapeCity.Win.Editors.GcNumberValidator
        Me.btn_Delete5 = New System.Windows.Forms.Button
        Me.lbl_Bikou = New System.Windows.Forms.Label
        Me.icmb_HokensyaNo = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton
        Me.grp_TourokuInfo = New System.Windows.Forms.GroupBox
        Me.lbl_Hokensya = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbl_Kigenritsu = New System.Windows.Forms.Label
        Me.btn_Down5 = New System.Windows.Forms.Button
        Me.GcDateValidator1 = New GrapeCity.Win.Editors.GcDateTimeValidator
        CType(Me.ied_ENengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_List.SuspendLayout()
        CType(Me.spr_SyahukuList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_SyahukuList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imsk_Bikou, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.inm_Keigenritsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_SNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_HokensyaNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_TourokuInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeaderRenderer1
        '
        ColumnHeaderRenderer1.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer1.TextRotationAngle = 0
        '
        'RowHeaderRenderer2
        '
        RowHeaderRenderer2.Name = "RowHeaderRenderer1"
        RowHeaderRenderer2.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer1
        '
        EnhancedColumnHeaderRenderer1.Name = "EnhancedColumnHeaderRenderer1"
        EnhancedColumnHeaderRenderer1.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer2
        '
        EnhancedColumnHeaderRenderer2.Name = "EnhancedColumnHeaderRenderer2"
        EnhancedColumnHeaderRenderer2.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer1
        '
        EnhancedRowHeaderRenderer1.Name = "EnhancedRowHeaderRenderer1"
        EnhancedRowHeaderRenderer1.TextRotationAngle = 0
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'btn_Up5
        '
        Me.btn_Up5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Up5.Image = CType(resources.GetObject("btn_Up5.Image"), System.Drawing.Image)
        Me.btn_Up5.Location = New System.Drawing.Point(254, 204)
        Me.btn_Up5.Name = "btn_Up5"
        Me.btn_Up5.Size = New System.Drawing.Size(33, 33)
        Me.btn_Up5.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(15, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "適用開始年月"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_ENengetsu
        '
        Me.ied_ENengetsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_ENengetsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ENengetsu.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField14.Text = "年"
        DateMonthDisplayField2.ShowLeadingZero = True
        DateLiteralDisplayField15.Text = "月"
        Me.ied_ENengetsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField13, DateEraYearDisplayField2, DateLiteralDisplayField14, DateMonthDisplayField2, DateLiteralDisplayField15})
        Me.ied_ENengetsu.DropDown.AllowDrop = False
        Me.ied_ENengetsu.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField11.Text = "年"
        DateLiteralField12.Text = "月"
        Me.ied_ENengetsu.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField10, DateEraYearField2, DateLiteralField11, DateMonthField2, DateLiteralField12})
        Me.ied_ENengetsu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_ENengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_ENengetsu.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.ied_ENengetsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_ENengetsu.Location = New System.Drawing.Point(109, 40)
        Me.ied_ENengetsu.Name = "ied_ENengetsu"
        Me.GcShortcut1.SetShortcuts(Me.ied_ENengetsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_ENengetsu}, New String() {"ShortcutClear"}))
        Me.ied_ENengetsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_ENengetsu.Size = New System.Drawing.Size(84, 20)
        Me.ied_ENengetsu.TabIndex = 3
        ValueProcess6.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcDateValidator1.GetValidateActions(Me.ied_ENengetsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess6})
        Me.GcDateValidator1.GetValidateItems(Me.ied_ENengetsu).AddRange(New Object() {InvalidRange5})
        Me.ied_ENengetsu.Value = Nothing
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(15, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "適用終了年月"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_List
        '
        Me.grp_List.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_List.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_List.Controls.Add(Me.spr_SyahukuList)
        Me.grp_List.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_List.Location = New System.Drawing.Point(7, 294)
        Me.grp_List.Name = "grp_List"
        Me.grp_List.Size = New System.Drawing.Size(459, 208)
        Me.grp_List.TabIndex = 7
        Me.grp_List.TabStop = False
        '
        'spr_SyahukuList
        '
        Me.spr_SyahukuList.AccessibleDescription = ""
        Me.spr_SyahukuList.AllowUserZoom = False
        Me.spr_SyahukuList.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.spr_SyahukuList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_SyahukuList.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_SyahukuList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_SyahukuList.Location = New System.Drawing.Point(12, 18)
        Me.spr_SyahukuList.Name = "spr_SyahukuList"
        NamedStyle5.BackColor = System.Drawing.SystemColors.Control
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Renderer = ColumnHeaderRenderer1
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle6.BackColor = System.Drawing.SystemColors.Control
        NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Renderer = RowHeaderRenderer2
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.SystemColors.Control
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Renderer = CornerRenderer1
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle8.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Renderer = EnhancedColumnHeaderRenderer2
        NamedStyle8.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle9.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle9.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle9.Renderer = EnhancedColumnHeaderRenderer1
        NamedStyle9.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle10.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle10.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle10.Renderer = EnhancedRowHeaderRenderer1
        NamedStyle10.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle11.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle11.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle11.Renderer = EnhancedCornerRenderer1
        NamedStyle11.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle12.BackColor = System.Drawing.SystemColors.Window
        NamedStyle12.CellType = GeneralCellType2
        NamedStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle12.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle12.Renderer = GeneralCellType2
        Me.spr_SyahukuList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle5, NamedStyle6, NamedStyle7, NamedStyle8, NamedStyle9, NamedStyle10, NamedStyle11, NamedStyle12})
        Me.spr_SyahukuList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_SyahukuList.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Me.spr_SyahukuList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_SyahukuList_Sheet1})
        Me.spr_SyahukuList.Size = New System.Drawing.Size(435, 176)
        CustomSkin1.ColumnFooterDefaultStyle = NamedStyle9
        CustomSkin1.ColumnHeaderDefaultStyle = NamedStyle8
        CustomSkin1.CornerDefaultStyle = NamedStyle11
        CustomSkin1.DefaultStyle = NamedStyle12
        CustomSkin1.FocusRenderer = DefaultFocusIndicatorRenderer1
        EnhancedInterfaceRenderer1.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer1.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer1.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer1.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        CustomSkin1.InterfaceRenderer = EnhancedInterfaceRenderer1
        CustomSkin1.Name = "CustomSkin1"
        CustomSkin1.RowHeaderDefaultStyle = NamedStyle10
        CustomSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        CustomSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_SyahukuList.Skin = CustomSkin1
        Me.spr_SyahukuList.TabIndex = 0
        Me.spr_SyahukuList.SetActiveViewport(0, -1, -1)
        '
        'spr_SyahukuList_Sheet1
        '
        Me.spr_SyahukuList_Sheet1.Reset()
        Me.spr_SyahukuList_Sheet1.SheetName = "Sheet1"
        Me.spr_SyahukuList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_SyahukuList_Sheet1.ColumnCount = 6
        Me.spr_SyahukuList_Sheet1.RowCount = 0
        Me.spr_SyahukuList_Sheet1.ActiveColumnIndex = -1
        Me.spr_SyahukuList_Sheet1.ActiveRowIndex = -1
        Me.spr_SyahukuList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_SyahukuList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "適用開始年月"
        Me.spr_SyahukuList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "適用終了年月"
        Me.spr_SyahukuList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "請求先保険者"
        Me.spr_SyahukuList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "軽減率"
        Me.spr_SyahukuList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "備考"
        Me.spr_SyahukuList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "社会福祉軽減情報オブジェクト"
        Me.spr_SyahukuList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_SyahukuList_Sheet1.Columns.Get(0).Label = "適用開始年月"
        Me.spr_SyahukuList_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_SyahukuList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_SyahukuList_Sheet1.Columns.Get(0).Width = 81.0!
        Me.spr_SyahukuList_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.spr_SyahukuList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_SyahukuList_Sheet1.Columns.Get(1).Label = "適用終了年月"
        Me.spr_SyahukuList_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_SyahukuList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_SyahukuList_Sheet1.Columns.Get(1).Width = 81.0!
        Me.spr_SyahukuList_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.spr_SyahukuList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_SyahukuList_Sheet1.Columns.Get(2).Label = "請求先保険者"
        Me.spr_SyahukuList_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_SyahukuList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_SyahukuList_Sheet1.Columns.Get(2).Width = 81.0!
        Me.spr_SyahukuList_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.spr_SyahukuList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_SyahukuList_Sheet1.Columns.Get(3).Label = "軽減率"
        Me.spr_SyahukuList_Sheet1.Columns.Get(3).Resizable = False
        Me.spr_SyahukuList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_SyahukuList_Sheet1.Columns.Get(3).Width = 44.0!
        Me.spr_SyahukuList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_SyahukuList_Sheet1.Columns.Get(4).Label = "備考"
        Me.spr_SyahukuList_Sheet1.Columns.Get(4).Resizable = False
        Me.spr_SyahukuList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_SyahukuList_Sheet1.Columns.Get(4).Width = 127.0!
        Me.spr_SyahukuList_Sheet1.Columns.Get(5).Label = "社会福祉軽減情報オブジェクト"
        Me.spr_SyahukuList_Sheet1.Columns.Get(5).Visible = False
        Me.spr_SyahukuList_Sheet1.Columns.Get(5).Width = 160.0!
        Me.spr_SyahukuList_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_SyahukuList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.spr_SyahukuList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.spr_SyahukuList_Sheet1.RowHeader.Columns.Get(0).Width = 34.0!
        Me.spr_SyahukuList_Sheet1.RowHeader.Visible = False
        Me.spr_SyahukuList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_SyahukuList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_SyahukuList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_SyahukuList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_SyahukuList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'imsk_Bikou
        '
        Me.imsk_Bikou.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.imsk_Bikou.Cursor = System.Windows.Forms.Cursors.Default
        Me.imsk_Bikou.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imsk_Bikou.DisabledForeColor = System.Drawing.Color.Black
        MaskPatternField1.MaxLength = 20
        MaskPatternField1.MinLength = 0
        MaskPatternField1.Pattern = "\H^\042\054"
        Me.imsk_Bikou.Fields.AddRange(New GrapeCity.Win.Editors.Fields.MaskField() {MaskPatternField1})
        Me.imsk_Bikou.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.imsk_Bikou.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.imsk_Bikou.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.imsk_Bikou.Location = New System.Drawing.Point(109, 100)
        Me.imsk_Bikou.Name = "imsk_Bikou"
        Me.imsk_Bikou.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.GcShortcut1.SetShortcuts(Me.imsk_Bikou, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.imsk_Bikou}, New String() {"ShortcutClear"}))
        Me.imsk_Bikou.Size = New System.Drawing.Size(130, 20)
        Me.imsk_Bikou.TabIndex = 10
        '
        'inm_Keigenritsu
        '
        Me.inm_Keigenritsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.inm_Keigenritsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Keigenritsu.DisabledForeColor = System.Drawing.Color.Black
        NumberIntegerPartDisplayField1.GroupSizes = New Integer() {0}
        NumberDecimalPartDisplayField1.MaxDigits = 1
        NumberDecimalPartDisplayField1.MinDigits = 1
        Me.inm_Keigenritsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.NumberDisplayField() {NumberSignDisplayField1, NumberIntegerPartDisplayField1, NumberDecimalSeparatorDisplayField1, NumberDecimalPartDisplayField1})
        Me.inm_Keigenritsu.DropDown.AllowDrop = False
        Me.inm_Keigenritsu.DropDownCalculator.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_Keigenritsu.Fields.DecimalPart.MaxDigits = 1
        Me.inm_Keigenritsu.Fields.DecimalPart.MinDigits = 1
        Me.inm_Keigenritsu.Fields.IntegerPart.GroupSizes = New Integer() {0}
        Me.inm_Keigenritsu.Fields.IntegerPart.MaxDigits = 3
        Me.inm_Keigenritsu.Fields.IntegerPart.MinDigits = 1
        Me.inm_Keigenritsu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.inm_Keigenritsu.HighlightText = True
        Me.inm_Keigenritsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.inm_Keigenritsu.Location = New System.Drawing.Point(109, 80)
        Me.inm_Keigenritsu.Name = "inm_Keigenritsu"
        Me.inm_Keigenritsu.NegativeColor = System.Drawing.Color.Black
        Me.GcShortcut1.SetShortcuts(Me.inm_Keigenritsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.inm_Keigenritsu}, New String() {"SetZero"}))
        Me.inm_Keigenritsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.inm_Keigenritsu.Size = New System.Drawing.Size(35, 20)
        Me.inm_Keigenritsu.TabIndex = 7
        ValueProcess4.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcNumberValidator1.GetValidateActions(Me.inm_Keigenritsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess4})
        InvalidRange4.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        InvalidRange4.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GcNumberValidator1.GetValidateItems(Me.inm_Keigenritsu).AddRange(New Object() {InvalidRange4})
        Me.inm_Keigenritsu.ValueSign = GrapeCity.Win.Editors.ValueSignControl.Positive
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_SNengetsu
        '
        Me.ied_SNengetsu.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_SNengetsu.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_SNengetsu.DisabledForeColor = System.Drawing.Color.Black
        DateEraYearDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField9.Text = "年"
        DateMonthDisplayField1.ShowLeadingZero = True
        DateLiteralDisplayField10.Text = "月"
        Me.ied_SNengetsu.DisplayFields.AddRange(New GrapeCity.Win.Editors.Fields.DateDisplayField() {DateLiteralDisplayField8, DateEraYearDisplayField1, DateLiteralDisplayField9, DateMonthDisplayField1, DateLiteralDisplayField10})
        Me.ied_SNengetsu.DropDown.AllowDrop = False
        Me.ied_SNengetsu.DropDownCalendar.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DateLiteralField6.Text = "年"
        DateLiteralField7.Text = "月"
        Me.ied_SNengetsu.Fields.AddRange(New GrapeCity.Win.Editors.Fields.DateField() {DateLiteralField5, DateEraYearField1, DateLiteralField6, DateMonthField1, DateLiteralField7})
        Me.ied_SNengetsu.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Flat
        Me.ied_SNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_SNengetsu.HighlightText = GrapeCity.Win.Editors.HighlightText.All
        Me.ied_SNengetsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_SNengetsu.Location = New System.Drawing.Point(109, 20)
        Me.ied_SNengetsu.Name = "ied_SNengetsu"
        Me.GcShortcut1.SetShortcuts(Me.ied_SNengetsu, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_SNengetsu}, New String() {"ShortcutClear"}))
        Me.ied_SNengetsu.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.ied_SNengetsu.Size = New System.Drawing.Size(84, 20)
        Me.ied_SNengetsu.TabIndex = 1
        ValueProcess5.ValueProcessOption = GrapeCity.Win.Editors.ValueProcessOption.Restore
        Me.GcDateValidator1.GetValidateActions(Me.ied_SNengetsu).AddRange(New GrapeCity.Win.Editors.ValidateAction() {ValueProcess5})
        Me.GcDateValidator1.GetValidateItems(Me.ied_SNengetsu).AddRange(New Object() {InvalidRange2})
        Me.ied_SNengetsu.Value = Nothing
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'btn_Delete5
        '
        Me.btn_Delete5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Delete5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete5.Location = New System.Drawing.Point(373, 207)
        Me.btn_Delete5.Name = "btn_Delete5"
        Me.btn_Delete5.Size = New System.Drawing.Size(80, 25)
        Me.btn_Delete5.TabIndex = 9
        Me.btn_Delete5.Text = "行削除"
        Me.btn_Delete5.UseVisualStyleBackColor = False
        '
        'lbl_Bikou
        '
        Me.lbl_Bikou.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Bikou.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Bikou.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Bikou.Location = New System.Drawing.Point(15, 100)
        Me.lbl_Bikou.Name = "lbl_Bikou"
        Me.lbl_Bikou.Size = New System.Drawing.Size(94, 20)
        Me.lbl_Bikou.TabIndex = 9
        Me.lbl_Bikou.Text = "備考"
        Me.lbl_Bikou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_HokensyaNo
        '
        Me.icmb_HokensyaNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_HokensyaNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_HokensyaNo.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_HokensyaNo.DropDown.AllowResize = False
        Me.icmb_HokensyaNo.DropDownMaxHeight = 98
        Me.icmb_HokensyaNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_HokensyaNo.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.System
        Me.icmb_HokensyaNo.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_HokensyaNo.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_HokensyaNo.ListHeaderPane.Height = 19
        Me.icmb_HokensyaNo.ListHeaderPane.Visible = False
        '項目あたり1行表示
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_HokensyaNo.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_HokensyaNo.Location = New System.Drawing.Point(109, 60)
        Me.icmb_HokensyaNo.Name = "icmb_HokensyaNo"
        Me.icmb_HokensyaNo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.icmb_HokensyaNo.Size = New System.Drawing.Size(186, 20)
        Me.icmb_HokensyaNo.TabIndex = 5
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Name = "DropDownButton3"
        '
        'grp_TourokuInfo
        '
        Me.grp_TourokuInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_TourokuInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_TourokuInfo.Controls.Add(Me.imsk_Bikou)
        Me.grp_TourokuInfo.Controls.Add(Me.inm_Keigenritsu)
        Me.grp_TourokuInfo.Controls.Add(Me.lbl_Bikou)
        Me.grp_TourokuInfo.Controls.Add(Me.icmb_HokensyaNo)
        Me.grp_TourokuInfo.Controls.Add(Me.lbl_Hokensya)
        Me.grp_TourokuInfo.Controls.Add(Me.Label2)
        Me.grp_TourokuInfo.Controls.Add(Me.lbl_Kigenritsu)
        Me.grp_TourokuInfo.Controls.Add(Me.ied_SNengetsu)
        Me.grp_TourokuInfo.Controls.Add(Me.Label4)
        Me.grp_TourokuInfo.Controls.Add(Me.ied_ENengetsu)
        Me.grp_TourokuInfo.Controls.Add(Me.Label5)
        Me.grp_TourokuInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_TourokuInfo.Location = New System.Drawing.Point(8, 11)
        Me.grp_TourokuInfo.Name = "grp_TourokuInfo"
        Me.grp_TourokuInfo.Size = New System.Drawing.Size(456, 136)
        Me.grp_TourokuInfo.TabIndex = 5
        Me.grp_TourokuInfo.TabStop = False
        '
        'lbl_Hokensya
        '
        Me.lbl_Hokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hokensya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hokensya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Hokensya.Location = New System.Drawing.Point(15, 60)
        Me.lbl_Hokensya.Name = "lbl_Hokensya"
        Me.lbl_Hokensya.Size = New System.Drawing.Size(94, 20)
        Me.lbl_Hokensya.TabIndex = 4
        Me.lbl_Hokensya.Text = "請求先保険者"
        Me.lbl_Hokensya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(146, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "％"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigenritsu
        '
        Me.lbl_Kigenritsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kigenritsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kigenritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kigenritsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kigenritsu.Location = New System.Drawing.Point(15, 80)
        Me.lbl_Kigenritsu.Name = "lbl_Kigenritsu"
        Me.lbl_Kigenritsu.Size = New System.Drawing.Size(94, 20)
        Me.lbl_Kigenritsu.TabIndex = 6
        Me.lbl_Kigenritsu.Text = "軽減率"
        Me.lbl_Kigenritsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Down5
        '
        Me.btn_Down5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Down5.Image = CType(resources.GetObject("btn_Down5.Image"), System.Drawing.Image)
        Me.btn_Down5.Location = New System.Drawing.Point(144, 204)
        Me.btn_Down5.Name = "btn_Down5"
        Me.btn_Down5.Size = New System.Drawing.Size(33, 33)
        Me.btn_Down5.TabIndex = 6
        '
        'UserSyahukuInfoControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.btn_Up5)
        Me.Controls.Add(Me.grp_List)
        Me.Controls.Add(Me.btn_Delete5)
        Me.Controls.Add(Me.grp_TourokuInfo)
        Me.Controls.Add(Me.btn_Down5)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "UserSyahukuInfoControl"
        Me.Size = New System.Drawing.Size(472, 516)
        CType(Me.ied_ENengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_List.ResumeLayout(False)
        CType(Me.spr_SyahukuList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_SyahukuList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imsk_Bikou, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.inm_Keigenritsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_SNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_HokensyaNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TourokuInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Up5 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ied_ENengetsu As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grp_List As System.Windows.Forms.GroupBox
    Friend WithEvents spr_SyahukuList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_SyahukuList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents imsk_Bikou As GrapeCity.Win.Editors.GcMask
    Friend WithEvents inm_Keigenritsu As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents ied_SNengetsu As GrapeCity.Win.Editors.GcDateTime
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_Delete5 As System.Windows.Forms.Button
    Friend WithEvents lbl_Bikou As System.Windows.Forms.Label
    Friend WithEvents icmb_HokensyaNo As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_TourokuInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Hokensya As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigenritsu As System.Windows.Forms.Label
    Friend WithEvents btn_Down5 As System.Windows.Forms.Button
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator

End Class
End Namespace
