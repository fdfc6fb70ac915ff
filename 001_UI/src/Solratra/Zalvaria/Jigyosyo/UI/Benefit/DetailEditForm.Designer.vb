Namespace Solratra.Zalvaria.Jigyosyo.UI.Benefit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DetailEditForm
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
        Me.lbl_Title = New System.Windows.Forms.Label
        Me.spr_Header = New FarPoint.Win.Spread.FpSpread
        Me.spr_Header_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.spr_Detail = New FarPoint.Win.Spread.FpSpread
        Me.spr_Detail_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.btn_AddRow = New System.Windows.Forms.Button
        Me.btn_RemoveRow = New System.Windows.Forms.Button
        Me.lbl_Total = New System.Windows.Forms.Label
        Me.btn_Calc = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        CType(Me.spr_Header, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Header_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Detail_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Title
        '
        Me.lbl_Title.Location = New System.Drawing.Point(12, 9)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(750, 36)
        Me.lbl_Title.TabIndex = 0
        Me.lbl_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spr_Header
        '
        Me.spr_Header.Location = New System.Drawing.Point(12, 50)
        Me.spr_Header.Name = "spr_Header"
        Me.spr_Header.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Header_Sheet1})
        Me.spr_Header.Size = New System.Drawing.Size(750, 62)
        Me.spr_Header.TabIndex = 1
        '
        'spr_Header_Sheet1
        '
        Me.spr_Header_Sheet1.Reset()
        Me.spr_Header_Sheet1.SheetName = "Sheet1"
        Me.spr_Header_Sheet1.ColumnCount = 0
        Me.spr_Header_Sheet1.RowCount = 0
        Me.spr_Header_Sheet1.RowHeader.ColumnCount = 0
        Me.spr_Header_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.spr_Header_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
        Me.spr_Header_Sheet1.Protect = True
        '
        'spr_Detail
        '
        Me.spr_Detail.Location = New System.Drawing.Point(12, 120)
        Me.spr_Detail.Name = "spr_Detail"
        Me.spr_Detail.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Detail_Sheet1})
        Me.spr_Detail.Size = New System.Drawing.Size(750, 300)
        Me.spr_Detail.TabIndex = 2
        '
        'spr_Detail_Sheet1
        '
        Me.spr_Detail_Sheet1.Reset()
        Me.spr_Detail_Sheet1.SheetName = "Sheet1"
        Me.spr_Detail_Sheet1.ColumnCount = 0
        Me.spr_Detail_Sheet1.RowCount = 0
        Me.spr_Detail_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.spr_Detail_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
        Me.spr_Detail_Sheet1.Protect = True
        '
        'btn_AddRow
        '
        Me.btn_AddRow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AddRow.Location = New System.Drawing.Point(12, 428)
        Me.btn_AddRow.Name = "btn_AddRow"
        Me.btn_AddRow.Size = New System.Drawing.Size(80, 25)
        Me.btn_AddRow.TabIndex = 3
        Me.btn_AddRow.Text = "行追加"
        '
        'btn_RemoveRow
        '
        Me.btn_RemoveRow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RemoveRow.Location = New System.Drawing.Point(98, 428)
        Me.btn_RemoveRow.Name = "btn_RemoveRow"
        Me.btn_RemoveRow.Size = New System.Drawing.Size(80, 25)
        Me.btn_RemoveRow.TabIndex = 4
        Me.btn_RemoveRow.Text = "行削除"
        '
        'lbl_Total
        '
        Me.lbl_Total.Location = New System.Drawing.Point(12, 462)
        Me.lbl_Total.Name = "lbl_Total"
        Me.lbl_Total.Size = New System.Drawing.Size(750, 36)
        Me.lbl_Total.TabIndex = 5
        Me.lbl_Total.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Calc
        '
        Me.btn_Calc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Calc.Location = New System.Drawing.Point(462, 510)
        Me.btn_Calc.Name = "btn_Calc"
        Me.btn_Calc.Size = New System.Drawing.Size(96, 28)
        Me.btn_Calc.TabIndex = 6
        Me.btn_Calc.Text = "計算"
        '
        'btn_OK
        '
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Location = New System.Drawing.Point(564, 510)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(96, 28)
        Me.btn_OK.TabIndex = 7
        Me.btn_OK.Text = "登録"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(666, 510)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(96, 28)
        Me.btn_Cancel.TabIndex = 8
        Me.btn_Cancel.Text = "キャンセル"
        '
        'DetailEditForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(774, 550)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(Me.spr_Header)
        Me.Controls.Add(Me.spr_Detail)
        Me.Controls.Add(Me.btn_AddRow)
        Me.Controls.Add(Me.btn_RemoveRow)
        Me.Controls.Add(Me.lbl_Total)
        Me.Controls.Add(Me.btn_Calc)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DetailEditForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "帳票の入力"
        CType(Me.spr_Header, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Header_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Detail_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents spr_Header As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Header_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents spr_Detail As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Detail_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btn_AddRow As System.Windows.Forms.Button
    Friend WithEvents btn_RemoveRow As System.Windows.Forms.Button
    Friend WithEvents lbl_Total As System.Windows.Forms.Label
    Friend WithEvents btn_Calc As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
End Namespace
