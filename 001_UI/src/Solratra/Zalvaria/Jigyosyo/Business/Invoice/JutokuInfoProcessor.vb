Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice

    ''' <summary>
    ''' 住所地特例の集計情報を扱うクラス
    ''' </summary>
    ''' <remarks>
    ''' サービス種類の集計情報（TotalInfo）は下位の集計情報（GetSubTotalInfoList）として、
    ''' 第１階層に住所地特例の保険者ごとの集計情報を、第２階層にその単価ごとの集計情報を持つ。
    ''' </remarks>
    Public Class JutokuInfoProcessor

        ''' <summary>
        ''' 第１階層（住所地特例の保険者ごと）の集計情報一覧を返す
        ''' </summary>
        ''' <param name="total">サービス種類の集計情報</param>
        Public Function GetAllFirstGroupTotalInfoList(ByVal total As TotalInfo) As IList
            ' Wraps the first-level list in a new ArrayList, so adding or removing entries in the
            ' result leaves the list held by total unchanged; the entries themselves are the same
            ' objects.
            Return New ArrayList(total.GetSubTotalInfoList())
        End Function

        ''' <summary>
        ''' 第２階層（保険者ごとの単価ごと）の集計情報を、全ての保険者について一覧にして返す
        ''' </summary>
        ''' <param name="total">サービス種類の集計情報</param>
        Public Function GetAllSecondGroupTotalInfoList(ByVal total As TotalInfo) As IList
            Dim result As New ArrayList
            ' Flattens the two levels in order: the second-level entries of the first insurer come
            ' first, then those of the next, so the result holds every insurer's entries back to
            ' back; with no first-level entries the result is an empty list.
            For Each firstGroup As TotalInfo In total.GetSubTotalInfoList()
                result.AddRange(firstGroup.GetSubTotalInfoList())
            Next
            Return result
        End Function

        ''' <summary>
        ''' 再集計計算で計算する金額（保険対象額、公費１請求額、保険利用者負担額）を初期化する
        ''' </summary>
        ''' <param name="total">サービス種類の集計情報</param>
        Public Shared Sub ClearBeforeReaggregateCalcResult(ByVal total As TotalInfo)
            ' Zeroes just the three amounts that UpdateTotalInfo later adds to; for public expense
            ' only index 1 is reset, and other amounts of total stay as they were.
            total.SetInsuranceTotalMoney(0)
            total.SetPublicExpenseAmountClaimed(0, 1)
            total.SetInsuranceUserWeightedAmount(0)
        End Sub

        ''' <summary>
        ''' 再集計計算した第１階層の集計情報の金額を、サービス種類の集計情報に加える
        ''' </summary>
        ''' <param name="total">サービス種類の集計情報</param>
        ''' <param name="firstGroup">再集計計算した第１階層の集計情報</param>
        Public Shared Sub UpdateTotalInfo(ByVal total As TotalInfo, ByVal firstGroup As TotalInfo)
            ' Adds to the current values rather than replacing them, so
            ' ClearBeforeReaggregateCalcResult must run first; for example, after clearing, first
            ' groups with insurance totals 1000 and 500 leave total at 1500, but without clearing
            ' an old 1500 would become 3000.
            total.SetInsuranceTotalMoney(total.GetInsuranceTotalMoney() + firstGroup.GetInsuranceTotalMoney())
            total.SetPublicExpenseAmountClaimed(total.GetPublicExpenseAmountClaimed(1) + firstGroup.GetPublicExpenseAmountClaimed(1), 1)
            total.SetInsuranceUserWeightedAmount(total.GetInsuranceUserWeightedAmount() + firstGroup.GetInsuranceUserWeightedAmount())
        End Sub

    End Class

End Namespace
