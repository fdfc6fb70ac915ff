' Prints the recuperation sheet by first deleting any RecuperationSyotei.csv left in the Report
' folder under the application's startup path, then having RecuperationSyoteiReportWrite create a
' new one there from the total page count and the invoice list. If no new file is written, the
' earlier file is not left behind.
Imports System.IO

Namespace Solratra.Zalvaria.Jigyosyo.Print
Public Class RecuperationSyoteiReportPrint
    Inherits PrinterBase

    ''' <summary>
    ''' コンストラクタ。
    ''' </summary>
    ''' <param name="control"> フォーム状態管理コントロール</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal control As Windows.Forms.Control)
        MyBase.New(control)
    End Sub

    ''' <summary>
    ''' 印刷処理を行う。
    ''' </summary>
    ''' <param name="iSumPage">総ページ数</param>
    ''' <param name="entity">印刷データ</param>
    ''' <remarks></remarks>
    Public Sub Print(ByVal iSumPage As Integer, ByVal entity As IList)
        '前回作成されたCSVが存在してれば、それを削除する
        If File.Exists(Application.StartupPath & "\Report\RecuperationSyotei.csv") Then
            File.Delete(Application.StartupPath & "\Report\RecuperationSyotei.csv")
        End If

        'CSV作成
        Dim writeCsv As RecuperationSyoteiReportWrite = New RecuperationSyoteiReportWrite( _
            Application.StartupPath & "\Report", "RecuperationSyotei.csv")
        writeCsv.CreateCsv(iSumPage, entity)
    End Sub
End Class
End Namespace
