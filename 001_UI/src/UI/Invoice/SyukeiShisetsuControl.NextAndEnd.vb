' Moves the facility totals screen's input into the shared StyleInvoice object when the user
' leaves the page, and handles the button that opens the special-treatment popups. Next and End
' run the same steps in the same order: validate, check public-expense amounts, push each
' TotalInfo into StyleInvoice, then rebuild three groups of DetailInfo rows. Those groups are the
' plain, tkt and baseUp rows, each held in an array indexed 1 to 3. Next reads the rebuilt rows
' back into the arrays and asks the observer for the next page, while End calls SaveStyle and
' reports completion. In reference mode both skip all of this and only send their notification.
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Invoice.TO.Shinsa
Imports Business.Invoice.DAO.Dto
Imports Business.Invoice.Style



Namespace UI.Invoice
    Partial Public Class SyukeiShisetsuControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

#Region "field"

#End Region

#Region " 必須処理 "

#Region "次へ"

        ''' <summary>
        ''' Next-button handler. Any validation or business exception raised in the body jumps to
        ''' the outer Catch clauses, which show a dialog and return, so NotifyNextPage is reached
        ''' only when every step succeeds.
        ''' </summary>
        Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext
            Try
                ' Reference mode changes nothing, so it falls straight through to the page
                ' notification without validating or touching StyleInvoice.
                If currentMode = PageMode.Reference Then
                    '参照モードのとき

                Else
                    ' バリデーションチェック
                    ValidateDataAll(Me.icmb_Code.SelectedIndex)

                    'ADD start 20120423
                    '公費金額同時入力チェック時
                    StyleInvoice.CheckUsePublicExpense()
                    ' CheckUsePublicExpense sits outside this inner Try, so its exceptions go to
                    ' the outer handlers; only the weighted-amount comparison gets the
                    ' confirm-or-abort handling below.
                    Try
                        Me.StyleInvoice.ComparePublicExpenseWeightedAmount()
                    Catch exp As Business.Invoice.TO.InvoiceException
                        ' Any answer other than No falls out of the Select and continues with the
                        ' save steps, so the user can accept the mismatch; No leaves the handler
                        ' before anything is written to StyleInvoice.
                        Select Case MessageBoxViewer.ShowConfirmDialog(exp)
                            Case System.Windows.Forms.DialogResult.No
                                '戻り
                                Exit Sub
                        End Select
                    Catch bExp As Business.BusinessException
                        ' VB tries Catch clauses from top to bottom, so an exception that matches
                        ' the InvoiceException clause above never reaches this one; here the
                        ' handler always shows an attention dialog and aborts.
                        MessageBoxViewer.ShowAttentionDialog(bExp)
                        Exit Sub
                    End Try
                    'ADD end 20120423

                    '入力データの収集
                    'ADD START 2019.11.26
                    '変更削除用
                    Me.UpdateTotalInfoForSyoguksn(True)
                    'ADD END 2019.11.26
                    '総合計TOの取得

                    '施術和暦対応 2018.11.13
                    '施術料金について、DBに登録されている値を取得し計算する。合計金額の編集モードを解除するため。
                    For Each ti As TotalInfo In Me.totalInfoList

                        ' Each TotalInfo held by the control is pushed into StyleInvoice after
                        ' UpdateTotalInfoForSyoguksn(True) has run, so the style object has the
                        ' totals before its detail rows are rebuilt.
                        Me.StyleInvoice.UpdateTotalInfo(ti)

                    Next

                    '------------------------------------------------------------------------
                    '明細TO整備

                    '申請書用
                    '往療料の整備
                    For Each di As DetailInfo In StyleInvoice.GetDetailInfoListForSyoguksn
                        ' Every loop in this file skips Nothing entries, both in lists returned by
                        ' StyleInvoice and in the control's own arrays, so Nothing is never passed
                        ' to RemoveDetailInfo or AddDetailInfo.
                        If IsNothing(di) Then
                            Continue For
                        End If
                        ' The rows StyleInvoice currently reports are removed one at a time before
                        ' the control's slot 1 to 3 rows are added back.
                        StyleInvoice.RemoveDetailInfo(di)
                    Next
                    ' Slots 1, 2 and 3 are added in that order; AddDetailInfo is called with True
                    ' for every row in this file, and what that flag means is decided inside
                    ' StyleInvoice.
                    For Each di As DetailInfo In detailInfoList(1)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        StyleInvoice.AddDetailInfo(di, True)

                    Next
                    For Each di As DetailInfo In detailInfoList(2)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        StyleInvoice.AddDetailInfo(di, True)
                    Next
                    For Each di As DetailInfo In detailInfoList(3)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        StyleInvoice.AddDetailInfo(di, True)
                    Next

                    ' After the adds, the arrays are reloaded from StyleInvoice so the control
                    ' holds the rows as StyleInvoice now reports them; later Next or End clicks
                    ' work from these reloaded lists.
                    detailInfoList(1) = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                    detailInfoList(2) = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                    detailInfoList(3) = StyleInvoice.GetDetailInfoListForSyoguksn(3)

                    '---

                    '特例申請書用
                    '往療料の整備
                    For Each di As DetailInfo In StyleInvoice.GetDetailInfoListForTokuteiSyoguksn
                        If IsNothing(di) Then
                            Continue For
                        End If
                        ' Tkt rows are cleared with the unindexed getter
                        ' GetDetailInfoListForTokuteiSyoguksn. They are read back later with the
                        ' indexed GetDetailInfoListForTktSyoguksn, a different method.
                        StyleInvoice.RemoveDetailInfo(di)
                    Next
                    For Each di As DetailInfo In detailInfoList(1)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        ' The outer loop over the same detailInfoList slot controls whether the
                        ' tkt rows are written: if that slot has no non-Nothing entry, none of the
                        ' slot's tkt rows reach StyleInvoice. Otherwise AddDetailInfo is called
                        ' for them once per such entry.
                        For Each dtl As DetailInfo In tktDetailInfoList(1)
                            If IsNothing(dtl) Then
                                Continue For
                            End If
                            StyleInvoice.AddDetailInfo(dtl, True)
                        Next
                    Next
                    For Each di As DetailInfo In detailInfoList(2)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        For Each dtl As DetailInfo In tktDetailInfoList(2)
                            If IsNothing(dtl) Then
                                Continue For
                            End If
                            StyleInvoice.AddDetailInfo(dtl, True)
                        Next
                    Next
                    For Each di As DetailInfo In detailInfoList(3)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        For Each dtl As DetailInfo In tktDetailInfoList(3)
                            If IsNothing(dtl) Then
                                Continue For
                            End If
                            StyleInvoice.AddDetailInfo(dtl, True)
                        Next
                    Next

                    ' Reload the tkt arrays from StyleInvoice so the next click starts from what
                    ' it now holds.
                    tktDetailInfoList(1) = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                    tktDetailInfoList(2) = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                    tktDetailInfoList(3) = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                    '---

                    '集計・施設入所者の療養費の支払
                    '往療料の整備
                    For Each di As DetailInfo In StyleInvoice.GetDetailInfoListForBaseUpksn()
                        If IsNothing(di) Then
                            Continue For
                        End If
                        ' BaseUp rows are cleared using GetDetailInfoListForBaseUpksn but read
                        ' back using GetDetailInfoListForSisetuBaseUpksn. Keep both getters in
                        ' mind when changing which rows count as baseUp rows.
                        StyleInvoice.RemoveDetailInfo(di)
                    Next
                    For Each di As DetailInfo In detailInfoList(1)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        ' This uses the same slot gating as the tkt block: a slot of
                        ' baseUpDetailInfoList is added only when the same slot of detailInfoList
                        ' holds a non-Nothing row.
                        For Each dtl As DetailInfo In baseUpDetailInfoList(1)
                            If IsNothing(dtl) Then
                                Continue For
                            End If
                            StyleInvoice.AddDetailInfo(dtl, True)
                        Next
                    Next
                    '加算の整備
                    For Each di As DetailInfo In detailInfoList(2)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        For Each dtl As DetailInfo In baseUpDetailInfoList(2)
                            If IsNothing(dtl) Then
                                Continue For
                            End If
                            StyleInvoice.AddDetailInfo(dtl, True)
                        Next
                    Next
                    '療養費の整備
                    For Each di As DetailInfo In detailInfoList(3)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        For Each dtl As DetailInfo In baseUpDetailInfoList(3)
                            If IsNothing(dtl) Then
                                Continue For
                            End If
                            StyleInvoice.AddDetailInfo(dtl, True)
                        Next
                    Next
                    ' Reload the baseUp arrays in the same way as the plain and tkt arrays above.
                    baseUpDetailInfoList(1) = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                    baseUpDetailInfoList(2) = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                    baseUpDetailInfoList(3) = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)


                End If
                ' flgNext is set in reference mode as well. It is set only when nothing above
                ' threw, because any exception jumps past this line.
                flgNext = True
                ' SaveStyle is not called on this path; the collected data is left in StyleInvoice
                ' and the observer moves to the next page.
                Me.observable.NotifyNextPage(PageTransition.NextPage)

            Catch exp As InvalidDataException
                ' 無効項目データ
                MessageBoxViewer.ShowDialog(exp.GetCode)
                ' 対象のコントロールへフォーカスをセット
                If exp.GetControl IsNot Nothing Then
                    ' InvalidDataException carries a message code and, when it has one, the
                    ' control holding the bad value, so focus returns to the field the user must
                    ' correct.
                    exp.GetControl.Focus()
                End If
            Catch exp As Business.Invoice.TO.InvoiceException
                ' 自費集計項目エラー
                MessageBoxViewer.ShowWarningDialog(exp)
            Catch exp As Business.BusinessException
                '売上額不整合チェックエラー
                MessageBoxViewer.ShowErrorDialog(exp)
            End Try
        End Sub

#End Region
#Region "終了"

        ''' <summary>
        ''' End-button handler. It shares the Next handler's validation and public-expense steps,
        ''' but it clears detail rows with bulk removal calls and ends with SaveStyle and NotifyDone
        ''' instead of a page change.
        ''' </summary>
        Private Sub ctrl_ScreenSwitchControl_ClickEnd() Handles ctrl_ScreenSwitchControl.ClickEnd
            Try
                ' In reference mode nothing is saved; the handler only reports completion.
                If currentMode = PageMode.Reference Then

                Else
                    ' バリデーションチェック
                    ValidateDataAll(Me.icmb_Code.SelectedIndex)

                    'ADD start 20120423
                    '公費金額同時入力チェック時
                    StyleInvoice.CheckUsePublicExpense()
                    Try
                        Me.StyleInvoice.ComparePublicExpenseWeightedAmount()
                    Catch exp As Business.Invoice.TO.InvoiceException
                        Select Case MessageBoxViewer.ShowConfirmDialog(exp)
                            Case System.Windows.Forms.DialogResult.No
                                '戻り
                                Exit Sub
                        End Select
                    Catch bExp As Business.BusinessException
                        MessageBoxViewer.ShowAttentionDialog(bExp)
                        ' Leaving here skips SaveStyle and NotifyDone. Nothing has been written to
                        ' StyleInvoice yet, because the totals are pushed only after this check.
                        Exit Sub
                    End Try
                    'ADD end 20120423
                    '入力データの収集
                    '総合計TOの取得
                    'ADD START 2019.11.26
                    '変更削除用
                    Me.UpdateTotalInfoForSyoguksn(True)
                    'ADD END 2019.11.26
                    For Each ti As TotalInfo In Me.totalInfoList

                        ' Totals are written before the detail rows, the same order as in the Next
                        ' handler.
                        StyleInvoice.UpdateTotalInfo(ti)
                    Next

                    '------------------------------------------------------------------------
                    '往療料と加算の処理(施術一覧に反映)
                    'REV 管理マスタの診療月変更対応_20170327
                    '明細書き換え対応 今回保存した値で書き換える作り
                    '明細更新 ADD 2019/7/22
                    Me.StyleInvoice.RemoveAllDetailInfoForSyoguksn()

                    '往療料の整備
                    For Each di As DetailInfo In detailInfoList(1)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        ' Plain rows were cleared in bulk by RemoveAllDetailInfoForSyoguksn,
                        ' whereas Next removes them one at a time. Because the handler ends with
                        ' NotifyDone, the arrays are not reloaded afterwards.
                        StyleInvoice.AddDetailInfo(di, True)
                    Next
                    '---
                    '加算用
                    For Each di As DetailInfo In detailInfoList(2)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        StyleInvoice.AddDetailInfo(di, True)
                    Next
                    '療養費の整備
                    For Each di As DetailInfo In detailInfoList(3)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        StyleInvoice.AddDetailInfo(di, True)

                    Next

                    '------------------------------------------------------------------------
                    'ADD START 2021.04.15 No.83 【保健】カラー印刷の末尾に特例療養費往療一覧が印刷される*
                    '特例申請書用
                    '往療料の処理
                    '明細更新 ADD 2021.04.13
                    Me.StyleInvoice.RemoveAllDetailInfoForTktSyoguksn()
                    '---
                    '往療料の整備
                    For Each di As DetailInfo In detailInfoList(1)
                        ' Tkt rows are cleared in bulk first, then re-added with the same slot
                        ' gating as in Next: a slot's tkt rows are written only when the matching
                        ' detailInfoList slot has a non-Nothing row.
                        If IsNothing(di) Then
                            Continue For
                        End If
                        For Each dtl As DetailInfo In tktDetailInfoList(1)
                            If IsNothing(dtl) Then
                                Continue For
                            End If
                            StyleInvoice.AddDetailInfo(dtl, True)
                        Next
                    Next
                    '加算用
                    For Each di As DetailInfo In detailInfoList(2)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        For Each dtl As DetailInfo In tktDetailInfoList(2)
                            If IsNothing(dtl) Then
                                Continue For
                            End If
                            StyleInvoice.AddDetailInfo(dtl, True)
                        Next
                    Next
                    '療養費の整備
                    For Each di As DetailInfo In detailInfoList(3)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        For Each dtl As DetailInfo In tktDetailInfoList(3)
                            If IsNothing(dtl) Then
                                Continue For
                            End If
                            StyleInvoice.AddDetailInfo(dtl, True)
                        Next
                    Next
                    '------------------------------------------------------------------------

                    '集計・施設入所者の療養費の支払
                    '往療料の処理
                    '明細更新 ADD 2021.04.13
                    StyleInvoice.RemoveAllDetailInfoForBaseUpksn()
                    '往療料の整備
                    For Each di As DetailInfo In detailInfoList(1)
                        ' BaseUp rows follow the same clear-then-add pattern, starting from
                        ' RemoveAllDetailInfoForBaseUpksn.
                        If IsNothing(di) Then
                            Continue For
                        End If
                        For Each dtl As DetailInfo In baseUpDetailInfoList(1)
                            If IsNothing(dtl) Then
                                Continue For
                            End If
                            StyleInvoice.AddDetailInfo(dtl, True)
                        Next
                    Next
                    '加算の整備
                    For Each di As DetailInfo In detailInfoList(2)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        For Each dtl As DetailInfo In baseUpDetailInfoList(2)
                            If IsNothing(dtl) Then
                                Continue For
                            End If
                            StyleInvoice.AddDetailInfo(dtl, True)
                        Next
                    Next
                    '療養費の整備
                    For Each di As DetailInfo In detailInfoList(3)
                        If IsNothing(di) Then
                            Continue For
                        End If
                        For Each dtl As DetailInfo In baseUpDetailInfoList(3)
                            If IsNothing(dtl) Then
                                Continue For
                            End If
                            StyleInvoice.AddDetailInfo(dtl, True)
                        Next
                    Next
                    '入力情報をスタイル請求オブジェクトに保存
                    StyleInvoice.SaveStyle()
                End If
                ' NotifyDone runs only after SaveStyle returns without an exception. If SaveStyle
                ' throws, the Catch clauses below show the error and completion is not reported.
                Me.observable.NotifyDone()


            Catch exp As InvalidDataException
                ' 無効項目データ
                MessageBoxViewer.ShowDialog(exp.GetCode)
                ' 対象のコントロールへフォーカスをセット
                If exp.GetControl IsNot Nothing Then
                    exp.GetControl.Focus()
                End If
            Catch exp As Business.Invoice.TO.InvoiceException
                ' The InvoiceException is shown as a warning and the handler ends without
                ' reporting completion.
                MessageBoxViewer.ShowWarningDialog(exp)
            Catch exp As Business.BusinessException
                '売上額不整合チェックエラー
                MessageBoxViewer.ShowErrorDialog(exp)
            End Try
        End Sub

#End Region
#Region " 附帯の画面遷移制御"

        ''' <summary>
        ''' 窓口対応(診療等窓口)　サービス種別コントロール、申請書作成(施主情報準備)メニューの 
        ''' 入力画面を閉じる処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub mnu_ControlClose()
            ' Each of the five screens held in ScreenControl is disposed only when its field is
            ' not Nothing, so a call with none of them open does nothing.
            If ScreenControl.officeLedgerControl IsNot Nothing Then
                ScreenControl.officeLedgerControl.Dispose()
            End If
            If ScreenControl.insuranceLedgerControl IsNot Nothing Then
                ScreenControl.insuranceLedgerControl.Dispose()
            End If
            If ScreenControl.userLedgerControl IsNot Nothing Then
                ScreenControl.userLedgerControl.Dispose()
            End If
            If ScreenControl.senderPrepareControl IsNot Nothing Then
                ScreenControl.senderPrepareControl.Dispose()
            End If
            If ScreenControl.serviceMasterControl IsNot Nothing Then
                ScreenControl.serviceMasterControl.Dispose()
            End If
        End Sub


        ''' <summary>
        ''' [特定治療]ボタンクリック時の処理
        ''' </summary>
        ''' <param name="index">入力インデックス</param>
        ''' <remarks></remarks>
        Private Sub btn_KinkyuTokutei_Click(ByVal index As Integer) Handles ctrl_ScreenSwitchControl.ClickKinkyu
            'add start 20111228
            mnu_ControlClose()
            '画面クリア
            Select Case StyleInvoice.GetBasicInfo.GetStyleNo
                ' mnu_ControlClose has already run for every style. Only style numbers 09, 31 and
                ' 10 do anything in this Select; any other value goes straight to
                ' SetTradingVolumeControl and the focus call.
                Case "09" 'ADD 20200415 和暦施術対応
                    ' The index picks which popup opens; any value other than 1 or 2 opens none
                    ' but still runs the label checks below.
                    If index = 1 Then
                        '緊急・後療
                        '一覧入力数が足りないため、画面を作成しポップアップで表示
                        '特例申請書発行振り分け可能 2013/12/24
                        Dim kinkyusyoteiForm As New KinkyuSyoteiForm
                        ' ShowDialog is modal and receives StyleInvoice and the current mode, so
                        ' the lines below run only after the popup closes.
                        kinkyusyoteiForm.ShowDialog(Me, Me.StyleInvoice, currentMode)

                        '20170405 フォームポップ画面制御の追加対応
                        If kinkyusyoteiForm.IsCancel Then
                            ' キャンセルの場合
                            SetFocasInputArea()
                            ' A cancel returns before SetTradingVolumeControl, leaving the group
                            ' label and the treatment controls as they were.
                            Exit Sub
                        End If
                        ' On OK the totals list is re-read from StyleInvoice before
                        ' TradingVolumeForSyoguksn and ScreenRefresh redraw the screen from it.
                        totalInfoList = Me.StyleInvoice.GetTotalInfoList
                        Me.TradingVolumeForSyoguksn()
                        Me.ScreenRefresh()
                    ElseIf index = 2 Then
                        '特別療養
                        Dim tokuteiForm As New TokuteiForm
                        ' TokuteiForm is shared by several styles, so its caption and list title
                        ' are set for each style before ShowDialog.
                        tokuteiForm.Text = "特別療養費情報"
                        tokuteiForm.grp_TokuteiChiryoList.Text = "特別療養一覧"
                        tokuteiForm.ShowDialog(Me, Me.StyleInvoice, currentMode)

                        '20170405 フォームポップ画面制御の追加対応
                        If tokuteiForm.IsCancel Then
                            ' キャンセルの場合
                            SetFocasInputArea()
                            Exit Sub
                        End If
                        totalInfoList = Me.StyleInvoice.GetTotalInfoList
                        Me.TradingVolumeForSyoguksn()
                        Me.ScreenRefresh()
                    End If
                    '施術
                    '特定療養と緊急又は後療がある場合、施術種別を特定療養にする
                    If (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).ExistsrecuperationEmergency() = True _
                            Or (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).ExistsrecuperationEmergencySyotei() = True _
                           Then
                        ' The label checks run in sequence and later matches overwrite earlier
                        ' ones. With ExistsrecuperationEmergency and Existsconsulation both True,
                        ' the text becomes 特定治療, then 特別療養, and ends as 特定治療・特別療養. With none True
                        ' it keeps its previous text. DirectCast throws InvalidCastException
                        ' unless StyleInvoice is an OptionStyleInvoice.
                        grp_TradingVolume.Text = "特定治療"
                    End If
                    '施術
                    '特別療養と特定療養又は後療がある場合、施術種別を特定療養・特別療養にする
                    If _
                        (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).Existsconsulation() = True _
                        Then
                        ' In this 09 branch, Or and And always evaluate both Exists calls. The 31
                        ' branch below uses OrElse and AndAlso, which skip the second call once
                        ' the first has decided the result.
                        grp_TradingVolume.Text = "特別療養"
                    End If
                    If (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).ExistsrecuperationEmergency() = True _
                         And (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).Existsconsulation() = True Then
                        grp_TradingVolume.Text = "特定治療・特別療養"
                    End If
                    '施術
                    '特例緊急又は後療と特別療養がある場合
                    If (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).ExistsrecuperationEmergencySyotei() = True _
                         And (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).Existsconsulation() = True Then
                        grp_TradingVolume.Text = "特定治療・特別療養"
                    End If
                ' Style 31 follows the same popup-then-relabel pattern, but uses KinkyuForm for
                ' index 1 and 診療 wording in its labels.
                Case "31" 'ADD 支那鍼の追加
                    If index = 1 Then
                        '緊急
                        '一覧入力数が足りないため、画面を作成しポップアップで表示
                        Dim kinkyuForm As New KinkyuForm
                        kinkyuForm.ShowDialog(Me, Me.StyleInvoice, currentMode)

                        '20170405 フォームポップ画面制御の追加対応
                        If kinkyuForm.IsCancel Then
                            ' キャンセルの場合
                            SetFocasInputArea()
                            Exit Sub
                        End If
                        totalInfoList = Me.StyleInvoice.GetTotalInfoList
                        Me.TradingVolumeForSyoguksn()
                        Me.ScreenRefresh()
                    ElseIf index = 2 Then
                        '特別診療
                        Dim tokuteiForm As New TokuteiForm
                        'ADD 支那鍼の特別診療表示文字対応
                        tokuteiForm.Text = "特別診療費情報"
                        ' The same TokuteiForm is given the 診療 caption and list title for this
                        ' style.
                        tokuteiForm.grp_TokuteiChiryoList.Text = "特別診療一覧"
                        tokuteiForm.ShowDialog(Me, Me.StyleInvoice, currentMode)

                        '20170405 フォームポップ画面制御の追加対応
                        If tokuteiForm.IsCancel Then
                            ' キャンセルの場合
                            SetFocasInputArea()
                            Exit Sub
                        End If
                        totalInfoList = Me.StyleInvoice.GetTotalInfoList
                        Me.TradingVolumeForSyoguksn()
                        Me.ScreenRefresh()
                    End If

                    '支那鍼施術変更対応 ADD 2021.10.19
                    '特定治療と緊急又は後療　又は　　特別診療と緊急又は後療がある場合
                    If (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).ExistsrecuperationEmergency() = True _
                        OrElse (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).ExistsrecuperationEmergencySyotei() = True _
                        Then
                        'ADD 支那鍼の施術文字対応
                        grp_TradingVolume.Text = "特定治療"
                    End If
                    '支那鍼施術変更対応 ADD 2021.10.19
                    '特別診療と特定診療又は後療　又は　　特別診療と緊急又は後療がある場合
                    If (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).Existsconsulation() = True Then
                        'ADD 支那鍼の施術文字対応
                        grp_TradingVolume.Text = "特別診療"
                    End If
                    '支那鍼施術変更対応 ADD 2021.10.19
                    If (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).ExistsrecuperationEmergency() = True _
                         AndAlso (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).Existsconsulation() = True Then
                        'ADD 支那鍼の施術文字対応
                        grp_TradingVolume.Text = "特定治療・特別診療"
                    End If
                    '支那鍼施術変更対応 ADD 2021.10.19
                    '特例緊急又は後療と特別診療がある場合
                    If (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).ExistsrecuperationEmergencySyotei() = True _
                        AndAlso (DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)).Existsconsulation() = True Then
                        ' Example for style 31: if only Existsconsulation is True, the text ends
                        ' as 特別診療; if only ExistsrecuperationEmergencySyotei is True, it ends as
                        ' 特定治療.
                        grp_TradingVolume.Text = "特定治療・特別診療"
                    End If
                ' For style 10 the label is set before the dialog, so it reads 特定診療 even when the
                ' user cancels. There is no index check here, so any button index opens the form.
                Case "10"
                    grp_TradingVolume.Text = "特定診療"
                    Dim trtmFeeForm As New TokuteiForm
                    trtmFeeForm.ShowDialog(Me, Me.StyleInvoice, currentMode)
                    '20170405 フォームポップ画面制御の追加対応
                    If trtmFeeForm.IsCancel Then
                        ' キャンセルの場合
                        SetFocasInputArea()
                        Exit Sub
                    End If
                    totalInfoList = Me.StyleInvoice.GetTotalInfoList
                    Me.TradingVolumeForSyoguksn()
                    Me.ScreenRefresh()

            End Select


            '施術制御
            SetTradingVolumeControl()
            ' Reached only when no popup was cancelled; SetTradingVolumeControl applies the
            ' treatment state before focus returns to the input area.
            SetFocasInputArea()

        End Sub

#End Region

#End Region

    End Class
End Namespace
