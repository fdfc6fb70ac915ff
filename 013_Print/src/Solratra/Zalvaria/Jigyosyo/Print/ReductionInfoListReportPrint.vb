Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion.TO


Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 減額情報一覧(利用者向け)印刷クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReductionInfoListReportPrint : Inherits PrinterBase

        ''' <summary>
        ''' 帳票ファイル作成メソッド(コマンド用)
        ''' </summary>
        ''' <param name="promotion"></param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal promotion As IMunicipalityPromotion, ByVal claimMonth As String, ByVal serviceMonth As String, _
                         ByVal identificationNo As Business.ControlMaster.TO.IdentificationNo)
            '帳票ファイル(CSV)の作成
            Dim writer As New ReductionInfoListReportWrite(Application.StartupPath + "\Report", "ReductionInfoList.csv")

            '帳票ファイルの作成
            writer.CreateCsv(promotion, claimMonth, serviceMonth, identificationNo)

            '帳票印刷
            Me.DoReportPrint(Application.StartupPath + "\Report\ReductionInfoList.xml", _
                    Application.StartupPath + "\Report\ReductionInfoList.csv", 1, "l")
        End Sub

    End Class


End Namespace
