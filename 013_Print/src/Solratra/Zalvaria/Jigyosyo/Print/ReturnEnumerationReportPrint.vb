' Prints the return breakdown list: ReturnEnumerationReportWrite builds ReturnEnumeration.csv in
' the Report folder from a ReceiveData, and only when CreateCsv returns True are that CSV and its
' XML layout passed to the inherited DoReportPrint.
Imports Solratra.Zalvaria.Jigyosyo.Util
Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 返戻内訳書一覧表
    ''' </summary>
    Public Class ReturnEnumerationReportPrint : Inherits PrinterBase


        ''' <summary>
        ''' 返戻内訳書一覧表印刷処理
        ''' </summary>
        Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

            Dim rw As ReturnEnumerationReportWrite = _
                     New ReturnEnumerationReportWrite(Application.StartupPath + "\Report", "ReturnEnumeration.csv")
            ' The CSV path given to DoReportPrint below must match the folder and name given to
            ' the writer.
            If rw.CreateCsv(entity) = True Then
                DoReportPrint(Application.StartupPath + "\Report\ReturnEnumeration.xml", _
                              Application.StartupPath + "\Report\ReturnEnumeration.csv", 1, "l")
            End If
        End Sub
    End Class
End Namespace
