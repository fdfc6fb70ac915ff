' Prints the notice-sending list. ReexaminationDecisionReportWrite builds
' ReexaminationDecision.csv in the Report folder under the startup path, and the report is printed
' only when CreateCsv returns True.
Namespace Print
Public Class ReexaminationDecisionReportPrint

    Inherits PrinterBase

    '==========================================================================================
    '
    '　機能：「通知書送付用リスト」を印刷させます。
    '
    '【public Method】
    'Print                                  ：印刷
    '
    '
    '
    '　作成日：2011/09/19
    '　作成者：
    '
    '　改訂日：
    '　改訂者：
    '　　備考：
    '
    '==========================================================================================

    ''' <summary>印刷処理</summary>
    ''' <remarks></remarks>
    Public Overloads Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

        Dim tebl0Path As String = System.Windows.Forms.Application.StartupPath & "\Report"
        Dim tebl0FileName As String = "ReexaminationDecision.csv"
        Dim list0 As New ReexaminationDecisionReportWrite(tebl0Path, tebl0FileName)


        '帳票出力
        If list0.CreateCsv(entity) = True Then
            ' Despite the names, csv0Name holds the .xml layout path and xml0Name holds the .csv
            ' data path. They are passed in the same layout-then-data order as in the other print
            ' classes.
            Dim csv0Name As String = System.Windows.Forms.Application.StartupPath & "\Report\ReexaminationDecision.xml"
            Dim xml0Name As String = System.Windows.Forms.Application.StartupPath & "\Report\ReexaminationDecision.csv"
            DoReportPrint(csv0Name, xml0Name, 1, "l")
        End If

    End Sub

End Class
End Namespace
