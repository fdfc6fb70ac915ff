' Handles the button events of an invoice entry control and clears its display. Every handler
' works on shared state: StyleInvoice, totalInfoList, detailInfoList(1) to (3), currentMode and
' the index selected in icmb_Code. The next and end buttons validate the screen, write the totals
' back, replace the detail rows held by StyleInvoice with the screen's lists and check
' public-expense amounts. Only then do they notify the observer, and the end button also saves.
' The auto, KRevise and FRevise buttons run staged validation and process checks in order, and the
' KinkyuTokutei button opens dialogs that edit StyleInvoice directly, after which totals are
' re-read. Exceptions are turned into dialogs rather than propagated.
Option Strict Off
Option Explicit On

Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Search
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports GrapeCity.Win.Editors

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    Partial Public Class SyukeiTankiNyuusyoControl
        Inherits UserControl
        Implements IInvoiceDataOperation

#Region " メソッド "

#Region " 旧イベント "


        '----------------------------------------------------------------------
        '   関 数 名    : ctrl_ScreenSwitchControl_ClickNext
        '   機能概要    : 次ブロックへ移動ボタンイベント処理
        '   備考        ：
        '----------------------------------------------------------------------
        Private Sub ctrl_ScreenSwitchControl_ClickNext() _
        Handles ctrl_ScreenSwitchControl.ClickNext

            ' One Try wraps the whole sequence, so an InvalidDataException from validation or an
            ' InvoiceException or BusinessException from the invoice stops the move to the next
            ' block and shows a dialog instead. In Reference mode only the flag and the
            ' notification run.
            Try

                '参照モードでない場合
                If Me.currentMode <> PageMode.Reference Then

                    'データ検証
                    Me.ValidateDataAll(Me.icmb_Code.SelectedIndex)

                    '総括表表示金額の更新
                    Me.UpdateTotalInfoForSyoguksn(True)

                    '総括表を更新する
                    Dim total As [TO].TotalInfo
                    ' Totals are written back to StyleInvoice only after
                    ' UpdateTotalInfoForSyoguksn(True) has been called on them, and before any
                    ' detail rows change.
                    For Each total In Me.totalInfoList
                        Me.StyleInvoice.UpdateTotalInfo(total)
                    Next

                    '施術期間に付随する明細行を削除する
                    Dim existsDetailInfoList As List(Of [TO].DetailInfo)
                    ' The rows StyleInvoice already holds for this screen are fetched and removed
                    ' one at a time, then the screen's three lists are added. StyleInvoice then
                    ' holds the screen's current rows rather than old and new together.
                    existsDetailInfoList = Me.StyleInvoice.GetDetailInfoListForSyoguksn()
                    Dim detail As [TO].DetailInfo
                    For Each detail In existsDetailInfoList
                        ' Nothing entries in the fetched list are skipped so RemoveDetailInfo
                        ' never receives an empty slot.
                        If IsNothing(detail) Then
                            Continue For
                        End If
                        Me.StyleInvoice.RemoveDetailInfo(detail)
                    Next

                    '明細行を追加する

                    '負傷１
                    For Each detail In Me.detailInfoList(1)

                        ' The lists may contain Nothing slots; skipping them keeps AddDetailInfo
                        ' from receiving an empty entry.
                        If IsNothing(detail) Then
                            Continue For
                        End If
                        ' Rows are added in list order: the whole of list 1 first, then list 2
                        ' below, then list 3.
                        Me.StyleInvoice.AddDetailInfo(detail)

                    Next
                    '負傷２
                    For Each detail In Me.detailInfoList(2)

                        ' Same Nothing skip as list 1.
                        If IsNothing(detail) Then
                            Continue For
                        End If
                        ' Adds a list 2 row after all list 1 rows.
                        Me.StyleInvoice.AddDetailInfo(detail)

                    Next
                    '負傷３
                    For Each detail In Me.detailInfoList(3)

                        ' Same Nothing skip as lists 1 and 2.
                        If IsNothing(detail) Then
                            Continue For
                        End If
                        ' Adds a list 3 row after all list 1 and list 2 rows.
                        Me.StyleInvoice.AddDetailInfo(detail)

                    Next

                    ' After adding, each list is replaced by what StyleInvoice returns for index
                    ' 1, 2 and 3. The screen then works on the rows StyleInvoice now stores;
                    ' ClickEnd does not do this reload.
                    Me.detailInfoList(1) = _
                        Me.StyleInvoice.GetDetailInfoListForSyoguksn(1)
                    Me.detailInfoList(2) = _
                        Me.StyleInvoice.GetDetailInfoListForSyoguksn(2)
                    Me.detailInfoList(3) = _
                        Me.StyleInvoice.GetDetailInfoListForSyoguksn(3)

                    '公費が使用されたかどうか
                    Me.StyleInvoice.CheckUsePublicExpense()

                    '公費金額と蒙古合計金額の整合性をチェックする
                    Try
                        ' A mismatch is signalled in two ways. An InvoiceException asks the user
                        ' to confirm: No restores the display with
                        ' UpdateTotalInfoForSyoguksn(False) and stays on this block, while Yes
                        ' falls through and continues. A BusinessException always restores the
                        ' display and stops.
                        Me.StyleInvoice.ComparePublicExpenseWeightedAmount()
                    Catch ivEx As [TO].InvoiceException
                        '★★内閣提出対応 2008/04/09 修正 START★★
                        If MessageBoxViewer.ShowConfirmDialog(ivEx) = Windows.Forms.DialogResult.No Then
                            '総括表表示金額の更新
                            Me.UpdateTotalInfoForSyoguksn(False)

                            ' Returning here skips flgNext and NotifyNextPage, so the page does
                            ' not change; the totals and rows written above stay in StyleInvoice.
                            Return
                        End If
                        '★★内閣提出対応 2008/04/09 修正 END★★
                    Catch ex As BusinessException
                        '総括表表示金額の更新
                        Me.UpdateTotalInfoForSyoguksn(False)

                        '整合性チェックエラー時は処理中断
                        MessageBoxViewer.ShowAttentionDialog(ex)
                        ' The error is fully handled here, so none of the outer catches runs and
                        ' the page stays where it is.
                        Return
                    End Try

                End If

                '次ブロック実行フラグを設定
                Me.flgNext = True

                '次ブロックへ遷移通知

                Me.observable.NotifyNextPage(PageTransition.NextPage)

            Catch ex As InvalidDataException

                'エラーメッセージを表示する
                MessageBoxViewer.ShowDialog(ex.GetCode())

                'フォーカス設定
                If (Not ex.GetControl() Is Nothing) Then
                    ' Focus moves to the control named by the exception, so the user lands on the
                    ' field that failed; flgNext stays unset.
                    ex.GetControl().Focus()
                End If
            Catch ex As [TO].InvoiceException
                ' An InvoiceException raised before the public-expense check (for example by the
                ' update or add calls) is shown as a warning, and no navigation happens.
                MessageBoxViewer.ShowWarningDialog(ex)
            Catch ex As BusinessException
                ' A BusinessException from those earlier steps is shown as an error, and
                ' navigation is likewise skipped.
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub

        '----------------------------------------------------------------------
        '   関 数 名    : ctrl_ScreenSwitchControl_ClickEnd
        '   機能概要    : 終了ボタンイベント処理
        '   備考        ：
        '----------------------------------------------------------------------
        Private Sub ctrl_ScreenSwitchControl_ClickEnd() _
        Handles ctrl_ScreenSwitchControl.ClickEnd

            ' Same sequence as ClickNext with three differences. All rows for this screen are
            ' removed at once via RemoveAllDetailInfoForSyoguksn, the lists are not reloaded
            ' afterwards, and SaveStyle persists the invoice before NotifyDone. A final catch also
            ' handles any other Exception.
            Try

                '参照モードでない場合
                If Me.currentMode <> PageMode.Reference Then

                    'データ検証
                    Me.ValidateDataAll(Me.icmb_Code.SelectedIndex)

                    '総括表表示金額の更新
                    Me.UpdateTotalInfoForSyoguksn(True)

                    '総括表を更新する
                    Dim total As [TO].TotalInfo
                    ' Totals are pushed before the bulk row removal, matching the order in
                    ' ClickNext.
                    For Each total In Me.totalInfoList
                        Me.StyleInvoice.UpdateTotalInfo(total)
                    Next

                    '一旦すべてのデータを削除して明細行を追加する
                    Me.StyleInvoice.RemoveAllDetailInfoForSyoguksn()

                    '明細行を追加する

                    '負傷１
                    Dim detail As [TO].DetailInfo
                    ' Rows are added back in list order 1, 2, 3 after the bulk removal.
                    For Each detail In Me.detailInfoList(1)

                        ' Nothing slots are skipped, as in ClickNext.
                        If IsNothing(detail) Then
                            Continue For
                        End If
                        ' Adds a list 1 row; lists 2 and 3 follow in order.
                        Me.StyleInvoice.AddDetailInfo(detail)

                    Next
                    '負傷２
                    For Each detail In Me.detailInfoList(2)

                        ' Nothing slots in list 2 are skipped.
                        If IsNothing(detail) Then
                            Continue For
                        End If
                        ' Adds a list 2 row after all list 1 rows.
                        Me.StyleInvoice.AddDetailInfo(detail)

                    Next
                    '負傷３
                    For Each detail In Me.detailInfoList(3)

                        ' Nothing slots in list 3 are skipped.
                        If IsNothing(detail) Then
                            Continue For
                        End If
                        ' Adds a list 3 row after all list 1 and list 2 rows.
                        Me.StyleInvoice.AddDetailInfo(detail)

                    Next

                    '公費が使用されたかどうか
                    Me.StyleInvoice.CheckUsePublicExpense()

                    '公費金額と蒙古合計金額の整合性をチェックする
                    Try
                        ' If the user answers No or a BusinessException occurs, the Return skips
                        ' both SaveStyle and NotifyDone. The rows are then already replaced in
                        ' StyleInvoice but not saved.
                        Me.StyleInvoice.ComparePublicExpenseWeightedAmount()
                    Catch ivEx As [TO].InvoiceException
                        '★★内閣提出対応 2008/04/09 修正 START★★
                        If MessageBoxViewer.ShowConfirmDialog(ivEx) = Windows.Forms.DialogResult.No Then
                            '総括表表示金額の更新
                            Me.UpdateTotalInfoForSyoguksn(False)

                            ' Leaves before SaveStyle and NotifyDone.
                            Return
                        End If
                        '★★内閣提出対応 2008/04/09 修正 END★★
                    Catch ex As BusinessException
                        '総括表表示金額の更新
                        Me.UpdateTotalInfoForSyoguksn(False)

                        '整合性チェックエラー時は処理中断
                        MessageBoxViewer.ShowAttentionDialog(ex)
                        ' Leaves before SaveStyle and NotifyDone after the attention dialog.
                        Return
                    End Try

                    'データ保存
                    Me.StyleInvoice.SaveStyle()

                End If

                '終了通知
                Me.observable.NotifyDone()

            Catch ex As InvalidDataException
                'エラーメッセージを表示する
                MessageBoxViewer.ShowDialog(ex.GetCode())

                'フォーカス設定
                If (Not ex.GetControl() Is Nothing) Then
                    ' Focus goes to the failing field; nothing has been saved because validation
                    ' runs first.
                    ex.GetControl().Focus()
                End If
            Catch ex As [TO].InvoiceException
                ' An InvoiceException from the update, add or save calls is shown as a warning,
                ' and NotifyDone is skipped.
                MessageBoxViewer.ShowWarningDialog(ex)
            Catch ex As BusinessException
                ' A BusinessException from those calls is shown as an error, and NotifyDone is
                ' skipped.
                MessageBoxViewer.ShowErrorDialog(ex)
            Catch ex As Exception

                ' Any other exception is shown instead of escaping the handler; if SaveStyle
                ' itself threw, NotifyDone is skipped.
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub

#End Region

#Region " 鍼負傷 "

        '----------------------------------------------------------------------
        '   関 数 名    : btn_AutoButton_Click
        '   機能概要    : 自動計算ボタンクリック処理
        '   備考        ：
        '----------------------------------------------------------------------
        Private Sub btn_AutoButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_AutoButton.Click

            ' First stage: ValidateData1 and then CheckProcess1 for the selected code index. A
            ' failure in either stops before the trading-volume controls and the KinkyuTokutei
            ' button are updated.
            Try
                'データ検証(第一段階)

                Me.ValidateData1(Me.icmb_Code.SelectedIndex)

                '処理区分チェック(第一段階)

                Me.CheckProcess1(Me.icmb_Code.SelectedIndex)

                '交付表県内・県外表示処理 2007/11/06
                Me.SetTradingVolumeControl()
                '★★★ 2009/08/03 ★★★--------------START
                Me.btn_KinkyuTokutei.Enabled = Me.IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo)
                '★★★ 2009/08/03 ★★★--------------E N D

                '緊急・長期加算のチェック

                If Me.currentMode <> PageMode.Reference Then

                    ' The flag is cleared before the check, so message C033 appears at most once
                    ' until something sets flgKinkyuMessage again, and only outside Reference mode
                    ' when an emergency detail exists.
                    If flgKinkyuMessage Then
                        flgKinkyuMessage = False
                        If Me.StyleInvoice.ExistsEmergencyDetail() Then
                            MessageBoxViewer.ShowDialog("C033")
                        End If
                    End If

                End If

                '初期入力項目へフォーカス設定
                Me.SetFocasInputArea()

            Catch ex As InvalidDataException

                'エラーメッセージを表示する
                MessageBoxViewer.ShowDialog(ex.GetCode())

                'フォーカス設定
                If (Not ex.GetControl() Is Nothing) Then
                    ' Focus goes to the control named by the exception rather than the initial
                    ' input area.
                    ex.GetControl().Focus()
                End If
            Catch ex As [TO].InvoiceException
                ' Unlike the validation path, an InvoiceException still returns focus to the
                ' initial input area after the warning.
                MessageBoxViewer.ShowWarningDialog(ex)
                '初期入力項目へフォーカス設定
                Me.SetFocasInputArea()
            Catch ex As Exception

                ' Any other exception is shown as an error and focus is not moved.
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try


        End Sub

        '----------------------------------------------------------------------
        '   関 数 名    : btn_KReviseButton_Click
        '   機能概要    : 県内修正ボタンクリック処理
        '   備考        ：
        '----------------------------------------------------------------------
        Private Sub btn_KReviseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_KReviseButton.Click

            ' Second stage: the process value in tableProcessTotal for the selected index chooses
            ' the validator. A value of 1 runs ValidateData2, 3 runs ValidateData4, and any other
            ' value skips validation, while CheckProcess2 always runs; with process = 2, for
            ' example, only CheckProcess2 is called.
            Try
                'データ検証(第二段階)
                '処理区分チェック(第二段階)
                '切り出し施術期間は併用の場合に
                If Me.tableProcessTotal(Me.icmb_Code.SelectedIndex).process = 1 Then
                    Me.ValidateData2(Me.icmb_Code.SelectedIndex)
                ElseIf tableProcessTotal(icmb_Code.SelectedIndex).process = 3 Then
                    Me.ValidateData4(Me.icmb_Code.SelectedIndex)
                End If
                ' Runs after whichever validator applied; it is skipped only if that validator
                ' threw.
                Me.CheckProcess2(Me.icmb_Code.SelectedIndex)

                ' Focus moves to the input area only when validation and the check both succeed.
                Me.SetFocasInputArea()

            Catch ex As InvalidDataException

                'エラーメッセージを表示する
                MessageBoxViewer.ShowDialog(ex.GetCode())

                'フォーカス設定
                If (Not ex.GetControl() Is Nothing) Then
                    ' Focus goes to the field that failed validation.
                    ex.GetControl().Focus()
                End If
            Catch ex As [TO].InvoiceException
                ' An InvoiceException from the second-stage check is shown as a warning and focus
                ' stays put.
                MessageBoxViewer.ShowWarningDialog(ex)
            Catch ex As Exception

                ' Other exceptions are shown as errors.
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        End Sub

        '----------------------------------------------------------------------
        '   関 数 名    : btn_FReviseButton_Click
        '   機能概要    : 県外修正ボタンクリック処理
        '   備考        ：
        '----------------------------------------------------------------------
        Private Sub btn_FReviseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_FReviseButton.Click

            ' Third stage: validation and the process check, then CalcInsuranceUserWeightedAmount.
            ' An exception in either earlier step skips the calculation and the focus move.
            Try
                'データ検証(第三段階)
                Me.ValidateData3(Me.icmb_Code.SelectedIndex)

                '処理区分チェック(第三段階)
                Me.CheckProcess3(Me.icmb_Code.SelectedIndex)
                '★★増減額申請対応 2008/05/16  追加 START★★
                '契約者請求金額を計算する
                Me.CalcInsuranceUserWeightedAmount()
                '★★増減額申請対応 2008/05/16  追加 E N D★★

                Me.SetFocasInputArea()

            Catch ex As InvalidDataException

                'エラーメッセージを表示する
                MessageBoxViewer.ShowDialog(ex.GetCode())

                'フォーカス設定
                If (Not ex.GetControl() Is Nothing) Then
                    ' Focus goes to the field that failed validation.
                    ex.GetControl().Focus()
                End If
            Catch ex As [TO].InvoiceException
                ' An InvoiceException from the check or the calculation is shown as a warning.
                MessageBoxViewer.ShowWarningDialog(ex)
            Catch ex As Exception

                ' Other exceptions are shown as errors.
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub

        '----------------------------------------------------------------------
        '   関 数 名    : btn_KinkyuTokutei_Click
        '   機能概要    : 緊急・特別ボタンクリック処理
        '   備考        ：
        '----------------------------------------------------------------------
        Private Sub btn_KinkyuTokutei_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_KinkyuTokutei.Click

            '事業所支給＠は日付によって交付票、緊急画面の遷移が異なる 2008/04/22
            Dim basic As BasicInfo = Me.StyleInvoice.GetBasicInfo()
            ' The current value of inm_IKeikakuTani is kept here and written back at the end.
            ' Whatever the dialogs or ScreenRefresh do to the field, the value from before the
            ' click is restored on the paths that reach the end.
            Dim keikakuTani As Long = Me.inm_IKeikakuTani.Value

            '施術年月が2008年５月以降
            If DateUtil.ToDate("20080501") <= DateUtil.ToDate(basic.GetServiceYmm() & "01") Then

                '入力担当者が生命保険の場合
                If Me.StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then
                    ' From the cutoff service month on, a life-insurance user with style number
                    ' "05" or "16" first picks a dialog in TradingVolumeForm. Any other style
                    ' number opens nothing, but the controls are still refreshed below.
                    Select Case Me.StyleInvoice.GetBasicInfo().GetStyleNo()
                        Case "05", "16"
                            '交付票入力選択へ
                            Dim tr As New TradingVolumeForm
                            tr.ShowDialog(Me)

                            ' A Nothing selection means no button was chosen. The Return skips the
                            ' refresh and also the restore of inm_IKeikakuTani.
                            If tr.GetSelectedButton Is Nothing Then
                                '初期表示項目へフォーカスセット
                                Me.SetFocasInputArea()

                                Return
                            End If

                            ' The choice is compared by button name: "btn_Kinkyu" opens
                            ' KinkyuForm, and "btn_Tokutei" opens TokuteiForm with its captions
                            ' replaced. Any other name opens nothing and goes straight to the
                            ' title checks.
                            If tr.GetSelectedButton = "btn_Kinkyu" Then
                                Dim kinkyuList As New KinkyuForm
                                kinkyuList.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

                                ' A cancelled dialog returns before totalInfoList is re-read and
                                ' before the restore at the end.
                                If kinkyuList.IsCancel Then

                                    Me.SetFocasInputArea()
                                    Return
                                End If
                                ' The dialog was given StyleInvoice itself, so totalInfoList is
                                ' re-read from it before TradingVolumeForSyoguksn runs.
                                Me.totalInfoList = Me.StyleInvoice.GetTotalInfoList()
                                TradingVolumeForSyoguksn()
                            ElseIf tr.GetSelectedButton = "btn_Tokutei" Then
                                Dim tokuteiList As New TokuteiForm
                                ' TokuteiForm's window, tab and group captions are overwritten
                                ' before it is shown; the pre-cutoff path shows it with its own
                                ' captions.
                                tokuteiList.Text = "特別療養費情報"
                                tokuteiList.tab_p_Tokutei.Text = "特別療養"
                                tokuteiList.grp_TokuteiChiryoList.Text = "特別療養一覧"
                                tokuteiList.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

                                ' A cancelled dialog returns here with totals and the restore
                                ' skipped.
                                If tokuteiList.IsCancel Then

                                    Me.SetFocasInputArea()
                                    Return
                                End If
                                ' Re-reads totals changed by TokuteiForm.
                                Me.totalInfoList = Me.StyleInvoice.GetTotalInfoList()
                                TradingVolumeForSyoguksn()
                            End If
                            '画面タイトル2008/04/03追加
                            If DirectCast(Me.StyleInvoice, OptionStyleInvoice).ExistsrecuperationEmergency Then
                                ' The three title checks run in order, so the last match wins. The
                                ' combined title appears only when both flags are true, a single
                                ' flag gives its own title, and neither flag leaves the title
                                ' unchanged.
                                Me.grp_TradingVolume.Text = "特定治療"
                            End If
                            If DirectCast(Me.StyleInvoice, OptionStyleInvoice).Existsconsulation Then
                                Me.grp_TradingVolume.Text = "特別療養"
                            End If
                            ' Both operands are evaluated with And; the combined title replaces
                            ' whichever single title was set above.
                            If DirectCast(Me.StyleInvoice, OptionStyleInvoice).ExistsrecuperationEmergency And DirectCast(Me.StyleInvoice, OptionStyleInvoice).Existsconsulation Then
                                Me.grp_TradingVolume.Text = "特定治療・特別療養"
                            End If
                    End Select
                Else
                    ' Other users go through the same selection flow, but grp_TradingVolume's
                    ' title is not changed afterwards.
                    Select Case Me.StyleInvoice.GetBasicInfo().GetStyleNo()
                        Case "05", "16"

                            '交付票入力選択へ
                            Dim tr As New TradingVolumeForm
                            tr.ShowDialog(Me)

                            ' No selection returns with focus reset and without the restore at the
                            ' end.
                            If tr.GetSelectedButton Is Nothing Then
                                '初期表示項目へフォーカスセット
                                Me.SetFocasInputArea()

                                Return
                            End If

                            ' Same button-name dispatch as the life-insurance branch.
                            If tr.GetSelectedButton = "btn_Kinkyu" Then
                                Dim kinkyuList As New KinkyuForm
                                kinkyuList.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

                                ' A cancelled dialog returns before totals are re-read.
                                If kinkyuList.IsCancel Then

                                    Me.SetFocasInputArea()
                                    Return
                                End If
                                ' Totals are re-read because KinkyuForm edited StyleInvoice.
                                Me.totalInfoList = Me.StyleInvoice.GetTotalInfoList()
                                TradingVolumeForSyoguksn()
                            ElseIf tr.GetSelectedButton = "btn_Tokutei" Then
                                Dim tokuteiList As New TokuteiForm
                                tokuteiList.Text = "特別療養費情報"
                                tokuteiList.tab_p_Tokutei.Text = "特別療養"
                                tokuteiList.grp_TokuteiChiryoList.Text = "特別療養一覧"
                                ' Shown with the replaced captions, as in the life-insurance
                                ' branch.
                                tokuteiList.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

                                If tokuteiList.IsCancel Then

                                    Me.SetFocasInputArea()
                                    Return
                                End If
                                ' Totals are re-read because TokuteiForm edited StyleInvoice.
                                Me.totalInfoList = Me.StyleInvoice.GetTotalInfoList()
                                TradingVolumeForSyoguksn()
                            End If

                    End Select

                End If

                '交付表県内・県外表示処理 2007/11/06
                Me.SetTradingVolumeControl()

                ' Runs after SetTradingVolumeControl so the redraw reflects the visibility and
                ' enable state just set.
                Me.ScreenRefresh() '交付表県内県外修正時の反映用 2007/11/06

                'フォーカス設定
                Me.SetFocasInputArea()
            Else
                'マルチスタイルの振り分け(又は)
                Select Case Me.StyleInvoice.GetBasicInfo().GetStyleNo()
                    ' Before the cutoff, the style number picks the dialog directly with no
                    ' selection form: "05" or "16" opens KinkyuForm with one title, and "06" or
                    ' "17" opens TokuteiForm with another. Other numbers open nothing but still
                    ' reach the refresh.
                    Case "05", "16"

                        '画面タイトル設定
                        Me.grp_TradingVolume.Text = "特定治療"

                        Dim kinkyuList As New KinkyuForm
                        kinkyuList.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

                        ' A cancel returns with the group title already changed, since the title
                        ' is set before the dialog opens.
                        If kinkyuList.IsCancel Then
                            'フォーカス設定
                            Me.SetFocasInputArea()
                            Return
                        End If
                        '取り直し処理
                        Me.totalInfoList = Me.StyleInvoice.GetTotalInfoList()
                        ' Recomputes after totals are re-read from StyleInvoice.
                        Me.TradingVolumeForSyoguksn()
                    Case "06", "17"
                        '2008/04/22ここまで

                        Me.grp_TradingVolume.Text = "特定診療"

                        Dim tokuteiList As New TokuteiForm
                        tokuteiList.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

                        ' A cancel returns before the re-read and the restore.
                        If tokuteiList.IsCancel Then
                            'フォーカス設定
                            Me.SetFocasInputArea()
                            Return
                        End If

                        '取り直し処理
                        Me.totalInfoList = Me.StyleInvoice.GetTotalInfoList()
                        ' Recomputes after totals are re-read from StyleInvoice.
                        Me.TradingVolumeForSyoguksn()
                End Select

                '交付表県内・県外表示処理 2007/11/06
                Me.SetTradingVolumeControl()

                ' Redraws after the control state has been set.
                Me.ScreenRefresh() '交付表県内県外修正時の反映用 2007/11/06

                'フォーカス設定
                Me.SetFocasInputArea()

            End If
            ' Reached only when no dialog was cancelled or left unselected.
            Me.inm_IKeikakuTani.Value = keikakuTani
        End Sub

        '----------------------------------------------------------------------
        '   関 数 名    : SetGuide
        '   機能概要    : HTML出力
        '   備考        ：
        '----------------------------------------------------------------------
        Private Sub SetGuide()

            ' The relative file name is appended directly to GetHtmlDirectory, so that directory
            ' string must end with a separator for the path to resolve.
            Me.WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() + "Invoice/SyukeiTankiNyusyo.html")

            ' With drop registration off, files dragged onto the browser are not opened in place
            ' of the guide page.
            Me.WebBrowser.RegisterAsDropTarget = False
        End Sub

        '交付表県内・県外表示処理 2007/11/06
        '----------------------------------------------------------------------
        '   関 数 名    : SetTradingVolumeControl
        '   機能概要    : 交付表用コントロールの表示切替
        '   備考        ：
        '----------------------------------------------------------------------
        Private Sub SetTradingVolumeControl()
            ' Only the first TotalInfo entry decides, so totalInfoList must hold at least one
            ' element. A zero insurance trading-volume unit price hides the group and clears
            ' flgTradingVolume in every mode.
            If DirectCast(totalInfoList(0), TotalInfo).GetInsuranceTradingVolumeUnitPrice() = 0 Then
                '保険者金額がゼロの場合、交付表無効
                flgTradingVolume = False
                Me.grp_TradingVolume.Visible = False
                '交付表がない場合は緊急・特別入力は無効 2008/07/23
                If StyleInvoice.GetBasicInfo.GetUser.IsLifeInsurance = True And DirectCast(StyleInvoice, OptionStyleInvoice).ExistsTradingVolume Then
                    ' The button is disabled only for life-insurance users whose invoice
                    ' ExistsTradingVolume; otherwise its Enabled state is left as it was.
                    Me.btn_KinkyuTokutei.Enabled = False
                End If

            Else
                ' With a nonzero price in Reference mode nothing changes: neither the flag nor the
                ' group's visibility is set here.
                If Me.currentMode <> PageMode.Reference Then
                    flgTradingVolume = True
                    Me.grp_TradingVolume.Visible = True
                    '県内県外選択処理
                    Me.SetTradingVolume(Me.icmb_Code.SelectedIndex)
                    '保険者の場合は緊急・特別入力は無効 2008/07/23
                    If StyleInvoice.GetBasicInfo.GetUser.IsLifeInsurance = True Then
                        ' Life-insurance users get SetControlsEnableValue mode 2. Other users get
                        ' mode 1 and also have the insurance trading-volume claimed amount field
                        ' enabled explicitly after that call.
                        Me.SetControlsEnableValue(2, Me.icmb_Code.SelectedIndex)
                    Else
                        Me.SetControlsEnableValue(1, Me.icmb_Code.SelectedIndex)

                        Me.inm_insuranceTradingVolumeAmountClaimed.Enabled = True
                    End If

                End If

            End If
        End Sub

        '修正入力者情報表示対応 2009/07/29 メソッド追加 START
        '----------------------------------------------------------------------
        '   関 数 名    : btn_TokuteiNyusyo_Click
        '   機能概要    : 特定入力者表示ボタンクリック処理
        '   備考        ：
        '----------------------------------------------------------------------
        Private Sub btn_TokuteiNyusyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TokuteiNyusyo.Click
            ' The dialog's result is not checked; focus returns to the initial input area however
            ' it closes.
            Dim frm_TokuteiNyusyosya As New TokuteiNyusyosyaForm
            '入力者情報フォーム起動
            frm_TokuteiNyusyosya.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

            '初期入力項目へフォーカス設定
            Me.SetFocasInputArea()

        End Sub
        '修正入力者情報表示対応 2009/07/29 メソッド追加 E N D


#End Region

#End Region

#Region " データ操作 "


        '----------------------------------------------------------------------
        '   関 数 名    : ClearDisplayData
        '   機能概要    : 入力処理可能状態にする
        '   備考        ：
        '----------------------------------------------------------------------
        Private Sub ClearDisplayData()

            '審査支払機関
            Me.icmb_Code.Enabled = True

            '入力許可状態にする
            Me.spr_List.Enabled = True

            '負傷1～3ラベルクリア
            Me.lbl_LawNo1.Text = String.Empty
            ' Labels for slots 1 to 3 are emptied together so no value from a previous record
            ' stays on screen.
            Me.lbl_LawNo2.Text = String.Empty
            Me.lbl_LawNo3.Text = String.Empty

            Me.lbl_BenefitRate1.Text = String.Empty
            Me.lbl_BenefitRate2.Text = String.Empty
            Me.lbl_BenefitRate3.Text = String.Empty

            Me.lbl_OwnBurdenAmount1.Text = String.Empty
            Me.lbl_OwnBurdenAmount2.Text = String.Empty
            Me.lbl_OwnBurdenAmount3.Text = String.Empty


            ' Input fields also have BackColor reset to white, while labels only have their text
            ' cleared.
            Me.inm_IKeikakuTani.Text = String.Empty
            Me.inm_IKeikakuTani.BackColor = Color.White

            Me.lbl_ILmtIn.Text = String.Empty
            Me.lbl_ILmtOut.Text = String.Empty

            '総括明細ラベルクリア
            Me.lbl_TotalLawNo1.Text = String.Empty
            Me.lbl_TotalLawNo2.Text = String.Empty
            Me.lbl_TotalLawNo3.Text = String.Empty

            Me.lbl_totalUnitage.Text = String.Empty
            Me.lbl_publicExpenseUnitPrice1.Text = String.Empty
            Me.lbl_publicExpenseUnitPrice2.Text = String.Empty
            Me.lbl_publicExpenseUnitPrice3.Text = String.Empty
            Me.lbl_UnitPrice.Text = String.Empty

            Me.lbl_GRituHkn.Text = String.Empty

            Me.lbl_GRituKh1.Text = String.Empty
            Me.lbl_GRituKh2.Text = String.Empty
            Me.lbl_GRituKh3.Text = String.Empty

            ' Each claimed and user-weighted amount field has its text emptied and its background
            ' reset, for insurance and public-expense slots 1 to 3.
            Me.inm_InsuranceAmountClaimed.Text = String.Empty
            Me.inm_InsuranceAmountClaimed.BackColor = Color.White

            Me.inm_PublicExpenseAmountClaimed1.Text = String.Empty
            Me.inm_PublicExpenseAmountClaimed1.BackColor = Color.White
            Me.inm_PublicExpenseAmountClaimed2.Text = String.Empty
            Me.inm_PublicExpenseAmountClaimed2.BackColor = Color.White
            Me.inm_PublicExpenseAmountClaimed3.Text = String.Empty
            Me.inm_PublicExpenseAmountClaimed3.BackColor = Color.White

            Me.inm_InsuranceUserWeightedAmount.Text = String.Empty
            Me.inm_InsuranceUserWeightedAmount.BackColor = Color.White

            Me.inm_PublicExpenseUserWeightedAmount1.Text = String.Empty
            Me.inm_PublicExpenseUserWeightedAmount1.BackColor = Color.White
            Me.inm_PublicExpenseUserWeightedAmount2.Text = String.Empty
            Me.inm_PublicExpenseUserWeightedAmount2.BackColor = Color.White
            Me.inm_PublicExpenseUserWeightedAmount3.Text = String.Empty
            Me.inm_PublicExpenseUserWeightedAmount3.BackColor = Color.White

            '総括明細（交付票）ラベルクリア
            Me.lbl_TokuteiTotalLawNo1.Text = String.Empty
            Me.lbl_TokuteiTotalLawNo2.Text = String.Empty
            Me.lbl_TokuteiTotalLawNo3.Text = String.Empty

            Me.lbl_TokuteiGRituHkn.Text = String.Empty

            Me.lbl_TokuteiGRituKh1.Text = String.Empty
            Me.lbl_TokuteiGRituKh2.Text = String.Empty
            Me.lbl_TokuteiGRituKh3.Text = String.Empty

            ' Trading-volume fields are cleared even while grp_TradingVolume is hidden, so they
            ' start empty if SetTradingVolumeControl later shows the group.
            Me.inm_insuranceTradingVolumeAmountClaimed.Text = String.Empty
            Me.inm_insuranceTradingVolumeAmountClaimed.BackColor = Color.White


            Me.inm_publicExpenseTradingVolumeAmountClaimed1.Text = String.Empty
            Me.inm_publicExpenseTradingVolumeAmountClaimed1.BackColor = Color.White
            Me.inm_publicExpenseTradingVolumeAmountClaimed2.Text = String.Empty
            Me.inm_publicExpenseTradingVolumeAmountClaimed2.BackColor = Color.White
            Me.inm_publicExpenseTradingVolumeAmountClaimed3.Text = String.Empty
            Me.inm_publicExpenseTradingVolumeAmountClaimed3.BackColor = Color.White

            Me.inm_insuranceTradingVolumeUserWeightedAmount.Text = String.Empty
            Me.inm_insuranceTradingVolumeUserWeightedAmount.BackColor = Color.White

            Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Text = String.Empty
            Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.BackColor = Color.White
            Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Text = String.Empty
            Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.BackColor = Color.White
            Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Text = String.Empty
            Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.BackColor = Color.White

            '公費記号・番号表示
            Me.lbl_Kouhi1_Kasan.Text = String.Empty
            ' The public-expense labels are the last fields cleared; the method enables icmb_Code
            ' and spr_List but changes no other Enabled states.
            Me.lbl_Kouhi2_Kasan.Text = String.Empty
            Me.lbl_Kouhi3_Kasan.Text = String.Empty

        End Sub

#End Region

    End Class

End Namespace
