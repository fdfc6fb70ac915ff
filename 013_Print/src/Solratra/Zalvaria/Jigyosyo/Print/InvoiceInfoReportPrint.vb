' Writes the invoice info CSV under the application's Report folder, then hands the matching XML
' layout and that CSV to the base class report printing with the arguments 1 and "l".
Namespace Solratra.Zalvaria.Jigyosyo.Print
Public Class InvoiceInfoReportPrint
    Inherits PrinterBase

    Public Sub New()
    End Sub

    Public Sub Print(ByVal entity As Business.Sender.ISenderInvoiceInfo)
        Dim writer As InvoiceInfoReportWrite = New InvoiceInfoReportWrite(System.Windows.Forms.Application.StartupPath + "\Report", "InvoiceInfo.csv")
        writer.CreateCsv(entity)
        MyBase.DoReportPrint(System.Windows.Forms.Application.StartupPath + "\Report\InvoiceInfo.xml", System.Windows.Forms.Application.StartupPath + "\Report\InvoiceInfo.csv", 1, "l")
    End Sub


End Class
End Namespace
