Namespace UI.Maintenance
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackupRestoreForm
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
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Me.rdo_Folder = New System.Windows.Forms.RadioButton()
        Me.rdo_Drive = New System.Windows.Forms.RadioButton()
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.icmb_File = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.grp_Folder = New System.Windows.Forms.GroupBox()
        Me.lbl_Folder = New System.Windows.Forms.Label()
        Me.icmb_Drive = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.btn_Action = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.lbl_File = New System.Windows.Forms.Label()
        CType(Me.icmb_File, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Folder.SuspendLayout()
        CType(Me.icmb_Drive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rdo_Folder
        '
        Me.rdo_Folder.Checked = True
        Me.rdo_Folder.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Folder.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.rdo_Folder.Location = New System.Drawing.Point(12, 20)
        Me.rdo_Folder.Name = "rdo_Folder"
        Me.rdo_Folder.Size = New System.Drawing.Size(96, 20)
        Me.rdo_Folder.TabIndex = 0
        Me.rdo_Folder.TabStop = True
        Me.rdo_Folder.Text = "既定フォルダ"
        '
        'rdo_Drive
        '
        Me.rdo_Drive.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Drive.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.rdo_Drive.Location = New System.Drawing.Point(12, 46)
        Me.rdo_Drive.Name = "rdo_Drive"
        Me.rdo_Drive.Size = New System.Drawing.Size(98, 20)
        Me.rdo_Drive.TabIndex = 2
        Me.rdo_Drive.TabStop = True
        Me.rdo_Drive.Text = "外部媒体"
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Name = "DropDownButton2"
        '
        'icmb_File
        '
        Me.icmb_File.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_File.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_File.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_File.DropDown.AllowResize = False
        Me.icmb_File.DropDownMaxHeight = 98
        Me.icmb_File.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_File.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Popup
        Me.icmb_File.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_File.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_File.ListHeaderPane.Height = 19
        Me.icmb_File.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_File.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_File.Location = New System.Drawing.Point(83, 101)
        Me.icmb_File.Name = "icmb_File"
        Me.icmb_File.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.icmb_File.Size = New System.Drawing.Size(246, 20)
        Me.icmb_File.TabIndex = 7
        '
        'grp_Folder
        '
        Me.grp_Folder.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Folder.Controls.Add(Me.lbl_Folder)
        Me.grp_Folder.Controls.Add(Me.rdo_Folder)
        Me.grp_Folder.Controls.Add(Me.rdo_Drive)
        Me.grp_Folder.Controls.Add(Me.icmb_Drive)
        Me.grp_Folder.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Folder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Folder.Location = New System.Drawing.Point(13, 13)
        Me.grp_Folder.Name = "grp_Folder"
        Me.grp_Folder.Size = New System.Drawing.Size(402, 76)
        Me.grp_Folder.TabIndex = 5
        Me.grp_Folder.TabStop = False
        Me.grp_Folder.Text = "保存先"
        '
        'lbl_Folder
        '
        Me.lbl_Folder.BackColor = System.Drawing.Color.White
        Me.lbl_Folder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Folder.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.lbl_Folder.Location = New System.Drawing.Point(111, 20)
        Me.lbl_Folder.Name = "lbl_Folder"
        Me.lbl_Folder.Size = New System.Drawing.Size(281, 20)
        Me.lbl_Folder.TabIndex = 1
        Me.lbl_Folder.Text = "ここに既定フォルダのパスを表示"
        Me.lbl_Folder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_Drive
        '
        Me.icmb_Drive.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Drive.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Drive.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Drive.DropDown.AllowResize = False
        Me.icmb_Drive.DropDownMaxHeight = 98
        Me.icmb_Drive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Drive.Enabled = False
        Me.icmb_Drive.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Popup
        Me.icmb_Drive.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.icmb_Drive.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Drive.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Drive.ListHeaderPane.Height = 19
        Me.icmb_Drive.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_Drive.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_Drive.Location = New System.Drawing.Point(110, 46)
        Me.icmb_Drive.Name = "icmb_Drive"
        Me.icmb_Drive.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Drive.Size = New System.Drawing.Size(120, 20)
        Me.icmb_Drive.TabIndex = 3
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Enabled = False
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'btn_Action
        '
        Me.btn_Action.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_Action.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Action.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Action.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Action.ForeColor = System.Drawing.Color.Blue
        Me.btn_Action.Location = New System.Drawing.Point(239, 139)
        Me.btn_Action.Name = "btn_Action"
        Me.btn_Action.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Action.Size = New System.Drawing.Size(90, 25)
        Me.btn_Action.TabIndex = 8
        Me.btn_Action.Text = "実行"
        Me.btn_Action.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Cancel.ForeColor = System.Drawing.Color.Blue
        Me.btn_Cancel.Location = New System.Drawing.Point(333, 139)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 25)
        Me.btn_Cancel.TabIndex = 9
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'lbl_File
        '
        Me.lbl_File.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_File.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_File.ForeColor = System.Drawing.Color.Blue
        Me.lbl_File.Location = New System.Drawing.Point(13, 101)
        Me.lbl_File.Name = "lbl_File"
        Me.lbl_File.Size = New System.Drawing.Size(68, 20)
        Me.lbl_File.TabIndex = 6
        Me.lbl_File.Text = "対象日付"
        Me.lbl_File.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BackupRestoreForm
        '
        Me.AcceptButton = Me.btn_Action
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(428, 176)
        Me.ControlBox = False
        Me.Controls.Add(Me.icmb_File)
        Me.Controls.Add(Me.grp_Folder)
        Me.Controls.Add(Me.btn_Action)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.lbl_File)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BackupRestoreForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "バックアップリストア"
        CType(Me.icmb_File, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Folder.ResumeLayout(False)
        CType(Me.icmb_Drive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdo_Folder As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Drive As System.Windows.Forms.RadioButton
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_File As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents grp_Folder As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Folder As System.Windows.Forms.Label
    Friend WithEvents icmb_Drive As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Public WithEvents btn_Action As System.Windows.Forms.Button
    Public WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents lbl_File As System.Windows.Forms.Label
End Class
End Namespace
