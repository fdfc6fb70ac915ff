Namespace [TO]

    ''' <summary>
    ''' 年間市町村状況クラス（年度の請求先保険者ごとの軽減と助成費の按分）
    ''' </summary>
    Public Class AnnualMunicipalitySituation

#Region "フィールド"
        ''' <summary>請求先保険者番号（"00"＋6桁）</summary>
        Private claimInsuranceNo As String = String.Empty
        ''' <summary>軽減を受けた利用者（被保険者番号＋保険者番号）</summary>
        Private realUsers As New Hashtable
        ''' <summary>軽減件数の合計</summary>
        Private amountReductionTotalCount As Integer = 0
        ''' <summary>軽減額の合計</summary>
        Private amountReductionTotal As Long = 0
        ''' <summary>事業所の軽減額の合計に占める割合（％）</summary>
        Private ratio As Single = 0
        ''' <summary>この保険者に請求する助成費</summary>
        Private promotionClaimed As Long = 0
#End Region

        ''' <summary>
        ''' Leaves the number empty and every total and share at zero.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="claimInsuranceNo">請求先保険者番号</param>
        Public Sub New(ByVal claimInsuranceNo As String)
            Me.claimInsuranceNo = claimInsuranceNo
        End Sub

        ''' <summary>
        ''' 軽減のある負担額対象者１件を合計に加える
        ''' </summary>
        Friend Sub Add(ByVal user As UserPromotion)
            ' Hashtable keys make a person count once however many rows they have. For example,
            ' one person reduced in three months gives GetRealPeople 1 and a count of 3.
            realUsers(user.GetInsuredNo() & user.GetInsuranceNo()) = True
            amountReductionTotalCount += 1
            amountReductionTotal += user.GetAmountReductionTotal()
        End Sub

        ''' <summary>
        ''' 事業所の軽減額の合計と市町村助成費から、この保険者の割合と助成費（１円未満切捨て）を決める
        ''' </summary>
        Friend Sub SetShare(ByVal officeAmountReductionTotal As Long, ByVal officePromotionClaimed As Long)
            ' An office total of zero leaves ratio and promotionClaimed at 0 and avoids dividing
            ' by zero.
            If officeAmountReductionTotal = 0 Then Return
            ' The / operator divides in floating point. Example: 30,000 of 120,000 gives 25.0.
            ratio = CSng(amountReductionTotal * 100 / officeAmountReductionTotal)
            ' Multiplying before the integer division truncates only once. Example: 95,000 ×
            ' 30,000 \ 120,000 = 23,750. Because every insurer's share is truncated, the shares
            ' can add up to a few yen less than the office amount.
            promotionClaimed = officePromotionClaimed * amountReductionTotal \ officeAmountReductionTotal
        End Sub

#Region "参照メソッド"
        Public Function GetClaimInsuranceNo() As String
            Return claimInsuranceNo
        End Function

        ''' <summary>
        ''' 年間の実利用者数を返す
        ''' </summary>
        Public Function GetRealPeople() As Integer
            ' The number of distinct insured-plus-insurance keys seen by Add.
            Return realUsers.Count
        End Function

        Public Function GetAmountReductionTotalCount() As Integer
            Return amountReductionTotalCount
        End Function

        Public Function GetAmountReductionTotal() As Long
            Return amountReductionTotal
        End Function

        Public Function GetRatio() As Single
            Return ratio
        End Function

        Public Function GetPromotionClaimed() As Long
            Return promotionClaimed
        End Function
#End Region

    End Class

End Namespace
