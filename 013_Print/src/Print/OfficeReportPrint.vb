' Prints the office ledger. OfficeReportWrite writes Office.csv in the Report folder beside the
' executable from the list of offices. DoReportPrint then gets that CSV and the Office.xml layout.
Namespace Print

    ''' <summary>
    ''' 事業所台帳帳票印刷実行処理
    ''' </summary>
    Public Class OfficeReportPrint
        Inherits PrinterBase

#Region " 印刷実行 "

        ''' <summary>
        ''' 事業所台帳帳票出力を行う.
        ''' </summary>
        ''' <param name="entity">帳票発行内容</param>
        Public Sub Print(ByVal entity As System.Collections.IList)

            Dim writer As New OfficeReportWrite(System.Windows.Forms.Application.StartupPath & _
                                             "\Report", "Office.csv")

            ' CreateCsv returns nothing, so printing follows even for an empty list.
            writer.CreateCsv(entity)
            Me.DoReportPrint(System.Windows.Forms.Application.StartupPath & _
                        "\Report\Office.xml", System.Windows.Forms.Application.StartupPath & _
                        "\Report\Office.csv", 1, "l")
        End Sub

#End Region

    End Class


End Namespace
