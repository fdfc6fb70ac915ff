' Produces the invoice list report: InvoiceListReportWrite writes the three input lists to
' InvoiceList.csv in the Report folder under the startup path, then PrinterBase.DoReportPrint
' prints it with the InvoiceList.xml layout.
Option Strict On
Option Explicit On

Imports Business.Sender.TO

Namespace Print
''' <summary>
''' 介護給付費請求額一覧表に関するレポートを出力します。
''' </summary>
Public Class InvoiceListReportPrint
    Inherits PrinterBase

    Public Sub Print(entity As System.Collections.IList, invoiceSevens As IList, invoiceSevenSos As IList)
        Dim csvOutput As InvoiceListReportWrite                     ' CSV出力クラス
        Dim csvFilePath As String               ' CSVファイルパス
        Dim xmlFilePath As String               ' XMLファイルパス

        ' CSVファイル出力
        csvOutput = New InvoiceListReportWrite(System.Windows.Forms.Application.StartupPath & "\Report", "InvoiceList.csv")
        ' The CSV must exist before DoReportPrint reads it, and the path built below must match
        ' the folder and name given to the writer.
        csvOutput.CreateCsv(entity, invoiceSevens, invoiceSevenSos)

        ' XMLファイルパス
        xmlFilePath = System.Windows.Forms.Application.StartupPath & "\Report\InvoiceList.xml"
        ' CSVファイルパス
        csvFilePath = System.Windows.Forms.Application.StartupPath & "\Report\InvoiceList.csv"
        ' レポート出力実行
        MyBase.DoReportPrint(xmlFilePath, csvFilePath, 1, "l")

    End Sub

End Class
End Namespace
