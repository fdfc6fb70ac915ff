' Contract for a collection of UserJusyochi records, offering add, modify and remove plus reads of
' all entries or those selected by a yyyymm string.
Namespace Business.Ledger.MUser.TO
Friend Interface IUserJusyochiInfoList

    Sub AddUserJusyochiInfo(ByVal userJusyochiInfo As UserJusyochi)
    Sub ModifyUserJusyochiInfo(ByVal userJusyochiInfo As UserJusyochi)
    Sub RemoveUserJusyochiInfo(ByVal userJusyochiInfo As UserJusyochi)

    Function GetAllUserJusyochiInfos() As System.Collections.IList
    Function GetuserJusyochiInfo(ByVal yyyymm As String) As UserJusyochi
    ''' <summary>
    ''' Returns a non-generic IList, so callers must cast each item back to UserJusyochi.
    ''' </summary>
    Function GetUserJusyochiInfoList(ByVal yyyymm As String) As System.Collections.IList

End Interface
End Namespace
