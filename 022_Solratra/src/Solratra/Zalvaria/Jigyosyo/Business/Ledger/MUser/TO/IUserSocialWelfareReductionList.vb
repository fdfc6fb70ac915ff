' Friend contract for a user's social welfare reduction entries, implemented by
' UserSocialWelfareReductionList, offering whole-entry add, replace and remove, the full list, and
' the single entry covering a month.
Imports System.Collections.Generic

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
    Friend Interface IUserSocialWelfareReductionList

        Sub AddUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction)
        Sub ModifyUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction)
        Sub RemoveUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction)
        Function GetAllUserSocialWelfareReductions() As IList
        Function GetuserSocialWelfareReduction(ByVal yyyymm As String) As UserSocialWelfareReduction

    End Interface
End Namespace
