Namespace UI.ExaminationOutcomePrint
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExaminationOutcomePrintControl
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
        Me.grp_File = New System.Windows.Forms.GroupBox
        Me.lbl_FolderPath = New System.Windows.Forms.Label
        Me.ied_FolderPath = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.btn_SelectFolder = New System.Windows.Forms.Button
        Me.btn_SelectFile = New System.Windows.Forms.Button
        Me.lsv_Outcome = New System.Windows.Forms.ListView
        Me.col_FileName = New System.Windows.Forms.ColumnHeader
        Me.col_ReportName = New System.Windows.Forms.ColumnHeader
        Me.col_Folder = New System.Windows.Forms.ColumnHeader
        Me.grp_File.SuspendLayout()
        CType(Me.ied_FolderPath, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tlb_btn_Print.ToolTipText = "チェックした審査結果を印刷します"
        '
        'tlb_Sep2
        '
        Me.tlb_Sep2.Name = "tlb_Sep2"
        Me.tlb_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'grp_File
        '
        Me.grp_File.Controls.Add(Me.lbl_FolderPath)
        Me.grp_File.Controls.Add(Me.ied_FolderPath)
        Me.grp_File.Controls.Add(Me.btn_SelectFolder)
        Me.grp_File.Controls.Add(Me.btn_SelectFile)
        Me.grp_File.Location = New System.Drawing.Point(8, 67)
        Me.grp_File.Name = "grp_File"
        Me.grp_File.Size = New System.Drawing.Size(798, 52)
        Me.grp_File.TabIndex = 1
        Me.grp_File.TabStop = False
        Me.grp_File.Text = "審査結果のファイル"
        '
        'lbl_FolderPath
        '
        Me.lbl_FolderPath.AutoSize = True
        Me.lbl_FolderPath.Location = New System.Drawing.Point(16, 23)
        Me.lbl_FolderPath.Name = "lbl_FolderPath"
        Me.lbl_FolderPath.Size = New System.Drawing.Size(65, 12)
        Me.lbl_FolderPath.TabIndex = 0
        Me.lbl_FolderPath.Text = "受信フォルダ"
        '
        'ied_FolderPath
        '
        Me.ied_FolderPath.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_FolderPath.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.ied_FolderPath.Enabled = False
        Me.ied_FolderPath.Location = New System.Drawing.Point(96, 19)
        Me.ied_FolderPath.Name = "ied_FolderPath"
        Me.ied_FolderPath.Size = New System.Drawing.Size(470, 20)
        Me.ied_FolderPath.TabIndex = 1
        '
        'btn_SelectFolder
        '
        Me.btn_SelectFolder.Location = New System.Drawing.Point(576, 17)
        Me.btn_SelectFolder.Name = "btn_SelectFolder"
        Me.btn_SelectFolder.Size = New System.Drawing.Size(100, 24)
        Me.btn_SelectFolder.TabIndex = 2
        Me.btn_SelectFolder.Text = "フォルダ選択"
        Me.btn_SelectFolder.UseVisualStyleBackColor = True
        '
        'btn_SelectFile
        '
        Me.btn_SelectFile.Location = New System.Drawing.Point(686, 17)
        Me.btn_SelectFile.Name = "btn_SelectFile"
        Me.btn_SelectFile.Size = New System.Drawing.Size(100, 24)
        Me.btn_SelectFile.TabIndex = 3
        Me.btn_SelectFile.Text = "ファイル選択"
        Me.btn_SelectFile.UseVisualStyleBackColor = True
        '
        'lsv_Outcome
        '
        Me.lsv_Outcome.CheckBoxes = True
        Me.lsv_Outcome.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_FileName, Me.col_ReportName, Me.col_Folder})
        Me.lsv_Outcome.FullRowSelect = True
        Me.lsv_Outcome.GridLines = True
        Me.lsv_Outcome.HideSelection = False
        Me.lsv_Outcome.Location = New System.Drawing.Point(8, 127)
        Me.lsv_Outcome.MultiSelect = False
        Me.lsv_Outcome.Name = "lsv_Outcome"
        Me.lsv_Outcome.Size = New System.Drawing.Size(798, 493)
        Me.lsv_Outcome.TabIndex = 2
        Me.lsv_Outcome.UseCompatibleStateImageBehavior = False
        Me.lsv_Outcome.View = System.Windows.Forms.View.Details
        '
        'col_FileName
        '
        Me.col_FileName.Text = "ファイル名"
        Me.col_FileName.Width = 200
        '
        'col_ReportName
        '
        Me.col_ReportName.Text = "帳票"
        Me.col_ReportName.Width = 280
        '
        'col_Folder
        '
        Me.col_Folder.Text = "フォルダ"
        Me.col_Folder.Width = 300
        '
        'ExaminationOutcomePrintControl
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.lsv_Outcome)
        Me.Controls.Add(Me.grp_File)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Location = New System.Drawing.Point(105, 0)
        Me.Name = "ExaminationOutcomePrintControl"
        Me.Size = New System.Drawing.Size(814, 628)
        Me.grp_File.ResumeLayout(False)
        Me.grp_File.PerformLayout()
        CType(Me.ied_FolderPath, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents grp_File As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_FolderPath As System.Windows.Forms.Label
    Friend WithEvents ied_FolderPath As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents btn_SelectFolder As System.Windows.Forms.Button
    Friend WithEvents btn_SelectFile As System.Windows.Forms.Button
    Friend WithEvents lsv_Outcome As System.Windows.Forms.ListView
    Friend WithEvents col_FileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_ReportName As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_Folder As System.Windows.Forms.ColumnHeader
End Class
End Namespace
