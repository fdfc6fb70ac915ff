Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
    ''' <summary>
    ''' This holds one reduction period, with start and end months inclusive.
    ''' UserSocialWelfareReductionList keys each record by its start month alone.
    ''' </summary>
    Public Class UserSocialWelfareReduction
        ''' <summary>
        ''' 期間開始月
        ''' </summary>
        ''' <remarks></remarks>
        Private startMonth As String = String.Empty
        ''' <summary>
        ''' 期間終了月
        ''' </summary>
        ''' <remarks></remarks>
        Private endMonth As String = String.Empty

        ''' <summary>
        ''' 給付管理対象請求保険番号
        ''' </summary>
        ''' <remarks></remarks>
        Private claimInsuranceNo As String = String.Empty

        ''' <summary>
        ''' 減免率
        ''' </summary>
        ''' <remarks></remarks>
        Private reductionRate As Integer = 0

        ''' <summary>
        ''' 参照列
        ''' </summary>
        ''' <remarks></remarks>
        Private referenceColumn As String = String.Empty

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="startMonth">期間開始月</param>
        ''' <param name="endMonth">期間終了月</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal startMonth As String, ByVal endMonth As String)
            ' The other fields start as an empty string or zero until they are set.
            Me.startMonth = startMonth
            Me.endMonth = endMonth
        End Sub

        ''' <summary>
        ''' 期間開始月を返します。
        ''' </summary>
        ''' <returns>期間開始月</returns>
        ''' <remarks></remarks>
        Public Function GetStartMonth() As String
            Return startMonth
        End Function

        ''' <summary>
        ''' 期間終了月を返します。
        ''' </summary>
        ''' <returns>期間終了月</returns>
        ''' <remarks></remarks>
        Public Function GetEndMonth() As String
            Return endMonth
        End Function

        ''' <summary>
        ''' 給付管理対象請求保険番号を返します。
        ''' </summary>
        ''' <returns>給付管理対象請求保険番号</returns>
        ''' <remarks></remarks>
        Public Function GetClaimInsuranceNo() As String
            Return claimInsuranceNo
        End Function

        ''' <summary>
        ''' 減免率を返します。
        ''' </summary>
        ''' <returns>減免率</returns>
        ''' <remarks></remarks>
        Public Function GetReductionRate() As Integer
            Return reductionRate
        End Function

        ''' <summary>
        ''' 参照列を返します。
        ''' </summary>
        ''' <returns>参照列</returns>
        ''' <remarks></remarks>
        Public Function GetReferenceColumn() As String
            Return referenceColumn
        End Function


        ''' <summary>
        ''' 期間開始月を設定します。
        ''' </summary>
        ''' <param name="startMonth">期間開始月</param>
        ''' <remarks></remarks>
        Public Sub SetStartMonth(ByVal startMonth As String)
            ' Changing the start month of a record already held in UserSocialWelfareReductionList
            ' leaves it stored under the old key. Later Modify or Remove calls build the new key
            ' and do not reach it.
            Me.startMonth = startMonth
        End Sub

        ''' <summary>
        ''' 期間終了月を設定します。
        ''' </summary>
        ''' <param name="EndtMonth">期間終了月</param>
        ''' <remarks></remarks>
        Public Sub SetEndMonth(ByVal EndtMonth As String)
            ' With an empty end month, GetuserSocialWelfareReduction never selects this record.
            Me.endMonth = EndtMonth
        End Sub

        ''' <summary>
        ''' 給付管理対象請求保険番号を設定します。
        ''' </summary>
        ''' <param name="claimInsuranceNo">給付管理対象請求保険番号</param>
        ''' <remarks></remarks>
        Public Sub SetClaimInsuranceNo(ByVal claimInsuranceNo As String)
            Me.claimInsuranceNo = claimInsuranceNo
        End Sub

        ''' <summary>
        ''' 減免率を設定します。
        ''' </summary>
        ''' <param name="reductionRate">減免率</param>
        ''' <remarks></remarks>
        Public Sub SetReductionRate(ByVal reductionRate As Integer)
            ' The rate is stored as given, with no range check.
            Me.reductionRate = reductionRate
        End Sub

        ''' <summary>
        ''' 参照列を設定します。
        ''' </summary>
        ''' <param name="referenceColumn">参照列</param>
        ''' <remarks></remarks>
        Public Sub SetReferenceColumn(ByVal referenceColumn As String)
            ' The value is stored as given, with no check.
            Me.referenceColumn = referenceColumn
        End Sub
    End Class
End Namespace
