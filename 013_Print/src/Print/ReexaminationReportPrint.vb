' Builds the reexamination report in two steps: it writes ReexaminationReport.csv under the
' application's Report folder, then prints that file with the matching XML layout.
Namespace Print
Public Class ReexaminationReportPrint
    Inherits PrinterBase

    Public Sub New()

    End Sub

    Public Sub Print(ByVal entity As IList)

        Dim reportWrite As New ReexaminationReportWrite(Application.StartupPath & "\Report", "ReexaminationReport.csv")

        reportWrite.CreateCsv(entity)

        Me.DoReportPrint(Application.StartupPath & "\Report\ReexaminationReport.xml", Application.StartupPath & "\Report\ReexaminationReport.csv", 1, "l")

    End Sub

End Class
End Namespace
