' Removes any old Detail.csv from the Report folder and then has DetailReportWrite write a new
' one. The page total, style invoice list, style number and page counter are passed through to it.
' No preview or print call follows here.
#Region "インポート"

Imports Business.Invoice.TO
Imports Business.Benefit.TO
#End Region

Namespace Print
    Public Class DetailReportPrint
        Inherits PrinterBase

#Region "印刷処理"

        ''' <summary>
        ''' 印刷処理を呼び出します
        ''' </summary>
        ''' <param name="iPageNum"></param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal iSumPage As Integer _
                               , ByVal styleInvoiceList As IList _
                               , ByVal styleNo As String _
                               , ByRef iPageNum As Integer)

            'CSVファイルが存在するなら、削除する
            If System.IO.File.Exists(Application.StartupPath & "\Report\Detail.csv") Then
                ' The old file is deleted first, so a stale file is not left behind from an
                ' earlier run.
                System.IO.File.Delete(Application.StartupPath & "\Report\Detail.csv")
            End If

            'CSVファイルへの出力
            Dim reportWrite As New DetailReportWrite(Application.StartupPath & "\Report", "Detail.csv")
            ' iPageNum is taken ByRef and handed on to CreateCsv along with the page total and
            ' style number.
            reportWrite.CreateCsv(iSumPage, styleInvoiceList, styleNo, iPageNum)

        End Sub

#End Region

    End Class
End Namespace
