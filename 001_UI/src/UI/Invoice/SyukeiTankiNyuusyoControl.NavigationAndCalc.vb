' Handles this page's navigation buttons (Next, End), its three recalculation buttons, and the
' disposal of the shared ledger controls. Next and End follow the same path. They validate the
' input, check public expense, push totalInfoList into StyleInvoice, then remove and re-add the
' detail entries in three groups, each kept per key 1 to 3 in detailInfoList, tktDetailInfoList
' and baseUpDetailInfoList. Next then re-reads those lists from StyleInvoice and notifies the next
' page; End calls SaveStyle and notifies completion instead. Every write happens only after
' validation passes, and a failure at any step shows a dialog and stops before the observer is
' notified.
Imports UI.Business.Invoice
Imports UI.Common
Imports UI.Common.Resources

Namespace UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements Invoice.IInvoiceDataOperation

#Region "画面遷移制御"
    ''' <summary>
    ''' 次への遷移
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext
        ' Only InvalidDataException, InvoiceException and BusinessException are caught here;
        ' unlike the End handler there is no general Exception catch, so other exception types
        ' leave this handler.
        Try
            ' In Reference mode all validation and write-back is skipped; only flgNext is set and
            ' the next-page notification is sent.
            If currentMode <> PageMode.Reference Then

                'バリデーション
                ValidateDataAll(icmb_Code.SelectedIndex)

                ' This call sits outside the inner Try, so its InvoiceException or
                ' BusinessException reaches the outer handlers, which show it and skip the
                ' notification.
                StyleInvoice.CheckUsePublicExpense()
                Try
                    ' Exceptions from this comparison are handled locally. An InvoiceException
                    ' asks the user to confirm and continues unless they answer No. A
                    ' BusinessException shows an attention dialog and aborts.
                    StyleInvoice.ComparePublicExpenseWeightedAmount()
                Catch iex As Business.Invoice.TO.InvoiceException
                    ' Only an explicit No aborts; any other dialog result falls through to the
                    ' write-back below.
                    If MessageBoxViewer.ShowConfirmDialog(iex) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                Catch bex As Business.BusinessException
                    MessageBoxViewer.ShowAttentionDialog(bex)
                    Exit Sub
                End Try

                ' Called before the loop below, so whatever it changes in the control's totals is
                ' what gets passed to StyleInvoice.
                UpdateTotalInfoForSyoguksn(True)

                ' Each entry of totalInfoList is handed to StyleInvoice.UpdateTotalInfo one by
                ' one.
                For Each totalInfo As Business.Invoice.TO.TotalInfo In totalInfoList
                    StyleInvoice.UpdateTotalInfo(totalInfo)
                Next

                '----------------------------------------------------------------------
                '記事別内訳情報
                '----------------------------------------------------------------------
                '傷害食料：規格単位ではなく郵便物種類単位でDELETE-INSERTを制御する必要あり
                For Each detailInfo As Business.Invoice.TO.DetailInfo In StyleInvoice.GetDetailInfoListForSyoguksn
                    ' Nothing entries are skipped here and in every add loop below, so a list may
                    ' safely hold gaps.
                    If IsNothing(detailInfo) = False Then
                        ' All entries from the parameterless GetDetailInfoListForSyoguksn are
                        ' removed before keys 1 to 3 are added, so removal must stay ahead of the
                        ' adds.
                        StyleInvoice.RemoveDetailInfo(detailInfo)
                    End If
                Next
                ' Each non-null entry of detailInfoList(1), (2) and (3) is added with True, in key
                ' order 1, 2, 3.
                For Each detailInfo1 As Business.Invoice.TO.DetailInfo In detailInfoList(1)
                    If IsNothing(detailInfo1) = False Then
                        StyleInvoice.AddDetailInfo(detailInfo1, True)
                    End If
                Next
                For Each detailInfo2 As Business.Invoice.TO.DetailInfo In detailInfoList(2)
                    If IsNothing(detailInfo2) = False Then
                        StyleInvoice.AddDetailInfo(detailInfo2, True)
                    End If
                Next
                For Each detailInfo3 As Business.Invoice.TO.DetailInfo In detailInfoList(3)
                    If IsNothing(detailInfo3) = False Then
                        StyleInvoice.AddDetailInfo(detailInfo3, True)
                    End If
                Next
                ' The three lists are replaced with what StyleInvoice now returns per key, so the
                ' gate loops below test the refreshed lists, not the ones just added.
                detailInfoList(1) = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                detailInfoList(2) = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                detailInfoList(3) = StyleInvoice.GetDetailInfoListForSyoguksn(3)

                '特定国は全規格まとめてDELETE-INSERTの制御(規格別分類なし)
                For Each tokuteiDetailInfo As Business.Invoice.TO.DetailInfo In StyleInvoice.GetDetailInfoListForTokuteiSyoguksn
                    ' Every entry of the tkt group is removed up front, whether or not its key is
                    ' re-added below.
                    If IsNothing(tokuteiDetailInfo) = False Then
                        StyleInvoice.RemoveDetailInfo(tokuteiDetailInfo)
                    End If
                Next
                ' detailInfoList(1) acts as a gate. For example, with {Nothing, a, b} the loop
                ' skips Nothing, adds all of tktDetailInfoList(1) at a, then exits, so b adds
                ' nothing more. If the list is empty or all Nothing, key 1's tkt entries stay
                ' removed.
                For Each detailInfo1 As Business.Invoice.TO.DetailInfo In detailInfoList(1)
                    If IsNothing(detailInfo1) = False Then
                        For Each TKdetailInfo1 As Business.Invoice.TO.DetailInfo In tktDetailInfoList(1)
                            If IsNothing(TKdetailInfo1) = False Then
                                StyleInvoice.AddDetailInfo(TKdetailInfo1, True)
                            End If
                        Next
                        ' Exit For makes the inner additions happen exactly once per key, however
                        ' many non-null detail entries exist.
                        Exit For
                    End If
                Next
                For Each detailInfo2 As Business.Invoice.TO.DetailInfo In detailInfoList(2)
                    If IsNothing(detailInfo2) = False Then
                        For Each TKdetailInfo2 As Business.Invoice.TO.DetailInfo In tktDetailInfoList(2)
                            If IsNothing(TKdetailInfo2) = False Then
                                StyleInvoice.AddDetailInfo(TKdetailInfo2, True)
                            End If
                        Next
                        Exit For
                    End If
                Next
                For Each detailInfo3 As Business.Invoice.TO.DetailInfo In detailInfoList(3)
                    If IsNothing(detailInfo3) = False Then
                        For Each TKdetailInfo3 As Business.Invoice.TO.DetailInfo In tktDetailInfoList(3)
                            If IsNothing(TKdetailInfo3) = False Then
                                StyleInvoice.AddDetailInfo(TKdetailInfo3, True)
                            End If
                        Next
                        Exit For
                    End If
                Next
                ' The tkt lists are re-read from StyleInvoice per key, as the detail lists were
                ' above.
                tktDetailInfoList(1) = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                tktDetailInfoList(2) = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                tktDetailInfoList(3) = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)

                '設置/西暦のDELETE-INSERTの制御
                For Each detailInfoSetuBaseUp As Business.Invoice.TO.DetailInfo In StyleInvoice.GetDetailInfoListForBaseUpksn
                    ' Same remove-then-gated-add pattern as the tkt group, applied to
                    ' baseUpDetailInfoList.
                    If IsNothing(detailInfoSetuBaseUp) = False Then
                        StyleInvoice.RemoveDetailInfo(detailInfoSetuBaseUp)
                    End If
                Next
                ' Again gated on the refreshed detailInfoList(1); key 1's base-up entries are
                ' re-added only when it has a non-null entry.
                For Each detailInfo1 As Business.Invoice.TO.DetailInfo In detailInfoList(1)
                    If IsNothing(detailInfo1) = False Then
                        For Each setuKsnDetailInfo1 As Business.Invoice.TO.DetailInfo In baseUpDetailInfoList(1)
                            If IsNothing(setuKsnDetailInfo1) = False Then
                                StyleInvoice.AddDetailInfo(setuKsnDetailInfo1, True)
                            End If
                        Next
                        Exit For
                    End If
                Next
                For Each detailInfo2 As Business.Invoice.TO.DetailInfo In detailInfoList(2)
                    If IsNothing(detailInfo2) = False Then
                        For Each setuKsnDetailInfo2 As Business.Invoice.TO.DetailInfo In baseUpDetailInfoList(2)
                            If IsNothing(setuKsnDetailInfo2) = False Then
                                StyleInvoice.AddDetailInfo(setuKsnDetailInfo2, True)
                            End If
                        Next
                        Exit For
                    End If
                Next
                For Each detailInfo3 As Business.Invoice.TO.DetailInfo In detailInfoList(3)
                    If IsNothing(detailInfo3) = False Then
                        For Each setuKsnDetailInfo3 As Business.Invoice.TO.DetailInfo In baseUpDetailInfoList(3)
                            If IsNothing(setuKsnDetailInfo3) = False Then
                                StyleInvoice.AddDetailInfo(setuKsnDetailInfo3, True)
                            End If
                        Next
                        Exit For
                    End If
                Next
                ' The base-up lists are refreshed per key after the adds, as the other two groups
                ' are.
                baseUpDetailInfoList(1) = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                baseUpDetailInfoList(2) = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                baseUpDetailInfoList(3) = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
            End If

            ' Reached only when every step above completed, or in Reference mode; any exception
            ' jumps to the handlers first, so flgNext is not set on failure.
            flgNext = True
            '自身のコントロール外でも-SavePageし、Serviceを再生成
            '========================================================
            'Observerパターン
            'ページ遷移通知/ページ遷移時にNotify(1/3) - start
            '--------------------------------------------------------
            observable.NotifyNextPage(PageTransition.NextPage)
            '========================================================
            'ページ遷移通知/ページ遷移時にNotify(1/3) - end
            '========================================================
        Catch iex As InvalidDataException
            ' Shows the message for the exception's code, then moves focus to the offending
            ' control when the exception carries one.
            MessageBoxViewer.ShowDialog(iex.GetCode())
            If Not iex.GetControl() Is Nothing Then
                iex.GetControl().Focus()
            End If
        Catch inex As Business.Invoice.TO.InvoiceException
            ' Invoice-level errors are shown as warnings; no notification is sent.
            MessageBoxViewer.ShowWarningDialog(inex)
        Catch bex As Business.BusinessException
            ' Business errors are shown as errors; the page stays where it is.
            MessageBoxViewer.ShowErrorDialog(bex)
        End Try
    End Sub

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickEnd() Handles ctrl_ScreenSwitchControl.ClickEnd
        ' Unlike ClickNext, this also catches any other Exception, and every handler exits without
        ' sending NotifyDone.
        Try
            ' In Reference mode nothing is validated or saved; only NotifyDone runs.
            If currentMode <> PageMode.Reference Then

                'バリデーション
                ValidateDataAll(icmb_Code.SelectedIndex)

                ' Same public-expense check and confirmation flow as in ClickNext.
                StyleInvoice.CheckUsePublicExpense()
                Try
                    StyleInvoice.ComparePublicExpenseWeightedAmount()
                Catch iex As Business.Invoice.TO.InvoiceException
                    If MessageBoxViewer.ShowConfirmDialog(iex) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                Catch bex As Business.BusinessException
                    MessageBoxViewer.ShowAttentionDialog(bex)
                    Exit Sub
                End Try
                ' Totals are refreshed and pushed in the same order as in ClickNext.
                UpdateTotalInfoForSyoguksn(True)
                '合計情報の情報更新
                For Each totalInfo As Business.Invoice.TO.TotalInfo In totalInfoList
                    StyleInvoice.UpdateTotalInfo(totalInfo)
                Next
                '----------------------------------------------------------------------
                '記事別内訳情報
                '----------------------------------------------------------------------
                '全てDELETE-INSERTの制御
                '傷害食料：規格単位ではなく全規格に制御を変更
                StyleInvoice.RemoveAllDetailInfoForSyoguksn()
                ' After RemoveAllDetailInfoForSyoguksn clears the whole group, keys 1 to 3 are
                ' re-added. The lists are not re-read afterwards, because SaveStyle follows.
                For Each detailInfo1 As Business.Invoice.TO.DetailInfo In detailInfoList(1)
                    If IsNothing(detailInfo1) = False Then
                        StyleInvoice.AddDetailInfo(detailInfo1, True)
                    End If
                Next
                For Each detailInfo2 As Business.Invoice.TO.DetailInfo In detailInfoList(2)
                    If IsNothing(detailInfo2) = False Then
                        StyleInvoice.AddDetailInfo(detailInfo2, True)
                    End If
                Next
                For Each detailInfo3 As Business.Invoice.TO.DetailInfo In detailInfoList(3)
                    If IsNothing(detailInfo3) = False Then
                        StyleInvoice.AddDetailInfo(detailInfo3, True)
                    End If
                Next

                '特定国：規格単位ではなく全規格に制御を変更
                StyleInvoice.RemoveAllDetailInfoForTktSyoguksn()
                ' Same gate as in ClickNext: the tkt entries for a key are added once, only if
                ' that key's detailInfoList has a non-null entry.
                For Each detailInfo1 As Business.Invoice.TO.DetailInfo In detailInfoList(1)
                    If IsNothing(detailInfo1) = False Then
                        For Each tkdetailInfo1 As Business.Invoice.TO.DetailInfo In tktDetailInfoList(1)
                            If IsNothing(tkdetailInfo1) = False Then
                                StyleInvoice.AddDetailInfo(tkdetailInfo1, True)
                            End If
                        Next
                        Exit For
                    End If
                Next
                For Each detailInfo2 As Business.Invoice.TO.DetailInfo In detailInfoList(2)
                    If IsNothing(detailInfo2) = False Then
                        For Each tkdetailInfo2 As Business.Invoice.TO.DetailInfo In tktDetailInfoList(2)
                            If IsNothing(tkdetailInfo2) = False Then
                                StyleInvoice.AddDetailInfo(tkdetailInfo2, True)
                            End If
                        Next
                        Exit For
                    End If
                Next
                For Each detailInfo3 As Business.Invoice.TO.DetailInfo In detailInfoList(3)
                    If IsNothing(detailInfo3) = False Then
                        For Each tkdetailInfo3 As Business.Invoice.TO.DetailInfo In tktDetailInfoList(3)
                            If IsNothing(tkdetailInfo3) = False Then
                                StyleInvoice.AddDetailInfo(tkdetailInfo3, True)
                            End If
                        Next
                        Exit For
                    End If
                Next

                '設置/西暦：規格単位ではなく全規格に制御を変更
                StyleInvoice.RemoveAllDetailInfoForBaseUpksn()
                ' Base-up entries use the same gate. When all three keys are done, SaveStyle
                ' persists everything, and it is reached only if no step threw.
                For Each detailInfo1 As Business.Invoice.TO.DetailInfo In detailInfoList(1)
                    If IsNothing(detailInfo1) = False Then
                        For Each setuBaseUpdetailInfo1 As Business.Invoice.TO.DetailInfo In baseUpDetailInfoList(1)
                            If IsNothing(setuBaseUpdetailInfo1) = False Then
                                StyleInvoice.AddDetailInfo(setuBaseUpdetailInfo1, True)
                            End If
                        Next
                        Exit For
                    End If
                Next
                For Each detailInfo2 As Business.Invoice.TO.DetailInfo In detailInfoList(2)
                    If IsNothing(detailInfo2) = False Then
                        For Each setuBaseUpdetailInfo2 As Business.Invoice.TO.DetailInfo In baseUpDetailInfoList(2)
                            If IsNothing(setuBaseUpdetailInfo2) = False Then
                                StyleInvoice.AddDetailInfo(setuBaseUpdetailInfo2, True)
                            End If
                        Next
                        Exit For
                    End If
                Next
                ' Last gate before SaveStyle. With an empty detailInfoList(3), key 3's base-up
                ' entries remain removed in what is saved.
                For Each detailInfo3 As Business.Invoice.TO.DetailInfo In detailInfoList(3)
                    If IsNothing(detailInfo3) = False Then
                        For Each setuBaseUpdetailInfo3 As Business.Invoice.TO.DetailInfo In baseUpDetailInfoList(3)
                            If IsNothing(setuBaseUpdetailInfo3) = False Then
                                StyleInvoice.AddDetailInfo(setuBaseUpdetailInfo3, True)
                            End If
                        Next
                        Exit For
                    End If
                Next

                '保存
                StyleInvoice.SaveStyle()
            End If

            '========================================================
            'Observerパターン
            '完了通知 - start
            '--------------------------------------------------------
            observable.NotifyDone()
            '========================================================
            '完了通知 - end
            '========================================================
        Catch iex As InvalidDataException
            ' Same message-and-focus handling as in ClickNext, but without flgNext or any
            ' notification.
            MessageBoxViewer.ShowDialog(iex.GetCode())
            If Not iex.GetControl() Is Nothing Then
                iex.GetControl().Focus()
            End If
            ' Each Exit Sub here only leaves the handler early; the effect is the same as falling
            ' through to End Sub.
            Exit Sub
        Catch inex As Business.Invoice.TO.InvoiceException
            MessageBoxViewer.ShowWarningDialog(inex)
            Exit Sub
        Catch bex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(bex)
            Exit Sub
        Catch ex As Exception
            ' Catch-all for any exception type not caught above; it is shown as an error dialog.
            MessageBoxViewer.ShowErrorDialog(ex)
            Exit Sub
        End Try
    End Sub
#End Region

#Region "自動計算ボタン"
    ''' <summary>
    ''' 自動計算処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_AutoButton_Click(sender As Object, e As EventArgs) Handles btn_AutoButton.Click
        ' ValidateData1 runs before CheckProcess1, so invalid input stops the flow before any
        ' recalculation or button change.
        Try
            'バリデーション
            ValidateData1(icmb_Code.SelectedIndex)
            'チェックボックスによる各計算(前回調整)
            CheckProcess1(icmb_Code.SelectedIndex)

            ' Refreshed after CheckProcess1, so the controls reflect the recalculated values.
            SetTradingVolumeControl()

            ' Both buttons get the same IsTradingVolume result for the current style number; the
            ' check is evaluated once for each button.
            ctrl_ScreenSwitchControl.btn_KinkyuEnabled = IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo)
            ctrl_ScreenSwitchControl.btn_TokuteiEnabled = IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo)

            If currentMode <> PageMode.Reference Then
                ' The flag is cleared before the emergency check, so WKC033 is shown at most once
                ' per time the flag is set, and never in Reference mode.
                If flgKinkyuMessage Then
                    flgKinkyuMessage = False
                    '緊急が存在する場合の警告メッセージ
                    If StyleInvoice.ExistsEmergencyDetail = True Then
                        ' Shown only when StyleInvoice reports an emergency detail.
                        MessageBoxViewer.ShowDialog("WKC033")
                    End If
                End If
            End If

            'Focus制御
            SetFocasInputArea()

            '項目色変え
            SetLabelColor()
        Catch iex As InvalidDataException
            ' An invalid field shows its message code and receives focus, and the focus and colour
            ' steps below are skipped.
            MessageBoxViewer.ShowDialog(iex.GetCode())
            If Not iex.GetControl() Is Nothing Then
                iex.GetControl().Focus()
            End If
        Catch ibex As Business.Invoice.TO.InvoiceException
            MessageBoxViewer.ShowWarningDialog(ibex)
            ' On an invoice warning the input area is refocused, but SetLabelColor is not rerun.
            SetFocasInputArea()
        Catch ex As Exception
            ' Any other failure is shown as an error with no refocus.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

#Region "規格再計算ボタン"
    ''' <summary>
    ''' 規格再計算処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_KReviseButton_Click(sender As Object, e As EventArgs) Handles btn_KReviseButton.Click
        Try
            ' The process value for the selected index picks the validation: 1 uses ValidateData2,
            ' 3 uses ValidateData4. Any other value, for example 2, skips validation and goes
            ' straight to CheckProcess2.
            If tableProcessTotal(icmb_Code.SelectedIndex).process = 1 Then
                'バリデーション(自動->規格)
                ValidateData2(icmb_Code.SelectedIndex)
            ElseIf tableProcessTotal(icmb_Code.SelectedIndex).process = 3 Then
                'バリデーション(島配賦->規格)
                ValidateData4(icmb_Code.SelectedIndex)
            End If
            'チェックボックスによる各計算(規格再計算)
            CheckProcess2(icmb_Code.SelectedIndex)

            'Focus制御
            SetFocasInputArea()

            '項目色変え
            SetLabelColor()
        Catch iex As InvalidDataException
            ' Validation failure shows its code and focuses the field, so CheckProcess2 does not
            ' run.
            MessageBoxViewer.ShowDialog(iex.GetCode())
            If Not iex.GetControl() Is Nothing Then
                iex.GetControl().Focus()
            End If
        Catch ibex As Business.Invoice.TO.InvoiceException
            ' The warning is shown, and the focus and colour refresh are skipped.
            MessageBoxViewer.ShowWarningDialog(ibex)
            Exit Sub
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

#Region "貨物再計算ボタン"
    ''' <summary>
    ''' 貨物再計算処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_FReviseButton_Click(sender As Object, e As EventArgs) Handles btn_FReviseButton.Click
        ' ValidateData3 must pass before CheckProcess3 and the insurance calculation run; a
        ' failure skips both.
        Try
            'バリデーション
            ValidateData3(icmb_Code.SelectedIndex)
            CheckProcess3(icmb_Code.SelectedIndex)

            ' Runs only when CheckProcess3 returned without an exception.
            CalcInsuranceUserWeightedAmount()

            'Focus制御
            SetFocasInputArea()

            '項目色変え
            SetLabelColor()
        Catch iex As InvalidDataException
            ' Same message-and-focus handling as in the other recalculation buttons.
            MessageBoxViewer.ShowDialog(iex.GetCode())
            If Not iex.GetControl() Is Nothing Then
                iex.GetControl().Focus()
            End If
        Catch ibex As Business.Invoice.TO.InvoiceException
            MessageBoxViewer.ShowWarningDialog(ibex)
            Exit Sub
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

#Region "台帳参照処理"
    ''' <summary>
    ''' 台帳参照処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mnu_ControlClose()
        ' Each of the five ScreenControl controls is disposed only if it is set; the fields are
        ' not set to Nothing afterwards.
        If Not (ScreenControl.officeLedgerControl Is Nothing) Then
            ScreenControl.officeLedgerControl.Dispose()
        End If
        If Not (ScreenControl.insuranceLedgerControl Is Nothing) Then
            ScreenControl.insuranceLedgerControl.Dispose()
        End If
        If Not (ScreenControl.userLedgerControl Is Nothing) Then
            ScreenControl.userLedgerControl.Dispose()
        End If
        If Not (ScreenControl.senderPrepareControl Is Nothing) Then
            ScreenControl.senderPrepareControl.Dispose()
        End If
        If Not (ScreenControl.serviceMasterControl Is Nothing) Then
            ScreenControl.serviceMasterControl.Dispose()
        End If
    End Sub
#End Region

End Class
End Namespace
