' Declares data access for public expense master rows, looked up by lawNo with an optional
' startMonth. Writes run on a caller-supplied IDbTransaction. The reads take the connection ByVal,
' unlike the other DAOs here, so an implementation cannot replace the caller's reference.
Imports System.Data
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
Public Interface IPublicExpenseMasterDAO
    Sub InsertPublicExpense(ByRef tx As IDbTransaction, ByVal publicExpense As [TO].PublicExpense)

    Sub UpdatePublicExpense(ByRef tx As IDbTransaction, ByVal publicExpense As [TO].PublicExpense)

    Sub DeletePublicExpense(ByRef tx As IDbTransaction, ByVal publicExpense As [TO].PublicExpense)

    Function FindAllPublicExpenses(ByVal con As IDbConnection) As IList

    Function FindAllRecentPublicExpenses(ByVal con As IDbConnection) As IList

    Function FindPublicExpense(ByVal con As IDbConnection, ByVal lawNo As String, ByVal startMonth As String) As [TO].PublicExpense

    Function FindRecentPublicExpense(ByVal con As IDbConnection, ByVal lawNo As String) As [TO].PublicExpense

    ''' <summary>
    ''' Lists the services tied to one lawNo and startMonth pair, the same key that
    ''' FindPublicExpense uses.
    ''' </summary>
    Function FindPublicExpenseServices(ByVal con As IDbConnection, ByVal lawNo As String, ByVal startMonth As String) As IList

End Interface

End Namespace
