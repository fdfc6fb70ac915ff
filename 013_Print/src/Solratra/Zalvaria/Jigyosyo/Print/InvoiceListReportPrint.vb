' Writes InvoiceList.csv into the Report folder under the startup path, then hands that CSV and
' the InvoiceList.xml layout to the inherited DoReportPrint.
Namespace Solratra.Zalvaria.Jigyosyo.Print

    Public Class InvoiceListReportPrint
        Inherits PrinterBase

        Public Sub New()
        End Sub

        Public Sub Print(ByVal entity As IList)
            Dim reporter As New InvoiceListReportWrite(Application.StartupPath & "\Report", "InvoiceList.csv")
            reporter.CreateCsv(entity)
            '帳票印刷
            DoReportPrint(Application.StartupPath & "\Report\InvoiceList.xml", Application.StartupPath & "\Report\InvoiceList.csv", 1, "l")
        End Sub
    End Class
End Namespace
