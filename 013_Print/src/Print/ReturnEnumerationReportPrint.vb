' Writes ReturnEnumeration.csv from received return data and prints it with the matching XML
' layout, but only when CreateCsv reports at least one detail row.
Namespace Print
Public Class ReturnEnumerationReportPrint
    Inherits PrinterBase


    Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

        Dim reportWrite As New ReturnEnumerationReportWrite(Application.StartupPath & "\Report", "ReturnEnumeration.csv")

        If reportWrite.CreateCsv(entity) Then
            Me.DoReportPrint( _
                Application.StartupPath & "\Report\ReturnEnumeration.xml", _
                 Application.StartupPath & "\Report\ReturnEnumeration.csv", _
                 1, "l")
        End If

    End Sub


End Class
End Namespace
