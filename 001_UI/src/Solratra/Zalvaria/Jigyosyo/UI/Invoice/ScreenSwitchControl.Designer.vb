Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScreenSwitchControl))
        Me.btn_Next = New System.Windows.Forms.Button()
        Me.iml_Button = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_End = New System.Windows.Forms.Button()
        Me.ttp_Buttons = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_Return = New System.Windows.Forms.Button()
        Me.lbl_GamenSuu = New GrapeCity.Win.Buttons.GcLabel()
        Me.btn_Back = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn_Next
        '
        Me.btn_Next.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Next.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Next.ImageIndex = 2
        Me.btn_Next.ImageList = Me.iml_Button
        Me.btn_Next.Location = New System.Drawing.Point(232, 0)
        Me.btn_Next.Name = "btn_Next"
        Me.btn_Next.Size = New System.Drawing.Size(50, 21)
        Me.btn_Next.TabIndex = 8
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
        Me.btn_End.BackColor = System.Drawing.SystemColors.Control
        Me.btn_End.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_End.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_End.ImageIndex = 3
        Me.btn_End.ImageList = Me.iml_Button
        Me.btn_End.Location = New System.Drawing.Point(302, 0)
        Me.btn_End.Name = "btn_End"
        Me.btn_End.Size = New System.Drawing.Size(50, 21)
        Me.btn_End.TabIndex = 9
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
        Me.btn_Return.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Return.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_Return.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Return.ImageIndex = 0
        Me.btn_Return.ImageList = Me.iml_Button
        Me.btn_Return.Location = New System.Drawing.Point(0, 0)
        Me.btn_Return.Name = "btn_Return"
        Me.btn_Return.Size = New System.Drawing.Size(50, 21)
        Me.btn_Return.TabIndex = 5
        Me.ttp_Buttons.SetToolTip(Me.btn_Return, "利用者選択に戻る")
        Me.btn_Return.UseVisualStyleBackColor = False
        '
        'lbl_GamenSuu
        '
        Me.lbl_GamenSuu.BackColor = System.Drawing.Color.White
        Me.lbl_GamenSuu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_GamenSuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_GamenSuu.Location = New System.Drawing.Point(120, 0)
        Me.lbl_GamenSuu.Name = "lbl_GamenSuu"
        Me.lbl_GamenSuu.Size = New System.Drawing.Size(110, 21)
        Me.lbl_GamenSuu.TabIndex = 7
        Me.lbl_GamenSuu.Text = "1...  基本情報"
        Me.lbl_GamenSuu.TextHAlign = GrapeCity.Win.Common.TextHAlign.Center
        Me.lbl_GamenSuu.TextVAlign = GrapeCity.Win.Common.TextVAlign.Middle
        '
        'btn_Back
        '
        Me.btn_Back.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Back.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Back.ImageIndex = 1
        Me.btn_Back.ImageList = Me.iml_Button
        Me.btn_Back.Location = New System.Drawing.Point(72, 0)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(50, 21)
        Me.btn_Back.TabIndex = 6
        Me.btn_Back.UseVisualStyleBackColor = False
        '
        'ScreenSwitchControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.btn_Next)
        Me.Controls.Add(Me.btn_End)
        Me.Controls.Add(Me.lbl_GamenSuu)
        Me.Controls.Add(Me.btn_Back)
        Me.Controls.Add(Me.btn_Return)
        Me.Name = "ScreenSwitchControl"
        Me.Size = New System.Drawing.Size(352, 21)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Next As System.Windows.Forms.Button
    Friend WithEvents iml_Button As System.Windows.Forms.ImageList
    Friend WithEvents btn_End As System.Windows.Forms.Button
    Friend WithEvents ttp_Buttons As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Return As System.Windows.Forms.Button
    Friend WithEvents lbl_GamenSuu As GrapeCity.Win.Buttons.GcLabel
    Friend WithEvents btn_Back As System.Windows.Forms.Button

End Class
End Namespace
