' Writes Detail.csv in the Report folder beside the executable. Any copy left from an earlier run
' is deleted first. The caller's page number, the total page count and the style list are passed
' unchanged to DetailSOReportWrite, which builds the rows.
Imports System
Imports System.Collections
Imports System.IO
Imports Business.Invoice
Imports Business.ControlMaster

Namespace Print
Public Class DetailSOReportPrint
    Inherits PrinterBase

    ''' <summary>
    ''' 介護給付費提供票一覧表No3のレポート出力
    ''' </summary>
    ''' <param name="iPageNum"></param>
    ''' <param name="iSumPage"></param>
    ''' <param name="styleInvoiceList"></param>
    ''' <remarks></remarks>
    Public Sub Print(ByRef iPageNum As Integer, ByVal iSumPage As Integer, ByVal styleInvoiceList As IList)
        'CSVファイルを作成
        If File.Exists(Windows.Forms.Application.StartupPath & "\Report\Detail.csv") Then
            File.Delete(Windows.Forms.Application.StartupPath & "\Report\Detail.csv")
        End If


        ' The folder and file name given here match the path checked and deleted above, so the new
        ' file takes the place of the old one.
        Dim writer As New DetailSOReportWrite(Windows.Forms.Application.StartupPath & _
                                                    "\Report", _
                                                    "Detail.csv")
        writer.CreateCsv(iPageNum, iSumPage, styleInvoiceList)

    End Sub
End Class
End Namespace
