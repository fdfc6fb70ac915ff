' Prints the re-examination payment request in two steps. It first writes the CSV data file under
' the application's Report folder, then hands that file, together with the XML form definition, to
' DoReportPrint from PrinterBase.
Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' -----------------------------------------------------------------
    ''' <summary>
    ''' 再審査支払依頼書印刷クラス
    ''' </summary>
    ''' -----------------------------------------------------------------
    Public Class ReexaminationReportPrint : Inherits PrinterBase
        ''' -----------------------------------------------------------------
        ''' <summary>
        ''' 再審査支払依頼書帳票ファイル作成関数
        ''' </summary>
        ''' <param name="entity">再審査支払依頼書情報リスト</param>
        ''' -----------------------------------------------------------------
        Public Sub Print(ByVal entity As IList)
            ' The CSV must be written first, because DoReportPrint reads the same folder and file
            ' name built here.
            Dim writer As New ReexaminationReportWrite(Application.StartupPath _
                                                                         + "\Report", "ReexaminationReport.csv")
            writer.CreateCsv(entity)

            ' The data path here must match the folder and name given to the writer above, so
            ' changing one requires changing the other.
            Me.DoReportPrint(Application.StartupPath _
                            + "\Report\ReexaminationReport.xml", Application.StartupPath + "\Report\ReexaminationReport.csv", 1, "l")
        End Sub

    End Class

End Namespace
