Namespace Solratra.Zalvaria.Jigyosyo.UI.CarePlan
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CarePlanControl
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
        Me.tlb_Menu = New System.Windows.Forms.ToolBar
        Me.tlb_btn_Return = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep1 = New System.Windows.Forms.ToolBarButton
        Me.tlb_btn_Print = New System.Windows.Forms.ToolBarButton
        Me.tlb_Sep2 = New System.Windows.Forms.ToolBarButton
        Me.grp_TargetMonth = New System.Windows.Forms.GroupBox
        Me.lbl_TargetMonth = New System.Windows.Forms.Label
        Me.icmb_TargetMonth = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.lsv_CarePlan = New System.Windows.Forms.ListView
        Me.col_InsuranceNo = New System.Windows.Forms.ColumnHeader
        Me.col_InsuredNo = New System.Windows.Forms.ColumnHeader
        Me.col_ServiceKind = New System.Windows.Forms.ColumnHeader
        Me.col_ServiceOfficeNo = New System.Windows.Forms.ColumnHeader
        Me.col_ServiceStartYM = New System.Windows.Forms.ColumnHeader
        Me.col_ServiceEndYM = New System.Windows.Forms.ColumnHeader
        Me.grp_TargetMonth.SuspendLayout()
        CType(Me.icmb_TargetMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlb_Menu
        '
        Me.tlb_Menu.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlb_Menu.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlb_btn_Return, Me.tlb_Sep1, Me.tlb_btn_Print, Me.tlb_Sep2})
        Me.tlb_Menu.ButtonSize = New System.Drawing.Size(100, 50)
        Me.tlb_Menu.DropDownArrows = True
        Me.tlb_Menu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tlb_Menu.Location = New System.Drawing.Point(0, 0)
        Me.tlb_Menu.Name = "tlb_Menu"
        Me.tlb_Menu.ShowToolTips = True
        Me.tlb_Menu.Size = New System.Drawing.Size(814, 57)
        Me.tlb_Menu.TabIndex = 0
        Me.tlb_Menu.TabStop = True
        '
        'tlb_btn_Return
        '
        Me.tlb_btn_Return.Name = "tlb_btn_Return"
        Me.tlb_btn_Return.Text = "      戻る      "
        Me.tlb_btn_Return.ToolTipText = "メニューに戻ります"
        '
        'tlb_Sep1
        '
        Me.tlb_Sep1.Name = "tlb_Sep1"
        Me.tlb_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb_btn_Print
        '
        Me.tlb_btn_Print.Name = "tlb_btn_Print"
        Me.tlb_btn_Print.Text = "印刷"
        Me.tlb_btn_Print.ToolTipText = "一覧を印刷します"
        '
        'tlb_Sep2
        '
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'grp_TargetMonth
        '
        Me.grp_TargetMonth.Controls.Add(Me.lbl_TargetMonth)
        Me.grp_TargetMonth.Controls.Add(Me.icmb_TargetMonth)
        Me.grp_TargetMonth.Location = New System.Drawing.Point(8, 67)
        Me.grp_TargetMonth.Name = "grp_TargetMonth"
        Me.grp_TargetMonth.Size = New System.Drawing.Size(798, 52)
        Me.grp_TargetMonth.TabIndex = 1
        Me.grp_TargetMonth.TabStop = False
        '
        'lbl_TargetMonth
        '
        Me.lbl_TargetMonth.AutoSize = True
        Me.lbl_TargetMonth.Location = New System.Drawing.Point(16, 23)
        Me.lbl_TargetMonth.Name = "lbl_TargetMonth"
        Me.lbl_TargetMonth.Size = New System.Drawing.Size(53, 12)
        Me.lbl_TargetMonth.TabIndex = 0
        Me.lbl_TargetMonth.Text = "対象年月"
        '
        'icmb_TargetMonth
        '
        Me.icmb_TargetMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_TargetMonth.Location = New System.Drawing.Point(88, 19)
        Me.icmb_TargetMonth.Name = "icmb_TargetMonth"
        Me.icmb_TargetMonth.Size = New System.Drawing.Size(140, 20)
        Me.icmb_TargetMonth.TabIndex = 1
        '
        'lsv_CarePlan
        '
        Me.lsv_CarePlan.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_InsuranceNo, Me.col_InsuredNo, Me.col_ServiceKind, Me.col_ServiceOfficeNo, Me.col_ServiceStartYM, Me.col_ServiceEndYM})
        Me.lsv_CarePlan.FullRowSelect = True
        Me.lsv_CarePlan.GridLines = True
        Me.lsv_CarePlan.HideSelection = False
        Me.lsv_CarePlan.Location = New System.Drawing.Point(8, 127)
        Me.lsv_CarePlan.MultiSelect = False
        Me.lsv_CarePlan.Name = "lsv_CarePlan"
        Me.lsv_CarePlan.Size = New System.Drawing.Size(798, 493)
        Me.lsv_CarePlan.TabIndex = 2
        Me.lsv_CarePlan.UseCompatibleStateImageBehavior = False
        Me.lsv_CarePlan.View = System.Windows.Forms.View.Details
        '
        'col_InsuranceNo
        '
        Me.col_InsuranceNo.Text = "保険者番号"
        Me.col_InsuranceNo.Width = 100
        '
        'col_InsuredNo
        '
        Me.col_InsuredNo.Text = "被保険者番号"
        Me.col_InsuredNo.Width = 120
        '
        'col_ServiceKind
        '
        Me.col_ServiceKind.Text = "サービス種類"
        Me.col_ServiceKind.Width = 100
        '
        'col_ServiceOfficeNo
        '
        Me.col_ServiceOfficeNo.Text = "事業所番号"
        Me.col_ServiceOfficeNo.Width = 120
        '
        'col_ServiceStartYM
        '
        Me.col_ServiceStartYM.Text = "サービス開始年月"
        Me.col_ServiceStartYM.Width = 140
        '
        'col_ServiceEndYM
        '
        Me.col_ServiceEndYM.Text = "サービス終了年月"
        Me.col_ServiceEndYM.Width = 140
        '
        'CarePlanControl
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.lsv_CarePlan)
        Me.Controls.Add(Me.grp_TargetMonth)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(105, 0)
        Me.Name = "CarePlanControl"
        Me.Size = New System.Drawing.Size(814, 628)
        Me.grp_TargetMonth.ResumeLayout(False)
        Me.grp_TargetMonth.PerformLayout()
        CType(Me.icmb_TargetMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents grp_TargetMonth As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_TargetMonth As System.Windows.Forms.Label
    Friend WithEvents icmb_TargetMonth As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents lsv_CarePlan As System.Windows.Forms.ListView
    Friend WithEvents col_InsuranceNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_InsuredNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_ServiceKind As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_ServiceOfficeNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_ServiceStartYM As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_ServiceEndYM As System.Windows.Forms.ColumnHeader
End Class
End Namespace
