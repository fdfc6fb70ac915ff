' Prints the SO variant of the malpractice decision report. MalpracticeDecisionSOReportWrite
' writes MalpracticeDecisionSO.csv in the Report folder beside the executable. DoReportPrint gets
' that CSV and the MalpracticeDecisionSO.xml layout only when CreateCsv returns True, that is,
' when at least one detail row exists.
Imports Business.Reexamination.TO.MalpracticeDecisionSODefinition
Imports Util
Imports Business.Reexamination.TO
Imports Business

Namespace Print

	Public Class MalpracticeDecisionSOReportPrint
		Inherits PrinterBase

#Region "印刷実行"

		''' <summary>
		''' 再審査帳票発行処理
		''' </summary>
		''' <param name="entity">印刷データ</param>
		Public Sub Print(ByVal entity As ReceiveData)
            Dim writer As New MalpracticeDecisionSOReportWrite(System.Windows.Forms.Application.StartupPath & _
                                             "\Report", "MalpracticeDecisionSO.csv")

            If writer.CreateCsv(entity) Then
                Me.DoReportPrint(System.Windows.Forms.Application.StartupPath & "\Report\MalpracticeDecisionSO.xml", System.Windows.Forms.Application.StartupPath & _
                                "\Report\MalpracticeDecisionSO.csv", 1, "l")
            End If
        End Sub

#End Region

    End Class

End Namespace
