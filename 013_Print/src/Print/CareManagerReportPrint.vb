' Writes the care manager list CSV for one office number into the Report folder, then opens it in
' preview through DoReportPrint with the CareManager.xml layout. There is no direct print path
' here; every call ends in the preview.
#Region "インポート"
Imports Business.Ledger.MOffice.TO
#End Region

Namespace Print
    Public Class CareManagerReportPrint
        Inherits PrinterBase

#Region "印刷処理"

        ''' <summary>
        ''' 印刷処理を呼び出します
        ''' </summary>
        ''' <param name="entity"></param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal entity As IList _
                               , ByVal sJigyosyoNo As String)

            'CSVファイル作成
            Dim reportWrite As New CareManagerReportWrite( _
                                        Application.StartupPath & "\Report", "CareManager.csv")

            ' The CSV must be complete before the preview starts, because DoReportPrint reads
            ' CareManager.csv from disk.
            reportWrite.CreateCsv(entity, sJigyosyoNo)

            'プレビュー画面表示
            MyBase.DoReportPrint(Application.StartupPath & "\Report\CareManager.xml" _
                            , Application.StartupPath & "\Report\CareManager.csv" _
                            , 1, "l")


        End Sub

#End Region

    End Class
End Namespace
