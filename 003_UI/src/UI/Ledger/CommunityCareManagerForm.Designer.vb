Namespace UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommunityCareManagerForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CommunityCareManagerForm))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp_CareManagerInfo = New System.Windows.Forms.GroupBox()
        Me.icmb_Office = New CustomControl.CustomComboBox()
        Me.ied_CareManagerName = New CustomControl.CustomTextBox()
        Me.ied_CareManagerNo = New CustomControl.CustomTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_CareManagerName = New System.Windows.Forms.Label()
        Me.lbl_CareManagerNo = New System.Windows.Forms.Label()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_Down = New System.Windows.Forms.Button()
        Me.btn_Up = New System.Windows.Forms.Button()
        Me.grp_CareManagerList = New System.Windows.Forms.GroupBox()
        Me.lbl_Ninzu = New System.Windows.Forms.Label()
        Me.lbl_Count = New System.Windows.Forms.Label()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.spr_CareManager = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grp_CareManagerInfo.SuspendLayout()
        Me.grp_CareManagerList.SuspendLayout()
        CType(Me.spr_CareManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp_CareManagerInfo
        '
        Me.grp_CareManagerInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_CareManagerInfo.Controls.Add(Me.icmb_Office)
        Me.grp_CareManagerInfo.Controls.Add(Me.ied_CareManagerName)
        Me.grp_CareManagerInfo.Controls.Add(Me.ied_CareManagerNo)
        Me.grp_CareManagerInfo.Controls.Add(Me.Label1)
        Me.grp_CareManagerInfo.Controls.Add(Me.lbl_CareManagerName)
        Me.grp_CareManagerInfo.Controls.Add(Me.lbl_CareManagerNo)
        Me.grp_CareManagerInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_CareManagerInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_CareManagerInfo.Location = New System.Drawing.Point(8, 15)
        Me.grp_CareManagerInfo.Name = "grp_CareManagerInfo"
        Me.grp_CareManagerInfo.Size = New System.Drawing.Size(348, 96)
        Me.grp_CareManagerInfo.TabIndex = 1
        Me.grp_CareManagerInfo.TabStop = False
        Me.grp_CareManagerInfo.Text = "ケアマネジャー情報"
        '
        'icmb_Office
        '
        Me.icmb_Office.AllowSpace = CustomControl.CustomComboBox.DataType.Both
        Me.icmb_Office.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Office.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Office.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Office.FormattingEnabled = True
        Me.icmb_Office.IntegralHeight = False
        Me.icmb_Office.Location = New System.Drawing.Point(146, 65)
        Me.icmb_Office.Name = "icmb_Office"
        Me.icmb_Office.Size = New System.Drawing.Size(192, 21)
        Me.icmb_Office.SubItems = CType(resources.GetObject("icmb_Office.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Office.TabIndex = 3
        '
        'ied_CareManagerName
        '
        Me.ied_CareManagerName.AllowSpace = CustomControl.CustomTextBox.DataType.Both
        Me.ied_CareManagerName.Canhyphen = False
        Me.ied_CareManagerName.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_CareManagerName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_CareManagerName.Format = "Ｚ"
        Me.ied_CareManagerName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_CareManagerName.Location = New System.Drawing.Point(146, 43)
        Me.ied_CareManagerName.MaxLength = 24
        Me.ied_CareManagerName.Name = "ied_CareManagerName"
        Me.ied_CareManagerName.Size = New System.Drawing.Size(192, 20)
        Me.ied_CareManagerName.TabIndex = 2
        '
        'ied_CareManagerNo
        '
        Me.ied_CareManagerNo.AllowSpace = CustomControl.CustomTextBox.DataType.Char
        Me.ied_CareManagerNo.Canhyphen = False
        Me.ied_CareManagerNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_CareManagerNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_CareManagerNo.Format = "9"
        Me.ied_CareManagerNo.Location = New System.Drawing.Point(146, 21)
        Me.ied_CareManagerNo.MaxLength = 8
        Me.ied_CareManagerNo.Name = "ied_CareManagerNo"
        Me.ied_CareManagerNo.Size = New System.Drawing.Size(68, 20)
        Me.ied_CareManagerNo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(8, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 21)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "委託先事業所"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_CareManagerName
        '
        Me.lbl_CareManagerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_CareManagerName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_CareManagerName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_CareManagerName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_CareManagerName.Location = New System.Drawing.Point(8, 43)
        Me.lbl_CareManagerName.Name = "lbl_CareManagerName"
        Me.lbl_CareManagerName.Size = New System.Drawing.Size(138, 21)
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
        Me.lbl_CareManagerNo.Size = New System.Drawing.Size(138, 21)
        Me.lbl_CareManagerNo.TabIndex = 0
        Me.lbl_CareManagerNo.Text = "ケアマネジャー番号"
        Me.lbl_CareManagerNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.BackColor = System.Drawing.Color.Transparent
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(150, 373)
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
        Me.btn_Delete.Location = New System.Drawing.Point(266, 123)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(80, 30)
        Me.btn_Delete.TabIndex = 6
        Me.btn_Delete.Text = "行削除"
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'btn_Down
        '
        Me.btn_Down.BackColor = System.Drawing.Color.Transparent
        Me.btn_Down.Image = Global.My.Resources.Resources.btn_down_2
        Me.btn_Down.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btn_Down.Location = New System.Drawing.Point(73, 123)
        Me.btn_Down.Name = "btn_Down"
        Me.btn_Down.Size = New System.Drawing.Size(80, 30)
        Me.btn_Down.TabIndex = 4
        Me.btn_Down.Text = " 　登録"
        Me.btn_Down.UseVisualStyleBackColor = False
        '
        'btn_Up
        '
        Me.btn_Up.BackColor = System.Drawing.Color.Transparent
        Me.btn_Up.Enabled = False
        Me.btn_Up.Image = Global.My.Resources.Resources.btn_up_2
        Me.btn_Up.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up.Location = New System.Drawing.Point(171, 123)
        Me.btn_Up.Name = "btn_Up"
        Me.btn_Up.Size = New System.Drawing.Size(80, 30)
        Me.btn_Up.TabIndex = 5
        Me.btn_Up.Text = " 　修正"
        Me.btn_Up.UseVisualStyleBackColor = False
        '
        'grp_CareManagerList
        '
        Me.grp_CareManagerList.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_CareManagerList.Controls.Add(Me.lbl_Ninzu)
        Me.grp_CareManagerList.Controls.Add(Me.lbl_Count)
        Me.grp_CareManagerList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_CareManagerList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_CareManagerList.Location = New System.Drawing.Point(8, 159)
        Me.grp_CareManagerList.Name = "grp_CareManagerList"
        Me.grp_CareManagerList.Size = New System.Drawing.Size(348, 208)
        Me.grp_CareManagerList.TabIndex = 7
        Me.grp_CareManagerList.TabStop = False
        Me.grp_CareManagerList.Text = "ケアマネジャー一覧"
        '
        'lbl_Ninzu
        '
        Me.lbl_Ninzu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Ninzu.Location = New System.Drawing.Point(197, 12)
        Me.lbl_Ninzu.Name = "lbl_Ninzu"
        Me.lbl_Ninzu.Size = New System.Drawing.Size(81, 21)
        Me.lbl_Ninzu.TabIndex = 15
        Me.lbl_Ninzu.Text = "登録人数："
        Me.lbl_Ninzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Count
        '
        Me.lbl_Count.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.lbl_Count.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Count.Location = New System.Drawing.Point(269, 12)
        Me.lbl_Count.Name = "lbl_Count"
        Me.lbl_Count.Size = New System.Drawing.Size(48, 21)
        Me.lbl_Count.TabIndex = 14
        Me.lbl_Count.Text = "0 名"
        Me.lbl_Count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(256, 373)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btn_Cancel.TabIndex = 8
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_CareManager.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.spr_CareManager.ColumnHeadersHeight = 22
        Me.spr_CareManager.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_CareManager.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column5, Me.Column3})
        Me.spr_CareManager.EnableHeadersVisualStyles = False
        Me.spr_CareManager.Location = New System.Drawing.Point(16, 191)
        Me.spr_CareManager.MultiSelect = False
        Me.spr_CareManager.Name = "spr_CareManager"
        Me.spr_CareManager.ReadOnly = True
        Me.spr_CareManager.RowHeadersVisible = False
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_CareManager.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.spr_CareManager.RowTemplate.Height = 21
        Me.spr_CareManager.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_CareManager.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_CareManager.Size = New System.Drawing.Size(327, 164)
        Me.spr_CareManager.StandardTab = True
        Me.spr_CareManager.TabIndex = 7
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
        Me.Column1.Width = 75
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
        Me.Column2.Width = 155
        '
        'Column5
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column5.HeaderText = "委託先"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Visible = False
        Me.Column3.Width = 5
        '
        'CommunityCareManagerForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(361, 412)
        Me.ControlBox = False
        Me.Controls.Add(Me.spr_CareManager)
        Me.Controls.Add(Me.grp_CareManagerInfo)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.btn_Down)
        Me.Controls.Add(Me.btn_Up)
        Me.Controls.Add(Me.grp_CareManagerList)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CommunityCareManagerForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ケアマネジャー設定"
        Me.grp_CareManagerInfo.ResumeLayout(False)
        Me.grp_CareManagerInfo.PerformLayout()
        Me.grp_CareManagerList.ResumeLayout(False)
        CType(Me.spr_CareManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_CareManagerInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_CareManagerName As System.Windows.Forms.Label
    Friend WithEvents lbl_CareManagerNo As System.Windows.Forms.Label
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents grp_CareManagerList As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Ninzu As System.Windows.Forms.Label
    Friend WithEvents lbl_Count As System.Windows.Forms.Label
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents ied_CareManagerName As CustomControl.CustomTextBox
    Friend WithEvents ied_CareManagerNo As CustomControl.CustomTextBox
    Friend WithEvents icmb_Office As CustomControl.CustomComboBox
    Friend WithEvents spr_CareManager As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
