Namespace Business.Master.TO
    ''' <summary>
    ''' 公費サービスリスト処理のインターフェースです。
    ''' </summary>
    Interface IPublicExpenseServiceList

        ''' <summary>
        ''' 公費サービスを追加します。
        ''' </summary>
        ''' <param name="publicExpenseService">追加対象となる公費サービス</param>
        Sub AddPublicExpenseService(ByVal publicExpenseService As PublicExpenseService)

        ''' <summary>
        ''' 指定された公費サービスを更新します。
        ''' </summary>
        ''' <param name="publicExpenseService">更新対象となる公費サービス</param>
        Sub ModifyPublicExpenseService(ByVal publicExpenseService As PublicExpenseService)

        ''' <summary>
        ''' 指定された公費サービスを削除します。
        ''' </summary>
        ''' <param name="publicExpenseService">削除対象となる公費サービス</param>
        Sub RemovePublicExpenseService(ByVal publicExpenseService As PublicExpenseService)

        ''' <summary>
        ''' 全ての公費サービスを取得します。
        ''' </summary>
        ''' <returns>公費サービスの一覧</returns>
        Function GetAllPublicExpenseServices() As IList
    End Interface

End Namespace
