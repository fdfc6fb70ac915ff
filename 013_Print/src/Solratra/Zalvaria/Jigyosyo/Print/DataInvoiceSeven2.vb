' Supplies data for the invoice (7)(2) detail rows. InvoiceSeven2ReportWrite.GetDetail uses it to
' rebuild a style object from a basic-info record through StyleInvoiceSevenFactory, and to fetch
' each service line's care-service master entry for the month. The identification lookup matches
' DataInvoiceSeven's.
Namespace Solratra.Zalvaria.Jigyosyo.Print
Public Class DataInvoiceSeven2
    Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As Business.ControlMaster.TO.IdentificationNo
        Return Business.ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(styleNo, yyyymm)
    End Function

    Public Function GetStyleInvoiceSeven2(ByVal basic As Business.Benefit.TO.InvoiceSevenBasicInfo2) As Business.Benefit.IStyleInvoiceSeven2
        Return Business.Benefit.StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven2(basic)
    End Function

    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As Business.Master.TO.CareService
        Return Business.Master.ServiceMaster.GetInstance().GetInvoiceCareService(serviceKindCode, serviceItemCode, yyyymm)
    End Function


End Class
End Namespace
