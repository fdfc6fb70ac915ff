Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DaichoMenuForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DaichoMenuForm))
        Me.btn_Back = New System.Windows.Forms.Button()
        Me.btn_Riyousya = New System.Windows.Forms.Button()
        Me.btn_Hokensya = New System.Windows.Forms.Button()
        Me.btn_Jigyousyo = New System.Windows.Forms.Button()
        Me.lbl_Title5 = New System.Windows.Forms.Label()
        Me.lbl_Title3 = New System.Windows.Forms.Label()
        Me.lbl_Title1 = New System.Windows.Forms.Label()
        Me.lbl_Title6 = New System.Windows.Forms.Label()
        Me.lbl_Title4 = New System.Windows.Forms.Label()
        Me.lbl_Title2 = New System.Windows.Forms.Label()
        Me.lbl_Back8 = New System.Windows.Forms.Label()
        Me.lbl_Back6 = New System.Windows.Forms.Label()
        Me.lbl_Back4 = New System.Windows.Forms.Label()
        Me.lbl_Back3 = New System.Windows.Forms.Label()
        Me.lbl_Back5 = New System.Windows.Forms.Label()
        Me.lbl_Back7 = New System.Windows.Forms.Label()
        Me.lbl_Back2 = New System.Windows.Forms.Label()
        Me.lbl_Back1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btn_Back
        '
        Me.btn_Back.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Back.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Back.ForeColor = System.Drawing.Color.Blue
        Me.btn_Back.Location = New System.Drawing.Point(220, 314)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(80, 25)
        Me.btn_Back.TabIndex = 21
        Me.btn_Back.Text = "戻る"
        '
        'btn_Riyousya
        '
        Me.btn_Riyousya.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Riyousya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Riyousya.ForeColor = System.Drawing.Color.Blue
        Me.btn_Riyousya.Image = CType(resources.GetObject("btn_Riyousya.Image"), System.Drawing.Image)
        Me.btn_Riyousya.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Riyousya.Location = New System.Drawing.Point(31, 219)
        Me.btn_Riyousya.Name = "btn_Riyousya"
        Me.btn_Riyousya.Size = New System.Drawing.Size(108, 63)
        Me.btn_Riyousya.TabIndex = 20
        Me.btn_Riyousya.Text = "利用者"
        Me.btn_Riyousya.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btn_Hokensya
        '
        Me.btn_Hokensya.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Hokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Hokensya.ForeColor = System.Drawing.Color.Blue
        Me.btn_Hokensya.Image = CType(resources.GetObject("btn_Hokensya.Image"), System.Drawing.Image)
        Me.btn_Hokensya.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Hokensya.Location = New System.Drawing.Point(31, 125)
        Me.btn_Hokensya.Name = "btn_Hokensya"
        Me.btn_Hokensya.Size = New System.Drawing.Size(108, 63)
        Me.btn_Hokensya.TabIndex = 19
        Me.btn_Hokensya.Text = "保険者"
        Me.btn_Hokensya.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btn_Jigyousyo
        '
        Me.btn_Jigyousyo.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Jigyousyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Jigyousyo.ForeColor = System.Drawing.Color.Blue
        Me.btn_Jigyousyo.Image = CType(resources.GetObject("btn_Jigyousyo.Image"), System.Drawing.Image)
        Me.btn_Jigyousyo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Jigyousyo.Location = New System.Drawing.Point(31, 31)
        Me.btn_Jigyousyo.Name = "btn_Jigyousyo"
        Me.btn_Jigyousyo.Size = New System.Drawing.Size(108, 63)
        Me.btn_Jigyousyo.TabIndex = 18
        Me.btn_Jigyousyo.Text = "事業所"
        Me.btn_Jigyousyo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lbl_Title5
        '
        Me.lbl_Title5.AutoSize = True
        Me.lbl_Title5.BackColor = System.Drawing.Color.White
        Me.lbl_Title5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Title5.ForeColor = System.Drawing.Color.Black
        Me.lbl_Title5.Location = New System.Drawing.Point(198, 240)
        Me.lbl_Title5.Name = "lbl_Title5"
        Me.lbl_Title5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Title5.Size = New System.Drawing.Size(17, 12)
        Me.lbl_Title5.TabIndex = 34
        Me.lbl_Title5.Text = "↓"
        '
        'lbl_Title3
        '
        Me.lbl_Title3.AutoSize = True
        Me.lbl_Title3.BackColor = System.Drawing.Color.White
        Me.lbl_Title3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Title3.ForeColor = System.Drawing.Color.Black
        Me.lbl_Title3.Location = New System.Drawing.Point(198, 204)
        Me.lbl_Title3.Name = "lbl_Title3"
        Me.lbl_Title3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Title3.Size = New System.Drawing.Size(17, 12)
        Me.lbl_Title3.TabIndex = 32
        Me.lbl_Title3.Text = "↓"
        '
        'lbl_Title1
        '
        Me.lbl_Title1.AutoSize = True
        Me.lbl_Title1.BackColor = System.Drawing.Color.White
        Me.lbl_Title1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Title1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Title1.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Title1.Location = New System.Drawing.Point(166, 166)
        Me.lbl_Title1.Name = "lbl_Title1"
        Me.lbl_Title1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Title1.Size = New System.Drawing.Size(96, 12)
        Me.lbl_Title1.TabIndex = 30
        Me.lbl_Title1.Text = "◆台帳登録順序"
        '
        'lbl_Title6
        '
        Me.lbl_Title6.AutoSize = True
        Me.lbl_Title6.BackColor = System.Drawing.Color.White
        Me.lbl_Title6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Title6.ForeColor = System.Drawing.Color.Black
        Me.lbl_Title6.Location = New System.Drawing.Point(174, 258)
        Me.lbl_Title6.Name = "lbl_Title6"
        Me.lbl_Title6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Title6.Size = New System.Drawing.Size(53, 12)
        Me.lbl_Title6.TabIndex = 35
        Me.lbl_Title6.Text = "3.利用者"
        '
        'lbl_Title4
        '
        Me.lbl_Title4.AutoSize = True
        Me.lbl_Title4.BackColor = System.Drawing.Color.White
        Me.lbl_Title4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Title4.ForeColor = System.Drawing.Color.Black
        Me.lbl_Title4.Location = New System.Drawing.Point(174, 222)
        Me.lbl_Title4.Name = "lbl_Title4"
        Me.lbl_Title4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Title4.Size = New System.Drawing.Size(53, 12)
        Me.lbl_Title4.TabIndex = 33
        Me.lbl_Title4.Text = "2.保険者"
        '
        'lbl_Title2
        '
        Me.lbl_Title2.AutoSize = True
        Me.lbl_Title2.BackColor = System.Drawing.Color.White
        Me.lbl_Title2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Title2.ForeColor = System.Drawing.Color.Black
        Me.lbl_Title2.Location = New System.Drawing.Point(174, 186)
        Me.lbl_Title2.Name = "lbl_Title2"
        Me.lbl_Title2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Title2.Size = New System.Drawing.Size(53, 12)
        Me.lbl_Title2.TabIndex = 31
        Me.lbl_Title2.Text = "1.事業所"
        '
        'lbl_Back8
        '
        Me.lbl_Back8.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lbl_Back8.Location = New System.Drawing.Point(22, 209)
        Me.lbl_Back8.Name = "lbl_Back8"
        Me.lbl_Back8.Size = New System.Drawing.Size(127, 83)
        Me.lbl_Back8.TabIndex = 24
        '
        'lbl_Back6
        '
        Me.lbl_Back6.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lbl_Back6.Location = New System.Drawing.Point(22, 115)
        Me.lbl_Back6.Name = "lbl_Back6"
        Me.lbl_Back6.Size = New System.Drawing.Size(127, 83)
        Me.lbl_Back6.TabIndex = 23
        '
        'lbl_Back4
        '
        Me.lbl_Back4.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lbl_Back4.Location = New System.Drawing.Point(22, 20)
        Me.lbl_Back4.Name = "lbl_Back4"
        Me.lbl_Back4.Size = New System.Drawing.Size(127, 83)
        Me.lbl_Back4.TabIndex = 22
        '
        'lbl_Back3
        '
        Me.lbl_Back3.BackColor = System.Drawing.Color.Teal
        Me.lbl_Back3.Location = New System.Drawing.Point(20, 18)
        Me.lbl_Back3.Name = "lbl_Back3"
        Me.lbl_Back3.Size = New System.Drawing.Size(131, 87)
        Me.lbl_Back3.TabIndex = 25
        '
        'lbl_Back5
        '
        Me.lbl_Back5.BackColor = System.Drawing.Color.Teal
        Me.lbl_Back5.Location = New System.Drawing.Point(20, 113)
        Me.lbl_Back5.Name = "lbl_Back5"
        Me.lbl_Back5.Size = New System.Drawing.Size(131, 87)
        Me.lbl_Back5.TabIndex = 26
        '
        'lbl_Back7
        '
        Me.lbl_Back7.BackColor = System.Drawing.Color.Teal
        Me.lbl_Back7.Location = New System.Drawing.Point(20, 207)
        Me.lbl_Back7.Name = "lbl_Back7"
        Me.lbl_Back7.Size = New System.Drawing.Size(131, 87)
        Me.lbl_Back7.TabIndex = 27
        '
        'lbl_Back2
        '
        Me.lbl_Back2.BackColor = System.Drawing.Color.White
        Me.lbl_Back2.Location = New System.Drawing.Point(10, 8)
        Me.lbl_Back2.Name = "lbl_Back2"
        Me.lbl_Back2.Size = New System.Drawing.Size(288, 297)
        Me.lbl_Back2.TabIndex = 28
        '
        'lbl_Back1
        '
        Me.lbl_Back1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Back1.Location = New System.Drawing.Point(8, 6)
        Me.lbl_Back1.Name = "lbl_Back1"
        Me.lbl_Back1.Size = New System.Drawing.Size(292, 301)
        Me.lbl_Back1.TabIndex = 29
        '
        'DaichoMenuForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(309, 344)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Back)
        Me.Controls.Add(Me.btn_Riyousya)
        Me.Controls.Add(Me.btn_Hokensya)
        Me.Controls.Add(Me.btn_Jigyousyo)
        Me.Controls.Add(Me.lbl_Title5)
        Me.Controls.Add(Me.lbl_Title3)
        Me.Controls.Add(Me.lbl_Title1)
        Me.Controls.Add(Me.lbl_Title6)
        Me.Controls.Add(Me.lbl_Title4)
        Me.Controls.Add(Me.lbl_Title2)
        Me.Controls.Add(Me.lbl_Back8)
        Me.Controls.Add(Me.lbl_Back6)
        Me.Controls.Add(Me.lbl_Back4)
        Me.Controls.Add(Me.lbl_Back3)
        Me.Controls.Add(Me.lbl_Back5)
        Me.Controls.Add(Me.lbl_Back7)
        Me.Controls.Add(Me.lbl_Back2)
        Me.Controls.Add(Me.lbl_Back1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DaichoMenuForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "台帳＜メニュー＞"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    Friend WithEvents btn_Riyousya As System.Windows.Forms.Button
    Friend WithEvents btn_Hokensya As System.Windows.Forms.Button
    Friend WithEvents btn_Jigyousyo As System.Windows.Forms.Button
    Friend WithEvents lbl_Title5 As System.Windows.Forms.Label
    Friend WithEvents lbl_Title3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Title1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Title6 As System.Windows.Forms.Label
    Friend WithEvents lbl_Title4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Title2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Back8 As System.Windows.Forms.Label
    Friend WithEvents lbl_Back6 As System.Windows.Forms.Label
    Friend WithEvents lbl_Back4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Back3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Back5 As System.Windows.Forms.Label
    Friend WithEvents lbl_Back7 As System.Windows.Forms.Label
    Friend WithEvents lbl_Back2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Back1 As System.Windows.Forms.Label
End Class
End Namespace
