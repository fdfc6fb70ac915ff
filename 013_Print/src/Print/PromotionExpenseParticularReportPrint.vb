' Prints the promotion-expense income and expenditure report by first writing its CSV from the
' expense data and insurance number, then printing the layout that reads that file.
Namespace Print
''' <summary>
''' 保健事業費等に関する収支の報告書の印刷を行います。
''' </summary>
''' <remarks></remarks>
Public Class PromotionExpenseParticularReportPrint
    Inherits PrinterBase

    Public Sub Print(promotionExpense As Business.Promotion.TO.MunicipalityPromotionExpense,
                            claimInsuranceNo As String)
        Dim create As New PromotionExpenseParticularReportWrite(Application.StartupPath & "\Report", "PromotionExpenseParticular.csv")

        create.CreateCsv(promotionExpense, claimInsuranceNo)

        ' The CSV path must match the name given to the writer above.
        DoReportPrint(Application.StartupPath & "\Report\PromotionExpenseParticular.xml",
                Application.StartupPath & "\Report\PromotionExpenseParticular.csv",
                1, "l")
    End Sub

End Class
End Namespace
