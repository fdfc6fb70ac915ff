' Builds the examination-decision CSV from the received data, then prints it with its XML layout
' from the application's Report folder.
Imports System.Windows.Forms
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO

Namespace Solratra.Zalvaria.Jigyosyo.Print

    Public Class ExaminationDecisionReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' 印刷に必要な出力ファイルを作成する  受給者のみでCSVを作成出力する
        ''' </summary>
        ''' <param name="entity">活性データ</param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

            '出力データ作成
            Dim examinationDecision As New ExaminationDecisionReportWrite(Application.StartupPath & "\Report", "ExaminationDecision.csv")
            ' The CSV must exist before DoReportPrint runs. Its folder and file name here must
            ' match the CSV path passed to DoReportPrint.
            examinationDecision.CreateCsv(entity)
            'CSV出力
            Me.DoReportPrint(Application.StartupPath & "\Report\ExaminationDecision.xml", Application.StartupPath & "\Report\ExaminationDecision.csv", 1, "l")

        End Sub

    End Class

End Namespace
