' Prints the SO breakdown. PaymentDecisionBreakdownSOReportWrite writes
' PaymentDecisionBreakdownSO.csv in the Report folder beside the executable. DoReportPrint then
' gets that CSV and the PaymentDecisionBreakdownSO.xml layout.
Imports Business.Reexamination.TO.PaymentBreakdownSODefinition
Imports Util
Imports Business.Reexamination.TO

Namespace Print

    Public Class PaymentDecisionBreakdownSOReportPrint
        Inherits PrinterBase

#Region "印刷実行"

        ''' <summary>
        ''' 再審査帳票発行処理(介護給付費変更決定総括通知ー内訳書）
        ''' </summary>
        ''' <param name="entity">帳票発行内容</param>
        Public Sub Print(ByVal entity As ReceiveData)
            Dim writer As New PaymentDecisionBreakdownSOReportWrite(System.Windows.Forms.Application.StartupPath & _
                                             "\Report", "PaymentDecisionBreakdownSO.csv")

            ' CreateCsv is a Sub that adds a header and trailers even with no details, so printing
            ' is not made conditional here.
            writer.CreateCsv(entity)
            Me.DoReportPrint(System.Windows.Forms.Application.StartupPath & _
                        "\Report\PaymentDecisionBreakdownSO.xml", System.Windows.Forms.Application.StartupPath & _
                        "\Report\PaymentDecisionBreakdownSO.csv", 1, "l")
        End Sub

#End Region

    End Class

End Namespace
