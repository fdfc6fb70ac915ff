Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

''' <summary>
''' 集計情報の請求額の計算と、社会福祉法人等による利用者負担軽減の初期値作成を行うクラス
''' </summary>
''' <remarks>
''' 金額は単位数×単位数単価（円の100倍）÷100 を切り捨てた費用額を元に、
''' 保険請求額＝費用額×保険給付率（切捨）、公費は給付率の差の分（切捨）から本人負担額を引いた額、
''' 利用者負担額＝費用額－保険請求額－公費請求額－公費本人負担額 とする。
''' 出来高（緊急時施設療養費・特定診療費）は１単位10円で計算する。
''' </remarks>
Public Class TotalInfoInvoice
    Implements ITotalInfoInvoice

    ''' <summary>出来高の１単位の単価（円）</summary>
    Private Const TRADING_VOLUME_UNIT_PRICE As Long = 10

    ''' <summary>集計情報・減免情報の持ち主（単独で使う場合はNothing）</summary>
    Private owner As DetailInfoInvoice = Nothing

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ（集計情報一覧を持たずに計算・チェックだけを行う）
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="owner">集計情報・減免情報の一覧を持つ明細情報管理クラス</param>
    Friend Sub New(ByVal owner As DetailInfoInvoice)
        ' With an owner set, GetRestOwnBurdenAmount and CreateReduction read the owner's total
        ' list. Without one, own burden is not shared across totals and CreateReduction returns an
        ' empty list.
        Me.owner = owner
    End Sub
#End Region

#Region "計算"
    ''' <summary>
    ''' 定額サービス（総合事業）の集計情報の請求額等を計算する
    ''' </summary>
    ''' <param name="total">集計情報</param>
    ''' <param name="basic">基本情報</param>
    ''' <param name="calcMode">0以外なら出来高も計算する</param>
    ''' <param name="syoguksn">処遇改善加算等の明細（ない場合Nothing）</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <returns>計算した集計情報（一覧には反映しない）</returns>
    ''' <remarks>定額サービスは計画単位数による調整を行わない</remarks>
    Public Function CalcTotalFixed(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal calcMode As Short, ByVal syoguksn As DetailInfo, ByVal serviceKindCode As String) As TotalInfo Implements ITotalInfoInvoice.CalcTotalFixed
        ' The kind code is set before calculating because GetRestOwnBurdenAmount compares it
        ' against the other totals in the owner's list.
        total.SetServiceKindCode(serviceKindCode)
        ' Passing False skips the plan-unit and external upper-bound caps, so limit-managed units
        ' are used in full and the status stays Normal.
        CalcAmounts(total, basic, syoguksn, False)
        ' Trading-volume amounts are computed afterwards with their own remainder, so they never
        ' change the regular amounts set above.
        If calcMode <> 0 Then
            CalcTradingVolumeAmounts(total, basic)
        End If
        Return total
    End Function

    ''' <summary>
    ''' 集計情報の単位数合計・費用額・保険と公費の請求額・負担額を計算する
    ''' </summary>
    ''' <param name="total">集計情報</param>
    ''' <param name="basic">基本情報</param>
    ''' <param name="syoguksn">処遇改善加算等の明細（ない場合Nothing）。単位数は限度額管理対象外として加える</param>
    ''' <param name="usePlanUnits">計画単位数を限度額管理対象単位数の上限とする</param>
    ''' <remarks>
    ''' 限度額管理対象単位数が計画単位数を超える場合は計画単位数までを保険対象とし、計算状態をFusionにする
    ''' （計画単位数がなければPlanUnits）。外部利用型の給付上限単位数を超える場合は上限までとし、CalcFusionにする。
    ''' 公費の本人負担額は、同じ請求書の他の集計情報で使った分を除いた残りまでとする。
    ''' </remarks>
    Friend Sub CalcAmounts(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo, ByVal usePlanUnits As Boolean)
        ' Status starts Normal. The checks below may set Fusion, PlanUnits or CalcFusion, and the
        ' last one applied wins.
        Dim status As CalcStatus = CalcStatus.Normal
        Dim planUnits As Long = total.GetPlanUnits()
        Dim limitUnits As Long = total.GetUnitsLimitAmountManagement()
        ' Example: a plan of 1,000 units with 1,200 limit-managed units caps the insured units at
        ' 1,000 and marks Fusion. A plan of 0 leaves the units uncapped.
        If usePlanUnits AndAlso planUnits > 0 AndAlso limitUnits > planUnits Then
            limitUnits = planUnits
            status = CalcStatus.Fusion
        ElseIf usePlanUnits AndAlso planUnits = 0 AndAlso limitUnits > 0 Then
            status = CalcStatus.PlanUnits
        End If
        ' The upper bound is checked against the already plan-capped value. With plan 1,000 and
        ' bound 900, the units become 900 and CalcFusion replaces Fusion.
        Dim upperBound As Long = total.GetExternalSupplyUpperBound()
        If usePlanUnits AndAlso upperBound > 0 AndAlso limitUnits > upperBound Then
            limitUnits = upperBound
            status = CalcStatus.CalcFusion
        End If
        ' Units outside limit management and the syoguksn detail's units are added after capping,
        ' so neither the plan nor the upper bound ever cuts them.
        Dim units As Long = limitUnits + total.GetUnitsLimitAmountManagementOff()
        If syoguksn IsNot Nothing Then
            units += syoguksn.GetServiceUnitage()
        End If
        total.SetTotalUnitage(units)

        ' The cost amount is rounded down once here, and every insurance and public share below is
        ' derived from this rounded figure.
        Dim money As Long = ToMoney(units, total.GetUnitPrice())
        total.SetInsuranceTotalMoney(money)
        Dim insureRate As Short = basic.GetInsureBenefitRate()
        ' Example: 13,228 yen at a 90 percent rate gives floor(11,905.2) = 11,905 yen claimed,
        ' leaving 1,323 yen for public expense and the user.
        Dim claimed As Long = CLng(Math.Floor(money * insureRate / 100))
        total.SetInsuranceAmountClaimed(claimed)

        ' rest holds the amount not yet assigned. Each public expense takes its share in order 1,
        ' 2, 3, and whatever remains becomes the user's insurance burden.
        Dim rest As Long = money - claimed
        Dim previousRate As Short = insureRate
        ' Public-expense slots use indexes 1 to PublicExpenseMaxCount on both the basic info and
        ' the total.
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            ' A slot with no law number has every amount cleared, so values from an earlier
            ' calculation do not remain.
            If basic.GetLawNo(no).Equals(String.Empty) Then
                total.SetPublicExpenseUnitPrice(0, no)
                total.SetPublicExpenseTotalAmount(0, no)
                total.SetPublicExpenseAmountClaimed(0, no)
                total.SetPublicExpenseUserWeightedAmount(0, no)
                Continue For
            End If
            Dim peLimitUnits As Long = total.GetPublicExpenseUnitsLimitAmountManagement(no)
            ' Public-expense units are capped by the plan units only, not by the external upper
            ' bound.
            If usePlanUnits AndAlso planUnits > 0 AndAlso peLimitUnits > planUnits Then
                peLimitUnits = planUnits
            End If
            Dim peUnits As Long = peLimitUnits + total.GetPublicExpenseUnitsLimitAmountManagementOff(no)
            If syoguksn IsNot Nothing Then
                peUnits += syoguksn.GetPublicExpenseServiceUnitage(no)
            End If
            ' Public-expense units can never exceed the total service units computed above.
            peUnits = Math.Min(peUnits, units)
            total.SetPublicExpenseUnitPrice(peUnits, no)
            Dim peMoney As Long = ToMoney(peUnits, total.GetUnitPrice())
            total.SetPublicExpenseTotalAmount(peMoney, no)

            Dim rate As Short = basic.GetBenefitRate(no)
            ' The share is peMoney times the rise in benefit rate over the highest earlier rate.
            ' Continuing the example, a 100 percent expense over 90 percent insurance gives 13,228
            ' − 11,905 = 1,323 yen.
            Dim share As Long = GetShare(peMoney, rate, previousRate, rest)
            ' Own burden comes out of the share, not on top of it. It is limited to what totals of
            ' other service kinds on the same invoice have not already recorded.
            Dim ownBurden As Long = Math.Min(GetRestOwnBurdenAmount(basic, no, total), share)
            total.SetPublicExpenseUserWeightedAmount(ownBurden, no)
            ' With a 1,323 yen share and a 500 yen own burden, 823 yen is claimed from the public
            ' expense.
            total.SetPublicExpenseAmountClaimed(share - ownBurden, no)
            ' The whole share leaves rest, including the own-burden part, because that part is
            ' recorded on the public-expense row rather than the insurance row.
            rest -= share
            ' Keeping the highest rate seen so far means a later expense with a lower or equal
            ' rate gets a zero share.
            previousRate = Math.Max(previousRate, rate)
        Next
        ' Whatever no public expense covered is the user's insurance burden; in the 100 percent
        ' example this is 0.
        total.SetInsuranceUserWeightedAmount(rest)
        total.SetCalcStatus(status)
    End Sub

    ''' <summary>
    ''' 出来高（緊急時施設療養費・特定診療費）の保険・公費の請求額と負担額を計算する
    ''' </summary>
    ''' <remarks>単位数は集計情報の出来高欄に設定済みのものを使い、１単位10円とする。公費の本人負担額は通常分で負担する。</remarks>
    Friend Sub CalcTradingVolumeAmounts(ByVal total As TotalInfo, ByVal basic As BasicInfo)
        ' The trading-volume units are read from the total as already entered; nothing here
        ' recalculates them.
        Dim units As Long = total.GetInsuranceTradingVolumeUnitPrice()
        ' Example: 50 units × 10 yen = 500 yen. At 90 percent, 450 yen is claimed and 50 yen
        ' remains.
        Dim money As Long = units * TRADING_VOLUME_UNIT_PRICE
        Dim insureRate As Short = basic.GetInsureBenefitRate()
        Dim claimed As Long = CLng(Math.Floor(money * insureRate / 100))
        total.SetInsuranceTradingVolumeAmountClaimed(claimed)
        Dim rest As Long = money - claimed
        Dim previousRate As Short = insureRate
        ' This uses the same ordered share allocation as CalcAmounts, including the clearing of
        ' slots that have no law number.
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            If basic.GetLawNo(no).Equals(String.Empty) Then
                total.SetPublicExpenseTradingVolumeUnitPrice(0, no)
                total.SetPublicExpenseTradingVolumeAmountClaimed(0, no)
                total.SetPublicExpenseTradingVolumeUserWeightedAmount(0, no)
                Continue For
            End If
            ' The units are capped to the insurance trading-volume units, so a public share is
            ' never based on more units than exist.
            Dim peUnits As Long = Math.Min(total.GetPublicExpenseTradingVolumeUnitPrice(no), units)
            total.SetPublicExpenseTradingVolumeUnitPrice(peUnits, no)
            Dim rate As Short = basic.GetBenefitRate(no)
            Dim share As Long = GetShare(peUnits * TRADING_VOLUME_UNIT_PRICE, rate, previousRate, rest)
            total.SetPublicExpenseTradingVolumeAmountClaimed(share, no)
            ' Own burden is zero here, so each public share is claimed in full.
            total.SetPublicExpenseTradingVolumeUserWeightedAmount(0, no)
            rest -= share
            previousRate = Math.Max(previousRate, rate)
        Next
        total.SetInsuranceTradingVolumeUserWeightedAmount(rest)
    End Sub

    ''' <summary>
    ''' 単位数と単位数単価（円の100倍）から費用額（円未満切捨）を求める
    ''' </summary>
    ''' <remarks>例：1234単位×10.72円＝13228.48円 → 13228円</remarks>
    Friend Shared Function ToMoney(ByVal units As Long, ByVal unitPrice As Integer) As Long
        ' Example: 200 units at a price of 1,000 (10 yen) gives floor(200,000 / 100) = 2,000 yen.
        Return CLng(Math.Floor(units * unitPrice / 100))
    End Function

    ''' <summary>
    ''' 公費が負担する額（公費給付率と前順位までの給付率の差の分、切捨）を求める。残額を超えない
    ''' </summary>
    Private Shared Function GetShare(ByVal money As Long, ByVal rate As Short, ByVal previousRate As Short, ByVal rest As Long) As Long
        ' Each term is floored separately, so the share is the difference of two rounded-down
        ' amounts, matching how the insurance claim was rounded.
        Dim share As Long = CLng(Math.Floor(money * rate / 100)) - CLng(Math.Floor(money * previousRate / 100))
        If share < 0 Then
            share = 0
        End If
        ' A negative rest counts as 0, so the result always lies between 0 and the remaining
        ' amount.
        Return Math.Min(share, Math.Max(rest, 0))
    End Function

    ''' <summary>
    ''' 公費の本人負担額のうち、同じ請求書の他のサービス種類の集計情報で使っていない残りを返す
    ''' </summary>
    Private Function GetRestOwnBurdenAmount(ByVal basic As BasicInfo, ByVal no As Short, ByVal total As TotalInfo) As Long
        ' This starts from the full own-burden amount set for this expense on the basic info.
        Dim restAmount As Long = basic.GetOwnBurdenAmount(no)
        If owner IsNot Nothing Then
            For Each other As TotalInfo In owner.GetTotalList()
                ' It skips this total itself and any total with the same service kind code, so
                ' only other kinds reduce the remainder.
                If other IsNot total AndAlso Not other.GetServiceKindCode().Equals(total.GetServiceKindCode()) Then
                    restAmount -= other.GetPublicExpenseUserWeightedAmount(no)
                End If
            Next
        End If
        ' Example: a 1,000 yen own burden with 1,200 yen already used elsewhere returns 0 rather
        ' than −200.
        Return Math.Max(restAmount, 0)
    End Function
#End Region

#Region "チェック"
    ''' <summary>
    ''' 公費の対象単位数がサービス単位数を超えていないか（公費のない欄に単位数がないか）をチェックする
    ''' </summary>
    ''' <param name="basic">基本情報</param>
    ''' <param name="totalUnitage">サービス単位数</param>
    ''' <param name="pe1Unitage">公費１の対象単位数</param>
    ''' <param name="pe2Unitage">公費２の対象単位数</param>
    ''' <param name="pe3Unitage">公費３の対象単位数</param>
    ''' <param name="calcMode">計算モード（呼び出し側の区分）</param>
    ''' <remarks>
    ''' 超えている場合は BusinessException を投げる。例外の Data(1) に、公費の番号（Short）と
    ''' 超えている単位数（Long）の ArrayList を入れる（画面はこれで単位数を減らす）。
    ''' </remarks>
    Public Sub CheckPublicExpenseCombination(ByVal basic As BasicInfo, ByVal totalUnitage As Long, ByVal pe1Unitage As Long, ByVal pe2Unitage As Long, ByVal pe3Unitage As Long, ByVal calcMode As Short)
        ' Index 0 is padding so that expense number no maps straight to peUnitages(no). The array
        ' has slots only up to 3.
        Dim peUnitages() As Long = New Long() {0, pe1Unitage, pe2Unitage, pe3Unitage}
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            Dim excess As Long = 0
            ' When a slot has no law number, any units entered there count wholly as excess.
            If basic.GetLawNo(no).Equals(String.Empty) Then
                excess = peUnitages(no)
            ElseIf peUnitages(no) > totalUnitage Then
                excess = peUnitages(no) - totalUnitage
            End If
            ' Only the first offending expense is reported, because checking stops at the throw.
            If excess > 0 Then
                Dim ex As New BusinessException("公費" & no & "の対象単位数がサービス単位数を" & excess & "単位超えています。", New Exception)
                Dim info As New ArrayList
                info.Add(no)
                info.Add(excess)
                ex.Data(1) = info
                Throw ex
            End If
        Next
    End Sub
#End Region

#Region "減免情報の作成"
    ''' <summary>
    ''' 社会福祉法人等による利用者負担軽減の初期値を作成して減免情報一覧に加え、その一覧を返す
    ''' </summary>
    ''' <param name="basic">基本情報</param>
    ''' <param name="imprisonedPersonDetails">特定入所者介護サービス費の明細（ない場合Nothing）</param>
    ''' <remarks>
    ''' 事業所が軽減対象としているサービス種類の集計情報ごとに、利用者の提供月の軽減率で作成する。
    ''' 既に減免情報のあるサービス種類はそのままとする。利用者に提供月の軽減がなければ作成しない。
    ''' </remarks>
    Public Function CreateReduction(ByVal basic As BasicInfo, ByVal imprisonedPersonDetails As IList) As IList Implements ITotalInfoInvoice.CreateReduction
        ' Without an owner there is no total or reduction list to work on, so a new empty list is
        ' returned.
        If owner Is Nothing Then
            Return New ArrayList
        End If
        Dim reductionInvoice As IReductionInfoInvoice = owner.GetReductionInfoInvoice()
        ' The user's reduction is looked up for the service month; Nothing means the user has no
        ' reduction for that month.
        Dim userReduction As UserSocialWelfareReduction = basic.GetUser().GetUserSocialWelfareReduction(basic.GetServiceYmm())
        ' When the user has no reduction for the month, the existing reductions are returned
        ' unchanged.
        If userReduction Is Nothing Then
            Return reductionInvoice.GetReductionList()
        End If
        Dim reductionServices As IList = basic.GetOffice().GetSocialWelfareReductionServices(basic.GetServiceYmm(), basic.GetStyleNo())
        For Each total As TotalInfo In owner.GetTotalList()
            Dim kind As String = total.GetServiceKindCode()
            ' A kind that already has reduction info is skipped, so its values are kept and no
            ' second entry is built for it.
            If reductionInvoice.GetReduction(kind) IsNot Nothing Then
                Continue For
            End If
            Dim offered As Boolean = False
            ' A total is used only when the office's reduction services for this month and style
            ' include its kind code.
            For Each service As OfficeService In reductionServices
                If service.GetServiceKindCode().Equals(kind) Then
                    offered = True
                    Exit For
                End If
            Next
            If Not offered Then
                Continue For
            End If

            Dim rate As Integer = userReduction.GetReductionRate()
            Dim userWeighted As Long = total.GetInsuranceUserWeightedAmount()
            ' The reduction base is the user's insurance burden plus every public-expense own
            ' burden on the total.
            For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
                userWeighted += total.GetPublicExpenseUserWeightedAmount(no)
            Next
            Dim specificWeighted As Long = 0
            If imprisonedPersonDetails IsNot Nothing Then
                For Each detail As SpecificImprisonedPersonDetail In imprisonedPersonDetails
                    ' A detail belongs to this kind if its kind code matches or its service item
                    ' code starts with the kind code.
                    If kind.Equals(detail.GetServiceKindCode()) OrElse detail.GetServiceItemCode().StartsWith(kind) Then
                        specificWeighted += detail.GetUserWeightedAmount()
                    End If
                Next
            End If

            Dim reduction As New ReductionInfo
            reduction.SetServiceKindCode(kind)
            reduction.SetClaimInsuranceNo(userReduction.GetClaimInsuranceNo())
            reduction.SetReductionRate(rate)
            reduction.SetUserWeightedTotal(userWeighted)
            reduction.SetFoodCostUserWeightedTotal(total.GetFoodCostUserWeightedTotal())
            reduction.SetSpecificUserWeightedTotal(specificWeighted)
            ' Three amounts are reduced at the same rate, and each is rounded down on its own.
            reduction.SetAmountReduction(ToReduction(userWeighted, rate))
            reduction.SetFoodCostAmountReduction(ToReduction(total.GetFoodCostUserWeightedTotal(), rate))
            reduction.SetSpecificAmountReduction(ToReduction(specificWeighted, rate))
            ' Only the main burden gets an after-reduction figure. Food cost and specific amounts
            ' store just their totals and reductions.
            reduction.SetUserWeightedAmountAfterReduces(userWeighted - reduction.GetAmountReduction())
            reductionInvoice.AddReduction(reduction)
        Next
        Return reductionInvoice.GetReductionList()
    End Function

    ''' <summary>
    ''' 軽減額（額×軽減率（千分率）、円未満切捨）を求める
    ''' </summary>
    ''' <remarks>例：12,345円×25.5％＝3,147.975円 → 3,147円</remarks>
    Private Shared Function ToReduction(ByVal amount As Long, ByVal rate As Integer) As Long
        ' rate is per thousand. Example: 10,000 yen at 250 gives floor(2,500) = 2,500 yen.
        Return CLng(Math.Floor(amount * rate / 1000))
    End Function
#End Region

End Class
