Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScreenSwitchControl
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScreenSwitchControl))
        Me.btn_Next = New System.Windows.Forms.Button
        Me.iml_Button = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_End = New System.Windows.Forms.Button
        Me.ttp_Buttons = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Return = New System.Windows.Forms.Button
        Me.btn_Kinkyu = New System.Windows.Forms.Button
        Me.btn_Back = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbl_Kihon = New System.Windows.Forms.Label
        Me.lbl_Meisai = New System.Windows.Forms.Label
        Me.lbl_Syukei = New System.Windows.Forms.Label
        Me.lbl_Syahuku = New System.Windows.Forms.Label
        Me.lbl_next1 = New System.Windows.Forms.Label
        Me.lbl_next2 = New System.Windows.Forms.Label
        Me.lbl_next3 = New System.Windows.Forms.Label
        Me.lab_gamenInfo = New System.Windows.Forms.Label
        Me.btn_TokuteiNyusyo = New System.Windows.Forms.Button
        Me.btn_Tokutei = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn_Next
        '
        Me.btn_Next.BackColor = System.Drawing.Color.Transparent
        Me.btn_Next.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Next.Image = Global.My.Resources.Resources.btn_next
        Me.btn_Next.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Next.Location = New System.Drawing.Point(21, 554)
        Me.btn_Next.Name = "btn_Next"
        Me.btn_Next.Size = New System.Drawing.Size(140, 30)
        Me.btn_Next.TabIndex = 13
        Me.btn_Next.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Next.UseVisualStyleBackColor = False
        '
        'iml_Button
        '
        Me.iml_Button.ImageStream = CType(resources.GetObject("iml_Button.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Button.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Button.Images.SetKeyName(0, "")
        Me.iml_Button.Images.SetKeyName(1, "")
        Me.iml_Button.Images.SetKeyName(2, "")
        Me.iml_Button.Images.SetKeyName(3, "")
        '
        'btn_End
        '
        Me.btn_End.BackColor = System.Drawing.Color.Transparent
        Me.btn_End.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_End.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_End.ImageList = Me.iml_Button
        Me.btn_End.Location = New System.Drawing.Point(21, 554)
        Me.btn_End.Name = "btn_End"
        Me.btn_End.Size = New System.Drawing.Size(140, 30)
        Me.btn_End.TabIndex = 14
        Me.btn_End.Text = "保存"
        Me.btn_End.UseVisualStyleBackColor = False
        '
        'ttp_Buttons
        '
        Me.ttp_Buttons.AutoPopDelay = 5000
        Me.ttp_Buttons.InitialDelay = 100
        Me.ttp_Buttons.ReshowDelay = 100
        '
        'btn_Return
        '
        Me.btn_Return.BackColor = System.Drawing.Color.Transparent
        Me.btn_Return.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Return.Image = Global.My.Resources.Resources.bnt_riyosya
        Me.btn_Return.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Return.Location = New System.Drawing.Point(21, 466)
        Me.btn_Return.Name = "btn_Return"
        Me.btn_Return.Size = New System.Drawing.Size(140, 30)
        Me.btn_Return.TabIndex = 11
        Me.btn_Return.Text = " 利用者選択に戻る"
        Me.btn_Return.UseVisualStyleBackColor = False
        '
        'btn_Kinkyu
        '
        Me.btn_Kinkyu.BackColor = System.Drawing.Color.Transparent
        Me.btn_Kinkyu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kinkyu.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kinkyu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Kinkyu.Location = New System.Drawing.Point(19, 311)
        Me.btn_Kinkyu.Name = "btn_Kinkyu"
        Me.btn_Kinkyu.Size = New System.Drawing.Size(140, 30)
        Me.btn_Kinkyu.TabIndex = 8
        Me.btn_Kinkyu.Text = "緊急時情報"
        Me.btn_Kinkyu.UseVisualStyleBackColor = False
        '
        'btn_Back
        '
        Me.btn_Back.BackColor = System.Drawing.Color.Transparent
        Me.btn_Back.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Back.Image = Global.My.Resources.Resources.btn_before
        Me.btn_Back.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Back.Location = New System.Drawing.Point(21, 510)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(140, 30)
        Me.btn_Back.TabIndex = 12
        Me.btn_Back.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(11, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(2, 580)
        Me.Label1.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(19, 448)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 2)
        Me.Label2.TabIndex = 11
        '
        'lbl_Kihon
        '
        Me.lbl_Kihon.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Kihon.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kihon.Location = New System.Drawing.Point(21, 27)
        Me.lbl_Kihon.Name = "lbl_Kihon"
        Me.lbl_Kihon.Size = New System.Drawing.Size(140, 30)
        Me.lbl_Kihon.TabIndex = 12
        Me.lbl_Kihon.Text = "基本情報"
        Me.lbl_Kihon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Meisai
        '
        Me.lbl_Meisai.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Meisai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Meisai.Location = New System.Drawing.Point(21, 91)
        Me.lbl_Meisai.Name = "lbl_Meisai"
        Me.lbl_Meisai.Size = New System.Drawing.Size(140, 30)
        Me.lbl_Meisai.TabIndex = 13
        Me.lbl_Meisai.Text = "明細情報"
        Me.lbl_Meisai.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Syukei
        '
        Me.lbl_Syukei.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Syukei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Syukei.Location = New System.Drawing.Point(21, 155)
        Me.lbl_Syukei.Name = "lbl_Syukei"
        Me.lbl_Syukei.Size = New System.Drawing.Size(140, 30)
        Me.lbl_Syukei.TabIndex = 14
        Me.lbl_Syukei.Text = "集計情報"
        Me.lbl_Syukei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Syahuku
        '
        Me.lbl_Syahuku.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Syahuku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Syahuku.Location = New System.Drawing.Point(21, 219)
        Me.lbl_Syahuku.Name = "lbl_Syahuku"
        Me.lbl_Syahuku.Size = New System.Drawing.Size(140, 30)
        Me.lbl_Syahuku.TabIndex = 15
        Me.lbl_Syahuku.Text = "社福軽減情報"
        Me.lbl_Syahuku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_next1
        '
        Me.lbl_next1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_next1.Location = New System.Drawing.Point(73, 68)
        Me.lbl_next1.Name = "lbl_next1"
        Me.lbl_next1.Size = New System.Drawing.Size(38, 12)
        Me.lbl_next1.TabIndex = 16
        Me.lbl_next1.Text = "▼"
        Me.lbl_next1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_next2
        '
        Me.lbl_next2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_next2.Location = New System.Drawing.Point(73, 132)
        Me.lbl_next2.Name = "lbl_next2"
        Me.lbl_next2.Size = New System.Drawing.Size(38, 12)
        Me.lbl_next2.TabIndex = 17
        Me.lbl_next2.Text = "▼"
        Me.lbl_next2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_next3
        '
        Me.lbl_next3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_next3.Location = New System.Drawing.Point(73, 196)
        Me.lbl_next3.Name = "lbl_next3"
        Me.lbl_next3.Size = New System.Drawing.Size(38, 12)
        Me.lbl_next3.TabIndex = 18
        Me.lbl_next3.Text = "▼"
        Me.lbl_next3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_gamenInfo
        '
        Me.lab_gamenInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_gamenInfo.Location = New System.Drawing.Point(21, 292)
        Me.lab_gamenInfo.Name = "lab_gamenInfo"
        Me.lab_gamenInfo.Size = New System.Drawing.Size(140, 2)
        Me.lab_gamenInfo.TabIndex = 19
        '
        'btn_TokuteiNyusyo
        '
        Me.btn_TokuteiNyusyo.BackColor = System.Drawing.Color.Transparent
        Me.btn_TokuteiNyusyo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_TokuteiNyusyo.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_TokuteiNyusyo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_TokuteiNyusyo.Location = New System.Drawing.Point(19, 399)
        Me.btn_TokuteiNyusyo.Name = "btn_TokuteiNyusyo"
        Me.btn_TokuteiNyusyo.Size = New System.Drawing.Size(140, 30)
        Me.btn_TokuteiNyusyo.TabIndex = 10
        Me.btn_TokuteiNyusyo.Text = "特定入所者情報"
        Me.btn_TokuteiNyusyo.UseVisualStyleBackColor = False
        '
        'btn_Tokutei
        '
        Me.btn_Tokutei.BackColor = System.Drawing.Color.Transparent
        Me.btn_Tokutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Tokutei.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Tokutei.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Tokutei.Location = New System.Drawing.Point(19, 355)
        Me.btn_Tokutei.Name = "btn_Tokutei"
        Me.btn_Tokutei.Size = New System.Drawing.Size(140, 30)
        Me.btn_Tokutei.TabIndex = 9
        Me.btn_Tokutei.Text = "特別療養費"
        Me.btn_Tokutei.UseVisualStyleBackColor = False
        '
        'ScreenSwitchControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.btn_TokuteiNyusyo)
        Me.Controls.Add(Me.btn_Tokutei)
        Me.Controls.Add(Me.btn_Kinkyu)
        Me.Controls.Add(Me.lab_gamenInfo)
        Me.Controls.Add(Me.lbl_next3)
        Me.Controls.Add(Me.lbl_next2)
        Me.Controls.Add(Me.lbl_next1)
        Me.Controls.Add(Me.lbl_Syahuku)
        Me.Controls.Add(Me.lbl_Syukei)
        Me.Controls.Add(Me.lbl_Meisai)
        Me.Controls.Add(Me.lbl_Kihon)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_Next)
        Me.Controls.Add(Me.btn_End)
        Me.Controls.Add(Me.btn_Back)
        Me.Controls.Add(Me.btn_Return)
        Me.Name = "ScreenSwitchControl"
        Me.Size = New System.Drawing.Size(181, 617)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Next As System.Windows.Forms.Button
    Friend WithEvents iml_Button As System.Windows.Forms.ImageList
    Friend WithEvents btn_End As System.Windows.Forms.Button
    Friend WithEvents ttp_Buttons As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Return As System.Windows.Forms.Button
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Kihon As System.Windows.Forms.Label
    Friend WithEvents lbl_Meisai As System.Windows.Forms.Label
    Friend WithEvents lbl_Syukei As System.Windows.Forms.Label
    Friend WithEvents lbl_Syahuku As System.Windows.Forms.Label
    Friend WithEvents lbl_next1 As System.Windows.Forms.Label
    Friend WithEvents lbl_next2 As System.Windows.Forms.Label
    Friend WithEvents lbl_next3 As System.Windows.Forms.Label
    Friend WithEvents lab_gamenInfo As System.Windows.Forms.Label
    Friend WithEvents btn_TokuteiNyusyo As System.Windows.Forms.Button
    Friend WithEvents btn_Tokutei As System.Windows.Forms.Button
    Friend WithEvents btn_Kinkyu As System.Windows.Forms.Button

End Class
End Namespace
