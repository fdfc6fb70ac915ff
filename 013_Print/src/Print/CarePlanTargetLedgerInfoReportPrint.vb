' Writes the care plan ledger CSV from the received data. The preview opens only when the writer
' reports that there was at least one detail row.
#Region "インポート"
Imports Business.Reexamination
#End Region

Namespace Print
    Public Class CarePlanTargetLedgerInfoReportPrint
        Inherits PrinterBase

#Region "印刷処理"

        ''' <summary>
        ''' 印刷処理を呼び出します
        ''' </summary>
        ''' <param name="splitData"></param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal splitData As Business.Reexamination.TO.ReceiveData)

            'ケアプラン台帳CSVファイル書き込み
            Dim reportWrite As New CarePlanTargetLedgerInfoReportWrite _
            (Application.StartupPath & "\Report", "CarePlanTargetLedgerInfo.csv")

            'ケアプラン台帳CSVファイル書き込み
            If reportWrite.CreateCsv(splitData) = True Then

                'プレビュー画面表示
                DoReportPrint(Application.StartupPath & "\Report\CarePlanTargetLedgerInfo.xml" _
                              , Application.StartupPath & "\Report\CarePlanTargetLedgerInfo.csv" _
                              , 1, "l")

            End If

        End Sub

#End Region


    End Class

End Namespace
