' Writes the per-user detail CSV, Detail.csv, under the application's Report folder by handing the
' total page count and style list to DetailSOReportWrite; nothing is printed here.
Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit

Namespace Solratra.Zalvaria.Jigyosyo.Print
Public Class DetailSOReportPrint
    Inherits PrinterBase

    ' 個人の明細のCOM登録はしない
    '(他の帳票を印刷後、処理実行ボタン押下で出力されるCSVファイルのため）


    Public Sub Print(ByVal iSumPage As Integer, ByVal styleInvoiceList As IList)
        ' Removes any Detail.csv left by an earlier run before the writer creates the new one.
        If File.Exists(System.Windows.Forms.Application.StartupPath & "\Report\Detail.csv") Then
            File.Delete(System.Windows.Forms.Application.StartupPath & "\Report\Detail.csv")
        End If

        Dim writer As New DetailSOReportWrite(System.Windows.Forms.Application.StartupPath & "\Report", "Detail.csv")
        writer.CreateCsv(iSumPage, styleInvoiceList)
    End Sub


End Class
End Namespace
