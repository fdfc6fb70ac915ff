' Wraps a clone of a CareService and exposes its kind code, item code and name. GetServiceCode
' joins kind and item codes with a hyphen, so kind "43" and item "1001" give "43-1001".
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Public Class InvoiceSevenSOConditions
    Private soService As New CareService
    Public Sub New(ByVal soService As CareService)
        Me.soService = soService.Clone()
    End Sub
    Public Function GetServiceKindCode() As String
        Return soService.GetServiceKindCode
    End Function
    Public Function GetServiceItemCode() As String
        Return soService.GetServiceItemCode
    End Function
    Public Function GetServiceCode() As String
        Return soService.GetServiceKindCode + "-" + soService.GetServiceItemCode()
    End Function
    Public Function GetServiceName() As String
        Return soService.GetServiceName
    End Function
End Class
