' Prints the report by regenerating its CSV: any RecuperationSyotei.csv left in the Report folder
' under the application startup path is deleted, then RecuperationSyoteiReportWrite writes a new
' one from the page total, the entity list and the page number, which is passed by reference.
Namespace Print
Public Class RecuperationSyoteiReportPrint
    Inherits PrinterBase

    Public Sub New(ByVal control As System.Windows.Forms.Control)
        MyBase.New(control)
    End Sub

    Public Sub Print(ByVal iSumPage As Integer, ByVal entity As System.Collections.IList, ByRef iPageNum As Integer)

        If IO.File.Exists(Application.StartupPath & "\Report\RecuperationSyotei.csv") Then
            IO.File.Delete(Application.StartupPath & "\Report\RecuperationSyotei.csv")
        End If

        Dim report As New RecuperationSyoteiReportWrite(Application.StartupPath & "\Report", "RecuperationSyotei.csv")

        report.CreateCsv(iSumPage, entity, iPageNum)

    End Sub

End Class
End Namespace
