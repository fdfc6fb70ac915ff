' Declares the contract for a user's public expense entries, implemented by UserPublicExpenseList:
' whole-entry add, replace and remove, the full list, the entries for one month, a lookup by law
' number and start month, and an overlap check.
Imports System.Collections.Generic

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

    ''' <summary>
    ''' 公費リストインターフェース
    ''' </summary>
    ''' <remarks></remarks>
    Interface IUserPublicExpenseList

        Sub AddUserPublicExpense(ByVal userPublicExpense As UserPublicExpense)
        Sub ModifyUserPublicExpense(ByVal userPublicExpense As UserPublicExpense)
        Sub RemoveUserPublicExpense(ByVal userPublicExpense As UserPublicExpense)
        Function GetAllUserPublicExpenses() As IList
        Function GetUserPublicExpenses(ByVal yyyymm As String) As IList
        Function GetUserPublicExpense(ByVal lawNo As String, ByVal startMonth As String) As UserPublicExpense
        Function CheckUserPublicExpenses(ByVal lawNo As String, ByVal startMonth As String, ByVal endMonth As String) As Boolean

    End Interface


End Namespace
