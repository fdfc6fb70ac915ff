Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SenderFileMergeForm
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
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate
        Dim ItemTemplate2 As GrapeCity.Win.Editors.ItemTemplate
        Dim ListItem1 As GrapeCity.Win.Editors.ListItem = New GrapeCity.Win.Editors.ListItem()
        Dim ListItem2 As GrapeCity.Win.Editors.ListItem
        Dim ListItem3 As GrapeCity.Win.Editors.ListItem
        Dim ListItem4 As GrapeCity.Win.Editors.ListItem
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim SubItem1 As GrapeCity.Win.Editors.SubItem = New GrapeCity.Win.Editors.SubItem()
        ListItem2 = New GrapeCity.Win.Editors.ListItem()
        Dim SubItem2 As GrapeCity.Win.Editors.SubItem = New GrapeCity.Win.Editors.SubItem()
        ListItem3 = New GrapeCity.Win.Editors.ListItem()
        Dim SubItem3 As GrapeCity.Win.Editors.SubItem = New GrapeCity.Win.Editors.SubItem()
        ListItem4 = New GrapeCity.Win.Editors.ListItem()
        Dim SubItem4 As GrapeCity.Win.Editors.SubItem = New GrapeCity.Win.Editors.SubItem()
        ItemTemplate1 = New GrapeCity.Win.Editors.ItemTemplate()
        ItemTemplate2 = New GrapeCity.Win.Editors.ItemTemplate()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(SenderFileMergeForm))
        Me.DropDownButton2 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_OfficeNo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_hed_JigyosyoName = New System.Windows.Forms.Label()
        Me.icmb_Transmission = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton8 = New GrapeCity.Win.Editors.DropDownButton()
        Me.DropDownButton3 = New GrapeCity.Win.Editors.DropDownButton()
        Me.grp_MakeInfo = New System.Windows.Forms.GroupBox()
        Me.btn_SelectDirectory = New System.Windows.Forms.Button()
        Me.ied_OfficeName = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.lbl_Device = New System.Windows.Forms.Label()
        Me.icmb_Drive = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_MakeFilePath = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton4 = New GrapeCity.Win.Editors.DropDownButton()
        Me.lbl_Drive = New System.Windows.Forms.Label()
        Me.btn_Merg = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.grp_Result = New System.Windows.Forms.GroupBox()
        Me.lbl_ResultCount = New System.Windows.Forms.Label()
        Me.lbl_Count = New System.Windows.Forms.Label()
        Me.lbl_ResultServiceMonth = New System.Windows.Forms.Label()
        Me.lbl_ServiceMonth = New System.Windows.Forms.Label()
        Me.ied_ResultPath = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton7 = New GrapeCity.Win.Editors.DropDownButton()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.ied_File2Path = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton6 = New GrapeCity.Win.Editors.DropDownButton()
        Me.ied_File1Path = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.DropDownButton5 = New GrapeCity.Win.Editors.DropDownButton()
        Me.btn_File1 = New System.Windows.Forms.Button()
        Me.btn_File2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grp_File1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.ied_OfficeNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Transmission, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_MakeInfo.SuspendLayout()
        CType(Me.ied_OfficeName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.icmb_Drive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_MakeFilePath, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Result.SuspendLayout()
        CType(Me.ied_ResultPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_File2Path, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ied_File1Path, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_File1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DropDownButton2
        '
        Me.DropDownButton2.Enabled = False
        Me.DropDownButton2.Name = "DropDownButton2"
        Me.DropDownButton2.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'ied_OfficeNo
        '
        Me.ied_OfficeNo.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_OfficeNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_OfficeNo.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.ied_OfficeNo.Enabled = False
        Me.ied_OfficeNo.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.ied_OfficeNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_OfficeNo.Location = New System.Drawing.Point(96, 20)
        Me.ied_OfficeNo.Name = "ied_OfficeNo"
        Me.GcShortcut1.SetShortcuts(Me.ied_OfficeNo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_OfficeNo}, New String() {"ShortcutClear"}))
        Me.ied_OfficeNo.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton2})
        Me.ied_OfficeNo.Size = New System.Drawing.Size(70, 20)
        Me.ied_OfficeNo.TabIndex = 1
        Me.ied_OfficeNo.TabStop = False
        '
        'lbl_hed_JigyosyoName
        '
        Me.lbl_hed_JigyosyoName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_hed_JigyosyoName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_hed_JigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_hed_JigyosyoName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_hed_JigyosyoName.Location = New System.Drawing.Point(8, 20)
        Me.lbl_hed_JigyosyoName.Name = "lbl_hed_JigyosyoName"
        Me.lbl_hed_JigyosyoName.Size = New System.Drawing.Size(86, 20)
        Me.lbl_hed_JigyosyoName.TabIndex = 0
        Me.lbl_hed_JigyosyoName.Text = "事業所"
        Me.lbl_hed_JigyosyoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_Transmission
        '
        Me.icmb_Transmission.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Transmission.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Transmission.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Transmission.DropDown.AllowResize = False
        Me.icmb_Transmission.DropDownMaxHeight = 98
        Me.icmb_Transmission.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Transmission.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.icmb_Transmission.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ListItem1.Checked = True
        SubItem1.Value = "伝送（インターネット）"
        ListItem1.SubItems.AddRange(New GrapeCity.Win.Editors.SubItem() {SubItem1})
        SubItem2.Value = "伝送（ＩＳＤＮ）"
        ListItem2.SubItems.AddRange(New GrapeCity.Win.Editors.SubItem() {SubItem2})
        SubItem3.Value = "ＦＤ"
        ListItem3.SubItems.AddRange(New GrapeCity.Win.Editors.SubItem() {SubItem3})
        SubItem4.Value = "指定フォルダ"
        ListItem4.SubItems.AddRange(New GrapeCity.Win.Editors.SubItem() {SubItem4})
        Me.icmb_Transmission.Items.AddRange(New GrapeCity.Win.Editors.ListItem() {ListItem1, ListItem2, ListItem3, ListItem4})
        Me.icmb_Transmission.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Transmission.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Transmission.ListHeaderPane.Height = 19
        Me.icmb_Transmission.ListHeaderPane.Visible = False
        ItemTemplate1.AutoItemHeight = False
        ItemTemplate1.Height = 12
        Me.icmb_Transmission.ListItemTemplates.Add(ItemTemplate1)
        Me.icmb_Transmission.Location = New System.Drawing.Point(96, 42)
        Me.icmb_Transmission.Name = "icmb_Transmission"
        Me.icmb_Transmission.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton8})
        Me.icmb_Transmission.Size = New System.Drawing.Size(260, 20)
        Me.icmb_Transmission.TabIndex = 3
        '
        'DropDownButton8
        '
        Me.DropDownButton8.Name = "DropDownButton8"
        '
        'DropDownButton3
        '
        Me.DropDownButton3.Enabled = False
        Me.DropDownButton3.Name = "DropDownButton3"
        Me.DropDownButton3.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'grp_MakeInfo
        '
        Me.grp_MakeInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_MakeInfo.Controls.Add(Me.icmb_Transmission)
        Me.grp_MakeInfo.Controls.Add(Me.btn_SelectDirectory)
        Me.grp_MakeInfo.Controls.Add(Me.ied_OfficeName)
        Me.grp_MakeInfo.Controls.Add(Me.ied_OfficeNo)
        Me.grp_MakeInfo.Controls.Add(Me.lbl_hed_JigyosyoName)
        Me.grp_MakeInfo.Controls.Add(Me.lbl_Device)
        Me.grp_MakeInfo.Controls.Add(Me.icmb_Drive)
        Me.grp_MakeInfo.Controls.Add(Me.ied_MakeFilePath)
        Me.grp_MakeInfo.Controls.Add(Me.lbl_Drive)
        Me.grp_MakeInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_MakeInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_MakeInfo.Location = New System.Drawing.Point(7, 7)
        Me.grp_MakeInfo.Name = "grp_MakeInfo"
        Me.grp_MakeInfo.Size = New System.Drawing.Size(440, 94)
        Me.grp_MakeInfo.TabIndex = 5
        Me.grp_MakeInfo.TabStop = False
        Me.grp_MakeInfo.Text = "作成条件"
        '
        'btn_SelectDirectory
        '
        Me.btn_SelectDirectory.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_SelectDirectory.Location = New System.Drawing.Point(392, 64)
        Me.btn_SelectDirectory.Name = "btn_SelectDirectory"
        Me.btn_SelectDirectory.Size = New System.Drawing.Size(40, 20)
        Me.btn_SelectDirectory.TabIndex = 6
        Me.btn_SelectDirectory.Text = "参照"
        Me.btn_SelectDirectory.UseVisualStyleBackColor = True
        Me.btn_SelectDirectory.Visible = False
        '
        'ied_OfficeName
        '
        Me.ied_OfficeName.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_OfficeName.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_OfficeName.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.ied_OfficeName.Enabled = False
        Me.ied_OfficeName.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.ied_OfficeName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_OfficeName.Location = New System.Drawing.Point(168, 20)
        Me.ied_OfficeName.Name = "ied_OfficeName"
        Me.GcShortcut1.SetShortcuts(Me.ied_OfficeName, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_OfficeName}, New String() {"ShortcutClear"}))
        Me.ied_OfficeName.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton3})
        Me.ied_OfficeName.Size = New System.Drawing.Size(262, 20)
        Me.ied_OfficeName.TabIndex = 2
        Me.ied_OfficeName.TabStop = False
        '
        'lbl_Device
        '
        Me.lbl_Device.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Device.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Device.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Device.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Device.Location = New System.Drawing.Point(8, 42)
        Me.lbl_Device.Name = "lbl_Device"
        Me.lbl_Device.Size = New System.Drawing.Size(86, 20)
        Me.lbl_Device.TabIndex = 3
        Me.lbl_Device.Text = "作成媒体"
        Me.lbl_Device.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icmb_Drive
        '
        Me.icmb_Drive.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.icmb_Drive.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Drive.DisabledForeColor = System.Drawing.Color.Black
        Me.icmb_Drive.DropDown.AllowResize = False
        Me.icmb_Drive.DropDownMaxHeight = 98
        Me.icmb_Drive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Drive.FlatStyle = CType(3, GrapeCity.Win.Editors.FlatStyleEx)
        Me.icmb_Drive.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Drive.ListDisabledItemStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.icmb_Drive.ListDisabledItemStyle.ForeColor = System.Drawing.Color.Black
        Me.icmb_Drive.ListHeaderPane.Height = 19
        Me.icmb_Drive.ListHeaderPane.Visible = False
        ItemTemplate2.AutoItemHeight = False
        ItemTemplate2.Height = 12
        Me.icmb_Drive.ListItemTemplates.Add(ItemTemplate2)
        Me.icmb_Drive.Location = New System.Drawing.Point(96, 64)
        Me.icmb_Drive.Name = "icmb_Drive"
        Me.icmb_Drive.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.icmb_Drive.Size = New System.Drawing.Size(84, 20)
        Me.icmb_Drive.TabIndex = 4
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'ied_MakeFilePath
        '
        Me.ied_MakeFilePath.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ied_MakeFilePath.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_MakeFilePath.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.ied_MakeFilePath.Enabled = False
        Me.ied_MakeFilePath.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.ied_MakeFilePath.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_MakeFilePath.Location = New System.Drawing.Point(96, 64)
        Me.ied_MakeFilePath.Name = "ied_MakeFilePath"
        Me.GcShortcut1.SetShortcuts(Me.ied_MakeFilePath, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_MakeFilePath}, New String() {"ShortcutClear"}))
        Me.ied_MakeFilePath.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton4})
        Me.ied_MakeFilePath.Size = New System.Drawing.Size(290, 20)
        Me.ied_MakeFilePath.TabIndex = 5
        Me.ied_MakeFilePath.TabStop = False
        '
        'DropDownButton4
        '
        Me.DropDownButton4.Enabled = False
        Me.DropDownButton4.Name = "DropDownButton4"
        Me.DropDownButton4.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'lbl_Drive
        '
        Me.lbl_Drive.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Drive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Drive.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Drive.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Drive.Location = New System.Drawing.Point(8, 64)
        Me.lbl_Drive.Name = "lbl_Drive"
        Me.lbl_Drive.Size = New System.Drawing.Size(86, 20)
        Me.lbl_Drive.TabIndex = 5
        Me.lbl_Drive.Text = "作成ドライブ"
        Me.lbl_Drive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Merg
        '
        Me.btn_Merg.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Merg.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btn_Merg.Image = CType(resources.GetObject("btn_Merg.Image"), System.Drawing.Image)
        Me.btn_Merg.Location = New System.Drawing.Point(211, 191)
        Me.btn_Merg.Name = "btn_Merg"
        Me.btn_Merg.Size = New System.Drawing.Size(33, 33)
        Me.btn_Merg.TabIndex = 7
        Me.btn_Merg.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Merg.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(361, 304)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 25)
        Me.btn_Cancel.TabIndex = 9
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'grp_Result
        '
        Me.grp_Result.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Result.Controls.Add(Me.lbl_ResultCount)
        Me.grp_Result.Controls.Add(Me.lbl_Count)
        Me.grp_Result.Controls.Add(Me.lbl_ResultServiceMonth)
        Me.grp_Result.Controls.Add(Me.lbl_ServiceMonth)
        Me.grp_Result.Controls.Add(Me.ied_ResultPath)
        Me.grp_Result.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Result.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Result.Location = New System.Drawing.Point(7, 225)
        Me.grp_Result.Name = "grp_Result"
        Me.grp_Result.Size = New System.Drawing.Size(440, 72)
        Me.grp_Result.TabIndex = 8
        Me.grp_Result.TabStop = False
        Me.grp_Result.Text = "送付ファイル"
        '
        'lbl_ResultCount
        '
        Me.lbl_ResultCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ResultCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ResultCount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ResultCount.ForeColor = System.Drawing.Color.Black
        Me.lbl_ResultCount.Location = New System.Drawing.Point(242, 42)
        Me.lbl_ResultCount.Name = "lbl_ResultCount"
        Me.lbl_ResultCount.Size = New System.Drawing.Size(84, 20)
        Me.lbl_ResultCount.TabIndex = 4
        Me.lbl_ResultCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Count
        '
        Me.lbl_Count.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Count.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Count.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Count.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Count.Location = New System.Drawing.Point(156, 42)
        Me.lbl_Count.Name = "lbl_Count"
        Me.lbl_Count.Size = New System.Drawing.Size(84, 20)
        Me.lbl_Count.TabIndex = 3
        Me.lbl_Count.Text = "レコード件数"
        Me.lbl_Count.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ResultServiceMonth
        '
        Me.lbl_ResultServiceMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ResultServiceMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ResultServiceMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ResultServiceMonth.ForeColor = System.Drawing.Color.Black
        Me.lbl_ResultServiceMonth.Location = New System.Drawing.Point(70, 42)
        Me.lbl_ResultServiceMonth.Name = "lbl_ResultServiceMonth"
        Me.lbl_ResultServiceMonth.Size = New System.Drawing.Size(84, 20)
        Me.lbl_ResultServiceMonth.TabIndex = 2
        Me.lbl_ResultServiceMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ServiceMonth
        '
        Me.lbl_ServiceMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ServiceMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceMonth.Location = New System.Drawing.Point(8, 42)
        Me.lbl_ServiceMonth.Name = "lbl_ServiceMonth"
        Me.lbl_ServiceMonth.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ServiceMonth.TabIndex = 1
        Me.lbl_ServiceMonth.Text = "請求年月"
        Me.lbl_ServiceMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ied_ResultPath
        '
        Me.ied_ResultPath.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ResultPath.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.ied_ResultPath.Enabled = False
        Me.ied_ResultPath.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.ied_ResultPath.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_ResultPath.ForeColor = System.Drawing.Color.Black
        Me.ied_ResultPath.HighlightText = True
        Me.ied_ResultPath.Location = New System.Drawing.Point(8, 20)
        Me.ied_ResultPath.Name = "ied_ResultPath"
        Me.GcShortcut1.SetShortcuts(Me.ied_ResultPath, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_ResultPath}, New String() {"ShortcutClear"}))
        Me.ied_ResultPath.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton7})
        Me.ied_ResultPath.Size = New System.Drawing.Size(422, 20)
        Me.ied_ResultPath.TabIndex = 0
        '
        'DropDownButton7
        '
        Me.DropDownButton7.Enabled = False
        Me.DropDownButton7.Name = "DropDownButton7"
        Me.DropDownButton7.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'ied_File2Path
        '
        Me.ied_File2Path.BackColor = System.Drawing.Color.White
        Me.ied_File2Path.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_File2Path.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_File2Path.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.ied_File2Path.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_File2Path.HighlightText = True
        Me.ied_File2Path.Location = New System.Drawing.Point(36, 48)
        Me.ied_File2Path.Name = "ied_File2Path"
        Me.GcShortcut1.SetShortcuts(Me.ied_File2Path, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_File2Path}, New String() {"ShortcutClear"}))
        Me.ied_File2Path.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton6})
        Me.ied_File2Path.Size = New System.Drawing.Size(366, 20)
        Me.ied_File2Path.TabIndex = 4
        '
        'DropDownButton6
        '
        Me.DropDownButton6.Name = "DropDownButton6"
        Me.DropDownButton6.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'ied_File1Path
        '
        Me.ied_File1Path.BackColor = System.Drawing.Color.White
        Me.ied_File1Path.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_File1Path.DisabledForeColor = System.Drawing.Color.Black
        Me.ied_File1Path.FlatStyle = CType(0, GrapeCity.Win.Editors.FlatStyleEx)
        Me.ied_File1Path.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_File1Path.HighlightText = True
        Me.ied_File1Path.Location = New System.Drawing.Point(36, 20)
        Me.ied_File1Path.Name = "ied_File1Path"
        Me.GcShortcut1.SetShortcuts(Me.ied_File1Path, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.ied_File1Path}, New String() {"ShortcutClear"}))
        Me.ied_File1Path.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton5})
        Me.ied_File1Path.Size = New System.Drawing.Size(366, 20)
        Me.ied_File1Path.TabIndex = 1
        '
        'DropDownButton5
        '
        Me.DropDownButton5.Name = "DropDownButton5"
        Me.DropDownButton5.Visible = CType(0, GrapeCity.Win.Editors.ButtonVisibility)
        '
        'btn_File1
        '
        Me.btn_File1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_File1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_File1.Location = New System.Drawing.Point(406, 20)
        Me.btn_File1.Name = "btn_File1"
        Me.btn_File1.Size = New System.Drawing.Size(20, 20)
        Me.btn_File1.TabIndex = 2
        Me.btn_File1.Text = "..."
        '
        'btn_File2
        '
        Me.btn_File2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_File2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_File2.Location = New System.Drawing.Point(406, 48)
        Me.btn_File2.Name = "btn_File2"
        Me.btn_File2.Size = New System.Drawing.Size(20, 20)
        Me.btn_File2.TabIndex = 5
        Me.btn_File2.Text = "..."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "②"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_File1
        '
        Me.grp_File1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_File1.Controls.Add(Me.Label2)
        Me.grp_File1.Controls.Add(Me.Label1)
        Me.grp_File1.Controls.Add(Me.btn_File2)
        Me.grp_File1.Controls.Add(Me.ied_File2Path)
        Me.grp_File1.Controls.Add(Me.btn_File1)
        Me.grp_File1.Controls.Add(Me.ied_File1Path)
        Me.grp_File1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_File1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_File1.Location = New System.Drawing.Point(7, 107)
        Me.grp_File1.Name = "grp_File1"
        Me.grp_File1.Size = New System.Drawing.Size(440, 78)
        Me.grp_File1.TabIndex = 6
        Me.grp_File1.TabStop = False
        Me.grp_File1.Text = "結合ファイル"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "①"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SenderFileMergeForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(454, 336)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_MakeInfo)
        Me.Controls.Add(Me.btn_Merg)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.grp_Result)
        Me.Controls.Add(Me.grp_File1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SenderFileMergeForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "給付管理票用CSVファイル結合"
        CType(Me.ied_OfficeNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Transmission, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_MakeInfo.ResumeLayout(False)
        CType(Me.ied_OfficeName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.icmb_Drive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_MakeFilePath, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Result.ResumeLayout(False)
        CType(Me.ied_ResultPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_File2Path, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ied_File1Path, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_File1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_OfficeNo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents lbl_hed_JigyosyoName As System.Windows.Forms.Label
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents grp_MakeInfo As System.Windows.Forms.GroupBox
    Friend WithEvents ied_OfficeName As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents lbl_Device As System.Windows.Forms.Label
    Friend WithEvents icmb_Drive As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_MakeFilePath As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_Drive As System.Windows.Forms.Label
    Public WithEvents btn_Merg As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents grp_Result As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_ResultCount As System.Windows.Forms.Label
    Friend WithEvents lbl_Count As System.Windows.Forms.Label
    Friend WithEvents lbl_ResultServiceMonth As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceMonth As System.Windows.Forms.Label
    Friend WithEvents ied_ResultPath As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_File2Path As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ied_File1Path As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents btn_File1 As System.Windows.Forms.Button
    Friend WithEvents btn_File2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grp_File1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_SelectDirectory As System.Windows.Forms.Button
    Friend WithEvents icmb_Transmission As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
End Class
End Namespace
