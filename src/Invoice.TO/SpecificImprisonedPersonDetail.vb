Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

''' <summary>
''' 特定入所者介護サービス費（食費・居住費）の明細クラス
''' </summary>
Public Class SpecificImprisonedPersonDetail
    Implements ICloneable

#Region "フィールド"
    ''' <summary>レコード順番号</summary>
    Private recordSeqNo As Short = 0
    ''' <summary>サービス種類コード</summary>
    Private serviceKindCode As String = String.Empty
    ''' <summary>サービス項目コード</summary>
    Private serviceItemCode As String = String.Empty
    ''' <summary>介護サービス</summary>
    Private careService As CareService = Nothing
    ''' <summary>費用単価</summary>
    Private costUnitPrice As Integer = 0
    ''' <summary>負担限度額</summary>
    Private amountLoadLimit As Integer = 0
    ''' <summary>日数</summary>
    Private days As Short = 0
    ''' <summary>費用額</summary>
    Private amountCost As Long = 0
    ''' <summary>保険分請求額</summary>
    Private insuranceAmountClaimed As Long = 0
    ''' <summary>利用者負担額</summary>
    Private userWeightedAmount As Long = 0
    ''' <summary>公費（1～3）の日数</summary>
    Private publicExpenseDays(DetailInfo.PublicExpenseMaxCount) As Short
    ''' <summary>公費（1～3）の負担額</summary>
    Private publicExpenseWeightedAmount(DetailInfo.PublicExpenseMaxCount) As Long
#End Region

#Region "参照メソッド"
    ''' <summary>
    ''' レコード順番号を返す
    ''' </summary>
    Public Function GetRecordSeqNo() As Short
        ' Not written to the CSV row, and nothing in this class assigns or renumbers it.
        Return recordSeqNo
    End Function

    ''' <summary>
    ''' サービス種類コードを返す
    ''' </summary>
    Public Function GetServiceKindCode() As String
        Return serviceKindCode
    End Function

    ''' <summary>
    ''' サービス項目コードを返す
    ''' </summary>
    Public Function GetServiceItemCode() As String
        Return serviceItemCode
    End Function

    ''' <summary>
    ''' 介護サービスを返す
    ''' </summary>
    Public Function GetCareService() As CareService
        ' The master reference is not written to the CSV, and Clone does not clone it.
        Return careService
    End Function

    ''' <summary>
    ''' 費用単価を返す
    ''' </summary>
    Public Function GetCostUnitPrice() As Integer
        ' Nothing here derives amountCost, insuranceAmountClaimed or userWeightedAmount from unit
        ' price, limit and days; each is set independently through its setter.
        Return costUnitPrice
    End Function

    ''' <summary>
    ''' 負担限度額を返す
    ''' </summary>
    Public Function GetAmountLoadLimit() As Integer
        Return amountLoadLimit
    End Function

    ''' <summary>
    ''' 日数を返す
    ''' </summary>
    Public Function GetDays() As Short
        Return days
    End Function

    ''' <summary>
    ''' 費用額を返す
    ''' </summary>
    Public Function GetAmountCost() As Long
        Return amountCost
    End Function

    ''' <summary>
    ''' 保険分請求額を返す
    ''' </summary>
    Public Function GetInsuranceAmountClaimed() As Long
        Return insuranceAmountClaimed
    End Function

    ''' <summary>
    ''' 利用者負担額を返す
    ''' </summary>
    Public Function GetUserWeightedAmount() As Long
        Return userWeightedAmount
    End Function

    ''' <summary>
    ''' 公費（1～3）の日数を返す
    ''' </summary>
    Public Function GetPublicExpenseDays(ByVal no As Short) As Short
        ' Valid slots run from 1 to PublicExpenseMaxCount; slot 0 exists but is unused, and larger
        ' indexes throw.
        Return publicExpenseDays(no)
    End Function

    ''' <summary>
    ''' 公費（1～3）の負担額を返す
    ''' </summary>
    Public Function GetPublicExpenseWeightedAmount(ByVal no As Short) As Long
        Return publicExpenseWeightedAmount(no)
    End Function

    ''' <summary>
    ''' 明細行のCSV項目を返す（合計欄は空欄）
    ''' </summary>
    Public Function GetCSVData() As String
        ' For non-final rows, the item columns are followed by SpecificImprisonedPerson's 12 blank
        ' total columns. This matches the column count of the final row built by
        ' SpecificImprisonedPerson.GetCSVData.
        Return GetCSVFields() & SpecificImprisonedPerson.GetBlankTotalCSV()
    End Function

    ''' <summary>
    ''' 明細行の項目をCSV項目で返す（最後もカンマで終わる）
    ''' </summary>
    Friend Function GetCSVFields() As String
        ' Friend so SpecificImprisonedPerson can put the same item columns in front of its totals.
        ' Order: kind code, item code, unit price, burden limit, days, public days 1–3, cost,
        ' insurance claimed, public amounts 1–3, user burden, which makes 14 columns. Slots 1–3
        ' are hard-coded, so a PublicExpenseMaxCount below 3 throws here.
        Dim sb As New StringBuilder()
        sb.Append(CSVUtil.ToCSV(serviceKindCode))
        sb.Append(CSVUtil.ToCSV(serviceItemCode))
        sb.Append(CSVUtil.ToCSVZero(costUnitPrice))
        sb.Append(CSVUtil.ToCSVZero(amountLoadLimit))
        sb.Append(CSVUtil.ToCSVZero(days))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseDays(1)))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseDays(2)))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseDays(3)))
        sb.Append(CSVUtil.ToCSVZero(amountCost))
        sb.Append(CSVUtil.ToCSVZero(insuranceAmountClaimed))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseWeightedAmount(1)))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseWeightedAmount(2)))
        sb.Append(CSVUtil.ToCSVSpace(publicExpenseWeightedAmount(3)))
        sb.Append(CSVUtil.ToCSVZero(userWeightedAmount))
        Return sb.ToString()
    End Function

#End Region

#Region "設定メソッド"
    ''' <summary>
    ''' Caller-assigned; no collection in this code renumbers it.
    ''' </summary>
    Public Sub SetRecordSeqNo(ByVal recordSeqNo As Short)
        Me.recordSeqNo = recordSeqNo
    End Sub

    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        Me.serviceKindCode = serviceKindCode
    End Sub

    Public Sub SetServiceItemCode(ByVal serviceItemCode As String)
        Me.serviceItemCode = serviceItemCode
    End Sub

    Public Sub SetCareService(ByVal careService As CareService)
        Me.careService = careService
    End Sub

    Public Sub SetCostUnitPrice(ByVal costUnitPrice As Integer)
        Me.costUnitPrice = costUnitPrice
    End Sub

    Public Sub SetAmountLoadLimit(ByVal amountLoadLimit As Integer)
        Me.amountLoadLimit = amountLoadLimit
    End Sub

    ''' <summary>
    ''' A Short with no range check; it is written as given.
    ''' </summary>
    Public Sub SetDays(ByVal days As Short)
        Me.days = days
    End Sub

    Public Sub SetAmountCost(ByVal amountCost As Long)
        Me.amountCost = amountCost
    End Sub

    Public Sub SetInsuranceAmountClaimed(ByVal insuranceAmountClaimed As Long)
        Me.insuranceAmountClaimed = insuranceAmountClaimed
    End Sub

    Public Sub SetUserWeightedAmount(ByVal userWeightedAmount As Long)
        Me.userWeightedAmount = userWeightedAmount
    End Sub

    ''' <summary>
    ''' Value comes first, slot second, and only the array bounds limit the slot.
    ''' </summary>
    Public Sub SetPublicExpenseDays(ByVal value As Short, ByVal no As Short)
        publicExpenseDays(no) = value
    End Sub

    Public Sub SetPublicExpenseWeightedAmount(ByVal value As Long, ByVal no As Short)
        publicExpenseWeightedAmount(no) = value
    End Sub

    ''' <summary>
    ''' クローンを作成する
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone is shallow, so the two arrays would otherwise be shared, and
        ' SetPublicExpenseDays on the copy would change the original. The next two lines give the
        ' copy its own arrays; their elements are value types, so Array.Clone yields independent
        ' values. Strings are immutable, so sharing them is harmless, and careService is not
        ' cloned.
        Dim copy As SpecificImprisonedPersonDetail = DirectCast(Me.MemberwiseClone(), SpecificImprisonedPersonDetail)
        copy.publicExpenseDays = DirectCast(publicExpenseDays.Clone(), Short())
        copy.publicExpenseWeightedAmount = DirectCast(publicExpenseWeightedAmount.Clone(), Long())
        Return copy
    End Function

#End Region

End Class
