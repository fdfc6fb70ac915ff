Imports System.Windows.Forms
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO

Namespace Solratra.Zalvaria.Jigyosyo.Print
    Public Class InsuranceReportPrint
        Inherits PrinterBase

        Public Sub Print(ByVal subjectYears As String, ByVal hokensya As Insurance)
            Dim sp As New InsuranceReportWrite(Application.StartupPath + "\Report", "Insurance.csv")
            ' Print does not check the result of CreateCsv before printing.
            sp.CreateCsv(subjectYears, hokensya)
            ' This CSV path must match the folder and file name passed to InsuranceReportWrite
            ' above.
            DoReportPrint(Application.StartupPath + "\Report\Insurance.xml", Application.StartupPath + "\Report\Insurance.csv", 1, "l")
        End Sub
    End Class
End Namespace
