' Writes the care plan registration list CSV from the received data, then opens it in preview
' through DoReportPrint with the matching XML layout.
#Region "インポート"
Imports Business.Reexamination
#End Region

Namespace Print
    Public Class CarePlanRegistListReportPrint
        Inherits PrinterBase

#Region "印刷処理"

        Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

            'CSVファイル書き込み
            Dim reportWrite As New CarePlanRegistListReportWrite(Application.StartupPath & "\Report", "CarePlanRegistList.csv")

            reportWrite.CreateCsv(entity)

            ' The preview reads the CSV that CreateCsv has just written.
            DoReportPrint(Application.StartupPath & "\Report\CarePlanRegistList.xml", Application.StartupPath & "\Report\CarePlanRegistList.csv", 1, "l")
        End Sub

#End Region
    End Class

End Namespace
