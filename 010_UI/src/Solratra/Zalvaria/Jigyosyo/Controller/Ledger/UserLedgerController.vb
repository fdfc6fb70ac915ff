' Gives the UI layer its user-ledger operations by passing each call to the instance returned by
' GetInstance, so the controller holds no state of its own. Lookups take an insured number and an
' insurance number, or a yyyymm month string for the print lists. Register, modify and remove hand
' the User object over unchanged. Only the untransmitted check goes to ClaimYearInfo rather than
' UserLedger.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO


Namespace Solratra.Zalvaria.Jigyosyo.Controller.Ledger

    Public Class UserLedgerController

        Public Function GetUsers() As IList
            Return UserLedger.GetInstance.GetUsers
        End Function

        Public Function GetUser(ByVal insuredNo As String, ByVal insuranceNo As String) As User
            Return UserLedger.GetInstance.GetUser(insuredNo, insuranceNo)
        End Function

        Public Function GetPrintUsers(ByVal yyyymm As String) As IList
            Return UserLedger.GetInstance.GetPrintUsers(yyyymm)
        End Function

        Public Function GetPrintCompleteUsers(ByVal yyyymm As String) As IList
            Return UserLedger.GetInstance.GetPrintCompleteUsers(yyyymm)
        End Function

        Public Sub RegistUser(ByVal user As User)
            UserLedger.GetInstance.RegistUser(user)
        End Sub

        Public Sub ModifyUser(ByVal user As User)
            UserLedger.GetInstance.ModifyUser(user)
        End Sub

        Public Sub RemoveUser(ByVal user As User)
            UserLedger.GetInstance.RemoveUser(user)
        End Sub

        ''' <summary>
        ''' ClaimYearInfo.HasUntransmissions fills the ByRef message and gives the Boolean result;
        ''' this method passes both back to the caller without changing them.
        ''' </summary>
        Public Function HasUntransmission(ByVal user As User, ByRef message As String) As Boolean
            Return Business.Sender.ClaimYearInfo.GetInstance.HasUntransmissions(user, message)
        End Function

    End Class

End Namespace
