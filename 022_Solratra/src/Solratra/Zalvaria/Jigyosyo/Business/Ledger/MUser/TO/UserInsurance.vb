Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
''' <summary>
''' One insurance period, identified in UserInsuranceList by its start month.
''' </summary>
Public Class UserInsurance

    ''' <summary>
    ''' These defaults make a new entry cover every month from "200004" on, since under the string
    ''' comparison in UserInsuranceList any six-digit month is at most "999999".
    ''' </summary>
    Private startMonth As String = "200004" '適用開始年月
    Private endMonth As String = "999999" '適用終了年月
    ''' <summary>
    ''' Both amounts start at zero until set; the month lookups do not read them.
    ''' </summary>
    Private benefitRate As Int16 = 0 ' 給付率
    Private baseDailyAmount As Int32 = 0 ' 基準日額

    Public Sub New()
    End Sub

    ''' <summary>
    ''' 適用開始年月
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetStartMonth() As String
        Return startMonth
    End Function
    ''' <summary>
    ''' 給付率
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetBenefitRate() As Int16
        Return benefitRate
    End Function
    ''' <summary>
    ''' 基準日額
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetBaseDailyAmount() As Int32
        Return baseDailyAmount
    End Function
    ''' <summary>
    ''' 適用終了年月
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetEndMonth() As String
        Return endMonth
    End Function
    ''' <summary>
    ''' 適用開始年月
    ''' </summary>
    ''' <param name="startMonth">適用開始年月</param>
    ''' <remarks></remarks>
    Public Sub SetStartMonth(ByVal startMonth As String)
        Me.startMonth = startMonth
    End Sub
    ''' <summary>
    ''' 適用終了年月
    ''' </summary>
    ''' <param name="endMonth">適用終了年月</param>
    ''' <remarks></remarks>
    Public Sub SetEndMonth(ByVal endMonth As String)
        Me.endMonth = endMonth
    End Sub
    ''' <summary>
    ''' 給付率
    ''' </summary>
    ''' <param name="benefitRate">給付率</param>
    ''' <remarks></remarks>
    Public Sub SetBenefitRate(ByVal benefitRate As Int16)
        Me.benefitRate = benefitRate
    End Sub
    ''' <summary>
    ''' 基準日額
    ''' </summary>
    ''' <param name="baseDailyAmount">基準日額</param>
    ''' <remarks></remarks>
    Public Sub SetBaseDailyAmount(ByVal baseDailyAmount As Int32)
        Me.baseDailyAmount = baseDailyAmount
    End Sub
End Class
End Namespace
