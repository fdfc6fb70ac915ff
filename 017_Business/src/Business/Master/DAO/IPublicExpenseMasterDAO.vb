Imports  Business.Master.TO

Namespace Business.Master.DAO

    ''' <summary>
    ''' 公費台帳マスタのインターフェース
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IPublicExpenseMasterDAO

        ''' <summary>
        ''' 公費台帳マスタの登録を行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="publicExpense">挿入対象のインスタンス</param>
        ''' <remarks></remarks>
        Sub InsertPublicExpense(ByRef tx As System.Data.IDbTransaction, ByVal publicExpense As Business.Master.TO.PublicExpense)

        ''' <summary>
        ''' 公費台帳マスタの更新を行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="publicExpense">更新対象のインスタンス</param>
        ''' <remarks></remarks>
        Sub UpdatePublicExpense(ByRef tx As System.Data.IDbTransaction, ByVal publicExpense As Business.Master.TO.PublicExpense)

        ''' <summary>
        ''' 公費台帳マスタの削除を行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="publicExpense">削除対象のインスタンス</param>
        ''' <remarks></remarks>
        Sub DeletePublicExpense(ByRef tx As System.Data.IDbTransaction, ByVal publicExpense As Business.Master.TO.PublicExpense)

        ''' <summary>
        ''' 全件抽出を行う
        ''' </summary>
        ''' <returns>公費台帳マスタ（List)</returns>
        ''' <remarks></remarks>
        Function FindAllPublicExpenses(ByVal con As System.Data.IDbConnection) As System.Collections.IList

        ''' <summary>
        ''' con is ByVal throughout this interface, so implementations cannot replace the caller's
        ''' connection reference.
        ''' </summary>
        Function FindAllRecentPublicExpenses(ByVal con As System.Data.IDbConnection) As System.Collections.IList

        ''' <summary>
        ''' KEY情報より、公費台帳マスタの抽出を行う
        ''' </summary>
        ''' <returns>公費台帳マスタ(単一)</returns>
        ''' <remarks></remarks>
        Function FindPublicExpense(ByVal con As System.Data.IDbConnection, ByVal lawNo As String, ByVal startMonth As String) As Business.Master.TO.PublicExpense
        ''' <summary>
        ''' Keyed by lawNo only, unlike FindPublicExpense, which also takes startMonth.
        ''' </summary>
        Function FindRecentPublicExpense(ByVal con As System.Data.IDbConnection, ByVal lawNo As String) As Business.Master.TO.PublicExpense

        ''' <summary>
        ''' 公費対象サービス抽出を行う
        ''' </summary>
        ''' <param name="lawNo"></param>
        ''' <param name="startMonth"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function FindPublicExpenseServices(ByVal con As System.Data.IDbConnection, ByVal lawNo As String, ByVal startMonth As String) As System.Collections.IList

    End Interface

End Namespace
