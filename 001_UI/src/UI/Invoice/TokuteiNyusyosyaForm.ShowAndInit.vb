' Opens the form as a modal dialog over an invoice object and prepares its controls. ShowDialog
' casts the given invoice to OptionStyleInvoice and keeps its detail list in saveList, its total
' in saveTotal and the page mode in currentMode. It fills the total area only when details exist,
' then lists the details before showing. SetInitControl enables grid buttons by whether each grid
' has rows, resets the edit area through SetEditControl, and locks the total area.
Imports Business.Common
Imports Business.Invoice
Imports Business.Invoice.TO

Namespace UI.Invoice
Partial Public Class TokuteiNyusyosyaForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 画面表示
    ''' </summary>
    ''' <param name="owner"></param>
    ''' <param name="styleInvoice"></param>
    ''' <param name="mode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByRef styleInvoice As Business.Invoice.IStyleInvoice, ByVal mode As PageMode) As DialogResult
        ' CType throws InvalidCastException if the argument is not an OptionStyleInvoice; the
        ' ByRef parameter is never reassigned here.
        Me.StyleInvoice = CType(styleInvoice, OptionStyleInvoice)
        saveList = Me.StyleInvoice.GetImprisonedPersonDetailList
        saveTotal = Me.StyleInvoice.GetImprisonedPerson()
        currentMode = mode
        ' An empty detail list (Count 0) skips SetTotal, leaving the total controls unchanged.
        If 0 < saveList.Count() Then
            ' 有（各明細に「特定入所者介護サービス費」項目が１件でも存在する）場合：集計された内容で画面項目を表示する（※更新情報にデータが設定される）
            Dim specific As SpecificImprisonedPerson = Me.StyleInvoice.GetImprisonedPerson()
            SetTotal(specific)
        End If
        ShowList() ' 明細表示

        ' All state is loaded before this call because MyBase.ShowDialog blocks until the form
        ' closes.
        Return MyBase.ShowDialog(owner)

    End Function

    ''' <summary>
    ''' 編集操作コントロールに初期値を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetEditControl()
        lbl_ServiceCodeItem.Text = String.Empty
        lbl_ServiceName.Text = String.Empty
        inm_HiyoTnk.Enabled = False
        inm_FtnGendoGaku.Enabled = False
        inm_TeikyoDaysuu.Enabled = False
        inm_Kohi1.Enabled = False
        inm_Kohi2.Enabled = False
        inm_Kohi3.Enabled = False

        inm_HiyoTnk.Text = String.Empty
        inm_FtnGendoGaku.Text = String.Empty
        inm_TeikyoDaysuu.Text = String.Empty
        inm_Kohi1.Text = String.Empty
        inm_Kohi2.Text = String.Empty
        inm_Kohi3.Text = String.Empty
        setVisible()
        SetLabelColor()

    End Sub

    ''' <summary>
    ''' 初期表示時の編集操作を行うコントロールの初期化を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInitControl()

        If spr_ServiceList.RowCount > 0 Then
            btn_Right.Enabled = True
        Else
            btn_Right.Enabled = False
        End If
        SetEditControl()
        ''生保・その他請求額入力不可及び背景色変更制御

        If StyleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
            ' The fore color equals the disabled back color, so for life-insurance users the
            ' amount blends into its background.
            Me.inm_HokenSeikyuGaku.DisabledBackColor = Color.FromArgb(224, 224, 224)
            Me.inm_HokenSeikyuGaku.ForeColor = Color.FromArgb(224, 224, 224)
        End If
        inm_GokeiHnninFtnGk1.Enabled = False
        inm_GokeiHnninFtnGk2.Enabled = False
        inm_GokeiHnninFtnGk3.Enabled = False

        btn_Down.Enabled = False

        ' With zero rows in spr_TNIchiran, btn_Up, btn_KingakuHosei and btn_RowDelete stay
        ' disabled.
        If spr_TNIchiran.RowCount > 0 Then
            btn_Up.Enabled = True
            btn_KingakuHosei.Enabled = True
            btn_RowDelete.Enabled = True
        Else
            btn_Up.Enabled = False
            btn_KingakuHosei.Enabled = False
            btn_RowDelete.Enabled = False
        End If

        '合計枠部分をすべて編集不可に
        SetTotalControl()

    End Sub

End Class
End Namespace
