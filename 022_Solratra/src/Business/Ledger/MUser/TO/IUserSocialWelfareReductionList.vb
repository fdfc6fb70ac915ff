' Contract for a collection of UserSocialWelfareReduction records, with add, modify and remove
' operations, a read of every entry, and a single-record read.
Namespace Business.Ledger.MUser.TO
Friend Interface IUserSocialWelfareReductionList

    Sub AddUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction)
    Sub ModifyUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction)
    Sub RemoveUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction)

    Function GetAllUserSocialWelfareReductions() As System.Collections.IList
    ''' <summary>
    ''' Given a yyyymm string, returns at most one record rather than a list.
    ''' </summary>
    Function GetuserSocialWelfareReduction(ByVal yyyymm As String) As UserSocialWelfareReduction

End Interface
End Namespace
