' Handles the recalculation, confirmation checks and value transfer for the short-term admission
' totals on the invoice control, for both the normal amounts and the trading-volume amounts.
' CheckProcess1 copies the plan units and food cost into the row's TotalInfo. It optionally
' recalculates three detail rows, sums their service unitage into a temporary DetailInfo, and runs
' StyleInvoice.CalcTotalInfo on it. It then stores the result in totalInfoList and redraws the
' screen. Each ValidateData method calls InvoiceDataValidator before copying enabled inputs into
' totalInfoList(i) through SetInputDataToTO1. It also calls SetInputDataToTO2 when
' flgTradingVolume is set. CalcInsuranceUserWeightedAmount and SetTradingVolume fill the screen
' fields from the labels and from the stored TotalInfo.
Imports Solratra.BasicInformationSetteiTo
Imports Solratra.ControlMaster.Business.TO
Imports Solratra.Invoice.Business.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.KeisanYMD
Imports Solratra.Kosuu
Imports Solratra.Kosuu.Business.TO
Imports Solratra.Kosuu.Constant
Imports Solratra.Kosuu.Printing
Imports Solratra.Kosuu.QueryFactory.Constant
Imports Solratra.Ledger.Business.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    Partial Public Class SyukeiTankiNyuusyoControl
        Inherits UserControl
        Implements IInvoiceDataOperation
#Region "使用方法統合対象メソッド"


        ''' <summary>
        ''' 計算状態のチェック処理(保険・公費統合)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckProcess1(ByVal i As Integer)

            'グリッドへ入力された数値からTOを更新
            Dim totalInfo As TotalInfo = StyleInvoice.GetTotalInfoList(i)

            '計画単位数
            totalInfo.SetPlanUnits(Convert.ToInt64(inm_IKeikakuTani.Value))

            '食費請求額利用者加重平均額１日
            totalInfo.SetFoodCostUserWeightedTotal(Convert.ToInt64(inm_foodCostUserWeightedTotal.Value))

            'サービス単位数
            Dim unitage As Int64 = 0
            ' Empty carrier object that only holds the summed unitage values passed to
            ' CalcTotalInfo; it is never stored in any list.
            Dim ty_detailInfo1 As New DetailInfo()
            ' The three detail rows come from three separate lists, selected by INDEX_NORMAL,
            ' INDEX_FIRST_ADD and INDEX_SECOND_ADD. Each is read at the same position i as the
            ' TotalInfo.
            Dim ty_detailInfo As DetailInfo = StyleInvoice.GetDetailInfoListForSyoguksn(INDEX_NORMAL)(i)
            ' Second detail row; any of the three may be Nothing, which the summing below allows
            ' for.
            Dim ty_detailInfo2 As DetailInfo = StyleInvoice.GetDetailInfoListForSyoguksn(INDEX_FIRST_ADD)(i)
            ' Third detail row, handled the same way as the first two in every step below.
            Dim ty_detailInfo3 As DetailInfo = StyleInvoice.GetDetailInfoListForSyoguksn(INDEX_SECOND_ADD)(i)

            '再計算する場合、計算を行う
            If IsReCalcSyoguksn() = True Then

                'サービス単位数の計算
                Call StyleInvoice.CalcDetailInfoForSyoguksnPtn2(totalInfo, StyleInvoice.GetBasicInfo, ty_detailInfo)
                ' Each row is recalculated with the same totalInfo and basic info, so all three
                ' reflect the plan units and food cost set just above.
                Call StyleInvoice.CalcDetailInfoForSyoguksnPtn2(totalInfo, StyleInvoice.GetBasicInfo, ty_detailInfo2)
                ' Runs before the unitage is summed below, so the sums use the recalculated values
                ' when recalculation is enabled.
                Call StyleInvoice.CalcDetailInfoForSyoguksnPtn2(totalInfo, StyleInvoice.GetBasicInfo, ty_detailInfo3)

                '再計算後のデータを画面表示
                Call SetDataToControl3(i)

                ' Because Or does not short-circuit, all three tests are evaluated. Message I017
                ' appears when at least one row exists, and is skipped only when all three are
                ' Nothing.
                If Not IsNothing(ty_detailInfo) Or _
                        Not IsNothing(ty_detailInfo2) Or _
                        Not IsNothing(ty_detailInfo3) Then
                    '初期表示のサービス単位数を求める算出ロジック改修	Add Start 2010/07/16
                    Call MessageBoxViewer.ShowDialog("I017")
                    '初期表示のサービス単位数を求める算出ロジック改修	Add End 2010/07/16

                End If

                ' SetDataToControl1 runs only after the I017 dialog is closed, following the
                ' SetDataToControl3 refresh.
                Call SetDataToControl1(i)

            End If

            'サービス単位数の計算(通常の入力値でのサービス単位数の更新)
            'サービス単位数(利用者請求額計上の項目)
            unitage = 0
            ' Rows that are Nothing add nothing to the sum. For example, 500 normal + 120 first
            ' add + a missing second add gives 620.
            If Not IsNothing(ty_detailInfo) Then
                ' GetServiceUnitage returns a value that is added to a running Int64 total.
                unitage = unitage + ty_detailInfo.GetServiceUnitage()
            End If
            ' The first add row is added only when it exists.
            If Not IsNothing(ty_detailInfo2) Then
                ' The first add row contributes its own unitage to the same total.
                unitage = unitage + ty_detailInfo2.GetServiceUnitage()
            End If
            ' The second add row is treated like the other two.
            If Not IsNothing(ty_detailInfo3) Then
                ' After this, unitage holds the combined service unitage stored in ty_detailInfo1.
                unitage = unitage + ty_detailInfo3.GetServiceUnitage()
            End If


            'サービス単位数
            ty_detailInfo1.SetServiceUnitage(unitage)
            '公費のサービス単位数(通過サービス)
            For j As Short = 1 To DetailInfo.PublicExpenseMaxCount
                'サービス単位数(通過サービス)
                unitage = 0
                ' unitage is reset to 0 for each public expense slot j, running from 1 to
                ' PublicExpenseMaxCount, so each slot is summed separately across the three rows.
                If Not IsNothing(ty_detailInfo) Then
                    ' Slot j of the normal row is added first.
                    unitage = unitage + ty_detailInfo.GetPublicExpenseServiceUnitage(j)
                End If
                ' Missing rows are skipped per slot in the same way as the insurance sum.
                If Not IsNothing(ty_detailInfo2) Then
                    ' Slot j of the first add row is added.
                    unitage = unitage + ty_detailInfo2.GetPublicExpenseServiceUnitage(j)
                End If
                ' The second add row completes the per-slot total.
                If Not IsNothing(ty_detailInfo3) Then
                    ' For example, slot 1 values of 300, 0 and 50 store 350 into slot 1 of
                    ' ty_detailInfo1.
                    unitage = unitage + ty_detailInfo3.GetPublicExpenseServiceUnitage(j)
                End If

                'サービス単位数(通過サービス)
                ty_detailInfo1.SetPublicExpenseServiceUnitage(unitage, j)
            Next

            '保険・公費の計算
            totalInfo = StyleInvoice.CalcTotalInfo(totalInfo, ty_detailInfo1)
            '計算したTOをリストに戻して表示
            totalInfoList(i) = totalInfo
            ' Runs after totalInfoList(i) has been replaced, so the list already holds the
            ' recalculated object. That happens before the display, the enable settings, the "○"
            ' mark on the selected grid row and the screen-switch settings.
            Call SetDataToControl2(i)

            'コントロールの使用可否の設定
            Call SetControlsEnableValue(1, i)

            '計算済みの記号を表示
            spr_List_Sheet1.Cells(icmb_Code.SelectedIndex, 2).Value = "○"

            '画面遷移コントロールの使用可否を設定
            Call SetScreenSwitchControl()

            '計算ステータスの値によりアラート表示
            Select Case totalInfo.GetCalcStatus()
                ' The alert depends on the calculation status left by CalcTotalInfo. Any status
                ' other than Fusion or CalcFusion shows no message.
                Case CalcStatus.Fusion

                    ' Fusion status shows message N078.
                    Call MessageBoxViewer.ShowDialog("N078")

                ' This has the same timing as the Fusion alert, but it shows a different
                ' message.
                Case CalcStatus.CalcFusion

                    ' CalcFusion status shows message N079.
                    Call MessageBoxViewer.ShowDialog("N079")

            End Select

        End Sub


        ''' <summary>
        ''' 確定処理のチェック処理(保険)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ValidateData2(ByVal i As Integer)

            '支給額を超えた請求額（自己）チェック
            InvoiceDataValidator.CheckInsuranceAmountClaimed(inm_InsuranceAmountClaimed, lbl_totalUnitage.Text, lbl_UnitPrice.Text, 0, "")

            'グリッドへ入力された数値からTOを更新
            Call SetInputDataToTO1(i)

            '取引高計上がある場合
            If flgTradingVolume Then

                '支給額を超えた請求額（自己）チェック
                InvoiceDataValidator.CheckInsuranceAmountClaimed(inm_insuranceTradingVolumeAmountClaimed, lbl_insuranceTradingVolumeUnitPrice.Text, tradingVolumeUnitPrice, 0, "")

                'グリッドへ入力された数値からTOを更新
                Call SetInputDataToTO2(i)

            End If

        End Sub


        ''' <summary>
        ''' 確定処理後の動作(保険)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckProcess2(ByVal i As Integer)

            'コントロールの使用可否の設定
            Call SetControlsEnableValue(2, i)

            '画面遷移コントロールの使用可否を設定
            Call SetScreenSwitchControl()


        End Sub


        ''' <summary>
        ''' 確定処理のチェック処理(公費)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ValidateData3(ByVal i As Integer)

            '支給額を超えた請求額（自己）チェック
            InvoiceDataValidator.CheckExpenseAmountClaimed(inm_PublicExpenseAmountClaimed1, inm_PublicExpenseUserWeightedAmount1, _
                                     inm_PublicExpenseAmountClaimed2, inm_PublicExpenseUserWeightedAmount2, _
                                     inm_PublicExpenseAmountClaimed3, inm_PublicExpenseUserWeightedAmount3, _
                                     inm_InsuranceAmountClaimed, lbl_totalUnitage.Text, lbl_UnitPrice.Text, 0, "")

            'グリッドへ入力された数値からTOを更新
            Call SetInputDataToTO1(i)

            '取引高計上がある場合
            If flgTradingVolume Then

                '支給額を超えた請求額（自己）チェック
                InvoiceDataValidator.CheckExpenseAmountClaimed(inm_publicExpenseTradingVolumeAmountClaimed1, inm_publicExpenseTradingVolumeUserWeightedAmount1, _
                                         inm_publicExpenseTradingVolumeAmountClaimed2, inm_publicExpenseTradingVolumeUserWeightedAmount2, _
                                         inm_publicExpenseTradingVolumeAmountClaimed3, inm_publicExpenseTradingVolumeUserWeightedAmount3, _
                                         inm_insuranceTradingVolumeAmountClaimed, lbl_insuranceTradingVolumeUnitPrice.Text, tradingVolumeUnitPrice, 0, "")

                'グリッドへ入力された数値からTOを更新
                Call SetInputDataToTO2(i)

            End If

        End Sub


        ''' <summary>
        ''' 確定処理後の動作(公費)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckProcess3(ByVal i As Integer)

            'コントロールの使用可否の設定
            Call SetControlsEnableValue(3, i)

            '画面遷移コントロールの使用可否を設定
            Call SetScreenSwitchControl()


        End Sub


        ''' <summary>
        ''' 確定処理のチェック処理(利用者負担額)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ValidateData4(ByVal i As Integer)

            '利用者負担額（自己）
            InvoiceDataValidator.CheckInsuranceUserWeightedAmount(inm_InsuranceUserWeightedAmount, inm_InsuranceAmountClaimed, lbl_totalUnitage.Text, lbl_UnitPrice.Text, 0, "")

            'グリッドへ入力された数値からTOを更新
            Call SetInputDataToTO1(i)

            '取引高計上がある場合
            If flgTradingVolume Then

                'アラートの引数が異なる為、共通メソッド化出来ない
                '支給額を超えた請求額（自己）チェック
                InvoiceDataValidator.CheckInsuranceUserWeightedAmount(inm_insuranceTradingVolumeUserWeightedAmount, inm_insuranceTradingVolumeAmountClaimed, _
                                        lbl_insuranceTradingVolumeUnitPrice.Text, tradingVolumeUnitPrice, 0, "")

                'グリッドへ入力された数値からTOを更新
                Call SetInputDataToTO2(i)

            End If

        End Sub


        ''' <summary>
        ''' 利用者負担額の自動計算(保険)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CalcInsuranceUserWeightedAmount()

            '単価
            Dim unitPrice As Integer = CType(Math.Round(CType(lbl_UnitPrice.Text, Double) * 100), Integer)

            '保険請求額が空白でない場合値を入力
            Dim insuceAmountClaimed As Long = CType(IIf(inm_InsuranceAmountClaimed.Text = String.Empty, _
                                                      Nothing, _
                                                      inm_InsuranceAmountClaimed.Value), Long)
            '公費請求額が空白でない場合値を入力
            Dim expence1AmountClaimed As Long = CType(IIf(inm_PublicExpenseAmountClaimed1.Text = String.Empty, _
                                                          Nothing, _
                                                          inm_PublicExpenseAmountClaimed1.Value), Long)
            ' An empty field converts Nothing to 0L, so a blank public expense 2 claim subtracts
            ' nothing. IIf evaluates both branches, so Value is read even when the text is empty.
            Dim expence2AmountClaimed As Long = CType(IIf(inm_PublicExpenseAmountClaimed2.Text = String.Empty, _
                                                          Nothing, _
                                                          inm_PublicExpenseAmountClaimed2.Value), Long)
            ' Public expense 3 claim follows the same blank-means-zero rule.
            Dim expence3AmountClaimed As Long = CType(IIf(inm_PublicExpenseAmountClaimed3.Text = String.Empty, _
                                                          Nothing, _
                                                          inm_PublicExpenseAmountClaimed3.Value), Long)

            '公費負担額が空白でない場合値を入力
            Dim expence1UserWeightedAmount As Long = CType(IIf(inm_PublicExpenseUserWeightedAmount1.Text = String.Empty, _
                                                             Nothing, _
                                                             inm_PublicExpenseUserWeightedAmount1.Value), Long)
            ' The user burden amounts of the public expenses are also deducted from the total,
            ' with blank treated as 0.
            Dim expence2UserWeightedAmount As Long = CType(IIf(inm_PublicExpenseUserWeightedAmount2.Text = String.Empty, _
                                                             Nothing, _
                                                             inm_PublicExpenseUserWeightedAmount2.Value), Long)
            ' Public expense 3 user burden follows the same blank-as-zero rule.
            Dim expence3UserWeightedAmount As Long = CType(IIf(inm_PublicExpenseUserWeightedAmount3.Text = String.Empty, _
                                                             Nothing, _
                                                             inm_PublicExpenseUserWeightedAmount3.Value), Long)

            ' The unit price is scaled by 100 and rounded to an integer first, so a label of
            ' "10.72" becomes 1072 and not 1071.99. With 1000 total units: Floor(1072 × 1000 /
            ' 100) = 10720. With an insurance claim of 9648 and no public expenses, that leaves
            ' 1072.
            Dim insuranceUserWeightedAmount As Long
            '保険給付に関する利用者負担額
            insuranceUserWeightedAmount = Math.Floor(unitPrice * CLng(lbl_totalUnitage.Text) / 100) _
                                            - insuceAmountClaimed _
                                            - expence1AmountClaimed _
                                            - expence2AmountClaimed _
                                            - expence3AmountClaimed _
                                            - expence1UserWeightedAmount _
                                            - expence2UserWeightedAmount _
                                            - expence3UserWeightedAmount

            '利用者負担額
            inm_InsuranceUserWeightedAmount.Value = CType(insuranceUserWeightedAmount, Decimal)

            '取引高計上がある場合
            If flgTradingVolume Then

                ' The trading-volume branch multiplies tradingVolumeUnitPrice by the label value
                ' directly, with no ×100 and /100 scaling. It then subtracts the seven
                ' trading-volume claim and burden fields, each treated as 0 when blank.
                Dim insuranceTradingVolumeUserWeightedAmount As Long
                '保険給付に関する利用者負担額
                insuranceTradingVolumeUserWeightedAmount = Math.Floor(tradingVolumeUnitPrice * CLng(lbl_insuranceTradingVolumeUnitPrice.Text)) _
                                                                - CType(IIf(inm_insuranceTradingVolumeAmountClaimed.Text = String.Empty, _
                                                                            Nothing, _
                                                                            inm_insuranceTradingVolumeAmountClaimed.Value), Long) _
                                                                - CType(IIf(inm_publicExpenseTradingVolumeAmountClaimed1.Text = String.Empty, _
                                                                            Nothing, _
                                                                            inm_publicExpenseTradingVolumeAmountClaimed1.Value), Long) _
                                                                - CType(IIf(inm_publicExpenseTradingVolumeAmountClaimed2.Text = String.Empty, _
                                                                            Nothing, _
                                                                            inm_publicExpenseTradingVolumeAmountClaimed2.Value), Long) _
                                                                - CType(IIf(inm_publicExpenseTradingVolumeAmountClaimed3.Text = String.Empty, _
                                                                            Nothing, _
                                                                            inm_publicExpenseTradingVolumeAmountClaimed3.Value), Long) _
                                                                - CType(IIf(inm_publicExpenseTradingVolumeUserWeightedAmount1.Text = String.Empty, _
                                                                            Nothing, _
                                                                            inm_publicExpenseTradingVolumeUserWeightedAmount1.Value), Long) _
                                                                - CType(IIf(inm_publicExpenseTradingVolumeUserWeightedAmount2.Text = String.Empty, _
                                                                            Nothing, _
                                                                            inm_publicExpenseTradingVolumeUserWeightedAmount2.Value), Long) _
                                                                - CType(IIf(inm_publicExpenseTradingVolumeUserWeightedAmount3.Text = String.Empty, _
                                                                            Nothing, _
                                                                            inm_publicExpenseTradingVolumeUserWeightedAmount3.Value), Long)


                ' The difference is written as computed, with no lower or upper bound applied
                ' before display.
                inm_insuranceTradingVolumeUserWeightedAmount.Value = CType(insuranceTradingVolumeUserWeightedAmount, Decimal)

            End If

        End Sub


        ''' <summary>
        ''' 取引高計上がある場合
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetTradingVolume(ByVal i As Integer)


            ' Every trading-volume field is cleared first. Public expense slots whose
            ' trading-volume unit price is 0 therefore stay blank, and no value from a previous
            ' row carries over.
            Dim totalInfo As TotalInfo = CType(StyleInvoice.GetTotalInfoList(i), TotalInfo)

            '取引高計上に関する項目にデータをセット
            '保険値段（取引高）
            lbl_insuranceTradingVolumeUnitPrice.Text = String.Empty
            '特定の割合（保険）
            lbl_TokuteiGRituHkn.Text = String.Empty
            '保険請求額（自己）（取引高）
            inm_insuranceTradingVolumeAmountClaimed.Text = String.Empty
            '利用者負担額（自己）（取引高）
            inm_insuranceTradingVolumeUserWeightedAmount.Text = String.Empty

            '公費１値段（取引高）
            lbl_publicExpenseTradingVolumeUnitPrice1.Text = String.Empty
            '公費２値段（取引高）
            lbl_publicExpenseTradingVolumeUnitPrice2.Text = String.Empty
            '公費３値段（取引高）
            lbl_publicExpenseTradingVolumeUnitPrice3.Text = String.Empty
            '特定の割合（公費１）
            lbl_TokuteiGRituKh1.Text = String.Empty
            '特定の割合（公費２）
            lbl_TokuteiGRituKh2.Text = String.Empty
            '特定の割合（公費３）
            lbl_TokuteiGRituKh3.Text = String.Empty
            '公費１請求額（自己）（取引高）
            inm_publicExpenseTradingVolumeAmountClaimed1.Text = String.Empty
            '公費２請求額（自己）（取引高）
            inm_publicExpenseTradingVolumeAmountClaimed2.Text = String.Empty
            '公費３請求額（自己）（取引高）
            inm_publicExpenseTradingVolumeAmountClaimed3.Text = String.Empty
            '公費１利用者負担額（自己）（取引高）
            inm_publicExpenseTradingVolumeUserWeightedAmount1.Text = String.Empty
            '公費２利用者負担額（自己）（取引高）
            inm_publicExpenseTradingVolumeUserWeightedAmount2.Text = String.Empty
            '公費３利用者負担額（自己）（取引高）
            inm_publicExpenseTradingVolumeUserWeightedAmount3.Text = String.Empty


            '保険単価（取引高）
            lbl_insuranceTradingVolumeUnitPrice.Text = CType(Format(totalInfo.GetInsuranceTradingVolumeUnitPrice(), "#,0"), String)

            '特定の割合（取引高）
            lbl_TokuteiGRituHkn.Text = StyleInvoice.GetBasicInfo().GetInsureBenefitRate().ToString()

            '保険請求額（自己）（取引高）
            inm_insuranceTradingVolumeAmountClaimed.Value = CType(totalInfo.GetInsuranceTradingVolumeAmountClaimed(), Decimal)

            '保険利用者負担額（自己）（取引高）
            inm_insuranceTradingVolumeUserWeightedAmount.Value = CType(totalInfo.GetInsuranceTradingVolumeUserWeightedAmount(), Decimal)

            '公費１
            If totalInfo.GetPublicExpenseTradingVolumeUnitPrice(1) <> 0 Then
                '特定の割合（取引高）
                If Not StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1) Is Nothing Then
                    ' The rate label is filled only when the basic info has a public expense 1
                    ' entry. Otherwise it stays empty while the price and amount fields below are
                    ' still filled.
                    lbl_TokuteiGRituKh1.Text = StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1).GetBenefitRate().ToString()
                End If

                '公費単価１（取引高）
                lbl_publicExpenseTradingVolumeUnitPrice1.Text = CType(Format(totalInfo.GetPublicExpenseTradingVolumeUnitPrice(1), "#,0"), String)

                '公費請求額１（自己）（取引高）
                inm_publicExpenseTradingVolumeAmountClaimed1.Value = CType(totalInfo.GetPublicExpenseTradingVolumeAmountClaimed(1), Decimal)

                '公費利用者負担額１（自己）（取引高）
                inm_publicExpenseTradingVolumeUserWeightedAmount1.Value = CType(totalInfo.GetPublicExpenseTradingVolumeUserWeightedAmount(1), Decimal)

            End If

            '公費２
            If totalInfo.GetPublicExpenseTradingVolumeUnitPrice(2) <> 0 Then
                '特定の割合（取引高）
                If Not StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2) Is Nothing Then
                    ' Public expense 2 follows the same rule: the rate label stays empty without a
                    ' basic entry for slot 2.
                    lbl_TokuteiGRituKh2.Text = StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2).GetBenefitRate().ToString()
                End If

                '公費単価２（取引高）
                lbl_publicExpenseTradingVolumeUnitPrice2.Text = CType(Format(totalInfo.GetPublicExpenseTradingVolumeUnitPrice(2), "#,0"), String)

                '公費請求額２（自己）（取引高）
                inm_publicExpenseTradingVolumeAmountClaimed2.Value = CType(totalInfo.GetPublicExpenseTradingVolumeAmountClaimed(2), Decimal)

                '公費利用者負担額２（自己）（取引高）
                inm_publicExpenseTradingVolumeUserWeightedAmount2.Value = CType(totalInfo.GetPublicExpenseTradingVolumeUserWeightedAmount(2), Decimal)
            End If

            '公費３
            If totalInfo.GetPublicExpenseTradingVolumeUnitPrice(3) <> 0 Then
                '特定の割合（取引高）
                If Not StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3) Is Nothing Then
                    ' Public expense 3 follows the same pattern; the whole block is skipped when
                    ' its trading-volume unit price is 0.
                    lbl_TokuteiGRituKh3.Text = StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3).GetBenefitRate().ToString()
                End If

                '公費単価３（取引高）
                lbl_publicExpenseTradingVolumeUnitPrice3.Text = CType(Format(totalInfo.GetPublicExpenseTradingVolumeUnitPrice(3), "#,0"), String)

                '公費請求額３（自己）（取引高）
                inm_publicExpenseTradingVolumeAmountClaimed3.Value = CType(totalInfo.GetPublicExpenseTradingVolumeAmountClaimed(3), Decimal)

                '公費利用者負担額３（自己）（取引高）
                inm_publicExpenseTradingVolumeUserWeightedAmount3.Value = CType(totalInfo.GetPublicExpenseTradingVolumeUserWeightedAmount(3), Decimal)
            End If


        End Sub

        ''' <summary>
        ''' 確定解除処理のチェック処理(全)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ValidateDataAll(ByVal i As Integer)

            '保険・公費負担額チェック
            InvoiceDataValidator.CheckAmount(inm_InsuranceAmountClaimed, inm_InsuranceUserWeightedAmount, _
                                             inm_PublicExpenseAmountClaimed1, inm_PublicExpenseUserWeightedAmount1, _
                                             inm_PublicExpenseAmountClaimed2, inm_PublicExpenseUserWeightedAmount2, _
                                             inm_PublicExpenseAmountClaimed3, inm_PublicExpenseUserWeightedAmount3, _
                                             lbl_totalUnitage.Text, lbl_UnitPrice.Text, 0, "")

            'グリッドへ入力された数値からTOを更新
            Call SetInputDataToTO1(i)

            '取引高計上がある場合
            If flgTradingVolume Then
                '保険・公費負担額チェック
                InvoiceDataValidator.CheckAmount(inm_insuranceTradingVolumeAmountClaimed, inm_insuranceTradingVolumeUserWeightedAmount, _
                                                 inm_publicExpenseTradingVolumeAmountClaimed1, inm_publicExpenseTradingVolumeUserWeightedAmount1, _
                                                 inm_publicExpenseTradingVolumeAmountClaimed2, inm_publicExpenseTradingVolumeUserWeightedAmount2, _
                                                 inm_publicExpenseTradingVolumeAmountClaimed3, inm_publicExpenseTradingVolumeUserWeightedAmount3, _
                                                 lbl_insuranceTradingVolumeUnitPrice.Text, tradingVolumeUnitPrice, 0, "")

                'グリッドへ入力された数値からTOを更新
                Call SetInputDataToTO2(i)
            End If

        End Sub

        ''' <summary>
        ''' グリッドへ入力された数値からTOに更新(保険・公費統合)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetInputDataToTO1(ByVal i As Integer)

            ' Reads totalInfoList(i), the list CheckProcess1 writes to, and changes that object
            ' through its setters. Each ValidateData method calls this only after its
            ' InvoiceDataValidator check.
            Dim totalInfo As TotalInfo = CType(totalInfoList(i), TotalInfo)

            '請求額（自己）（保険）
            If inm_InsuranceAmountClaimed.Enabled = True Then
                ' Only enabled fields are copied, so a disabled field leaves the TotalInfo value
                ' unchanged. Blank text passes Nothing to the setter.
                totalInfo.SetInsuranceAmountClaimed(IIf(inm_InsuranceAmountClaimed.Text = String.Empty, Nothing, inm_InsuranceAmountClaimed.Value))
            End If

            '利用者負担額（自己）（保険）
            If inm_InsuranceUserWeightedAmount.Enabled = True Then
                ' Insurance user burden follows the same enabled and blank rules.
                totalInfo.SetInsuranceUserWeightedAmount(IIf(inm_InsuranceUserWeightedAmount.Text = String.Empty, Nothing, inm_InsuranceUserWeightedAmount.Value))
            End If

            '請求額（自己）（公費１）
            '公費１の値が入っているか確認
            If inm_PublicExpenseAmountClaimed1.Enabled = True Then
                ' Public expense amounts go to their slot through the index argument 1, 2 or 3.
                totalInfo.SetPublicExpenseAmountClaimed(IIf(inm_PublicExpenseAmountClaimed1.Text = String.Empty, Nothing, inm_PublicExpenseAmountClaimed1.Value), 1)
            End If

            '利用者負担額（自己）（公費１）
            '公費１の値が入っているか確認
            If inm_PublicExpenseUserWeightedAmount1.Enabled = True Then
                ' Public expense 1 user burden goes to slot 1.
                totalInfo.SetPublicExpenseUserWeightedAmount(IIf(inm_PublicExpenseUserWeightedAmount1.Text = String.Empty, Nothing, inm_PublicExpenseUserWeightedAmount1.Value), 1)
            End If

            '請求額（自己）（公費２）
            '公費２の値が入っているか確認
            If inm_PublicExpenseAmountClaimed2.Enabled = True Then
                ' Public expense 2 claim goes to slot 2.
                totalInfo.SetPublicExpenseAmountClaimed(IIf(inm_PublicExpenseAmountClaimed2.Text = String.Empty, Nothing, inm_PublicExpenseAmountClaimed2.Value), 2)
            End If

            '利用者負担額（自己）（公費２）
            '公費２の値が入っているか確認
            If inm_PublicExpenseUserWeightedAmount2.Enabled = True Then
                ' Public expense 2 user burden goes to slot 2.
                totalInfo.SetPublicExpenseUserWeightedAmount(IIf(inm_PublicExpenseUserWeightedAmount2.Text = String.Empty, Nothing, inm_PublicExpenseUserWeightedAmount2.Value), 2)
            End If

            '請求額（自己）（公費３）
            '公費３の値が入っているか確認
            If inm_PublicExpenseAmountClaimed3.Enabled = True Then
                ' Public expense 3 claim goes to slot 3.
                totalInfo.SetPublicExpenseAmountClaimed(IIf(inm_PublicExpenseAmountClaimed3.Text = String.Empty, Nothing, inm_PublicExpenseAmountClaimed3.Value), 3)
            End If

            '利用者負担額（自己）（公費３）
            '公費３の値が入っているか確認
            If inm_PublicExpenseUserWeightedAmount3.Enabled = True Then
                ' Public expense 3 user burden goes to slot 3.
                totalInfo.SetPublicExpenseUserWeightedAmount(IIf(inm_PublicExpenseUserWeightedAmount3.Text = String.Empty, Nothing, inm_PublicExpenseUserWeightedAmount3.Value), 3)
            End If

            '食費請求額利用者加重平均額１日
            If inm_foodCostUserWeightedTotal.Enabled = True Then
                ' The food cost is also set in CheckProcess1 through Convert.ToInt64. Here it can
                ' instead receive Nothing when the field is blank.
                totalInfo.SetFoodCostUserWeightedTotal(IIf(inm_foodCostUserWeightedTotal.Text = String.Empty, Nothing, inm_foodCostUserWeightedTotal.Value))
            End If

        End Sub

        ''' <summary>
        ''' グリッドへ入力された数値からTOに更新(取引高計上がある場合)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetInputDataToTO2(ByVal i As Integer)

            ' This is the trading-volume counterpart of SetInputDataToTO1. It acts on the same
            ' totalInfoList(i) object, and every caller invokes it only when flgTradingVolume is
            ' set.
            Dim totalInfo As TotalInfo = CType(totalInfoList(i), TotalInfo)

            '請求額（自己）（保険）取引高用
            If inm_insuranceTradingVolumeAmountClaimed.Enabled = True Then
                ' Disabled trading-volume fields keep their stored value; blank enabled fields
                ' pass Nothing.
                totalInfo.SetInsuranceTradingVolumeAmountClaimed(IIf(inm_insuranceTradingVolumeAmountClaimed.Text = String.Empty, Nothing, inm_insuranceTradingVolumeAmountClaimed.Value))
            End If

            '利用者負担額（自己）（保険）取引高用
            If inm_insuranceTradingVolumeUserWeightedAmount.Enabled = True Then
                ' Insurance trading-volume user burden follows the same rules.
                totalInfo.SetInsuranceTradingVolumeUserWeightedAmount(IIf(inm_insuranceTradingVolumeUserWeightedAmount.Text = String.Empty, Nothing, inm_insuranceTradingVolumeUserWeightedAmount.Value))
            End If

            '請求額（自己）（公費１）取引高用
            '公費１の値が入っているか確認
            If inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = True Then
                ' Trading-volume public expense values are stored by slot index, matching the
                ' slots filled in SetTradingVolume.
                totalInfo.SetPublicExpenseTradingVolumeAmountClaimed(IIf(inm_publicExpenseTradingVolumeAmountClaimed1.Text = String.Empty, Nothing, inm_publicExpenseTradingVolumeAmountClaimed1.Value), 1)
            End If

            '利用者負担額（自己）（公費１）取引高用
            '公費１の値が入っているか確認
            If inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = True Then
                ' Public expense 1 trading-volume user burden goes to slot 1.
                totalInfo.SetPublicExpenseTradingVolumeUserWeightedAmount(IIf(inm_publicExpenseTradingVolumeUserWeightedAmount1.Text = String.Empty, Nothing, inm_publicExpenseTradingVolumeUserWeightedAmount1.Value), 1)
            End If

            '請求額（自己）（公費２）取引高用
            '公費２の値が入っているか確認
            If inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = True Then
                ' Public expense 2 trading-volume claim goes to slot 2.
                totalInfo.SetPublicExpenseTradingVolumeAmountClaimed(IIf(inm_publicExpenseTradingVolumeAmountClaimed2.Text = String.Empty, Nothing, inm_publicExpenseTradingVolumeAmountClaimed2.Value), 2)
            End If

            '利用者負担額（自己）（公費２）取引高用
            '公費２の値が入っているか確認
            If inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = True Then
                ' Public expense 2 trading-volume user burden goes to slot 2.
                totalInfo.SetPublicExpenseTradingVolumeUserWeightedAmount(IIf(inm_publicExpenseTradingVolumeUserWeightedAmount2.Text = String.Empty, Nothing, inm_publicExpenseTradingVolumeUserWeightedAmount2.Value), 2)
            End If

            '請求額（自己）（公費３）取引高用
            '公費３の値が入っているか確認
            If inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = True Then
                ' Public expense 3 trading-volume claim goes to slot 3.
                totalInfo.SetPublicExpenseTradingVolumeAmountClaimed(IIf(inm_publicExpenseTradingVolumeAmountClaimed3.Text = String.Empty, Nothing, inm_publicExpenseTradingVolumeAmountClaimed3.Value), 3)
            End If

            '利用者負担額（自己）（公費３）取引高用
            '公費３の値が入っているか確認
            If inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = True Then
                ' Public expense 3 trading-volume user burden goes to slot 3.
                totalInfo.SetPublicExpenseTradingVolumeUserWeightedAmount(IIf(inm_publicExpenseTradingVolumeUserWeightedAmount3.Text = String.Empty, Nothing, inm_publicExpenseTradingVolumeUserWeightedAmount3.Value), 3)
            End If
        End Sub

#End Region


    End Class

End Namespace
