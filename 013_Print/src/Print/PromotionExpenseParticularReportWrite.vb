' Builds a promotion expense detail CSV from one MunicipalityPromotionExpense and a claim
' insurance number. CreateCsv adds records in a fixed order to one CsvWriter: an H1 header from
' GetHead, one D1 row per monthly office situation, one D2 summary row, one D3 row per annual
' municipality situation, then one D4 row, and writes them with a single Write call. GetDetail
' picks the record type from its two index arguments, with -1 meaning the index is not used, so
' each caller passes the pair that selects the row it wants.
Namespace Print
Public Class PromotionExpenseParticularReportWrite

    Private filePath As String
    Private fileName As String
    ''' <summary>
    ''' Index at which GetHead stops scanning months, when that index is not the last one.
    ''' </summary>
    Private Const DETAILSEIKYUMAXCNT As Integer = 11

    Public Sub New(ByVal path As String, ByVal file As String)
        Me.filePath = path
        Me.fileName = file
    End Sub

    Public Sub CreateCsv(ByVal promotionExpense As Business.Promotion.TO.MunicipalityPromotionExpense, ByVal claimInsuranceNo As String)
        Dim array As New ArrayList
        ' A new writer is made per call, so each CreateCsv call produces one file from its own
        ' records.
        Dim csvWriter As New CsvWriter(filePath, fileName)

        Dim monthlyOfficeSituationList As System.Collections.IList = promotionExpense.GetMonthlyOfficeSituation
        Dim annualMunicipalitySituationList As System.Collections.IList = promotionExpense.GetAnnualMunicipalitySituationList

        ' The header goes first; GetHead reads the same monthly list, so the period it shows
        ' covers the D1 rows that follow.
        csvWriter.AddRecord(GetHead(promotionExpense, claimInsuranceNo))

        For i = 0 To monthlyOfficeSituationList.Count - 1

            ' (i, -1) selects a D1 row; three monthly situations give D1 rows for indexes 0, 1 and
            ' 2.
            csvWriter.AddRecord(GetDetail(i, -1, promotionExpense, claimInsuranceNo))

        Next

        ' (-1, -1) selects the D2 summary, added exactly once between the D1 and D3 blocks even
        ' when both lists are empty.
        csvWriter.AddRecord(GetDetail(-1, -1, promotionExpense, claimInsuranceNo))

        For i = 0 To annualMunicipalitySituationList.Count - 1
            ' (-1, i) selects a D3 row for each entry of the annual municipality list.
            csvWriter.AddRecord(GetDetail(-1, i, promotionExpense, claimInsuranceNo))
        Next

        ' (0, 0) matches none of the earlier cases and selects D4, which repeats the figures of
        ' the entries whose claim insurance number equals claimInsuranceNo.
        csvWriter.AddRecord(GetDetail(0, 0, promotionExpense, claimInsuranceNo))

        csvWriter.Write()

    End Sub


    Function GetHead(ByVal promotionExpense As Business.Promotion.TO.MunicipalityPromotionExpense, ByVal claimInsuranceNo As String) As ArrayList
        Dim array As New ArrayList
        Dim promotionControl As New Controller.Promotion.Promotion

        Dim monthlyOfficeSituationList As System.Collections.IList = promotionExpense.GetMonthlyOfficeSituation
        Dim annualMunicipalitySituationList As System.Collections.IList = promotionExpense.GetAnnualMunicipalitySituation(claimInsuranceNo)

        Dim sClaimMonthStart As String
        Dim sClaimMonthEnd As String

        sClaimMonthStart = ""
        sClaimMonthEnd = ""

        ' H1 record: tag, claim insurance number and its name, service kind name, office number
        ' and name, then the claim period text.
        array.Add("H1")
        array.Add(claimInsuranceNo)
        array.Add(promotionControl.GetClaimInsuranceName(claimInsuranceNo))
        array.Add(promotionExpense.GetServcieKindName)
        array.Add(promotionExpense.GetOffice.GetOfficeNo)
        array.Add(promotionExpense.GetOffice.GetOfficeName)

        ' Only the first and last months set the period: with five months the text is the
        ' ToJapaneseMonth text of item 0, "～", that of item 4, then "請求分". With one month the i =
        ' 0 branch is taken, so the end stays empty; with none both stay empty and the text is
        ' "～請求分". The loop leaves at index 11 unless that index is the last.
        For i = 0 To monthlyOfficeSituationList.Count - 1
            Dim mos As Business.Promotion.TO.MonthlyOfficeSituation
            mos = monthlyOfficeSituationList.Item(i)
            If i = 0 Then
                sClaimMonthStart = Util.DateUtil.ToJapaneseMonth(mos.GetClaimMonth)          '|最初の今まで年月取得
            ElseIf i = monthlyOfficeSituationList.Count - 1 Then
                sClaimMonthEnd = Util.DateUtil.ToJapaneseMonth(mos.GetClaimMonth)          '|最後の今まで年月取得
            ElseIf i = DETAILSEIKYUMAXCNT Then
                Exit For
            End If
        Next

        array.Add(sClaimMonthStart + "～" + sClaimMonthEnd + "請求分")

        Return array
    End Function

    Function GetDetail(ByVal iMonthlyOfficeSituationIndex As Integer, ByVal iAnnualMunicipalitySituationIndex As Integer, _
            ByVal promotionExpense As Business.Promotion.TO.MunicipalityPromotionExpense, ByVal claimInsuranceNo As String) As ArrayList

        Dim array As New ArrayList
        Dim promotionControl As New Controller.Promotion.Promotion

        Dim annualMunicipalitySituationList As System.Collections.IList = promotionExpense.GetAnnualMunicipalitySituationList
        Dim statuteMunicipalitySituation As New Business.Promotion.TO.AnnualMunicipalitySituation
        Dim monthlyOfficeSituationList As System.Collections.IList = promotionExpense.GetMonthlyOfficeSituation
        Dim annualMunicipalitySituation As System.Collections.IList = promotionExpense.GetAnnualMunicipalitySituation(claimInsuranceNo)

        Dim monthlyOfficeSituation As New Business.Promotion.TO.MonthlyOfficeSituation
        Dim monthlyMunicipalitySituation As New Business.Promotion.TO.MonthlyMunicipalitySituation
        Dim annualOfficeSituation As Business.Promotion.TO.AnnualOfficeSituation

        annualOfficeSituation = promotionExpense.GetAnnualOfficeSituation
        ' Each branch tests both indexes, so at most one of D1, D2 and D3 fires; the (0, 0) pair
        ' fails the D1 test because its annual index is not negative.
        If iMonthlyOfficeSituationIndex >= 0 And iAnnualMunicipalitySituationIndex < 0 Then
            'D1
            monthlyOfficeSituation = monthlyOfficeSituationList.Item(iMonthlyOfficeSituationIndex)
            ' The municipality figures for a month come from the list for claimInsuranceNo at the
            ' same index as the monthly office list, so that list must have an item at every
            ' monthly index.
            monthlyMunicipalitySituation = annualMunicipalitySituation.Item(iMonthlyOfficeSituationIndex)
            array.Add("D1")
            ' D1 carries ten values after its tag: the claim month, seven office figures and two
            ' municipality figures, each count or amount passed through ToCommaEditZeroToZero.
            array.Add(Util.DateUtil.ToJapaneseMonth(monthlyOfficeSituation.GetClaimMonth))    '請求月
            '事業所状況
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetUserWeightedCount))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetUserWeightedTotal))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetUserWeighted))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetFoodCostUserWeightedTotal))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetSpecificUserWeighted))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetAmountReductionCount))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(monthlyOfficeSituation.GetAmountReduction))
            '市町村状況
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(monthlyMunicipalitySituation.GetAmountReductionCount))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(monthlyMunicipalitySituation.GetAmountReduction))
        End If
        '総括
        If iMonthlyOfficeSituationIndex < 0 And iAnnualMunicipalitySituationIndex < 0 Then
            'D2
            array.Add("D2")
            '事業所状況
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetUserWeightedTotalCount))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetUserWeightedTotal))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetDefaultWeightedTotal))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetFoodCostUserWeightedTotal))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetSpecificUserWeightedTotal))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetAmountReductionTotalCount))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetAmountReductionTotal))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetUserWeightedTotal))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetAmountReductionTotal))
            array.Add(Util.StringConverter.ToPercentFirstDecimal(annualOfficeSituation.GetAmountReductionRatio))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetOfficeWeighted))
            '市町村状況
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(annualOfficeSituation.GetMunicipalityPromotionClaimed))
            ' These three totals and the claimed total come from the expense object itself, not
            ' from the annual office situation.
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(promotionExpense.GetTotalRealPeople))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(promotionExpense.GetTotalAmountReductionCount))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(promotionExpense.GetTotalAmountReduction))
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(promotionExpense.GetTotalPromotionClaimed))
        End If

        If iAnnualMunicipalitySituationIndex >= 0 And iMonthlyOfficeSituationIndex < 0 Then
            'D3
            statuteMunicipalitySituation = annualMunicipalitySituationList.Item(iAnnualMunicipalitySituationIndex)
            array.Add("D3")
            array.Add(statuteMunicipalitySituation.GetClaimInsuranceNo)                '法別番号
            array.Add(promotionControl.GetClaimInsuranceName(statuteMunicipalitySituation.GetClaimInsuranceNo))     '法別名
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(statuteMunicipalitySituation.GetRealPeople))              '実人員
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(statuteMunicipalitySituation.GetAmountReductionTotalCount))        '減員者数
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(statuteMunicipalitySituation.GetAmountReductionTotal))        '減員額
            array.Add(Util.StringConverter.ToPercentSecondDecimal(statuteMunicipalitySituation.GetRatio))                  '割合
            array.Add(Util.StringConverter.ToCommaEditZeroToZero(statuteMunicipalitySituation.GetPromotionClaimed))        '促進事業要支出額
        End If
        If iAnnualMunicipalitySituationIndex = 0 And iMonthlyOfficeSituationIndex = 0 Then

            array.Add("D4")
            ' Each matching entry appends four values, so two matches give eight values after
            ' "D4", and no match leaves the record holding only the tag.
            For i = 0 To annualMunicipalitySituationList.Count - 1
                statuteMunicipalitySituation = annualMunicipalitySituationList.Item(i)
                If claimInsuranceNo = statuteMunicipalitySituation.GetClaimInsuranceNo Then
                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(statuteMunicipalitySituation.GetAmountReductionTotalCount))        '減員者数
                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(statuteMunicipalitySituation.GetAmountReductionTotal))        '減員額
                    array.Add(Util.StringConverter.ToPercentSecondDecimal(statuteMunicipalitySituation.GetRatio))                  '割合
                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(statuteMunicipalitySituation.GetPromotionClaimed))        '促進事業要支出額
                End If
            Next

        End If
        ' Any other index pair, such as (2, 3), matches no branch and returns an empty list.
        Return array
    End Function


End Class


End Namespace
