Namespace UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CareManagerForm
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp_CareManagerList = New System.Windows.Forms.GroupBox()
        Me.lbl_Count = New System.Windows.Forms.Label()
        Me.lbl_Ninzu = New System.Windows.Forms.Label()
        Me.spr_CareManager = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.grp_CareManagerInfo = New System.Windows.Forms.GroupBox()
        Me.ied_CareManagerName = New CustomControl.CustomTextBox()
        Me.ied_CareManagerNo = New CustomControl.CustomTextBox()
        Me.lbl_CareManagerName = New System.Windows.Forms.Label()
        Me.lbl_CareManagerNo = New System.Windows.Forms.Label()
        Me.btn_Up = New System.Windows.Forms.Button()
        Me.btn_Down = New System.Windows.Forms.Button()
        Me.grp_CareManagerList.SuspendLayout()
        CType(Me.spr_CareManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_CareManagerInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_CareManagerList
        '
        Me.grp_CareManagerList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_CareManagerList.Controls.Add(Me.lbl_Count)
        Me.grp_CareManagerList.Controls.Add(Me.lbl_Ninzu)
        Me.grp_CareManagerList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_CareManagerList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_CareManagerList.Location = New System.Drawing.Point(8, 159)
        Me.grp_CareManagerList.Name = "grp_CareManagerList"
        Me.grp_CareManagerList.Size = New System.Drawing.Size(341, 186)
        Me.grp_CareManagerList.TabIndex = 6
        Me.grp_CareManagerList.TabStop = False
        Me.grp_CareManagerList.Text = "ケアマネジャー一覧"
        '
        'lbl_Count
        '
        Me.lbl_Count.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.lbl_Count.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Count.Location = New System.Drawing.Point(269, 12)
        Me.lbl_Count.Name = "lbl_Count"
        Me.lbl_Count.Size = New System.Drawing.Size(48, 21)
        Me.lbl_Count.TabIndex = 17
        Me.lbl_Count.Text = "0 名"
        Me.lbl_Count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Ninzu
        '
        Me.lbl_Ninzu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Ninzu.Location = New System.Drawing.Point(190, 12)
        Me.lbl_Ninzu.Name = "lbl_Ninzu"
        Me.lbl_Ninzu.Size = New System.Drawing.Size(87, 21)
        Me.lbl_Ninzu.TabIndex = 1
        Me.lbl_Ninzu.Text = "登録人数："
        Me.lbl_Ninzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spr_CareManager
        '
        Me.spr_CareManager.AllowUserToAddRows = False
        Me.spr_CareManager.AllowUserToDeleteRows = False
        Me.spr_CareManager.AllowUserToResizeColumns = False
        Me.spr_CareManager.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spr_CareManager.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.spr_CareManager.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_CareManager.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_CareManager.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_CareManager.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.spr_CareManager.ColumnHeadersHeight = 22
        Me.spr_CareManager.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_CareManager.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.spr_CareManager.EnableHeadersVisualStyles = False
        Me.spr_CareManager.Location = New System.Drawing.Point(13, 193)
        Me.spr_CareManager.MultiSelect = False
        Me.spr_CareManager.Name = "spr_CareManager"
        Me.spr_CareManager.ReadOnly = True
        Me.spr_CareManager.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_CareManager.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.spr_CareManager.RowTemplate.Height = 21
        Me.spr_CareManager.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_CareManager.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_CareManager.Size = New System.Drawing.Size(327, 140)
        Me.spr_CareManager.StandardTab = True
        Me.spr_CareManager.TabIndex = 6
        Me.spr_CareManager.TabStop = False
        '
        'Column1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column1.HeaderText = "番号"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 85
        '
        'Column2
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column2.HeaderText = "氏名"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 228
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Visible = False
        Me.Column3.Width = 5
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Visible = False
        Me.Column4.Width = 5
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(249, 354)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btn_Cancel.TabIndex = 8
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.BackColor = System.Drawing.Color.Transparent
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(143, 354)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 7
        Me.btn_Kakutei.Text = "確定"
        Me.btn_Kakutei.UseVisualStyleBackColor = False
        '
        'btn_Delete
        '
        Me.btn_Delete.BackColor = System.Drawing.Color.Transparent
        Me.btn_Delete.Enabled = False
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Location = New System.Drawing.Point(269, 115)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(80, 30)
        Me.btn_Delete.TabIndex = 5
        Me.btn_Delete.Text = "行削除"
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'grp_CareManagerInfo
        '
        Me.grp_CareManagerInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_CareManagerInfo.Controls.Add(Me.ied_CareManagerName)
        Me.grp_CareManagerInfo.Controls.Add(Me.ied_CareManagerNo)
        Me.grp_CareManagerInfo.Controls.Add(Me.lbl_CareManagerName)
        Me.grp_CareManagerInfo.Controls.Add(Me.lbl_CareManagerNo)
        Me.grp_CareManagerInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_CareManagerInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_CareManagerInfo.Location = New System.Drawing.Point(8, 15)
        Me.grp_CareManagerInfo.Name = "grp_CareManagerInfo"
        Me.grp_CareManagerInfo.Size = New System.Drawing.Size(341, 75)
        Me.grp_CareManagerInfo.TabIndex = 1
        Me.grp_CareManagerInfo.TabStop = False
        Me.grp_CareManagerInfo.Text = "ケアマネジャー情報"
        '
        'ied_CareManagerName
        '
        Me.ied_CareManagerName.AllowSpace = CustomControl.CustomTextBox.DataType.全て
        Me.ied_CareManagerName.Canhyphen = False
        Me.ied_CareManagerName.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_CareManagerName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_CareManagerName.Format = "Ｚ"
        Me.ied_CareManagerName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_CareManagerName.Location = New System.Drawing.Point(150, 43)
        Me.ied_CareManagerName.MaxLength = 24
        Me.ied_CareManagerName.Name = "ied_CareManagerName"
        Me.ied_CareManagerName.Size = New System.Drawing.Size(182, 20)
        Me.ied_CareManagerName.TabIndex = 2
        '
        'ied_CareManagerNo
        '
        Me.ied_CareManagerNo.AllowSpace = CustomControl.CustomTextBox.DataType.半角英数
        Me.ied_CareManagerNo.Canhyphen = False
        Me.ied_CareManagerNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_CareManagerNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_CareManagerNo.Format = "9"
        Me.ied_CareManagerNo.Location = New System.Drawing.Point(150, 21)
        Me.ied_CareManagerNo.MaxLength = 8
        Me.ied_CareManagerNo.Name = "ied_CareManagerNo"
        Me.ied_CareManagerNo.Size = New System.Drawing.Size(68, 20)
        Me.ied_CareManagerNo.TabIndex = 1
        '
        'lbl_CareManagerName
        '
        Me.lbl_CareManagerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_CareManagerName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CareManagerName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_CareManagerName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CareManagerName.Location = New System.Drawing.Point(8, 43)
        Me.lbl_CareManagerName.Name = "lbl_CareManagerName"
        Me.lbl_CareManagerName.Size = New System.Drawing.Size(142, 21)
        Me.lbl_CareManagerName.TabIndex = 2
        Me.lbl_CareManagerName.Text = "ケアマネジャー氏名"
        Me.lbl_CareManagerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CareManagerNo
        '
        Me.lbl_CareManagerNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_CareManagerNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CareManagerNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_CareManagerNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CareManagerNo.Location = New System.Drawing.Point(8, 21)
        Me.lbl_CareManagerNo.Name = "lbl_CareManagerNo"
        Me.lbl_CareManagerNo.Size = New System.Drawing.Size(142, 21)
        Me.lbl_CareManagerNo.TabIndex = 0
        Me.lbl_CareManagerNo.Text = "ケアマネジャー番号"
        Me.lbl_CareManagerNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Up
        '
        Me.btn_Up.BackColor = System.Drawing.Color.Transparent
        Me.btn_Up.Enabled = False
        Me.btn_Up.Image = Global.My.Resources.Resources.btn_up_2
        Me.btn_Up.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.Location = New System.Drawing.Point(174, 115)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(80, 30)
        Me.btn_Up.TabIndex = 4
        Me.btn_Up.Text = " 　修正"
        Me.btn_Up.UseVisualStyleBackColor = False
        '
        'btn_Down
        '
        Me.btn_Down.BackColor = System.Drawing.Color.Transparent
        Me.btn_Down.Image = Global.My.Resources.Resources.btn_down_2
        Me.btn_Down.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Down.Location = New System.Drawing.Point(78, 115)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(80, 30)
        Me.btn_Down.TabIndex = 3
        Me.btn_Down.Text = " 　登録"
        Me.btn_Down.UseVisualStyleBackColor = False
        '
        'CareManagerForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(361, 398)
        Me.ControlBox = False
        Me.Controls.Add(Me.spr_CareManager)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.grp_CareManagerList)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.grp_CareManagerInfo)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CareManagerForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ケアマネジャー設定"
        Me.grp_CareManagerList.ResumeLayout(False)
        CType(Me.spr_CareManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_CareManagerInfo.ResumeLayout(False)
        Me.grp_CareManagerInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents grp_CareManagerList As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Count As System.Windows.Forms.Label
    Friend WithEvents lbl_Ninzu As System.Windows.Forms.Label
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents grp_CareManagerInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_CareManagerName As System.Windows.Forms.Label
    Friend WithEvents lbl_CareManagerNo As System.Windows.Forms.Label
    Friend WithEvents spr_CareManager As System.Windows.Forms.DataGridView
    Friend WithEvents ied_CareManagerNo As CustomControl.CustomTextBox
    Friend WithEvents ied_CareManagerName As CustomControl.CustomTextBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
