' Drives the totals screen for one invoice style held in StyleInvoice, with one row per service
' kind in totalInfoList. SetInitialControl fills the spread and the code combo from totalInfoList
' and labels up to three public expense slots; ClearDisplayData blanks the same controls. The
' sub-dialog buttons open forms that edit StyleInvoice directly. Afterwards totalInfoList is
' re-read from the style, the counts are redone and the screen is redrawn. Ending the mode
' validates the data, writes the totals and the slot 1 to 3 details back into the style, runs the
' public expense checks and saves before notifying the observer. The handlers share StyleInvoice,
' totalInfoList, detailInfoList, currentMode and the combo's SelectedIndex.
Option Strict Off
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    '------------------------------------------------------------
    '機能：総合事業モード終了時処理
    '
    '備考：
    '------------------------------------------------------------
    Private Sub ctrl_ScreenSwitchControl_ClickEnd() Handles ctrl_ScreenSwitchControl.ClickEnd

        ' A single Try covers validation, write-back, save and notify. InvalidDataException,
        ' InvoiceException and BusinessException each get their own dialog below, and on each of
        ' them NotifyDone is skipped, so the mode is not ended.
        Try

            ' In Reference mode nothing is validated, written or saved; control goes straight to
            ' NotifyDone.
            If currentMode <> PageMode.Reference Then
                'データチェック
                ValidateDataAll(icmb_Code.SelectedIndex)

                '合計情報リストをスタイルにセットする
                UpdateTotalInfoForSyoguksn(True)
                ' UpdateTotalInfoForSyoguksn(True) runs before the totals are copied into the
                ' style one by one. Each early return further down calls it again with False
                ' before leaving.
                For Each total As TotalInfo In totalInfoList
                    StyleInvoice.UpdateTotalInfo(total)
                Next

                '詳細情報リストをスタイルにセットする
                StyleInvoice.RemoveAllDetailInfoForSyoguksn()
                ' Details are rebuilt from scratch: everything is removed first, then slots 1, 2
                ' and 3 of detailInfoList are re-added in that order. Nothing entries are skipped
                ' so empty positions in a slot never reach the style. Slot 0, if it holds
                ' anything, is not copied here.
                For Each detail As DetailInfo In detailInfoList(1)
                    If IsNothing(detail) Then
                        Continue For
                    End If
                    StyleInvoice.AddDetailInfo(detail)
                Next

                For Each detail As DetailInfo In detailInfoList(2)
                    If IsNothing(detail) Then
                        Continue For
                    End If
                    StyleInvoice.AddDetailInfo(detail)
                Next

                For Each detail As DetailInfo In detailInfoList(3)
                    If IsNothing(detail) Then
                        Continue For
                    End If
                    StyleInvoice.AddDetailInfo(detail)
                Next

                ' Runs only after totals and details have been rewritten, so it sees the style
                ' exactly as it will be saved.
                StyleInvoice.CheckUsePublicExpense()

                '公費同時使用の重み付き金額確認処理を行う
                Try
                    ' An InvoiceException here is a confirmable warning. Answering No calls
                    ' UpdateTotalInfoForSyoguksn(False) and returns without saving or notifying,
                    ' so the user stays in the mode. Any other answer falls through to SaveStyle.
                    ' A BusinessException always blocks: the same False call, an attention dialog,
                    ' then return.
                    StyleInvoice.ComparePublicExpenseWeightedAmount()
                Catch ex As Business.Invoice.TO.InvoiceException
                    If MessageBoxViewer.ShowConfirmDialog(ex) = DialogResult.No Then
                        UpdateTotalInfoForSyoguksn(False)
                        '総合事業モードのままとする
                        Return
                    End If
                Catch ex As Business.BusinessException
                    UpdateTotalInfoForSyoguksn(False)
                    MessageBoxViewer.ShowAttentionDialog(ex)
                    Return
                End Try
                ' Reached only when the weighted amount check passed or the user confirmed its
                ' warning.
                StyleInvoice.SaveStyle()
            End If

            '総合事業モード終了
            observable.NotifyDone()

        Catch ex As InvalidDataException
            ' Validation failures carry a message code and, optionally, the control that failed,
            ' which receives focus so the user can correct it in place.
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.Invoice.TO.InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    '------------------------------------------------------------
    '機能：特定治療情報、緊急時施設療養費情報ボタンクリック時処理
    '
    '引数：sender Object型   　コントロールソース,
    '      e As System.EventArgs　　e イベントデータを格納しているEventArgs
    '
    '返り値：なし
    '
    '機能説明：コントロールに関連づいてる処理
    '
    '備考：
    '------------------------------------------------------------
    Private Sub btn_KinkyuTokutei_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles btn_KinkyuTokutei.Click

        '基本情報の取得
        Dim BasicInfo As BasicInfo = StyleInvoice.GetBasicInfo

        ' GetServiceYmm gives a year-month, so "01" is appended to form a full date for
        ' DateUtil.ToDate. Months on or after the earlier cutoff constant take this branch, with
        ' its selection form for style "09". Earlier months go to the Else branch, which opens the
        ' older forms directly.
        If (DateUtil.ToDate("20080501") <= DateUtil.ToDate(BasicInfo.GetServiceYmm() & "01")) Then
            ' Only style numbers "09" and "10" are handled. Any other style skips both cases but
            ' still runs SetTradingVolumeControl and the focus reset.
            Select Case StyleInvoice.GetBasicInfo.GetStyleNo()
                Case "09"
                    ' For style "09" an intermediate TradingVolumeForm lets the user choose which
                    ' sub-dialog to open. The caption of its first button depends on a second,
                    ' later cutoff, tested with the same month-to-date conversion.
                    Dim TradingVolumeForm As New TradingVolumeForm
                    '2012.04.01 追加　緊密対応 Start
                    If (DateUtil.ToDate("20120401") <= DateUtil.ToDate(BasicInfo.GetServiceYmm() & "01")) Then
                        TradingVolumeForm.btn_Kinkyu.Text = "所定疾患等"
                    Else
                        TradingVolumeForm.btn_Kinkyu.Text = "緊急時"
                    End If
                    '2012.04.01 追加　緊密対応 End
                    TradingVolumeForm.ShowDialog(Me)

                    'フォーム表示後の遷移方法を判定する。ボタンは選択された場合のみProperties.GetSelectedButtonにテキストが入る
                    If TradingVolumeForm.GetSelectedButton() Is Nothing Then
                        '取消の場合、何もしない
                        SetFocasInputArea()
                        Return
                    End If

                    ' GetSelectedButton returns the chosen button's name, so these literals must
                    ' match the control names on TradingVolumeForm. If neither matches, no dialog
                    ' opens and only the caption update below runs.
                    If TradingVolumeForm.GetSelectedButton() = "btn_Kinkyu" Then
                        '緊急時施設療養の処理開始
                        '2012.04.01 追加　緊密対応 Start
                        If (DateUtil.ToDate("20120401") <= DateUtil.ToDate(BasicInfo.GetServiceYmm() & "01")) Then
                            ' From the later cutoff on, KinkyuSyoteiForm takes the place of
                            ' KinkyuForm. Both receive the style and the current mode and edit
                            ' StyleInvoice in place, which is why totalInfoList is fetched again
                            ' from the style afterwards instead of being kept.
                            Dim kinkyuForm As New KinkyuSyoteiForm()
                            kinkyuForm.ShowDialog(Me, StyleInvoice, currentMode)

                            '処理終了時に取消の場合
                            If kinkyuForm.IsCancel Then
                                '取消の場合、何もしない
                                SetFocasInputArea()
                                Return
                            End If
                        Else
                            Dim kinkyuForm As New KinkyuForm()
                            kinkyuForm.ShowDialog(Me, StyleInvoice, currentMode)

                            '処理終了時に取消の場合
                            If kinkyuForm.IsCancel Then
                                '取消の場合、何もしない
                                SetFocasInputArea()
                                Return
                            End If
                        End If
                        '2012.04.01 追加　緊密対応 End

                        '合計情報リストを再セットする
                        totalInfoList = StyleInvoice.GetTotalInfoList
                        '件数と給付率集計（緊急時）
                        TradingVolumeForSyoguksn()

                        '画面再表示
                        ScreenRefresh()

                    ElseIf TradingVolumeForm.GetSelectedButton() = "btn_Tokutei" Then
                        '特定治療の処理開始
                        Dim tokuteiForm As New TokuteiForm()
                        ' The same TokuteiForm used for style "10" is relabelled here: its window,
                        ' tab and list captions are replaced before showing. Style "10" shows it
                        ' with its own default captions.
                        tokuteiForm.Text = "特別療養費情報"
                        tokuteiForm.tab_p_Tokutei.Text = "特別療養"
                        tokuteiForm.grp_TokuteiChiryoList.Text = "特別療養一覧"
                        tokuteiForm.ShowDialog(Me, StyleInvoice, currentMode)

                        '処理終了時に取消の場合
                        If tokuteiForm.IsCancel Then
                            '取消の場合、何もしない
                            SetFocasInputArea()
                            Return
                        End If

                        '合計情報リストを再セットする
                        totalInfoList = StyleInvoice.GetTotalInfoList

                        '件数と給付率集計（緊急時）
                        TradingVolumeForSyoguksn()

                        '画面再表示
                        ScreenRefresh()
                    End If

                    '特定治療、緊急時施設療養情報の表題の変更
                    If CType(StyleInvoice, Business.Invoice.OptionStyleInvoice).ExistsrecuperationEmergency() Or CType(StyleInvoice, Business.Invoice.OptionStyleInvoice).ExistsrecuperationEmergencySyotei() Then
                        '2012.04.01 追加　緊密対応
                        grp_TradingVolume.Text = "特定治療"
                    End If
                    ' The group caption is chosen by successive Ifs, so a later match overwrites
                    ' an earlier one. Either emergency kind alone gives the first title,
                    ' consultation alone gives the second, and an emergency kind together with
                    ' consultation gives the combined title. If nothing exists, the caption keeps
                    ' its previous text.
                    If CType(StyleInvoice, Business.Invoice.OptionStyleInvoice).Existsconsulation() Then
                        grp_TradingVolume.Text = "特別療養"
                    End If
                    ' Uses And, not AndAlso, so both Exists calls run every time, even when the
                    ' first is False.
                    If CType(StyleInvoice, Business.Invoice.OptionStyleInvoice).ExistsrecuperationEmergency() And CType(StyleInvoice, Business.Invoice.OptionStyleInvoice).Existsconsulation() Then
                        '2012.04.01 追加　緊密対応
                        grp_TradingVolume.Text = "特定治療・特別療養"
                    End If
                    '2012.04.01 追加　緊密対応 Start
                    If CType(StyleInvoice, Business.Invoice.OptionStyleInvoice).ExistsrecuperationEmergencySyotei() And CType(StyleInvoice, Business.Invoice.OptionStyleInvoice).Existsconsulation() Then
                        '2012.04.01 追加　緊密対応
                        grp_TradingVolume.Text = "特定治療・特別療養"
                    End If
                    '2012.04.01 追加　緊密対応 End

                Case "10"
                    ' The caption is set before the form opens, so it stays changed even when the
                    ' user cancels.
                    grp_TradingVolume.Text = "特定診療"
                    Dim tokuteiForm As New TokuteiForm()
                    tokuteiForm.ShowDialog(Me, StyleInvoice, currentMode)

                    '処理終了時に取消の場合
                    If tokuteiForm.IsCancel Then
                        '取消の場合、何もしない
                        SetFocasInputArea()
                        Return
                    End If

                    '合計情報リストを再セットする
                    totalInfoList = StyleInvoice.GetTotalInfoList
                    '件数と給付率集計（緊急時）
                    TradingVolumeForSyoguksn()

                    '画面再表示
                    ScreenRefresh()
            End Select

            '介護サービスの件数, 給付金額の表示設定
            SetTradingVolumeControl()

            ' Only reached when no dialog was cancelled, because each cancel path returns after
            ' its own focus reset. An unmatched style or an unmatched button name also ends here.
            SetFocasInputArea()

        Else
            ' Months before the earlier cutoff have no selection form: style "09" goes straight to
            ' KinkyuForm and style "10" to TokuteiForm. In both cases the group caption is set
            ' before the dialog, so it survives a cancel.
            Select Case StyleInvoice.GetBasicInfo.GetStyleNo()
                Case "09"
                    grp_TradingVolume.Text = "特定治療"
                    Dim FKinkyuForm As New KinkyuForm()
                    FKinkyuForm.ShowDialog(Me, StyleInvoice, currentMode)

                    '処理終了時に取消の場合
                    If FKinkyuForm.IsCancel Then
                        '取消の場合、何もしない
                        SetFocasInputArea()
                        Return
                    End If

                    '合計情報リストを再セットする
                    totalInfoList = StyleInvoice.GetTotalInfoList

                    '件数と給付率集計
                    TradingVolumeForSyoguksn()

                    '画面再表示
                    ScreenRefresh()

                Case "10"
                    grp_TradingVolume.Text = "特定診療"
                    Dim FTokuteiForm As New TokuteiForm()
                    FTokuteiForm.ShowDialog(Me, StyleInvoice, currentMode)

                    '処理終了時に取消の場合
                    If FTokuteiForm.IsCancel Then
                        '取消の場合、何もしない
                        SetFocasInputArea()
                        Return
                    End If

                    '合計情報リストを再セットする
                    totalInfoList = StyleInvoice.GetTotalInfoList

                    '件数と給付率集計
                    TradingVolumeForSyoguksn()

                    '画面再表示
                    ScreenRefresh()
            End Select

            '介護サービスの件数, 給付金額の表示設定
            SetTradingVolumeControl()

            SetFocasInputArea()
        End If

    End Sub

    '------------------------------------------------------------
    '機能：ガイド設定
    '
    '備考：
    '------------------------------------------------------------
    Private Sub SetGuide()
        ' Loads a static help page from the application's HTML directory. The path is built by
        ' plain concatenation, so GetHtmlDirectory must return a value ending in a separator.
        WebBrowser.Navigate(Info.ApplicationInfo.GetInstance.GetHtmlDirectory & "Invoice/SyukeiShisetsu.html")
        ' Turning off the drop target keeps files dragged onto the guide pane from navigating it
        ' away from the help page.
        WebBrowser.RegisterAsDropTarget = False
    End Sub

    '------------------------------------------------------------
    '機能：介護サービスの件数, 給付金額の表示設定
    '
    '引数：
    '
    '返り値：
    '
    '機能説明：
    '
    '備考：
    '------------------------------------------------------------
    Private Sub SetTradingVolumeControl()
        '総合事業共通部分の設定値があるかチェック
        If CType(totalInfoList(0), TotalInfo).GetInsuranceTradingVolumeUnitPrice = 0 Then
            '無い場合
            flgTradingVolume = False
            ' Whether trading volume data exists is judged only from the first total's insurance
            ' unit price, so totalInfoList must hold at least one entry. A zero price hides the
            ' group and clears flgTradingVolume. For a life insurance user whose style still
            ' reports trading volume, the dialog button is also disabled.
            grp_TradingVolume.Visible = False
            '生保使用
            If StyleInvoice.GetBasicInfo.GetUser.IsLifeInsurance And CType(StyleInvoice, Business.Invoice.OptionStyleInvoice).ExistsTradingVolume Then btn_KinkyuTokutei.Enabled = False
        Else
            ' In Reference mode a nonzero price changes nothing: the group keeps its current
            ' visibility and flgTradingVolume is left as it was.
            If currentMode <> PageMode.Reference Then
                '有る場合
                flgTradingVolume = True
                grp_TradingVolume.Visible = True
                '保険、公費の介護サービスの件数, 給付金額を設定する
                SetTradingVolume(icmb_Code.SelectedIndex)
                '生保使用
                If StyleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                    '公費使用を設定する
                    Me.SetControlsEnableValue(2, icmb_Code.SelectedIndex)
                Else
                    ' The first argument, 2 for a life insurance user and 1 otherwise, selects
                    ' which enable layout SetControlsEnableValue applies to the selected service
                    ' kind. Only the non-life-insurance path explicitly re-enables the insurance
                    ' trading volume amount input.
                    Me.SetControlsEnableValue(1, icmb_Code.SelectedIndex)
                    inm_insuranceTradingVolumeAmountClaimed.Enabled = True
                End If
            End If
        End If
    End Sub

    '------------------------------------------------------------
    '機能：公費情報再設定ボタンクリック時処理
    '
    '引数：sender Object型   　コントロールソース
    '      e As System.EventArgs　　e イベントデータを格納しているEventArgs
    '
    '返り値：なし
    '
    '機能説明：コントロールに関連づいてる処理
    '
    '備考：
    '------------------------------------------------------------
    Private Sub btn_KReviseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                    Handles btn_KReviseButton.Click

        ' The validation depends on the process code stored in tableProcessTotal for the selected
        ' combo row: 1 checks amounts, 3 checks amounts and counts. Any other value skips
        ' validation, yet CheckProcess2 still runs.
        Try

            '公費ありの場合
            If tableProcessTotal(icmb_Code.SelectedIndex).process = 1 Then

                'データチェック（給付額）
                ValidateData2(icmb_Code.SelectedIndex)

            ElseIf tableProcessTotal(icmb_Code.SelectedIndex).process = 3 Then

                'データチェック（給付額及び件数）
                ValidateData4(icmb_Code.SelectedIndex)

            End If

            '明細毎の請求額項目の処理を行う
            CheckProcess2(icmb_Code.SelectedIndex)
            SetFocasInputArea()

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.Invoice.TO.InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Exception
            ' Unlike the mode-end handler, this catches every other exception and shows it as an
            ' error dialog instead of letting it propagate.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    '------------------------------------------------------------
    '機能：重み付き公費金額再設定ボタンクリック時処理
    '
    '引数：sender Object型   　コントロールソース
    '      e As System.EventArgs　　e イベントデータを格納しているEventArgs
    '
    '返り値：なし
    '
    '機能説明：コントロールに関連づいてる処理
    '
    '備考：
    '------------------------------------------------------------
    Private Sub btn_FReviseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                    Handles btn_FReviseButton.Click

        ' Validation comes first, then CheckProcess3 applies the per-detail weighted public
        ' expense amounts. The insurance user weighted amount is recalculated last, after those
        ' amounts are in place. Errors go to the same three dialogs as the reset button above.
        Try

            'データチェック
            ValidateData3(icmb_Code.SelectedIndex)

            '明細毎の重み付き公費金額項目の処理を行う
            CheckProcess3(icmb_Code.SelectedIndex)

            CalcInsuranceUserWeightedAmount()

            SetFocasInputArea()

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.Invoice.TO.InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    '------------------------------------------------------------
    '機能：特定入所者介護サービス費等情報ボタンクリック時処理
    '
    '引数：sender Object型   　コントロールソース,
    '      e As System.EventArgs　　e イベントデータを格納しているEventArgs
    '
    '返り値：なし
    '
    '機能説明：コントロールに関連づいてる処理
    '
    '備考：
    '------------------------------------------------------------
    Private Sub btn_TokuteiNyusyo_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles btn_TokuteiNyusyo.Click

        ' This dialog also edits StyleInvoice directly. Unlike the other dialog buttons, its
        ' cancel state is not checked, and totals are neither re-read nor redrawn afterwards.
        Dim tokuteiNyusyosyaFukushiServiceRiyouryouForm As New TokuteiNyusyosyaForm()
        tokuteiNyusyosyaFukushiServiceRiyouryouForm.ShowDialog(Me, StyleInvoice, currentMode)

        SetFocasInputArea()

    End Sub

    ''' <summary>
    ''' コントロールの表示クリア
    ''' </summary>
    ''' <remarks>
    ''' データ取得後はシステムエラー以外の処理を行わないように。
    ''' </remarks>
    Private Sub ClearDisplayData()

        ' 操作可
        Me.icmb_Code.Enabled = True
        ' Re-enables the combo and the spread, then blanks every label and amount field for
        ' insurance and public expense slots 1 to 3. Editable amount fields also get their
        ' background set back to white.
        Me.spr_List.Enabled = True

        ' Slots 1 to 3 match the three BasicPublicExpense entries that SetInitialControl writes
        ' into these labels.
        Me.lbl_LawNo1.Text = String.Empty
        Me.lbl_LawNo2.Text = String.Empty
        Me.lbl_LawNo3.Text = String.Empty

        Me.lbl_BenefitRate1.Text = String.Empty
        Me.lbl_BenefitRate2.Text = String.Empty
        Me.lbl_BenefitRate3.Text = String.Empty

        Me.lbl_OwnBurdenAmount1.Text = String.Empty
        Me.lbl_OwnBurdenAmount2.Text = String.Empty
        Me.lbl_OwnBurdenAmount3.Text = String.Empty

        Me.lbl_TotalLawNo1.Text = String.Empty
        Me.lbl_TotalLawNo2.Text = String.Empty
        Me.lbl_TotalLawNo3.Text = String.Empty

        Me.lbl_totalUnitage.Text = String.Empty

        Me.lbl_publicExpenseUnitPrice1.Text = String.Empty
        Me.lbl_publicExpenseUnitPrice2.Text = String.Empty
        Me.lbl_publicExpenseUnitPrice3.Text = String.Empty

        Me.lbl_UnitPrice.Text = String.Empty

        '公費毎の公費給付率%
        Me.lbl_GRituHkn.Text = String.Empty
        Me.lbl_GRituKh1.Text = String.Empty
        Me.lbl_GRituKh2.Text = String.Empty
        Me.lbl_GRituKh3.Text = String.Empty

        '保険請求額
        Me.inm_InsuranceAmountClaimed.Text = String.Empty
        Me.inm_InsuranceAmountClaimed.BackColor = Color.White
        '公費請求額
        Me.inm_PublicExpenseAmountClaimed1.Text = String.Empty
        Me.inm_PublicExpenseAmountClaimed1.BackColor = Color.White
        Me.inm_PublicExpenseAmountClaimed2.Text = String.Empty
        Me.inm_PublicExpenseAmountClaimed2.BackColor = Color.White
        Me.inm_PublicExpenseAmountClaimed3.Text = String.Empty
        Me.inm_PublicExpenseAmountClaimed3.BackColor = Color.White

        '保険重み付き金額
        Me.inm_InsuranceUserWeightedAmount.Text = String.Empty
        Me.inm_InsuranceUserWeightedAmount.BackColor = Color.White
        '公費重み付き金額金額
        Me.inm_PublicExpenseUserWeightedAmount1.Text = String.Empty
        Me.inm_PublicExpenseUserWeightedAmount1.BackColor = Color.White
        Me.inm_PublicExpenseUserWeightedAmount2.Text = String.Empty
        Me.inm_PublicExpenseUserWeightedAmount2.BackColor = Color.White
        Me.inm_PublicExpenseUserWeightedAmount3.Text = String.Empty
        Me.inm_PublicExpenseUserWeightedAmount3.BackColor = Color.White

        '法番号(特定治療 請求額)
        Me.lbl_TokuteiTotalLawNo1.Text = String.Empty
        Me.lbl_TokuteiTotalLawNo2.Text = String.Empty
        Me.lbl_TokuteiTotalLawNo3.Text = String.Empty


        '公費毎の公費給付率
        Me.lbl_TokuteiGRituHkn.Text = String.Empty
        Me.lbl_TokuteiGRituKh1.Text = String.Empty
        Me.lbl_TokuteiGRituKh2.Text = String.Empty
        Me.lbl_TokuteiGRituKh3.Text = String.Empty

        '保険請求額(特定治療)
        Me.inm_insuranceTradingVolumeAmountClaimed.Text = String.Empty
        Me.inm_insuranceTradingVolumeAmountClaimed.BackColor = Color.White
        '公費請求額(特定治療 公費法別番号：1)
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.Text = String.Empty
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.BackColor = Color.White
        '公費請求額(特定治療 公費法別番号：2)
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.Text = String.Empty
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.BackColor = Color.White
        '公費請求額(特定治療 公費法別番号：3)
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.Text = String.Empty
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.BackColor = Color.White

        '保険重み付き金額(特定治療)
        Me.inm_insuranceTradingVolumeUserWeightedAmount.Text = String.Empty
        Me.inm_insuranceTradingVolumeUserWeightedAmount.BackColor = Color.White
        '公費重み付き金額金額(特定治療 公費法別番号：1)
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Text = String.Empty
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.BackColor = Color.White
        '公費重み付き金額金額(特定治療 公費法別番号：2)
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Text = String.Empty
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.BackColor = Color.White
        '公費重み付き金額金額(特定治療 公費法別番号：3)
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Text = String.Empty
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.BackColor = Color.White

        '法番号（公費(1)・公費(2)・公費(3)）
        Me.lbl_Kouhi1_Kasan.Text = String.Empty
        Me.lbl_Kouhi2_Kasan.Text = String.Empty
        Me.lbl_Kouhi3_Kasan.Text = String.Empty

        '回数／時間／日．．．(保険)
        Me.inm_Hoken_KasanTani_m1.Text = String.Empty
        '回数／時間／日．．．(公費(1))
        Me.inm_Kouhi1_KasanTani_m1.Text = String.Empty
        '回数／時間／日．．．(公費(2))
        Me.inm_Kouhi2_KasanTani_m1.Text = String.Empty
        '回数／時間／日．．．(公費(3))
        Me.inm_Kouhi3_KasanTani_m1.Text = String.Empty

    End Sub

    ''' <summary>
    ''' コントロールの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInitialControl()

        ' ツールチップの設定
        SetToolTips()

        ' One DataController instance serves every service kind name lookup in the loop; each
        ' lookup is keyed by kind code and service month.
        Dim controller As New Controller.Invoice.DataController
        tab_List.SelectedTab = tab_p_Service
        Dim basic As BasicInfo = StyleInvoice.GetBasicInfo
        'タイトルの設定
        ctrl_Title.SetProvisionMonth(basic.GetServiceYmm)
        ctrl_Title.SetUserName(basic.GetName)
        ctrl_Title.SetStyleName(StyleInvoice.GetIdentificationNo().GetStyleName)

        'コンボボックスのクリア
        Me.icmb_Code.Items.Clear()
        'スプレッドシートのクリア
        Me.spr_List_Sheet1.RowCount = 0

        '基本１５件で設定
        Me.spr_List_Sheet1.RowCount = 15


        ' The sheet starts with 15 rows, and each total past the 15th appends one row before it is
        ' written, so the row index always equals the list index. For example, with 17 totals,
        ' rows 15 and 16 are added and the sheet ends with 17 rows. The combo was cleared first
        ' and is filled in the same order, so combo indexes match the list too.
        Dim loopCount As Integer
        For loopCount = 0 To totalInfoList.Count - 1
            'スプレッドに項目追加
            If loopCount >= 15 Then
                Me.spr_List.Sheets(0).AddRows(Me.spr_List.Sheets(0).RowCount, 1)
            End If

            ' Column 0 holds the service kind code, column 1 the name looked up for the service
            ' month, and column 2 gets a mark only in Reference mode.
            spr_List.Sheets(0).Cells(loopCount, 0).Value = _
                CType(totalInfoList(loopCount), TotalInfo).GetServiceKindCode

            '種類名称
            spr_List.Sheets(0).Cells(loopCount, 1).Value = _
                controller.GetServiceKind _
                         (CType(totalInfoList(loopCount), TotalInfo).GetServiceKindCode, StyleInvoice.GetBasicInfo.GetServiceYmm()).GetServiceKindName

            'コーディング済みエリアの表示
            If currentMode = PageMode.Reference Then
                spr_List.Sheets(0).Cells(loopCount, 2).Value = "○"
            End If

            'コンボボックスにサービスコードをセット
            Dim index As Integer = _
                                    icmb_Code.Items.Add(CType(totalInfoList(loopCount), Business.Invoice.TO.TotalInfo).GetServiceKindCode _
                                                & ":" & controller.GetServiceKind _
                                                    (CType(totalInfoList(loopCount), TotalInfo).GetServiceKindCode, StyleInvoice.GetBasicInfo.GetServiceYmm()).GetServiceKindName)

            ' The bare kind code is stored as a sub-item, so it can be read back without splitting
            ' the "code:name" display text.
            icmb_Code.Items(index).SubItems.Add(CType(totalInfoList(loopCount), Business.Invoice.TO.TotalInfo).GetServiceKindCode)
        Next

        ' The trading volume group always starts hidden with the flag cleared;
        ' SetTradingVolumeControl decides later whether to show it.
        grp_TradingVolume.Visible = False
        flgTradingVolume = False

        '介護情報1の処理(3項目分)
        Dim publicExpense As BasicPublicExpense = Nothing
        ' Each public expense slot is filled only when its entry exists and has a non-empty law
        ' number. Otherwise its labels keep the blanks left by ClearDisplayData. The law number
        ' appears with its prefix on four labels. The own burden amount uses "#,0", so 12345 shows
        ' as "12,345".
        If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1) Is Nothing Then
            publicExpense = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1)

            If publicExpense.GetLawNo() <> String.Empty Then
                '法番号
                Me.lbl_LawNo1.Text = "法:" + publicExpense.GetLawNo()
                '給付率
                Me.lbl_BenefitRate1.Text = publicExpense.GetBenefitRate.ToString()
                '公費自己負担額
                Me.lbl_OwnBurdenAmount1.Text = Format(publicExpense.GetOwnBurdenAmount(), "#,0")

                '法番号 (請求総額)
                Me.lbl_TotalLawNo1.Text = "法:" + publicExpense.GetLawNo()
                '法番号(特定治療 請求額)
                Me.lbl_TokuteiTotalLawNo1.Text = "法:" + publicExpense.GetLawNo()
                '法番号(加算・項目)
                Me.lbl_Kouhi1_Kasan.Text = "法:" + publicExpense.GetLawNo()


            End If
        End If

        If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2) Is Nothing Then
            publicExpense = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2)

            If publicExpense.GetLawNo() <> String.Empty Then
                '法番号
                Me.lbl_LawNo2.Text = "法:" + publicExpense.GetLawNo()
                '給付率
                Me.lbl_BenefitRate2.Text = publicExpense.GetBenefitRate.ToString()
                '公費自己負担額
                Me.lbl_OwnBurdenAmount2.Text = Format(publicExpense.GetOwnBurdenAmount(), "#,0")

                '法番号 (請求総額)
                Me.lbl_TotalLawNo2.Text = "法:" + publicExpense.GetLawNo()
                '法番号(特定治療 請求額)
                Me.lbl_TokuteiTotalLawNo2.Text = "法:" + publicExpense.GetLawNo()
                '法番号(加算・項目)
                Me.lbl_Kouhi2_Kasan.Text = "法:" + publicExpense.GetLawNo()

            End If
        End If

        If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3) Is Nothing Then
            publicExpense = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3)

            If publicExpense.GetLawNo() <> String.Empty Then
                '法番号
                Me.lbl_LawNo3.Text = "法:" + publicExpense.GetLawNo()
                '給付率
                Me.lbl_BenefitRate3.Text = publicExpense.GetBenefitRate.ToString()
                '公費自己負担額
                Me.lbl_OwnBurdenAmount3.Text = Format(publicExpense.GetOwnBurdenAmount(), "#,0")

                '法番号 (請求総額)
                Me.lbl_TotalLawNo3.Text = "法:" + publicExpense.GetLawNo()
                '法番号(特定治療 請求額)
                Me.lbl_TokuteiTotalLawNo3.Text = "法:" + publicExpense.GetLawNo()
                '法番号(加算・項目)
                Me.lbl_Kouhi3_Kasan.Text = "法:" + publicExpense.GetLawNo()

            End If
        End If


        ' All unit count inputs for rows m1 to m3 start disabled, whatever the mode.
        Me.inm_Hoken_KasanTani_m1.Enabled = False
        Me.inm_Kouhi1_KasanTani_m1.Enabled = False
        Me.inm_Kouhi2_KasanTani_m1.Enabled = False
        Me.inm_Kouhi3_KasanTani_m1.Enabled = False

        Me.inm_Hoken_KasanTani_m2.Enabled = False
        Me.inm_Kouhi1_KasanTani_m2.Enabled = False
        Me.inm_Kouhi2_KasanTani_m2.Enabled = False
        Me.inm_Kouhi3_KasanTani_m2.Enabled = False

        Me.inm_Hoken_KasanTani_m3.Enabled = False
        Me.inm_Kouhi1_KasanTani_m3.Enabled = False
        Me.inm_Kouhi2_KasanTani_m3.Enabled = False
        Me.inm_Kouhi3_KasanTani_m3.Enabled = False


        ' The index is -1 after the Items.Clear above, so the first service kind becomes selected.
        ' lastSelectedIndex is set to match, so later selection tracking starts from row 0.
        If icmb_Code.SelectedIndex = -1 Then
            icmb_Code.SelectedIndex = 0
            lastSelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' ツールチップの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetToolTips()
        ' Always set, whatever the style.
        ttp_Buttons.SetToolTip(Me.btn_TokuteiNyusyo, "特定入所者介護サービス費等情報")

        Dim styleNo As String = StyleInvoice.GetBasicInfo().GetStyleNo

        ' For "09" the emergency tooltip is set first and then replaced for months on or after the
        ' earlier cutoff, using the same comparison as the click handler. The tooltip therefore
        ' matches the path the button will take. Style numbers other than "09" and "10" get no
        ' tooltip on this button.
        If styleNo.Equals("09") Then

            ' 第15号様式(1)の時に「緊急時」の対象に
            ttp_Buttons.SetToolTip(Me.btn_KinkyuTokutei, "緊急時施設療養情報")
            If DateUtil.ToDate("20080501") <= DateUtil.ToDate(StyleInvoice.GetBasicInfo.GetServiceYmm() & "01") Then
                ttp_Buttons.SetToolTip(Me.btn_KinkyuTokutei, "出来高選択")
            End If
        ElseIf styleNo.Equals("10") Then
            ttp_Buttons.SetToolTip(Me.btn_KinkyuTokutei, "特定診療費情報")
        End If
    End Sub


End Class '// SyukeiShisetsuControl
End Namespace
