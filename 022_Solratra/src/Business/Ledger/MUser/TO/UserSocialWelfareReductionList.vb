' Holds a user's social-welfare reduction periods in a SortedList keyed by start month and ordered
' by Util.DescendingComparer. Add, modify and remove rebuild the key from the record's current
' start month, so that month must not change while the record is listed, and one start month holds
' one record. The month query returns the first record, in key order, whose inclusive bounds
' enclose the month.
Namespace Business.Ledger.MUser.TO
    ''' <summary>
    ''' 社会福祉軽減情報情報の一覧クラス
    ''' </summary>
    Public Class UserSocialWelfareReductionList
        Implements IUserSocialWelfareReductionList

        Private userSocialWelfareReductions As SortedList

        Public Sub New()
            ' The comparer decides both which keys count as duplicates and the order in which the
            ' month query tries the records.
            userSocialWelfareReductions = New SortedList(New Util.DescendingComparer)
        End Sub

        ''' <summary>
        ''' 社会福祉軽減情報を追加します。
        ''' </summary>
        ''' <param name="userSocialWelfareReduction">社会福祉軽減情報 </param>
        Public Sub AddUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction) Implements IUserSocialWelfareReductionList.AddUserSocialWelfareReduction
            Dim key As String = userSocialWelfareReduction.GetStartMonth()
            ' Throws ArgumentException if that start month is already present.
            userSocialWelfareReductions.Add(key, userSocialWelfareReduction)
        End Sub

        ''' <summary>
        ''' 社会福祉軽減情報を更新します。
        ''' </summary>
        ''' <param name="userSocialWelfareReduction">更新対象の社会福祉軽減情報</param>
        Public Sub ModifyUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction) Implements IUserSocialWelfareReductionList.ModifyUserSocialWelfareReduction
            Dim key As String = userSocialWelfareReduction.GetStartMonth()
            ' Insert-or-replace: removing an absent key is ignored, so the Add cannot collide.
            userSocialWelfareReductions.Remove(key)
            userSocialWelfareReductions.Add(key, userSocialWelfareReduction)
        End Sub

        ''' <summary>
        ''' 社会福祉軽減情報を削除します。
        ''' </summary>
        ''' <param name="userSocialWelfareReduction">削除対象の社会福祉軽減情報</param>
        Public Sub RemoveUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction) Implements IUserSocialWelfareReductionList.RemoveUserSocialWelfareReduction
            Dim key As String = userSocialWelfareReduction.GetStartMonth()
            userSocialWelfareReductions.Remove(key)
        End Sub

        ''' <summary>
        ''' 社会福祉軽減情報一覧を返します。
        ''' </summary>
        ''' <returns>社会福祉軽減情報一覧</returns>
        Public Function GetAllUserSocialWelfareReductions() As IList Implements IUserSocialWelfareReductionList.GetAllUserSocialWelfareReductions
            ' A read-only live view, not a copy.
            Return userSocialWelfareReductions.GetValueList()
        End Function

        ''' <summary>
        ''' 社会福祉軽減情報を返します。
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>社会福祉軽減情報</returns>
        Public Function GetuserSocialWelfareReduction(ByVal yyyymm As String) As UserSocialWelfareReduction Implements IUserSocialWelfareReductionList.GetuserSocialWelfareReduction
            For Each reduction As UserSocialWelfareReduction In userSocialWelfareReductions.GetValueList
                Dim startMonth As String = reduction.GetStartMonth()
                Dim endMonth As String = reduction.GetEndMonth()
                ' Text comparison, inclusive at both ends: "201504" matches "201504"–"201504", and
                ' a record with an empty end month never matches a non-empty month.
                If yyyymm.CompareTo(startMonth) >= 0 AndAlso yyyymm.CompareTo(endMonth) <= 0 Then
                    Return reduction
                End If
            Next
            ' Reached when no period covers the month, including when the list is empty.
            Return Nothing
        End Function

    End Class
End Namespace
