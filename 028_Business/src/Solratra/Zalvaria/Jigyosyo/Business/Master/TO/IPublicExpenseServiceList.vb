Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO
    '**********************************************************
    ' ・公費サービス一覧を表すインタフェース
    '**********************************************************
    Interface IPublicExpenseServiceList
        ' 保持している公費サービスを追加する
        Sub AddPublicExpenseService(ByVal publicExpenseService As PublicExpenseService)
        ' 保持している公費サービスを修正する
        Sub ModifyPublicExpenseService(ByVal publicExpenseService As PublicExpenseService)
        ' 保持している公費サービスを削除する
        Sub RemovePublicExpenseService(ByVal publicExpenseService As PublicExpenseService)
        ' 保持している公費サービスをすべて取得する
        Function GetAllPublicExpenseServices() As IList
    End Interface

End Namespace
