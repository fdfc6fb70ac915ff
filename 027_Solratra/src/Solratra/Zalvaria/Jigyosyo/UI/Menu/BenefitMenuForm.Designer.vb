Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BenefitMenuForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BenefitMenuForm))
        Me.btn_Back = New System.Windows.Forms.Button()
        Me.btn_Benefit = New System.Windows.Forms.Button()
        Me.lbl_Back6 = New System.Windows.Forms.Label()
        Me.lbl_Back5 = New System.Windows.Forms.Label()
        Me.lbl_Back2 = New System.Windows.Forms.Label()
        Me.lbl_Back1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_InvoiceSevenTwo = New System.Windows.Forms.Button()
        Me.btn_InvoiceSevenThree = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn_Back
        '
        Me.btn_Back.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Back.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Back.ForeColor = System.Drawing.Color.Blue
        Me.btn_Back.Location = New System.Drawing.Point(253, 215)
        Me.btn_Back.Name = "btn_Back"
        Me.btn_Back.Size = New System.Drawing.Size(80, 25)
        Me.btn_Back.TabIndex = 10
        Me.btn_Back.Text = "戻る"
        '
        'btn_Benefit
        '
        Me.btn_Benefit.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Benefit.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Benefit.ForeColor = System.Drawing.Color.Blue
        Me.btn_Benefit.Image = CType(resources.GetObject("btn_Benefit.Image"), System.Drawing.Image)
        Me.btn_Benefit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Benefit.Location = New System.Drawing.Point(32, 32)
        Me.btn_Benefit.Name = "btn_Benefit"
        Me.btn_Benefit.Size = New System.Drawing.Size(135, 61)
        Me.btn_Benefit.TabIndex = 7
        Me.btn_Benefit.Text = "給付管理票"
        Me.btn_Benefit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lbl_Back6
        '
        Me.lbl_Back6.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lbl_Back6.Location = New System.Drawing.Point(21, 20)
        Me.lbl_Back6.Name = "lbl_Back6"
        Me.lbl_Back6.Size = New System.Drawing.Size(157, 83)
        Me.lbl_Back6.TabIndex = 10
        '
        'lbl_Back5
        '
        Me.lbl_Back5.BackColor = System.Drawing.Color.Teal
        Me.lbl_Back5.Location = New System.Drawing.Point(19, 18)
        Me.lbl_Back5.Name = "lbl_Back5"
        Me.lbl_Back5.Size = New System.Drawing.Size(161, 87)
        Me.lbl_Back5.TabIndex = 11
        '
        'lbl_Back2
        '
        Me.lbl_Back2.BackColor = System.Drawing.Color.White
        Me.lbl_Back2.Location = New System.Drawing.Point(11, 10)
        Me.lbl_Back2.Name = "lbl_Back2"
        Me.lbl_Back2.Size = New System.Drawing.Size(322, 198)
        Me.lbl_Back2.TabIndex = 12
        '
        'lbl_Back1
        '
        Me.lbl_Back1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Back1.Location = New System.Drawing.Point(9, 8)
        Me.lbl_Back1.Name = "lbl_Back1"
        Me.lbl_Back1.Size = New System.Drawing.Size(326, 202)
        Me.lbl_Back1.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(21, 115)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(302, 83)
        Me.Label1.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Teal
        Me.Label2.Location = New System.Drawing.Point(19, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(306, 87)
        Me.Label2.TabIndex = 15
        '
        'btn_InvoiceSevenTwo
        '
        Me.btn_InvoiceSevenTwo.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_InvoiceSevenTwo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_InvoiceSevenTwo.ForeColor = System.Drawing.Color.Blue
        Me.btn_InvoiceSevenTwo.Image = CType(resources.GetObject("btn_InvoiceSevenTwo.Image"), System.Drawing.Image)
        Me.btn_InvoiceSevenTwo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_InvoiceSevenTwo.Location = New System.Drawing.Point(32, 126)
        Me.btn_InvoiceSevenTwo.Name = "btn_InvoiceSevenTwo"
        Me.btn_InvoiceSevenTwo.Size = New System.Drawing.Size(135, 61)
        Me.btn_InvoiceSevenTwo.TabIndex = 8
        Me.btn_InvoiceSevenTwo.Text = "様式第七・七の二"
        Me.btn_InvoiceSevenTwo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btn_InvoiceSevenThree
        '
        Me.btn_InvoiceSevenThree.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_InvoiceSevenThree.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_InvoiceSevenThree.ForeColor = System.Drawing.Color.Blue
        Me.btn_InvoiceSevenThree.Image = CType(resources.GetObject("btn_InvoiceSevenThree.Image"), System.Drawing.Image)
        Me.btn_InvoiceSevenThree.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_InvoiceSevenThree.Location = New System.Drawing.Point(177, 126)
        Me.btn_InvoiceSevenThree.Name = "btn_InvoiceSevenThree"
        Me.btn_InvoiceSevenThree.Size = New System.Drawing.Size(135, 61)
        Me.btn_InvoiceSevenThree.TabIndex = 9
        Me.btn_InvoiceSevenThree.Text = "様式第七の三"
        Me.btn_InvoiceSevenThree.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'BenefitMenuForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(343, 247)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_InvoiceSevenThree)
        Me.Controls.Add(Me.btn_InvoiceSevenTwo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_Back)
        Me.Controls.Add(Me.btn_Benefit)
        Me.Controls.Add(Me.lbl_Back6)
        Me.Controls.Add(Me.lbl_Back5)
        Me.Controls.Add(Me.lbl_Back2)
        Me.Controls.Add(Me.lbl_Back1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BenefitMenuForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "給付管理票＜メニュー＞"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Back As System.Windows.Forms.Button
    Friend WithEvents btn_Benefit As System.Windows.Forms.Button
    Friend WithEvents lbl_Back6 As System.Windows.Forms.Label
    Friend WithEvents lbl_Back5 As System.Windows.Forms.Label
    Friend WithEvents lbl_Back2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Back1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_InvoiceSevenTwo As System.Windows.Forms.Button
    Friend WithEvents btn_InvoiceSevenThree As System.Windows.Forms.Button

End Class
End Namespace
