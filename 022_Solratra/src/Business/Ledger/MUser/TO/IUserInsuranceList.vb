' Declares what UserInsuranceList provides: add, modify and remove insurance records, list them
' all, or list those whose month range covers a given YYYYMM.
Namespace Business.Ledger.MUser.TO

    ''' <summary>
    ''' 保険者情報一覧のインターフェース
    ''' </summary>
    Friend Interface IUserInsuranceList
        Sub AddUserInsurance(ByVal userInsurance As UserInsurance)
        Sub ModifyUserInsurance(ByVal userInsurance As UserInsurance)
        Sub RemoveUserInsurance(ByVal userInsurance As UserInsurance)
        Function GetAllUserInsurances() As IList
        Function GetUserInsurances(ByVal yyyymm As String) As IList
    End Interface

End Namespace
