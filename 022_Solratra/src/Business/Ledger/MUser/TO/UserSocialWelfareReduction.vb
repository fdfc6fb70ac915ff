' Carries one social-welfare reduction period for a user: start and end months, the insurer number
' the claim goes to, an Integer reduction rate and a reference-column string, all plain fields
' with getters and setters. UserSocialWelfareReductionList keys each record on its start month and
' matches months against both bounds as text.
Namespace Business.Ledger.MUser.TO
    Public Class UserSocialWelfareReduction

        Private startMonth As String = String.Empty '開始月
        Private endMonth As String = String.Empty   '終了月
        Private claimInsuranceNo As String = String.Empty '請求先保険者番号
        Private reductionRate As Integer = 0 '減免率

        Private referenceColumn As String = String.Empty

        ''' <summary>
        ''' Both bounds are required; the other fields start empty or 0.
        ''' </summary>
        Public Sub New(ByVal startMonth As String, ByVal endMonth As String)
            Me.startMonth = startMonth
            Me.endMonth = endMonth
        End Sub

        Public Function GetStartMonth() As String

            Return startMonth
        End Function

        Public Function GetEndMonth() As String
            Return endMonth
        End Function

        Public Function GetClaimInsuranceNo() As String
            Return claimInsuranceNo
        End Function

        Public Function GetReductionRate() As Integer
            Return reductionRate
        End Function

        Public Function GetReferenceColumn() As String
            Return referenceColumn
        End Function

        Public Sub SetStartMonth(ByVal startMonth As String)
            Me.startMonth = startMonth
        End Sub

        Public Sub SetEndMonth(ByVal EndtMonth As String)
            ' The parameter name differs from the field, so no Me is needed.
            endMonth = EndtMonth
        End Sub

        Public Sub SetClaimInsuranceNo(ByVal claimInsuranceNo As String)
            Me.claimInsuranceNo = claimInsuranceNo
        End Sub

        Public Sub SetReductionRate(ByVal reductionRate As Integer)
            Me.reductionRate = reductionRate
        End Sub

        Public Sub SetReferenceColumn(ByVal referenceColumn As String)
            Me.referenceColumn = referenceColumn
        End Sub

    End Class
End Namespace
