' Writes ReturnEnumerationSO.csv from received return data and prints it with the matching XML
' layout, skipping the print when CreateCsv finds no detail rows.
Namespace Print
Public Class ReturnEnumerationSOReportPrint
    Inherits PrinterBase


    Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

        Dim reportWrite As New ReturnEnumerationSOReportWrite(Application.StartupPath & "\Report", "ReturnEnumerationSO.csv")

        If reportWrite.CreateCsv(entity) Then
            Me.DoReportPrint( _
                Application.StartupPath & "\Report\ReturnEnumerationSO.xml", _
                 Application.StartupPath & "\Report\ReturnEnumerationSO.csv", _
                 1, "l")
        End If

    End Sub

End Class
End Namespace
