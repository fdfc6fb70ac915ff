Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Util

''' <summary>
''' 合計の計算結果の状態（画面は 1:N078、2:N079、3:N180 を表示する）
''' </summary>
Public Enum CalcStatus
    ''' <summary>正常</summary>
    Normal = 0
    ''' <summary>単位数の計算で調整した（区分支給限度を超える単位数を限度額管理対象外に移した）</summary>
    Fusion = 1
    ''' <summary>外部利用型の給付上限単位数を超えた</summary>
    CalcFusion = 2
    ''' <summary>計画単位数がない</summary>
    PlanUnits = 3
End Enum

''' <summary>
''' 請求明細書の集計情報クラス（T3SYU01 の１行、サービス種類ごと）
''' </summary>
''' <remarks>
''' 単位数合計、単位数単価、保険・公費１～３の請求額と負担額、出来高（緊急時施設療養費・特定診療費）の
''' 各金額、限度額管理対象／対象外単位数を保持する。住所地特例の保険者やサテライトで単価の異なる分は
''' 下位の集計情報（GetSubTotalInfoList）に分けて持つ。
''' </remarks>
Public Class TotalInfo
    Implements ICloneable

#Region "フィールド"
    ''' <summary>サービス種類コード</summary>
    Private serviceKindCode As String = String.Empty
    ''' <summary>サービス実日数</summary>
    Private serviceDays As Short = 0
    ''' <summary>計画単位数</summary>
    Private planUnits As Long = 0
    ''' <summary>限度額管理対象単位数</summary>
    Private unitsLimitAmountManagement As Long = 0
    ''' <summary>限度額管理対象外単位数</summary>
    Private unitsLimitAmountManagementOff As Long = 0
    ''' <summary>保険単位数合計</summary>
    Private totalUnitage As Long = 0
    ''' <summary>単位数単価（円の100倍）</summary>
    Private unitPrice As Integer = 0
    ''' <summary>保険請求額</summary>
    Private insuranceAmountClaimed As Long = 0
    ''' <summary>保険利用者負担額</summary>
    Private insuranceUserWeightedAmount As Long = 0
    ''' <summary>保険分出来高（緊急時施設療養費・特定診療費）単位数合計</summary>
    Private insuranceTradingVolumeUnitPrice As Long = 0
    ''' <summary>保険分出来高請求額</summary>
    Private insuranceTradingVolumeAmountClaimed As Long = 0
    ''' <summary>保険分出来高利用者負担額</summary>
    Private insuranceTradingVolumeUserWeightedAmount As Long = 0
    ''' <summary>食事負担額</summary>
    Private foodCostUserWeightedTotal As Long = 0
    ''' <summary>保険対象額</summary>
    Private insuranceTotalMoney As Long = 0
    ''' <summary>公費単位数合計（公費1～3）</summary>
    Private publicExpenseUnitPrice(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費対象額（公費1～3）</summary>
    Private publicExpenseTotalAmount(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費分の限度額給付率（公費1～3）</summary>
    Private publicExpenseLimitBenefitRate(DetailInfo.PublicExpenseMaxCount) As Short
    ''' <summary>公費請求額（公費1～3）</summary>
    Private publicExpenseAmountClaimed(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費本人負担額（公費1～3）</summary>
    Private publicExpenseUserWeightedAmount(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費分出来高単位数合計（公費1～3）</summary>
    Private publicExpenseTradingVolumeUnitPrice(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費分出来高請求額（公費1～3）</summary>
    Private publicExpenseTradingVolumeAmountClaimed(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費分出来高本人負担額（公費1～3）</summary>
    Private publicExpenseTradingVolumeUserWeightedAmount(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費分限度額管理対象単位数（公費1～3）</summary>
    Private publicExpenseUnitsLimitAmountManagement(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費分限度額管理対象外単位数（公費1～3）</summary>
    Private publicExpenseUnitsLimitAmountManagementOff(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>読み込み時の公費の値（公費1～3）</summary>
    Private newPublicExpenseUnitPrice(DetailInfo.PublicExpenseMaxCount) As Long
    Private newPublicExpenseTotalAmount(DetailInfo.PublicExpenseMaxCount) As Long
    Private newPublicExpenseAmountClaimed(DetailInfo.PublicExpenseMaxCount) As Long
    Private newPublicExpenseUserWeightedAmount(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>施設区分ごとの限度額管理対象単位数（キー：施設区分）</summary>
    Private unitsLimitAmountManagementFacilityType As Hashtable = New Hashtable
    ''' <summary>計算結果の状態</summary>
    Private status As CalcStatus = CalcStatus.Normal
    ''' <summary>サテライト単価の明細を含む</summary>
    Private satellite As Boolean = False
    ''' <summary>サービス実日数の入力を要しない</summary>
    Private jitunisu As Boolean = False
    ''' <summary>計画単位数の入力を要しない</summary>
    Private taminaru As Boolean = False
    ''' <summary>画面で変更された</summary>
    Private changeFlag As Boolean = False
    ''' <summary>外部利用型の給付上限単位数</summary>
    Private externalSupplyUpperBound As Long = 0
    ''' <summary>集計パターン（サービス種類マスタ）</summary>
    Private summaryPattern As String = String.Empty
    ''' <summary>下位の集計情報（住所地特例の保険者ごと、その下に単価ごと）</summary>
    Private subTotalInfoList As ArrayList = New ArrayList
#End Region

#Region "参照メソッド"
    ''' <summary>
    ''' レコード種別コード（集計情報）を返す
    ''' </summary>
    Public Function GetRecordKindCode() As String
        ' The record kind is a fixed literal and does not depend on any field.
        Return "10"
    End Function

    ''' <summary>
    ''' サービス種類コードを返す
    ''' </summary>
    Public Function GetServiceKindCode() As String
        Return serviceKindCode
    End Function

    ''' <summary>
    ''' サービス実日数を返す
    ''' </summary>
    Public Function GetServiceDays() As Short
        ' Written to the CSV through ToCSVSpace, unlike the insurance amounts, which use
        ' ToCSVZero.
        Return serviceDays
    End Function

    ''' <summary>
    ''' 計画単位数を返す
    ''' </summary>
    Public Function GetPlanUnits() As Long
        Return planUnits
    End Function

    ''' <summary>
    ''' 限度額管理対象単位数を返す
    ''' </summary>
    Public Function GetUnitsLimitAmountManagement() As Long
        ' Kept separate from unitsLimitAmountManagementOff; the two are set independently and
        ' written as adjacent CSV columns.
        Return unitsLimitAmountManagement
    End Function

    ''' <summary>
    ''' 限度額管理対象外単位数を返す
    ''' </summary>
    Public Function GetUnitsLimitAmountManagementOff() As Long
        Return unitsLimitAmountManagementOff
    End Function

    ''' <summary>
    ''' 保険単位数合計を返す
    ''' </summary>
    Public Function GetTotalUnitage() As Long
        Return totalUnitage
    End Function

    ''' <summary>
    ''' 単位数単価（円の100倍）を返す
    ''' </summary>
    Public Function GetUnitPrice() As Integer
        ' Scaled by 100, so a price of 11.40 yen is held as 1140. The CSV writes this integer
        ' unchanged.
        Return unitPrice
    End Function

    ''' <summary>
    ''' 保険請求額を返す
    ''' </summary>
    Public Function GetInsuranceAmountClaimed() As Long
        Return insuranceAmountClaimed
    End Function

    ''' <summary>
    ''' 保険利用者負担額を返す
    ''' </summary>
    Public Function GetInsuranceUserWeightedAmount() As Long
        Return insuranceUserWeightedAmount
    End Function

    ''' <summary>
    ''' 保険分出来高（緊急時施設療養費・特定診療費）単位数合計を返す
    ''' </summary>
    Public Function GetInsuranceTradingVolumeUnitPrice() As Long
        ' Despite its name, this holds a unit count, per the field comment. It is the first column
        ' of the insurance trading-volume block.
        Return insuranceTradingVolumeUnitPrice
    End Function

    ''' <summary>
    ''' 保険分出来高請求額を返す
    ''' </summary>
    Public Function GetInsuranceTradingVolumeAmountClaimed() As Long
        Return insuranceTradingVolumeAmountClaimed
    End Function

    ''' <summary>
    ''' 保険分出来高利用者負担額を返す
    ''' </summary>
    Public Function GetInsuranceTradingVolumeUserWeightedAmount() As Long
        Return insuranceTradingVolumeUserWeightedAmount
    End Function

    ''' <summary>
    ''' 食事負担額を返す
    ''' </summary>
    Public Function GetFoodCostUserWeightedTotal() As Long
        Return foodCostUserWeightedTotal
    End Function

    ''' <summary>
    ''' 保険対象額を返す
    ''' </summary>
    Public Function GetInsuranceTotalMoney() As Long
        ' Set and read here but not written by GetCSVData.
        Return insuranceTotalMoney
    End Function

    ''' <summary>
    ''' 公費単位数合計（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseUnitPrice(ByVal no As Short) As Long
        ' no must lie between 0 and DetailInfo.PublicExpenseMaxCount, the declared upper bound of
        ' every per-expense array. Other values throw IndexOutOfRangeException. The same holds for
        ' every per-expense getter and setter in this class.
        Return publicExpenseUnitPrice(no)
    End Function

    ''' <summary>
    ''' 公費対象額（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseTotalAmount(ByVal no As Short) As Long
        Return publicExpenseTotalAmount(no)
    End Function

    ''' <summary>
    ''' 公費分の限度額給付率（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseLimitBenefitRate(ByVal no As Short) As Short
        Return publicExpenseLimitBenefitRate(no)
    End Function

    ''' <summary>
    ''' 公費請求額（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseAmountClaimed(ByVal no As Short) As Long
        Return publicExpenseAmountClaimed(no)
    End Function

    ''' <summary>
    ''' 公費本人負担額（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseUserWeightedAmount(ByVal no As Short) As Long
        Return publicExpenseUserWeightedAmount(no)
    End Function

    ''' <summary>
    ''' 公費分出来高単位数合計（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseTradingVolumeUnitPrice(ByVal no As Short) As Long
        Return publicExpenseTradingVolumeUnitPrice(no)
    End Function

    ''' <summary>
    ''' 公費分出来高請求額（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseTradingVolumeAmountClaimed(ByVal no As Short) As Long
        Return publicExpenseTradingVolumeAmountClaimed(no)
    End Function

    ''' <summary>
    ''' 公費分出来高本人負担額（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseTradingVolumeUserWeightedAmount(ByVal no As Short) As Long
        Return publicExpenseTradingVolumeUserWeightedAmount(no)
    End Function

    ''' <summary>
    ''' 公費分限度額管理対象単位数（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseUnitsLimitAmountManagement(ByVal no As Short) As Long
        Return publicExpenseUnitsLimitAmountManagement(no)
    End Function

    ''' <summary>
    ''' 公費分限度額管理対象外単位数（公費1～3）を返す
    ''' </summary>
    Public Function GetPublicExpenseUnitsLimitAmountManagementOff(ByVal no As Short) As Long
        Return publicExpenseUnitsLimitAmountManagementOff(no)
    End Function

    ''' <summary>
    ''' 施設区分の限度額管理対象単位数を返す（該当がなければ0）
    ''' </summary>
    Public Function GetUnitsLimitAmountManagementFacilityType(ByVal facilityType As String) As Long
        ' ContainsKey is checked first so that a facility type never set yields 0. Keys match as
        ' exact strings, and a Nothing key makes Hashtable throw ArgumentNullException.
        If unitsLimitAmountManagementFacilityType.ContainsKey(facilityType) Then
            Return CLng(unitsLimitAmountManagementFacilityType(facilityType))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' 計算結果の状態（CalcStatus の値）を返す
    ''' </summary>
    Public Function GetCalcStatus() As Integer
        ' The enum is widened to Integer, so callers compare the result against CalcStatus members
        ' converted to Integer.
        Return status
    End Function

    ''' <summary>
    ''' サテライト単価の明細を含む場合Trueを返す
    ''' </summary>
    Public Function GetSatellite() As Boolean
        Return satellite
    End Function

    ''' <summary>
    ''' サービス実日数の入力を要しない場合Trueを返す
    ''' </summary>
    Public Function GetJitunisu() As Boolean
        ' No setter in this class changes this flag, so it stays at its initial False unless
        ' changed elsewhere.
        Return jitunisu
    End Function

    ''' <summary>
    ''' 計画単位数の入力を要しない場合Trueを返す
    ''' </summary>
    Public Function GetTaminaru() As Boolean
        Return taminaru
    End Function

    ''' <summary>
    ''' 外部利用型の給付上限単位数を返す
    ''' </summary>
    Public Function GetExternalSupplyUpperBound() As Long
        Return externalSupplyUpperBound
    End Function

    ''' <summary>
    ''' 下位の集計情報リストを返す
    ''' </summary>
    Public Function GetSubTotalInfoList() As IList
        ' The live list is returned, not a copy. Adding to it through the returned IList changes
        ' this object, and Clone casts every element to TotalInfo.
        Return subTotalInfoList
    End Function

    ''' <summary>
    ''' 集計情報レコードのCSV項目を返す
    ''' </summary>
    ''' <param name="identificationNo">交換情報識別番号または様式番号</param>
    Public Function GetCSVData(ByVal identificationNo As String) As String
        ' Only this object's own fields are written; sub-totals are not included. The column order
        ' is kind code, days, plan units, the two management counts, total units, unit price, the
        ' insurance claim and user amount, each public expense's triple, the insurance
        ' trading-volume triple, each public expense's trading-volume triple, and finally food.
        ' With three public expenses that makes 31 fields.
        Dim sb As New StringBuilder()
        ' The service kind code is the only string column and goes through the plain ToCSV helper.
        sb.Append(CSVUtil.ToCSV(serviceKindCode))
        sb.Append(CSVUtil.ToCSVSpace(serviceDays))
        sb.Append(CSVUtil.ToCSVSpace(planUnits))
        ' The insurance block uses ToCSVZero while the public and trading-volume columns use
        ' ToCSVSpace, so the two groups can render a zero differently. A moved field should keep
        ' its helper.
        sb.Append(CSVUtil.ToCSVZero(unitsLimitAmountManagement))
        sb.Append(CSVUtil.ToCSVZero(unitsLimitAmountManagementOff))
        sb.Append(CSVUtil.ToCSVZero(totalUnitage))
        sb.Append(CSVUtil.ToCSVZero(unitPrice))
        sb.Append(CSVUtil.ToCSVZero(insuranceAmountClaimed))
        sb.Append(CSVUtil.ToCSVZero(insuranceUserWeightedAmount))
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            ' The triples go in public expense order 1 onward: units, claimed amount, person
            ' amount.
            sb.Append(CSVUtil.ToCSVSpace(publicExpenseUnitPrice(no)))
            sb.Append(CSVUtil.ToCSVSpace(publicExpenseAmountClaimed(no)))
            sb.Append(CSVUtil.ToCSVSpace(publicExpenseUserWeightedAmount(no)))
        Next
        ' The insurance trading-volume triple comes after all public expense triples, not right
        ' after the insurance amounts.
        sb.Append(CSVUtil.ToCSVSpace(insuranceTradingVolumeUnitPrice))
        sb.Append(CSVUtil.ToCSVSpace(insuranceTradingVolumeAmountClaimed))
        sb.Append(CSVUtil.ToCSVSpace(insuranceTradingVolumeUserWeightedAmount))
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            ' Same per-expense order as the first loop, now for trading-volume units, claim and
            ' person amount.
            sb.Append(CSVUtil.ToCSVSpace(publicExpenseTradingVolumeUnitPrice(no)))
            sb.Append(CSVUtil.ToCSVSpace(publicExpenseTradingVolumeAmountClaimed(no)))
            sb.Append(CSVUtil.ToCSVSpace(publicExpenseTradingVolumeUserWeightedAmount(no)))
        Next
        ' Food is the last column and the only one through ToEndCSVSpace. A column added after it
        ' would need that call moved to the new last field.
        sb.Append(CSVUtil.ToEndCSVSpace(foodCostUserWeightedTotal))
        Return sb.ToString()
    End Function
#End Region

#Region "設定メソッド"
    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        Me.serviceKindCode = serviceKindCode
    End Sub

    Public Sub SetServiceDays(ByVal serviceDays As Short)
        ' Stored unchecked; GetCSVData writes whatever was set.
        Me.serviceDays = serviceDays
    End Sub

    Public Sub SetPlanUnits(ByVal planUnits As Long)
        Me.planUnits = planUnits
    End Sub

    Public Sub SetUnitsLimitAmountManagement(ByVal unitsLimitAmountManagement As Long)
        ' Setters only store values; no other field, such as the total units or the status, is
        ' adjusted to match.
        Me.unitsLimitAmountManagement = unitsLimitAmountManagement
    End Sub

    Public Sub SetUnitsLimitAmountManagementOff(ByVal unitsLimitAmountManagementOff As Long)
        Me.unitsLimitAmountManagementOff = unitsLimitAmountManagementOff
    End Sub

    Public Sub SetTotalUnitage(ByVal totalUnitage As Long)
        Me.totalUnitage = totalUnitage
    End Sub

    Public Sub SetUnitPrice(ByVal unitPrice As Integer)
        ' The value must already be in the 100-times scale the field comment describes; 10.00 yen
        ' is passed as 1000.
        Me.unitPrice = unitPrice
    End Sub

    Public Sub SetInsuranceAmountClaimed(ByVal insuranceAmountClaimed As Long)
        Me.insuranceAmountClaimed = insuranceAmountClaimed
    End Sub

    Public Sub SetInsuranceUserWeightedAmount(ByVal insuranceUserWeightedAmount As Long)
        Me.insuranceUserWeightedAmount = insuranceUserWeightedAmount
    End Sub

    Public Sub SetInsuranceTradingVolumeUnitPrice(ByVal insuranceTradingVolumeUnitPrice As Long)
        Me.insuranceTradingVolumeUnitPrice = insuranceTradingVolumeUnitPrice
    End Sub

    Public Sub SetInsuranceTradingVolumeAmountClaimed(ByVal insuranceTradingVolumeAmountClaimed As Long)
        Me.insuranceTradingVolumeAmountClaimed = insuranceTradingVolumeAmountClaimed
    End Sub

    Public Sub SetInsuranceTradingVolumeUserWeightedAmount(ByVal insuranceTradingVolumeUserWeightedAmount As Long)
        Me.insuranceTradingVolumeUserWeightedAmount = insuranceTradingVolumeUserWeightedAmount
    End Sub

    Public Sub SetFoodCostUserWeightedTotal(ByVal foodCostUserWeightedTotal As Long)
        Me.foodCostUserWeightedTotal = foodCostUserWeightedTotal
    End Sub

    Public Sub SetInsuranceTotalMoney(ByVal insuranceTotalMoney As Long)
        Me.insuranceTotalMoney = insuranceTotalMoney
    End Sub

    Public Sub SetPublicExpenseUnitPrice(ByVal value As Long, ByVal no As Short)
        ' Same index range as GetPublicExpenseUnitPrice. Index 0 is accepted but never written by
        ' GetCSVData.
        publicExpenseUnitPrice(no) = value
    End Sub

    Public Sub SetPublicExpenseTotalAmount(ByVal value As Long, ByVal no As Short)
        publicExpenseTotalAmount(no) = value
    End Sub

    Public Sub SetPublicExpenseLimitBenefitRate(ByVal value As Short, ByVal no As Short)
        ' Stored per public expense as a Short; this class never uses it in a calculation or the
        ' CSV.
        publicExpenseLimitBenefitRate(no) = value
    End Sub

    Public Sub SetPublicExpenseAmountClaimed(ByVal value As Long, ByVal no As Short)
        publicExpenseAmountClaimed(no) = value
    End Sub

    Public Sub SetPublicExpenseUserWeightedAmount(ByVal value As Long, ByVal no As Short)
        publicExpenseUserWeightedAmount(no) = value
    End Sub

    Public Sub SetPublicExpenseTradingVolumeUnitPrice(ByVal value As Long, ByVal no As Short)
        publicExpenseTradingVolumeUnitPrice(no) = value
    End Sub

    Public Sub SetPublicExpenseTradingVolumeAmountClaimed(ByVal value As Long, ByVal no As Short)
        publicExpenseTradingVolumeAmountClaimed(no) = value
    End Sub

    Public Sub SetPublicExpenseTradingVolumeUserWeightedAmount(ByVal value As Long, ByVal no As Short)
        publicExpenseTradingVolumeUserWeightedAmount(no) = value
    End Sub

    Public Sub SetPublicExpenseUnitsLimitAmountManagement(ByVal value As Long, ByVal no As Short)
        ' Kept per public expense, separate from the insurance-level unitsLimitAmountManagement.
        publicExpenseUnitsLimitAmountManagement(no) = value
    End Sub

    Public Sub SetPublicExpenseUnitsLimitAmountManagementOff(ByVal value As Long, ByVal no As Short)
        publicExpenseUnitsLimitAmountManagementOff(no) = value
    End Sub

    Public Sub SetNewPublicExpenseUnitPrice(ByVal value As Long, ByVal no As Short)
        ' The new* arrays are separate from their counterparts, so setting one leaves
        ' publicExpenseUnitPrice unchanged. Clone copies them as well.
        newPublicExpenseUnitPrice(no) = value
    End Sub

    Public Sub SetNewPublicExpenseTotalAmount(ByVal value As Long, ByVal no As Short)
        newPublicExpenseTotalAmount(no) = value
    End Sub

    Public Sub SetNewPublicExpenseAmountClaimed(ByVal value As Long, ByVal no As Short)
        newPublicExpenseAmountClaimed(no) = value
    End Sub

    Public Sub SetNewPublicExpenseUserWeightedAmount(ByVal value As Long, ByVal no As Short)
        newPublicExpenseUserWeightedAmount(no) = value
    End Sub

    Public Sub SetUnitsLimitAmountManagementFacilityType(ByVal facilityType As String, ByVal units As Long)
        ' Indexer assignment adds the key or overwrites it. A second call with the same facility
        ' type replaces the earlier units instead of adding to them, and a Nothing key throws.
        unitsLimitAmountManagementFacilityType(facilityType) = units
    End Sub

    Public Sub SetCalcStatus(ByVal status As CalcStatus)
        ' The status is stored as given; nothing in this class sets it from a calculation.
        Me.status = status
    End Sub

    Public Sub SetSatellite(ByVal satellite As Boolean)
        Me.satellite = satellite
    End Sub

    Public Sub SetChangeFlag(ByVal changeFlag As Boolean)
        ' Only stored; this class has no getter for it.
        Me.changeFlag = changeFlag
    End Sub

    Public Sub SetExternalSupplyUpperBound(ByVal externalSupplyUpperBound As Long)
        Me.externalSupplyUpperBound = externalSupplyUpperBound
    End Sub

    Public Sub SetSummaryPattern(ByVal summaryPattern As String)
        Me.summaryPattern = summaryPattern
    End Sub

    ''' <summary>
    ''' 下位の集計情報を追加する
    ''' </summary>
    Public Sub AddSubTotalInfo(ByVal total As TotalInfo)
        ' The reference is appended, not a copy. The same object added to two parents is shared
        ' until a parent is cloned.
        subTotalInfoList.Add(total)
    End Sub

    ''' <summary>
    ''' クローンを作成する
    ''' </summary>
    ''' <remarks>公費ごとの配列・下位の集計情報もコピーするので、クローンの変更は元に影響しない</remarks>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone copies value fields and string references, but leaves the arrays, table
        ' and list shared with the original. The following lines replace each of them.
        Dim copy As TotalInfo = DirectCast(Me.MemberwiseClone(), TotalInfo)
        ' Array.Clone returns a new array of the same length. Its elements are value types, so the
        ' copy is fully independent.
        copy.publicExpenseUnitPrice = DirectCast(publicExpenseUnitPrice.Clone(), Long())
        copy.publicExpenseTotalAmount = DirectCast(publicExpenseTotalAmount.Clone(), Long())
        copy.publicExpenseLimitBenefitRate = DirectCast(publicExpenseLimitBenefitRate.Clone(), Short())
        copy.publicExpenseAmountClaimed = DirectCast(publicExpenseAmountClaimed.Clone(), Long())
        copy.publicExpenseUserWeightedAmount = DirectCast(publicExpenseUserWeightedAmount.Clone(), Long())
        copy.publicExpenseTradingVolumeUnitPrice = DirectCast(publicExpenseTradingVolumeUnitPrice.Clone(), Long())
        copy.publicExpenseTradingVolumeAmountClaimed = DirectCast(publicExpenseTradingVolumeAmountClaimed.Clone(), Long())
        copy.publicExpenseTradingVolumeUserWeightedAmount = DirectCast(publicExpenseTradingVolumeUserWeightedAmount.Clone(), Long())
        copy.publicExpenseUnitsLimitAmountManagement = DirectCast(publicExpenseUnitsLimitAmountManagement.Clone(), Long())
        copy.publicExpenseUnitsLimitAmountManagementOff = DirectCast(publicExpenseUnitsLimitAmountManagementOff.Clone(), Long())
        copy.newPublicExpenseUnitPrice = DirectCast(newPublicExpenseUnitPrice.Clone(), Long())
        copy.newPublicExpenseTotalAmount = DirectCast(newPublicExpenseTotalAmount.Clone(), Long())
        copy.newPublicExpenseAmountClaimed = DirectCast(newPublicExpenseAmountClaimed.Clone(), Long())
        copy.newPublicExpenseUserWeightedAmount = DirectCast(newPublicExpenseUserWeightedAmount.Clone(), Long())
        ' Hashtable.Clone is shallow, but its values are boxed Longs that
        ' SetUnitsLimitAmountManagementFacilityType replaces rather than mutates. Changes to
        ' either table therefore do not reach the other.
        copy.unitsLimitAmountManagementFacilityType = DirectCast(unitsLimitAmountManagementFacilityType.Clone(), Hashtable)
        ' A new list is built rather than cloning the old one, so that each sub-total is cloned
        ' too. The recursion reaches every level of sub-totals.
        copy.subTotalInfoList = New ArrayList
        For Each subTotal As TotalInfo In subTotalInfoList
            ' The For Each casts every element to TotalInfo, so a list holding anything else
            ' throws InvalidCastException here.
            copy.subTotalInfoList.Add(subTotal.Clone())
        Next
        Return copy
    End Function
#End Region

End Class
