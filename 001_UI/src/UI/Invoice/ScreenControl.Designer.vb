Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ScreenControl
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScreenControl))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Manual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ServiceMasterControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SenderPrepareControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_UserLedgerForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_InsuranceLedgerForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_OfficeLedgerControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackgroundImage = Global.My.Resources.Resources.MenuStrip_BackImage
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem, Me.mnu_ServiceMasterControl, Me.mnu_SenderPrepareControl, Me.mnu_UserLedgerForm, Me.mnu_InsuranceLedgerForm, Me.mnu_OfficeLedgerControl})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1064, 22)
        Me.MenuStrip1.TabIndex = 25
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem
        '
        Me.ToolStripMenuItem.AutoSize = False
        Me.ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Manual})
        Me.ToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, -2, 0, 0)
        Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
        Me.ToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.ToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'mnu_Manual
        '
        Me.mnu_Manual.Name = "mnu_Manual"
        Me.mnu_Manual.Size = New System.Drawing.Size(156, 22)
        Me.mnu_Manual.Text = "マニュアル(&M)"
        '
        'mnu_ServiceMasterControl
        '
        Me.mnu_ServiceMasterControl.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnu_ServiceMasterControl.Name = "mnu_ServiceMasterControl"
        Me.mnu_ServiceMasterControl.Size = New System.Drawing.Size(152, 18)
        Me.mnu_ServiceMasterControl.Text = "単位数マスタ登録を参照"
        '
        'mnu_SenderPrepareControl
        '
        Me.mnu_SenderPrepareControl.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnu_SenderPrepareControl.Name = "mnu_SenderPrepareControl"
        Me.mnu_SenderPrepareControl.Size = New System.Drawing.Size(152, 18)
        Me.mnu_SenderPrepareControl.Text = "送付ファイル作成を参照"
        '
        'mnu_UserLedgerForm
        '
        Me.mnu_UserLedgerForm.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnu_UserLedgerForm.Name = "mnu_UserLedgerForm"
        Me.mnu_UserLedgerForm.Size = New System.Drawing.Size(116, 18)
        Me.mnu_UserLedgerForm.Text = "利用者台帳を参照"
        '
        'mnu_InsuranceLedgerForm
        '
        Me.mnu_InsuranceLedgerForm.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnu_InsuranceLedgerForm.Name = "mnu_InsuranceLedgerForm"
        Me.mnu_InsuranceLedgerForm.Size = New System.Drawing.Size(116, 18)
        Me.mnu_InsuranceLedgerForm.Text = "保険者台帳を参照"
        '
        'mnu_OfficeLedgerControl
        '
        Me.mnu_OfficeLedgerControl.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnu_OfficeLedgerControl.Name = "mnu_OfficeLedgerControl"
        Me.mnu_OfficeLedgerControl.Size = New System.Drawing.Size(116, 18)
        Me.mnu_OfficeLedgerControl.Text = "事業所台帳を参照"
        '
        'ScreenControl
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1064, 641)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(105, 0)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1080, 680)
        Me.MinimumSize = New System.Drawing.Size(1080, 680)
        Me.Name = "ScreenControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "簡易入力ソフト　　<事業所が設定されていません> "
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnu_Manual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ServiceMasterControl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_SenderPrepareControl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_UserLedgerForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_InsuranceLedgerForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_OfficeLedgerControl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
