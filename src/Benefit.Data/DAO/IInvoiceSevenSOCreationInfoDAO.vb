Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 様式第七の三 作成情報DAOインターフェース
    ''' </summary>
    ''' <remarks>様式第七の三（様式番号28）の請求書そのものは請求書のテーブル（T3KHN01/T3MEI01/T3SYU01）にある。</remarks>
    Public Interface IInvoiceSevenSOCreationInfoDAO

        ''' <summary>
        ''' 作成対象者一覧を取得する
        ''' </summary>
        ''' <returns>InvoiceSevenSOCreationUser のリスト</returns>
        Function FindCreationUser(ByRef con As IDbConnection, ByVal serviceMonth As String) As IList

        ''' <summary>
        ''' 作成対象者の提供年月の住所地特例の保険者を取得する
        ''' </summary>
        ''' <returns>保険者番号を設定した InvoiceSevenSOCreationUser のリスト</returns>
        Function FindHokensyaNo(ByRef con As IDbConnection, ByVal serviceMonth As String, ByVal user As InvoiceSevenSOCreationUser) As IList

        ''' <summary>
        ''' 提供年月に有効な介護予防ケアマネジメント（サービス種類AF）のサービスを取得する
        ''' </summary>
        ''' <returns>InvoiceSevenSOConditions のリスト</returns>
        Function FindConditionSO(ByRef con As IDbConnection, ByVal serviceMonth As String) As IList

        ''' <summary>
        ''' 請求書の明細（ケアマネジメント）を取得する
        ''' </summary>
        ''' <returns>InvoiceSevenSOConsult のリスト</returns>
        Function FindCreationConsult(ByRef con As IDbConnection, ByVal result As InvoiceSevenSOResult) As IList

        ''' <summary>
        ''' 請求書の給付率・請求額（サービス種類ごと）を取得する
        ''' </summary>
        ''' <returns>InvoiceSevenSOResult のリスト</returns>
        Function FindBenefitRates(ByRef con As IDbConnection, ByVal result As InvoiceSevenSOResult) As IList

        ''' <summary>
        ''' 請求書の明細の摘要を更新する
        ''' </summary>
        Sub UpdateCreationConsult(ByRef tx As IDbTransaction, ByVal info As InvoiceSevenSOConsult)

    End Interface

End Namespace
