' Contract for a collection of UserPublicExpense records. It can add, modify and remove entries,
' list them all or by a yyyymm string, and look one up by lawNo together with startMonth.
Namespace Business.Ledger.MUser.TO
Friend Interface IUserPublicExpenseList

    Sub AddUserPublicExpense(ByVal userPublicExpense As UserPublicExpense)
    Sub ModifyUserPublicExpense(ByVal userPublicExpense As UserPublicExpense)
    Sub RemoveUserPublicExpense(ByVal userPublicExpense As UserPublicExpense)

    Function GetAllUserPublicExpenses() As System.Collections.IList
    Function GetUserPublicExpenses(ByVal yyyymm As String) As System.Collections.IList
    Function GetUserPublicExpense(ByVal lawNo As String, _
                                  ByVal startMonth As String) As UserPublicExpense
    ''' <summary>
    ''' Takes a lawNo with a startMonth to endMonth span and yields only a Boolean, unlike the
    ''' lookups above, which return records.
    ''' </summary>
    Function CheckUserPublicExpenses(ByVal lawNo As String, _
                                     ByVal startMonth As String, _
                                     ByVal endMonth As String) As Boolean
End Interface
End Namespace
