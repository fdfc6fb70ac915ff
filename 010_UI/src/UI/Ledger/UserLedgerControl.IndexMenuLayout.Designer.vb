Namespace UI.Ledger
Partial Class UserLedgerControl
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserLedgerControl))
        Me.tab_Users.Controls.Add(Me.TabPage14)
        Me.tab_Users.Controls.Add(Me.TabPage15)
        Me.tab_Users.Controls.Add(Me.TabPage16)
        Me.tab_Users.Controls.Add(Me.TabPage17)
        Me.tab_Users.Controls.Add(Me.TabPage18)
        Me.tab_Users.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tab_Users.ItemSize = New System.Drawing.Size(38, 18)
        Me.tab_Users.Location = New System.Drawing.Point(9, 92)
        Me.tab_Users.Multiline = True
        Me.tab_Users.Name = "tab_Users"
        Me.tab_Users.SelectedIndex = 0
        Me.tab_Users.Size = New System.Drawing.Size(303, 38)
        Me.tab_Users.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tab_Users.TabIndex = 1
        '
        'TabPage19
        '
        Me.TabPage19.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TabPage19.Location = New System.Drawing.Point(4, 40)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Size = New System.Drawing.Size(295, 0)
        Me.TabPage19.TabIndex = 11
        Me.TabPage19.Text = "全て"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TabPage8.Location = New System.Drawing.Point(4, 40)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(295, 0)
        Me.TabPage8.TabIndex = 0
        Me.TabPage8.Text = "ア"
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TabPage9.Location = New System.Drawing.Point(4, 40)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(295, 0)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "カ"
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TabPage10.Location = New System.Drawing.Point(4, 40)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(295, 0)
        Me.TabPage10.TabIndex = 2
        Me.TabPage10.Text = "サ"
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TabPage11.Location = New System.Drawing.Point(4, 40)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(295, 0)
        Me.TabPage11.TabIndex = 3
        Me.TabPage11.Text = "タ"
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TabPage12.Location = New System.Drawing.Point(4, 40)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(295, 0)
        Me.TabPage12.TabIndex = 4
        Me.TabPage12.Text = "ナ"
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TabPage13.Location = New System.Drawing.Point(4, 40)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(295, 0)
        Me.TabPage13.TabIndex = 5
        Me.TabPage13.Text = "ハ"
        '
        'TabPage14
        '
        Me.TabPage14.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TabPage14.Location = New System.Drawing.Point(4, 40)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(295, 0)
        Me.TabPage14.TabIndex = 6
        Me.TabPage14.Text = "マ"
        '
        'TabPage15
        '
        Me.TabPage15.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TabPage15.Location = New System.Drawing.Point(4, 40)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(295, 0)
        Me.TabPage15.TabIndex = 7
        Me.TabPage15.Text = "ヤ"
        '
        'TabPage16
        '
        Me.TabPage16.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TabPage16.Location = New System.Drawing.Point(4, 40)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(295, 0)
        Me.TabPage16.TabIndex = 8
        Me.TabPage16.Text = "ラ"
        '
        'TabPage17
        '
        Me.TabPage17.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TabPage17.Location = New System.Drawing.Point(4, 40)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Size = New System.Drawing.Size(295, 0)
        Me.TabPage17.TabIndex = 9
        Me.TabPage17.Text = "ワ"
        '
        'TabPage18
        '
        Me.TabPage18.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.TabPage18.Location = New System.Drawing.Point(4, 40)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Size = New System.Drawing.Size(295, 0)
        Me.TabPage18.TabIndex = 10
        Me.TabPage18.Text = "その他"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label142.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label142.Location = New System.Drawing.Point(2, 46)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(256, 36)
        Me.Label142.TabIndex = 163
        Me.Label142.Text = "途中まで入力すると候補が表示されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "絞込みをしない場合は、絞込み欄に未入力の状態で" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """▼""をクリックします。"
        '
        'rdo_Hokensya
        '
        Me.rdo_Hokensya.AutoSize = True
        Me.rdo_Hokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.rdo_Hokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_Hokensya.Location = New System.Drawing.Point(119, 3)
        Me.rdo_Hokensya.Name = "rdo_Hokensya"
        Me.rdo_Hokensya.Size = New System.Drawing.Size(95, 16)
        Me.rdo_Hokensya.TabIndex = 4
        Me.rdo_Hokensya.Text = "被保険者番号"
        Me.rdo_Hokensya.UseVisualStyleBackColor = False
        '
        'rdo_Kana
        '
        Me.rdo_Kana.AutoSize = True
        Me.rdo_Kana.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.rdo_Kana.Checked = True
        Me.rdo_Kana.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo_Kana.Location = New System.Drawing.Point(61, 3)
        Me.rdo_Kana.Name = "rdo_Kana"
        Me.rdo_Kana.Size = New System.Drawing.Size(53, 16)
        Me.rdo_Kana.TabIndex = 3
        Me.rdo_Kana.TabStop = True
        Me.rdo_Kana.Text = "ﾌﾘｶﾞﾅ"
        Me.rdo_Kana.UseVisualStyleBackColor = False
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label141.Location = New System.Drawing.Point(3, 6)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(41, 12)
        Me.Label141.TabIndex = 164
        Me.Label141.Text = "絞込み"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label142)
        Me.Panel2.Controls.Add(Me.Label141)
        Me.Panel2.Controls.Add(Me.rdo_Kana)
        Me.Panel2.Controls.Add(Me.rdo_Hokensya)
        Me.Panel2.Location = New System.Drawing.Point(9, 130)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(310, 90)
        Me.Panel2.TabIndex = 2
        '
        'btn_Down_Tip
        '
        Me.btn_Down_Tip.AutoPopDelay = 5000
        Me.btn_Down_Tip.InitialDelay = 100
        Me.btn_Down_Tip.ReshowDelay = 100
        '
        'btn_Up_Tip
        '
        Me.btn_Up_Tip.AutoPopDelay = 5000
        Me.btn_Up_Tip.InitialDelay = 100
        Me.btn_Up_Tip.ReshowDelay = 100
        '
        'btn_Down2_Tip
        '
        Me.btn_Down2_Tip.AutoPopDelay = 5000
        Me.btn_Down2_Tip.InitialDelay = 100
        Me.btn_Down2_Tip.ReshowDelay = 100
        '
        'btn_Up2_Tip
        '
        Me.btn_Up2_Tip.AutoPopDelay = 5000
        Me.btn_Up2_Tip.InitialDelay = 100
        Me.btn_Up2_Tip.ReshowDelay = 100
        '
        'btn_Down3_Tip
        '
        Me.btn_Down3_Tip.AutoPopDelay = 5000
        Me.btn_Down3_Tip.InitialDelay = 100
        Me.btn_Down3_Tip.ReshowDelay = 100
        '
        'btn_Up3_Tip
        '
        Me.btn_Up3_Tip.AutoPopDelay = 5000
        Me.btn_Up3_Tip.InitialDelay = 100
        Me.btn_Up3_Tip.ReshowDelay = 100
        '
        'btn_Down5_Tip
        '
        Me.btn_Down5_Tip.AutoPopDelay = 5000
        Me.btn_Down5_Tip.InitialDelay = 100
        Me.btn_Down5_Tip.ReshowDelay = 100
        '
        'btn_Up5_Tip
        '
        Me.btn_Up5_Tip.AutoPopDelay = 5000
        Me.btn_Up5_Tip.InitialDelay = 100
        Me.btn_Up5_Tip.ReshowDelay = 100
        '
        'btn_Down6_Tip
        '
        Me.btn_Down6_Tip.AutoPopDelay = 5000
        Me.btn_Down6_Tip.InitialDelay = 100
        Me.btn_Down6_Tip.ReshowDelay = 100
        '
        'btn_Up6_Tip
        '
        Me.btn_Up6_Tip.AutoPopDelay = 5000
        Me.btn_Up6_Tip.InitialDelay = 100
        Me.btn_Up6_Tip.ReshowDelay = 100
        '
        'btn_Up4_Tip
        '
        Me.btn_Up4_Tip.AutoPopDelay = 5000
        Me.btn_Up4_Tip.InitialDelay = 100
        Me.btn_Up4_Tip.ReshowDelay = 100
        '
        'btn_Down4_Tip
        '
        Me.btn_Down4_Tip.AutoPopDelay = 5000
        Me.btn_Down4_Tip.InitialDelay = 100
        Me.btn_Down4_Tip.ReshowDelay = 100
        '
        'lbl_MinyuryokuHoken
        '
        Me.lbl_MinyuryokuHoken.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_MinyuryokuHoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_MinyuryokuHoken.ForeColor = System.Drawing.Color.Red
        Me.lbl_MinyuryokuHoken.Location = New System.Drawing.Point(144, 271)
        Me.lbl_MinyuryokuHoken.Name = "lbl_MinyuryokuHoken"
        Me.lbl_MinyuryokuHoken.Size = New System.Drawing.Size(17, 12)
        Me.lbl_MinyuryokuHoken.TabIndex = 237
        Me.lbl_MinyuryokuHoken.Text = "未"
        '
        'lbl_MinyuryokuJusyochi
        '
        Me.lbl_MinyuryokuJusyochi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_MinyuryokuJusyochi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_MinyuryokuJusyochi.ForeColor = System.Drawing.Color.Red
        Me.lbl_MinyuryokuJusyochi.Location = New System.Drawing.Point(144, 562)
        Me.lbl_MinyuryokuJusyochi.Name = "lbl_MinyuryokuJusyochi"
        Me.lbl_MinyuryokuJusyochi.Size = New System.Drawing.Size(17, 12)
        Me.lbl_MinyuryokuJusyochi.TabIndex = 236
        Me.lbl_MinyuryokuJusyochi.Text = "未"
        '
        'lbl_MinyuryokuFutan
        '
        Me.lbl_MinyuryokuFutan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_MinyuryokuFutan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_MinyuryokuFutan.ForeColor = System.Drawing.Color.Red
        Me.lbl_MinyuryokuFutan.Location = New System.Drawing.Point(144, 502)
        Me.lbl_MinyuryokuFutan.Name = "lbl_MinyuryokuFutan"
        Me.lbl_MinyuryokuFutan.Size = New System.Drawing.Size(17, 12)
        Me.lbl_MinyuryokuFutan.TabIndex = 235
        Me.lbl_MinyuryokuFutan.Text = "未"
        '
        'lbl_MinyuryokuKouhi
        '
        Me.lbl_MinyuryokuKouhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_MinyuryokuKouhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_MinyuryokuKouhi.ForeColor = System.Drawing.Color.Red
        Me.lbl_MinyuryokuKouhi.Location = New System.Drawing.Point(144, 440)
        Me.lbl_MinyuryokuKouhi.Name = "lbl_MinyuryokuKouhi"
        Me.lbl_MinyuryokuKouhi.Size = New System.Drawing.Size(17, 12)
        Me.lbl_MinyuryokuKouhi.TabIndex = 234
        Me.lbl_MinyuryokuKouhi.Text = "未"
        '
        'lbl_MinyuryokuService
        '
        Me.lbl_MinyuryokuService.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_MinyuryokuService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_MinyuryokuService.ForeColor = System.Drawing.Color.Red
        Me.lbl_MinyuryokuService.Location = New System.Drawing.Point(144, 396)
        Me.lbl_MinyuryokuService.Name = "lbl_MinyuryokuService"
        Me.lbl_MinyuryokuService.Size = New System.Drawing.Size(17, 12)
        Me.lbl_MinyuryokuService.TabIndex = 233
        Me.lbl_MinyuryokuService.Text = "未"
        '
        'lbl_MinyuryokuSyafuku
        '
        Me.lbl_MinyuryokuSyafuku.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_MinyuryokuSyafuku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_MinyuryokuSyafuku.ForeColor = System.Drawing.Color.Red
        Me.lbl_MinyuryokuSyafuku.Location = New System.Drawing.Point(144, 604)
        Me.lbl_MinyuryokuSyafuku.Name = "lbl_MinyuryokuSyafuku"
        Me.lbl_MinyuryokuSyafuku.Size = New System.Drawing.Size(17, 12)
        Me.lbl_MinyuryokuSyafuku.TabIndex = 232
        Me.lbl_MinyuryokuSyafuku.Text = "未"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Red
        Me.Label38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(106, 395)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(37, 13)
        Me.Label38.TabIndex = 231
        Me.Label38.Text = "必須"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_MinyuryokuKaigo
        '
        Me.lbl_MinyuryokuKaigo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_MinyuryokuKaigo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_MinyuryokuKaigo.ForeColor = System.Drawing.Color.Red
        Me.lbl_MinyuryokuKaigo.Location = New System.Drawing.Point(144, 333)
        Me.lbl_MinyuryokuKaigo.Name = "lbl_MinyuryokuKaigo"
        Me.lbl_MinyuryokuKaigo.Size = New System.Drawing.Size(17, 12)
        Me.lbl_MinyuryokuKaigo.TabIndex = 230
        Me.lbl_MinyuryokuKaigo.Text = "未"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(10, 623)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(101, 12)
        Me.Label36.TabIndex = 229
        Me.Label36.Text = "軽減確認証を参照"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(9, 521)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(161, 12)
        Me.Label35.TabIndex = 228
        Me.Label35.Text = "介護保険負担額認定証を参照"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(10, 459)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(113, 12)
        Me.Label34.TabIndex = 227
        Me.Label34.Text = "公費受給者証を参照"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(10, 353)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(101, 12)
        Me.Label33.TabIndex = 226
        Me.Label33.Text = "被保険者証を参照"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(85, 581)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 13)
        Me.Label32.TabIndex = 225
        Me.Label32.Text = "▼"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(85, 538)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(21, 13)
        Me.Label31.TabIndex = 224
        Me.Label31.Text = "▼"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(85, 477)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(21, 13)
        Me.Label30.TabIndex = 223
        Me.Label30.Text = "▼"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(85, 417)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(21, 13)
        Me.Label28.TabIndex = 222
        Me.Label28.Text = "▼"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(85, 372)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(21, 13)
        Me.Label27.TabIndex = 221
        Me.Label27.Text = "▼"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(85, 248)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(21, 13)
        Me.Label26.TabIndex = 220
        Me.Label26.Text = "▼"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(85, 310)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 13)
        Me.Label25.TabIndex = 219
        Me.Label25.Text = "▼"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Red
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(106, 332)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(37, 13)
        Me.Label24.TabIndex = 218
        Me.Label24.Text = "必須"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Red
        Me.Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(106, 270)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(37, 13)
        Me.Label23.TabIndex = 217
        Me.Label23.Text = "必須"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(10, 291)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(149, 12)
        Me.Label22.TabIndex = 216
        Me.Label22.Text = "介護保険負担割合証を参照"
        '
        'lbl_Syafuku
        '
        Me.lbl_Syafuku.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Syafuku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Syafuku.Location = New System.Drawing.Point(10, 599)
        Me.lbl_Syafuku.Name = "lbl_Syafuku"
        Me.lbl_Syafuku.Size = New System.Drawing.Size(162, 21)
        Me.lbl_Syafuku.TabIndex = 215
        Me.lbl_Syafuku.Text = "社福軽減情報"
        Me.lbl_Syafuku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Jusyochi
        '
        Me.lbl_Jusyochi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Jusyochi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Jusyochi.Location = New System.Drawing.Point(10, 557)
        Me.lbl_Jusyochi.Name = "lbl_Jusyochi"
        Me.lbl_Jusyochi.Size = New System.Drawing.Size(162, 21)
        Me.lbl_Jusyochi.TabIndex = 214
        Me.lbl_Jusyochi.Text = "住所地特例情報"
        Me.lbl_Jusyochi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Futan
        '
        Me.lbl_Futan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Futan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Futan.Location = New System.Drawing.Point(10, 497)
        Me.lbl_Futan.Name = "lbl_Futan"
        Me.lbl_Futan.Size = New System.Drawing.Size(162, 21)
        Me.lbl_Futan.TabIndex = 213
        Me.lbl_Futan.Text = "負担限度額情報"
        Me.lbl_Futan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kouhi
        '
        Me.lbl_Kouhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Kouhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kouhi.Location = New System.Drawing.Point(10, 435)
        Me.lbl_Kouhi.Name = "lbl_Kouhi"
        Me.lbl_Kouhi.Size = New System.Drawing.Size(162, 21)
        Me.lbl_Kouhi.TabIndex = 212
        Me.lbl_Kouhi.Text = "公費情報"
        Me.lbl_Kouhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Service
        '
        Me.lbl_Service.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Service.Location = New System.Drawing.Point(10, 391)
        Me.lbl_Service.Name = "lbl_Service"
        Me.lbl_Service.Size = New System.Drawing.Size(162, 21)
        Me.lbl_Service.TabIndex = 211
        Me.lbl_Service.Text = "サービス情報"
        Me.lbl_Service.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kaigo
        '
        Me.lbl_Kaigo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Kaigo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kaigo.Location = New System.Drawing.Point(10, 328)
        Me.lbl_Kaigo.Name = "lbl_Kaigo"
        Me.lbl_Kaigo.Size = New System.Drawing.Size(162, 21)
        Me.lbl_Kaigo.TabIndex = 210
        Me.lbl_Kaigo.Text = "要介護情報"
        Me.lbl_Kaigo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Red
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(106, 228)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 209
        Me.Label14.Text = "必須"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Hoken
        '
        Me.lbl_Hoken.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Hoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hoken.Location = New System.Drawing.Point(10, 266)
        Me.lbl_Hoken.Name = "lbl_Hoken"
        Me.lbl_Hoken.Size = New System.Drawing.Size(162, 21)
        Me.lbl_Hoken.TabIndex = 208
        Me.lbl_Hoken.Text = "保険情報"
        Me.lbl_Hoken.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'label29
        '
        Me.label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.label29.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label29.Location = New System.Drawing.Point(10, 224)
        Me.label29.Name = "label29"
        Me.label29.Size = New System.Drawing.Size(162, 21)
        Me.label29.TabIndex = 207
        Me.label29.Text = "基本情報"
        Me.label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_NyuryokuSyafuku
        '
        Me.lbl_NyuryokuSyafuku.AutoSize = True
        Me.lbl_NyuryokuSyafuku.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.lbl_NyuryokuSyafuku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_NyuryokuSyafuku.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lbl_NyuryokuSyafuku.Location = New System.Drawing.Point(178, 604)
        Me.lbl_NyuryokuSyafuku.Name = "lbl_NyuryokuSyafuku"
        Me.lbl_NyuryokuSyafuku.Size = New System.Drawing.Size(52, 13)
        Me.lbl_NyuryokuSyafuku.TabIndex = 206
        Me.lbl_NyuryokuSyafuku.Text = "入力中"
        Me.lbl_NyuryokuSyafuku.Visible = False
        '
        'lbl_NyuryokuJusyochi
        '
        Me.lbl_NyuryokuJusyochi.AutoSize = True
        Me.lbl_NyuryokuJusyochi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.lbl_NyuryokuJusyochi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_NyuryokuJusyochi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lbl_NyuryokuJusyochi.Location = New System.Drawing.Point(178, 562)
        Me.lbl_NyuryokuJusyochi.Name = "lbl_NyuryokuJusyochi"
        Me.lbl_NyuryokuJusyochi.Size = New System.Drawing.Size(52, 13)
        Me.lbl_NyuryokuJusyochi.TabIndex = 205
        Me.lbl_NyuryokuJusyochi.Text = "入力中"
        Me.lbl_NyuryokuJusyochi.Visible = False
        '
        'lbl_NyuryokuFutan
        '
        Me.lbl_NyuryokuFutan.AutoSize = True
        Me.lbl_NyuryokuFutan.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.lbl_NyuryokuFutan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_NyuryokuFutan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lbl_NyuryokuFutan.Location = New System.Drawing.Point(178, 502)
        Me.lbl_NyuryokuFutan.Name = "lbl_NyuryokuFutan"
        Me.lbl_NyuryokuFutan.Size = New System.Drawing.Size(52, 13)
        Me.lbl_NyuryokuFutan.TabIndex = 204
        Me.lbl_NyuryokuFutan.Text = "入力中"
        Me.lbl_NyuryokuFutan.Visible = False
        '
        'lbl_NyuryokuKouhi
        '
        Me.lbl_NyuryokuKouhi.AutoSize = True
        Me.lbl_NyuryokuKouhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.lbl_NyuryokuKouhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_NyuryokuKouhi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lbl_NyuryokuKouhi.Location = New System.Drawing.Point(178, 440)
        Me.lbl_NyuryokuKouhi.Name = "lbl_NyuryokuKouhi"
        Me.lbl_NyuryokuKouhi.Size = New System.Drawing.Size(52, 13)
        Me.lbl_NyuryokuKouhi.TabIndex = 203
        Me.lbl_NyuryokuKouhi.Text = "入力中"
        Me.lbl_NyuryokuKouhi.Visible = False
        '
        'lbl_NyuryokuService
        '
        Me.lbl_NyuryokuService.AutoSize = True
        Me.lbl_NyuryokuService.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.lbl_NyuryokuService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_NyuryokuService.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lbl_NyuryokuService.Location = New System.Drawing.Point(178, 396)
        Me.lbl_NyuryokuService.Name = "lbl_NyuryokuService"
        Me.lbl_NyuryokuService.Size = New System.Drawing.Size(52, 13)
        Me.lbl_NyuryokuService.TabIndex = 202
        Me.lbl_NyuryokuService.Text = "入力中"
        Me.lbl_NyuryokuService.Visible = False
        '
        'lbl_NyuryokuKaigo
        '
        Me.lbl_NyuryokuKaigo.AutoSize = True
        Me.lbl_NyuryokuKaigo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.lbl_NyuryokuKaigo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_NyuryokuKaigo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lbl_NyuryokuKaigo.Location = New System.Drawing.Point(178, 333)
        Me.lbl_NyuryokuKaigo.Name = "lbl_NyuryokuKaigo"
        Me.lbl_NyuryokuKaigo.Size = New System.Drawing.Size(52, 13)
        Me.lbl_NyuryokuKaigo.TabIndex = 201
        Me.lbl_NyuryokuKaigo.Text = "入力中"
        Me.lbl_NyuryokuKaigo.Visible = False
        '
        'lbl_NyuryokuHoken
        '
        Me.lbl_NyuryokuHoken.AutoSize = True
        Me.lbl_NyuryokuHoken.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.lbl_NyuryokuHoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_NyuryokuHoken.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.lbl_NyuryokuHoken.Location = New System.Drawing.Point(178, 271)
        Me.lbl_NyuryokuHoken.Name = "lbl_NyuryokuHoken"
        Me.lbl_NyuryokuHoken.Size = New System.Drawing.Size(52, 13)
        Me.lbl_NyuryokuHoken.TabIndex = 200
        Me.lbl_NyuryokuHoken.Text = "入力中"
        Me.lbl_NyuryokuHoken.Visible = False
        '
        'lbl_Remarks
        '
        Me.lbl_Remarks.ForeColor = System.Drawing.Color.Red
        Me.lbl_Remarks.Location = New System.Drawing.Point(703, 25)
        Me.lbl_Remarks.Name = "lbl_Remarks"
        Me.lbl_Remarks.Size = New System.Drawing.Size(361, 53)
        Me.lbl_Remarks.TabIndex = 238
        Me.lbl_Remarks.Text = "参照モードで起動されたため、保存はできません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "台帳を編集する" & _
            "には、一旦画面を閉じ、メニュー画面から起動してください。"
        Me.lbl_Remarks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Remarks.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackgroundImage = CType(resources.GetObject("MenuStrip1.BackgroundImage"), System.Drawing.Image)
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem, Me.tsiInsuranceLedger, Me.tsiOfficeLedger})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1064, 22)
        Me.MenuStrip1.TabIndex = 26
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.AutoSize = False
        Me.ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Manual})
        Me.ToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, -2, 0, 0)
        Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
        Me.ToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.ToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'mnu_Manual
        '
        Me.mnu_Manual.Name = "mnu_Manual"
        Me.mnu_Manual.Size = New System.Drawing.Size(156, 22)
        Me.mnu_Manual.Text = "マニュアル(&M)"
        '
        'tsiInsuranceLedger
        '
        Me.tsiInsuranceLedger.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsiInsuranceLedger.Name = "tsiInsuranceLedger"
        Me.tsiInsuranceLedger.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tsiInsuranceLedger.Size = New System.Drawing.Size(116, 18)
        Me.tsiInsuranceLedger.Text = "保険者台帳を参照"
        '
        'tsiOfficeLedger
        '
        Me.tsiOfficeLedger.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsiOfficeLedger.Name = "tsiOfficeLedger"
        Me.tsiOfficeLedger.Size = New System.Drawing.Size(116, 18)
        Me.tsiOfficeLedger.Text = "事業所台帳を参照"
        '
        'lbl_TitleSansyou
        '
        Me.lbl_TitleSansyou.BackColor = System.Drawing.Color.Gray
        Me.lbl_TitleSansyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TitleSansyou.ForeColor = System.Drawing.Color.White
        Me.lbl_TitleSansyou.Image = CType(resources.GetObject("lbl_TitleSansyou.Image"), System.Drawing.Image)
        Me.lbl_TitleSansyou.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_TitleSansyou.Location = New System.Drawing.Point(10, 36)
        Me.lbl_TitleSansyou.Name = "lbl_TitleSansyou"
        Me.lbl_TitleSansyou.Size = New System.Drawing.Size(248, 34)
        Me.lbl_TitleSansyou.TabIndex = 42
        Me.lbl_TitleSansyou.Text = "利用者台帳"
        Me.lbl_TitleSansyou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'icmb_Name
        '
        Me.icmb_Name.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Name.IsNyuuryoku = True
        Me.icmb_Name.IsShowColumnHeader = True
        Me.icmb_Name.IsShowRowHeader = False
        Me.icmb_Name.Location = New System.Drawing.Point(11, 152)
        Me.icmb_Name.MaximumSize = New System.Drawing.Size(1080, 680)
        Me.icmb_Name.MaxItems = 20
        Me.icmb_Name.MaxLength = 35
        Me.icmb_Name.MinimumSize = New System.Drawing.Size(40, 23)
        Me.icmb_Name.Name = "icmb_Name"
        Me.icmb_Name.SelectedIndex = -1
        Me.icmb_Name.Size = New System.Drawing.Size(300, 23)
        Me.icmb_Name.TabIndex = 5
        '
        'lbl_TasyousituHint_Tip
        '
        Me.lbl_TasyousituHint_Tip.AutoPopDelay = 30000
        Me.lbl_TasyousituHint_Tip.InitialDelay = 100
        Me.lbl_TasyousituHint_Tip.IsBalloon = True
        Me.lbl_TasyousituHint_Tip.ReshowDelay = 100
        Me.lbl_TasyousituHint_Tip.ToolTipTitle = "多床室の登録について"
        '
        'UserLedgerControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1064, 642)
        Me.Controls.Add(Me.lbl_Remarks)
        Me.Controls.Add(Me.tlb_Menu)
        Me.Controls.Add(Me.icmb_Name)
        Me.Controls.Add(Me.lbl_MinyuryokuHoken)
        Me.Controls.Add(Me.lbl_MinyuryokuJusyochi)
        Me.Controls.Add(Me.lbl_MinyuryokuFutan)
        Me.Controls.Add(Me.lbl_MinyuryokuKouhi)
        Me.Controls.Add(Me.lbl_MinyuryokuService)
        Me.Controls.Add(Me.lbl_MinyuryokuSyafuku)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.lbl_MinyuryokuKaigo)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.lbl_Syafuku)
        Me.Controls.Add(Me.lbl_Jusyochi)
        Me.Controls.Add(Me.lbl_Futan)
        Me.Controls.Add(Me.lbl_Kouhi)
        Me.Controls.Add(Me.lbl_Service)
        Me.Controls.Add(Me.lbl_Kaigo)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lbl_Hoken)
        Me.Controls.Add(Me.label29)
        Me.Controls.Add(Me.lbl_NyuryokuSyafuku)
        Me.Controls.Add(Me.lbl_NyuryokuJusyochi)
        Me.Controls.Add(Me.lbl_NyuryokuFutan)
        Me.Controls.Add(Me.lbl_NyuryokuKouhi)
        Me.Controls.Add(Me.lbl_NyuryokuService)
        Me.Controls.Add(Me.lbl_NyuryokuKaigo)
        Me.Controls.Add(Me.lbl_NyuryokuHoken)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.tab_Users)
        Me.Controls.Add(Me.tab_Main)
        Me.Controls.Add(Me.pnl_UserInsuranceInfo)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Touroku)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(Me.lbl_TitleSansyou)
        Me.Controls.Add(Me.btn_kakutei)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "UserLedgerControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "簡易入力ソフト"

        Me.pnl_UserInsuranceInfo.ResumeLayout(False)
        Me.pnl_UserInsuranceInfo.PerformLayout()
        Me.icn_SeibetsuWaku.ResumeLayout(False)
        Me.tab_Main.ResumeLayout(False)
        Me.tab_p1_kihonInfo.ResumeLayout(False)
        Me.tab_p1_kihonInfo.PerformLayout()
        CType(Me.spr_HokenList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_HokenInfo.ResumeLayout(False)
        Me.grp_HokenInfo.PerformLayout()
        Me.tab_p3_kaigoInfo.ResumeLayout(False)
        Me.tab_p3_kaigoInfo.PerformLayout()
        CType(Me.spr_KaigoList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_TourokuInfo.ResumeLayout(False)
        Me.tab_p4_serviceInfo.ResumeLayout(False)
        Me.grp_KyotakuService.ResumeLayout(False)
        Me.grp_Daihachi.ResumeLayout(False)
        Me.grp_NyusyosyaGroup.ResumeLayout(False)
        Me.grp_NyusyosyaGroup.PerformLayout()
        Me.grp_Youshiki.ResumeLayout(False)
        Me.grp_Youshiki.PerformLayout()
        Me.tab_p2_kouhiInfo.ResumeLayout(False)
        Me.tab_p2_kouhiInfo.PerformLayout()
        CType(Me.spr_KouhiList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Kohi.ResumeLayout(False)
        Me.grp_Kohi.PerformLayout()
        Me.tab_p7_futanInfo.ResumeLayout(False)
        Me.tab_p7_futanInfo.PerformLayout()
        CType(Me.spr_FutanList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Futan.ResumeLayout(False)
        Me.grp_Futan.PerformLayout()
        Me.tab_p6_JusyochiInfo.ResumeLayout(False)
        Me.tab_p6_JusyochiInfo.PerformLayout()
        CType(Me.spr_JusyochiList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_JusyochiInfo.ResumeLayout(False)
        Me.tab_p5_syahukuInfo.ResumeLayout(False)
        Me.tab_p5_syahukuInfo.PerformLayout()
        CType(Me.spr_SyahukuList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Syahuku.ResumeLayout(False)
        Me.grp_Syahuku.PerformLayout()
        Me.tab_Users.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


#End Region

End Class
End Namespace
