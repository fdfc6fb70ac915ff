Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetPassWordForm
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
        Me.lbl_Message2 = New System.Windows.Forms.Label
        Me.lbl_Message3 = New System.Windows.Forms.Label
        Me._lbl_Header_1 = New System.Windows.Forms.Label
        Me.lbl_Message4 = New System.Windows.Forms.Label
        Me.lbl_Message1 = New System.Windows.Forms.Label
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.btn_Action = New System.Windows.Forms.Button
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.ied_Password2 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton
        Me.ied_Password1 = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.grp_Password = New System.Windows.Forms.GroupBox
        Me._lbl_Header_0 = New System.Windows.Forms.Label
        Me.lbl_Back2 = New System.Windows.Forms.Label
        Me.lbl_Back1 = New System.Windows.Forms.Label
        CType(Me.ied_Password2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_Password1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Password.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Message2
        '
        Me.lbl_Message2.AutoSize = True
        Me.lbl_Message2.BackColor = System.Drawing.Color.White
        Me.lbl_Message2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Message2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Message2.Location = New System.Drawing.Point(16, 30)
        Me.lbl_Message2.Name = "lbl_Message2"
        Me.lbl_Message2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Message2.Size = New System.Drawing.Size(317, 12)
        Me.lbl_Message2.TabIndex = 15
        Me.lbl_Message2.Text = "設定したパスワードは、簡易入力ソフトを起動するたびに"
        '
        'lbl_Message3
        '
        Me.lbl_Message3.BackColor = System.Drawing.Color.White
        Me.lbl_Message3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Message3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Message3.Location = New System.Drawing.Point(16, 47)
        Me.lbl_Message3.Name = "lbl_Message3"
        Me.lbl_Message3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Message3.Size = New System.Drawing.Size(426, 15)
        Me.lbl_Message3.TabIndex = 16
        Me.lbl_Message3.Text = "パスワードの認証を行いますので、お忘れにならないようご注意ください。"
        '
        '_lbl_Header_1
        '
        Me._lbl_Header_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._lbl_Header_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_Header_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_Header_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lbl_Header_1.ForeColor = System.Drawing.Color.Blue
        Me._lbl_Header_1.Location = New System.Drawing.Point(90, 44)
        Me._lbl_Header_1.Name = "_lbl_Header_1"
        Me._lbl_Header_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_Header_1.Size = New System.Drawing.Size(146, 19)
        Me._lbl_Header_1.TabIndex = 2
        Me._lbl_Header_1.Text = "パスワードの確認入力"
        Me._lbl_Header_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Message4
        '
        Me.lbl_Message4.AutoSize = True
        Me.lbl_Message4.BackColor = System.Drawing.Color.White
        Me.lbl_Message4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Message4.ForeColor = System.Drawing.Color.Red
        Me.lbl_Message4.Location = New System.Drawing.Point(16, 70)
        Me.lbl_Message4.Name = "lbl_Message4"
        Me.lbl_Message4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Message4.Size = New System.Drawing.Size(329, 12)
        Me.lbl_Message4.TabIndex = 17
        Me.lbl_Message4.Text = "パスワード入力制限：8～14文字 半角英数小文字(0-9、a-z)"
        '
        'lbl_Message1
        '
        Me.lbl_Message1.AutoSize = True
        Me.lbl_Message1.BackColor = System.Drawing.Color.White
        Me.lbl_Message1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Message1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Message1.Location = New System.Drawing.Point(16, 14)
        Me.lbl_Message1.Name = "lbl_Message1"
        Me.lbl_Message1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Message1.Size = New System.Drawing.Size(329, 12)
        Me.lbl_Message1.TabIndex = 14
        Me.lbl_Message1.Text = "簡易入力ソフトで認証するパスワードを設定してください。"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Cancel.ForeColor = System.Drawing.Color.Blue
        Me.btn_Cancel.Location = New System.Drawing.Point(348, 191)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 25)
        Me.btn_Cancel.TabIndex = 11
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'btn_Action
        '
        Me.btn_Action.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_Action.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Action.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Action.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Action.ForeColor = System.Drawing.Color.Blue
        Me.btn_Action.Location = New System.Drawing.Point(264, 191)
        Me.btn_Action.Name = "btn_Action"
        Me.btn_Action.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Action.Size = New System.Drawing.Size(80, 25)
        Me.btn_Action.TabIndex = 10
        Me.btn_Action.Text = "設定"
        Me.btn_Action.UseVisualStyleBackColor = False
        '
        'ied_Password2
        '
        Me.ied_Password2.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.ied_Password2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Password2.Format = "Aa9"
        Me.ied_Password2.HighlightText = True
        Me.ied_Password2.Location = New System.Drawing.Point(238, 44)
        Me.ied_Password2.MaxLength = 14
        Me.ied_Password2.Name = "ied_Password2"
        Me.ied_Password2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.GcShortcut1.SetShortcuts(Me.ied_Password2, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Password2}, New String() {"ShortcutClear"}))
        Me.ied_Password2.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_Password2.Size = New System.Drawing.Size(105, 19)
        Me.ied_Password2.TabIndex = 3
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'ied_Password1
        '
        Me.ied_Password1.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Standard
        Me.ied_Password1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Password1.Format = "Aa9"
        Me.ied_Password1.HighlightText = True
        Me.ied_Password1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ied_Password1.Location = New System.Drawing.Point(238, 22)
        Me.ied_Password1.MaxLength = 14
        Me.ied_Password1.Name = "ied_Password1"
        Me.ied_Password1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.GcShortcut1.SetShortcuts(Me.ied_Password1, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_Password1}, New String() {"ShortcutClear"}))
        Me.ied_Password1.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.ied_Password1.Size = New System.Drawing.Size(105, 19)
        Me.ied_Password1.TabIndex = 1
        Me.DropDownButton1.Name = "DropDownButton1"
        Me.DropDownButton1.Visible = GrapeCity.Win.Editors.ButtonVisibility.NotShown
        '
        'grp_Password
        '
        Me.grp_Password.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Password.Controls.Add(Me.ied_Password2)
        Me.grp_Password.Controls.Add(Me.ied_Password1)
        Me.grp_Password.Controls.Add(Me._lbl_Header_0)
        Me.grp_Password.Controls.Add(Me._lbl_Header_1)
        Me.grp_Password.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Password.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Password.Location = New System.Drawing.Point(7, 105)
        Me.grp_Password.Name = "grp_Password"
        Me.grp_Password.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp_Password.Size = New System.Drawing.Size(437, 77)
        Me.grp_Password.TabIndex = 9
        Me.grp_Password.TabStop = False
        Me.grp_Password.Text = "パスワード設定"
        '
        '_lbl_Header_0
        '
        Me._lbl_Header_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._lbl_Header_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lbl_Header_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_Header_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lbl_Header_0.ForeColor = System.Drawing.Color.Blue
        Me._lbl_Header_0.Location = New System.Drawing.Point(90, 22)
        Me._lbl_Header_0.Name = "_lbl_Header_0"
        Me._lbl_Header_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_Header_0.Size = New System.Drawing.Size(146, 19)
        Me._lbl_Header_0.TabIndex = 0
        Me._lbl_Header_0.Text = "パスワードの設定"
        Me._lbl_Header_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Back2
        '
        Me.lbl_Back2.BackColor = System.Drawing.Color.White
        Me.lbl_Back2.Location = New System.Drawing.Point(8, 8)
        Me.lbl_Back2.Name = "lbl_Back2"
        Me.lbl_Back2.Size = New System.Drawing.Size(434, 91)
        Me.lbl_Back2.TabIndex = 13
        '
        'lbl_Back1
        '
        Me.lbl_Back1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Back1.Location = New System.Drawing.Point(6, 6)
        Me.lbl_Back1.Name = "lbl_Back1"
        Me.lbl_Back1.Size = New System.Drawing.Size(439, 95)
        Me.lbl_Back1.TabIndex = 12
        '
        'SetPassWordForm
        '
        Me.AcceptButton = Me.btn_Action
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(450, 222)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Message2)
        Me.Controls.Add(Me.lbl_Message3)
        Me.Controls.Add(Me.lbl_Message4)
        Me.Controls.Add(Me.lbl_Message1)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Action)
        Me.Controls.Add(Me.grp_Password)
        Me.Controls.Add(Me.lbl_Back2)
        Me.Controls.Add(Me.lbl_Back1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetPassWordForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "パスワード設定"
        Me.TopMost = True
        CType(Me.ied_Password2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_Password1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Password.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents lbl_Message2 As System.Windows.Forms.Label
    Public WithEvents lbl_Message3 As System.Windows.Forms.Label
    Public WithEvents _lbl_Header_1 As System.Windows.Forms.Label
    Public WithEvents lbl_Message4 As System.Windows.Forms.Label
    Public WithEvents lbl_Message1 As System.Windows.Forms.Label
    Public WithEvents btn_Cancel As System.Windows.Forms.Button
    Public WithEvents btn_Action As System.Windows.Forms.Button
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents ied_Password2 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_Password1 As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Public WithEvents grp_Password As System.Windows.Forms.GroupBox
    Public WithEvents _lbl_Header_0 As System.Windows.Forms.Label
    Public WithEvents lbl_Back2 As System.Windows.Forms.Label
    Public WithEvents lbl_Back1 As System.Windows.Forms.Label
End Class
End Namespace
