' Fills this control's summary panel for one record index. It reads a totals entry and nine detail
' entries at that same index: three categories each from the regular, short-stay and base-up
' detail lists. A combined unit count is built from the detail entries, the limit-exempt units and
' the capped plan units, then shown next to the stored insurance amounts. Each of the three
' public-expense slots is filled the same way, but only when its stored unit price is nonzero, so
' a slot with a zero price keeps whatever its controls already showed. The page mode decides
' whether detail sums are added to the stored figures or the stored figures are shown unchanged.
Imports Business.Invoice
Imports Business.Invoice.TO
Namespace UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    'ADD 2013/08/05 障害福祉サービス仕様変更に伴う改修（Ⅰ.(1)国保連結合処理）------------------start  
    'ADD 2013/08/05 障害福祉サービス仕様変更に伴う改修（Ⅰ.(1)国保連結合処理）------------------end

    ''' <summary>
    ''' 指定されたインデックスの情報を画面項目にセットする
    ''' </summary>
    ''' <param name="i">検索インデックス</param>
    Private Sub SetDataToControl2(ByVal i As Integer)

        ' Every list is read at the same i, so each must hold at least i+1 entries. CType on an
        ' entry that is Nothing gives Nothing, and the code below treats that entry as absent.
        Dim totalInfo As Business.Invoice.TO.TotalInfo = CType(totalInfoList(i), Business.Invoice.TO.TotalInfo)
        ' detailInfoList holds one inner list per category key, and the three keys give three
        ' parallel lists. The same key layout is used for the short-stay and base-up lists below.
        Dim detailInfoHkn As Business.Invoice.TO.DetailInfo = CType(detailInfoList(JIGYOSYO_KBN_HKN).Item(i), Business.Invoice.TO.DetailInfo)
        Dim detailInfoKgo As Business.Invoice.TO.DetailInfo = CType(detailInfoList(JIGYOSYO_KBN_KGO).Item(i), Business.Invoice.TO.DetailInfo)
        Dim detailInfoOth As Business.Invoice.TO.DetailInfo = CType(detailInfoList(JIGYOSYO_KBN_OTH).Item(i), Business.Invoice.TO.DetailInfo)

        ' Short-stay entries are read per category with the same key and index, so they line up
        ' one-to-one with the regular entries above.
        Dim tktHknDetailInfo As Business.Invoice.TO.DetailInfo = CType(tktDetailInfoList(JIGYOSYO_KBN_HKN).Item(i), Business.Invoice.TO.DetailInfo)
        Dim tktKgoDetailInfo As Business.Invoice.TO.DetailInfo = CType(tktDetailInfoList(JIGYOSYO_KBN_KGO).Item(i), Business.Invoice.TO.DetailInfo)
        Dim tktOthDetailInfo As Business.Invoice.TO.DetailInfo = CType(tktDetailInfoList(JIGYOSYO_KBN_OTH).Item(i), Business.Invoice.TO.DetailInfo)

        'ADD 2013/08/05 障害福祉サービス仕様変更に伴う改修（Ⅰ.(1)国保連結合処理）------------------start  
        Dim baseUpHknDetailInfo As Business.Invoice.TO.DetailInfo = CType(baseUpDetailInfoList(JIGYOSYO_KBN_HKN).Item(i), Business.Invoice.TO.DetailInfo)
        ' Base-up entries follow the same key and index layout and, further down, obey the same
        ' presence rule as the short-stay entries.
        Dim baseUpKgoDetailInfo As Business.Invoice.TO.DetailInfo = CType(baseUpDetailInfoList(JIGYOSYO_KBN_KGO).Item(i), Business.Invoice.TO.DetailInfo)
        Dim baseUpOthDetailInfo As Business.Invoice.TO.DetailInfo = CType(baseUpDetailInfoList(JIGYOSYO_KBN_OTH).Item(i), Business.Invoice.TO.DetailInfo)
        'ADD 2013/08/05 障害福祉サービス仕様変更に伴う改修（Ⅰ.(1)国保連結合処理）------------------end

        Dim totalUnitage As Long = 0

        '単位数　単価
        Me.lbl_UnitPrice.Text = Format(CType(totalInfoList(i), Business.Invoice.TO.TotalInfo).GetUnitPrice / 100, "#0.00")

        '※左部検索単位数＋右部検索単位数（障害者の場合）

        '今現在は常に0
        totalUnitage = 0

        ' Regular detail units are summed first, skipping absent categories. The unit price label
        ' set above shows the stored price divided by 100 with two decimals, so a stored 1072
        ' displays as 10.72.
        If Not IsNothing(detailInfoHkn) Then
            totalUnitage += detailInfoHkn.GetServiceUnitage
        End If
        If Not IsNothing(detailInfoKgo) Then
            totalUnitage += detailInfoKgo.GetServiceUnitage
        End If
        If Not IsNothing(detailInfoOth) Then
            totalUnitage += detailInfoOth.GetServiceUnitage
        End If


        '※短期滞在内訳書の単位数と給付単位数の加算。
        If Not IsNothing(detailInfoHkn) AndAlso Not IsNothing(tktHknDetailInfo) Then
            ' A short-stay entry counts only when the regular entry of the same category is
            ' present. A short-stay entry with no matching regular entry adds nothing to the
            ' total.
            totalUnitage += tktHknDetailInfo.GetServiceUnitage()
        End If
        If Not IsNothing(detailInfoKgo) AndAlso Not IsNothing(tktKgoDetailInfo) Then
            totalUnitage += tktKgoDetailInfo.GetServiceUnitage()
        End If
        If Not IsNothing(detailInfoOth) AndAlso Not IsNothing(tktOthDetailInfo) Then
            totalUnitage += tktOthDetailInfo.GetServiceUnitage()
        End If

        'ADD 2013/08/05 障害福祉サービス仕様変更に伴う改修（Ⅰ.(1)国保連結合処理）------------------start 
        '★特例給付単位数＋基準該当単位数　UPDATE 2013/10/17(現在の仕様)
        If Not IsNothing(detailInfoHkn) AndAlso Not IsNothing(baseUpHknDetailInfo) Then
            ' Base-up units are added under the same rule as short-stay units: the regular entry
            ' of that category must also be present.
            totalUnitage += baseUpHknDetailInfo.GetServiceUnitage()
        End If
        If Not IsNothing(detailInfoKgo) AndAlso Not IsNothing(baseUpKgoDetailInfo) Then
            totalUnitage += baseUpKgoDetailInfo.GetServiceUnitage()
        End If
        If Not IsNothing(detailInfoOth) AndAlso Not IsNothing(baseUpOthDetailInfo) Then
            totalUnitage += baseUpOthDetailInfo.GetServiceUnitage()
        End If
        'ADD 2013/08/05 障害福祉サービス仕様変更に伴う改修（Ⅰ.(1)国保連結合処理）------------------end

        '総括表の「障害者」タブのmemberを加算　UPDATE 2013/10/11(現在の仕様)
        If (IsNothing(detailInfoHkn) = False Or IsNothing(detailInfoKgo) = False Or IsNothing(detailInfoOth) = False) _
            And currentMode <> PageMode.Reference Then
            ' The limit-exempt units from the totals entry are added to the detail sum when at
            ' least one regular entry exists and the page is not in Reference mode. For example,
            ' regular 300 + 200, short-stay 40 and limit-exempt 50 give 590.
            totalUnitage += totalInfo.GetUnitsLimitAmountManagementOff
        Else
            ' In Reference mode, or when no regular entry exists, the detail sums are discarded
            ' and only the limit-exempt units remain. With no regular entry those sums were
            ' already zero, because the short-stay and base-up additions depend on it. In the
            ' example above, Reference mode yields 50.
            totalUnitage = totalInfo.GetUnitsLimitAmountManagementOff
        End If

        ' Plan units are capped at the limit-managed units before being added. Plan 1200 with
        ' limit 1000 adds 1000, while plan 800 with limit 1000 adds 800.
        If totalInfo.GetPlanUnits > totalInfo.GetUnitsLimitAmountManagement Then
            totalUnitage += totalInfo.GetUnitsLimitAmountManagement
        Else
            totalUnitage += totalInfo.GetPlanUnits
        End If

        '対象総単位数
        Me.lbl_totalUnitage.Text = Format(totalUnitage, "#,0")
        ' The same combined count goes into both labels unchanged, formatted with thousands
        ' separators, so 1590 appears as 1,590.
        Me.lbl_TokuteiGRituHkn.Text = Format(totalUnitage, "#,0")

        '給付率 
        Me.lbl_GRituHkn.Text = StyleInvoice.GetBasicInfo.GetInsureBenefitRate().ToString

        '介護保険対象額 
        CType(Me.inm_InsuranceAmountClaimed, System.Windows.Forms.TextBox).Text = totalInfo.GetInsuranceAmountClaimed().ToString

        '介護保険自己負担金額 
        CType(Me.inm_InsuranceUserWeightedAmount, System.Windows.Forms.TextBox).Text = totalInfo.GetInsuranceUserWeightedAmount().ToString

        ' 公費対象額① 
        If totalInfo.GetPublicExpenseUnitPrice(PUBLIC_EXPENSE_1) <> 0 Then

            ' The counter is reused for slot 1. Resetting it is safe because the combined count
            ' has already been written to its labels. From here on it holds only units attributed
            ' to this public-expense slot.
            totalUnitage = 0
            If Not IsNothing(detailInfoHkn) Then
                ' Slot 1 units are summed from the regular entries exactly as in the main total,
                ' but through the per-slot getter.
                totalUnitage += detailInfoHkn.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_1)
            End If
            If Not IsNothing(detailInfoKgo) Then
                totalUnitage += detailInfoKgo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_1)
            End If
            If Not IsNothing(detailInfoOth) Then
                totalUnitage += detailInfoOth.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_1)
            End If

            '※短期滞在内訳書の単位数と給付単位数の加算
            If Not IsNothing(detailInfoHkn) AndAlso Not IsNothing(tktHknDetailInfo) Then
                ' Short-stay slot units keep the same rule: they are added only alongside a
                ' present regular entry of the same category.
                totalUnitage += tktHknDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_1)
            End If
            If Not IsNothing(detailInfoKgo) AndAlso Not IsNothing(tktKgoDetailInfo) Then
                totalUnitage += tktKgoDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_1)
            End If
            If Not IsNothing(detailInfoOth) AndAlso Not IsNothing(tktOthDetailInfo) Then
                totalUnitage += tktOthDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_1)
            End If

            'ADD 2013/08/05 障害福祉サービス仕様変更に伴う改修（Ⅰ.(1)国保連結合処理）------------------start 
            '★特例給付単位数＋基準該当単位数　UPDATE 2013/10/17(現在の仕様)
            If Not IsNothing(detailInfoHkn) AndAlso Not IsNothing(baseUpHknDetailInfo) Then
                ' Base-up slot units follow that same presence rule.
                totalUnitage += baseUpHknDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_1)
            End If
            If Not IsNothing(detailInfoKgo) AndAlso Not IsNothing(baseUpKgoDetailInfo) Then
                totalUnitage += baseUpKgoDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_1)
            End If
            If Not IsNothing(detailInfoOth) AndAlso Not IsNothing(baseUpOthDetailInfo) Then
                totalUnitage += baseUpOthDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_1)
            End If
            'ADD 2013/08/05 障害福祉サービス仕様変更に伴う改修（Ⅰ.(1)国保連結合処理）------------------end

            '総括表の「障害者」タブのmemberを加算　UPDATE 2013/10/11(現在の仕様)
            If IsNothing(detailInfoHkn) = False OrElse IsNothing(detailInfoKgo) = False OrElse IsNothing(detailInfoOth) = False _
                 OrElse IsNothing(tktHknDetailInfo) = False OrElse IsNothing(tktKgoDetailInfo) = False OrElse IsNothing(tktOthDetailInfo) = False _
                 OrElse IsNothing(baseUpHknDetailInfo) = False OrElse IsNothing(baseUpKgoDetailInfo) = False OrElse IsNothing(baseUpOthDetailInfo) = False Then
                ' The outer test also passes when only short-stay or base-up entries exist. In
                ' that case the slot sum is zero, because those entries were skipped, and the
                ' label shows the stored price alone. Otherwise a stored 5000 plus a slot sum of
                ' 700 shows 5,700.
                If currentMode <> PageMode.Reference Then
                    Me.lbl_publicExpenseUnitPrice1.Text = Format(totalInfo.GetPublicExpenseUnitPrice(PUBLIC_EXPENSE_1) + totalUnitage, "#,0")
                Else
                    ' Reference mode shows the stored slot figure without adding the detail sum.
                    Me.lbl_publicExpenseUnitPrice1.Text = Format(totalInfo.GetPublicExpenseUnitPrice(PUBLIC_EXPENSE_1), "#,0")
                End If
            Else
                ' With no detail entry of any kind, only the stored slot figure is shown.
                Me.lbl_publicExpenseUnitPrice1.Text = Format(totalInfo.GetPublicExpenseUnitPrice(PUBLIC_EXPENSE_1), "#,0")
            End If

            '公費給付率 
            '項１に対応する項法別公費マスタ情報の「給付率」を表示する。 
            If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(PUBLIC_EXPENSE_1) Is Nothing _
                AndAlso StyleInvoice.GetBasicInfo.GetBasicPublicExpense(PUBLIC_EXPENSE_1).GetLawNo <> String.Empty Then
                ' The rate is written only when slot 1 has a master entry with a non-empty law
                ' number. Otherwise the label keeps its earlier text, since nothing clears it.
                Me.lbl_GRituKh1.Text = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(PUBLIC_EXPENSE_1).GetBenefitRate.ToString
            End If

            ' The input controls are cast to TextBox to set Text. Their values use plain ToString
            ' with no thousands separators, unlike the labels formatted with "#,0".
            CType(Me.inm_PublicExpenseAmountClaimed1, System.Windows.Forms.TextBox).Text = totalInfo.GetPublicExpenseAmountClaimed(PUBLIC_EXPENSE_1).ToString
            CType(Me.inm_PublicExpenseUserWeightedAmount1, System.Windows.Forms.TextBox).Text = totalInfo.GetPublicExpenseUserWeightedAmount(PUBLIC_EXPENSE_1).ToString

        End If

        ' 公費対象額② 
        If totalInfo.GetPublicExpenseUnitPrice(PUBLIC_EXPENSE_2) <> 0 Then

            ' Slot 2 repeats every slot 1 step with PUBLIC_EXPENSE_2. Any change to the slot logic
            ' has to be made in all three blocks to keep them consistent.
            totalUnitage = 0
            If Not IsNothing(detailInfoHkn) Then
                totalUnitage += detailInfoHkn.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_2)
            End If
            If Not IsNothing(detailInfoKgo) Then
                totalUnitage += detailInfoKgo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_2)
            End If
            If Not IsNothing(detailInfoOth) Then
                totalUnitage += detailInfoOth.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_2)
            End If

            '※短期滞在内訳書の単位数と給付単位数の加算
            If Not IsNothing(detailInfoHkn) AndAlso Not IsNothing(tktHknDetailInfo) Then
                ' As in slot 1, short-stay units count only alongside the matching regular entry.
                totalUnitage += tktHknDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_2)
            End If
            If Not IsNothing(detailInfoKgo) AndAlso Not IsNothing(tktKgoDetailInfo) Then
                totalUnitage += tktKgoDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_2)
            End If
            If Not IsNothing(detailInfoOth) AndAlso Not IsNothing(tktOthDetailInfo) Then
                totalUnitage += tktOthDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_2)
            End If

            'ADD 2013/08/05 障害福祉サービス仕様変更に伴う改修（Ⅰ.(1)国保連結合処理）------------------start 
            '★特例給付単位数＋基準該当単位数　UPDATE 2013/10/17(現在の仕様)
            If Not IsNothing(detailInfoHkn) AndAlso Not IsNothing(baseUpHknDetailInfo) Then
                ' Base-up units for slot 2 follow that same presence rule.
                totalUnitage += baseUpHknDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_2)
            End If
            If Not IsNothing(detailInfoKgo) AndAlso Not IsNothing(baseUpKgoDetailInfo) Then
                totalUnitage += baseUpKgoDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_2)
            End If
            If Not IsNothing(detailInfoOth) AndAlso Not IsNothing(baseUpOthDetailInfo) Then
                totalUnitage += baseUpOthDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_2)
            End If
            'ADD 2013/08/05 障害福祉サービス仕様変更に伴う改修（Ⅰ.(1)国保連結合処理）------------------end

            '総括表の「障害者」タブのmemberを加算　UPDATE 2013/10/11(現在の仕様)
            If IsNothing(detailInfoHkn) = False OrElse IsNothing(detailInfoKgo) = False OrElse IsNothing(detailInfoOth) = False _
                 OrElse IsNothing(tktHknDetailInfo) = False OrElse IsNothing(tktKgoDetailInfo) = False OrElse IsNothing(tktOthDetailInfo) = False _
                 OrElse IsNothing(baseUpHknDetailInfo) = False OrElse IsNothing(baseUpKgoDetailInfo) = False OrElse IsNothing(baseUpOthDetailInfo) = False Then
                If currentMode <> PageMode.Reference Then
                    ' Same addition as slot 1: a stored 2000 plus a slot-2 sum of 150 shows 2,150,
                    ' outside Reference mode.
                    Me.lbl_publicExpenseUnitPrice2.Text = Format(totalInfo.GetPublicExpenseUnitPrice(PUBLIC_EXPENSE_2) + totalUnitage, "#,0")
                Else
                    Me.lbl_publicExpenseUnitPrice2.Text = Format(totalInfo.GetPublicExpenseUnitPrice(PUBLIC_EXPENSE_2), "#,0")
                End If
            Else
                ' No detail entries at all leaves the stored slot 2 figure as shown.
                Me.lbl_publicExpenseUnitPrice2.Text = Format(totalInfo.GetPublicExpenseUnitPrice(PUBLIC_EXPENSE_2), "#,0")
            End If
            '公費給付率 
            '項２に対応する項法別公費マスタ情報の「給付率」を表示する。 
            If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(PUBLIC_EXPENSE_2) Is Nothing _
                AndAlso StyleInvoice.GetBasicInfo.GetBasicPublicExpense(PUBLIC_EXPENSE_2).GetLawNo <> String.Empty Then
                ' The slot 2 rate is shown only when its master entry exists and has a law number.
                Me.lbl_GRituKh2.Text = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(PUBLIC_EXPENSE_2).GetBenefitRate.ToString
            End If

            ' These figures come straight from the totals entry and are not adjusted by the detail
            ' sums computed above.
            CType(Me.inm_PublicExpenseAmountClaimed2, System.Windows.Forms.TextBox).Text = totalInfo.GetPublicExpenseAmountClaimed(PUBLIC_EXPENSE_2).ToString
            CType(Me.inm_PublicExpenseUserWeightedAmount2, System.Windows.Forms.TextBox).Text = totalInfo.GetPublicExpenseUserWeightedAmount(PUBLIC_EXPENSE_2).ToString
        End If
        ' 公費対象額③ 
        If totalInfo.GetPublicExpenseUnitPrice(PUBLIC_EXPENSE_3) <> 0 Then

            ' Slot 3 is the last repeat of the same steps, this time with PUBLIC_EXPENSE_3.
            totalUnitage = 0
            If Not IsNothing(detailInfoHkn) Then
                totalUnitage += detailInfoHkn.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_3)
            End If
            If Not IsNothing(detailInfoKgo) Then
                totalUnitage += detailInfoKgo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_3)
            End If
            If Not IsNothing(detailInfoOth) Then
                totalUnitage += detailInfoOth.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_3)
            End If

            '※短期滞在内訳書の単位数と給付単位数の加算
            If Not IsNothing(detailInfoHkn) AndAlso Not IsNothing(tktHknDetailInfo) Then
                ' The short-stay presence rule applies to slot 3 as well.
                totalUnitage += tktHknDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_3)
            End If
            If Not IsNothing(detailInfoKgo) AndAlso Not IsNothing(tktKgoDetailInfo) Then
                totalUnitage += tktKgoDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_3)
            End If
            If Not IsNothing(detailInfoOth) AndAlso Not IsNothing(tktOthDetailInfo) Then
                totalUnitage += tktOthDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_3)
            End If

            'ADD 2013/08/05 障害福祉サービス仕様変更に伴う改修（Ⅰ.(1)国保連結合処理）------------------start 
            '★特例給付単位数＋基準該当単位数　UPDATE 2013/10/17(現在の仕様)
            If Not IsNothing(detailInfoHkn) AndAlso Not IsNothing(baseUpHknDetailInfo) Then
                ' Base-up units for slot 3 are also gated on the regular entry.
                totalUnitage += baseUpHknDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_3)
            End If
            If Not IsNothing(detailInfoKgo) AndAlso Not IsNothing(baseUpKgoDetailInfo) Then
                totalUnitage += baseUpKgoDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_3)
            End If
            If Not IsNothing(detailInfoOth) AndAlso Not IsNothing(baseUpOthDetailInfo) Then
                totalUnitage += baseUpOthDetailInfo.GetPublicExpenseServiceUnitage(PUBLIC_EXPENSE_3)
            End If
            'ADD 2013/08/05 障害福祉サービス仕様変更に伴う改修（Ⅰ.(1)国保連結合処理）------------------end

            '総括表の「障害者」タブのmemberを加算　UPDATE 2013/10/11(現在の仕様)
            If IsNothing(detailInfoHkn) = False OrElse IsNothing(detailInfoKgo) = False OrElse IsNothing(detailInfoOth) = False _
                 OrElse IsNothing(tktHknDetailInfo) = False OrElse IsNothing(tktKgoDetailInfo) = False OrElse IsNothing(tktOthDetailInfo) = False _
                 OrElse IsNothing(baseUpHknDetailInfo) = False OrElse IsNothing(baseUpKgoDetailInfo) = False OrElse IsNothing(baseUpOthDetailInfo) = False Then
                If currentMode <> PageMode.Reference Then
                    ' The displayed figure is the stored slot 3 price plus the slot sum, only
                    ' outside Reference mode.
                    Me.lbl_publicExpenseUnitPrice3.Text = Format(totalInfo.GetPublicExpenseUnitPrice(PUBLIC_EXPENSE_3) + totalUnitage, "#,0")
                Else
                    Me.lbl_publicExpenseUnitPrice3.Text = Format(totalInfo.GetPublicExpenseUnitPrice(PUBLIC_EXPENSE_3), "#,0")
                End If

            Else
                ' No detail entries leave only the stored slot 3 figure.
                Me.lbl_publicExpenseUnitPrice3.Text = Format(totalInfo.GetPublicExpenseUnitPrice(PUBLIC_EXPENSE_3), "#,0")
            End If

            '公費給付率 
            '項３に対応する項法別公費マスタ情報の「給付率」を表示する。 
            If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(PUBLIC_EXPENSE_3) Is Nothing _
                AndAlso StyleInvoice.GetBasicInfo.GetBasicPublicExpense(PUBLIC_EXPENSE_3).GetLawNo <> String.Empty Then
                ' The slot 3 rate is written only when its master entry has a law number.
                Me.lbl_GRituKh3.Text = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(PUBLIC_EXPENSE_3).GetBenefitRate.ToString
            End If

            ' These are the final writes of the panel. Controls for any slot skipped because its
            ' price was zero are not reset here and keep their prior contents.
            CType(Me.inm_PublicExpenseAmountClaimed3, System.Windows.Forms.TextBox).Text = totalInfo.GetPublicExpenseAmountClaimed(PUBLIC_EXPENSE_3).ToString
            CType(Me.inm_PublicExpenseUserWeightedAmount3, System.Windows.Forms.TextBox).Text = totalInfo.GetPublicExpenseUserWeightedAmount(PUBLIC_EXPENSE_3).ToString
        End If

    End Sub
End Class
End Namespace
