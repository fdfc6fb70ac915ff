' Holds one public expense entry for a user: its period, defrayer and beneficiary numbers, benefit
' rate and own burden amount, plus the PublicExpense master record it refers to. The master record
' is not passed in. It is looked up from the PublicExpenseMaster singleton by law number and
' month, first at construction for the start month and again whenever SetPublicExpense is called
' for another month.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

    ''' <summary>
    ''' 利用者公費クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UserPublicExpense

        '公費マスタ
        Private publicExpense As PublicExpense

        '期間開始月
        Private startMonth As String = String.Empty

        '期間終了月
        Private endMonth As String = String.Empty

        '負担者番号
        Private defrayerNo As String = String.Empty

        '対象者番号
        Private beneficiaryNo As String = String.Empty

        '給付率
        Private benefitRate As Short = 0

        '当人負担額
        Private ownBurdenAmount As Integer = 0

        Public Sub New(ByVal lawNo As String, ByVal startMonth As String, ByVal defrayerNo As String)
            Me.startMonth = startMonth
            Me.defrayerNo = defrayerNo
            ' Runs last so the lookup uses the start month just stored. If the lookup yields
            ' Nothing, UserPublicExpenseList's add, modify and remove fail when they read its
            ' priority.
            SetPublicExpense(lawNo, startMonth)
        End Sub

#Region "ゲッター"
        Public Function GetPublicExpense() As PublicExpense
            Return publicExpense
        End Function

        Public Function GetStartMonth() As String
            Return startMonth
        End Function

        Public Function GetEndMonth() As String
            Return endMonth
        End Function

        Public Function GetDefrayerNo() As String
            Return defrayerNo
        End Function

        Public Function GetBeneficiaryNo() As String
            Return beneficiaryNo
        End Function

        Public Function GetBenefitRate() As Short
            Return benefitRate
        End Function

        Public Function GetOwnBurdenAmount() As Integer
            Return ownBurdenAmount
        End Function
#End Region

#Region "セッター"
        Public Sub SetEndMonth(ByVal endMonth As String)
            Me.endMonth = endMonth
        End Sub

        Public Sub SetDefrayerNo(ByVal defrayerNo As String)
            Me.defrayerNo = defrayerNo
        End Sub

        Public Sub SetBeneficiaryNo(ByVal beneficiaryNo As String)
            Me.beneficiaryNo = beneficiaryNo
        End Sub

        Public Sub SetBenefitRate(ByVal benefitRate As Short)
            Me.benefitRate = benefitRate
        End Sub

        Public Sub SetOwnBurdenAmount(ByVal ownBurdenAmount As Integer)
            Me.ownBurdenAmount = ownBurdenAmount
        End Sub

#End Region

        ''' <summary>
        ''' Replaces the master record rather than editing it. UserPublicExpenseList calls this for
        ''' each month it is queried with, but its keys hold the priority read at add time, so a
        ''' record with a different priority leaves the key out of step with the object.
        ''' </summary>
        Friend Sub SetPublicExpense(ByVal lawNo As String, ByVal yyyymm As String)
            Dim publicExpenseMaster As PublicExpenseMaster = PublicExpenseMaster.GetInstance()
            publicExpense = publicExpenseMaster.GetPublicExpense(lawNo, yyyymm)
        End Sub
    End Class
End Namespace
