' Writes Specific.csv under the Report folder and deletes any earlier copy first so no old content
' carries over. The page total, the entities and the current page number are passed to
' SpecificReportWrite.CreateCsv.
Namespace Print
Public Class SpecificReportPrint
    Inherits PrinterBase

    Public Sub Print( _
                        ByVal iSumPage As Integer, _
                        ByVal entity As IList, _
                        ByRef iPageNum As Integer _
                        )

        If IO.File.Exists(Application.StartupPath & "\Report\Specific.csv") Then
            IO.File.Delete(Application.StartupPath & "\Report\Specific.csv")
        End If

        Dim reportWrite As New SpecificReportWrite(Application.StartupPath & "\Report", "Specific.csv")
        reportWrite.CreateCsv(iSumPage, entity, iPageNum)


    End Sub

End Class
End Namespace
