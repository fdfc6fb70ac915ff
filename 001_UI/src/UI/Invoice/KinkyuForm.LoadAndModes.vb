' Sets up a form that displays and edits an invoice's emergency records (a summary plus a list of
' details) held by styleInvoice. On load, the form sets its title from the invoice's style number.
' It keeps the previously saved summary and detail list, and builds defaults if there are no
' details. It then shows the header, the first detail (adding a blank one when none exist) and the
' summary. Finally, it applies the page mode to the controls and sets the page buttons and help
' menu. Leave handlers check text fields for Unicode characters, and IsCancel reports the cancel
' flag to the caller.
Imports Business.Common
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Invoice.DAO
Imports Business.Master
Imports Business.Master.TO
Imports Business.Master.DAO
Imports UI.Invoice.Common
Imports UI.Invoice.ReceiptCommon
Imports UI.Hlp

Namespace UI.Invoice
Partial Public Class KinkyuForm
    Inherits System.Windows.Forms.Form

    '請求書情報
    '緊急加算情報
    '画面の状態
    '前回保存情報　緊急加算（集計）
    '前回保存情報 緊急加算（明細）
    '選択インデックス

    'キャンセルフラグ false：ok true;cancel

    Private Sub SetAllControlBackColor(ByVal color As Color)
        ' Recolors only the three date combos and the numeric and medical fields. The Syoubyou and
        ' Tekiyo text fields are not in this list, so they keep their current color.
        Me.idt_CDate1.ComboColor = color
        Me.idt_CDate2.ComboColor = color
        Me.idt_CDate3.ComboColor = color
        Me.ied_OMedical.BackColor = color
        Me.inm_ODate.BackColor = color
        Me.ied_TMedical.BackColor = color
        Me.inm_TDate.BackColor = color
        Me.inm_Tokutei1.BackColor = color
        Me.inm_Tokutei2.BackColor = color
        Me.inm_Tokutei3.BackColor = color
        Me.inm_Tokutei4.BackColor = color
        Me.inm_Tokutei5.BackColor = color
        Me.inm_TokuteiKouhi1.BackColor = color
        Me.inm_TokuteiKouhi2.BackColor = color
        Me.inm_TokuteiKouhi3.BackColor = color
    End Sub

    '参照モードの時の処理
    Private Sub SetAllControlMode(ByVal mode As Boolean)
        ' In Reference mode each input control is toggled one by one, and the group boxes are left
        ' as they are. In any other mode the five group boxes are toggled instead, and WinForms
        ' then enables or disables their child controls along with them. The Load handler passes
        ' False in Reference mode and True otherwise.
        If Me.currentMode = PageMode.Reference Then
            '参照時操作不能
            Me.ied_Syoubyou1.Enabled = mode
            Me.ied_Syoubyou2.Enabled = mode
            Me.ied_Syoubyou3.Enabled = mode
            Me.idt_CDate1.Enabled = mode
            Me.idt_CDate2.Enabled = mode
            Me.idt_CDate3.Enabled = mode
            Me.ied_OMedical.Enabled = mode
            Me.ied_TMedical.Enabled = mode
            Me.inm_ODate.Enabled = mode
            Me.inm_TDate.Enabled = mode
            Me.ied_Tekiyo1.Enabled = mode
            Me.ied_Tekiyo2.Enabled = mode
            Me.ied_Tekiyo3.Enabled = mode
            Me.ied_Tekiyo4.Enabled = mode
            Me.ied_Tekiyo5.Enabled = mode
            Me.ied_Tekiyo6.Enabled = mode
            Me.ied_Tekiyo7.Enabled = mode
            Me.ied_Tekiyo8.Enabled = mode
            Me.ied_Tekiyo9.Enabled = mode
            Me.ied_Tekiyo10.Enabled = mode
            Me.ied_Tekiyo11.Enabled = mode
            Me.ied_Tekiyo12.Enabled = mode
            Me.ied_Tekiyo13.Enabled = mode
            Me.ied_Tekiyo14.Enabled = mode
            Me.ied_Tekiyo15.Enabled = mode
            Me.ied_Tekiyo16.Enabled = mode
            Me.ied_Tekiyo17.Enabled = mode
            Me.ied_Tekiyo18.Enabled = mode
            Me.ied_Tekiyo19.Enabled = mode
            Me.ied_Tekiyo20.Enabled = mode
            Me.inm_Tokutei1.Enabled = mode
            Me.inm_Tokutei2.Enabled = mode
            Me.inm_Tokutei3.Enabled = mode
            Me.inm_Tokutei4.Enabled = mode
            Me.inm_Tokutei5.Enabled = mode
            Me.inm_TokuteiKouhi1.Enabled = mode
            Me.inm_TokuteiKouhi2.Enabled = mode
            Me.inm_TokuteiKouhi3.Enabled = mode
        Else
            Me.grp_Info.Enabled = mode
            Me.grp_Other.Enabled = mode
            Me.grp_Kinkyu.Enabled = mode
            Me.grp_Tokutei.Enabled = mode
            Me.grp_Code.Enabled = mode
        End If
    End Sub


    ''' <summary>
    ''' キャンセル時判定
    ''' </summary>
    ''' <returns>true;キャンセル時 false;OK時</returns>
    Public Function IsCancel() As Boolean
        ' Returns cancelFlag as it stands when called: False means OK and True means cancel.
        Return cancelFlag
    End Function

    ''' <summary>
    ''' 摘要関連入力項目のLeaveイヴェント処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベント情報</param>
    Private Sub ied_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ied_Syoubyou1.Leave _
          , ied_Syoubyou2.Leave _
          , ied_Syoubyou3.Leave _
          , ied_TMedical.Leave _
          , ied_OMedical.Leave _
          , ied_Tekiyo1.Leave, ied_Tekiyo2.Leave, ied_Tekiyo3.Leave, ied_Tekiyo4.Leave, ied_Tekiyo5.Leave _
          , ied_Tekiyo6.Leave, ied_Tekiyo7.Leave, ied_Tekiyo8.Leave, ied_Tekiyo9.Leave, ied_Tekiyo10.Leave _
          , ied_Tekiyo11.Leave, ied_Tekiyo12.Leave, ied_Tekiyo13.Leave, ied_Tekiyo14.Leave, ied_Tekiyo15.Leave _
          , ied_Tekiyo16.Leave, ied_Tekiyo17.Leave, ied_Tekiyo18.Leave, ied_Tekiyo19.Leave, ied_Tekiyo20.Leave

        ' One handler serves every listed field, and sender identifies the control that lost
        ' focus, which is the one passed to the Unicode check.
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub

    ''' <summary>
    ''' フォームロード時の処理
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">イベント情報</param>
    Private Sub KinkyuForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The style number is compared as a string. Only "29", "30" and "31" select the style43
        ' title; any other value, empty included, falls to the style4 title.
        Select Case styleInvoice.GetBasicInfo.GetStyleNo
            Case "29", "30", "31"
                '４表紙 - 様式２情報
                Me.Text = style43GamenName
            Case Else
                '４
                Me.Text = style4GamenName
        End Select

        '前回保存情報の取得　緊急加算（集計）
        saveRecuperation = styleInvoice.GetRecuperationEmergency
        '前回保存情報の取得　緊急加算（明細）
        saveDetailList = styleInvoice.GetRecuperationEmergencyDetailList

        ' This count is taken before the blank detail is added further down, so the defaults are
        ' built only for an invoice that starts with no details. Moving the add above this check
        ' would skip them.
        If styleInvoice.GetRecuperationEmergencyDetailList.Count = 0 Then
            '--デフォルト--
            defaultRecuperation = styleInvoice.CreateRecuperationEmergency
            SetDefaltTreatmentInfo()
        End If


        '初期表示処理
        SetDisplayHeader()          ' ヘッダ（スタイル名、被保険者番号、記号）

        '明細データの設定 
        If styleInvoice.GetRecuperationEmergencyDetailList.Count > 0 Then
            'データ有り
            '緊急検体に設定
            SetMeisaiData(styleInvoice.GetRecuperationEmergencyDetail(1))
        Else
            '新規作成　(0件なので新規1件追加)
            Dim detailEm As New Business.Invoice.TO.RecuperationEmergencyDetail
            ' Adds a blank detail when the list starts empty, so the display has a record to work
            ' on instead of an empty list. The data branch above reads detail 1, which matches
            ' currentIndex being set to 1 below.
            styleInvoice.AddRecuperationEmergencyDetail(detailEm)
        End If

        ' 集計データの読込 
        SetSyukeiData(styleInvoice.GetRecuperationEmergency)

        ' ページ番号表示
        currentIndex = 1
        ' currentIndex must be set before the page number is shown and SetPageBottonMode runs, so
        ' both reflect the first detail.
        SetDisplayPageNo()

        'ボタンの状態
        If currentMode = PageMode.Reference Then
            '参照時
            SetAllControlMode(False)
        Else
            SetAllControlMode(True)
        End If

        ' Runs after SetAllControlMode so the page buttons are set once the mode has been applied
        ' to the other controls.
        SetPageBottonMode()

        ' The era index is set on all three date controls after the detail and summary data have
        ' been loaded into the form.
        Me.idt_CDate1.Gengou.SelectedIndex = 1
        Me.idt_CDate2.Gengou.SelectedIndex = 1
        Me.idt_CDate3.Gengou.SelectedIndex = 1

        '****ヘルプ対応 START
        SetFormHelp.SetFormHelp(Me, Me.ToolStripMenuItem)
        '****ヘルプ対応 END

    End Sub

    ''' <summary>
    ''' ヘルプドロップダウン開始時の処理
    ''' </summary>
    Private Sub ToolStripMenuItem_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem.DropDownOpening
        ' Fills the manual submenu each time the help dropdown opens, rather than once at load.
        SetFormHelp.SetSubItem(Me.mnu_Manual)
    End Sub

End Class
End Namespace
