Namespace UI.Sender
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SenderFileMergeForm))
        Me.lbl_hed_JigyosyoName = New System.Windows.Forms.Label()
        Me.grp_MakeInfo = New System.Windows.Forms.GroupBox()
        Me.ied_MakeFilePath = New CustomControl.CustomTextBox()
        Me.ied_OfficeNo = New CustomControl.CustomTextBox()
        Me.ied_OfficeName = New CustomControl.CustomTextBox()
        Me.icmb_Drive = New CustomControl.CustomComboBox()
        Me.rdo_Fd = New System.Windows.Forms.RadioButton()
        Me.rdo_Directory = New System.Windows.Forms.RadioButton()
        Me.rdo_Transmission = New System.Windows.Forms.RadioButton()
        Me.btn_SelectDirectory = New System.Windows.Forms.Button()
        Me.lbl_Device = New System.Windows.Forms.Label()
        Me.lbl_Drive = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_Merg = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.grp_Result = New System.Windows.Forms.GroupBox()
        Me.ied_ResultPath = New CustomControl.CustomTextBox()
        Me.lbl_ResultCount = New System.Windows.Forms.Label()
        Me.lbl_Count = New System.Windows.Forms.Label()
        Me.lbl_ResultServiceMonth = New System.Windows.Forms.Label()
        Me.lbl_ServiceMonth = New System.Windows.Forms.Label()
        Me.btn_File1 = New System.Windows.Forms.Button()
        Me.btn_File2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grp_File1 = New System.Windows.Forms.GroupBox()
        Me.ied_File2Path = New CustomControl.CustomTextBox()
        Me.ied_File1Path = New CustomControl.CustomTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grp_MakeInfo.SuspendLayout()
        Me.grp_Result.SuspendLayout()
        Me.grp_File1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_hed_JigyosyoName
        '
        Me.lbl_hed_JigyosyoName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_hed_JigyosyoName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_hed_JigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_hed_JigyosyoName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_hed_JigyosyoName.Location = New System.Drawing.Point(8, 20)
        Me.lbl_hed_JigyosyoName.Name = "lbl_hed_JigyosyoName"
        Me.lbl_hed_JigyosyoName.Size = New System.Drawing.Size(100, 20)
        Me.lbl_hed_JigyosyoName.TabIndex = 0
        Me.lbl_hed_JigyosyoName.Text = "事業所"
        Me.lbl_hed_JigyosyoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_MakeInfo
        '
        Me.grp_MakeInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_MakeInfo.Controls.Add(Me.ied_MakeFilePath)
        Me.grp_MakeInfo.Controls.Add(Me.ied_OfficeNo)
        Me.grp_MakeInfo.Controls.Add(Me.ied_OfficeName)
        Me.grp_MakeInfo.Controls.Add(Me.icmb_Drive)
        Me.grp_MakeInfo.Controls.Add(Me.rdo_Fd)
        Me.grp_MakeInfo.Controls.Add(Me.rdo_Directory)
        Me.grp_MakeInfo.Controls.Add(Me.rdo_Transmission)
        Me.grp_MakeInfo.Controls.Add(Me.btn_SelectDirectory)
        Me.grp_MakeInfo.Controls.Add(Me.lbl_hed_JigyosyoName)
        Me.grp_MakeInfo.Controls.Add(Me.lbl_Device)
        Me.grp_MakeInfo.Controls.Add(Me.lbl_Drive)
        Me.grp_MakeInfo.Controls.Add(Me.Label3)
        Me.grp_MakeInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_MakeInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_MakeInfo.Location = New System.Drawing.Point(7, 7)
        Me.grp_MakeInfo.Name = "grp_MakeInfo"
        Me.grp_MakeInfo.Size = New System.Drawing.Size(530, 94)
        Me.grp_MakeInfo.TabIndex = 1
        Me.grp_MakeInfo.TabStop = False
        Me.grp_MakeInfo.Text = "作成条件"
        '
        'ied_MakeFilePath
        '
        Me.ied_MakeFilePath.AllowSpace = CustomControl.CustomTextBox.DataType.Free
        Me.ied_MakeFilePath.Canhyphen = False
        Me.ied_MakeFilePath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_MakeFilePath.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_MakeFilePath.Enabled = False
        Me.ied_MakeFilePath.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_MakeFilePath.Format = Nothing
        Me.ied_MakeFilePath.Location = New System.Drawing.Point(109, 64)
        Me.ied_MakeFilePath.Name = "ied_MakeFilePath"
        Me.ied_MakeFilePath.Size = New System.Drawing.Size(333, 20)
        Me.ied_MakeFilePath.TabIndex = 7
        Me.ied_MakeFilePath.TabStop = False
        '
        'ied_OfficeNo
        '
        Me.ied_OfficeNo.AllowSpace = CustomControl.CustomTextBox.DataType.Free
        Me.ied_OfficeNo.Canhyphen = False
        Me.ied_OfficeNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_OfficeNo.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_OfficeNo.Enabled = False
        Me.ied_OfficeNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_OfficeNo.Format = Nothing
        Me.ied_OfficeNo.Location = New System.Drawing.Point(109, 20)
        Me.ied_OfficeNo.Name = "ied_OfficeNo"
        Me.ied_OfficeNo.Size = New System.Drawing.Size(82, 20)
        Me.ied_OfficeNo.TabIndex = 2
        Me.ied_OfficeNo.TabStop = False
        '
        'ied_OfficeName
        '
        Me.ied_OfficeName.AllowSpace = CustomControl.CustomTextBox.DataType.Free
        Me.ied_OfficeName.Canhyphen = False
        Me.ied_OfficeName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_OfficeName.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_OfficeName.Enabled = False
        Me.ied_OfficeName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_OfficeName.Format = Nothing
        Me.ied_OfficeName.Location = New System.Drawing.Point(193, 20)
        Me.ied_OfficeName.Name = "ied_OfficeName"
        Me.ied_OfficeName.Size = New System.Drawing.Size(331, 20)
        Me.ied_OfficeName.TabIndex = 3
        Me.ied_OfficeName.TabStop = False
        '
        'icmb_Drive
        '
        Me.icmb_Drive.AllowSpace = CustomControl.CustomComboBox.DataType.RightSpace
        Me.icmb_Drive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Drive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Drive.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.icmb_Drive.FormattingEnabled = True
        Me.icmb_Drive.IntegralHeight = False
        Me.icmb_Drive.Location = New System.Drawing.Point(109, 64)
        Me.icmb_Drive.Name = "icmb_Drive"
        Me.icmb_Drive.Size = New System.Drawing.Size(83, 21)
        Me.icmb_Drive.SubItems = CType(resources.GetObject("icmb_Drive.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Drive.TabIndex = 8
        '
        'rdo_Fd
        '
        Me.rdo_Fd.BackColor = System.Drawing.Color.White
        Me.rdo_Fd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_Fd.Location = New System.Drawing.Point(384, 44)
        Me.rdo_Fd.Name = "rdo_Fd"
        Me.rdo_Fd.Size = New System.Drawing.Size(53, 16)
        Me.rdo_Fd.TabIndex = 6
        Me.rdo_Fd.TabStop = True
        Me.rdo_Fd.Text = "ＦＤ"
        Me.rdo_Fd.UseVisualStyleBackColor = False
        '
        'rdo_Directory
        '
        Me.rdo_Directory.BackColor = System.Drawing.Color.White
        Me.rdo_Directory.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_Directory.Location = New System.Drawing.Point(234, 43)
        Me.rdo_Directory.Name = "rdo_Directory"
        Me.rdo_Directory.Size = New System.Drawing.Size(146, 19)
        Me.rdo_Directory.TabIndex = 5
        Me.rdo_Directory.TabStop = True
        Me.rdo_Directory.Text = "指定ﾌｫﾙﾀﾞ(CD-R等)"
        Me.rdo_Directory.UseVisualStyleBackColor = False
        '
        'rdo_Transmission
        '
        Me.rdo_Transmission.BackColor = System.Drawing.Color.White
        Me.rdo_Transmission.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_Transmission.Location = New System.Drawing.Point(112, 43)
        Me.rdo_Transmission.Name = "rdo_Transmission"
        Me.rdo_Transmission.Size = New System.Drawing.Size(116, 19)
        Me.rdo_Transmission.TabIndex = 4
        Me.rdo_Transmission.TabStop = True
        Me.rdo_Transmission.Text = "伝送(ｲﾝﾀｰﾈｯﾄ)"
        Me.rdo_Transmission.UseVisualStyleBackColor = False
        '
        'btn_SelectDirectory
        '
        Me.btn_SelectDirectory.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_SelectDirectory.Location = New System.Drawing.Point(444, 61)
        Me.btn_SelectDirectory.Name = "btn_SelectDirectory"
        Me.btn_SelectDirectory.Size = New System.Drawing.Size(80, 25)
        Me.btn_SelectDirectory.TabIndex = 9
        Me.btn_SelectDirectory.Text = "参照"
        Me.btn_SelectDirectory.UseVisualStyleBackColor = True
        Me.btn_SelectDirectory.Visible = False
        '
        'lbl_Device
        '
        Me.lbl_Device.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Device.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Device.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Device.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Device.Location = New System.Drawing.Point(8, 42)
        Me.lbl_Device.Name = "lbl_Device"
        Me.lbl_Device.Size = New System.Drawing.Size(100, 20)
        Me.lbl_Device.TabIndex = 3
        Me.lbl_Device.Text = "作成媒体"
        Me.lbl_Device.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Drive
        '
        Me.lbl_Drive.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Drive.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Drive.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Drive.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Drive.Location = New System.Drawing.Point(8, 64)
        Me.lbl_Drive.Name = "lbl_Drive"
        Me.lbl_Drive.Size = New System.Drawing.Size(100, 20)
        Me.lbl_Drive.TabIndex = 5
        Me.lbl_Drive.Text = "作成ドライブ"
        Me.lbl_Drive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(109, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(333, 20)
        Me.Label3.TabIndex = 19
        '
        'btn_Merg
        '
        Me.btn_Merg.BackColor = System.Drawing.Color.Transparent
        Me.btn_Merg.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Merg.Image = Global.My.Resources.Resources.btn_down_2
        Me.btn_Merg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Merg.Location = New System.Drawing.Point(186, 191)
        Me.btn_Merg.Name = "btn_Merg"
        Me.btn_Merg.Size = New System.Drawing.Size(163, 30)
        Me.btn_Merg.TabIndex = 15
        Me.btn_Merg.Text = "送付ファイルを作成"
        Me.btn_Merg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Merg.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(432, 299)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btn_Cancel.TabIndex = 18
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'grp_Result
        '
        Me.grp_Result.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_Result.Controls.Add(Me.ied_ResultPath)
        Me.grp_Result.Controls.Add(Me.lbl_ResultCount)
        Me.grp_Result.Controls.Add(Me.lbl_Count)
        Me.grp_Result.Controls.Add(Me.lbl_ResultServiceMonth)
        Me.grp_Result.Controls.Add(Me.lbl_ServiceMonth)
        Me.grp_Result.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Result.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_Result.Location = New System.Drawing.Point(7, 225)
        Me.grp_Result.Name = "grp_Result"
        Me.grp_Result.Size = New System.Drawing.Size(530, 72)
        Me.grp_Result.TabIndex = 16
        Me.grp_Result.TabStop = False
        Me.grp_Result.Text = "送付ファイル"
        '
        'ied_ResultPath
        '
        Me.ied_ResultPath.AllowSpace = CustomControl.CustomTextBox.DataType.Free
        Me.ied_ResultPath.Canhyphen = False
        Me.ied_ResultPath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_ResultPath.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_ResultPath.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_ResultPath.Format = Nothing
        Me.ied_ResultPath.Location = New System.Drawing.Point(8, 18)
        Me.ied_ResultPath.Name = "ied_ResultPath"
        Me.ied_ResultPath.Size = New System.Drawing.Size(514, 20)
        Me.ied_ResultPath.TabIndex = 17
        '
        'lbl_ResultCount
        '
        Me.lbl_ResultCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ResultCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ResultCount.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ResultCount.ForeColor = System.Drawing.Color.Black
        Me.lbl_ResultCount.Location = New System.Drawing.Point(282, 42)
        Me.lbl_ResultCount.Name = "lbl_ResultCount"
        Me.lbl_ResultCount.Size = New System.Drawing.Size(95, 20)
        Me.lbl_ResultCount.TabIndex = 4
        Me.lbl_ResultCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Count
        '
        Me.lbl_Count.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Count.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Count.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Count.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Count.Location = New System.Drawing.Point(183, 42)
        Me.lbl_Count.Name = "lbl_Count"
        Me.lbl_Count.Size = New System.Drawing.Size(98, 20)
        Me.lbl_Count.TabIndex = 3
        Me.lbl_Count.Text = "レコード件数"
        Me.lbl_Count.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ResultServiceMonth
        '
        Me.lbl_ResultServiceMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_ResultServiceMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ResultServiceMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ResultServiceMonth.ForeColor = System.Drawing.Color.Black
        Me.lbl_ResultServiceMonth.Location = New System.Drawing.Point(84, 42)
        Me.lbl_ResultServiceMonth.Name = "lbl_ResultServiceMonth"
        Me.lbl_ResultServiceMonth.Size = New System.Drawing.Size(95, 20)
        Me.lbl_ResultServiceMonth.TabIndex = 2
        Me.lbl_ResultServiceMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ServiceMonth
        '
        Me.lbl_ServiceMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ServiceMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ServiceMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ServiceMonth.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ServiceMonth.Location = New System.Drawing.Point(8, 42)
        Me.lbl_ServiceMonth.Name = "lbl_ServiceMonth"
        Me.lbl_ServiceMonth.Size = New System.Drawing.Size(75, 20)
        Me.lbl_ServiceMonth.TabIndex = 1
        Me.lbl_ServiceMonth.Text = "請求年月"
        Me.lbl_ServiceMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_File1
        '
        Me.btn_File1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_File1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_File1.Location = New System.Drawing.Point(488, 17)
        Me.btn_File1.Name = "btn_File1"
        Me.btn_File1.Size = New System.Drawing.Size(30, 25)
        Me.btn_File1.TabIndex = 12
        Me.btn_File1.Text = "..."
        '
        'btn_File2
        '
        Me.btn_File2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_File2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_File2.Location = New System.Drawing.Point(488, 45)
        Me.btn_File2.Name = "btn_File2"
        Me.btn_File2.Size = New System.Drawing.Size(30, 25)
        Me.btn_File2.TabIndex = 14
        Me.btn_File2.Text = "..."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Lime
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "②"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp_File1
        '
        Me.grp_File1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_File1.Controls.Add(Me.ied_File2Path)
        Me.grp_File1.Controls.Add(Me.ied_File1Path)
        Me.grp_File1.Controls.Add(Me.Label2)
        Me.grp_File1.Controls.Add(Me.Label1)
        Me.grp_File1.Controls.Add(Me.btn_File2)
        Me.grp_File1.Controls.Add(Me.btn_File1)
        Me.grp_File1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_File1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_File1.Location = New System.Drawing.Point(7, 107)
        Me.grp_File1.Name = "grp_File1"
        Me.grp_File1.Size = New System.Drawing.Size(530, 78)
        Me.grp_File1.TabIndex = 10
        Me.grp_File1.TabStop = False
        Me.grp_File1.Text = "結合ファイル"
        '
        'ied_File2Path
        '
        Me.ied_File2Path.AllowSpace = CustomControl.CustomTextBox.DataType.Free
        Me.ied_File2Path.Canhyphen = False
        Me.ied_File2Path.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_File2Path.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_File2Path.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_File2Path.Format = Nothing
        Me.ied_File2Path.Location = New System.Drawing.Point(45, 48)
        Me.ied_File2Path.Name = "ied_File2Path"
        Me.ied_File2Path.Size = New System.Drawing.Size(432, 20)
        Me.ied_File2Path.TabIndex = 13
        '
        'ied_File1Path
        '
        Me.ied_File1Path.AllowSpace = CustomControl.CustomTextBox.DataType.Free
        Me.ied_File1Path.Canhyphen = False
        Me.ied_File1Path.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ied_File1Path.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ied_File1Path.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ied_File1Path.Format = Nothing
        Me.ied_File1Path.Location = New System.Drawing.Point(45, 20)
        Me.ied_File1Path.Name = "ied_File1Path"
        Me.ied_File1Path.Size = New System.Drawing.Size(432, 20)
        Me.ied_File1Path.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Lime
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "①"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SenderFileMergeForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(544, 332)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_MakeInfo)
        Me.Controls.Add(Me.btn_Merg)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.grp_Result)
        Me.Controls.Add(Me.grp_File1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SenderFileMergeForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "給付管理票用CSVファイル結合"
        Me.grp_MakeInfo.ResumeLayout(False)
        Me.grp_MakeInfo.PerformLayout()
        Me.grp_Result.ResumeLayout(False)
        Me.grp_Result.PerformLayout()
        Me.grp_File1.ResumeLayout(False)
        Me.grp_File1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_hed_JigyosyoName As System.Windows.Forms.Label
    Friend WithEvents grp_MakeInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Device As System.Windows.Forms.Label
    Friend WithEvents lbl_Drive As System.Windows.Forms.Label
    Public WithEvents btn_Merg As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents grp_Result As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_ResultCount As System.Windows.Forms.Label
    Friend WithEvents lbl_Count As System.Windows.Forms.Label
    Friend WithEvents lbl_ResultServiceMonth As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceMonth As System.Windows.Forms.Label
    Friend WithEvents btn_File1 As System.Windows.Forms.Button
    Friend WithEvents btn_File2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grp_File1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_SelectDirectory As System.Windows.Forms.Button
    Friend WithEvents rdo_Fd As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Directory As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Transmission As System.Windows.Forms.RadioButton
    Friend WithEvents icmb_Drive As CustomControl.CustomComboBox
    Friend WithEvents ied_File1Path As CustomControl.CustomTextBox
    Friend WithEvents ied_File2Path As CustomControl.CustomTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ied_MakeFilePath As CustomControl.CustomTextBox
    Friend WithEvents ied_OfficeName As CustomControl.CustomTextBox
    Friend WithEvents ied_OfficeNo As CustomControl.CustomTextBox
    Friend WithEvents ied_ResultPath As CustomControl.CustomTextBox
End Class
End Namespace
