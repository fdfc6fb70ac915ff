Namespace [TO]

    ''' <summary>
    ''' 利用者負担額情報クラス（市町村助成費の負担額対象者、T3JSH01 の１行）
    ''' </summary>
    ''' <remarks>
    ''' 請求月・サービス種類ごとに、利用者（被保険者番号＋保険者番号）とサービス提供年月の１件。
    ''' 請求時の社会福祉法人軽減（T3RED01）から作成され、負担額対象者の編集画面で登録・削除される。
    ''' 保険者番号・請求先保険者番号は "00"＋6桁。軽減率は千分率（25.0%は250）で保持する。
    ''' </remarks>
    Public Class UserPromotion

#Region "フィールド"
        ''' <summary>利用者氏名</summary>
        Private userName As String = String.Empty
        ''' <summary>被保険者番号</summary>
        Private insuredNo As String = String.Empty
        ''' <summary>保険者番号</summary>
        Private insuranceNo As String = String.Empty
        ''' <summary>請求月</summary>
        Private calcMonth As String = String.Empty
        ''' <summary>サービス提供年月</summary>
        Private serviceMonth As String = String.Empty
        ''' <summary>サービス種類コード</summary>
        Private serviceKindCode As String = String.Empty
        ''' <summary>様式番号</summary>
        Private styleNo As String = String.Empty
        ''' <summary>請求先保険者番号（軽減のない者は空）</summary>
        Private claimInsuranceNo As String = String.Empty
        ''' <summary>軽減率（千分率）</summary>
        Private reductionRate As Integer = 0
        ''' <summary>通常サービスの利用者負担額</summary>
        Private userWeighted As Long = 0
        ''' <summary>食費・居住費の利用者負担額</summary>
        Private foodCostUserWeighted As Long = 0
        ''' <summary>特定入所者の利用者負担額</summary>
        Private specificUserWeighted As Long = 0
        ''' <summary>通常サービスの軽減額</summary>
        Private amountReduction As Long = 0
        ''' <summary>食費・居住費の軽減額</summary>
        Private foodCostAmountReduction As Long = 0
        ''' <summary>特定入所者の軽減額</summary>
        Private specificAmountReduction As Long = 0
        ''' <summary>備考</summary>
        Private remarks As String = String.Empty
#End Region

#Region "参照メソッド"
        ''' <summary>
        ''' Every string field starts as String.Empty, so a fresh instance returns "" rather than
        ''' Nothing. Only a setter that is passed Nothing changes that.
        ''' </summary>
        Public Function GetUserName() As String
            Return userName
        End Function

        Public Function GetInsuredNo() As String
            Return insuredNo
        End Function

        Public Function GetInsuranceNo() As String
            Return insuranceNo
        End Function

        ''' <summary>
        ''' The claim month and the service month are separate values. One claim month can hold rows
        ''' for several service months of the same user.
        ''' </summary>
        Public Function GetCalcMonth() As String
            Return calcMonth
        End Function

        Public Function GetServiceMonth() As String
            Return serviceMonth
        End Function

        Public Function GetServiceKindCode() As String
            Return serviceKindCode
        End Function

        Public Function GetStyleNo() As String
            Return styleNo
        End Function

        ''' <summary>
        ''' This stays String.Empty until SetClaimInsuranceNo is called with a value.
        ''' </summary>
        Public Function GetClaimInsuranceNo() As String
            Return claimInsuranceNo
        End Function

        ''' <summary>
        ''' The value is returned exactly as stored. Nothing in this class converts it or applies it
        ''' to any amount.
        ''' </summary>
        Public Function GetReductionRate() As Integer
            Return reductionRate
        End Function

        Public Function GetUserWeighted() As Long
            Return userWeighted
        End Function

        Public Function GetFoodCostUserWeighted() As Long
            Return foodCostUserWeighted
        End Function

        Public Function GetSpecificUserWeighted() As Long
            Return specificUserWeighted
        End Function

        ''' <summary>
        ''' 利用者負担額の合計（通常サービス＋食費・居住費＋特定入所者）を返す
        ''' </summary>
        Public Function GetUserWeightedTotal() As Long
            ' The total is worked out on each call from the three current parts and is not cached,
            ' so it follows later setter calls. For example, 1,000 + 1,500 + 0 gives 2,500.
            Return userWeighted + foodCostUserWeighted + specificUserWeighted
        End Function

        Public Function GetAmountReduction() As Long
            Return amountReduction
        End Function

        Public Function GetFoodCostAmountReduction() As Long
            Return foodCostAmountReduction
        End Function

        Public Function GetSpecificAmountReduction() As Long
            Return specificAmountReduction
        End Function

        ''' <summary>
        ''' 軽減額の合計（通常サービス＋食費・居住費＋特定入所者）を返す
        ''' </summary>
        Public Function GetAmountReductionTotal() As Long
            ' This is the plain sum of the three stored reductions; the reduction rate plays no
            ' part in it. For example, reductions of 100, 375 and 0 give 475.
            Return amountReduction + foodCostAmountReduction + specificAmountReduction
        End Function

        Public Function GetRemarks() As String
            Return remarks
        End Function
#End Region

#Region "設定メソッド"
        ''' <summary>
        ''' None of the setters validate their input. Lengths, month formats, signs and ranges are
        ''' all accepted exactly as passed.
        ''' </summary>
        Public Sub SetUserName(ByVal userName As String)
            Me.userName = userName
        End Sub

        Public Sub SetInsuredNo(ByVal insuredNo As String)
            Me.insuredNo = insuredNo
        End Sub

        ''' <summary>
        ''' No padding or formatting is applied here, so the caller must pass the "00"-prefixed form
        ''' itself.
        ''' </summary>
        Public Sub SetInsuranceNo(ByVal insuranceNo As String)
            Me.insuranceNo = insuranceNo
        End Sub

        Public Sub SetCalcMonth(ByVal calcMonth As String)
            Me.calcMonth = calcMonth
        End Sub

        Public Sub SetServiceMonth(ByVal serviceMonth As String)
            Me.serviceMonth = serviceMonth
        End Sub

        Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
            Me.serviceKindCode = serviceKindCode
        End Sub

        Public Sub SetStyleNo(ByVal styleNo As String)
            Me.styleNo = styleNo
        End Sub

        ''' <summary>
        ''' A claim insurer number is stored as given, even when the reduction amounts are zero.
        ''' </summary>
        Public Sub SetClaimInsuranceNo(ByVal claimInsuranceNo As String)
            Me.claimInsuranceNo = claimInsuranceNo
        End Sub

        ''' <summary>
        ''' The setter accepts any Integer; no 0–1000 range check is made.
        ''' </summary>
        Public Sub SetReductionRate(ByVal reductionRate As Integer)
            Me.reductionRate = reductionRate
        End Sub

        ''' <summary>
        ''' Changing this value, or either of the next two, changes what GetUserWeightedTotal
        ''' returns on its next call.
        ''' </summary>
        Public Sub SetUserWeighted(ByVal userWeighted As Long)
            Me.userWeighted = userWeighted
        End Sub

        Public Sub SetFoodCostUserWeighted(ByVal foodCostUserWeighted As Long)
            Me.foodCostUserWeighted = foodCostUserWeighted
        End Sub

        Public Sub SetSpecificUserWeighted(ByVal specificUserWeighted As Long)
            Me.specificUserWeighted = specificUserWeighted
        End Sub

        ''' <summary>
        ''' Changing this value, or either of the next two, changes what GetAmountReductionTotal
        ''' returns on its next call.
        ''' </summary>
        Public Sub SetAmountReduction(ByVal amountReduction As Long)
            Me.amountReduction = amountReduction
        End Sub

        Public Sub SetFoodCostAmountReduction(ByVal foodCostAmountReduction As Long)
            Me.foodCostAmountReduction = foodCostAmountReduction
        End Sub

        Public Sub SetSpecificAmountReduction(ByVal specificAmountReduction As Long)
            Me.specificAmountReduction = specificAmountReduction
        End Sub

        ''' <summary>
        ''' The remarks are free text and are stored without trimming.
        ''' </summary>
        Public Sub SetRemarks(ByVal remarks As String)
            Me.remarks = remarks
        End Sub
#End Region

    End Class

End Namespace
