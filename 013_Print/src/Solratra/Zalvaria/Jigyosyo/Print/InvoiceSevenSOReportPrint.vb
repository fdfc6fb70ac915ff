' Produces the second invoice report by deleting any earlier Report\Basic2.csv under the
' application start folder and having InvoiceSevenSOReportWrite write a new one from the page
' total and invoice list.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Solratra.Zalvaria.Jigyosyo.Print
Public Class InvoiceSevenSOReportPrint
    Inherits PrinterBase

    Public Sub New(ByVal control As System.Windows.Forms.Control)
        MyBase.New(control)
    End Sub

    Public Sub Print2(ByVal iSumPage As Integer, ByVal styleInvoiceList As IList)
        ' The delete runs before the writer is built on that same folder and name.
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\Report\Basic2.csv") Then
            System.IO.File.Delete(System.Windows.Forms.Application.StartupPath & "\Report\Basic2.csv")
        End If
        Dim csvwrite As InvoiceSevenSOReportWrite = New InvoiceSevenSOReportWrite(System.Windows.Forms.Application.StartupPath & "\Report", "Basic2.csv")

        csvwrite.CreateCsv(iSumPage, styleInvoiceList)

    End Sub
End Class
End Namespace
