Namespace [TO]

    ''' <summary>
    ''' 月別市町村状況クラス（請求月・請求先保険者ごとの軽減の集計）
    ''' </summary>
    Public Class MonthlyMunicipalitySituation

#Region "フィールド"
        ''' <summary>請求先保険者番号（"00"＋6桁）</summary>
        Private claimInsuranceNo As String = String.Empty
        ''' <summary>軽減件数</summary>
        Private amountReductionCount As Integer = 0
        ''' <summary>軽減額</summary>
        Private amountReduction As Long = 0
#End Region

        ''' <summary>
        ''' Leaves the number empty and the tallies at zero.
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
        ''' 軽減のある負担額対象者１件を集計に加える
        ''' </summary>
        Friend Sub Add(ByVal user As UserPromotion)
            ' Add itself does not check the reduction. Both callers in MunicipalityPromotion
            ' filter with IsReduced first, so the count equals the number of reduced rows for this
            ' insurer and month.
            amountReductionCount += 1
            amountReduction += user.GetAmountReductionTotal()
        End Sub

#Region "参照メソッド"
        Public Function GetClaimInsuranceNo() As String
            Return claimInsuranceNo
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
