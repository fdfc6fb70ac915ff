Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

Namespace Ledger.MInsurance.TO

    ''' <summary>
    ''' 事業所にて提供するサービスを管理するインターフェースです。
    ''' </summary>
    Friend Interface IInsuranceServiceList

        ''' <summary>
        ''' 介護サービスを修正します。
        ''' </summary>
        ''' <param name="service">
        ''' 対象サービス種類
        ''' </param>
        Sub ModifyInsuranceService(ByVal service As InsuranceService)

        ''' <summary>
        ''' サービス種類コードに合致するサービス種類を取得します。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービス種類</returns>
        Function GetInsuranceService(ByVal serviceKindCode As String) As InsuranceService

        ''' <summary>
        ''' 介護サービスを全件取得します。
        ''' </summary>
        ''' <returns>サービス種類リスト</returns>
        Function GetAllInsuranceServies() As IList

    End Interface

End Namespace
