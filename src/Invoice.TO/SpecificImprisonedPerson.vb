Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Util

''' <summary>
''' 特定入所者介護サービス費の合計クラス
''' </summary>
''' <remarks>明細の合計（CalcImprisonedPersonで算出）と、画面で入力する公費の本人負担月額を保持する。</remarks>
Public Class SpecificImprisonedPerson

#Region "フィールド"
    ''' <summary>費用額合計</summary>
    Private costAmountTotal As Long = 0
    ''' <summary>保険分請求額合計</summary>
    Private insuranceAmountClaimedTotal As Long = 0
    ''' <summary>利用者負担額合計</summary>
    Private userWeightedAmountTotal As Long = 0
    ''' <summary>公費（1～3）の負担額合計</summary>
    Private publicExpenseLoadAmountTotal(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費（1～3）の請求額</summary>
    Private publicExpenseAmountClaimed(DetailInfo.PublicExpenseMaxCount) As Long
    ''' <summary>公費（1～3）の本人負担月額</summary>
    Private personLoadMonthlySum(DetailInfo.PublicExpenseMaxCount) As Long
#End Region

#Region "参照メソッド"
    ''' <summary>
    ''' 費用額合計を返す
    ''' </summary>
    Public Function GetCostAmountTotal() As Long
        Return costAmountTotal
    End Function

    ''' <summary>
    ''' 保険分請求額合計を返す
    ''' </summary>
    Public Function GetInsuranceAmountClaimedTotal() As Long
        Return insuranceAmountClaimedTotal
    End Function

    ''' <summary>
    ''' 利用者負担額合計を返す
    ''' </summary>
    Public Function GetUserWeightedAmountTotal() As Long
        Return userWeightedAmountTotal
    End Function

    ''' <summary>
    ''' 公費（1～3）の負担額合計を返す
    ''' </summary>
    Public Function GetPublicExpenseLoadAmountTotal(ByVal no As Short) As Long
        ' Slots run from 1 to PublicExpenseMaxCount. Each array has an unused slot 0, and
        ' out-of-range indexes throw.
        Return publicExpenseLoadAmountTotal(no)
    End Function

    ''' <summary>
    ''' 公費（1～3）の請求額を返す
    ''' </summary>
    Public Function GetPublicExpenseAmountClaimed(ByVal no As Short) As Long
        Return publicExpenseAmountClaimed(no)
    End Function

    ''' <summary>
    ''' 公費（1～3）の本人負担月額を返す
    ''' </summary>
    Public Function GetPersonLoadMonthlySum(ByVal no As Short) As Long
        Return personLoadMonthlySum(no)
    End Function

    ''' <summary>
    ''' 最後の明細行のCSV項目を返す（明細の項目に合計欄を付ける）
    ''' </summary>
    Public Function GetCSVData(ByVal detail As SpecificImprisonedPersonDetail) As String
        ' The last row is the detail's item columns from GetCSVFields followed by the totals:
        ' cost, insurance claimed, three columns per public slot, then user burden, giving 2 + 3×3
        ' + 1 = 12 total columns when PublicExpenseMaxCount is 3.
        Dim sb As New StringBuilder()
        sb.Append(detail.GetCSVFields())
        sb.Append(CSVUtil.ToCSVZero(costAmountTotal))
        sb.Append(CSVUtil.ToCSVZero(insuranceAmountClaimedTotal))
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            ' Within each slot the order is load total, claimed amount, then monthly personal
            ' burden, so columns are interleaved by slot rather than grouped by kind.
            sb.Append(CSVUtil.ToCSVSpace(publicExpenseLoadAmountTotal(no)))
            sb.Append(CSVUtil.ToCSVSpace(publicExpenseAmountClaimed(no)))
            sb.Append(CSVUtil.ToCSVSpace(personLoadMonthlySum(no)))
        Next
        ' The user burden total is the final column and uses the closing variant.
        sb.Append(CSVUtil.ToEndCSVZero(userWeightedAmountTotal))
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' 最後以外の明細行に付ける空の合計欄（12項目）を返す
    ''' </summary>
    Friend Shared Function GetBlankTotalCSV() As String
        ' Emits a fixed 11 + 1 = 12 blank columns, which equals the total columns of GetCSVData
        ' only while PublicExpenseMaxCount is 3, so both must change together. It is Shared, so
        ' detail rows can pad without a totals instance.
        Dim sb As New StringBuilder()
        For index As Integer = 1 To 11
            sb.Append(CSVUtil.ToCSV(String.Empty))
        Next
        sb.Append(CSVUtil.ToEndCSV(String.Empty))
        Return sb.ToString()
    End Function

#End Region

#Region "設定メソッド"
    ''' <summary>
    ''' Totals are stored as given and nothing here sums the details, so they must be set again
    ''' after any detail changes.
    ''' </summary>
    Public Sub SetCostAmountTotal(ByVal costAmountTotal As Long)
        Me.costAmountTotal = costAmountTotal
    End Sub

    Public Sub SetInsuranceAmountClaimedTotal(ByVal insuranceAmountClaimedTotal As Long)
        Me.insuranceAmountClaimedTotal = insuranceAmountClaimedTotal
    End Sub

    Public Sub SetUserWeightedAmountTotal(ByVal userWeightedAmountTotal As Long)
        Me.userWeightedAmountTotal = userWeightedAmountTotal
    End Sub

    Public Sub SetPublicExpenseLoadAmountTotal(ByVal value As Long, ByVal no As Short)
        publicExpenseLoadAmountTotal(no) = value
    End Sub

    Public Sub SetPublicExpenseAmountClaimed(ByVal value As Long, ByVal no As Short)
        publicExpenseAmountClaimed(no) = value
    End Sub

    ''' <summary>
    ''' Written in CSV right after the claimed amount of the same slot.
    ''' </summary>
    Public Sub SetPersonLoadMonthlySum(ByVal value As Long, ByVal no As Short)
        personLoadMonthlySum(no) = value
    End Sub

#End Region

End Class
