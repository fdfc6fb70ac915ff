' Stores a user's food and residence cost settings in a SortedList keyed by start month and
' ordered by DescendingComparer, and finds the setting in force for a month. Entries are found
' only by start month: Add throws on a repeat, Modify replaces, and Remove deletes by that month.
' The month lookup returns the first entry, in key order, whose inclusive range holds the month.
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Public Class UserFoodResidenceCostList : Implements IUserFoodResidenceCostList

    '利用者食費・居住費リスト
    Private userFoodResidenceCosts As New SortedList(New DescendingComparer())
    Sub New()

    End Sub

    ''' <summary>
    ''' 利用者食費・居住費の追加
    ''' </summary>
    ''' <param name="userFoodResidenceCost">利用者食費・居住費</param>
    ''' <remarks></remarks>
    Public Sub AddUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost) _
           Implements IUserFoodResidenceCostList.AddUserFoodResidenceCost
        Dim yyyymm As String = userFoodResidenceCost.GetStartMonth
        ' SortedList.Add throws ArgumentException when the start month already exists.
        userFoodResidenceCosts.Add(yyyymm, userFoodResidenceCost)
    End Sub

    ''' <summary>
    ''' 利用者食費・居住費の変更
    ''' </summary>
    ''' <param name="userFoodResidenceCost">利用者食費・居住費</param>
    ''' <remarks></remarks>
    Public Sub ModifyUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost) _
           Implements IUserFoodResidenceCostList.ModifyUserFoodResidenceCost
        Dim yyyymm As String = userFoodResidenceCost.GetStartMonth
        ' Remove ignores a missing key, so Modify also adds an entry that was never stored.
        userFoodResidenceCosts.Remove(yyyymm)
        userFoodResidenceCosts.Add(yyyymm, userFoodResidenceCost)
    End Sub

    ''' <summary>
    ''' 利用者食費・居住費の削除
    ''' </summary>
    ''' <param name="userFoodResidenceCost">利用者食費・居住費</param>
    ''' <remarks></remarks>
    Public Sub RemoveUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost) _
           Implements IUserFoodResidenceCostList.RemoveUserFoodResidenceCost
        Dim yyyymm As String = userFoodResidenceCost.GetStartMonth
        userFoodResidenceCosts.Remove(yyyymm)
    End Sub


    ''' <summary>
    ''' 利用者食費・居住費
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAllUserFoodResidenceCosts() As IList _
           Implements IUserFoodResidenceCostList.GetAllUserFoodResidenceCosts
        Return userFoodResidenceCosts.GetValueList()
    End Function

    ''' <summary>
    ''' 利用者食費・居住費(年月で検索)
    ''' </summary>
    ''' <param name="yyyymm">対象年月</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetUserFoodResidenceCost(ByVal yyyymm As String) As UserFoodResidenceCost _
           Implements IUserFoodResidenceCostList.GetUserFoodResidenceCost
        For Each userFoodResidenceCost As UserFoodResidenceCost In userFoodResidenceCosts.GetValueList()
            Dim startYyyymm As String = userFoodResidenceCost.GetStartMonth()
            Dim endYyyymm As String = userFoodResidenceCost.GetEndMonth()
            ' Plain string comparison of year-month text: for 200710, an entry from 200706 to
            ' 200803 matches and one from 200604 to 200703 does not.
            If yyyymm.CompareTo(startYyyymm) >= 0 _
                AndAlso yyyymm.CompareTo(endYyyymm) <= 0 Then
                Return userFoodResidenceCost
            End If

        Next
        ' Nothing when no range covers the month.
        Return Nothing
    End Function
End Class
End Namespace
