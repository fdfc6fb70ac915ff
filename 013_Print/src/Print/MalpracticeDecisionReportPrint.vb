' Prints the malpractice decision report. MalpracticeDecisionReportWrite turns the received data
' into MalpracticeDecision.csv in the Report folder beside the executable. DoReportPrint,
' inherited from PrinterBase, then gets that CSV with the MalpracticeDecision.xml layout.
Imports Business.Reexamination.TO.MalpracticeDecisionDefinition
Imports Util
Imports Business.Reexamination.TO

Namespace Print

    Public Class MalpracticeDecisionReportPrint
        Inherits PrinterBase

#Region "印刷実行"

        ''' <summary>
        ''' 再審査帳票発行処理
        ''' </summary>
        ''' <param name="entity">印刷データ</param>
        Public Sub Print(ByVal entity As ReceiveData)
            Dim writer As New MalpracticeDecisionReportWrite(System.Windows.Forms.Application.StartupPath & _
                                             "\Report", "MalpracticeDecision.csv")

            ' CreateCsv returns False for data with no detail rows, and then no print is started.
            If writer.CreateCsv(entity) Then
                Me.DoReportPrint(System.Windows.Forms.Application.StartupPath & _
                            "\Report\MalpracticeDecision.xml", System.Windows.Forms.Application.StartupPath & _
                            "\Report\MalpracticeDecision.csv", 1, "l")
            End If
        End Sub

#End Region

    End Class

End Namespace
