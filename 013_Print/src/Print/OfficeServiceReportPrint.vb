' Prints the office service ledger for one office. OfficeServiceReportWrite writes
' OfficeService.csv in the Report folder beside the executable from the target year-month text,
' the service list and the office. DoReportPrint then gets that CSV and the OfficeService.xml
' layout.
Namespace Print

    ''' <summary>
    ''' 事業所台帳帳票印刷実行クラス
    ''' </summary>
    Public Class OfficeServiceReportPrint
        Inherits PrinterBase

        Public Sub Print(ByVal subjectYears As String, ByVal entity As IList, ByVal office As Business.Ledger.MOffice.TO.Office)

            Dim writer As New OfficeServiceReportWrite(System.Windows.Forms.Application.StartupPath & _
                "\Report", "OfficeService.csv")

            writer.CreateCsv(subjectYears, entity, office)
            Me.DoReportPrint(System.Windows.Forms.Application.StartupPath & _
                        "\Report\OfficeService.xml", System.Windows.Forms.Application.StartupPath & _
                        "\Report\OfficeService.csv", 1, "l")
        End Sub
    End Class

End Namespace
