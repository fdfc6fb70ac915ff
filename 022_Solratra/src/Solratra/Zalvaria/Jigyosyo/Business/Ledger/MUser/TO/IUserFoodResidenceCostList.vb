' Declares the contract for a user's food and residence cost entries: whole-entry add, replace and
' remove, the full list, and a lookup that yields one entry for a given yyyymm month.
Imports System.Collections.Generic

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

    ''' <summary>
    ''' 食事居住費リストインターフェース
    ''' </summary>
    ''' <remarks></remarks>
    Interface IUserFoodResidenceCostList


        Sub AddUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost)
        Sub ModifyUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost)
        Sub RemoveUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost)
        Function GetAllUserFoodResidenceCosts() As IList
        Function GetUserFoodResidenceCost(ByVal yyyymm As String) As UserFoodResidenceCost

    End Interface


End Namespace
