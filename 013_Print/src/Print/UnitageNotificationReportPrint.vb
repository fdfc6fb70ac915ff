Namespace Print

    ''' <summary>
    ''' 「給付管理票」印刷処理クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UnitageNotificationReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' 印刷
        ''' </summary>
        Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

            'CSV書込ライター
            Dim handleWrite As New UnitageNotificationReportWrite((System.Windows.Forms.Application.StartupPath & "\Report"), "UnitageNotification.csv")

            'CSV書込実行
            If handleWrite.CreateCsv(entity) = True Then

                '印刷実行
                DoReportPrint((System.Windows.Forms.Application.StartupPath & "\Report\UnitageNotification.xml"), (System.Windows.Forms.Application.StartupPath & "\Report\UnitageNotification.csv"), 1, "l")

            End If

        End Sub

    End Class

End Namespace
