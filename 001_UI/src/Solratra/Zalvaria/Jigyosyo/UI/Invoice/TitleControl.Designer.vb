Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TitleControl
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
        Me.lbl_Hihokensya = New System.Windows.Forms.Label()
        Me.lbl_DummyName = New System.Windows.Forms.Label()
        Me.lbl_StyleName = New System.Windows.Forms.Label()
        Me.lbl_TeikyoYym = New System.Windows.Forms.Label()
        Me.lbl_FormTitle = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_Hihokensya
        '
        Me.lbl_Hihokensya.BackColor = System.Drawing.Color.White
        Me.lbl_Hihokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Hihokensya.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lbl_Hihokensya.Location = New System.Drawing.Point(215, 9)
        Me.lbl_Hihokensya.Name = "lbl_Hihokensya"
        Me.lbl_Hihokensya.Size = New System.Drawing.Size(306, 13)
        Me.lbl_Hihokensya.TabIndex = 11
        '
        'lbl_DummyName
        '
        Me.lbl_DummyName.BackColor = System.Drawing.Color.White
        Me.lbl_DummyName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_DummyName.Location = New System.Drawing.Point(214, 5)
        Me.lbl_DummyName.Name = "lbl_DummyName"
        Me.lbl_DummyName.Size = New System.Drawing.Size(308, 22)
        Me.lbl_DummyName.TabIndex = 10
        '
        'lbl_StyleName
        '
        Me.lbl_StyleName.BackColor = System.Drawing.Color.White
        Me.lbl_StyleName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StyleName.Location = New System.Drawing.Point(106, 5)
        Me.lbl_StyleName.Name = "lbl_StyleName"
        Me.lbl_StyleName.Size = New System.Drawing.Size(96, 22)
        Me.lbl_StyleName.TabIndex = 9
        Me.lbl_StyleName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TeikyoYym
        '
        Me.lbl_TeikyoYym.BackColor = System.Drawing.Color.White
        Me.lbl_TeikyoYym.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_TeikyoYym.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_TeikyoYym.Location = New System.Drawing.Point(5, 5)
        Me.lbl_TeikyoYym.Name = "lbl_TeikyoYym"
        Me.lbl_TeikyoYym.Size = New System.Drawing.Size(96, 22)
        Me.lbl_TeikyoYym.TabIndex = 8
        Me.lbl_TeikyoYym.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_FormTitle
        '
        Me.lbl_FormTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_FormTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_FormTitle.Location = New System.Drawing.Point(0, 0)
        Me.lbl_FormTitle.Name = "lbl_FormTitle"
        Me.lbl_FormTitle.Size = New System.Drawing.Size(208, 34)
        Me.lbl_FormTitle.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(210, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(320, 34)
        Me.Label2.TabIndex = 7
        '
        'TitleControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Controls.Add(Me.lbl_Hihokensya)
        Me.Controls.Add(Me.lbl_DummyName)
        Me.Controls.Add(Me.lbl_StyleName)
        Me.Controls.Add(Me.lbl_TeikyoYym)
        Me.Controls.Add(Me.lbl_FormTitle)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "TitleControl"
        Me.Size = New System.Drawing.Size(531, 34)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Hihokensya As System.Windows.Forms.Label
    Friend WithEvents lbl_DummyName As System.Windows.Forms.Label
    Friend WithEvents lbl_StyleName As System.Windows.Forms.Label
    Friend WithEvents lbl_TeikyoYym As System.Windows.Forms.Label
    Friend WithEvents lbl_FormTitle As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
