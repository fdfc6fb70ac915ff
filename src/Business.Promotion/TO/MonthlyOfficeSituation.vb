Namespace [TO]

    ''' <summary>
    ''' 月別事業所状況クラス（請求月ごとの負担額対象者の集計）
    ''' </summary>
    Public Class MonthlyOfficeSituation

#Region "フィールド"
        ''' <summary>請求月</summary>
        Private claimMonth As String = String.Empty
        ''' <summary>件数（負担額対象者の数）</summary>
        Private userWeightedCount As Integer = 0
        ''' <summary>通常サービスの利用者負担額</summary>
        Private userWeighted As Long = 0
        ''' <summary>食費・居住費の利用者負担額</summary>
        Private foodCostUserWeightedTotal As Long = 0
        ''' <summary>特定入所者の利用者負担額</summary>
        Private specificUserWeighted As Long = 0
        ''' <summary>軽減件数（軽減額のある者の数）</summary>
        Private amountReductionCount As Integer = 0
        ''' <summary>軽減額</summary>
        Private amountReduction As Long = 0
#End Region

        Public Sub New()
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="claimMonth">請求月(YYYYMM)</param>
        Public Sub New(ByVal claimMonth As String)
            ' Kept as the YYYYMM string that MunicipalityPromotion uses to place rows by
            ' CalcMonth.
            Me.claimMonth = claimMonth
        End Sub

        ''' <summary>
        ''' 負担額対象者１件を集計に加える
        ''' </summary>
        Friend Sub Add(ByVal user As UserPromotion)
            ' Every row counts toward the count and the three burden sums, whether or not it has a
            ' reduction.
            userWeightedCount += 1
            userWeighted += user.GetUserWeighted()
            foodCostUserWeightedTotal += user.GetFoodCostUserWeighted()
            specificUserWeighted += user.GetSpecificUserWeighted()
            ' Only a positive reduction is counted. Unlike IsReduced, there is no claim insurance
            ' number check here, so rows with an empty number still add to the office reduction.
            If user.GetAmountReductionTotal() > 0 Then
                amountReductionCount += 1
                amountReduction += user.GetAmountReductionTotal()
            End If
        End Sub

#Region "参照メソッド"
        Public Function GetClaimMonth() As String
            Return claimMonth
        End Function

        Public Function GetUserWeightedCount() As Integer
            Return userWeightedCount
        End Function

        ''' <summary>
        ''' 利用者負担総額（通常サービス＋食費・居住費＋特定入所者）を返す
        ''' </summary>
        Public Function GetUserWeightedTotal() As Long
            ' Example: 30,000 + 20,000 + 5,000 gives a monthly burden total of 55,000.
            Return userWeighted + foodCostUserWeightedTotal + specificUserWeighted
        End Function

        Public Function GetUserWeighted() As Long
            Return userWeighted
        End Function

        Public Function GetFoodCostUserWeightedTotal() As Long
            Return foodCostUserWeightedTotal
        End Function

        Public Function GetSpecificUserWeighted() As Long
            Return specificUserWeighted
        End Function

        Public Function GetAmountReductionCount() As Integer
            Return amountReductionCount
        End Function

        Public Function GetAmountReduction() As Long
            Return amountReduction
        End Function
#End Region

    End Class

End Namespace
