' Declares what UserFoodResidenceCostList provides: add, modify and remove burden-limit records,
' list them all, and pick the one whose month range covers a given YYYYMM.
Namespace Business.Ledger.MUser.TO

    ''' <summary>
    ''' 負担限度額情報一覧のインターフェース
    ''' </summary>
    Friend Interface IUserFoodResidenceCostList
        Sub AddUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost)
        Sub ModifyUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost)
        Sub RemoveUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost)
        Function GetAllUserFoodResidenceCosts() As IList
        Function GetUserFoodResidenceCost(ByVal yyyymm As String) As UserFoodResidenceCost
    End Interface

End Namespace
