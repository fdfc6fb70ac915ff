Namespace UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OfficePrintForm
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
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken = New System.Windows.Forms.GroupBox()
        Me.idt_TaisyoNengetu = New CustomControl.CustomDateTime()
        Me.lbl_JigyosyoName = New System.Windows.Forms.Label()
        Me.lbl_hed_JigyosyoNo = New System.Windows.Forms.Label()
        Me.lbl_JigyosyoNo = New System.Windows.Forms.Label()
        Me.lbl_hed_TaisyoNengetu = New System.Windows.Forms.Label()
        Me.lbl_hed_JigyosyoName = New System.Windows.Forms.Label()
        Me.lbl_DummyJigyosyoName = New System.Windows.Forms.Label()
        Me.rdo_JigyosyoDaityo = New System.Windows.Forms.RadioButton()
        Me.rdo_JigyosyoServiceDaityo = New System.Windows.Forms.RadioButton()
        Me.grp_InsatuTaisyo = New System.Windows.Forms.GroupBox()
        Me.rdo_JigyosyoCareManagerDaityo = New System.Windows.Forms.RadioButton()
        Me.btn_Return = New System.Windows.Forms.Button()
        Me.btn_Print = New System.Windows.Forms.Button()
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.SuspendLayout()
        Me.grp_InsatuTaisyo.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken
        '
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.idt_TaisyoNengetu)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_JigyosyoName)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_hed_JigyosyoNo)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_JigyosyoNo)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_hed_TaisyoNengetu)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_hed_JigyosyoName)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Controls.Add(Me.lbl_DummyJigyosyoName)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Location = New System.Drawing.Point(13, 105)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Name = "grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken"
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Size = New System.Drawing.Size(350, 94)
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.TabIndex = 4
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.TabStop = False
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.Text = "事業所サービス台帳対象絞り込み条件"
        '
        'idt_TaisyoNengetu
        '
        Me.idt_TaisyoNengetu.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.idt_TaisyoNengetu.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.YEARMONTH
        Me.idt_TaisyoNengetu.ComboColor = System.Drawing.Color.White
        Me.idt_TaisyoNengetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.idt_TaisyoNengetu.Format = CustomControl.CustomDateTime.FormatType.GGYY年MM月
        Me.idt_TaisyoNengetu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.idt_TaisyoNengetu.InitialDate = "20051001"
        Me.idt_TaisyoNengetu.Location = New System.Drawing.Point(100, 60)
        Me.idt_TaisyoNengetu.Name = "idt_TaisyoNengetu"
        Me.idt_TaisyoNengetu.Size = New System.Drawing.Size(193, 21)
        Me.idt_TaisyoNengetu.TabIndex = 4
        '
        'lbl_JigyosyoName
        '
        Me.lbl_JigyosyoName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_JigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_JigyosyoName.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_JigyosyoName.Location = New System.Drawing.Point(102, 43)
        Me.lbl_JigyosyoName.Name = "lbl_JigyosyoName"
        Me.lbl_JigyosyoName.Size = New System.Drawing.Size(226, 15)
        Me.lbl_JigyosyoName.TabIndex = 0
        Me.lbl_JigyosyoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_hed_JigyosyoNo
        '
        Me.lbl_hed_JigyosyoNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_hed_JigyosyoNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_hed_JigyosyoNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_hed_JigyosyoNo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_hed_JigyosyoNo.Location = New System.Drawing.Point(16, 20)
        Me.lbl_hed_JigyosyoNo.Name = "lbl_hed_JigyosyoNo"
        Me.lbl_hed_JigyosyoNo.Size = New System.Drawing.Size(82, 20)
        Me.lbl_hed_JigyosyoNo.TabIndex = 0
        Me.lbl_hed_JigyosyoNo.Text = "事業所番号"
        Me.lbl_hed_JigyosyoNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_JigyosyoNo
        '
        Me.lbl_JigyosyoNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_JigyosyoNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_JigyosyoNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_JigyosyoNo.Location = New System.Drawing.Point(100, 20)
        Me.lbl_JigyosyoNo.Name = "lbl_JigyosyoNo"
        Me.lbl_JigyosyoNo.Size = New System.Drawing.Size(80, 20)
        Me.lbl_JigyosyoNo.TabIndex = 0
        Me.lbl_JigyosyoNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_hed_TaisyoNengetu
        '
        Me.lbl_hed_TaisyoNengetu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_hed_TaisyoNengetu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_hed_TaisyoNengetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_hed_TaisyoNengetu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_hed_TaisyoNengetu.Location = New System.Drawing.Point(16, 60)
        Me.lbl_hed_TaisyoNengetu.Name = "lbl_hed_TaisyoNengetu"
        Me.lbl_hed_TaisyoNengetu.Size = New System.Drawing.Size(82, 20)
        Me.lbl_hed_TaisyoNengetu.TabIndex = 4
        Me.lbl_hed_TaisyoNengetu.Text = "対象年月"
        Me.lbl_hed_TaisyoNengetu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_hed_JigyosyoName
        '
        Me.lbl_hed_JigyosyoName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_hed_JigyosyoName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_hed_JigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_hed_JigyosyoName.ForeColor = System.Drawing.Color.Blue
        Me.lbl_hed_JigyosyoName.Location = New System.Drawing.Point(16, 40)
        Me.lbl_hed_JigyosyoName.Name = "lbl_hed_JigyosyoName"
        Me.lbl_hed_JigyosyoName.Size = New System.Drawing.Size(82, 20)
        Me.lbl_hed_JigyosyoName.TabIndex = 2
        Me.lbl_hed_JigyosyoName.Text = "事業所名称"
        Me.lbl_hed_JigyosyoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_DummyJigyosyoName
        '
        Me.lbl_DummyJigyosyoName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_DummyJigyosyoName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_DummyJigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_DummyJigyosyoName.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_DummyJigyosyoName.Location = New System.Drawing.Point(100, 40)
        Me.lbl_DummyJigyosyoName.Name = "lbl_DummyJigyosyoName"
        Me.lbl_DummyJigyosyoName.Size = New System.Drawing.Size(230, 20)
        Me.lbl_DummyJigyosyoName.TabIndex = 5
        Me.lbl_DummyJigyosyoName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo_JigyosyoDaityo
        '
        Me.rdo_JigyosyoDaityo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_JigyosyoDaityo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_JigyosyoDaityo.Location = New System.Drawing.Point(46, 16)
        Me.rdo_JigyosyoDaityo.Name = "rdo_JigyosyoDaityo"
        Me.rdo_JigyosyoDaityo.Size = New System.Drawing.Size(100, 20)
        Me.rdo_JigyosyoDaityo.TabIndex = 1
        Me.rdo_JigyosyoDaityo.Text = "事業所台帳"
        '
        'rdo_JigyosyoServiceDaityo
        '
        Me.rdo_JigyosyoServiceDaityo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_JigyosyoServiceDaityo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_JigyosyoServiceDaityo.Location = New System.Drawing.Point(46, 38)
        Me.rdo_JigyosyoServiceDaityo.Name = "rdo_JigyosyoServiceDaityo"
        Me.rdo_JigyosyoServiceDaityo.Size = New System.Drawing.Size(159, 20)
        Me.rdo_JigyosyoServiceDaityo.TabIndex = 2
        Me.rdo_JigyosyoServiceDaityo.Text = "事業所サービス台帳"
        '
        'grp_InsatuTaisyo
        '
        Me.grp_InsatuTaisyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.grp_InsatuTaisyo.Controls.Add(Me.rdo_JigyosyoCareManagerDaityo)
        Me.grp_InsatuTaisyo.Controls.Add(Me.rdo_JigyosyoServiceDaityo)
        Me.grp_InsatuTaisyo.Controls.Add(Me.rdo_JigyosyoDaityo)
        Me.grp_InsatuTaisyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grp_InsatuTaisyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grp_InsatuTaisyo.Location = New System.Drawing.Point(13, 6)
        Me.grp_InsatuTaisyo.Name = "grp_InsatuTaisyo"
        Me.grp_InsatuTaisyo.Size = New System.Drawing.Size(350, 86)
        Me.grp_InsatuTaisyo.TabIndex = 1
        Me.grp_InsatuTaisyo.TabStop = False
        Me.grp_InsatuTaisyo.Text = "印刷対象"
        '
        'rdo_JigyosyoCareManagerDaityo
        '
        Me.rdo_JigyosyoCareManagerDaityo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rdo_JigyosyoCareManagerDaityo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.rdo_JigyosyoCareManagerDaityo.Location = New System.Drawing.Point(46, 60)
        Me.rdo_JigyosyoCareManagerDaityo.Name = "rdo_JigyosyoCareManagerDaityo"
        Me.rdo_JigyosyoCareManagerDaityo.Size = New System.Drawing.Size(196, 20)
        Me.rdo_JigyosyoCareManagerDaityo.TabIndex = 3
        Me.rdo_JigyosyoCareManagerDaityo.Text = "事業所ケアマネジャー台帳"
        '
        'btn_Return
        '
        Me.btn_Return.BackColor = System.Drawing.Color.Transparent
        Me.btn_Return.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Return.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_Return.Location = New System.Drawing.Point(263, 208)
        Me.btn_Return.Name = "btn_Return"
        Me.btn_Return.Size = New System.Drawing.Size(100, 30)
        Me.btn_Return.TabIndex = 8
        Me.btn_Return.Text = "戻る"
        Me.btn_Return.UseVisualStyleBackColor = False
        '
        'btn_Print
        '
        Me.btn_Print.BackColor = System.Drawing.Color.Transparent
        Me.btn_Print.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Print.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_Print.Location = New System.Drawing.Point(155, 207)
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(100, 30)
        Me.btn_Print.TabIndex = 7
        Me.btn_Print.Text = "印刷"
        Me.btn_Print.UseVisualStyleBackColor = False
        '
        'OfficePrintForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(376, 246)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken)
        Me.Controls.Add(Me.grp_InsatuTaisyo)
        Me.Controls.Add(Me.btn_Return)
        Me.Controls.Add(Me.btn_Print)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OfficePrintForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷"
        Me.grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken.ResumeLayout(False)
        Me.grp_InsatuTaisyo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_JigyosyoServiceDaityoTaisyoSiborikomiZyoken As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_JigyosyoName As System.Windows.Forms.Label
    Friend WithEvents lbl_hed_JigyosyoNo As System.Windows.Forms.Label
    Friend WithEvents lbl_JigyosyoNo As System.Windows.Forms.Label
    Friend WithEvents lbl_hed_TaisyoNengetu As System.Windows.Forms.Label
    Friend WithEvents lbl_hed_JigyosyoName As System.Windows.Forms.Label
    Friend WithEvents rdo_JigyosyoDaityo As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_JigyosyoServiceDaityo As System.Windows.Forms.RadioButton
    Friend WithEvents grp_InsatuTaisyo As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_JigyosyoCareManagerDaityo As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Return As System.Windows.Forms.Button
    Friend WithEvents btn_Print As System.Windows.Forms.Button
    Friend WithEvents idt_TaisyoNengetu As CustomControl.CustomDateTime
    Friend WithEvents lbl_DummyJigyosyoName As System.Windows.Forms.Label
End Class
End Namespace
