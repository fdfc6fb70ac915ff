Namespace [TO]

    ''' <summary>
    ''' 年間事業所状況クラス（年度の月別事業所状況の合計と市町村助成費）
    ''' </summary>
    ''' <remarks>
    ''' 軽減額の合計は、市町村が助成する額（MunicipalityPromotionClaimed）と
    ''' 事業所（法人）が負担する額（OfficeWeighted）に分かれる。
    ''' </remarks>
    Public Class AnnualOfficeSituation

#Region "フィールド"
        ''' <summary>件数の合計</summary>
        Private userWeightedTotalCount As Integer = 0
        ''' <summary>通常サービスの利用者負担額の合計</summary>
        Private defaultWeightedTotal As Long = 0
        ''' <summary>食費・居住費の利用者負担額の合計</summary>
        Private foodCostUserWeightedTotal As Long = 0
        ''' <summary>特定入所者の利用者負担額の合計</summary>
        Private specificUserWeightedTotal As Long = 0
        ''' <summary>軽減件数の合計</summary>
        Private amountReductionTotalCount As Integer = 0
        ''' <summary>軽減額の合計</summary>
        Private amountReductionTotal As Long = 0
        ''' <summary>市町村助成費（請求額）</summary>
        Private municipalityPromotionClaimed As Long = 0
#End Region

        ''' <summary>
        ''' 月別事業所状況を合計に加える
        ''' </summary>
        Friend Sub Add(ByVal monthly As MonthlyOfficeSituation)
            ' Called once for each of the twelve monthly situations. The figures are already
            ' limited to one service kind, and the reductions to rows with a positive amount.
            userWeightedTotalCount += monthly.GetUserWeightedCount()
            defaultWeightedTotal += monthly.GetUserWeighted()
            foodCostUserWeightedTotal += monthly.GetFoodCostUserWeightedTotal()
            specificUserWeightedTotal += monthly.GetSpecificUserWeighted()
            amountReductionTotalCount += monthly.GetAmountReductionCount()
            amountReductionTotal += monthly.GetAmountReduction()
        End Sub

        ''' <summary>
        ''' Has to be set after every Add, because the value comes from the final totals. Until it
        ''' is set, GetOfficeWeighted returns the full reduction total.
        ''' </summary>
        Friend Sub SetMunicipalityPromotionClaimed(ByVal municipalityPromotionClaimed As Long)
            Me.municipalityPromotionClaimed = municipalityPromotionClaimed
        End Sub

#Region "参照メソッド"
        Public Function GetUserWeightedTotalCount() As Integer
            Return userWeightedTotalCount
        End Function

        ''' <summary>
        ''' 利用者負担総額（本来受領すべき利用者負担収入）を返す
        ''' </summary>
        Public Function GetUserWeightedTotal() As Long
            ' This sum is the burden total passed to CalculatePromotionClaimed and used as the
            ' divisor for the reduction ratio.
            Return defaultWeightedTotal + foodCostUserWeightedTotal + specificUserWeightedTotal
        End Function

        Public Function GetDefaultWeightedTotal() As Long
            Return defaultWeightedTotal
        End Function

        Public Function GetFoodCostUserWeightedTotal() As Long
            Return foodCostUserWeightedTotal
        End Function

        Public Function GetSpecificUserWeightedTotal() As Long
            Return specificUserWeightedTotal
        End Function

        Public Function GetAmountReductionTotalCount() As Integer
            Return amountReductionTotalCount
        End Function

        Public Function GetAmountReductionTotal() As Long
            Return amountReductionTotal
        End Function

        ''' <summary>
        ''' 利用者負担総額に対する軽減額の割合（％）を返す
        ''' </summary>
        Public Function GetAmountReductionRatio() As Single
            ' A zero burden total returns 0 instead of dividing by zero.
            If GetUserWeightedTotal() = 0 Then Return 0
            ' Floating-point division. Example: 50,000 × 100 / 1,000,000 gives 5.0.
            Return CSng(amountReductionTotal * 100 / GetUserWeightedTotal())
        End Function

        ''' <summary>
        ''' 事業所（法人）の負担額（軽減額のうち市町村助成費を除いた額）を返す
        ''' </summary>
        Public Function GetOfficeWeighted() As Long
            ' Example: a reduction of 50,000 with 20,000 claimed from municipalities leaves 30,000
            ' for the office.
            Return amountReductionTotal - municipalityPromotionClaimed
        End Function

        Public Function GetMunicipalityPromotionClaimed() As Long
            Return municipalityPromotionClaimed
        End Function
#End Region

    End Class

End Namespace
