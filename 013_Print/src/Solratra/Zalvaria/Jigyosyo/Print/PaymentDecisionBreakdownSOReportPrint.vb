' Prints the SO variant of the payment breakdown report in two steps. Print first has
' PaymentDecisionBreakdownSOReportWrite build PaymentDecisionBreakdownSO.csv in the Report folder
' under the application startup path. It then passes the matching layout XML and that CSV to
' DoReportPrint, inherited from PrinterBase.
Namespace Solratra.Zalvaria.Jigyosyo.Print
''' --------------------------------------------------------------------------------------------------------
''' <summary>
'''      給付費内訳書(SO)　帳票出力クラス
''' </summary>
''' <remarks></remarks>
''' -----------------------------------------------------------------------------------------------
''' <history>
''' <hi 日時="2011/11/07">
'''     新規作成
''' </hi>
''' </history>
''' -----------------------------------------------------------------------------------------------
Public Class PaymentDecisionBreakdownSOReportPrint
    Inherits PrinterBase

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>
    '''  帳票印刷処理
    ''' </summary>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    ''' <history>
    ''' <hi 日時="2011/11/07">
    '''     新規作成
    ''' </hi>
    ''' </history>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)
        '帳票ファイルの作成
        Dim breakdownReport As PaymentDecisionBreakdownSOReportWrite = New PaymentDecisionBreakdownSOReportWrite(Windows.Forms.Application.StartupPath + "\Report", "PaymentDecisionBreakdownSO.csv")

        breakdownReport.CreateCsv(entity)

        ' Runs after CreateCsv because it is given the path of the CSV just produced. The folder
        ' and file name here must match those given to the writer above.
        DoReportPrint(Windows.Forms.Application.StartupPath + "\Report\PaymentDecisionBreakdownSO.xml", Windows.Forms.Application.StartupPath + "\Report\PaymentDecisionBreakdownSO.csv", 1, "l")

    End Sub
End Class
End Namespace
