' Looks up the identification-number record for a style number and month through the
' IdentificationNoMaster singleton, for the invoice writers' H1 rows.
Namespace Solratra.Zalvaria.Jigyosyo.Print
Public Class DataInvoiceSeven
    Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As Business.ControlMaster.TO.IdentificationNo
        Return Business.ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(styleNo, yyyymm)
    End Function
End Class
End Namespace
