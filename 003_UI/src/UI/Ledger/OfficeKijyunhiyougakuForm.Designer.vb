Namespace UI.Ledger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OfficeKijyunhiyougakuForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OfficeKijyunhiyougakuForm))
        Me.btn_Kakutei = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.grp_KijunHiyougaku = New System.Windows.Forms.GroupBox()
        Me.lbl_SyokujiKyojuhi_Kijun = New System.Windows.Forms.Label()
        Me.lbl_Tasyoshitsu_Kijun = New System.Windows.Forms.Label()
        Me.lbl_KoshitsuJunKoshitsu_Kijun = New System.Windows.Forms.Label()
        Me.lbl_UnitKoshitsu_Kijun = New System.Windows.Forms.Label()
        Me.lbl_Syokuhi_Kijun = New System.Windows.Forms.Label()
        Me.lbl_UnitJunKositsu_Kijun = New System.Windows.Forms.Label()
        Me.lbl_Kijun = New System.Windows.Forms.Label()
        Me.lbl_KijyunSentaku = New System.Windows.Forms.Label()
        Me.icmb_KijungakuKikan = New CustomControl.CustomComboBox()
        Me.grp_JgySyokuhi = New System.Windows.Forms.GroupBox()
        Me.inm_Tasyoshitsugaku = New CustomControl.CustomNumber()
        Me.inm_JuuraigataKoshitsugaku = New CustomControl.CustomNumber()
        Me.inm_UnitJunKoshitsugaku = New CustomControl.CustomNumber()
        Me.inm_UnitKoshitsugaku = New CustomControl.CustomNumber()
        Me.inm_Syokuhigaku = New CustomControl.CustomNumber()
        Me.lbl_Hiyou = New System.Windows.Forms.Label()
        Me.lbl_SyokujiKyojuhi = New System.Windows.Forms.Label()
        Me.lbl_Tasyoshitsu = New System.Windows.Forms.Label()
        Me.lbl_KoshitsuJunKoshitsu = New System.Windows.Forms.Label()
        Me.lbl_UnitKoshitsu = New System.Windows.Forms.Label()
        Me.lbl_Syokuhi = New System.Windows.Forms.Label()
        Me.lbl_UnitJunKositsu = New System.Windows.Forms.Label()
        Me.btn_Copy = New System.Windows.Forms.Button()
        Me.inm_SyokuhiKijungaku = New CustomControl.CustomNumber()
        Me.inm_UnitKoshitsuKijungaku = New CustomControl.CustomNumber()
        Me.inm_UnitJunKoshitsuKijungaku = New CustomControl.CustomNumber()
        Me.inm_JuuraigataKoshitsuKijungaku = New CustomControl.CustomNumber()
        Me.inm_TasyoshitsuKijungaku = New CustomControl.CustomNumber()
        Me.inm_Tasyoshitsukoujyogaku = New CustomControl.CustomNumber()
        Me.lbl_Tasyoshitsukoujyo = New System.Windows.Forms.Label()
        Me.lbl_Tasyoshitsukoujyo_Kijun = New System.Windows.Forms.Label()
        Me.inm_TasyoshitsukoujyoKijungaku = New CustomControl.CustomNumber()
        Me.grp_KijunHiyougaku.SuspendLayout()
        Me.grp_JgySyokuhi.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Kakutei
        '
        Me.btn_Kakutei.BackColor = System.Drawing.Color.Transparent
        Me.btn_Kakutei.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Kakutei.Location = New System.Drawing.Point(177, 228)
        Me.btn_Kakutei.Name = "btn_Kakutei"
        Me.btn_Kakutei.Size = New System.Drawing.Size(100, 30)
        Me.btn_Kakutei.TabIndex = 9
        Me.btn_Kakutei.Text = "確定"
        Me.btn_Kakutei.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Location = New System.Drawing.Point(308, 228)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 30)
        Me.btn_Cancel.TabIndex = 10
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'grp_KijunHiyougaku
        '
        Me.grp_KijunHiyougaku.Controls.Add(Me.lbl_Tasyoshitsukoujyo_Kijun)
        Me.grp_KijunHiyougaku.Controls.Add(Me.lbl_SyokujiKyojuhi_Kijun)
        Me.grp_KijunHiyougaku.Controls.Add(Me.lbl_Tasyoshitsu_Kijun)
        Me.grp_KijunHiyougaku.Controls.Add(Me.lbl_KoshitsuJunKoshitsu_Kijun)
        Me.grp_KijunHiyougaku.Controls.Add(Me.lbl_UnitKoshitsu_Kijun)
        Me.grp_KijunHiyougaku.Controls.Add(Me.lbl_Syokuhi_Kijun)
        Me.grp_KijunHiyougaku.Controls.Add(Me.lbl_UnitJunKositsu_Kijun)
        Me.grp_KijunHiyougaku.Controls.Add(Me.lbl_Kijun)
        Me.grp_KijunHiyougaku.Controls.Add(Me.lbl_KijyunSentaku)
        Me.grp_KijunHiyougaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_KijunHiyougaku.Location = New System.Drawing.Point(360, 12)
        Me.grp_KijunHiyougaku.Name = "grp_KijunHiyougaku"
        Me.grp_KijunHiyougaku.Size = New System.Drawing.Size(243, 210)
        Me.grp_KijunHiyougaku.TabIndex = 8
        Me.grp_KijunHiyougaku.TabStop = False
        Me.grp_KijunHiyougaku.Text = "基準費用額"
        '
        'lbl_SyokujiKyojuhi_Kijun
        '
        Me.lbl_SyokujiKyojuhi_Kijun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SyokujiKyojuhi_Kijun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SyokujiKyojuhi_Kijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_SyokujiKyojuhi_Kijun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SyokujiKyojuhi_Kijun.Location = New System.Drawing.Point(11, 57)
        Me.lbl_SyokujiKyojuhi_Kijun.Name = "lbl_SyokujiKyojuhi_Kijun"
        Me.lbl_SyokujiKyojuhi_Kijun.Size = New System.Drawing.Size(170, 20)
        Me.lbl_SyokujiKyojuhi_Kijun.TabIndex = 32
        Me.lbl_SyokujiKyojuhi_Kijun.Text = "食費・居住費"
        Me.lbl_SyokujiKyojuhi_Kijun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Tasyoshitsu_Kijun
        '
        Me.lbl_Tasyoshitsu_Kijun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tasyoshitsu_Kijun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tasyoshitsu_Kijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Tasyoshitsu_Kijun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tasyoshitsu_Kijun.Location = New System.Drawing.Point(11, 157)
        Me.lbl_Tasyoshitsu_Kijun.Name = "lbl_Tasyoshitsu_Kijun"
        Me.lbl_Tasyoshitsu_Kijun.Size = New System.Drawing.Size(170, 20)
        Me.lbl_Tasyoshitsu_Kijun.TabIndex = 37
        Me.lbl_Tasyoshitsu_Kijun.Text = "多床室（控除なし）"
        Me.lbl_Tasyoshitsu_Kijun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KoshitsuJunKoshitsu_Kijun
        '
        Me.lbl_KoshitsuJunKoshitsu_Kijun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KoshitsuJunKoshitsu_Kijun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KoshitsuJunKoshitsu_Kijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_KoshitsuJunKoshitsu_Kijun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KoshitsuJunKoshitsu_Kijun.Location = New System.Drawing.Point(11, 137)
        Me.lbl_KoshitsuJunKoshitsu_Kijun.Name = "lbl_KoshitsuJunKoshitsu_Kijun"
        Me.lbl_KoshitsuJunKoshitsu_Kijun.Size = New System.Drawing.Size(170, 20)
        Me.lbl_KoshitsuJunKoshitsu_Kijun.TabIndex = 36
        Me.lbl_KoshitsuJunKoshitsu_Kijun.Text = "従来型個室"
        Me.lbl_KoshitsuJunKoshitsu_Kijun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UnitKoshitsu_Kijun
        '
        Me.lbl_UnitKoshitsu_Kijun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UnitKoshitsu_Kijun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UnitKoshitsu_Kijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_UnitKoshitsu_Kijun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UnitKoshitsu_Kijun.Location = New System.Drawing.Point(11, 97)
        Me.lbl_UnitKoshitsu_Kijun.Name = "lbl_UnitKoshitsu_Kijun"
        Me.lbl_UnitKoshitsu_Kijun.Size = New System.Drawing.Size(170, 20)
        Me.lbl_UnitKoshitsu_Kijun.TabIndex = 34
        Me.lbl_UnitKoshitsu_Kijun.Text = "ユニット型個室"
        Me.lbl_UnitKoshitsu_Kijun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Syokuhi_Kijun
        '
        Me.lbl_Syokuhi_Kijun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Syokuhi_Kijun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Syokuhi_Kijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Syokuhi_Kijun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Syokuhi_Kijun.Location = New System.Drawing.Point(11, 77)
        Me.lbl_Syokuhi_Kijun.Name = "lbl_Syokuhi_Kijun"
        Me.lbl_Syokuhi_Kijun.Size = New System.Drawing.Size(170, 20)
        Me.lbl_Syokuhi_Kijun.TabIndex = 33
        Me.lbl_Syokuhi_Kijun.Text = "食費"
        Me.lbl_Syokuhi_Kijun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UnitJunKositsu_Kijun
        '
        Me.lbl_UnitJunKositsu_Kijun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UnitJunKositsu_Kijun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UnitJunKositsu_Kijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_UnitJunKositsu_Kijun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UnitJunKositsu_Kijun.Location = New System.Drawing.Point(11, 117)
        Me.lbl_UnitJunKositsu_Kijun.Name = "lbl_UnitJunKositsu_Kijun"
        Me.lbl_UnitJunKositsu_Kijun.Size = New System.Drawing.Size(170, 20)
        Me.lbl_UnitJunKositsu_Kijun.TabIndex = 35
        Me.lbl_UnitJunKositsu_Kijun.Text = "ユニット型個室的多床室"
        Me.lbl_UnitJunKositsu_Kijun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Kijun
        '
        Me.lbl_Kijun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Kijun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Kijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Kijun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Kijun.Location = New System.Drawing.Point(181, 57)
        Me.lbl_Kijun.Name = "lbl_Kijun"
        Me.lbl_Kijun.Size = New System.Drawing.Size(53, 20)
        Me.lbl_Kijun.TabIndex = 29
        Me.lbl_Kijun.Text = "基準"
        Me.lbl_Kijun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_KijyunSentaku
        '
        Me.lbl_KijyunSentaku.AutoSize = True
        Me.lbl_KijyunSentaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_KijyunSentaku.Location = New System.Drawing.Point(10, 16)
        Me.lbl_KijyunSentaku.Name = "lbl_KijyunSentaku"
        Me.lbl_KijyunSentaku.Size = New System.Drawing.Size(217, 13)
        Me.lbl_KijyunSentaku.TabIndex = 31
        Me.lbl_KijyunSentaku.Text = "選択した期間の基準費用額を表示"
        '
        'icmb_KijungakuKikan
        '
        Me.icmb_KijungakuKikan.AllowSpace = CustomControl.CustomComboBox.DataType.All
        Me.icmb_KijungakuKikan.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.icmb_KijungakuKikan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.icmb_KijungakuKikan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.icmb_KijungakuKikan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.icmb_KijungakuKikan.FormattingEnabled = True
        Me.icmb_KijungakuKikan.IntegralHeight = False
        Me.icmb_KijungakuKikan.Location = New System.Drawing.Point(372, 44)
        Me.icmb_KijungakuKikan.Name = "icmb_KijungakuKikan"
        Me.icmb_KijungakuKikan.Size = New System.Drawing.Size(222, 21)
        Me.icmb_KijungakuKikan.SubItems = CType(resources.GetObject("icmb_KijungakuKikan.SubItems"), System.Collections.Generic.Dictionary(Of Integer, Object))
        Me.icmb_KijungakuKikan.TabIndex = 7
        '
        'grp_JgySyokuhi
        '
        Me.grp_JgySyokuhi.Controls.Add(Me.inm_Tasyoshitsukoujyogaku)
        Me.grp_JgySyokuhi.Controls.Add(Me.lbl_Tasyoshitsukoujyo)
        Me.grp_JgySyokuhi.Controls.Add(Me.inm_Tasyoshitsugaku)
        Me.grp_JgySyokuhi.Controls.Add(Me.inm_JuuraigataKoshitsugaku)
        Me.grp_JgySyokuhi.Controls.Add(Me.inm_UnitJunKoshitsugaku)
        Me.grp_JgySyokuhi.Controls.Add(Me.inm_UnitKoshitsugaku)
        Me.grp_JgySyokuhi.Controls.Add(Me.inm_Syokuhigaku)
        Me.grp_JgySyokuhi.Controls.Add(Me.lbl_Hiyou)
        Me.grp_JgySyokuhi.Controls.Add(Me.lbl_SyokujiKyojuhi)
        Me.grp_JgySyokuhi.Controls.Add(Me.lbl_Tasyoshitsu)
        Me.grp_JgySyokuhi.Controls.Add(Me.lbl_KoshitsuJunKoshitsu)
        Me.grp_JgySyokuhi.Controls.Add(Me.lbl_UnitKoshitsu)
        Me.grp_JgySyokuhi.Controls.Add(Me.lbl_Syokuhi)
        Me.grp_JgySyokuhi.Controls.Add(Me.lbl_UnitJunKositsu)
        Me.grp_JgySyokuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_JgySyokuhi.Location = New System.Drawing.Point(4, 12)
        Me.grp_JgySyokuhi.Name = "grp_JgySyokuhi"
        Me.grp_JgySyokuhi.Size = New System.Drawing.Size(233, 210)
        Me.grp_JgySyokuhi.TabIndex = 33
        Me.grp_JgySyokuhi.TabStop = False
        Me.grp_JgySyokuhi.Text = "事業所の食費・居住費"
        '
        'inm_Tasyoshitsugaku
        '
        Me.inm_Tasyoshitsugaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Tasyoshitsugaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tasyoshitsugaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Tasyoshitsugaku.ForeColor = System.Drawing.Color.Black
        Me.inm_Tasyoshitsugaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Tasyoshitsugaku.IsHyouji = True
        Me.inm_Tasyoshitsugaku.Location = New System.Drawing.Point(175, 157)
        Me.inm_Tasyoshitsugaku.MaxLength = 4
        Me.inm_Tasyoshitsugaku.Name = "inm_Tasyoshitsugaku"
        Me.inm_Tasyoshitsugaku.NegativeColor = System.Drawing.Color.Black
        Me.inm_Tasyoshitsugaku.Size = New System.Drawing.Size(52, 20)
        Me.inm_Tasyoshitsugaku.TabIndex = 5
        Me.inm_Tasyoshitsugaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Tasyoshitsugaku.UseNegativeColor = True
        Me.inm_Tasyoshitsugaku.ValueSign = CustomControl.CustomNumber.DataType.UnsignedInteger
        '
        'inm_JuuraigataKoshitsugaku
        '
        Me.inm_JuuraigataKoshitsugaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_JuuraigataKoshitsugaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_JuuraigataKoshitsugaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_JuuraigataKoshitsugaku.ForeColor = System.Drawing.Color.Black
        Me.inm_JuuraigataKoshitsugaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_JuuraigataKoshitsugaku.IsHyouji = True
        Me.inm_JuuraigataKoshitsugaku.Location = New System.Drawing.Point(175, 137)
        Me.inm_JuuraigataKoshitsugaku.MaxLength = 4
        Me.inm_JuuraigataKoshitsugaku.Name = "inm_JuuraigataKoshitsugaku"
        Me.inm_JuuraigataKoshitsugaku.NegativeColor = System.Drawing.Color.Black
        Me.inm_JuuraigataKoshitsugaku.Size = New System.Drawing.Size(52, 20)
        Me.inm_JuuraigataKoshitsugaku.TabIndex = 4
        Me.inm_JuuraigataKoshitsugaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_JuuraigataKoshitsugaku.UseNegativeColor = True
        Me.inm_JuuraigataKoshitsugaku.ValueSign = CustomControl.CustomNumber.DataType.UnsignedInteger
        '
        'inm_UnitJunKoshitsugaku
        '
        Me.inm_UnitJunKoshitsugaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_UnitJunKoshitsugaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_UnitJunKoshitsugaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_UnitJunKoshitsugaku.ForeColor = System.Drawing.Color.Black
        Me.inm_UnitJunKoshitsugaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_UnitJunKoshitsugaku.IsHyouji = True
        Me.inm_UnitJunKoshitsugaku.Location = New System.Drawing.Point(175, 117)
        Me.inm_UnitJunKoshitsugaku.MaxLength = 4
        Me.inm_UnitJunKoshitsugaku.Name = "inm_UnitJunKoshitsugaku"
        Me.inm_UnitJunKoshitsugaku.NegativeColor = System.Drawing.Color.Black
        Me.inm_UnitJunKoshitsugaku.Size = New System.Drawing.Size(52, 20)
        Me.inm_UnitJunKoshitsugaku.TabIndex = 3
        Me.inm_UnitJunKoshitsugaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_UnitJunKoshitsugaku.UseNegativeColor = True
        Me.inm_UnitJunKoshitsugaku.ValueSign = CustomControl.CustomNumber.DataType.UnsignedInteger
        '
        'inm_UnitKoshitsugaku
        '
        Me.inm_UnitKoshitsugaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_UnitKoshitsugaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_UnitKoshitsugaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_UnitKoshitsugaku.ForeColor = System.Drawing.Color.Black
        Me.inm_UnitKoshitsugaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_UnitKoshitsugaku.IsHyouji = True
        Me.inm_UnitKoshitsugaku.Location = New System.Drawing.Point(175, 97)
        Me.inm_UnitKoshitsugaku.MaxLength = 4
        Me.inm_UnitKoshitsugaku.Name = "inm_UnitKoshitsugaku"
        Me.inm_UnitKoshitsugaku.NegativeColor = System.Drawing.Color.Black
        Me.inm_UnitKoshitsugaku.Size = New System.Drawing.Size(52, 20)
        Me.inm_UnitKoshitsugaku.TabIndex = 2
        Me.inm_UnitKoshitsugaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_UnitKoshitsugaku.UseNegativeColor = True
        Me.inm_UnitKoshitsugaku.ValueSign = CustomControl.CustomNumber.DataType.UnsignedInteger
        '
        'inm_Syokuhigaku
        '
        Me.inm_Syokuhigaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Syokuhigaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Syokuhigaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Syokuhigaku.ForeColor = System.Drawing.Color.Black
        Me.inm_Syokuhigaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Syokuhigaku.IsHyouji = True
        Me.inm_Syokuhigaku.Location = New System.Drawing.Point(175, 77)
        Me.inm_Syokuhigaku.MaxLength = 4
        Me.inm_Syokuhigaku.Name = "inm_Syokuhigaku"
        Me.inm_Syokuhigaku.NegativeColor = System.Drawing.Color.Black
        Me.inm_Syokuhigaku.Size = New System.Drawing.Size(52, 20)
        Me.inm_Syokuhigaku.TabIndex = 1
        Me.inm_Syokuhigaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Syokuhigaku.UseNegativeColor = True
        Me.inm_Syokuhigaku.ValueSign = CustomControl.CustomNumber.DataType.UnsignedInteger
        '
        'lbl_Hiyou
        '
        Me.lbl_Hiyou.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Hiyou.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Hiyou.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Hiyou.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Hiyou.Location = New System.Drawing.Point(175, 57)
        Me.lbl_Hiyou.Name = "lbl_Hiyou"
        Me.lbl_Hiyou.Size = New System.Drawing.Size(52, 20)
        Me.lbl_Hiyou.TabIndex = 18
        Me.lbl_Hiyou.Text = "費用"
        Me.lbl_Hiyou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_SyokujiKyojuhi
        '
        Me.lbl_SyokujiKyojuhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SyokujiKyojuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_SyokujiKyojuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_SyokujiKyojuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_SyokujiKyojuhi.Location = New System.Drawing.Point(6, 57)
        Me.lbl_SyokujiKyojuhi.Name = "lbl_SyokujiKyojuhi"
        Me.lbl_SyokujiKyojuhi.Size = New System.Drawing.Size(170, 20)
        Me.lbl_SyokujiKyojuhi.TabIndex = 16
        Me.lbl_SyokujiKyojuhi.Text = "食費・居住費"
        Me.lbl_SyokujiKyojuhi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Tasyoshitsu
        '
        Me.lbl_Tasyoshitsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tasyoshitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tasyoshitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Tasyoshitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tasyoshitsu.Location = New System.Drawing.Point(6, 157)
        Me.lbl_Tasyoshitsu.Name = "lbl_Tasyoshitsu"
        Me.lbl_Tasyoshitsu.Size = New System.Drawing.Size(170, 20)
        Me.lbl_Tasyoshitsu.TabIndex = 27
        Me.lbl_Tasyoshitsu.Text = "多床室（控除なし）"
        Me.lbl_Tasyoshitsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KoshitsuJunKoshitsu
        '
        Me.lbl_KoshitsuJunKoshitsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_KoshitsuJunKoshitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_KoshitsuJunKoshitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_KoshitsuJunKoshitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_KoshitsuJunKoshitsu.Location = New System.Drawing.Point(6, 137)
        Me.lbl_KoshitsuJunKoshitsu.Name = "lbl_KoshitsuJunKoshitsu"
        Me.lbl_KoshitsuJunKoshitsu.Size = New System.Drawing.Size(170, 20)
        Me.lbl_KoshitsuJunKoshitsu.TabIndex = 26
        Me.lbl_KoshitsuJunKoshitsu.Text = "従来型個室"
        Me.lbl_KoshitsuJunKoshitsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UnitKoshitsu
        '
        Me.lbl_UnitKoshitsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UnitKoshitsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UnitKoshitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_UnitKoshitsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UnitKoshitsu.Location = New System.Drawing.Point(6, 97)
        Me.lbl_UnitKoshitsu.Name = "lbl_UnitKoshitsu"
        Me.lbl_UnitKoshitsu.Size = New System.Drawing.Size(170, 20)
        Me.lbl_UnitKoshitsu.TabIndex = 24
        Me.lbl_UnitKoshitsu.Text = "ユニット型個室"
        Me.lbl_UnitKoshitsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Syokuhi
        '
        Me.lbl_Syokuhi.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Syokuhi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Syokuhi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Syokuhi.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Syokuhi.Location = New System.Drawing.Point(6, 77)
        Me.lbl_Syokuhi.Name = "lbl_Syokuhi"
        Me.lbl_Syokuhi.Size = New System.Drawing.Size(170, 20)
        Me.lbl_Syokuhi.TabIndex = 21
        Me.lbl_Syokuhi.Text = "食費"
        Me.lbl_Syokuhi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UnitJunKositsu
        '
        Me.lbl_UnitJunKositsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UnitJunKositsu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_UnitJunKositsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_UnitJunKositsu.ForeColor = System.Drawing.Color.Blue
        Me.lbl_UnitJunKositsu.Location = New System.Drawing.Point(6, 117)
        Me.lbl_UnitJunKositsu.Name = "lbl_UnitJunKositsu"
        Me.lbl_UnitJunKositsu.Size = New System.Drawing.Size(170, 20)
        Me.lbl_UnitJunKositsu.TabIndex = 25
        Me.lbl_UnitJunKositsu.Text = "ユニット型個室的多床室"
        Me.lbl_UnitJunKositsu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Copy
        '
        Me.btn_Copy.BackColor = System.Drawing.Color.Transparent
        Me.btn_Copy.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btn_Copy.Image = Global.My.Resources.Resources.btn_left_2
        Me.btn_Copy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Copy.Location = New System.Drawing.Point(245, 86)
        Me.btn_Copy.Name = "btn_Copy"
        Me.btn_Copy.Size = New System.Drawing.Size(106, 60)
        Me.btn_Copy.TabIndex = 8
        Me.btn_Copy.Text = vbCrLf & "基準費用額" & vbCrLf & "からコピー"
        Me.btn_Copy.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_Copy.UseVisualStyleBackColor = False
        '
        'inm_SyokuhiKijungaku
        '
        Me.inm_SyokuhiKijungaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_SyokuhiKijungaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_SyokuhiKijungaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_SyokuhiKijungaku.Enabled = False
        Me.inm_SyokuhiKijungaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_SyokuhiKijungaku.ForeColor = System.Drawing.Color.Black
        Me.inm_SyokuhiKijungaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_SyokuhiKijungaku.IsHyouji = False
        Me.inm_SyokuhiKijungaku.Location = New System.Drawing.Point(541, 89)
        Me.inm_SyokuhiKijungaku.MaxLength = 4
        Me.inm_SyokuhiKijungaku.Name = "inm_SyokuhiKijungaku"
        Me.inm_SyokuhiKijungaku.NegativeColor = System.Drawing.Color.Red
        Me.inm_SyokuhiKijungaku.ReadOnly = True
        Me.inm_SyokuhiKijungaku.Size = New System.Drawing.Size(53, 20)
        Me.inm_SyokuhiKijungaku.TabIndex = 28
        Me.inm_SyokuhiKijungaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'inm_UnitKoshitsuKijungaku
        '
        Me.inm_UnitKoshitsuKijungaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_UnitKoshitsuKijungaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_UnitKoshitsuKijungaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_UnitKoshitsuKijungaku.Enabled = False
        Me.inm_UnitKoshitsuKijungaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_UnitKoshitsuKijungaku.ForeColor = System.Drawing.Color.Black
        Me.inm_UnitKoshitsuKijungaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_UnitKoshitsuKijungaku.IsHyouji = False
        Me.inm_UnitKoshitsuKijungaku.Location = New System.Drawing.Point(541, 109)
        Me.inm_UnitKoshitsuKijungaku.MaxLength = 4
        Me.inm_UnitKoshitsuKijungaku.Name = "inm_UnitKoshitsuKijungaku"
        Me.inm_UnitKoshitsuKijungaku.NegativeColor = System.Drawing.Color.Red
        Me.inm_UnitKoshitsuKijungaku.ReadOnly = True
        Me.inm_UnitKoshitsuKijungaku.Size = New System.Drawing.Size(53, 20)
        Me.inm_UnitKoshitsuKijungaku.TabIndex = 27
        Me.inm_UnitKoshitsuKijungaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_UnitKoshitsuKijungaku.UseNegativeColor = True
        '
        'inm_UnitJunKoshitsuKijungaku
        '
        Me.inm_UnitJunKoshitsuKijungaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_UnitJunKoshitsuKijungaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_UnitJunKoshitsuKijungaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_UnitJunKoshitsuKijungaku.Enabled = False
        Me.inm_UnitJunKoshitsuKijungaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_UnitJunKoshitsuKijungaku.ForeColor = System.Drawing.Color.Black
        Me.inm_UnitJunKoshitsuKijungaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_UnitJunKoshitsuKijungaku.IsHyouji = False
        Me.inm_UnitJunKoshitsuKijungaku.Location = New System.Drawing.Point(541, 129)
        Me.inm_UnitJunKoshitsuKijungaku.MaxLength = 4
        Me.inm_UnitJunKoshitsuKijungaku.Name = "inm_UnitJunKoshitsuKijungaku"
        Me.inm_UnitJunKoshitsuKijungaku.NegativeColor = System.Drawing.Color.Red
        Me.inm_UnitJunKoshitsuKijungaku.ReadOnly = True
        Me.inm_UnitJunKoshitsuKijungaku.Size = New System.Drawing.Size(53, 20)
        Me.inm_UnitJunKoshitsuKijungaku.TabIndex = 26
        Me.inm_UnitJunKoshitsuKijungaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_UnitJunKoshitsuKijungaku.UseNegativeColor = True
        '
        'inm_JuuraigataKoshitsuKijungaku
        '
        Me.inm_JuuraigataKoshitsuKijungaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_JuuraigataKoshitsuKijungaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_JuuraigataKoshitsuKijungaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_JuuraigataKoshitsuKijungaku.Enabled = False
        Me.inm_JuuraigataKoshitsuKijungaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_JuuraigataKoshitsuKijungaku.ForeColor = System.Drawing.Color.Black
        Me.inm_JuuraigataKoshitsuKijungaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_JuuraigataKoshitsuKijungaku.IsHyouji = False
        Me.inm_JuuraigataKoshitsuKijungaku.Location = New System.Drawing.Point(541, 149)
        Me.inm_JuuraigataKoshitsuKijungaku.MaxLength = 4
        Me.inm_JuuraigataKoshitsuKijungaku.Name = "inm_JuuraigataKoshitsuKijungaku"
        Me.inm_JuuraigataKoshitsuKijungaku.NegativeColor = System.Drawing.Color.Red
        Me.inm_JuuraigataKoshitsuKijungaku.ReadOnly = True
        Me.inm_JuuraigataKoshitsuKijungaku.Size = New System.Drawing.Size(53, 20)
        Me.inm_JuuraigataKoshitsuKijungaku.TabIndex = 25
        Me.inm_JuuraigataKoshitsuKijungaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_JuuraigataKoshitsuKijungaku.UseNegativeColor = True
        '
        'inm_TasyoshitsuKijungaku
        '
        Me.inm_TasyoshitsuKijungaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TasyoshitsuKijungaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TasyoshitsuKijungaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TasyoshitsuKijungaku.Enabled = False
        Me.inm_TasyoshitsuKijungaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_TasyoshitsuKijungaku.ForeColor = System.Drawing.Color.Black
        Me.inm_TasyoshitsuKijungaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TasyoshitsuKijungaku.IsHyouji = False
        Me.inm_TasyoshitsuKijungaku.Location = New System.Drawing.Point(541, 169)
        Me.inm_TasyoshitsuKijungaku.MaxLength = 4
        Me.inm_TasyoshitsuKijungaku.Name = "inm_TasyoshitsuKijungaku"
        Me.inm_TasyoshitsuKijungaku.NegativeColor = System.Drawing.Color.Red
        Me.inm_TasyoshitsuKijungaku.ReadOnly = True
        Me.inm_TasyoshitsuKijungaku.Size = New System.Drawing.Size(53, 20)
        Me.inm_TasyoshitsuKijungaku.TabIndex = 24
        Me.inm_TasyoshitsuKijungaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TasyoshitsuKijungaku.UseNegativeColor = True
        '
        'inm_Tasyoshitsukoujyogaku
        '
        Me.inm_Tasyoshitsukoujyogaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_Tasyoshitsukoujyogaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_Tasyoshitsukoujyogaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_Tasyoshitsukoujyogaku.ForeColor = System.Drawing.Color.Black
        Me.inm_Tasyoshitsukoujyogaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_Tasyoshitsukoujyogaku.IsHyouji = True
        Me.inm_Tasyoshitsukoujyogaku.Location = New System.Drawing.Point(175, 177)
        Me.inm_Tasyoshitsukoujyogaku.MaxLength = 4
        Me.inm_Tasyoshitsukoujyogaku.Name = "inm_Tasyoshitsukoujyogaku"
        Me.inm_Tasyoshitsukoujyogaku.NegativeColor = System.Drawing.Color.Black
        Me.inm_Tasyoshitsukoujyogaku.Size = New System.Drawing.Size(52, 20)
        Me.inm_Tasyoshitsukoujyogaku.TabIndex = 6
        Me.inm_Tasyoshitsukoujyogaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_Tasyoshitsukoujyogaku.UseNegativeColor = True
        Me.inm_Tasyoshitsukoujyogaku.ValueSign = CustomControl.CustomNumber.DataType.UnsignedInteger
        '
        'lbl_Tasyoshitsukoujyo
        '
        Me.lbl_Tasyoshitsukoujyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tasyoshitsukoujyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tasyoshitsukoujyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Tasyoshitsukoujyo.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tasyoshitsukoujyo.Location = New System.Drawing.Point(6, 177)
        Me.lbl_Tasyoshitsukoujyo.Name = "lbl_Tasyoshitsukoujyo"
        Me.lbl_Tasyoshitsukoujyo.Size = New System.Drawing.Size(170, 20)
        Me.lbl_Tasyoshitsukoujyo.TabIndex = 29
        Me.lbl_Tasyoshitsukoujyo.Text = "多床室（控除あり）"
        Me.lbl_Tasyoshitsukoujyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Tasyoshitsukoujyo_Kijun
        '
        Me.lbl_Tasyoshitsukoujyo_Kijun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Tasyoshitsukoujyo_Kijun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Tasyoshitsukoujyo_Kijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Tasyoshitsukoujyo_Kijun.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Tasyoshitsukoujyo_Kijun.Location = New System.Drawing.Point(11, 177)
        Me.lbl_Tasyoshitsukoujyo_Kijun.Name = "lbl_Tasyoshitsukoujyo_Kijun"
        Me.lbl_Tasyoshitsukoujyo_Kijun.Size = New System.Drawing.Size(170, 20)
        Me.lbl_Tasyoshitsukoujyo_Kijun.TabIndex = 38
        Me.lbl_Tasyoshitsukoujyo_Kijun.Text = "多床室（控除あり）"
        Me.lbl_Tasyoshitsukoujyo_Kijun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'inm_TasyoshitsukoujyoKijungaku
        '
        Me.inm_TasyoshitsukoujyoKijungaku.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TasyoshitsukoujyoKijungaku.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.inm_TasyoshitsukoujyoKijungaku.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inm_TasyoshitsukoujyoKijungaku.Enabled = False
        Me.inm_TasyoshitsukoujyoKijungaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.inm_TasyoshitsukoujyoKijungaku.ForeColor = System.Drawing.Color.Black
        Me.inm_TasyoshitsukoujyoKijungaku.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.inm_TasyoshitsukoujyoKijungaku.IsHyouji = False
        Me.inm_TasyoshitsukoujyoKijungaku.Location = New System.Drawing.Point(541, 189)
        Me.inm_TasyoshitsukoujyoKijungaku.MaxLength = 4
        Me.inm_TasyoshitsukoujyoKijungaku.Name = "inm_TasyoshitsukoujyoKijungaku"
        Me.inm_TasyoshitsukoujyoKijungaku.NegativeColor = System.Drawing.Color.Red
        Me.inm_TasyoshitsukoujyoKijungaku.ReadOnly = True
        Me.inm_TasyoshitsukoujyoKijungaku.Size = New System.Drawing.Size(53, 20)
        Me.inm_TasyoshitsukoujyoKijungaku.TabIndex = 34
        Me.inm_TasyoshitsukoujyoKijungaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.inm_TasyoshitsukoujyoKijungaku.UseNegativeColor = True
        '
        'OfficeKijyunhiyougakuForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(607, 266)
        Me.ControlBox = False
        Me.Controls.Add(Me.inm_TasyoshitsukoujyoKijungaku)
        Me.Controls.Add(Me.btn_Copy)
        Me.Controls.Add(Me.grp_JgySyokuhi)
        Me.Controls.Add(Me.btn_Kakutei)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.inm_SyokuhiKijungaku)
        Me.Controls.Add(Me.inm_UnitKoshitsuKijungaku)
        Me.Controls.Add(Me.icmb_KijungakuKikan)
        Me.Controls.Add(Me.inm_JuuraigataKoshitsuKijungaku)
        Me.Controls.Add(Me.inm_UnitJunKoshitsuKijungaku)
        Me.Controls.Add(Me.inm_TasyoshitsuKijungaku)
        Me.Controls.Add(Me.grp_KijunHiyougaku)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OfficeKijyunhiyougakuForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "基準費用額設定"
        Me.grp_KijunHiyougaku.ResumeLayout(False)
        Me.grp_KijunHiyougaku.PerformLayout()
        Me.grp_JgySyokuhi.ResumeLayout(False)
        Me.grp_JgySyokuhi.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Kakutei As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents grp_KijunHiyougaku As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_SyokujiKyojuhi_Kijun As System.Windows.Forms.Label
    Friend WithEvents lbl_Tasyoshitsu_Kijun As System.Windows.Forms.Label
    Friend WithEvents lbl_KoshitsuJunKoshitsu_Kijun As System.Windows.Forms.Label
    Friend WithEvents lbl_UnitKoshitsu_Kijun As System.Windows.Forms.Label
    Friend WithEvents lbl_Syokuhi_Kijun As System.Windows.Forms.Label
    Friend WithEvents lbl_UnitJunKositsu_Kijun As System.Windows.Forms.Label
    Friend WithEvents lbl_KijyunSentaku As System.Windows.Forms.Label
    Friend WithEvents icmb_KijungakuKikan As CustomControl.CustomComboBox
    Friend WithEvents lbl_Kijun As System.Windows.Forms.Label
    Friend WithEvents grp_JgySyokuhi As System.Windows.Forms.GroupBox
    Friend WithEvents inm_Tasyoshitsugaku As CustomControl.CustomNumber
    Friend WithEvents inm_JuuraigataKoshitsugaku As CustomControl.CustomNumber
    Friend WithEvents inm_UnitJunKoshitsugaku As CustomControl.CustomNumber
    Friend WithEvents inm_UnitKoshitsugaku As CustomControl.CustomNumber
    Friend WithEvents inm_Syokuhigaku As CustomControl.CustomNumber
    Friend WithEvents lbl_Hiyou As System.Windows.Forms.Label
    Friend WithEvents lbl_SyokujiKyojuhi As System.Windows.Forms.Label
    Friend WithEvents lbl_Tasyoshitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_KoshitsuJunKoshitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_UnitKoshitsu As System.Windows.Forms.Label
    Friend WithEvents lbl_Syokuhi As System.Windows.Forms.Label
    Friend WithEvents lbl_UnitJunKositsu As System.Windows.Forms.Label
    Friend WithEvents btn_Copy As System.Windows.Forms.Button
    Friend WithEvents inm_TasyoshitsuKijungaku As CustomControl.CustomNumber
    Friend WithEvents inm_JuuraigataKoshitsuKijungaku As CustomControl.CustomNumber
    Friend WithEvents inm_UnitJunKoshitsuKijungaku As CustomControl.CustomNumber
    Friend WithEvents inm_UnitKoshitsuKijungaku As CustomControl.CustomNumber
    Friend WithEvents inm_SyokuhiKijungaku As CustomControl.CustomNumber
    Friend WithEvents inm_Tasyoshitsukoujyogaku As CustomControl.CustomNumber
    Friend WithEvents lbl_Tasyoshitsukoujyo As System.Windows.Forms.Label
    Friend WithEvents lbl_Tasyoshitsukoujyo_Kijun As System.Windows.Forms.Label
    Friend WithEvents inm_TasyoshitsukoujyoKijungaku As CustomControl.CustomNumber
End Class
End Namespace
