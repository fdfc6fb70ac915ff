Namespace Print

    ''' <summary>
    ''' 「請求書」印刷処理クラス
    ''' </summary>
    Public Class SupportReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' 印刷
        ''' </summary>
        Public Sub Print()

            'CSV書込ライター
            Dim handleWrite As New SupportReportWrite((System.Windows.Forms.Application.StartupPath & "\Report"), "Support.csv")

            'CSV書込実行
            handleWrite.CreateCsv()

            '印刷実行
            DoReportPrint((System.Windows.Forms.Application.StartupPath & "\Report\Support.xml"), (System.Windows.Forms.Application.StartupPath & "\Report\Support.csv"), 1, "l")

        End Sub

    End Class

End Namespace
