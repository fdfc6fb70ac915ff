<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomCmbBoxListView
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
        Me.CmbBox = New System.Windows.Forms.ComboBox()
        Me.Lv = New System.Windows.Forms.ListView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CmbBox
        '
        Me.CmbBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.CmbBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.CmbBox.FormattingEnabled = True
        Me.CmbBox.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.CmbBox.ItemHeight = 15
        Me.CmbBox.Location = New System.Drawing.Point(0, 0)
        Me.CmbBox.MaxDropDownItems = 1
        Me.CmbBox.MaxLength = 35
        Me.CmbBox.Name = "CmbBox"
        Me.CmbBox.Size = New System.Drawing.Size(129, 21)
        Me.CmbBox.TabIndex = 0
        '
        'Lv
        '
        Me.Lv.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lv.FullRowSelect = True
        Me.Lv.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.Lv.Location = New System.Drawing.Point(0, 21)
        Me.Lv.MultiSelect = False
        Me.Lv.Name = "Lv"
        Me.Lv.Size = New System.Drawing.Size(131, 23)
        Me.Lv.TabIndex = 1
        Me.Lv.UseCompatibleStateImageBehavior = False
        Me.Lv.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(129, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CustomCmbBoxListView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Lv)
        Me.Controls.Add(Me.CmbBox)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaximumSize = New System.Drawing.Size(1080, 680)
        Me.MinimumSize = New System.Drawing.Size(40, 23)
        Me.Name = "CustomCmbBoxListView"
        Me.Size = New System.Drawing.Size(132, 23)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CmbBox As ComboBox
    Friend WithEvents Lv As ListView
    Friend WithEvents Button1 As Button
End Class
