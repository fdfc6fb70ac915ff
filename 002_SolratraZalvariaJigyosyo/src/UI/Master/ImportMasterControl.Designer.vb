Namespace UI.Master
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportMasterControl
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer2 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer1 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer2 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer6 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer3 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ColumnHeaderRenderer3 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer3 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer7 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer8 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer4 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer9 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer10 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer5 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim ColumnHeaderRenderer4 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer
        Dim RowHeaderRenderer4 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer11 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer12 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer6 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim EnhancedColumnHeaderRenderer13 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedColumnHeaderRenderer14 As FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer
        Dim EnhancedRowHeaderRenderer7 As FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer = New FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportMasterControl))
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer1 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle10 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle13 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle14 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer1 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle39 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim CustomSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim EnhancedInterfaceRenderer1 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Dim DefaultFocusIndicatorRenderer2 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer2 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle11 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle12 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle15 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle16 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer2 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle40 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim CustomSkin2 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim EnhancedInterfaceRenderer2 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Dim DefaultFocusIndicatorRenderer3 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim NamedStyle17 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim NamedStyle18 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim CornerRenderer3 As FarPoint.Win.Spread.CellType.CornerRenderer = New FarPoint.Win.Spread.CellType.CornerRenderer
        Dim NamedStyle19 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnHeaderEnhanced")
        Dim NamedStyle20 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ColumnFooterEnhanced")
        Dim NamedStyle21 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderEnhanced")
        Dim NamedStyle22 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CornerEnhanced")
        Dim EnhancedCornerRenderer3 As FarPoint.Win.Spread.CellType.EnhancedCornerRenderer = New FarPoint.Win.Spread.CellType.EnhancedCornerRenderer
        Dim NamedStyle43 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType3 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType
        Dim CustomSkin3 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin
        Dim EnhancedInterfaceRenderer3 As FarPoint.Win.Spread.EnhancedInterfaceRenderer = New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        Dim EnhancedScrollBarRenderer3 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.spr_List_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.tlb_sep_Sep = New System.Windows.Forms.ToolBarButton
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        Me.tbl_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Delete = New System.Windows.Forms.ToolBarButton
        Me.tlb_sep_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tab_p_Guide = New GrapeCity.Win.Containers.GcTabPage
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser
        Me.tab_Guide = New GrapeCity.Win.Containers.GcTabControl
        Me.tab_Unit = New GrapeCity.Win.Containers.GcTabControl
        Me.tab_NomalUnit = New GrapeCity.Win.Containers.GcTabPage
        Me.grp_Database = New System.Windows.Forms.GroupBox
        Me.lbl_Count = New System.Windows.Forms.Label
        Me.spr_Database = New FarPoint.Win.Spread.FpSpread
        Me.spr_Database_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.prg_Count = New System.Windows.Forms.ProgressBar
        Me.btn_ToResult = New System.Windows.Forms.Button
        Me.btn_ToSourceFile = New System.Windows.Forms.Button
        Me.grp_SetteiInfo = New System.Windows.Forms.GroupBox
        Me.icmb_Drive = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.lbl_Drive = New System.Windows.Forms.Label
        Me.grp_File = New System.Windows.Forms.GroupBox
        Me.spr_File = New FarPoint.Win.Spread.FpSpread
        Me.spr_File_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.tab_InsuranceUnit = New GrapeCity.Win.Containers.GcTabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbl_Count2 = New System.Windows.Forms.Label
        Me.spr_UnitsMasterList = New FarPoint.Win.Spread.FpSpread
        Me.spr_UnitsMasterList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.prg_Count2 = New System.Windows.Forms.ProgressBar
        Me.btn_ToResult2 = New System.Windows.Forms.Button
        Me.btn_ToSourceFile2 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btn_SanSyou = New System.Windows.Forms.Button
        Me.ied_IncludeFile = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ied_Count = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ied_Meisyo = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ied_No = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_p_Guide.SuspendLayout()
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tab_Guide, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Guide.SuspendLayout()
        CType(Me.tab_Unit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_Unit.SuspendLayout()
        Me.tab_NomalUnit.SuspendLayout()
        Me.grp_Database.SuspendLayout()
        CType(Me.spr_Database, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Database_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_SetteiInfo.SuspendLayout()
        CType(Me.icmb_Drive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_File.SuspendLayout()
        CType(Me.spr_File, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_File_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_InsuranceUnit.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.spr_UnitsMasterList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_UnitsMasterList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColumnHeaderRenderer2
        '
        ColumnHeaderRenderer2.Name = "ColumnHeaderRenderer2"
        ColumnHeaderRenderer2.TextRotationAngle = 0
        '
        'RowHeaderRenderer2
        '
        RowHeaderRenderer2.Name = "RowHeaderRenderer2"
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
        'ColumnHeaderRenderer1
        '
        ColumnHeaderRenderer1.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer1.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer1.Name = "ColumnHeaderRenderer1"
        ColumnHeaderRenderer1.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer1.TextRotationAngle = 0
        '
        'RowHeaderRenderer1
        '
        RowHeaderRenderer1.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer1.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer1.Name = "RowHeaderRenderer1"
        RowHeaderRenderer1.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer1.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer3
        '
        EnhancedColumnHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer3.Name = "EnhancedColumnHeaderRenderer3"
        EnhancedColumnHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer3.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer4
        '
        EnhancedColumnHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer4.Name = "EnhancedColumnHeaderRenderer4"
        EnhancedColumnHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer4.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer2
        '
        EnhancedRowHeaderRenderer2.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer2.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer2.Name = "EnhancedRowHeaderRenderer2"
        EnhancedRowHeaderRenderer2.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer2.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer5
        '
        EnhancedColumnHeaderRenderer5.Name = "EnhancedColumnHeaderRenderer5"
        EnhancedColumnHeaderRenderer5.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer6
        '
        EnhancedColumnHeaderRenderer6.Name = "EnhancedColumnHeaderRenderer6"
        EnhancedColumnHeaderRenderer6.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer3
        '
        EnhancedRowHeaderRenderer3.Name = "EnhancedRowHeaderRenderer3"
        EnhancedRowHeaderRenderer3.TextRotationAngle = 0
        '
        'ColumnHeaderRenderer3
        '
        ColumnHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer3.Name = "ColumnHeaderRenderer3"
        ColumnHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer3.TextRotationAngle = 0
        '
        'RowHeaderRenderer3
        '
        RowHeaderRenderer3.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer3.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer3.Name = "RowHeaderRenderer3"
        RowHeaderRenderer3.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer3.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer7
        '
        EnhancedColumnHeaderRenderer7.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer7.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer7.Name = "EnhancedColumnHeaderRenderer7"
        EnhancedColumnHeaderRenderer7.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer7.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer8
        '
        EnhancedColumnHeaderRenderer8.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer8.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer8.Name = "EnhancedColumnHeaderRenderer8"
        EnhancedColumnHeaderRenderer8.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer8.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer4
        '
        EnhancedRowHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer4.Name = "EnhancedRowHeaderRenderer4"
        EnhancedRowHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer4.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer9
        '
        EnhancedColumnHeaderRenderer9.Name = "EnhancedColumnHeaderRenderer9"
        EnhancedColumnHeaderRenderer9.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer10
        '
        EnhancedColumnHeaderRenderer10.Name = "EnhancedColumnHeaderRenderer10"
        EnhancedColumnHeaderRenderer10.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer5
        '
        EnhancedRowHeaderRenderer5.Name = "EnhancedRowHeaderRenderer5"
        EnhancedRowHeaderRenderer5.TextRotationAngle = 0
        '
        'ColumnHeaderRenderer4
        '
        ColumnHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        ColumnHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderRenderer4.Name = "ColumnHeaderRenderer4"
        ColumnHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        ColumnHeaderRenderer4.TextRotationAngle = 0
        '
        'RowHeaderRenderer4
        '
        RowHeaderRenderer4.BackColor = System.Drawing.SystemColors.Control
        RowHeaderRenderer4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderRenderer4.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderRenderer4.Name = "RowHeaderRenderer4"
        RowHeaderRenderer4.RightToLeft = System.Windows.Forms.RightToLeft.No
        RowHeaderRenderer4.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer11
        '
        EnhancedColumnHeaderRenderer11.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer11.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer11.Name = "EnhancedColumnHeaderRenderer11"
        EnhancedColumnHeaderRenderer11.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer11.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer12
        '
        EnhancedColumnHeaderRenderer12.BackColor = System.Drawing.SystemColors.Control
        EnhancedColumnHeaderRenderer12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedColumnHeaderRenderer12.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedColumnHeaderRenderer12.Name = "EnhancedColumnHeaderRenderer12"
        EnhancedColumnHeaderRenderer12.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedColumnHeaderRenderer12.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer6
        '
        EnhancedRowHeaderRenderer6.BackColor = System.Drawing.SystemColors.Control
        EnhancedRowHeaderRenderer6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        EnhancedRowHeaderRenderer6.ForeColor = System.Drawing.SystemColors.ControlText
        EnhancedRowHeaderRenderer6.Name = "EnhancedRowHeaderRenderer6"
        EnhancedRowHeaderRenderer6.RightToLeft = System.Windows.Forms.RightToLeft.No
        EnhancedRowHeaderRenderer6.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer13
        '
        EnhancedColumnHeaderRenderer13.Name = "EnhancedColumnHeaderRenderer13"
        EnhancedColumnHeaderRenderer13.TextRotationAngle = 0
        '
        'EnhancedColumnHeaderRenderer14
        '
        EnhancedColumnHeaderRenderer14.Name = "EnhancedColumnHeaderRenderer14"
        EnhancedColumnHeaderRenderer14.TextRotationAngle = 0
        '
        'EnhancedRowHeaderRenderer7
        '
        EnhancedRowHeaderRenderer7.Name = "EnhancedRowHeaderRenderer7"
        EnhancedRowHeaderRenderer7.TextRotationAngle = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "Winter.jpg")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "Meu1")
        Me.ImageList1.Images.SetKeyName(4, "Meu4")
        '
        'spr_List_Sheet1
        '
        Me.spr_List_Sheet1.Reset()
        Me.spr_List_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_List_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_List_Sheet1.ColumnCount = 3
        Me.spr_List_Sheet1.RowCount = 0
        Me.spr_List_Sheet1.ActiveColumnIndex = -1
        Me.spr_List_Sheet1.ActiveRowIndex = -1
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "サービスコード"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "適用開始月"
        Me.spr_List_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "サービス略称"
        Me.spr_List_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.FixedPoint = False
        NumberCellType1.MaximumValue = 999999
        NumberCellType1.MinimumValue = 0
        Me.spr_List_Sheet1.Columns.Get(0).CellType = NumberCellType1
        Me.spr_List_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(0).Label = "サービスコード"
        Me.spr_List_Sheet1.Columns.Get(0).Locked = True
        Me.spr_List_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_List_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(0).Width = 56.0!
        Me.spr_List_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(1).Label = "適用開始月"
        Me.spr_List_Sheet1.Columns.Get(1).Locked = True
        Me.spr_List_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_List_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(1).Width = 77.0!
        Me.spr_List_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_List_Sheet1.Columns.Get(2).Label = "サービス略称"
        Me.spr_List_Sheet1.Columns.Get(2).Locked = True
        Me.spr_List_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_List_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_List_Sheet1.Columns.Get(2).Width = 96.0!
        Me.spr_List_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        '
        'spr_List_Sheet1.RowHeader.Columns.DefaultColumnHeaderRenderer
        '
        Me.spr_List_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_List_Sheet1.RowHeader.Visible = False
        Me.spr_List_Sheet1.SelectionBackColor = System.Drawing.Color.Navy
        Me.spr_List_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_List_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_List_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tlb_sep_Sep
        '
        Me.tlb_sep_Sep.Name = "tlb_sep_Sep"
        Me.tlb_sep_Sep.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbl_btn_Return, Me.tlb_sep_Sep, Me.tlb_btn_Delete, Me.tlb_sep_Sep1})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.ImageList = Me.ImageList1
        Me.tlb_Menu.Location = New System.Drawing.Point(0, 0)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(814, 56)
        Me.tlb_Menu.TabIndex = 12
        Me.tlb_Menu.TabStop = True
        '
        'tbl_btn_Return
        '
        Me.tbl_btn_Return.ImageIndex = 3
        Me.tbl_btn_Return.Name = "tbl_btn_Return"
        Me.tbl_btn_Return.Text = "      戻る      "
        '
        'tlb_btn_Delete
        '
        Me.tlb_btn_Delete.ImageIndex = 4
        Me.tlb_btn_Delete.Name = "tlb_btn_Delete"
        Me.tlb_btn_Delete.Text = "削除"
        '
        'tlb_sep_Sep1
        '
        Me.tlb_sep_Sep1.Name = "tlb_sep_Sep1"
        Me.tlb_sep_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tab_p_Guide
        '
        Me.tab_p_Guide.Controls.Add(Me.WebBrowser)
        Me.tab_p_Guide.Location = New System.Drawing.Point(4, 22)
        Me.tab_p_Guide.Name = "tab_p_Guide"
        Me.tab_p_Guide.Size = New System.Drawing.Size(262, 532)
        Me.tab_p_Guide.TabIndex = 0
        Me.tab_p_Guide.Text = "入力のヒント"
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Enabled = True
        Me.WebBrowser.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser.Size = New System.Drawing.Size(256, 526)
        Me.WebBrowser.TabIndex = 1
        Me.WebBrowser.TabStop = False
        '
        'tab_Guide
        '
        Me.tab_Guide.Cursor = System.Windows.Forms.Cursors.Default
        Me.tab_Guide.Location = New System.Drawing.Point(0, 67)
        Me.tab_Guide.Name = "tab_Guide"
        Me.tab_Guide.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, GrapeCity.Win.Containers.VisualStyle.Office2003, CType(81922, GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_Guide.Size = New System.Drawing.Size(270, 558)
        Me.tab_Guide.SizeMode = GrapeCity.Win.Containers.TabSizeMode.Fixed
        Me.tab_Guide.TabIndex = 13
        Me.tab_Guide.TabPages.Add(Me.tab_p_Guide)
        Me.tab_Guide.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.None, GrapeCity.Win.Common.TextHAlign.Near, GrapeCity.Win.Common.TextVAlign.Near, GrapeCity.Win.Common.ImageAlign.Top, GrapeCity.Win.Common.TextWrapMode.NoWrap, GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 18))
        Me.tab_Guide.TransparentBackground = True
        '
        'tab_Unit
        '
        Me.tab_Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.tab_Unit.Location = New System.Drawing.Point(279, 67)
        Me.tab_Unit.Name = "tab_Unit"
        Me.tab_Unit.NavigatorStyle = New GrapeCity.Win.Containers.NavigatorStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, GrapeCity.Win.Containers.VisualStyle.Office2003, CType(81922, GrapeCity.Win.Containers.TabNavigatorType), New System.Drawing.Size(0, 0), "", "", "", "")
        Me.tab_Unit.Size = New System.Drawing.Size(530, 559)
        Me.tab_Unit.SizeMode = GrapeCity.Win.Containers.TabSizeMode.Fixed
        Me.tab_Unit.TabIndex = 18
        Me.tab_Unit.TabPages.Add(Me.tab_NomalUnit)
        Me.tab_Unit.TabPages.Add(Me.tab_InsuranceUnit)
        Me.tab_Unit.TabStyle = New GrapeCity.Win.Containers.TabStyle(System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, Nothing, GrapeCity.Win.Common.TextEffect.None, GrapeCity.Win.Common.TextHAlign.Near, GrapeCity.Win.Common.TextVAlign.Near, GrapeCity.Win.Common.ImageAlign.Top, GrapeCity.Win.Common.TextWrapMode.NoWrap, GrapeCity.Win.Common.EllipsisMode.None, Nothing, Nothing, New GrapeCity.Win.Common.Margins(0, 0, 0, 0), New System.Drawing.Size(125, 18))
        Me.tab_Unit.TransparentBackground = True
        '
        'tab_NomalUnit
        '
        Me.tab_NomalUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_NomalUnit.Controls.Add(Me.grp_Database)
        Me.tab_NomalUnit.Controls.Add(Me.btn_ToResult)
        Me.tab_NomalUnit.Controls.Add(Me.btn_ToSourceFile)
        Me.tab_NomalUnit.Controls.Add(Me.grp_SetteiInfo)
        Me.tab_NomalUnit.Controls.Add(Me.grp_File)
        Me.tab_NomalUnit.Location = New System.Drawing.Point(4, 22)
        Me.tab_NomalUnit.Name = "tab_NomalUnit"
        Me.tab_NomalUnit.Size = New System.Drawing.Size(522, 533)
        Me.tab_NomalUnit.TabIndex = 0
        Me.tab_NomalUnit.Tag = ""
        Me.tab_NomalUnit.Text = "標準単位数マスタ"
        '
        'grp_Database
        '
        Me.grp_Database.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Database.Controls.Add(Me.lbl_Count)
        Me.grp_Database.Controls.Add(Me.spr_Database)
        Me.grp_Database.Controls.Add(Me.prg_Count)
        Me.grp_Database.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Database.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Database.Location = New System.Drawing.Point(1, 295)
        Me.grp_Database.Name = "grp_Database"
        Me.grp_Database.Size = New System.Drawing.Size(515, 232)
        Me.grp_Database.TabIndex = 16
        Me.grp_Database.TabStop = False
        Me.grp_Database.Text = "取込み結果DB"
        '
        'lbl_Count
        '
        Me.lbl_Count.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Count.Location = New System.Drawing.Point(15, 202)
        Me.lbl_Count.Name = "lbl_Count"
        Me.lbl_Count.Size = New System.Drawing.Size(492, 19)
        Me.lbl_Count.TabIndex = 2
        Me.lbl_Count.Text = "99999/99999 件完了"
        Me.lbl_Count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'spr_Database
        '
        Me.spr_Database.AccessibleDescription = "spr_Database, Sheet1, Row 0, Column 0, "
        Me.spr_Database.AllowUserZoom = False
        Me.spr_Database.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.spr_Database.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Database.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.spr_Database.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_Database.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_Database.Location = New System.Drawing.Point(13, 24)
        Me.spr_Database.Name = "spr_Database"
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Renderer = ColumnHeaderRenderer2
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle5.BackColor = System.Drawing.SystemColors.Control
        NamedStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Renderer = RowHeaderRenderer2
        NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle6.BackColor = System.Drawing.SystemColors.Control
        NamedStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Renderer = CornerRenderer1
        NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle9.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle9.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle9.Renderer = EnhancedColumnHeaderRenderer2
        NamedStyle9.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle10.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle10.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle10.Renderer = EnhancedColumnHeaderRenderer1
        NamedStyle10.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle13.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle13.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle13.Renderer = EnhancedRowHeaderRenderer1
        NamedStyle13.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle14.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle14.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle14.Renderer = EnhancedCornerRenderer1
        NamedStyle14.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle39.BackColor = System.Drawing.SystemColors.Window
        NamedStyle39.CellType = GeneralCellType1
        NamedStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle39.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle39.Renderer = GeneralCellType1
        Me.spr_Database.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle5, NamedStyle6, NamedStyle9, NamedStyle10, NamedStyle13, NamedStyle14, NamedStyle39})
        Me.spr_Database.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_Database.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_Database.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.None
        Me.spr_Database.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Database_Sheet1})
        Me.spr_Database.Size = New System.Drawing.Size(496, 161)
        CustomSkin1.ColumnFooterDefaultStyle = NamedStyle10
        CustomSkin1.ColumnHeaderDefaultStyle = NamedStyle9
        CustomSkin1.CornerDefaultStyle = NamedStyle14
        CustomSkin1.DefaultStyle = NamedStyle39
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
        CustomSkin1.RowHeaderDefaultStyle = NamedStyle13
        CustomSkin1.ScrollBarRenderer = EnhancedScrollBarRenderer1
        CustomSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_Database.Skin = CustomSkin1
        Me.spr_Database.TabIndex = 0
        Me.spr_Database.TabStop = False
        Me.spr_Database.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_Database.SetViewportLeftColumn(0, 0, 6)
        Me.spr_Database.SetViewportTopRow(0, 0, 6)
        Me.spr_Database.SetActiveViewport(0, -1, -1)
        '
        'spr_Database_Sheet1
        '
        Me.spr_Database_Sheet1.Reset()
        Me.spr_Database_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_Database_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_Database_Sheet1.ColumnCount = 6
        Me.spr_Database_Sheet1.RowCount = 0
        Me.spr_Database_Sheet1.ActiveColumnIndex = -1
        Me.spr_Database_Sheet1.ActiveRowIndex = -1
        Me.spr_Database_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_Database_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "DB名称"
        Me.spr_Database_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "取込前"
        Me.spr_Database_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "件数"
        Me.spr_Database_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "結果"
        Me.spr_Database_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "取込後"
        Me.spr_Database_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "件数"
        Me.spr_Database_Sheet1.Columns.Get(0).Label = "DB名称"
        Me.spr_Database_Sheet1.Columns.Get(0).Locked = True
        Me.spr_Database_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_Database_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Database_Sheet1.Columns.Get(0).Width = 116.0!
        Me.spr_Database_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Database_Sheet1.Columns.Get(1).Label = "取込前"
        Me.spr_Database_Sheet1.Columns.Get(1).Locked = True
        Me.spr_Database_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_Database_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Database_Sheet1.Columns.Get(1).Width = 117.0!
        Me.spr_Database_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Database_Sheet1.Columns.Get(2).Label = "件数"
        Me.spr_Database_Sheet1.Columns.Get(2).Locked = True
        Me.spr_Database_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_Database_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Database_Sheet1.Columns.Get(2).Width = 49.0!
        Me.spr_Database_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Database_Sheet1.Columns.Get(3).Label = "結果"
        Me.spr_Database_Sheet1.Columns.Get(3).Locked = True
        Me.spr_Database_Sheet1.Columns.Get(3).Resizable = False
        Me.spr_Database_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Database_Sheet1.Columns.Get(3).Width = 43.0!
        Me.spr_Database_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Database_Sheet1.Columns.Get(4).Label = "取込後"
        Me.spr_Database_Sheet1.Columns.Get(4).Locked = True
        Me.spr_Database_Sheet1.Columns.Get(4).Resizable = False
        Me.spr_Database_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Database_Sheet1.Columns.Get(4).Width = 117.0!
        Me.spr_Database_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Database_Sheet1.Columns.Get(5).Label = "件数"
        Me.spr_Database_Sheet1.Columns.Get(5).Locked = True
        Me.spr_Database_Sheet1.Columns.Get(5).Resizable = False
        Me.spr_Database_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Database_Sheet1.Columns.Get(5).Width = 49.0!
        Me.spr_Database_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_Database_Sheet1.FrozenColumnCount = 6
        Me.spr_Database_Sheet1.FrozenRowCount = 6
        Me.spr_Database_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        '
        'spr_Database_Sheet1.RowHeader.Columns.DefaultColumnHeaderRenderer
        '
        Me.spr_Database_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_Database_Sheet1.RowHeader.Visible = False
        Me.spr_Database_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.None
        Me.spr_Database_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.spr_Database_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'prg_Count
        '
        Me.prg_Count.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.prg_Count.Location = New System.Drawing.Point(13, 185)
        Me.prg_Count.Name = "prg_Count"
        Me.prg_Count.Size = New System.Drawing.Size(496, 13)
        Me.prg_Count.Step = 1
        Me.prg_Count.TabIndex = 1
        '
        'btn_ToResult
        '
        Me.btn_ToResult.BackColor = System.Drawing.SystemColors.Control
        Me.btn_ToResult.Enabled = False
        Me.btn_ToResult.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btn_ToResult.Image = CType(resources.GetObject("btn_ToResult.Image"), System.Drawing.Image)
        Me.btn_ToResult.Location = New System.Drawing.Point(239, 256)
        Me.btn_ToResult.Name = "btn_ToResult"
        Me.btn_ToResult.Size = New System.Drawing.Size(33, 33)
        Me.btn_ToResult.TabIndex = 15
        Me.btn_ToResult.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_ToResult.UseVisualStyleBackColor = False
        '
        'btn_ToSourceFile
        '
        Me.btn_ToSourceFile.BackColor = System.Drawing.SystemColors.Control
        Me.btn_ToSourceFile.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btn_ToSourceFile.Image = CType(resources.GetObject("btn_ToSourceFile.Image"), System.Drawing.Image)
        Me.btn_ToSourceFile.Location = New System.Drawing.Point(239, 80)
        Me.btn_ToSourceFile.Name = "btn_ToSourceFile"
        Me.btn_ToSourceFile.Size = New System.Drawing.Size(33, 33)
        Me.btn_ToSourceFile.TabIndex = 13
        Me.btn_ToSourceFile.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_ToSourceFile.UseVisualStyleBackColor = False
        '
        'grp_SetteiInfo
        '
        Me.grp_SetteiInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_SetteiInfo.Controls.Add(Me.icmb_Drive)
        Me.grp_SetteiInfo.Controls.Add(Me.lbl_Drive)
        Me.grp_SetteiInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_SetteiInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_SetteiInfo.Location = New System.Drawing.Point(1, 7)
        Me.grp_SetteiInfo.Name = "grp_SetteiInfo"
        Me.grp_SetteiInfo.Size = New System.Drawing.Size(515, 60)
        Me.grp_SetteiInfo.TabIndex = 12
        Me.grp_SetteiInfo.TabStop = False
        Me.grp_SetteiInfo.Text = "設定情報"
        '
        'icmb_Drive
        '
        Me.icmb_Drive.BackColor = System.Drawing.Color.White
        Me.icmb_Drive.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Drive.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Drive.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Drive.DropDown.AllowResize = False
        Me.icmb_Drive.DropDownMaxHeight = 98
        Me.icmb_Drive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Drive.Enabled = False
        Me.icmb_Drive.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.icmb_Drive.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Drive.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Drive.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Drive.ListHeaderPane.Height = 19
        Me.icmb_Drive.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_Drive.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_Drive.Location = New System.Drawing.Point(101, 24)
        Me.icmb_Drive.Name = "icmb_Drive"
        Me.icmb_Drive.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Drive.Size = New System.Drawing.Size(132, 20)
        Me.icmb_Drive.TabIndex = 1
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Enabled = False
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'lbl_Drive
        '
        Me.lbl_Drive.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Drive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Drive.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Drive.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Drive.Location = New System.Drawing.Point(21, 24)
        Me.lbl_Drive.Name = "lbl_Drive"
        Me.lbl_Drive.Size = New System.Drawing.Size(79, 20)
        Me.lbl_Drive.TabIndex = 0
        Me.lbl_Drive.Text = "ドライブ"
        Me.lbl_Drive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_File
        '
        Me.grp_File.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_File.Controls.Add(Me.spr_File)
        Me.grp_File.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_File.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_File.Location = New System.Drawing.Point(1, 121)
        Me.grp_File.Name = "grp_File"
        Me.grp_File.Size = New System.Drawing.Size(515, 122)
        Me.grp_File.TabIndex = 14
        Me.grp_File.TabStop = False
        Me.grp_File.Text = "取込み元ファイル"
        '
        'spr_File
        '
        Me.spr_File.AccessibleDescription = "spr_File, Sheet1, Row 0, Column 0, "
        Me.spr_File.AllowUserZoom = False
        Me.spr_File.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.spr_File.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_File.FocusRenderer = DefaultFocusIndicatorRenderer2
        Me.spr_File.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_File.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_File.Location = New System.Drawing.Point(13, 24)
        Me.spr_File.Name = "spr_File"
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Renderer = ColumnHeaderRenderer2
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle7.BackColor = System.Drawing.SystemColors.Control
        NamedStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Renderer = RowHeaderRenderer2
        NamedStyle7.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle8.BackColor = System.Drawing.SystemColors.Control
        NamedStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle8.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Renderer = CornerRenderer2
        NamedStyle8.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle11.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle11.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle11.Renderer = EnhancedColumnHeaderRenderer2
        NamedStyle11.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle12.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle12.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle12.Renderer = EnhancedColumnHeaderRenderer1
        NamedStyle12.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle15.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle15.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle15.Renderer = EnhancedRowHeaderRenderer1
        NamedStyle15.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle16.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle16.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle16.Renderer = EnhancedCornerRenderer2
        NamedStyle16.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle40.BackColor = System.Drawing.SystemColors.Window
        NamedStyle40.CellType = GeneralCellType2
        NamedStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle40.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle40.Renderer = GeneralCellType2
        Me.spr_File.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle2, NamedStyle7, NamedStyle8, NamedStyle11, NamedStyle12, NamedStyle15, NamedStyle16, NamedStyle40})
        Me.spr_File.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_File.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_File.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.None
        Me.spr_File.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_File_Sheet1})
        Me.spr_File.Size = New System.Drawing.Size(446, 83)
        CustomSkin2.ColumnFooterDefaultStyle = NamedStyle12
        CustomSkin2.ColumnHeaderDefaultStyle = NamedStyle11
        CustomSkin2.CornerDefaultStyle = NamedStyle16
        CustomSkin2.DefaultStyle = NamedStyle40
        CustomSkin2.FocusRenderer = DefaultFocusIndicatorRenderer2
        EnhancedInterfaceRenderer2.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer2.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer2.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer2.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        CustomSkin2.InterfaceRenderer = EnhancedInterfaceRenderer2
        CustomSkin2.Name = "CustomSkin1"
        CustomSkin2.RowHeaderDefaultStyle = NamedStyle15
        CustomSkin2.ScrollBarRenderer = EnhancedScrollBarRenderer2
        CustomSkin2.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_File.Skin = CustomSkin2
        Me.spr_File.TabIndex = 0
        Me.spr_File.TabStop = False
        Me.spr_File.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_File.SetViewportLeftColumn(0, 0, 3)
        Me.spr_File.SetViewportTopRow(0, 0, 6)
        Me.spr_File.SetActiveViewport(0, -1, -1)
        '
        'spr_File_Sheet1
        '
        Me.spr_File_Sheet1.Reset()
        Me.spr_File_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_File_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_File_Sheet1.ColumnCount = 3
        Me.spr_File_Sheet1.RowCount = 0
        Me.spr_File_Sheet1.ActiveColumnIndex = -1
        Me.spr_File_Sheet1.ActiveRowIndex = -1
        Me.spr_File_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_File_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ファイル名称"
        Me.spr_File_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "ファイル内容"
        Me.spr_File_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "データ日付"
        Me.spr_File_Sheet1.Columns.Get(0).Label = "ファイル名称"
        Me.spr_File_Sheet1.Columns.Get(0).Locked = True
        Me.spr_File_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_File_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_File_Sheet1.Columns.Get(0).Width = 100.0!
        Me.spr_File_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_File_Sheet1.Columns.Get(1).Label = "ファイル内容"
        Me.spr_File_Sheet1.Columns.Get(1).Locked = True
        Me.spr_File_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_File_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_File_Sheet1.Columns.Get(1).Width = 228.0!
        Me.spr_File_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_File_Sheet1.Columns.Get(2).Label = "データ日付"
        Me.spr_File_Sheet1.Columns.Get(2).Locked = True
        Me.spr_File_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_File_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_File_Sheet1.Columns.Get(2).Width = 114.0!
        Me.spr_File_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_File_Sheet1.FrozenColumnCount = 3
        Me.spr_File_Sheet1.FrozenRowCount = 6
        Me.spr_File_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        '
        'spr_File_Sheet1.RowHeader.Columns.DefaultColumnHeaderRenderer
        '
        Me.spr_File_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_File_Sheet1.RowHeader.Visible = False
        Me.spr_File_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.None
        Me.spr_File_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'tab_InsuranceUnit
        '
        Me.tab_InsuranceUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_InsuranceUnit.Controls.Add(Me.GroupBox1)
        Me.tab_InsuranceUnit.Controls.Add(Me.btn_ToResult2)
        Me.tab_InsuranceUnit.Controls.Add(Me.btn_ToSourceFile2)
        Me.tab_InsuranceUnit.Controls.Add(Me.GroupBox2)
        Me.tab_InsuranceUnit.Controls.Add(Me.GroupBox3)
        Me.tab_InsuranceUnit.ForeColor = System.Drawing.Color.Black
        Me.tab_InsuranceUnit.Location = New System.Drawing.Point(4, 22)
        Me.tab_InsuranceUnit.Name = "tab_InsuranceUnit"
        Me.tab_InsuranceUnit.Size = New System.Drawing.Size(522, 533)
        Me.tab_InsuranceUnit.TabIndex = 1
        Me.tab_InsuranceUnit.Tag = ""
        Me.tab_InsuranceUnit.Text = "保険者単位数マスタ"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.lbl_Count2)
        Me.GroupBox1.Controls.Add(Me.spr_UnitsMasterList)
        Me.GroupBox1.Controls.Add(Me.prg_Count2)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(1, 261)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(517, 268)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "保険者別 単位数マスタ一覧"
        '
        'lbl_Count2
        '
        Me.lbl_Count2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Count2.Location = New System.Drawing.Point(5, 242)
        Me.lbl_Count2.Name = "lbl_Count2"
        Me.lbl_Count2.Size = New System.Drawing.Size(502, 19)
        Me.lbl_Count2.TabIndex = 3
        Me.lbl_Count2.Text = "99999/99999 件完了"
        Me.lbl_Count2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'spr_UnitsMasterList
        '
        Me.spr_UnitsMasterList.AccessibleDescription = "spr_UnitsMasterList, Sheet1"
        Me.spr_UnitsMasterList.AllowUserZoom = False
        Me.spr_UnitsMasterList.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.spr_UnitsMasterList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_UnitsMasterList.FocusRenderer = DefaultFocusIndicatorRenderer3
        Me.spr_UnitsMasterList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_UnitsMasterList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.spr_UnitsMasterList.Location = New System.Drawing.Point(5, 24)
        Me.spr_UnitsMasterList.Name = "spr_UnitsMasterList"
        NamedStyle3.BackColor = System.Drawing.SystemColors.Control
        NamedStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Renderer = ColumnHeaderRenderer4
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle17.BackColor = System.Drawing.SystemColors.Control
        NamedStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle17.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle17.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle17.Renderer = RowHeaderRenderer4
        NamedStyle17.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle18.BackColor = System.Drawing.SystemColors.Control
        NamedStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle18.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle18.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle18.Renderer = CornerRenderer3
        NamedStyle18.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle19.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle19.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle19.Renderer = EnhancedColumnHeaderRenderer14
        NamedStyle19.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle20.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle20.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle20.Renderer = EnhancedColumnHeaderRenderer13
        NamedStyle20.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(247, Byte), Integer))
        NamedStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle21.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle21.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle21.Renderer = EnhancedRowHeaderRenderer7
        NamedStyle21.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(233, Byte), Integer))
        NamedStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle22.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle22.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle22.Renderer = EnhancedCornerRenderer3
        NamedStyle22.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle43.BackColor = System.Drawing.SystemColors.Window
        NamedStyle43.CellType = GeneralCellType3
        NamedStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle43.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle43.Renderer = GeneralCellType3
        Me.spr_UnitsMasterList.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle3, NamedStyle17, NamedStyle18, NamedStyle19, NamedStyle20, NamedStyle21, NamedStyle22, NamedStyle43})
        Me.spr_UnitsMasterList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spr_UnitsMasterList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.spr_UnitsMasterList.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.None
        Me.spr_UnitsMasterList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_UnitsMasterList_Sheet1})
        Me.spr_UnitsMasterList.Size = New System.Drawing.Size(508, 202)
        CustomSkin3.ColumnFooterDefaultStyle = NamedStyle20
        CustomSkin3.ColumnHeaderDefaultStyle = NamedStyle19
        CustomSkin3.CornerDefaultStyle = NamedStyle22
        CustomSkin3.DefaultStyle = NamedStyle43
        CustomSkin3.FocusRenderer = DefaultFocusIndicatorRenderer3
        EnhancedInterfaceRenderer3.GrayAreaColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        EnhancedInterfaceRenderer3.ScrollBoxBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        EnhancedInterfaceRenderer3.SheetTabLowerActiveColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer3.SheetTabLowerNormalColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer3.SheetTabUpperActiveColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(244, Byte), Integer))
        EnhancedInterfaceRenderer3.SheetTabUpperNormalColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(249, Byte), Integer))
        EnhancedInterfaceRenderer3.TabStripBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(161, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(221, Byte), Integer))
        CustomSkin3.InterfaceRenderer = EnhancedInterfaceRenderer3
        CustomSkin3.Name = "CustomSkin1"
        CustomSkin3.RowHeaderDefaultStyle = NamedStyle21
        CustomSkin3.ScrollBarRenderer = EnhancedScrollBarRenderer3
        CustomSkin3.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer
        Me.spr_UnitsMasterList.Skin = CustomSkin3
        Me.spr_UnitsMasterList.TabIndex = 0
        Me.spr_UnitsMasterList.TabStop = False
        Me.spr_UnitsMasterList.SetActiveViewport(0, -1, -1)
        '
        'spr_UnitsMasterList_Sheet1
        '
        Me.spr_UnitsMasterList_Sheet1.Reset()
        Me.spr_UnitsMasterList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_UnitsMasterList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_UnitsMasterList_Sheet1.ColumnCount = 6
        Me.spr_UnitsMasterList_Sheet1.RowCount = 0
        Me.spr_UnitsMasterList_Sheet1.ActiveColumnIndex = -1
        Me.spr_UnitsMasterList_Sheet1.ActiveRowIndex = -1
        Me.spr_UnitsMasterList_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_UnitsMasterList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "保険者番号"
        Me.spr_UnitsMasterList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "保険者名称"
        Me.spr_UnitsMasterList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "件数"
        Me.spr_UnitsMasterList_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "取込日"
        Me.spr_UnitsMasterList_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "結果"
        Me.spr_UnitsMasterList_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "件数"
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(0).Label = "保険者番号"
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(0).Locked = True
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(0).Resizable = False
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(0).Width = 77.0!
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(1).Label = "保険者名称"
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(1).Locked = True
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(1).Resizable = False
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(1).Width = 152.0!
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(2).Label = "件数"
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(2).Locked = True
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(2).Resizable = False
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(2).Width = 51.0!
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(3).Label = "取込日"
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(3).Locked = True
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(3).Resizable = False
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(3).Width = 115.0!
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(4).Label = "結果"
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(4).Locked = True
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(4).Resizable = False
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(4).Width = 43.0!
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(5).Label = "件数"
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(5).Locked = True
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(5).Resizable = False
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_UnitsMasterList_Sheet1.Columns.Get(5).Width = 49.0!
        Me.spr_UnitsMasterList_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_UnitsMasterList_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        '
        'spr_UnitsMasterList_Sheet1.RowHeader.Columns.DefaultColumnHeaderRenderer
        '
        Me.spr_UnitsMasterList_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_UnitsMasterList_Sheet1.RowHeader.Visible = False
        Me.spr_UnitsMasterList_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.spr_UnitsMasterList_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.spr_UnitsMasterList_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        Me.spr_UnitsMasterList_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_UnitsMasterList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'prg_Count2
        '
        Me.prg_Count2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.prg_Count2.Location = New System.Drawing.Point(5, 225)
        Me.prg_Count2.Name = "prg_Count2"
        Me.prg_Count2.Size = New System.Drawing.Size(492, 13)
        Me.prg_Count2.Step = 1
        Me.prg_Count2.TabIndex = 1
        '
        'btn_ToResult2
        '
        Me.btn_ToResult2.BackColor = System.Drawing.SystemColors.Control
        Me.btn_ToResult2.Enabled = False
        Me.btn_ToResult2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btn_ToResult2.Image = CType(resources.GetObject("btn_ToResult2.Image"), System.Drawing.Image)
        Me.btn_ToResult2.Location = New System.Drawing.Point(239, 221)
        Me.btn_ToResult2.Name = "btn_ToResult2"
        Me.btn_ToResult2.Size = New System.Drawing.Size(33, 33)
        Me.btn_ToResult2.TabIndex = 21
        Me.btn_ToResult2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_ToResult2.UseVisualStyleBackColor = False
        '
        'btn_ToSourceFile2
        '
        Me.btn_ToSourceFile2.BackColor = System.Drawing.SystemColors.Control
        Me.btn_ToSourceFile2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btn_ToSourceFile2.Image = CType(resources.GetObject("btn_ToSourceFile2.Image"), System.Drawing.Image)
        Me.btn_ToSourceFile2.Location = New System.Drawing.Point(239, 74)
        Me.btn_ToSourceFile2.Name = "btn_ToSourceFile2"
        Me.btn_ToSourceFile2.Size = New System.Drawing.Size(33, 33)
        Me.btn_ToSourceFile2.TabIndex = 20
        Me.btn_ToSourceFile2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_ToSourceFile2.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.btn_SanSyou)
        Me.GroupBox2.Controls.Add(Me.ied_IncludeFile)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(1, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(515, 60)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "取込み元ファイル"
        '
        'btn_SanSyou
        '
        Me.btn_SanSyou.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_SanSyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_SanSyou.Location = New System.Drawing.Point(463, 24)
        Me.btn_SanSyou.Name = "btn_SanSyou"
        Me.btn_SanSyou.Size = New System.Drawing.Size(40, 20)
        Me.btn_SanSyou.TabIndex = 19
        Me.btn_SanSyou.Text = "参照"
        Me.btn_SanSyou.UseVisualStyleBackColor = True
        '
        'ied_IncludeFile
        '
        Me.ied_IncludeFile.AutoEllipsis = True
        Me.ied_IncludeFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_IncludeFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ied_IncludeFile.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ied_IncludeFile.ForeColor = System.Drawing.Color.Black
        Me.ied_IncludeFile.Location = New System.Drawing.Point(81, 24)
        Me.ied_IncludeFile.Name = "ied_IncludeFile"
        Me.ied_IncludeFile.Size = New System.Drawing.Size(381, 20)
        Me.ied_IncludeFile.TabIndex = 20
        Me.ied_IncludeFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 20)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "取込み元"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.ied_Count)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.ied_Meisyo)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.ied_No)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(1, 111)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(515, 100)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "取込み内容"
        '
        'ied_Count
        '
        Me.ied_Count.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Count.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ied_Count.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ied_Count.ForeColor = System.Drawing.Color.Black
        Me.ied_Count.Location = New System.Drawing.Point(104, 63)
        Me.ied_Count.Name = "ied_Count"
        Me.ied_Count.Size = New System.Drawing.Size(70, 20)
        Me.ied_Count.TabIndex = 40
        Me.ied_Count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(20, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 20)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "レコード件数"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_Meisyo
        '
        Me.ied_Meisyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Meisyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ied_Meisyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ied_Meisyo.ForeColor = System.Drawing.Color.Black
        Me.ied_Meisyo.Location = New System.Drawing.Point(104, 43)
        Me.ied_Meisyo.Name = "ied_Meisyo"
        Me.ied_Meisyo.Size = New System.Drawing.Size(345, 20)
        Me.ied_Meisyo.TabIndex = 38
        Me.ied_Meisyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(20, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 20)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "保険者名称"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_No
        '
        Me.ied_No.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_No.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ied_No.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ied_No.ForeColor = System.Drawing.Color.Black
        Me.ied_No.Location = New System.Drawing.Point(104, 23)
        Me.ied_No.Name = "ied_No"
        Me.ied_No.Size = New System.Drawing.Size(70, 20)
        Me.ied_No.TabIndex = 36
        Me.ied_No.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(20, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 20)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "保険者番号"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImportMasterControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.tab_Guide)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Controls.Add(Me.tab_Unit)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(105, 0)
        Me.Name = "ImportMasterControl"
        Me.Size = New System.Drawing.Size(814, 628)
        CType(Me.spr_List_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_p_Guide.ResumeLayout(False)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tab_Guide, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Guide.ResumeLayout(False)
        CType(Me.tab_Unit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_Unit.ResumeLayout(False)
        Me.tab_NomalUnit.ResumeLayout(False)
        Me.grp_Database.ResumeLayout(False)
        CType(Me.spr_Database, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Database_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_SetteiInfo.ResumeLayout(False)
        CType(Me.icmb_Drive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_File.ResumeLayout(False)
        CType(Me.spr_File, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_File_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_InsuranceUnit.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.spr_UnitsMasterList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_UnitsMasterList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents spr_List_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents tlb_sep_Sep As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tbl_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents lbl_Count2 As System.Windows.Forms.Label
    Friend WithEvents tab_Unit As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_NomalUnit As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents tab_InsuranceUnit As GrapeCity.Win.Containers.GcTabPage
    Public WithEvents grp_Database As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Count As System.Windows.Forms.Label
    Friend WithEvents spr_Database As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Database_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents prg_Count As System.Windows.Forms.ProgressBar
    Public WithEvents btn_ToResult As System.Windows.Forms.Button
    Public WithEvents btn_ToSourceFile As System.Windows.Forms.Button
    Public WithEvents grp_SetteiInfo As System.Windows.Forms.GroupBox
    Public WithEvents icmb_Drive As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Public WithEvents lbl_Drive As System.Windows.Forms.Label
    Public WithEvents grp_File As System.Windows.Forms.GroupBox
    Friend WithEvents spr_File As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_File_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents spr_UnitsMasterList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_UnitsMasterList_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents prg_Count2 As System.Windows.Forms.ProgressBar
    Public WithEvents btn_ToResult2 As System.Windows.Forms.Button
    Public WithEvents btn_ToSourceFile2 As System.Windows.Forms.Button
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_SanSyou As System.Windows.Forms.Button
    Friend WithEvents ied_IncludeFile As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents ied_Count As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ied_Meisyo As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ied_No As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents tab_Guide As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_sep_Sep1 As System.Windows.Forms.ToolBarButton

End Class
End Namespace
