' Builds a CSV for one municipality promotion expense and one claim insurer number, written
' through CsvWriter to the folder and file name given to the constructor. CreateCsv adds records
' in a fixed order: one H1 header, a D1 row for each monthly office entry, one D2 annual office
' row, a D3 row for each annual municipality entry, and a closing D4 row for the given insurer.
' GetDetail chooses the record kind from its two index arguments, using -1 to mean "not this
' list". It fetches the lists again from the expense object on every call. Insurer names come from
' a new Promotion controller instance each time.
Option Strict On

Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MJigyosyo
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.ScreenList62
Imports Solratra.Zalvaria.Jigyosyo.Util.ScreenList62.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO.CareServiceMaster.Constraint
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Util.HtmlUtil
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Util.CodeConst.CodeConst11
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Util.CodeConst
Imports Solratra.Zalvaria.Jigyosyo.Util.CodeConst.Common
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Util.CodeConst.CodeConst14
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO


Namespace Solratra.Zalvaria.Jigyosyo.Print
    Public Class PromotionExpenseParticularReportWrite

        ''' <summary>
        ''' Limits the header's month scan: the loop leaves at index 11 unless that index is also
        ''' the last monthly entry.
        ''' </summary>
        Const DETAILSEIKYUMAXCNT As Integer = 11


        ''' <summary>
        ''' The folder and file name are set once in the constructor and handed to a new CsvWriter
        ''' on each CreateCsv call.
        ''' </summary>
        Dim filePath As String
        Dim fileName As String


        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     PromotionExpenseParticularReportWriteの初期化
        ''' </summary>
        ''' <param name="path" >書き込むファイルパス</param>
        ''' <param name="file" >書き込むファイル名</param>
        ''' --------------------------------------------------------------------
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub


        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     CSV形式のファイルを作成する
        ''' </summary>
        ''' --------------------------------------------------------------------
        Public Sub CreateCsv(ByVal promotionExpense As MunicipalityPromotionExpense, ByVal claimInsuranceNo As String)

            Dim addRecords As ArrayList = New ArrayList
            Dim writer As CsvWriter = New CsvWriter(filePath, fileName)
            Dim i As Integer
            Dim monthlyOfficeSituations As IList
            Dim annualMunicipalitySituations As IList


            ' Both lists are read here only to count the loops; GetDetail fetches its own copies
            ' for each row.
            monthlyOfficeSituations = promotionExpense.GetMonthlyOfficeSituation() '明細情報取得
            annualMunicipalitySituations = promotionExpense.GetAnnualMunicipalitySituationList()

            ' The header always comes first, even when both lists are empty.
            writer.AddRecord(GetHead(promotionExpense, claimInsuranceNo))

            ' One D1 row for each monthly entry: the monthly index is i and the annual index is
            ' -1.
            For i = 0 To monthlyOfficeSituations.Count - 1 Step 1
                writer.AddRecord(GetDetail(i, -1, promotionExpense, claimInsuranceNo))
            Next

            ' The pair (-1, -1) selects the D2 annual office row, which is written once between
            ' the monthly rows and the per-insurer rows.
            writer.AddRecord(GetDetail(-1, -1, promotionExpense, claimInsuranceNo))

            ' One D3 row for each annual municipality entry: the monthly index is -1 and the
            ' annual index is i.
            For i = 0 To annualMunicipalitySituations.Count - 1 Step 1
                writer.AddRecord(GetDetail(-1, i, promotionExpense, claimInsuranceNo))
            Next

            ' The pair (0, 0) matches only the D4 branch in GetDetail, because the D1 and D3
            ' branches each need one index to be negative and D2 needs both.
            writer.AddRecord(GetDetail(0, 0, promotionExpense, claimInsuranceNo))

            ' Rows are gathered with AddRecord above, and this single Write call outputs them.
            writer.Write()

        End Sub

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     帳票ヘッダーを取得
        ''' </summary>
        ''' <param name="promotionExpense"></param>
        ''' <returns>ヘッダーArrayList</returns>
        ''' --------------------------------------------------------------------
        Public Function GetHead(ByVal promotionExpense As MunicipalityPromotionExpense, ByVal claimInsuranceNo As String) As ArrayList
            Dim record As ArrayList = New ArrayList
            Dim promotion As Solratra.Zalvaria.Jigyosyo.Controller.Promotion.Promotion
            Dim tempDetailEndMonth As String
            Dim tempDetailStartMonth As String
            Dim monthlyOfficeSituations As IList
            Dim annualMunicipalitySituations As IList

            promotion = New Controller.Promotion.Promotion
            monthlyOfficeSituations = promotionExpense.GetMonthlyOfficeSituation()
            annualMunicipalitySituations = promotionExpense.GetAnnualMunicipalitySituation(claimInsuranceNo)

            tempDetailStartMonth = ""
            tempDetailEndMonth = ""

            ' Header columns, in order: H1, insurer number, insurer name, service kind name,
            ' office number, office name, then the period text.
            record.Add("H1")
            record.Add(claimInsuranceNo)
            record.Add(promotion.GetClaimInsuranceName(claimInsuranceNo)) '保険者名称
            record.Add(promotionExpense.GetServcieKindName())
            record.Add(promotionExpense.GetOffice.GetOfficeNo())
            record.Add(promotionExpense.GetOffice.GetOfficeName())
            For i As Integer = 0 To monthlyOfficeSituations.Count - 1
                Dim monthlyOfficeSituation As MonthlyOfficeSituation = CType(monthlyOfficeSituations(i), MonthlyOfficeSituation)
                ' The first entry gives the start month, so the order of the list decides which
                ' month is treated as the start.
                If i = 0 Then
                    tempDetailStartMonth = DateUtil.ToJapaneseMonth(monthlyOfficeSituation.GetClaimMonth())
                End If
                ' The end month is taken only when the loop reaches the last entry. With one
                ' entry, the start and end months are the same.
                If i = monthlyOfficeSituations.Count - 1 Then
                    tempDetailEndMonth = DateUtil.ToJapaneseMonth(monthlyOfficeSituation.GetClaimMonth())
                ElseIf i = DETAILSEIKYUMAXCNT Then
                    Exit For
                End If
            Next
            ' The two months are joined with a full-width tilde and followed by the 請求分 suffix.
            ' With no monthly entries, both months stay empty and only the tilde and the suffix
            ' remain.
            record.Add(tempDetailStartMonth & "～" & tempDetailEndMonth & "請求分")

            Return record
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     帳票関連集計レコード
        ''' </summary>
        ''' <returns>明細ArrayList</returns>
        ''' --------------------------------------------------------------------
        Public Function GetDetail(ByVal iMonthlyOfficeSituationIndex As Integer, ByVal iAnnualMunicipalitySituationIndex As Integer, ByVal promotionExpense As MunicipalityPromotionExpense, ByVal claimInsuranceNo As String) As ArrayList

            Dim record As ArrayList = New ArrayList
            Dim promotion As Solratra.Zalvaria.Jigyosyo.Controller.Promotion.Promotion
            Dim monthlyOfficeSituations As IList
            Dim monthlyMunicipalitySituations As IList
            Dim annualMunicipalitySituations As IList
            Dim annualMunicipalitySituation As AnnualMunicipalitySituation
            Dim monthlyOfficeSituation As MonthlyOfficeSituation
            Dim annualOfficeSituation As AnnualOfficeSituation
            Dim monthlyMunicipalitySituation As MonthlyMunicipalitySituation

            promotion = New Controller.Promotion.Promotion
            ' Every call fetches all the lists and the annual office object again from
            ' promotionExpense. The New objects below are placeholders that a branch replaces when
            ' it reads by index.
            annualMunicipalitySituations = promotionExpense.GetAnnualMunicipalitySituationList()
            annualMunicipalitySituation = New AnnualMunicipalitySituation
            monthlyOfficeSituations = promotionExpense.GetMonthlyOfficeSituation()
            ' This insurer's list is indexed in step with the monthly office list, so it needs at
            ' least as many entries as that list or the D1 branch throws on the index.
            monthlyMunicipalitySituations = promotionExpense.GetAnnualMunicipalitySituation(claimInsuranceNo)
            monthlyOfficeSituation = New MonthlyOfficeSituation
            monthlyMunicipalitySituation = New MonthlyMunicipalitySituation
            annualOfficeSituation = promotionExpense.GetAnnualOfficeSituation

            ' D1: the monthly index is set and the annual index is negative. It pairs the office's
            ' figures for a month with the insurer's figures at the same position.
            If iMonthlyOfficeSituationIndex >= 0 And iAnnualMunicipalitySituationIndex < 0 Then
                monthlyOfficeSituation = CType(monthlyOfficeSituations(iMonthlyOfficeSituationIndex), MonthlyOfficeSituation)
                monthlyMunicipalitySituation = CType(monthlyMunicipalitySituations(iMonthlyOfficeSituationIndex), MonthlyMunicipalitySituation)

                record.Add("D1")
                record.Add(DateUtil.ToJapaneseMonth(monthlyOfficeSituation.GetClaimMonth)) '請求月（○年○月）

                ' Each count and amount goes through StringConverter before it is added; the
                ' column order of the row is the order of these Add calls.
                record.Add(StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetUserWeightedCount())) '予防給付利用実人員数
                record.Add(StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetUserWeightedTotal())) '利用人員による加重の加算値の計

                record.Add(StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetUserWeighted())) '利用人員による加重×1
                record.Add(StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetFoodCostUserWeightedTotal())) '違うが必要
                record.Add(StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetSpecificUserWeighted())) '違うが必要

                record.Add(StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetAmountReductionCount())) '予防給付計
                record.Add(StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetAmountReduction())) '金額
                record.Add(StringConverter.ToCommaEditZeroToZero(monthlyMunicipalitySituation.GetAmountReductionCount)) '各保険者+計
                record.Add(StringConverter.ToCommaEditZeroToZero(monthlyMunicipalitySituation.GetAmountReduction)) '保険者毎適用割合に応じた調整控除額+計

            End If
            ' D2: both indexes are negative. It writes the annual office figures and ends with
            ' four grand totals read from promotionExpense itself.
            If iMonthlyOfficeSituationIndex < 0 And iAnnualMunicipalitySituationIndex < 0 Then
                record.Add("D2")

                record.Add(StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetUserWeightedTotalCount())) '予防給付 介護予防特定施設入居者生活介護
                record.Add(StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetUserWeightedTotal())) '利用人員による加重の加算値の計

                record.Add(StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetDefaultWeightedTotal())) 'ユニット加算使用割合による5/100加算後
                record.Add(StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetFoodCostUserWeightedTotal())) '違いますが必要
                record.Add(StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetSpecificUserWeightedTotal())) '小規模生活特別加算による100/112された利用人員の加算値の計

                record.Add(StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetAmountReductionTotalCount())) '減額割合適用割合全体
                record.Add(StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetAmountReductionTotal())) '金額

                ' The same two getters used just above fill this second pair of columns too, so
                ' the D2 row carries the reduction count and amount twice.
                record.Add(StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetAmountReductionTotalCount())) '各保険者+計
                record.Add(StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetAmountReductionTotal())) '保険者毎適用割合に応じた調整控除額+計
                ' The D2 ratio uses ToPercentFirstDecimal, while the D3 and D4 ratios use
                ' ToPercentSecondDecimal.
                record.Add(StringConverter.ToPercentFirstDecimal(annualOfficeSituation.GetAmountReductionRatio())) '減額適用年間割合

                record.Add(StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetOfficeWeighted())) '居宅での地域支援事業介護予防事業所単位実績数
                record.Add(StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetMunicipalityPromotionClaimed())) '居宅給付費請求額-要支援者

                record.Add(StringConverter.ToCommaEditZeroToZero(promotionExpense.GetTotalRealPeople())) 'TOTAL-実利用者数
                record.Add(StringConverter.ToCommaEditZeroToZero(promotionExpense.GetTotalAmountReductionCount())) 'TOTAL-口数
                record.Add(StringConverter.ToCommaEditZeroToZero(promotionExpense.GetTotalAmountReduction())) 'TOTAL-減額された金額
                record.Add(StringConverter.ToCommaEditZeroToZero(promotionExpense.GetTotalPromotionClaimed())) 'TOTAL-地域支援事業費請求額

            End If
            ' D3: the annual index selects one insurer entry from
            ' GetAnnualMunicipalitySituationList and the monthly index is negative.
            If iAnnualMunicipalitySituationIndex >= 0 And iMonthlyOfficeSituationIndex < 0 Then
                annualMunicipalitySituation = CType(annualMunicipalitySituations(iAnnualMunicipalitySituationIndex), AnnualMunicipalitySituation)
                record.Add("D3")
                record.Add(annualMunicipalitySituation.GetClaimInsuranceNo()) '保険者番号
                ' The insurer name is looked up from the entry's own insurer number, not from
                ' claimInsuranceNo.
                record.Add(promotion.GetClaimInsuranceName(annualMunicipalitySituation.GetClaimInsuranceNo())) '保険者名称

                record.Add(StringConverter.ToCommaEditZeroToZero(annualMunicipalitySituation.GetRealPeople())) '年間当該保険者実利用者数

                record.Add(StringConverter.ToCommaEditZeroToZero(annualMunicipalitySituation.GetAmountReductionTotalCount())) '年間事業所単位適用割合分の利用者で減額された人数
                record.Add(StringConverter.ToCommaEditZeroToZero(annualMunicipalitySituation.GetAmountReductionTotal())) '減額された金額

                record.Add(StringConverter.ToPercentSecondDecimal(annualMunicipalitySituation.GetRatio())) '各区分の割合
                record.Add(StringConverter.ToCommaEditZeroToZero(annualMunicipalitySituation.GetPromotionClaimed())) '地域支援事業費繰入（保険者毎）


            End If

            ' D4 is reached only with (0, 0). It adds four columns for each annual entry whose
            ' insurer number equals claimInsuranceNo. No match leaves only the D4 tag, and two
            ' matching entries add eight columns.
            If iAnnualMunicipalitySituationIndex = 0 And iMonthlyOfficeSituationIndex = 0 Then
                record.Add("D4")
                For i As Integer = 0 To annualMunicipalitySituations.Count - 1
                    annualMunicipalitySituation = CType(annualMunicipalitySituations(i), AnnualMunicipalitySituation)
                    If claimInsuranceNo = annualMunicipalitySituation.GetClaimInsuranceNo Then
                        record.Add(StringConverter.ToCommaEditZeroToZero(annualMunicipalitySituation.GetAmountReductionTotalCount())) '年間事業所単位適用割合分の利用者で減額された人数
                        record.Add(StringConverter.ToCommaEditZeroToZero(annualMunicipalitySituation.GetAmountReductionTotal())) '減額された金額
                        record.Add(StringConverter.ToPercentSecondDecimal(annualMunicipalitySituation.GetRatio())) '各区分の割合
                        record.Add(StringConverter.ToCommaEditZeroToZero(annualMunicipalitySituation.GetPromotionClaimed())) '地域支援事業費繰入（保険者毎）

                    End If
                Next
            End If

            ' Indexes that match no branch, such as (0, 1), return an empty list.
            Return record
        End Function

    End Class
End Namespace
