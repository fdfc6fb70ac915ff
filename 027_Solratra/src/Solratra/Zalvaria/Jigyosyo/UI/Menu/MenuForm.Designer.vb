Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuForm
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
        Me.components = New System.ComponentModel.Container()
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MenuForm))
        Me.mnu_BackUp = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnu_Sep3 = New System.Windows.Forms.MenuItem()
        Me.mnu_Restore = New System.Windows.Forms.MenuItem()
        Me.mnu_CarePlan = New System.Windows.Forms.MenuItem()
        Me.mnu_Joseihi = New System.Windows.Forms.MenuItem()
        Me.mnu_FileMerge = New System.Windows.Forms.MenuItem()
        Me.mnu_Sep2 = New System.Windows.Forms.MenuItem()
        Me.mnu_Help = New System.Windows.Forms.MenuItem()
        Me.mnu_Version = New System.Windows.Forms.MenuItem()
        Me.mnu_Suport = New System.Windows.Forms.MenuItem()
        Me.mnu_Term = New System.Windows.Forms.MenuItem()
        Me.mnu_Sep4 = New System.Windows.Forms.MenuItem()
        Me.mnu_MDBUpdate = New System.Windows.Forms.MenuItem()
        Me.mnu_Sep5 = New System.Windows.Forms.MenuItem()
        Me.mnu_ChangePassWord = New System.Windows.Forms.MenuItem()
        Me.mnu_Kouhi = New System.Windows.Forms.MenuItem()
        Me.btn_ShinsaKekka = New System.Windows.Forms.Button()
        Me.btn_Denso = New System.Windows.Forms.Button()
        Me.btn_SoshinJyunbi = New System.Windows.Forms.Button()
        Me.btn_Saishinsa = New System.Windows.Forms.Button()
        Me.btn_Daicho = New System.Windows.Forms.Button()
        Me.WebBrowser = New AxSHDocVw.AxWebBrowser()
        Me.ico_Tool = New GrapeCity.Win.Containers.GcContainer()
        Me.btn_Master = New System.Windows.Forms.Button()
        Me.btn_KyufuKanri = New System.Windows.Forms.Button()
        Me.btn_SeikyuMeisai = New System.Windows.Forms.Button()
        Me.mnu_Tool = New System.Windows.Forms.MenuItem()
        Me.mnu_ChangeUser = New System.Windows.Forms.MenuItem()
        Me.mnu_Sep1 = New System.Windows.Forms.MenuItem()
        Me.mnu_MainMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.icmb_LoginOffice = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ico_Tool.SuspendLayout()
        CType(Me.icmb_LoginOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnu_BackUp
        '
        Me.mnu_BackUp.Index = 8
        Me.mnu_BackUp.Text = "バックアップ(&B)"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 7
        Me.MenuItem2.Text = "-"
        '
        'mnu_Sep3
        '
        Me.mnu_Sep3.Index = 10
        Me.mnu_Sep3.Text = "-"
        '
        'mnu_Restore
        '
        Me.mnu_Restore.Index = 9
        Me.mnu_Restore.Text = "リストア(&R)"
        '
        'mnu_CarePlan
        '
        Me.mnu_CarePlan.Enabled = False
        Me.mnu_CarePlan.Index = 4
        Me.mnu_CarePlan.Text = "サービス提供終了確認(&T)"
        '
        'mnu_Joseihi
        '
        Me.mnu_Joseihi.Enabled = False
        Me.mnu_Joseihi.Index = 3
        Me.mnu_Joseihi.Text = "市町村助成費請求書(&J)"
        '
        'mnu_FileMerge
        '
        Me.mnu_FileMerge.Enabled = False
        Me.mnu_FileMerge.Index = 6
        Me.mnu_FileMerge.Text = "給付管理票用CSVﾌｧｲﾙ結合(&M)"
        '
        'mnu_Sep2
        '
        Me.mnu_Sep2.Index = 5
        Me.mnu_Sep2.Text = "-"
        '
        'mnu_Help
        '
        Me.mnu_Help.Index = 1
        Me.mnu_Help.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_Version, Me.mnu_Suport})
        Me.mnu_Help.Text = "ヘルプ(&H)"
        '
        'mnu_Version
        '
        Me.mnu_Version.Index = 0
        Me.mnu_Version.Text = "バージョン情報(&A)"
        '
        'mnu_Suport
        '
        Me.mnu_Suport.Index = 1
        Me.mnu_Suport.Text = "サポート情報(&S)"
        '
        'mnu_Term
        '
        Me.mnu_Term.Index = 15
        Me.mnu_Term.Text = "終了(&X)"
        '
        'mnu_Sep4
        '
        Me.mnu_Sep4.Index = 12
        Me.mnu_Sep4.Text = "-"
        '
        'mnu_MDBUpdate
        '
        Me.mnu_MDBUpdate.Enabled = False
        Me.mnu_MDBUpdate.Index = 11
        Me.mnu_MDBUpdate.Text = "MDB更新(&U)"
        '
        'mnu_Sep5
        '
        Me.mnu_Sep5.Index = 14
        Me.mnu_Sep5.Text = "-"
        '
        'mnu_ChangePassWord
        '
        Me.mnu_ChangePassWord.Index = 13
        Me.mnu_ChangePassWord.Text = "パスワード変更(&P)"
        '
        'mnu_Kouhi
        '
        Me.mnu_Kouhi.Index = 2
        Me.mnu_Kouhi.Text = "公費マスタ登録(&K)"
        '
        'btn_ShinsaKekka
        '
        Me.btn_ShinsaKekka.BackColor = System.Drawing.Color.White
        Me.btn_ShinsaKekka.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_ShinsaKekka.Enabled = False
        Me.btn_ShinsaKekka.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_ShinsaKekka.Image = CType(resources.GetObject("btn_ShinsaKekka.Image"), System.Drawing.Image)
        Me.btn_ShinsaKekka.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_ShinsaKekka.Location = New System.Drawing.Point(0, 320)
        Me.btn_ShinsaKekka.Name = "btn_ShinsaKekka"
        Me.btn_ShinsaKekka.Size = New System.Drawing.Size(105, 60)
        Me.btn_ShinsaKekka.TabIndex = 14
        Me.btn_ShinsaKekka.Text = "審査結果印刷"
        Me.btn_ShinsaKekka.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_ShinsaKekka.UseVisualStyleBackColor = False
        '
        'btn_Denso
        '
        Me.btn_Denso.BackColor = System.Drawing.Color.White
        Me.btn_Denso.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_Denso.Enabled = False
        Me.btn_Denso.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Denso.Image = CType(resources.GetObject("btn_Denso.Image"), System.Drawing.Image)
        Me.btn_Denso.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Denso.Location = New System.Drawing.Point(0, 260)
        Me.btn_Denso.Name = "btn_Denso"
        Me.btn_Denso.Size = New System.Drawing.Size(105, 60)
        Me.btn_Denso.TabIndex = 13
        Me.btn_Denso.Text = "伝送通信ソフト"
        Me.btn_Denso.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Denso.UseVisualStyleBackColor = False
        '
        'btn_SoshinJyunbi
        '
        Me.btn_SoshinJyunbi.BackColor = System.Drawing.Color.White
        Me.btn_SoshinJyunbi.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_SoshinJyunbi.Enabled = False
        Me.btn_SoshinJyunbi.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_SoshinJyunbi.Image = CType(resources.GetObject("btn_SoshinJyunbi.Image"), System.Drawing.Image)
        Me.btn_SoshinJyunbi.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_SoshinJyunbi.Location = New System.Drawing.Point(0, 200)
        Me.btn_SoshinJyunbi.Name = "btn_SoshinJyunbi"
        Me.btn_SoshinJyunbi.Size = New System.Drawing.Size(105, 60)
        Me.btn_SoshinJyunbi.TabIndex = 12
        Me.btn_SoshinJyunbi.Text = "送付ﾌｧｲﾙ作成"
        Me.btn_SoshinJyunbi.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_SoshinJyunbi.UseVisualStyleBackColor = False
        '
        'btn_Saishinsa
        '
        Me.btn_Saishinsa.BackColor = System.Drawing.Color.White
        Me.btn_Saishinsa.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_Saishinsa.Enabled = False
        Me.btn_Saishinsa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Saishinsa.Image = CType(resources.GetObject("btn_Saishinsa.Image"), System.Drawing.Image)
        Me.btn_Saishinsa.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Saishinsa.Location = New System.Drawing.Point(0, 140)
        Me.btn_Saishinsa.Name = "btn_Saishinsa"
        Me.btn_Saishinsa.Size = New System.Drawing.Size(105, 60)
        Me.btn_Saishinsa.TabIndex = 11
        Me.btn_Saishinsa.Text = "再審査申立書"
        Me.btn_Saishinsa.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Saishinsa.UseVisualStyleBackColor = False
        '
        'btn_Daicho
        '
        Me.btn_Daicho.BackColor = System.Drawing.Color.White
        Me.btn_Daicho.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_Daicho.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Daicho.Image = CType(resources.GetObject("btn_Daicho.Image"), System.Drawing.Image)
        Me.btn_Daicho.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Daicho.Location = New System.Drawing.Point(0, 440)
        Me.btn_Daicho.Name = "btn_Daicho"
        Me.btn_Daicho.Size = New System.Drawing.Size(105, 60)
        Me.btn_Daicho.TabIndex = 16
        Me.btn_Daicho.Text = "台帳"
        Me.btn_Daicho.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Daicho.UseVisualStyleBackColor = False
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Enabled = True
        Me.WebBrowser.Location = New System.Drawing.Point(105, 0)
        Me.WebBrowser.OcxState = CType(resources.GetObject("WebBrowser.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser.Size = New System.Drawing.Size(810, 626)
        Me.WebBrowser.TabIndex = 4
        Me.WebBrowser.TabStop = False
        '
        'ico_Tool
        '
        Me.ico_Tool.BackColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ico_Tool.Controls.Add(Me.btn_Daicho)
        Me.ico_Tool.Controls.Add(Me.btn_Master)
        Me.ico_Tool.Controls.Add(Me.btn_ShinsaKekka)
        Me.ico_Tool.Controls.Add(Me.btn_Denso)
        Me.ico_Tool.Controls.Add(Me.btn_SoshinJyunbi)
        Me.ico_Tool.Controls.Add(Me.btn_Saishinsa)
        Me.ico_Tool.Controls.Add(Me.btn_KyufuKanri)
        Me.ico_Tool.Controls.Add(Me.btn_SeikyuMeisai)
        Me.ico_Tool.Controls.Add(Me.icmb_LoginOffice)
        Me.ico_Tool.Dock = System.Windows.Forms.DockStyle.Left
        Me.ico_Tool.Location = New System.Drawing.Point(0, 0)
        Me.ico_Tool.Name = "ico_Tool"
        Me.ico_Tool.Size = New System.Drawing.Size(105, 626)
        Me.ico_Tool.TabIndex = 3
        '
        'btn_Master
        '
        Me.btn_Master.BackColor = System.Drawing.Color.White
        Me.btn_Master.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_Master.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Master.Image = CType(resources.GetObject("btn_Master.Image"), System.Drawing.Image)
        Me.btn_Master.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Master.Location = New System.Drawing.Point(0, 380)
        Me.btn_Master.Name = "btn_Master"
        Me.btn_Master.Size = New System.Drawing.Size(105, 60)
        Me.btn_Master.TabIndex = 15
        Me.btn_Master.Text = "マスタ"
        Me.btn_Master.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Master.UseVisualStyleBackColor = False
        '
        'btn_KyufuKanri
        '
        Me.btn_KyufuKanri.BackColor = System.Drawing.Color.White
        Me.btn_KyufuKanri.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_KyufuKanri.Enabled = False
        Me.btn_KyufuKanri.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_KyufuKanri.Image = CType(resources.GetObject("btn_KyufuKanri.Image"), System.Drawing.Image)
        Me.btn_KyufuKanri.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_KyufuKanri.Location = New System.Drawing.Point(0, 80)
        Me.btn_KyufuKanri.Name = "btn_KyufuKanri"
        Me.btn_KyufuKanri.Size = New System.Drawing.Size(105, 60)
        Me.btn_KyufuKanri.TabIndex = 10
        Me.btn_KyufuKanri.Text = "給付管理票"
        Me.btn_KyufuKanri.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_KyufuKanri.UseVisualStyleBackColor = False
        '
        'btn_SeikyuMeisai
        '
        Me.btn_SeikyuMeisai.BackColor = System.Drawing.Color.White
        Me.btn_SeikyuMeisai.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_SeikyuMeisai.Enabled = False
        Me.btn_SeikyuMeisai.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_SeikyuMeisai.Image = CType(resources.GetObject("btn_SeikyuMeisai.Image"), System.Drawing.Image)
        Me.btn_SeikyuMeisai.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_SeikyuMeisai.Location = New System.Drawing.Point(0, 20)
        Me.btn_SeikyuMeisai.Name = "btn_SeikyuMeisai"
        Me.btn_SeikyuMeisai.Size = New System.Drawing.Size(105, 60)
        Me.btn_SeikyuMeisai.TabIndex = 9
        Me.btn_SeikyuMeisai.Text = "請求明細書"
        Me.btn_SeikyuMeisai.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_SeikyuMeisai.UseVisualStyleBackColor = False
        '
        'mnu_Tool
        '
        Me.mnu_Tool.Index = 0
        Me.mnu_Tool.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_ChangeUser, Me.mnu_Sep1, Me.mnu_Kouhi, Me.mnu_Joseihi, Me.mnu_CarePlan, Me.mnu_Sep2, Me.mnu_FileMerge, Me.MenuItem2, Me.mnu_BackUp, Me.mnu_Restore, Me.mnu_Sep3, Me.mnu_MDBUpdate, Me.mnu_Sep4, Me.mnu_ChangePassWord, Me.mnu_Sep5, Me.mnu_Term})
        Me.mnu_Tool.Text = "ツール(&T)"
        '
        'mnu_ChangeUser
        '
        Me.mnu_ChangeUser.Index = 0
        Me.mnu_ChangeUser.Text = "事業所切り替え(&C)"
        '
        'mnu_Sep1
        '
        Me.mnu_Sep1.Index = 1
        Me.mnu_Sep1.Text = "-"
        '
        'mnu_MainMenu
        '
        Me.mnu_MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_Tool, Me.mnu_Help})
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'icmb_LoginOffice
        '
        Me.icmb_LoginOffice.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_LoginOffice.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_LoginOffice.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_LoginOffice.Dock = System.Windows.Forms.DockStyle.Top
        Me.icmb_LoginOffice.DropDown.AllowResize = False
        Me.icmb_LoginOffice.DropDownMaxHeight = 98
        Me.icmb_LoginOffice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_LoginOffice.FlatStyle = GrapeCity.Win.Editors.FlatStyleEx.Popup
        Me.icmb_LoginOffice.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_LoginOffice.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_LoginOffice.ListHeaderPane.Height = 19
        Me.icmb_LoginOffice.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_LoginOffice.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_LoginOffice.Location = New System.Drawing.Point(0, 0)
        Me.icmb_LoginOffice.Name = "icmb_LoginOffice"
        Me.GcShortcut1.SetShortcuts(Me.icmb_LoginOffice, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2, CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Enter), System.Windows.Forms.Keys)}, New Object() {Me.icmb_LoginOffice, Me.icmb_LoginOffice}, New String() {"ShortcutClear", "ApplyRecommendedValue"}))
        Me.icmb_LoginOffice.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_LoginOffice.Size = New System.Drawing.Size(105, 20)
        Me.icmb_LoginOffice.TabIndex = 8
        '
        'MenuForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(915, 626)
        Me.Controls.Add(Me.WebBrowser)
        Me.Controls.Add(Me.ico_Tool)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(925, 680)
        Me.Menu = Me.mnu_MainMenu
        Me.MinimumSize = New System.Drawing.Size(925, 680)
        Me.Name = "MenuForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "簡易入力ソフト　　<事業所が設定されていません>"
        CType(Me.WebBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ico_Tool.ResumeLayout(False)
        CType(Me.icmb_LoginOffice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnu_BackUp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Sep3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Restore As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_CarePlan As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Joseihi As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_FileMerge As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Sep2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Help As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Version As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Suport As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Term As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Sep4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_MDBUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Sep5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_ChangePassWord As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Kouhi As System.Windows.Forms.MenuItem
    Friend WithEvents btn_ShinsaKekka As System.Windows.Forms.Button
    Friend WithEvents btn_Denso As System.Windows.Forms.Button
    Friend WithEvents btn_SoshinJyunbi As System.Windows.Forms.Button
    Friend WithEvents btn_Saishinsa As System.Windows.Forms.Button
    Friend WithEvents btn_Daicho As System.Windows.Forms.Button
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents ico_Tool As GrapeCity.Win.Containers.GcContainer
    Friend WithEvents btn_Master As System.Windows.Forms.Button
    Friend WithEvents btn_KyufuKanri As System.Windows.Forms.Button
    Friend WithEvents btn_SeikyuMeisai As System.Windows.Forms.Button
    Friend WithEvents mnu_Tool As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_ChangeUser As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Sep1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents icmb_LoginOffice As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton

End Class
End Namespace
