' Prints the change-decision breakdown. PaymentDecisionBreakdownReportWrite builds
' PaymentDecisionBreakdown.csv in the Report folder beside the executable from the received data.
' DoReportPrint is then given that CSV and the PaymentDecisionBreakdown.xml layout.
Imports Business.Reexamination.TO.PaymentBreakdownDefinition
Imports Util
Imports Business.Reexamination.TO

Namespace Print

    Public Class PaymentDecisionBreakdownReportPrint
        Inherits PrinterBase

#Region "印刷実行"

        ''' <summary>
        ''' 再審査帳票発行処理(介護給付費変更決定通知ー内訳書）
        ''' </summary>
        ''' <param name="entity">帳票発行内容</param>
        Public Sub Print(ByVal entity As ReceiveData)
            Dim writer As New PaymentDecisionBreakdownReportWrite(System.Windows.Forms.Application.StartupPath & _
                                             "\Report", "PaymentDecisionBreakdown.csv")

            ' No result of CreateCsv is checked, so the print call follows it directly.
            writer.CreateCsv(entity)
            Me.DoReportPrint(System.Windows.Forms.Application.StartupPath & _
            "\Report\PaymentDecisionBreakdown.xml", System.Windows.Forms.Application.StartupPath & _
            "\Report\PaymentDecisionBreakdown.csv", 1, "l")
        End Sub

#End Region

    End Class

End Namespace
