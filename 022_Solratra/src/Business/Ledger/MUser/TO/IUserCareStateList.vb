' Declares the operations a collection of a user's UserCareState records offers: add, modify and
' remove one record, list all records or those for a month, and pick one by start date or by the
' start or end of a month, one end-of-month lookup also taking a style number.
Namespace Business.Ledger.MUser.TO

    ''' <summary>
    ''' 要介護状態情報一覧のインターフェース
    ''' </summary>
    Friend Interface IUserCareStateList
        Sub AddUserCareState(ByVal userCareState As UserCareState)
        Sub ModifyUserCareState(ByVal userCareState As UserCareState)
        Sub RemoveUserCareState(ByVal userCareState As UserCareState)
        Function GetAllUserCareStates() As IList
        Function GetUserCareStates(ByVal yyyymm As String) As IList
        Function GetUserCareState(ByVal startDate As String) As UserCareState
        Function GetUserCareStateByEndOfMonth(ByVal yyyymm As String) As UserCareState
        Function GetUserCareStateByEndOfMonth(ByVal yyyymm As String, ByVal styleNo As String) As UserCareState
        Function GetUserCareStateByStartOfMonth(ByVal yyyymm As String) As UserCareState
    End Interface

End Namespace
