Namespace UI.Ledger
Partial Class UserLedgerControl
    Inherits System.Windows.Forms.Form
    Implements IMenuClosingHandler

    '''<summary>
    ''' デザイナー サポートに必要なメソッドです。 
    ''' コード エディターを使用して変更しないでください。
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserLedgerControl))
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ied_ENengetsu.Location = New System.Drawing.Point(114, 64)
        Me.ied_ENengetsu.Name = "ied_ENengetsu"
        Me.ied_ENengetsu.Size = New System.Drawing.Size(193, 21)
        Me.ied_ENengetsu.TabIndex = 3
        '
        'ied_SNengetsu
        '
        Me.ied_SNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ied_SNengetsu.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.CollectionType5
        Me.ied_SNengetsu.ComboColor = System.Drawing.Color.White
        Me.ied_SNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ied_SNengetsu.Format = CustomControl.CustomDateTime.FormatType.Type1
        Me.ied_SNengetsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ied_SNengetsu.InitialDate = "20000401"
        Me.ied_SNengetsu.Location = New System.Drawing.Point(114, 40)
        Me.ied_SNengetsu.Name = "ied_SNengetsu"
        Me.ied_SNengetsu.Size = New System.Drawing.Size(193, 21)
        Me.ied_SNengetsu.TabIndex = 2
        '
        'icmb_Kyufuritsu
        '
        Me.icmb_Kyufuritsu.AllowSpace = CustomControl.CustomComboBox.DataType.Number
        Me.icmb_Kyufuritsu.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Kyufuritsu.ComFormat = "9"
        Me.icmb_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Kyufuritsu.FormattingEnabled = True
        Me.icmb_Kyufuritsu.IntegralHeight = False
        Me.icmb_Kyufuritsu.Location = New System.Drawing.Point(114, 16)
        Me.icmb_Kyufuritsu.MaxLength = 3
        Me.icmb_Kyufuritsu.Name = "icmb_Kyufuritsu"
        Me.icmb_Kyufuritsu.Size = New System.Drawing.Size(48, 21)
        Me.icmb_Kyufuritsu.SubItems = CType(resources.GetObject("icmb_Kyufuritsu.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Kyufuritsu.TabIndex = 1
        '
        'tab_p3_kaigoInfo
        '
        Me.tab_p3_kaigoInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_p3_kaigoInfo.Controls.Add(Me.btn_Down2)
        Me.tab_p3_kaigoInfo.Controls.Add(Me.btn_Up2)
        Me.tab_p3_kaigoInfo.Controls.Add(Me.btn_Delete2)
        Me.tab_p3_kaigoInfo.Controls.Add(Me.btn_GoService)
        Me.tab_p3_kaigoInfo.Controls.Add(Me.btn_BackHoken)
        Me.tab_p3_kaigoInfo.Controls.Add(Me.Label62)
        Me.tab_p3_kaigoInfo.Controls.Add(Me.spr_KaigoList)
        Me.tab_p3_kaigoInfo.Controls.Add(Me.grp_TourokuInfo)
        Me.tab_p3_kaigoInfo.Location = New System.Drawing.Point(4, 23)
        Me.tab_p3_kaigoInfo.Name = "tab_p3_kaigoInfo"
        Me.tab_p3_kaigoInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_p3_kaigoInfo.Size = New System.Drawing.Size(788, 342)
        Me.tab_p3_kaigoInfo.TabIndex = 1
        Me.tab_p3_kaigoInfo.Text = "要介護情報"
        '
        'btn_Down2
        '
        Me.btn_Down2.BackColor = System.Drawing.Color.Transparent
        Me.btn_Down2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Down2.Image = Global.My.Resources.Resources.btn_down_touroku
        Me.btn_Down2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Down2.Location = New System.Drawing.Point(41, 122)
        Me.btn_Down2.Name = "btn_Down2"
        Me.btn_Down2.Size = New System.Drawing.Size(113, 30)
        Me.btn_Down2.TabIndex = 4
        Me.btn_Down2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Down2.UseVisualStyleBackColor = False
        '
        'btn_Up2
        '
        Me.btn_Up2.BackColor = System.Drawing.Color.Transparent
        Me.btn_Up2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Up2.Image = Global.My.Resources.Resources.btn_up_syusei
        Me.btn_Up2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up2.Location = New System.Drawing.Point(170, 122)
        Me.btn_Up2.Name = "btn_Up2"
        Me.btn_Up2.Size = New System.Drawing.Size(113, 30)
        Me.btn_Up2.TabIndex = 6
        Me.btn_Up2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up2.UseVisualStyleBackColor = False
        '
        'btn_Delete2
        '
        Me.btn_Delete2.BackColor = System.Drawing.Color.Transparent
        Me.btn_Delete2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete2.Location = New System.Drawing.Point(298, 122)
        Me.btn_Delete2.Name = "btn_Delete2"
        Me.btn_Delete2.Size = New System.Drawing.Size(100, 30)
        Me.btn_Delete2.TabIndex = 7
        Me.btn_Delete2.Text = "行削除"
        Me.btn_Delete2.UseVisualStyleBackColor = False
        '
        'btn_GoService
        '
        Me.btn_GoService.BackColor = System.Drawing.Color.Transparent
        Me.btn_GoService.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_GoService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_GoService.Location = New System.Drawing.Point(259, 301)
        Me.btn_GoService.Name = "btn_GoService"
        Me.btn_GoService.Size = New System.Drawing.Size(152, 30)
        Me.btn_GoService.TabIndex = 9
        Me.btn_GoService.Text = "サービス情報へ進む"
        Me.btn_GoService.UseVisualStyleBackColor = False
        '
        'btn_BackHoken
        '
        Me.btn_BackHoken.BackColor = System.Drawing.Color.Transparent
        Me.btn_BackHoken.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_BackHoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_BackHoken.Location = New System.Drawing.Point(86, 301)
        Me.btn_BackHoken.Name = "btn_BackHoken"
        Me.btn_BackHoken.Size = New System.Drawing.Size(152, 30)
        Me.btn_BackHoken.TabIndex = 8
        Me.btn_BackHoken.Text = "保険情報へ戻る"
        Me.btn_BackHoken.UseVisualStyleBackColor = False
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label62.Location = New System.Drawing.Point(17, 165)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(112, 13)
        Me.Label62.TabIndex = 72
        Me.Label62.Text = "要介護状態一覧"
        '
        'spr_KaigoList
        '
        Me.spr_KaigoList.AllowUserToAddRows = False
        Me.spr_KaigoList.AllowUserToDeleteRows = False
        Me.spr_KaigoList.AllowUserToResizeColumns = False
        Me.spr_KaigoList.AllowUserToResizeRows = False
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_KaigoList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle22
        Me.spr_KaigoList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_KaigoList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_KaigoList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_KaigoList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.spr_KaigoList.ColumnHeadersHeight = 22
        Me.spr_KaigoList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_KaigoList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.Column17})
        Me.spr_KaigoList.EnableHeadersVisualStyles = False
        Me.spr_KaigoList.Location = New System.Drawing.Point(17, 184)
        Me.spr_KaigoList.MultiSelect = False
        Me.spr_KaigoList.Name = "spr_KaigoList"
        Me.spr_KaigoList.ReadOnly = True
        Me.spr_KaigoList.RowHeadersVisible = False
        DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_KaigoList.RowsDefaultCellStyle = DataGridViewCellStyle18
        Me.spr_KaigoList.RowTemplate.Height = 21
        Me.spr_KaigoList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_KaigoList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_KaigoList.Size = New System.Drawing.Size(383, 111)
        Me.spr_KaigoList.StandardTab = True
        Me.spr_KaigoList.TabIndex = 5
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn1.HeaderText = "認定開始年月日"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 130
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn2.HeaderText = "認定終了年月日"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 130
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn3.HeaderText = "要介護状態"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 104
        '
        'Column17
        '
        Me.Column17.HeaderText = "Column17"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column17.Visible = False
        '
        'grp_TourokuInfo
        '
        Me.grp_TourokuInfo.Controls.Add(Me.icmb_KaigoCondition)
        Me.grp_TourokuInfo.Controls.Add(Me.idt_OwariNengatsu)
        Me.grp_TourokuInfo.Controls.Add(Me.idt_HajimeNengetsu)
        Me.grp_TourokuInfo.Controls.Add(Me.lbl_StartYYmm)
        Me.grp_TourokuInfo.Controls.Add(Me.lbl_KaigoCondition)
        Me.grp_TourokuInfo.Controls.Add(Me.Label1)
        Me.grp_TourokuInfo.Location = New System.Drawing.Point(17, 9)
        Me.grp_TourokuInfo.Name = "grp_TourokuInfo"
        Me.grp_TourokuInfo.Size = New System.Drawing.Size(403, 97)
        Me.grp_TourokuInfo.TabIndex = 0
        Me.grp_TourokuInfo.TabStop = False
        '
        'icmb_KaigoCondition
        '
        Me.icmb_KaigoCondition.AllowSpace = CustomControl.CustomComboBox.DataType.Number
        Me.icmb_KaigoCondition.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_KaigoCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KaigoCondition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_KaigoCondition.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_KaigoCondition.FormattingEnabled = True
        Me.icmb_KaigoCondition.IntegralHeight = False
        Me.icmb_KaigoCondition.Location = New System.Drawing.Point(129, 20)
        Me.icmb_KaigoCondition.Name = "icmb_KaigoCondition"
        Me.icmb_KaigoCondition.Size = New System.Drawing.Size(134, 21)
        Me.icmb_KaigoCondition.SubItems = CType(resources.GetObject("icmb_KaigoCondition.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_KaigoCondition.TabIndex = 1
        '
        'idt_OwariNengatsu
        '
        Me.idt_OwariNengatsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_OwariNengatsu.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.CollectionType5
        Me.idt_OwariNengatsu.ComboColor = System.Drawing.Color.White
        Me.idt_OwariNengatsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_OwariNengatsu.Format = CustomControl.CustomDateTime.FormatType.Type2
        Me.idt_OwariNengatsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_OwariNengatsu.InitialDate = "20150430"
        Me.idt_OwariNengatsu.Location = New System.Drawing.Point(129, 64)
        Me.idt_OwariNengatsu.Name = "idt_OwariNengatsu"
        Me.idt_OwariNengatsu.Size = New System.Drawing.Size(250, 21)
        Me.idt_OwariNengatsu.TabIndex = 3
        '
        'idt_HajimeNengetsu
        '
        Me.idt_HajimeNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_HajimeNengetsu.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.CollectionType5
        Me.idt_HajimeNengetsu.ComboColor = System.Drawing.Color.White
        Me.idt_HajimeNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_HajimeNengetsu.Format = CustomControl.CustomDateTime.FormatType.Type2
        Me.idt_HajimeNengetsu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_HajimeNengetsu.InitialDate = "20130401"
        Me.idt_HajimeNengetsu.Location = New System.Drawing.Point(129, 42)
        Me.idt_HajimeNengetsu.Name = "idt_HajimeNengetsu"
        Me.idt_HajimeNengetsu.Size = New System.Drawing.Size(250, 21)
        Me.idt_HajimeNengetsu.TabIndex = 2
        '
        'lbl_StartYYmm
        '
        Me.lbl_StartYYmm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_StartYYmm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_StartYYmm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_StartYYmm.ForeColor = System.Drawing.Color.Blue
        Me.lbl_StartYYmm.Location = New System.Drawing.Point(13, 42)
        Me.lbl_StartYYmm.Name = "lbl_StartYYmm"
        Me.lbl_StartYYmm.Size = New System.Drawing.Size(115, 20)
        Me.lbl_StartYYmm.TabIndex = 14
        Me.lbl_StartYYmm.Text = "認定開始年月日"
        Me.lbl_StartYYmm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KaigoCondition
        '
        Me.lbl_KaigoCondition.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KaigoCondition.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KaigoCondition.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KaigoCondition.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KaigoCondition.Location = New System.Drawing.Point(13, 20)
        Me.lbl_KaigoCondition.Name = "lbl_KaigoCondition"
        Me.lbl_KaigoCondition.Size = New System.Drawing.Size(115, 20)
        Me.lbl_KaigoCondition.TabIndex = 15
        Me.lbl_KaigoCondition.Text = "要介護状態"
        Me.lbl_KaigoCondition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(13, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 20)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "認定終了年月日"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tab_p4_serviceInfo
        '
        Me.tab_p4_serviceInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_p4_serviceInfo.Controls.Add(Me.lbl_KeiyakuBi)
        Me.tab_p4_serviceInfo.Controls.Add(Me.lbl_SakuseiIrai)
        Me.tab_p4_serviceInfo.Controls.Add(Me.lbl_Kubun)
        Me.tab_p4_serviceInfo.Controls.Add(Me.lbl_ShienJigyosyoNo)
        Me.tab_p4_serviceInfo.Controls.Add(Me.grp_KyotakuService)
        Me.tab_p4_serviceInfo.Controls.Add(Me.btn_GoKouhi)
        Me.tab_p4_serviceInfo.Controls.Add(Me.btn_BackKaigo)
        Me.tab_p4_serviceInfo.Controls.Add(Me.grp_Daihachi)
        Me.tab_p4_serviceInfo.Controls.Add(Me.grp_Youshiki)
        Me.tab_p4_serviceInfo.Location = New System.Drawing.Point(4, 23)
        Me.tab_p4_serviceInfo.Name = "tab_p4_serviceInfo"
        Me.tab_p4_serviceInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_p4_serviceInfo.Size = New System.Drawing.Size(788, 342)
        Me.tab_p4_serviceInfo.TabIndex = 2
        Me.tab_p4_serviceInfo.Text = "サービス情報"
        '
        'lbl_KeiyakuBi
        '
        Me.lbl_KeiyakuBi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KeiyakuBi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KeiyakuBi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KeiyakuBi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KeiyakuBi.Location = New System.Drawing.Point(22, 201)
        Me.lbl_KeiyakuBi.Name = "lbl_KeiyakuBi"
        Me.lbl_KeiyakuBi.Size = New System.Drawing.Size(146, 20)
        Me.lbl_KeiyakuBi.TabIndex = 46
        Me.lbl_KeiyakuBi.Text = "利用者の契約日"
        Me.lbl_KeiyakuBi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_SakuseiIrai
        '
        Me.lbl_SakuseiIrai.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SakuseiIrai.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SakuseiIrai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SakuseiIrai.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SakuseiIrai.Location = New System.Drawing.Point(22, 179)
        Me.lbl_SakuseiIrai.Name = "lbl_SakuseiIrai"
        Me.lbl_SakuseiIrai.Size = New System.Drawing.Size(146, 20)
        Me.lbl_SakuseiIrai.TabIndex = 45
        Me.lbl_SakuseiIrai.Text = "作成依頼届出年月日"
        Me.lbl_SakuseiIrai.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kubun
        '
        Me.lbl_Kubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kubun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kubun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kubun.Location = New System.Drawing.Point(22, 135)
        Me.lbl_Kubun.Name = "lbl_Kubun"
        Me.lbl_Kubun.Size = New System.Drawing.Size(146, 20)
        Me.lbl_Kubun.TabIndex = 42
        Me.lbl_Kubun.Text = "作成区分"
        Me.lbl_Kubun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ShienJigyosyoNo
        '
        Me.lbl_ShienJigyosyoNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ShienJigyosyoNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_ShienJigyosyoNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ShienJigyosyoNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_ShienJigyosyoNo.Location = New System.Drawing.Point(22, 157)
        Me.lbl_ShienJigyosyoNo.Name = "lbl_ShienJigyosyoNo"
        Me.lbl_ShienJigyosyoNo.Size = New System.Drawing.Size(146, 20)
        Me.lbl_ShienJigyosyoNo.TabIndex = 44
        Me.lbl_ShienJigyosyoNo.Text = "支援事業所番号"
        Me.lbl_ShienJigyosyoNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_KyotakuService
        '
        Me.grp_KyotakuService.Controls.Add(Me.icmb_Jigyosyo)
        Me.grp_KyotakuService.Controls.Add(Me.icmb_KubunNo)
        Me.grp_KyotakuService.Controls.Add(Me.idt_KeiyakuBi)
        Me.grp_KyotakuService.Controls.Add(Me.idt_Nengappi)
        Me.grp_KyotakuService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_KyotakuService.Location = New System.Drawing.Point(11, 116)
        Me.grp_KyotakuService.Name = "grp_KyotakuService"
        Me.grp_KyotakuService.Size = New System.Drawing.Size(503, 114)
        Me.grp_KyotakuService.TabIndex = 10
        Me.grp_KyotakuService.TabStop = False
        Me.grp_KyotakuService.Text = "サービス計画"
        '
        'icmb_Jigyosyo
        '
        Me.icmb_Jigyosyo.AllowSpace = CustomControl.CustomComboBox.DataType.Number
        Me.icmb_Jigyosyo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_Jigyosyo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_Jigyosyo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_Jigyosyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_Jigyosyo.FormattingEnabled = True
        Me.icmb_Jigyosyo.IntegralHeight = False
        Me.icmb_Jigyosyo.Location = New System.Drawing.Point(158, 40)
        Me.icmb_Jigyosyo.Name = "icmb_Jigyosyo"
        Me.icmb_Jigyosyo.Size = New System.Drawing.Size(340, 21)
        Me.icmb_Jigyosyo.SubItems = CType(resources.GetObject("icmb_Jigyosyo.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_Jigyosyo.TabIndex = 12
        '
        'icmb_KubunNo
        '
        Me.icmb_KubunNo.AllowSpace = CustomControl.CustomComboBox.DataType.Number
        Me.icmb_KubunNo.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_KubunNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KubunNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_KubunNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_KubunNo.FormattingEnabled = True
        Me.icmb_KubunNo.IntegralHeight = False
        Me.icmb_KubunNo.Location = New System.Drawing.Point(158, 18)
        Me.icmb_KubunNo.Name = "icmb_KubunNo"
        Me.icmb_KubunNo.Size = New System.Drawing.Size(340, 21)
        Me.icmb_KubunNo.SubItems = CType(resources.GetObject("icmb_KubunNo.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_KubunNo.TabIndex = 11
        '
        'idt_KeiyakuBi
        '
        Me.idt_KeiyakuBi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_KeiyakuBi.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.CollectionType3
        Me.idt_KeiyakuBi.ComboColor = System.Drawing.Color.White
        Me.idt_KeiyakuBi.Enabled = False
        Me.idt_KeiyakuBi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_KeiyakuBi.Format = CustomControl.CustomDateTime.FormatType.Type2
        Me.idt_KeiyakuBi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_KeiyakuBi.InitialDate = ""
        Me.idt_KeiyakuBi.Location = New System.Drawing.Point(158, 84)
        Me.idt_KeiyakuBi.Name = "idt_KeiyakuBi"
        Me.idt_KeiyakuBi.Size = New System.Drawing.Size(250, 21)
        Me.idt_KeiyakuBi.TabIndex = 14
        '
        'idt_Nengappi
        '
        Me.idt_Nengappi.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_Nengappi.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.CollectionType5
        Me.idt_Nengappi.ComboColor = System.Drawing.Color.White
        Me.idt_Nengappi.Enabled = False
        Me.idt_Nengappi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_Nengappi.Format = CustomControl.CustomDateTime.FormatType.Type2
        Me.idt_Nengappi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_Nengappi.InitialDate = "19990401"
        Me.idt_Nengappi.Location = New System.Drawing.Point(158, 62)
        Me.idt_Nengappi.Name = "idt_Nengappi"
        Me.idt_Nengappi.Size = New System.Drawing.Size(250, 21)
        Me.idt_Nengappi.TabIndex = 13
        '
        'btn_GoKouhi
        '
        Me.btn_GoKouhi.BackColor = System.Drawing.Color.Transparent
        Me.btn_GoKouhi.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_GoKouhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_GoKouhi.Location = New System.Drawing.Point(259, 301)
        Me.btn_GoKouhi.Name = "btn_GoKouhi"
        Me.btn_GoKouhi.Size = New System.Drawing.Size(152, 30)
        Me.btn_GoKouhi.TabIndex = 20
        Me.btn_GoKouhi.Text = "公費情報へ進む"
        Me.btn_GoKouhi.UseVisualStyleBackColor = False
        '
        'btn_BackKaigo
        '
        Me.btn_BackKaigo.BackColor = System.Drawing.Color.Transparent
        Me.btn_BackKaigo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_BackKaigo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_BackKaigo.Location = New System.Drawing.Point(86, 301)
        Me.btn_BackKaigo.Name = "btn_BackKaigo"
        Me.btn_BackKaigo.Size = New System.Drawing.Size(152, 30)
        Me.btn_BackKaigo.TabIndex = 19
        Me.btn_BackKaigo.Text = "要介護情報へ戻る"
        Me.btn_BackKaigo.UseVisualStyleBackColor = False
        '
        'grp_Daihachi
        '
        Me.grp_Daihachi.Controls.Add(Me.lbl_Kyusochi)
        Me.grp_Daihachi.Controls.Add(Me.grp_NyusyosyaGroup)
        Me.grp_Daihachi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Daihachi.Location = New System.Drawing.Point(11, 236)
        Me.grp_Daihachi.Name = "grp_Daihachi"
        Me.grp_Daihachi.Size = New System.Drawing.Size(292, 49)
        Me.grp_Daihachi.TabIndex = 15
        Me.grp_Daihachi.TabStop = False
        Me.grp_Daihachi.Text = "様式第八"
        '
        'lbl_Kyusochi
        '
        Me.lbl_Kyusochi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kyusochi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kyusochi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kyusochi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kyusochi.Location = New System.Drawing.Point(11, 19)
        Me.lbl_Kyusochi.Name = "lbl_Kyusochi"
        Me.lbl_Kyusochi.Size = New System.Drawing.Size(146, 20)
        Me.lbl_Kyusochi.TabIndex = 42
        Me.lbl_Kyusochi.Text = "旧措置入所者"
        Me.lbl_Kyusochi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_NyusyosyaGroup
        '
        Me.grp_NyusyosyaGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_NyusyosyaGroup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grp_NyusyosyaGroup.Controls.Add(Me.rdo_Tokurei)
        Me.grp_NyusyosyaGroup.Controls.Add(Me.rdo_Nothin)
        Me.grp_NyusyosyaGroup.Enabled = False
        Me.grp_NyusyosyaGroup.Location = New System.Drawing.Point(159, 19)
        Me.grp_NyusyosyaGroup.Name = "grp_NyusyosyaGroup"
        Me.grp_NyusyosyaGroup.Size = New System.Drawing.Size(127, 20)
        Me.grp_NyusyosyaGroup.TabIndex = 16
        '
        'rdo_Tokurei
        '
        Me.rdo_Tokurei.AutoSize = True
        Me.rdo_Tokurei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Tokurei.Location = New System.Drawing.Point(62, -1)
        Me.rdo_Tokurei.Name = "rdo_Tokurei"
        Me.rdo_Tokurei.Size = New System.Drawing.Size(59, 18)
        Me.rdo_Tokurei.TabIndex = 18
        Me.rdo_Tokurei.Text = "特例"
        Me.rdo_Tokurei.UseVisualStyleBackColor = True
        '
        'rdo_Nothin
        '
        Me.rdo_Nothin.AutoSize = True
        Me.rdo_Nothin.Checked = True
        Me.rdo_Nothin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_Nothin.Location = New System.Drawing.Point(3, -1)
        Me.rdo_Nothin.Name = "rdo_Nothin"
        Me.rdo_Nothin.Size = New System.Drawing.Size(59, 18)
        Me.rdo_Nothin.TabIndex = 17
        Me.rdo_Nothin.TabStop = True
        Me.rdo_Nothin.Text = "なし"
        Me.rdo_Nothin.UseVisualStyleBackColor = True
        '
        'grp_Youshiki
        '
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki10)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki9)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki6)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki8)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki5)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki4)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki2)
        Me.grp_Youshiki.Controls.Add(Me.chk_Yoshiki3)
        Me.grp_Youshiki.Controls.Add(Me.chk_KyufuKanrihyo)
        Me.grp_Youshiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_Youshiki.Location = New System.Drawing.Point(11, 11)
        Me.grp_Youshiki.Name = "grp_Youshiki"
        Me.grp_Youshiki.Size = New System.Drawing.Size(503, 99)
        Me.grp_Youshiki.TabIndex = 0
        Me.grp_Youshiki.TabStop = False
        Me.grp_Youshiki.Text = "対象様式"
        '
        'chk_Yoshiki10
        '
        Me.chk_Yoshiki10.AutoSize = True
        Me.chk_Yoshiki10.Location = New System.Drawing.Point(397, 72)
        Me.chk_Yoshiki10.Name = "chk_Yoshiki10"
        Me.chk_Yoshiki10.Size = New System.Drawing.Size(82, 17)
        Me.chk_Yoshiki10.TabIndex = 9
        Me.chk_Yoshiki10.Text = "様式第十"
        Me.chk_Yoshiki10.UseVisualStyleBackColor = True
        '
        'chk_Yoshiki9
        '
        Me.chk_Yoshiki9.AutoSize = True
        Me.chk_Yoshiki9.Location = New System.Drawing.Point(272, 72)
        Me.chk_Yoshiki9.Name = "chk_Yoshiki9"
        Me.chk_Yoshiki9.Size = New System.Drawing.Size(82, 17)
        Me.chk_Yoshiki9.TabIndex = 8
        Me.chk_Yoshiki9.Text = "様式第九"
        Me.chk_Yoshiki9.UseVisualStyleBackColor = True
        '
        'chk_Yoshiki6
        '
        Me.chk_Yoshiki6.AutoSize = True
        Me.chk_Yoshiki6.Location = New System.Drawing.Point(20, 72)
        Me.chk_Yoshiki6.Name = "chk_Yoshiki6"
        Me.chk_Yoshiki6.Size = New System.Drawing.Size(82, 17)
        Me.chk_Yoshiki6.TabIndex = 6
        Me.chk_Yoshiki6.Text = "様式第六"
        Me.chk_Yoshiki6.UseVisualStyleBackColor = True
        '
        'chk_Yoshiki8
        '
        Me.chk_Yoshiki8.AutoSize = True
        Me.chk_Yoshiki8.Location = New System.Drawing.Point(146, 72)
        Me.chk_Yoshiki8.Name = "chk_Yoshiki8"
        Me.chk_Yoshiki8.Size = New System.Drawing.Size(82, 17)
        Me.chk_Yoshiki8.TabIndex = 7
        Me.chk_Yoshiki8.Text = "様式第八"
        Me.chk_Yoshiki8.UseVisualStyleBackColor = True
        '
        'chk_Yoshiki5
        '
        Me.chk_Yoshiki5.AutoSize = True
        Me.chk_Yoshiki5.Location = New System.Drawing.Point(397, 45)
        Me.chk_Yoshiki5.Name = "chk_Yoshiki5"
        Me.chk_Yoshiki5.Size = New System.Drawing.Size(82, 17)
        Me.chk_Yoshiki5.TabIndex = 5
        Me.chk_Yoshiki5.Text = "様式第五"
        Me.chk_Yoshiki5.UseVisualStyleBackColor = True
        '
        'chk_Yoshiki4
        '
        Me.chk_Yoshiki4.AutoSize = True
        Me.chk_Yoshiki4.Location = New System.Drawing.Point(272, 45)
        Me.chk_Yoshiki4.Name = "chk_Yoshiki4"
        Me.chk_Yoshiki4.Size = New System.Drawing.Size(82, 17)
        Me.chk_Yoshiki4.TabIndex = 4
        Me.chk_Yoshiki4.Text = "様式第四"
        Me.chk_Yoshiki4.UseVisualStyleBackColor = True
        '
        'chk_Yoshiki2
        '
        Me.chk_Yoshiki2.AutoSize = True
        Me.chk_Yoshiki2.Location = New System.Drawing.Point(20, 45)
        Me.chk_Yoshiki2.Name = "chk_Yoshiki2"
        Me.chk_Yoshiki2.Size = New System.Drawing.Size(82, 17)
        Me.chk_Yoshiki2.TabIndex = 2
        Me.chk_Yoshiki2.Text = "様式第二"
        Me.chk_Yoshiki2.UseVisualStyleBackColor = True
        '
        'chk_Yoshiki3
        '
        Me.chk_Yoshiki3.AutoSize = True
        Me.chk_Yoshiki3.Location = New System.Drawing.Point(146, 45)
        Me.chk_Yoshiki3.Name = "chk_Yoshiki3"
        Me.chk_Yoshiki3.Size = New System.Drawing.Size(82, 17)
        Me.chk_Yoshiki3.TabIndex = 3
        Me.chk_Yoshiki3.Text = "様式第三"
        Me.chk_Yoshiki3.UseVisualStyleBackColor = True
        '
        'chk_KyufuKanrihyo
        '
        Me.chk_KyufuKanrihyo.AutoSize = True
        Me.chk_KyufuKanrihyo.Location = New System.Drawing.Point(20, 19)
        Me.chk_KyufuKanrihyo.Name = "chk_KyufuKanrihyo"
        Me.chk_KyufuKanrihyo.Size = New System.Drawing.Size(96, 17)
        Me.chk_KyufuKanrihyo.TabIndex = 1
        Me.chk_KyufuKanrihyo.Text = "給付管理票"
        Me.chk_KyufuKanrihyo.UseVisualStyleBackColor = True
        '
        'tab_p2_kouhiInfo
        '
        Me.tab_p2_kouhiInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.tab_p2_kouhiInfo.Controls.Add(Me.btn_Down3)
        Me.tab_p2_kouhiInfo.Controls.Add(Me.btn_Up3)
        Me.tab_p2_kouhiInfo.Controls.Add(Me.btn_Delete3)
        Me.tab_p2_kouhiInfo.Controls.Add(Me.Label87)
        Me.tab_p2_kouhiInfo.Controls.Add(Me.btn_GoFutan)
        Me.tab_p2_kouhiInfo.Controls.Add(Me.btn_BackService)
        Me.tab_p2_kouhiInfo.Controls.Add(Me.Label84)
        Me.tab_p2_kouhiInfo.Controls.Add(Me.spr_KouhiList)
        Me.tab_p2_kouhiInfo.Controls.Add(Me.grp_Kohi)
        Me.tab_p2_kouhiInfo.Location = New System.Drawing.Point(4, 23)
        Me.tab_p2_kouhiInfo.Name = "tab_p2_kouhiInfo"
        Me.tab_p2_kouhiInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_p2_kouhiInfo.Size = New System.Drawing.Size(788, 342)
        Me.tab_p2_kouhiInfo.TabIndex = 3
        Me.tab_p2_kouhiInfo.Text = "公費情報"
        '
        'btn_Down3
        '
        Me.btn_Down3.BackColor = System.Drawing.Color.Transparent
        Me.btn_Down3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Down3.Image = Global.My.Resources.Resources.btn_down_touroku
        Me.btn_Down3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Down3.Location = New System.Drawing.Point(148, 137)
        Me.btn_Down3.Name = "btn_Down3"
        Me.btn_Down3.Size = New System.Drawing.Size(113, 30)
        Me.btn_Down3.TabIndex = 8
        Me.btn_Down3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Down3.UseVisualStyleBackColor = False
        '
        'btn_Up3
        '
        Me.btn_Up3.BackColor = System.Drawing.Color.Transparent
        Me.btn_Up3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Up3.Image = Global.My.Resources.Resources.btn_up_syusei
        Me.btn_Up3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up3.Location = New System.Drawing.Point(277, 137)
        Me.btn_Up3.Name = "btn_Up3"
        Me.btn_Up3.Size = New System.Drawing.Size(113, 30)
        Me.btn_Up3.TabIndex = 10
        Me.btn_Up3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Up3.UseVisualStyleBackColor = False
        '
        'btn_Delete3
        '
        Me.btn_Delete3.BackColor = System.Drawing.Color.Transparent
        Me.btn_Delete3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete3.Location = New System.Drawing.Point(448, 137)
        Me.btn_Delete3.Name = "btn_Delete3"
        Me.btn_Delete3.Size = New System.Drawing.Size(100, 30)
        Me.btn_Delete3.TabIndex = 11
        Me.btn_Delete3.Text = "行削除"
        Me.btn_Delete3.UseVisualStyleBackColor = False
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.Label87.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label87.Location = New System.Drawing.Point(589, 76)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(21, 13)
        Me.Label87.TabIndex = 112
        Me.Label87.Text = "％"
        '
        'btn_GoFutan
        '
        Me.btn_GoFutan.BackColor = System.Drawing.Color.Transparent
        Me.btn_GoFutan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_GoFutan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_GoFutan.Location = New System.Drawing.Point(259, 301)
        Me.btn_GoFutan.Name = "btn_GoFutan"
        Me.btn_GoFutan.Size = New System.Drawing.Size(170, 30)
        Me.btn_GoFutan.TabIndex = 13
        Me.btn_GoFutan.Text = "負担限度額情報へ進む"
        Me.btn_GoFutan.UseVisualStyleBackColor = False
        '
        'btn_BackService
        '
        Me.btn_BackService.BackColor = System.Drawing.Color.Transparent
        Me.btn_BackService.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_BackService.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_BackService.Location = New System.Drawing.Point(86, 301)
        Me.btn_BackService.Name = "btn_BackService"
        Me.btn_BackService.Size = New System.Drawing.Size(152, 30)
        Me.btn_BackService.TabIndex = 12
        Me.btn_BackService.Text = "サービス情報へ戻る"
        Me.btn_BackService.UseVisualStyleBackColor = False
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label84.Location = New System.Drawing.Point(17, 167)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(97, 13)
        Me.Label84.TabIndex = 99
        Me.Label84.Text = "公費情報一覧"
        '
        'spr_KouhiList
        '
        Me.spr_KouhiList.AllowUserToAddRows = False
        Me.spr_KouhiList.AllowUserToDeleteRows = False
        Me.spr_KouhiList.AllowUserToResizeColumns = False
        Me.spr_KouhiList.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.spr_KouhiList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.spr_KouhiList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.spr_KouhiList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spr_KouhiList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.spr_KouhiList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.spr_KouhiList.ColumnHeadersHeight = 22
        Me.spr_KouhiList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.spr_KouhiList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.Column12, Me.Column13, Me.Column4, Me.Column5, Me.Column16})
        Me.spr_KouhiList.EnableHeadersVisualStyles = False
        Me.spr_KouhiList.Location = New System.Drawing.Point(17, 186)
        Me.spr_KouhiList.MultiSelect = False
        Me.spr_KouhiList.Name = "spr_KouhiList"
        Me.spr_KouhiList.ReadOnly = True
        Me.spr_KouhiList.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.spr_KouhiList.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.spr_KouhiList.RowTemplate.Height = 21
        Me.spr_KouhiList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.spr_KouhiList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.spr_KouhiList.Size = New System.Drawing.Size(755, 111)
        Me.spr_KouhiList.StandardTab = True
        Me.spr_KouhiList.TabIndex = 9
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn4.HeaderText = "法別"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn5.HeaderText = "適用開始年月"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 120
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn6.HeaderText = "適用終了年月"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 120
        '
        'Column12
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column12.HeaderText = "公費負担者番号"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 120
        '
        'Column13
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column13.HeaderText = "公費受給者番号"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 120
        '
        'Column4
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column4.HeaderText = "給付率"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 70
        '
        'Column5
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column5.HeaderText = "本人負担額"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 116
        '
        'Column16
        '
        Me.Column16.HeaderText = "Column16"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.Visible = False
        '
        'grp_Kohi
        '
        Me.grp_Kohi.Controls.Add(Me.lbl_Kyufuritsu2)
        Me.grp_Kohi.Controls.Add(Me.inm_HonninFutangaku)
        Me.grp_Kohi.Controls.Add(Me.lbl_Honnin)
        Me.grp_Kohi.Controls.Add(Me.lbl_Kyufuritsu)
        Me.grp_Kohi.Controls.Add(Me.lbl_Jukyusya)
        Me.grp_Kohi.Controls.Add(Me.lbl_Futansya)
        Me.grp_Kohi.Controls.Add(Me.lbl_SNengetsu)
        Me.grp_Kohi.Controls.Add(Me.lbl_KouhiKind)
        Me.grp_Kohi.Controls.Add(Me.lbl_SyuryoNengetsu)
        Me.grp_Kohi.Controls.Add(Me.ied_JukyusyaNo)
        Me.grp_Kohi.Controls.Add(Me.ied_FutansyaNo)
        Me.grp_Kohi.Controls.Add(Me.icmb_Select)
        Me.grp_Kohi.Controls.Add(Me.idt_EToshitsuki)
        Me.grp_Kohi.Controls.Add(Me.idt_SToshitsuki)
        Me.grp_Kohi.Location = New System.Drawing.Point(17, 10)
        Me.grp_Kohi.Name = "grp_Kohi"
        Me.grp_Kohi.Size = New System.Drawing.Size(755, 116)
        Me.grp_Kohi.TabIndex = 0
        Me.grp_Kohi.TabStop = False
        '
        'lbl_Kyufuritsu2
        '
        Me.lbl_Kyufuritsu2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lbl_Kyufuritsu2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_Kyufuritsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kyufuritsu2.ForeColor = System.Drawing.Color.Black
        Me.lbl_Kyufuritsu2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.lbl_Kyufuritsu2.IsHyouji = True
        Me.lbl_Kyufuritsu2.Location = New System.Drawing.Point(532, 64)
        Me.lbl_Kyufuritsu2.MaxLength = 4
        Me.lbl_Kyufuritsu2.Name = "lbl_Kyufuritsu2"
        Me.lbl_Kyufuritsu2.NegativeColor = System.Drawing.Color.Black
        Me.lbl_Kyufuritsu2.Size = New System.Drawing.Size(36, 20)
        Me.lbl_Kyufuritsu2.TabIndex = 6
        Me.lbl_Kyufuritsu2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lbl_Kyufuritsu2.UseNegativeColor = True
        Me.lbl_Kyufuritsu2.ValueSign = CustomControl.CustomNumber.DataType.Number
        '
        'inm_HonninFutangaku
        '
        Me.inm_HonninFutangaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_HonninFutangaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_HonninFutangaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.inm_HonninFutangaku.ForeColor = System.Drawing.Color.Black
        Me.inm_HonninFutangaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_HonninFutangaku.IsHyouji = True
        Me.inm_HonninFutangaku.Location = New System.Drawing.Point(531, 86)
        Me.inm_HonninFutangaku.MaxLength = 6
        Me.inm_HonninFutangaku.Name = "inm_HonninFutangaku"
        Me.inm_HonninFutangaku.NegativeColor = System.Drawing.Color.Black
        Me.inm_HonninFutangaku.Size = New System.Drawing.Size(60, 20)
        Me.inm_HonninFutangaku.TabIndex = 7
        Me.inm_HonninFutangaku.Text = "0"
        Me.inm_HonninFutangaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_HonninFutangaku.UseNegativeColor = True
        Me.inm_HonninFutangaku.ValueSign = CustomControl.CustomNumber.DataType.Number
        '
        'lbl_Honnin
        '
        Me.lbl_Honnin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Honnin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Honnin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Honnin.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Honnin.Location = New System.Drawing.Point(416, 86)
        Me.lbl_Honnin.Name = "lbl_Honnin"
        Me.lbl_Honnin.Size = New System.Drawing.Size(115, 20)
        Me.lbl_Honnin.TabIndex = 111
        Me.lbl_Honnin.Text = "本人負担額"
        Me.lbl_Honnin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kyufuritsu
        '
        Me.lbl_Kyufuritsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kyufuritsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kyufuritsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Kyufuritsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kyufuritsu.Location = New System.Drawing.Point(416, 64)
        Me.lbl_Kyufuritsu.Name = "lbl_Kyufuritsu"
        Me.lbl_Kyufuritsu.Size = New System.Drawing.Size(115, 20)
        Me.lbl_Kyufuritsu.TabIndex = 110
        Me.lbl_Kyufuritsu.Text = "給付率"
        Me.lbl_Kyufuritsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Jukyusya
        '
        Me.lbl_Jukyusya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Jukyusya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Jukyusya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Jukyusya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Jukyusya.Location = New System.Drawing.Point(416, 38)
        Me.lbl_Jukyusya.Name = "lbl_Jukyusya"
        Me.lbl_Jukyusya.Size = New System.Drawing.Size(115, 20)
        Me.lbl_Jukyusya.TabIndex = 109
        Me.lbl_Jukyusya.Text = "公費受給者番号"
        Me.lbl_Jukyusya.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Futansya
        '
        Me.lbl_Futansya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Futansya.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Futansya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Futansya.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Futansya.Location = New System.Drawing.Point(416, 16)
        Me.lbl_Futansya.Name = "lbl_Futansya"
        Me.lbl_Futansya.Size = New System.Drawing.Size(115, 20)
    End Sub

End Class
End Namespace
