' Produces the Basic2.csv report file in the Report folder under the application's startup path,
' first removing any earlier copy and then passing the page counter and invoice list to
' InvoiceSevenSOReportWrite.
Imports System.Windows.Forms

Namespace Print

Public Class InvoiceSevenSOReportPrint
    Inherits PrinterBase

    Public Sub New(ByVal control As Control)
        MyBase.New(control)
    End Sub

    '------------------------------------------------------------------------------
    'メソッド名：Print メソッド
    '　パラメータ：総ページ数
    '　戻り値　　：
    '------------------------------------------------------------------------------
    Public Sub Print2(ByRef iPageNum As Integer, ByVal iSumPage As Integer, ByVal styleInvoiceList As IList)

        ' Removes a Basic2.csv left from an earlier run before the writer starts.
        If System.IO.File.Exists(Application.StartupPath & "\Report\Basic2.csv") = True Then
            System.IO.File.Delete(Application.StartupPath & "\Report\Basic2.csv")
        End If

        ' CSVファイルの作成
        Dim csvFile As New InvoiceSevenSOReportWrite(Application.StartupPath & "\Report", "Basic2.csv")
        ' iPageNum is passed ByRef, so the page numbers the writer consumes come back to the
        ' caller.
        csvFile.CreateCsv(iPageNum, iSumPage, styleInvoiceList)

    End Sub

End Class
End Namespace
