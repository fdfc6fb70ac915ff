' Keeps a user's burden-limit periods in a SortedList keyed by each record's start month and
' ordered by Util.DescendingComparer. Add, modify and remove all rebuild the key from the record's
' current start month, so that month must not change while the record is in the list. The month
' lookup walks the values in the list's order and returns the first record whose start and end
' months enclose the given YYYYMM.
Namespace Business.Ledger.MUser.TO

    ''' <summary>
    ''' 負担限度額情報情報の一覧クラス
    ''' </summary>
    Public Class UserFoodResidenceCostList
        Implements IUserFoodResidenceCostList

        Private userFoodResidenceCosts As SortedList
        Public Sub New()
            ' The comparer decides both which keys count as duplicates and the order in which
            ' GetUserFoodResidenceCost tries the records.
            userFoodResidenceCosts = New SortedList(New Util.DescendingComparer)
        End Sub

        ''' <summary>
        ''' 負担限度額情報を追加します。
        ''' </summary>
        ''' <param name="userFoodResidenceCost">負担限度額情報 </param>
        Public Sub AddUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost) Implements IUserFoodResidenceCostList.AddUserFoodResidenceCost
            Dim key As String = userFoodResidenceCost.GetStartMonth()
            ' SortedList.Add throws ArgumentException if a record with the same start month is
            ' already present; ModifyUserFoodResidenceCost replaces one instead.
            userFoodResidenceCosts.Add(key, userFoodResidenceCost)
        End Sub

        ''' <summary>
        ''' 負担限度額情報を更新します。
        ''' </summary>
        ''' <param name="userFoodResidenceCost">更新対象の負担限度額情報</param>
        Public Sub ModifyUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost) Implements IUserFoodResidenceCostList.ModifyUserFoodResidenceCost
            Dim key As String = userFoodResidenceCost.GetStartMonth()
            ' Removing first makes this an insert-or-replace: a missing key is ignored, and the
            ' Add then cannot collide.
            userFoodResidenceCosts.Remove(key)
            userFoodResidenceCosts.Add(key, userFoodResidenceCost)
        End Sub

        ''' <summary>
        ''' 負担限度額情報を削除します。
        ''' </summary>
        ''' <param name="userFoodResidenceCost">削除対象の負担限度額情報</param>
        Public Sub RemoveUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost) Implements IUserFoodResidenceCostList.RemoveUserFoodResidenceCost
            Dim key As String = userFoodResidenceCost.GetStartMonth()
            userFoodResidenceCosts.Remove(key)
        End Sub

        ''' <summary>
        ''' 負担限度額情報一覧を返します。
        ''' </summary>
        ''' <returns>負担限度額情報一覧</returns>
        Public Function GetAllUserFoodResidenceCosts() As IList Implements IUserFoodResidenceCostList.GetAllUserFoodResidenceCosts
            ' GetValueList gives a read-only view that follows later changes to this list, not a
            ' copy.
            Return userFoodResidenceCosts.GetValueList()
        End Function

        ''' <summary>
        ''' 負担限度額情報を返します。
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>負担限度額情報</returns>
        Public Function GetUserFoodResidenceCost(ByVal yyyymm As String) As UserFoodResidenceCost Implements IUserFoodResidenceCostList.GetUserFoodResidenceCost
            For Each foodResidenceCost As UserFoodResidenceCost In userFoodResidenceCosts.GetValueList
                Dim startMonth As String = foodResidenceCost.GetStartMonth()
                Dim endMonth As String = foodResidenceCost.GetEndMonth()
                ' Plain string comparison, inclusive at both ends: for "201504" a record from
                ' "201404" to "201603" matches, while one ending "201503" does not. yyyymm must
                ' not be Nothing.
                If yyyymm.CompareTo(startMonth) >= 0 AndAlso yyyymm.CompareTo(endMonth) <= 0 Then
                    Return foodResidenceCost
                End If
            Next
            ' Reached when no record covers the month, including when the list is empty.
            Return Nothing
        End Function

    End Class

End Namespace
