' Fetches an EnterpriseService entry, not a CareService, from the ServiceMaster singleton, keyed
' by service kind, item, month and insurance number.
Namespace Solratra.Zalvaria.Jigyosyo.Print
Public Class DetailSO
    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal insuranceNo As String) As Business.Master.TO.EnterpriseService
        Return Business.Master.ServiceMaster.GetInstance().GetEnterpriseService(serviceKindCode, serviceItemCode, yyyymm, insuranceNo)
    End Function
End Class
End Namespace
