' Supplies the choice lists for user-ledger editing: insurances, creation types, support offices,
' care states, public expenses and GetKyufuritsu codes. Each method passes its call to the
' GetInstance object of a master or ledger class. The class has no fields, so each list is exactly
' what that source returns.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.Master

Namespace Solratra.Zalvaria.Jigyosyo.Controller.Ledger

    Public Class UserLedgerDataController

        ''' <summary>
        ''' Despite its name, this method calls GetRecentSingleInsurances, so it returns only the
        ''' recent subset.
        ''' </summary>
        Public Function GetSingleInsurances() As IList
            Return MInsurance.InsuranceLedger.GetInstance.GetRecentSingleInsurances
        End Function

        Public Function GetRecentInsurances() As IList
            Return MInsurance.InsuranceLedger.GetInstance.GetRecentInsurances
        End Function

        Public Function GetCreationTypes() As IList
            Return Business.ControlMaster.CodeNameMaster.GetInstance.GetServicePlanCreationTypes
        End Function

        Public Function GetSupportOffices() As IList
            Return MOffice.OfficeLedger.GetInstance.GetOffices
        End Function

        ''' <summary>
        ''' Reads from OfficeLedger, the same source that GetSupportOffices lists, so an office
        ''' chosen from that list can be looked up here by its number.
        ''' </summary>
        Public Function GetSupportOffice(ByVal officeNo As String) As MOffice.TO.Office
            Return MOffice.OfficeLedger.GetInstance.GetOffice(officeNo)
        End Function

        Public Function GetCareStates() As IList
            Return Business.ControlMaster.CodeNameMaster.GetInstance.GetFrom2104CareStates
        End Function

        ''' <summary>
        ''' Gives the recent public expenses, while GetAllPublicExpenses below gives the full set.
        ''' </summary>
        Public Function GetPublicExpenses() As IList
            Return PublicExpenseMaster.GetInstance.GetAllRecentPublicExpenses
        End Function

        Public Function GetAllPublicExpenses() As IList
            Return PublicExpenseMaster.GetInstance.GetAllPublicExpenses
        End Function

        Public Function GetKyufuritsu() As IList
            Return Business.ControlMaster.CodeNameMaster.GetInstance.GetFromKyufuritsu
        End Function
    End Class

End Namespace
