' Writes the special treatment improvement payment decision breakdown to
' PaymentDecisionBreakdown.csv in the Report folder. It then prints it through DoReportPrint with
' the matching XML layout.
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO.PaymentDecisionBreakdownDefinition
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 処遇改善特別加算支給決定内訳をCSV出力する処理を担います
    ''' </summary>
    Public Class PaymentDecisionBreakdownReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' The result of CreateCsv is ignored, so DoReportPrint always runs after it.
        ''' </summary>
        Public Sub Print(ByVal entity As ReceiveData)
            Dim report As New PaymentDecisionBreakdownReportWrite(Application.StartupPath & "\Report", "PaymentDecisionBreakdown.csv")
            report.CreateCsv(entity)
            'レポートフォーマット定義ファイルからプログラムで組込すレポートにバインドさせるために
            '帳票処理を行う
            Me.DoReportPrint(Application.StartupPath & "\Report\PaymentDecisionBreakdown.xml", _
                Application.StartupPath & "\Report\PaymentDecisionBreakdown.csv", 1, "l")
        End Sub

    End Class

End Namespace
