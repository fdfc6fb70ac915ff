' Implements the menu actions of the invoice user-list control: opening, deleting, viewing and
' printing the form of the user selected in spr_List, batch printing, and the reaction to a new
' style in icmb_Youshiki. Each action reads the selected row's CreationUser from cell 11, the
' style number from the icmb_Youshiki sub-item and the service month from idt_Date. It then calls
' InvoiceController, or opens PrintForm or SumPrintForm, and passes results to the screen through
' observable.NotifyMode. The shared eventCtl flag is False while the list and its controls are
' rebuilt and True afterwards. DoHandle asks before a close discards edits.
Imports Business
Imports Business.Invoice.TO
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MUser.TO
Imports Util
Imports UI

Namespace UI.Invoice
Partial Public Class RiyousyaControl
    Inherits System.Windows.Forms.UserControl
    Implements UI.IMenuClosingHandler

    '↓↓QP@00012-895↓↓
    '↑↑QP@00012-895↑↑

    ''' <summary>
    '''  指定サービス年月と様式番号から処遇改善加算の設定有無を判定するメソッド
    ''' </summary>
    ''' <param name="info">検証対象情報</param>
    ''' <returns>True:対象外または設定なし, False:処遇改善加算の設定あり</returns>
    Private Function SyoguksnCheck(ByVal info As Business.Invoice.TO.CreationInfo) As Boolean

        ' The result depends only on the service month and the login office's services. Months are
        ' six-digit year-month strings, so plain string comparison orders them correctly. For
        ' example, "202503" is above "202405" and below "202606", so it falls through to the
        ' office-service scan.
        Dim invoiceCtl As New Controller.Invoice.InvoiceController
        Dim officeNo As String = Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetOfficeNo()

        '===============================================================
        ' 処遇改善加算の設定可否チェック
        '===============================================================
        If (info.GetServiceYmm() <= "202405") Then
            Return True                         '2024年5月以前の場合、Trueで返却
        ElseIf info.GetServiceYmm() >= "202606" Then
            Return True                         '2026年6月以降の場合、Trueで返却
        Else
            '===============================================================
            ' 処遇改善加算を設定可チェック
            '===============================================================
            Dim officeServices As IList = Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices(info.GetServiceYmm())
            ' Maps the form's style number to an identification number valid for that month, so it
            ' can be matched against each office service's service kind.
            Dim identNo As String = Business.ControlMaster.IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(info.GetStyleNo, info.GetServiceYmm()).GetNo()
            For Each officeSvc As OfficeService In officeServices
                If (officeSvc.GetServiceKind.GetIdentificationNo.GetNo.Equals(identNo)) Then
                    ' Only a matching service whose setting is one of "2" to "6" yields False. Any
                    ' other value, or no matching service at all, leads to the final True.
                    Select Case officeSvc.GetSyogukaizen
                        Case "2", "3", "4", "5", "6"
                            Return False
                    End Select
                End If
            Next

            Return True
        End If
    End Function

    ''' <summary>
    ''' Opens the selected user's form for editing. The edit check must pass before observable is
    ''' notified. Otherwise the code from InvalidDataException is shown and the page mode stays
    ''' unchanged.
    ''' </summary>
    Private Sub DoOpen()

        Try
            'UI設定値の保持
            selectedRowNumber = spr_List.SelectedRows(0).Index
            ' Resetting keepedTopRow makes a later list refresh start scrolling from the top.
            keepedTopRow = 0

            SetSheetViewAddSelection(spr_List, selectedRowNumber)

            ' Cell 11 of each row holds the CreationUser object behind that row, not display text.
            Dim creationUser As CreationUser = DirectCast(spr_List.Rows(selectedRowNumber).Cells(11).Value, CreationUser)

            Dim index As Integer = CInt(icmb_Youshiki.SelectedIndex)
            Dim styleNo As String = CStr(icmb_Youshiki.SubItems(index))
            Dim serviceYmm As String = Util.DateUtil.ToDominicalMonth(idt_Date.JapaneseDate)
            Dim targetUser As Ledger.MUser.TO.User = creationUser.GetUser()
            Dim invoiceCtl As New Controller.Invoice.InvoiceController
            Dim infoList As IList = invoiceCtl.GetCreationInfoList(targetUser, styleNo, serviceYmm)

            'infoには作成情報が連続した複数件存在した場合は最新1件目が入ります。以降は過去に作成された帳票です。
            Dim selectedInfo As New CreationInfo
            ' The first entry is the newest creation record. selectedInfo stays a new, empty
            ' CreationInfo unless that record's claim month is "999999".
            Dim latestInfo As CreationInfo = DirectCast(infoList(0), CreationInfo)
            If latestInfo.GetClaimYmm().Equals("999999") Then
                selectedInfo = latestInfo
            End If

            ' editableCheck is given the newest record even when selectedInfo stayed empty, so the
            ' check always looks at the latest form.
            If Not editableCheck(latestInfo, creationUser, styleNo, serviceYmm) Then
                Throw New InvalidDataException("WK0103")
            End If

            observable.NotifyMode(PageMode.Open, selectedInfo, invoiceCtl.GetUser(creationUser.GetInsuredNo(), creationUser.GetInsuranceNo()))

        Catch e As InvalidDataException
            ' The message code carried by the exception selects the dialog text. Focus moves only
            ' when the exception names a control.
            Dim businessCode As String = e.GetCode()
            MessageBoxViewer.ShowDialog(businessCode)
            If e.GetControl() IsNot Nothing Then
                e.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the chosen style's form for the selected user after confirmation, then rebuilds the
    ''' list and reselects the same row index. The Finally block restores the default cursor on
    ''' every path, including the early return after a No answer.
    ''' </summary>
    Private Sub DoDeletion()

        Dim selected As Integer

        Try
            'UI設定値の保持
            selectedRowNumber = spr_List.SelectedRows(0).Index
            keepedTopRow = 0

            ' The index is copied before the list is rebuilt, because the rebuild changes the
            ' grid's rows and selection.
            selected = selectedRowNumber

            If MessageBoxViewer.ShowDialog("QKC064") = DialogResult.No Then
                Return
            End If

            Dim invoiceCtl As New Controller.Invoice.InvoiceController
            Dim serviceYmm As String = idt_Date.DominicalDate
            Dim styleNo As String = CStr(icmb_Youshiki.SubItems(CInt(icmb_Youshiki.SelectedIndex)))

            Dim creationUser As CreationUser = DirectCast(spr_List.Rows(spr_List.SelectedRows(0).Index).Cells(11).Value, CreationUser)

            Dim targetUser As Ledger.MUser.TO.User = invoiceCtl.GetUser(creationUser.GetInsuredNo(), creationUser.GetInsuranceNo())
            invoiceCtl.DeleteStyle(serviceYmm, styleNo, targetUser)
            ' The parent ScreenControl keeps style "27" in deletedKihon after it is deleted. The
            ' Contains test keeps it from being added twice.
            If Not (DirectCast(Me.Parent, ScreenControl).deletedKihon.Contains(styleNo)) Then
                If "27".Equals(styleNo) Then
                    DirectCast(Me.Parent, ScreenControl).deletedKihon.Add(styleNo)
                End If
            End If

            ' If eventCtl is already False, another rebuild is running and the list refresh is
            ' skipped. Setting it False stops selection events from firing while rows are
            ' recreated.
            If Not eventCtl Then
                Return
            End If
            eventCtl = False

            CreateUserList()

            If searchFlag = True Then
                SearchUserList()
            End If

            SetTabControlSort()

            eventCtl = True

            ' Restores the earlier selection by row position, and scrolls so that row is the first
            ' one visible.
            spr_List.Rows(selected).Selected = True
            spr_List.Rows(selected).Cells(0).Selected = True
            spr_List.FirstDisplayedScrollingRowIndex = selected


        Catch ex As BusinessException
            ' Only a BusinessException whose message contains "WKB024" becomes a warning dialog.
            ' Every other one, including one with an empty message, is rethrown to the caller.
            If Not ex.Message.Equals("") Then
                If InStr(ex.Message, "WKB024") Then
                    MessageBoxViewer.ShowWarningDialog(ex)
                Else
                    Throw ex
                End If
            Else
                Throw ex
            End If

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Shows a form for viewing, chosen by the "○" marks in cells 9 and 10 of the selected row.
    ''' With only cell 9 marked, it notifies observable directly. With cell 10 marked, with or
    ''' without cell 9, it lets the user pick through PrintForm. With neither marked, nothing
    ''' happens.
    ''' </summary>
    Private Sub DoReference()

        Dim frm As New PrintForm
        Dim index As Integer
        Dim invoiceCtl As New Controller.Invoice.InvoiceController

        ' SetMode(True) puts PrintForm in the mode whose chosen CreationInfo is read back
        ' afterwards. DoPrint uses False.
        frm.SetMode(True)

        'UI設定値の保持
        selectedRowNumber = spr_List.SelectedRows(0).Index
        SetSheetViewAddSelection(spr_List, selectedRowNumber)

        Dim creationUser As CreationUser = DirectCast(spr_List.Rows(selectedRowNumber).Cells(11).Value, CreationUser)


        'Update 【2014/4/16】QP@30153①'帳票再作成後参照選択時とそうでない時の印刷ダイアログ表示'
        Dim selectedIndex As Integer = spr_List.SelectedRows(0).Index

        '9列目のみ「○」がある場合
        If (spr_List.Rows(selectedIndex).Cells(9).Value.ToString = "○") AndAlso (spr_List.Rows(selectedIndex).Cells(10).Value.ToString() = "") Then

            Dim infoList As IList

            '参照メニューをクリック時に情報を取得
            index = CInt(icmb_Youshiki.SelectedIndex)
            Dim styleNo As String = CStr(icmb_Youshiki.SubItems(index))
            Dim serviceYmm As String = Util.DateUtil.ToDominicalMonth(idt_Date.JapaneseDate)
            Dim targetUser As Ledger.MUser.TO.User = creationUser.GetUser()
            infoList = invoiceCtl.GetCreationInfoList(targetUser, styleNo, serviceYmm)
            Dim selectedInfo As New CreationInfo
            'infoには作成情報が連続した複数件存在した場合は最新1件目が入ります。以降は過去に作成された帳票です。
            Dim latestInfo As CreationInfo = DirectCast(infoList(0), CreationInfo)
            ' Same newest-record rule as DoOpen: an empty CreationInfo is passed unless the claim
            ' month is "999999".
            If latestInfo.GetClaimYmm().Equals("999999") Then
                selectedInfo = latestInfo
            End If
            observable.NotifyMode(PageMode.Reference, selectedInfo, invoiceCtl.GetUser(creationUser.GetInsuredNo(), creationUser.GetInsuranceNo()))


            '10列目のみ「○」がある場合
        ElseIf (spr_List.Rows(selectedIndex).Cells(9).Value.ToString = "") AndAlso (spr_List.Rows(selectedIndex).Cells(10).Value.ToString() = "○") Then

            frm.SetCreationUser(creationUser)
            index = CInt(icmb_Youshiki.SelectedIndex)
            frm.SetStyleNo(CStr(icmb_Youshiki.SubItems(index)))
            frm.SetServiceYmm(Me.idt_Date.DominicalDate)

            frm.ShowDialog(Me)


            ' GetCreationInfo is Nothing when the dialog closes without a choice. In that case the
            ' page mode is left unchanged.
            If frm.GetCreationInfo() IsNot Nothing Then
                Dim info As CreationInfo = frm.GetCreationInfo()
                observable.NotifyMode(PageMode.Reference, info, invoiceCtl.GetUser(creationUser.GetInsuredNo(), creationUser.GetInsuranceNo()))

            End If


            'Update 【2014/4/16】QP@30153②'
            '印刷と作成に「○」がある場合
        ElseIf (spr_List.Rows(selectedIndex).Cells(9).Value.ToString = "○") AndAlso (spr_List.Rows(selectedIndex).Cells(10).Value.ToString() = "○") Then

            ' This branch repeats the cell-10-only branch, so the outcome is the same whether or
            ' not cell 9 is also marked.
            frm.SetCreationUser(creationUser)
            'Sprの様式番号をコンボボックスのインデックスで取得し、様式番号をセット        '
            index = CInt(icmb_Youshiki.SelectedIndex)
            frm.SetStyleNo(CStr(icmb_Youshiki.SubItems(index)))
            frm.SetServiceYmm(Me.idt_Date.DominicalDate)

            frm.ShowDialog(Me)


            If frm.GetCreationInfo() IsNot Nothing Then
                Dim info As CreationInfo = frm.GetCreationInfo()
                observable.NotifyMode(PageMode.Reference, info, invoiceCtl.GetUser(creationUser.GetInsuredNo(), creationUser.GetInsuranceNo()))

            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens PrintForm in print mode for the selected row's user, style and month. The dialog does
    ''' the rest, and no page-mode notification follows.
    ''' </summary>
    Private Sub DoPrint()

        selectedRowNumber = spr_List.SelectedRows(0).Index
        SetSheetViewAddSelection(spr_List, selectedRowNumber)

        Dim frm As New PrintForm
        frm.SetMode(False)
        Dim creationUser As CreationUser = DirectCast(spr_List.Rows(selectedRowNumber).Cells(11).Value, CreationUser)
        frm.SetCreationUser(creationUser)
        'Sprの様式番号をコンボボックスのインデックスで取得し、様式番号をセット        '
        Dim index As Integer = CInt(icmb_Youshiki.SelectedIndex)
        frm.SetStyleNo(CStr(icmb_Youshiki.SubItems(index)))
        '年月はDateUtilで処理を共通にする
        frm.SetServiceYmm(Util.DateUtil.ToDominicalMonth(idt_Date.JapaneseDate))
        frm.ShowDialog(Me)

    End Sub


    ''' <summary>
    ''' Batch printing is offered only when the controller reports untransmitted data for the style
    ''' and month. With none, or a Nothing result, message WKN089 is shown and no dialog opens.
    ''' </summary>
    Private Sub DoBatchPrint()
        Dim invoiceCtl As New Controller.Invoice.InvoiceController
        Try
            ' コンボボックスから様式番号をセットする
            Dim index As Integer = CInt(icmb_Youshiki.SelectedIndex)
            Dim sortIndex As Integer = CInt(icmb_Hyoji.SelectedIndex)
            Dim styleNo As String = CStr(icmb_Youshiki.SubItems(index))
            Dim ymm As String = Util.DateUtil.ToDominicalMonth(idt_Date.JapaneseDate)
            Dim sort As String = CStr(icmb_Hyoji.SubItems(sortIndex))

            ' 未送信データが存在するか調べる
            Dim styles As IList = invoiceCtl.GetInvoiceUntransmissionStyles(ymm, styleNo)

            ' 対象様式の未送信データが存在するか調べる
            If styles Is Nothing OrElse styles.Count = 0 Then
                MessageBoxViewer.ShowDialog("WKN089")
                Return
            End If
            ' 対象様式の未送信データが存在する場合
            Dim frm As New SumPrintForm
            frm.SetStyleNo(styleNo)
            frm.SetServiceYmm(ymm)
            ' The sort value passed on is the sub-item behind the icmb_Hyoji selection, so the
            ' batch output follows the list's display order setting.
            frm.SetSortItem(sort)
            frm.ShowDialog(Me)

        Catch ex As BusinessException
            ' Business errors from the lookup or the dialog are shown as warnings, not error
            ' dialogs.
            MessageBoxViewer.ShowWarningDialog(ex)
        End Try
    End Sub

#Region "閉じるイベント呼び出し"
    ''' <summary>閉じるイベント呼び出し</summary>
    ''' <remarks></remarks>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle

        ' The unsaved-changes prompt is skipped when the close comes from Application.Exit.
        ' Answering No cancels the close.
        If Me.editting AndAlso e.CloseReason <> CloseReason.ApplicationExitCall Then
            If MessageBoxViewer.ShowDialog("QKC004") = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If


    End Sub
#End Region


#Region "様式名選択時の処理を実行する"

    ''' <summary>
    ''' Rebuilds the whole list for the newly chosen style. When the selection equals STYLEDISPLAY,
    ''' it clears the grid and disables filtering instead, then returns early. The Finally block
    ''' closes the waiting form on every path.
    ''' </summary>
    Private Sub icmb_Youshiki_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Youshiki.SelectedIndexChanged
        Dim waitForm As New WaitingForm()

        Try
            '待機フォームを表示
            waitForm.Show()
            ' DoEvents lets the waiting form paint before the long work blocks the UI thread.
            Application.DoEvents()

            'セット
            'サービス提供年月
            Dim ymm As String = Util.DateUtil.ToDominicalMonth(idt_Date.JapaneseDate)

            '施設サービス事業所指定オブジェクトの検証
            officeServiceAreaCheck()

            '様式の選択
            Dim index As Integer = CInt(icmb_Youshiki.SelectedIndex)

            '様式区分 
            Dim styleNo As String = String.Empty
            ' An empty combo leaves styleNo empty. With items, a SelectedIndex of -1 would fail on
            ' the sub-item lookup.
            If icmb_Youshiki.Items.Count > 0 Then
                styleNo = CStr(icmb_Youshiki.SubItems(CInt(icmb_Youshiki.SelectedIndex)))
            End If

            If Not styleNo = STYLEDISPLAY Then
            Else
                '①抽出項目をすべてクリア
                'Sprの初期化（適用情報含む・クリア・表示項目の名称を設定）
                Me.icmb_Hyoji.SelectedIndex = -1

                ' SelectedIndex -1 on icmb_Hyoji is read as the ascending sort by CreateUserList
                ' later.
                SetControl(1)
                'スプレッド・各UI要素の初期化
                '全てのUI要素を初期化
                SetsSyokika()
                Me.ied_ServiceKind.Text = String.Empty
                Me.currentUsers = New ArrayList
                SetSelectedList(currentUsers)

                '②入力規制
                Me.ipm_Furigana.Enabled = False
                Me.ipm_HihokensyaNo.Enabled = False

                ' 2008.09.04 To Reset The Order Combo [Start]
                Me.icmb_HokensyaNo.Enabled = False
                Me.icmb_KaigoCondition.Enabled = False
                ' 2008.09.04 To Reset The Order Combo [E N D]
                Me.btn_Refine.Enabled = False
                Me.btn_Clear.Enabled = False
                Return
            End If

            Me.icmb_Youshiki.BackColor = Color.White
            ' Selecting a real style always resets the display order to the first entry, which is
            ' the ascending kana sort.
            Me.icmb_Hyoji.SelectedIndex = 0

            'スプレッドの表示データの生成
            CreateUserList()

            ' The control and list setup below would raise selection events; eventCtl stays False
            ' until the first row is selected.
            eventCtl = False
            'インボイス請求制御情報
            Me.SetControl(2)
            Call SetsSyokika()
            SetOfficeServiceInfos(styleNo, ymm)
            Me.gtab_AkasatanaSort.SelectedIndex = 0
            Me.SetSelectedList(currentUsers)
            keepedTopRow = 0
            SetSheetViewAddSelection(spr_List, 0)
            eventCtl = True

            'ソート順設定不可
            If Me.spr_List.RowCount = 0 Then
                ' With no rows, every action that needs a selected row is disabled, along with the
                ' sort controls.
                Me.tlb_btn_Reference.Enabled = False
                Me.tlb_btn_New.Enabled = False
                Me.tlb_btn_Open.Enabled = False
                Me.tlb_btn_Delete.Enabled = False
                Me.tlb_btn_Print.Enabled = False
                Me.gtab_AkasatanaSort.Enabled = False
                Me.icmb_Hyoji.Enabled = False
            End If
            Me.ActiveControl = spr_List
            ' SelectedRows(0) exists only when rows exist, hence the row-count test before reading
            ' it.
            If spr_List.RowCount > 0 Then
                'フォーカスがあるコントロールに対してContentsEnterが発生するので、contentsEnterイベント用にControlをセットしておく 
                selectedRowNumber = spr_List.SelectedRows(0).Index
                SetInfo(True)
            Else
                SetInfo(False)
            End If


        Catch e1 As InvalidDataException

            'エラーダイアログ表示
            Dim businessCode As String = e1.GetCode()
            MessageBoxViewer.ShowDialog(businessCode)
            'エラーフォーカスセット
            If e1.GetControl() IsNot Nothing Then
                e1.GetControl().Focus()
            End If
            ' Both catch blocks set eventCtl back to True, so an error part-way through the setup
            ' does not leave later events suppressed.
            eventCtl = True
            Return

        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
            eventCtl = True
            Return

        Finally
            'メッセージ画面の後始末メソッド
            waitForm.Close()
        End Try

    End Sub

    '〔スプレッド・リストデータの生成〕
    Private Sub CreateUserList()

        ' Fills currentUsers and searchUsers for the chosen month and style and resizes spr_List
        ' to match. Sort index 0 is sorted here, and any other index is kept in the controller's
        ' order.
        Dim index As Integer

        'サービス提供年月
        Dim ymm As String = Util.DateUtil.ToDominicalMonth(idt_Date.JapaneseDate)

        '様式区分 
        index = CInt(icmb_Youshiki.SelectedIndex)
        Dim styleNo As String = CStr(icmb_Youshiki.SubItems(index))

        '和暦サービス提供年月
        Dim dateValue As String = Util.DateUtil.ToDominicalDate(Me.idt_Date.JapaneseDate, False)

        Dim sortItem As Integer = Me.icmb_Hyoji.SelectedIndex
        ' A cleared display combo, as set for STYLEDISPLAY, gives -1 here and falls back to the
        ' ascending sort.
        If sortItem = -1 Then
            sortItem = 0
        End If

        Try
            Dim invoiceCtl As New Controller.Invoice.InvoiceController

            Dim vList As IList = New ArrayList
            Dim hsekiList As IList
            Dim noKanaUsers As IList

            hsekiList = New ArrayList
            noKanaUsers = New ArrayList

            '昇順の場合
            If sortItem = 0 Then
                '振り仮名が設定されている利用者をListに詰める
                vList = invoiceCtl.GetCreationUserList(ymm, styleNo, sortItem)
                ' Users with furigana are ordered by furigana, then insured number, then insurance
                ' number. Users without furigana are ordered by the two numbers and appended after
                ' them. For example, kana "い", "" and "あ" come out as "あ", "い", then the blank
                ' one.
                hsekiList = vList _
                            .Cast(Of Object) _
                            .Where(Function(obj) Not DirectCast(obj, CreationUser).GetHurigana.Equals(String.Empty)) _
                            .OrderBy(Function(obj) DirectCast(obj, CreationUser).GetHurigana) _
                            .ThenBy(Function(obj) DirectCast(obj, CreationUser).GetInsuredNo) _
                            .ThenBy(Function(obj) DirectCast(obj, CreationUser).GetInsuranceNo) _
                            .ToList

                '振り仮名が設定されていない利用者をListに詰める
                noKanaUsers = vList _
                            .Cast(Of Object) _
                            .Where(Function(obj) DirectCast(obj, CreationUser).GetHurigana.Equals(String.Empty)) _
                            .OrderBy(Function(obj) DirectCast(obj, CreationUser).GetHurigana) _
                            .ThenBy(Function(obj) DirectCast(obj, CreationUser).GetInsuredNo) _
                            .ThenBy(Function(obj) DirectCast(obj, CreationUser).GetInsuranceNo) _
                            .ToList

                '振り仮名が設定されていない利用者を後ろに追加
                For Each noKanaUser As CreationUser In noKanaUsers
                    ' ToList gives a List(Of Object), which implements IList, so Add works and the
                    ' result can be stored in currentUsers.
                    hsekiList.Add(noKanaUser)
                Next

                '利用者フィールドにListをセット
                currentUsers = hsekiList

            Else
                '降順の場合
                currentUsers = invoiceCtl.GetCreationUserList(ymm, styleNo, sortItem)
            End If

            ' searchUsers is refilled as a separate list holding the same CreationUser objects, so
            ' later changes to currentUsers do not alter it.
            Me.searchUsers.Clear()
            For index = 0 To currentUsers.Count - 1
                Dim listUser As CreationUser = currentUsers(index)
                'Populating Search Array list
                Me.searchUsers.Add(listUser)
            Next index

            ' Setting RowCount to 0 first removes every existing row, so the grid is rebuilt at
            ' the new count rather than keeping old rows.
            spr_List.RowCount = 0
            spr_List.RowCount = currentUsers.Count

        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try


    End Sub

#End Region

End Class
End Namespace
