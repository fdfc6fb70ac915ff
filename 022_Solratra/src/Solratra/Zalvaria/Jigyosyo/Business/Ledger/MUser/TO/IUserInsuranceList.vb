' Friend contract, visible only inside this assembly, for a user's insurance entries: whole-entry
' add, replace and remove, plus the full list or the entries for one month.
Imports System.Collections.Generic

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
    Friend Interface IUserInsuranceList
        Sub AddUserInsurance(ByVal userInsurance As UserInsurance)
        Sub ModifyUserInsurance(ByVal userInsurance As UserInsurance)
        Sub RemoveUserInsurance(ByVal userInsurance As UserInsurance)
        Function GetAllUserInsurances() As IList
        Function GetUserInsurances(ByVal yyyymm As String) As IList

    End Interface
End Namespace
