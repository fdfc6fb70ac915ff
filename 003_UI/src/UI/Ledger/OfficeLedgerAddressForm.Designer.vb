Namespace UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OfficeLedgerAddressForm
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
        Me.lbl_Kigou1 = New System.Windows.Forms.Label()
        Me.lbl_Kihou2 = New System.Windows.Forms.Label()
        Me.lbl_Fax = New System.Windows.Forms.Label()
        Me.lbl_Tel = New System.Windows.Forms.Label()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.grp_Address = New System.Windows.Forms.GroupBox()
        Me.ied_Bangou6 = New CustomControl.CustomTextBox()
        Me.ied_Bangou5 = New CustomControl.CustomTextBox()
        Me.ied_Bangou4 = New CustomControl.CustomTextBox()
        Me.ied_Bangou3 = New CustomControl.CustomTextBox()
        Me.ied_Bangou2 = New CustomControl.CustomTextBox()
        Me.ied_Bangou1 = New CustomControl.CustomTextBox()
        Me.ied_Shozaichi2 = New CustomControl.CustomTextBox()
        Me.ied_Shozaichi1 = New CustomControl.CustomTextBox()
        Me.ims_YubinNo = New System.Windows.Forms.MaskedTextBox()
        Me.lbl_Kigou4 = New System.Windows.Forms.Label()
        Me.lbl_Adress = New System.Windows.Forms.Label()
        Me.lbl_Yubin = New System.Windows.Forms.Label()
        Me.lbl_Kigou3 = New System.Windows.Forms.Label()
        Me.grp_Address.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Kigou1
        '
        Me.lbl_Kigou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kigou1.Location = New System.Drawing.Point(118, 83)
        Me.lbl_Kigou1.Name = "lbl_Kigou1"
        Me.lbl_Kigou1.Size = New System.Drawing.Size(8, 20)
        Me.lbl_Kigou1.TabIndex = 7
        Me.lbl_Kigou1.Text = "-"
        Me.lbl_Kigou1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kihou2
        '
        Me.lbl_Kihou2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kihou2.Location = New System.Drawing.Point(168, 83)
        Me.lbl_Kihou2.Name = "lbl_Kihou2"
        Me.lbl_Kihou2.Size = New System.Drawing.Size(8, 20)
        Me.lbl_Kihou2.TabIndex = 9
        Me.lbl_Kihou2.Text = "-"
        Me.lbl_Kihou2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Fax
        '
        Me.lbl_Fax.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Fax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Fax.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Fax.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Fax.Location = New System.Drawing.Point(224, 83)
        Me.lbl_Fax.Name = "lbl_Fax"
        Me.lbl_Fax.Size = New System.Drawing.Size(70, 20)
        Me.lbl_Fax.TabIndex = 11
        Me.lbl_Fax.Text = "FAX番号"
        Me.lbl_Fax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Tel
        '
        Me.lbl_Tel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Tel.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tel.Location = New System.Drawing.Point(10, 83)
        Me.lbl_Tel.Name = "lbl_Tel"
        Me.lbl_Tel.Size = New System.Drawing.Size(70, 20)
        Me.lbl_Tel.TabIndex = 5
        Me.lbl_Tel.Text = "電話番号"
        Me.lbl_Tel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.BackColor = System.Drawing.Color.Transparent
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(256, 133)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 10
        Me.btn_Kakutei.Text = "確定"
        Me.btn_Kakutei.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(362, 133)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btn_Cancel.TabIndex = 11
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'grp_Address
        '
        Me.grp_Address.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Address.Controls.Add(Me.ied_Bangou6)
        Me.grp_Address.Controls.Add(Me.ied_Bangou5)
        Me.grp_Address.Controls.Add(Me.ied_Bangou4)
        Me.grp_Address.Controls.Add(Me.ied_Bangou3)
        Me.grp_Address.Controls.Add(Me.ied_Bangou2)
        Me.grp_Address.Controls.Add(Me.ied_Bangou1)
        Me.grp_Address.Controls.Add(Me.ied_Shozaichi2)
        Me.grp_Address.Controls.Add(Me.ied_Shozaichi1)
        Me.grp_Address.Controls.Add(Me.ims_YubinNo)
        Me.grp_Address.Controls.Add(Me.lbl_Kigou4)
        Me.grp_Address.Controls.Add(Me.lbl_Kigou1)
        Me.grp_Address.Controls.Add(Me.lbl_Kihou2)
        Me.grp_Address.Controls.Add(Me.lbl_Fax)
        Me.grp_Address.Controls.Add(Me.lbl_Tel)
        Me.grp_Address.Controls.Add(Me.lbl_Adress)
        Me.grp_Address.Controls.Add(Me.lbl_Yubin)
        Me.grp_Address.Controls.Add(Me.lbl_Kigou3)
        Me.grp_Address.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_Address.Location = New System.Drawing.Point(12, 9)
        Me.grp_Address.Name = "grp_Address"
        Me.grp_Address.Size = New System.Drawing.Size(450, 118)
        Me.grp_Address.TabIndex = 1
        Me.grp_Address.TabStop = False
        '
        'ied_Bangou6
        '
        Me.ied_Bangou6.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_Bangou6.Canhyphen = False
        Me.ied_Bangou6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_Bangou6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_Bangou6.Format = "9"
        Me.ied_Bangou6.Location = New System.Drawing.Point(400, 83)
        Me.ied_Bangou6.MaxLength = 4
        Me.ied_Bangou6.Name = "ied_Bangou6"
        Me.ied_Bangou6.Size = New System.Drawing.Size(36, 20)
        Me.ied_Bangou6.TabIndex = 9
        '
        'ied_Bangou5
        '
        Me.ied_Bangou5.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_Bangou5.Canhyphen = False
        Me.ied_Bangou5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_Bangou5.Format = "9"
        Me.ied_Bangou5.Location = New System.Drawing.Point(347, 83)
        Me.ied_Bangou5.MaxLength = 4
        Me.ied_Bangou5.Name = "ied_Bangou5"
        Me.ied_Bangou5.Size = New System.Drawing.Size(36, 20)
        Me.ied_Bangou5.TabIndex = 8
        '
        'ied_Bangou4
        '
        Me.ied_Bangou4.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_Bangou4.Canhyphen = False
        Me.ied_Bangou4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_Bangou4.Format = "9"
        Me.ied_Bangou4.Location = New System.Drawing.Point(295, 83)
        Me.ied_Bangou4.MaxLength = 4
        Me.ied_Bangou4.Name = "ied_Bangou4"
        Me.ied_Bangou4.Size = New System.Drawing.Size(36, 20)
        Me.ied_Bangou4.TabIndex = 7
        '
        'ied_Bangou3
        '
        Me.ied_Bangou3.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_Bangou3.Canhyphen = False
        Me.ied_Bangou3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_Bangou3.Format = "9"
        Me.ied_Bangou3.Location = New System.Drawing.Point(180, 83)
        Me.ied_Bangou3.MaxLength = 4
        Me.ied_Bangou3.Name = "ied_Bangou3"
        Me.ied_Bangou3.Size = New System.Drawing.Size(36, 20)
        Me.ied_Bangou3.TabIndex = 6
        '
        'ied_Bangou2
        '
        Me.ied_Bangou2.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_Bangou2.Canhyphen = False
        Me.ied_Bangou2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_Bangou2.Format = "9"
        Me.ied_Bangou2.Location = New System.Drawing.Point(131, 83)
        Me.ied_Bangou2.MaxLength = 4
        Me.ied_Bangou2.Name = "ied_Bangou2"
        Me.ied_Bangou2.Size = New System.Drawing.Size(36, 20)
        Me.ied_Bangou2.TabIndex = 5
        '
        'ied_Bangou1
        '
        Me.ied_Bangou1.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_Bangou1.Canhyphen = False
        Me.ied_Bangou1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_Bangou1.Format = "9"
        Me.ied_Bangou1.Location = New System.Drawing.Point(81, 83)
        Me.ied_Bangou1.MaxLength = 4
        Me.ied_Bangou1.Name = "ied_Bangou1"
        Me.ied_Bangou1.Size = New System.Drawing.Size(36, 20)
        Me.ied_Bangou1.TabIndex = 4
        '
        'ied_Shozaichi2
        '
        Me.ied_Shozaichi2.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_Shozaichi2.Canhyphen = False
        Me.ied_Shozaichi2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Shozaichi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_Shozaichi2.Format = "Ｚ"
        Me.ied_Shozaichi2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Shozaichi2.Location = New System.Drawing.Point(81, 62)
        Me.ied_Shozaichi2.MaxLength = 36
        Me.ied_Shozaichi2.Name = "ied_Shozaichi2"
        Me.ied_Shozaichi2.Size = New System.Drawing.Size(355, 20)
        Me.ied_Shozaichi2.TabIndex = 3
        '
        'ied_Shozaichi1
        '
        Me.ied_Shozaichi1.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_Shozaichi1.Canhyphen = False
        Me.ied_Shozaichi1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Shozaichi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_Shozaichi1.Format = "Ｚ"
        Me.ied_Shozaichi1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Shozaichi1.Location = New System.Drawing.Point(81, 41)
        Me.ied_Shozaichi1.MaxLength = 36
        Me.ied_Shozaichi1.Name = "ied_Shozaichi1"
        Me.ied_Shozaichi1.Size = New System.Drawing.Size(355, 20)
        Me.ied_Shozaichi1.TabIndex = 2
        '
        'ims_YubinNo
        '
        Me.ims_YubinNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ims_YubinNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ims_YubinNo.Location = New System.Drawing.Point(81, 20)
        Me.ims_YubinNo.Mask = "000-0000"
        Me.ims_YubinNo.Name = "ims_YubinNo"
        Me.ims_YubinNo.Size = New System.Drawing.Size(64, 20)
        Me.ims_YubinNo.TabIndex = 1
        '
        'lbl_Kigou4
        '
        Me.lbl_Kigou4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kigou4.Location = New System.Drawing.Point(386, 83)
        Me.lbl_Kigou4.Name = "lbl_Kigou4"
        Me.lbl_Kigou4.Size = New System.Drawing.Size(8, 20)
        Me.lbl_Kigou4.TabIndex = 15
        Me.lbl_Kigou4.Text = "-"
        Me.lbl_Kigou4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Adress
        '
        Me.lbl_Adress.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Adress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Adress.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Adress.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Adress.Location = New System.Drawing.Point(10, 41)
        Me.lbl_Adress.Name = "lbl_Adress"
        Me.lbl_Adress.Size = New System.Drawing.Size(70, 41)
        Me.lbl_Adress.TabIndex = 2
        Me.lbl_Adress.Text = "所在地"
        Me.lbl_Adress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Yubin
        '
        Me.lbl_Yubin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Yubin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Yubin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Yubin.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Yubin.Location = New System.Drawing.Point(10, 20)
        Me.lbl_Yubin.Name = "lbl_Yubin"
        Me.lbl_Yubin.Size = New System.Drawing.Size(70, 20)
        Me.lbl_Yubin.TabIndex = 0
        Me.lbl_Yubin.Text = "郵便番号"
        Me.lbl_Yubin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigou3
        '
        Me.lbl_Kigou3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kigou3.Location = New System.Drawing.Point(333, 83)
        Me.lbl_Kigou3.Name = "lbl_Kigou3"
        Me.lbl_Kigou3.Size = New System.Drawing.Size(8, 20)
        Me.lbl_Kigou3.TabIndex = 13
        Me.lbl_Kigou3.Text = "-"
        Me.lbl_Kigou3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OfficeLedgerAddressForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(474, 172)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.grp_Address)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OfficeLedgerAddressForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "所在地等"
        Me.grp_Address.ResumeLayout(False)
        Me.grp_Address.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Kigou1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kihou2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Fax As System.Windows.Forms.Label
    Friend WithEvents lbl_Tel As System.Windows.Forms.Label
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents grp_Address As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Kigou4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Adress As System.Windows.Forms.Label
    Friend WithEvents lbl_Yubin As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigou3 As System.Windows.Forms.Label
    Friend WithEvents ims_YubinNo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ied_Shozaichi1 As CustomControl.CustomTextBox
    Friend WithEvents ied_Shozaichi2 As CustomControl.CustomTextBox
    Friend WithEvents ied_Bangou1 As CustomControl.CustomTextBox
    Friend WithEvents ied_Bangou2 As CustomControl.CustomTextBox
    Friend WithEvents ied_Bangou3 As CustomControl.CustomTextBox
    Friend WithEvents ied_Bangou4 As CustomControl.CustomTextBox
    Friend WithEvents ied_Bangou5 As CustomControl.CustomTextBox
    Friend WithEvents ied_Bangou6 As CustomControl.CustomTextBox

End Class
End Namespace
