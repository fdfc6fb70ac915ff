Namespace UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserLedgerAddressForm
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
        Me.lbl_Tel1 = New System.Windows.Forms.Label()
        Me.lbl_YubinNumber = New System.Windows.Forms.Label()
        Me.lbl_Jusyo = New System.Windows.Forms.Label()
        Me.lbl_Kigou3 = New System.Windows.Forms.Label()
        Me.lbl_Kigou4 = New System.Windows.Forms.Label()
        Me.lbl_Kigou1 = New System.Windows.Forms.Label()
        Me.lbl_Kigou2 = New System.Windows.Forms.Label()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.grp_Memo = New System.Windows.Forms.GroupBox()
        Me.ims_YubinNo = New System.Windows.Forms.MaskedTextBox()
        Me.ied_Bangou6 = New CustomControl.CustomTextBox()
        Me.ied_Bangou5 = New CustomControl.CustomTextBox()
        Me.ied_Bangou4 = New CustomControl.CustomTextBox()
        Me.ied_Bangou3 = New CustomControl.CustomTextBox()
        Me.ied_Bangou2 = New CustomControl.CustomTextBox()
        Me.ied_Bangou1 = New CustomControl.CustomTextBox()
        Me.ied_Jusyo2 = New CustomControl.CustomTextBox()
        Me.ied_Jusyo1 = New CustomControl.CustomTextBox()
        Me.lbl_Tel2 = New System.Windows.Forms.Label()
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.grp_Memo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Tel1
        '
        Me.lbl_Tel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tel1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Tel1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tel1.Location = New System.Drawing.Point(10, 83)
        Me.lbl_Tel1.Name = "lbl_Tel1"
        Me.lbl_Tel1.Size = New System.Drawing.Size(76, 20)
        Me.lbl_Tel1.TabIndex = 5
        Me.lbl_Tel1.Text = "電話番号1"
        Me.lbl_Tel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_YubinNumber
        '
        Me.lbl_YubinNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_YubinNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_YubinNumber.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_YubinNumber.ForeColor = System.Drawing.Color.Blue
        Me.lbl_YubinNumber.Location = New System.Drawing.Point(10, 20)
        Me.lbl_YubinNumber.Name = "lbl_YubinNumber"
        Me.lbl_YubinNumber.Size = New System.Drawing.Size(76, 20)
        Me.lbl_YubinNumber.TabIndex = 0
        Me.lbl_YubinNumber.Text = "郵便番号"
        Me.lbl_YubinNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Jusyo
        '
        Me.lbl_Jusyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Jusyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Jusyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Jusyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Jusyo.Location = New System.Drawing.Point(10, 41)
        Me.lbl_Jusyo.Name = "lbl_Jusyo"
        Me.lbl_Jusyo.Size = New System.Drawing.Size(76, 41)
        Me.lbl_Jusyo.TabIndex = 2
        Me.lbl_Jusyo.Text = "住所"
        Me.lbl_Jusyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigou3
        '
        Me.lbl_Kigou3.Location = New System.Drawing.Point(341, 85)
        Me.lbl_Kigou3.Name = "lbl_Kigou3"
        Me.lbl_Kigou3.Size = New System.Drawing.Size(8, 18)
        Me.lbl_Kigou3.TabIndex = 13
        Me.lbl_Kigou3.Text = "-"
        Me.lbl_Kigou3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigou4
        '
        Me.lbl_Kigou4.Location = New System.Drawing.Point(393, 85)
        Me.lbl_Kigou4.Name = "lbl_Kigou4"
        Me.lbl_Kigou4.Size = New System.Drawing.Size(8, 18)
        Me.lbl_Kigou4.TabIndex = 15
        Me.lbl_Kigou4.Text = "-"
        Me.lbl_Kigou4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigou1
        '
        Me.lbl_Kigou1.Location = New System.Drawing.Point(125, 85)
        Me.lbl_Kigou1.Name = "lbl_Kigou1"
        Me.lbl_Kigou1.Size = New System.Drawing.Size(8, 18)
        Me.lbl_Kigou1.TabIndex = 7
        Me.lbl_Kigou1.Text = "-"
        Me.lbl_Kigou1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kigou2
        '
        Me.lbl_Kigou2.Location = New System.Drawing.Point(173, 85)
        Me.lbl_Kigou2.Name = "lbl_Kigou2"
        Me.lbl_Kigou2.Size = New System.Drawing.Size(8, 18)
        Me.lbl_Kigou2.TabIndex = 9
        Me.lbl_Kigou2.Text = "-"
        Me.lbl_Kigou2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Cancel
        '
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(384, 132)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btn_Cancel.TabIndex = 11
        Me.btn_Cancel.Text = "キャンセル"
        '
        'grp_Memo
        '
        Me.grp_Memo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Memo.Controls.Add(Me.ims_YubinNo)
        Me.grp_Memo.Controls.Add(Me.ied_Bangou6)
        Me.grp_Memo.Controls.Add(Me.ied_Bangou5)
        Me.grp_Memo.Controls.Add(Me.ied_Bangou4)
        Me.grp_Memo.Controls.Add(Me.ied_Bangou3)
        Me.grp_Memo.Controls.Add(Me.ied_Bangou2)
        Me.grp_Memo.Controls.Add(Me.ied_Bangou1)
        Me.grp_Memo.Controls.Add(Me.ied_Jusyo2)
        Me.grp_Memo.Controls.Add(Me.ied_Jusyo1)
        Me.grp_Memo.Controls.Add(Me.lbl_Kigou3)
        Me.grp_Memo.Controls.Add(Me.lbl_Kigou4)
        Me.grp_Memo.Controls.Add(Me.lbl_Kigou1)
        Me.grp_Memo.Controls.Add(Me.lbl_Kigou2)
        Me.grp_Memo.Controls.Add(Me.lbl_Tel1)
        Me.grp_Memo.Controls.Add(Me.lbl_YubinNumber)
        Me.grp_Memo.Controls.Add(Me.lbl_Jusyo)
        Me.grp_Memo.Controls.Add(Me.lbl_Tel2)
        Me.grp_Memo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Memo.Location = New System.Drawing.Point(14, 8)
        Me.grp_Memo.Name = "grp_Memo"
        Me.grp_Memo.Size = New System.Drawing.Size(470, 118)
        Me.grp_Memo.TabIndex = 0
        Me.grp_Memo.TabStop = False
        '
        'ims_YubinNo
        '
        Me.ims_YubinNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ims_YubinNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ims_YubinNo.Location = New System.Drawing.Point(87, 20)
        Me.ims_YubinNo.Mask = "000-0000"
        Me.ims_YubinNo.Name = "ims_YubinNo"
        Me.ims_YubinNo.Size = New System.Drawing.Size(64, 20)
        Me.ims_YubinNo.TabIndex = 1
        '
        'ied_Bangou6
        '
        Me.ied_Bangou6.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_Bangou6.Canhyphen = False
        Me.ied_Bangou6.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Bangou6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou6.Format = "9"
        Me.ied_Bangou6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_Bangou6.Location = New System.Drawing.Point(406, 83)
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
        Me.ied_Bangou5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou5.Format = "9"
        Me.ied_Bangou5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_Bangou5.Location = New System.Drawing.Point(354, 83)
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
        Me.ied_Bangou4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou4.Format = "9"
        Me.ied_Bangou4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_Bangou4.Location = New System.Drawing.Point(301, 83)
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
        Me.ied_Bangou3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou3.Format = "9"
        Me.ied_Bangou3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_Bangou3.Location = New System.Drawing.Point(185, 83)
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
        Me.ied_Bangou2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou2.Format = "9"
        Me.ied_Bangou2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_Bangou2.Location = New System.Drawing.Point(137, 83)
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
        Me.ied_Bangou1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Bangou1.Format = "9"
        Me.ied_Bangou1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_Bangou1.Location = New System.Drawing.Point(87, 83)
        Me.ied_Bangou1.MaxLength = 4
        Me.ied_Bangou1.Name = "ied_Bangou1"
        Me.ied_Bangou1.Size = New System.Drawing.Size(36, 20)
        Me.ied_Bangou1.TabIndex = 4
        '
        'ied_Jusyo2
        '
        Me.ied_Jusyo2.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_Jusyo2.Canhyphen = False
        Me.ied_Jusyo2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Jusyo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Jusyo2.Format = "Ｚ"
        Me.ied_Jusyo2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Jusyo2.Location = New System.Drawing.Point(87, 61)
        Me.ied_Jusyo2.MaxLength = 36
        Me.ied_Jusyo2.Name = "ied_Jusyo2"
        Me.ied_Jusyo2.Size = New System.Drawing.Size(355, 20)
        Me.ied_Jusyo2.TabIndex = 3
        '
        'ied_Jusyo1
        '
        Me.ied_Jusyo1.AllowSpace = CustomControl.CustomTextBox.DataType.All
        Me.ied_Jusyo1.Canhyphen = False
        Me.ied_Jusyo1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_Jusyo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_Jusyo1.Format = "Ｚ"
        Me.ied_Jusyo1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ied_Jusyo1.Location = New System.Drawing.Point(87, 41)
        Me.ied_Jusyo1.MaxLength = 36
        Me.ied_Jusyo1.Name = "ied_Jusyo1"
        Me.ied_Jusyo1.Size = New System.Drawing.Size(355, 20)
        Me.ied_Jusyo1.TabIndex = 2
        '
        'lbl_Tel2
        '
        Me.lbl_Tel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tel2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Tel2.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tel2.Location = New System.Drawing.Point(225, 83)
        Me.lbl_Tel2.Name = "lbl_Tel2"
        Me.lbl_Tel2.Size = New System.Drawing.Size(76, 20)
        Me.lbl_Tel2.TabIndex = 11
        Me.lbl_Tel2.Text = "電話番号2"
        Me.lbl_Tel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(264, 132)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 10
        Me.btn_Kakutei.Text = "確定"
        '
        'UserLedgerAddressForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(496, 170)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.grp_Memo)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UserLedgerAddressForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "住所等"
        Me.grp_Memo.ResumeLayout(False)
        Me.grp_Memo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Tel1 As System.Windows.Forms.Label
    Friend WithEvents lbl_YubinNumber As System.Windows.Forms.Label
    Friend WithEvents lbl_Jusyo As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigou3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigou4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigou1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kigou2 As System.Windows.Forms.Label
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents grp_Memo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Tel2 As System.Windows.Forms.Label
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents ied_Jusyo1 As CustomControl.CustomTextBox
    Friend WithEvents ied_Jusyo2 As CustomControl.CustomTextBox
    Friend WithEvents ied_Bangou1 As CustomControl.CustomTextBox
    Friend WithEvents ied_Bangou3 As CustomControl.CustomTextBox
    Friend WithEvents ied_Bangou2 As CustomControl.CustomTextBox
    Friend WithEvents ied_Bangou6 As CustomControl.CustomTextBox
    Friend WithEvents ied_Bangou5 As CustomControl.CustomTextBox
    Friend WithEvents ied_Bangou4 As CustomControl.CustomTextBox
    Friend WithEvents ims_YubinNo As System.Windows.Forms.MaskedTextBox
End Class
End Namespace
