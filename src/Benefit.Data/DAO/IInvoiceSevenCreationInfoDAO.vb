Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 様式第七・七の二 作成対象者DAOインターフェース
    ''' </summary>
    Public Interface IInvoiceSevenCreationInfoDAO

        ''' <summary>
        ''' 様式第七の作成対象者一覧を取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="serviceMonth">提供年月</param>
        ''' <param name="code">様式番号</param>
        ''' <returns>InvoiceSevenCreationUser のリスト</returns>
        Function FindCreationUser(ByRef con As IDbConnection, ByVal serviceMonth As String, ByVal code As String) As IList

        ''' <summary>
        ''' 様式第七の二の作成対象者一覧を取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="serviceMonth">提供年月</param>
        ''' <param name="code">様式番号</param>
        ''' <returns>InvoiceSevenCreationUser のリスト</returns>
        Function FindCreationUser2(ByRef con As IDbConnection, ByVal serviceMonth As String, ByVal code As String) As IList

    End Interface

End Namespace
