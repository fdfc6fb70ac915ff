Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Util

''' <summary>
''' 社会福祉法人等による利用者負担軽減額情報クラス（T3RED01 の１行、サービス種類ごと）
''' </summary>
''' <remarks>軽減率は千分率（25.0%は250）で保持する。</remarks>
Public Class ReductionInfo

#Region "フィールド"
    ''' <summary>サービス種類コード</summary>
    Private serviceKindCode As String = String.Empty
    ''' <summary>請求先保険者番号</summary>
    Private claimInsuranceNo As String = String.Empty
    ''' <summary>軽減率（千分率）</summary>
    Private reductionRate As Integer = 0
    ''' <summary>受領すべき利用者負担の総額</summary>
    Private userWeightedTotal As Long = 0
    ''' <summary>軽減額</summary>
    Private amountReduction As Long = 0
    ''' <summary>軽減後利用者負担額</summary>
    Private userWeightedAmountAfterReduces As Long = 0
    ''' <summary>備考</summary>
    Private remarks As String = String.Empty
    ''' <summary>食費・居住費の利用者負担の総額</summary>
    Private foodCostUserWeightedTotal As Long = 0
    ''' <summary>特定入所者の利用者負担の総額</summary>
    Private specificUserWeightedTotal As Long = 0
    ''' <summary>食費・居住費の軽減額</summary>
    Private foodCostAmountReduction As Long = 0
    ''' <summary>特定入所者の軽減額</summary>
    Private specificAmountReduction As Long = 0
#End Region

#Region "参照メソッド"
    ''' <summary>
    ''' サービス種類コードを返す
    ''' </summary>
    Public Function GetServiceKindCode() As String
        ' This code is the key ReductionInfoInvoice uses to keep one entry per service kind.
        Return serviceKindCode
    End Function

    ''' <summary>
    ''' 請求先保険者番号を返す
    ''' </summary>
    Public Function GetClaimInsuranceNo() As String
        ' Held for callers only; GetCSVData does not write it.
        Return claimInsuranceNo
    End Function

    ''' <summary>
    ''' 軽減率（千分率）を返す
    ''' </summary>
    Public Function GetReductionRate() As Integer
        Return reductionRate
    End Function

    ''' <summary>
    ''' 受領すべき利用者負担の総額を返す
    ''' </summary>
    Public Function GetUserWeightedTotal() As Long
        Return userWeightedTotal
    End Function

    ''' <summary>
    ''' 軽減額を返す
    ''' </summary>
    Public Function GetAmountReduction() As Long
        Return amountReduction
    End Function

    ''' <summary>
    ''' 軽減後利用者負担額を返す
    ''' </summary>
    Public Function GetUserWeightedAmountAfterReduces() As Long
        Return userWeightedAmountAfterReduces
    End Function

    ''' <summary>
    ''' 備考を返す
    ''' </summary>
    Public Function GetRemarks() As String
        Return remarks
    End Function

    ''' <summary>
    ''' 食費・居住費の利用者負担の総額を返す
    ''' </summary>
    Public Function GetFoodCostUserWeightedTotal() As Long
        Return foodCostUserWeightedTotal
    End Function

    ''' <summary>
    ''' 特定入所者の利用者負担の総額を返す
    ''' </summary>
    Public Function GetSpecificUserWeightedTotal() As Long
        Return specificUserWeightedTotal
    End Function

    ''' <summary>
    ''' 食費・居住費の軽減額を返す
    ''' </summary>
    Public Function GetFoodCostAmountReduction() As Long
        Return foodCostAmountReduction
    End Function

    ''' <summary>
    ''' 特定入所者の軽減額を返す
    ''' </summary>
    Public Function GetSpecificAmountReduction() As Long
        Return specificAmountReduction
    End Function

    ''' <summary>
    ''' レコード種別コード（社会福祉法人軽減額情報）を返す
    ''' </summary>
    Public Function GetRecordKindCode() As String
        ' Fixed code, returned apart from GetCSVData, whose row does not include it.
        Return "12"
    End Function

    ''' <summary>
    ''' 社会福祉法人軽減額情報レコードのCSV項目を返す
    ''' </summary>
    Public Function GetCSVData() As String
        ' Columns in order: service kind, reduction rate, total user burden, reduction amount,
        ' burden after reduction, remarks, with remarks written through ToEndCSV as the final
        ' column. claimInsuranceNo and the four food-cost and specific-resident amounts are not
        ' written to this row.
        Dim sb As New StringBuilder()
        sb.Append(CSVUtil.ToCSV(serviceKindCode))
        ' Amounts use the Zero variant while text uses plain ToCSV; keep each column's variant
        ' when editing the layout.
        sb.Append(CSVUtil.ToCSVZero(reductionRate))
        sb.Append(CSVUtil.ToCSVZero(userWeightedTotal))
        sb.Append(CSVUtil.ToCSVZero(amountReduction))
        sb.Append(CSVUtil.ToCSVZero(userWeightedAmountAfterReduces))
        sb.Append(CSVUtil.ToEndCSV(remarks))
        Return sb.ToString()
    End Function

#End Region

#Region "設定メソッド"
    ''' <summary>
    ''' Changing the code after the object sits in a ReductionInfoInvoice list changes which key
    ''' finds it. A Nothing code makes GetReduction's Equals call throw NullReferenceException when
    ''' that entry is scanned.
    ''' </summary>
    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        Me.serviceKindCode = serviceKindCode
    End Sub

    Public Sub SetClaimInsuranceNo(ByVal claimInsuranceNo As String)
        Me.claimInsuranceNo = claimInsuranceNo
    End Sub

    ''' <summary>
    ''' Stored as given with no range check and written unchanged to the CSV, so 12.5% must be
    ''' passed as 125.
    ''' </summary>
    Public Sub SetReductionRate(ByVal reductionRate As Integer)
        Me.reductionRate = reductionRate
    End Sub

    Public Sub SetUserWeightedTotal(ByVal userWeightedTotal As Long)
        Me.userWeightedTotal = userWeightedTotal
    End Sub

    ''' <summary>
    ''' The total, the reduction and the after-reduction amount are set independently; nothing in
    ''' this class recomputes one from the others or checks that they agree.
    ''' </summary>
    Public Sub SetAmountReduction(ByVal amountReduction As Long)
        Me.amountReduction = amountReduction
    End Sub

    Public Sub SetUserWeightedAmountAfterReduces(ByVal userWeightedAmountAfterReduces As Long)
        Me.userWeightedAmountAfterReduces = userWeightedAmountAfterReduces
    End Sub

    ''' <summary>
    ''' Becomes the last CSV column of the row.
    ''' </summary>
    Public Sub SetRemarks(ByVal remarks As String)
        Me.remarks = remarks
    End Sub

    ''' <summary>
    ''' The food-cost and specific-resident totals and reductions are carried for callers only and
    ''' do not appear in GetCSVData.
    ''' </summary>
    Public Sub SetFoodCostUserWeightedTotal(ByVal foodCostUserWeightedTotal As Long)
        Me.foodCostUserWeightedTotal = foodCostUserWeightedTotal
    End Sub

    Public Sub SetSpecificUserWeightedTotal(ByVal specificUserWeightedTotal As Long)
        Me.specificUserWeightedTotal = specificUserWeightedTotal
    End Sub

    Public Sub SetFoodCostAmountReduction(ByVal foodCostAmountReduction As Long)
        Me.foodCostAmountReduction = foodCostAmountReduction
    End Sub

    Public Sub SetSpecificAmountReduction(ByVal specificAmountReduction As Long)
        Me.specificAmountReduction = specificAmountReduction
    End Sub

#End Region

End Class
