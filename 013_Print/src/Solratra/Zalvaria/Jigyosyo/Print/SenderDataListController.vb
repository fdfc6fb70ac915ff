' Passes each call straight through to a master or ledger singleton: the logged-in office from
' OfficeLedger, the making-medium code list from CodeNameMaster, identification numbers by style
' and month, and public-expense entries by law number and month. It holds no state of its own.
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice

Namespace Solratra.Zalvaria.Jigyosyo.Print
Public Class SenderDataListController

    ''' <summary>
    ''' ログイン事業所の情報を返します.
    ''' </summary>
    ''' <returns>ログイン事業所TO</returns>
    ''' <remarks></remarks>
    Public Function GetLoginOffice() As Business.Ledger.MOffice.TO.Office
        Return OfficeLedger.GetInstance().GetLoginOffice()
    End Function

    Public Function GetMakingMediums() As IList
        Return CodeNameMaster.GetInstance().GetMakingMediums()
    End Function

    Public Function GetIdentificationNo(ByVal styleNo As String, ByVal serviceMonth As String) As IdentificationNo
        Return IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(styleNo, serviceMonth)
    End Function

    Public Function GetPublicExpense(ByVal lawNo As String, ByVal yyyymm As String) As Business.Master.TO.PublicExpense
        Return Business.Master.PublicExpenseMaster.GetInstance().GetPublicExpense(lawNo, yyyymm)
    End Function

End Class
End Namespace
