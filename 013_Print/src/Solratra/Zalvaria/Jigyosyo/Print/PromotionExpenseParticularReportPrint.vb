' Prints the subsidy expense breakdown. Print has PromotionExpenseParticularReportWrite write
' PromotionExpenseParticular.csv under the application's Report folder from the expense data and
' claim insurer number. It then passes that CSV with the PromotionExpenseParticular.xml layout to
' DoReportPrint.
Imports System.Windows
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion.TO

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 助成費用明細印刷
    ''' </summary>
    ''' <remarks></remarks>
    Public Class PromotionExpenseParticularReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' 助成費用明細書を印刷
        ''' </summary>
        ''' <param name="promotionExpense">市町村助成費用</param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal promotionExpense As MunicipalityPromotionExpense, _
                         ByVal claimInsuranceNo As String)

            ' The folder and file name given here must match the CSV path passed to DoReportPrint
            ' below, because the print step reads the file this writer has just produced.
            Dim paymentDecision As New PromotionExpenseParticularReportWrite( _
                             Application.StartupPath & "\Report", "PromotionExpenseParticular.csv")
            'CSV作成
            paymentDecision.CreateCsv(promotionExpense, claimInsuranceNo)

            ' 帳票印刷
            DoReportPrint(Application.StartupPath & "\Report\PromotionExpenseParticular.xml", Application.StartupPath & "\Report\PromotionExpenseParticular.csv", 1, "l")

        End Sub

    End Class

End Namespace
