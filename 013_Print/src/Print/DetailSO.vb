' Looks up an enterprise-level service record from the service master singleton, keyed by kind
' code, item code, month and insurer number, and adds no logic of its own.
Imports System
Imports Business.Master
Imports Business.ControlMaster.TO
Imports Business.Benefit.TO
Namespace Print
Public Class DetailSO

    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal insuranceNo As String) As Business.Master.TO.EnterpriseService
        Return ServiceMaster.GetInstance.GetEnterpriseService(serviceKindCode, serviceItemCode, yyyymm, insuranceNo)
    End Function

End Class
End Namespace
