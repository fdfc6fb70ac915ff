' Hands the sender invoice entity to InvoiceInfoReportWrite.CreateCsv for InvoiceInfo.csv, then
' passes that CSV and the InvoiceInfo.xml layout to DoReportPrint.
Namespace Print
Public Class InvoiceInfoReportPrint
    Inherits PrinterBase

    Public Sub Print(ByVal entity As Business.Sender.ISenderInvoiceInfo)

        Dim obj As New InvoiceInfoReportWrite(Application.StartupPath & "\Report", "InvoiceInfo.csv")
        obj.CreateCsv(entity)
        DoReportPrint(Application.StartupPath & "\Report\InvoiceInfo.xml", _
            Application.StartupPath & "\Report\InvoiceInfo.csv", 1, "l")

    End Sub

End Class
End Namespace
