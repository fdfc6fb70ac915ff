Namespace Print

    ''' <summary>
    ''' 「給付管理票(Ｓ加算件数有）」印刷処理クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UnitageNotificationSOReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' 印刷
        ''' </summary>
        Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

            'CSV書込ライター
            Dim handleWrite As New UnitageNotificationSOReportWrite((System.Windows.Forms.Application.StartupPath & "\Report"), "UnitageNotificationSO.csv")

            'CSV書込実行
            If handleWrite.CreateCsv(entity) = True Then

                '印刷実行
                DoReportPrint((System.Windows.Forms.Application.StartupPath & "\Report\UnitageNotificationSO.xml"), (System.Windows.Forms.Application.StartupPath & "\Report\UnitageNotificationSO.csv"), 1, "l")

            End If

        End Sub

    End Class

End Namespace
