' Keeps a user's social welfare reduction entries in a SortedList keyed only by start month and
' ordered by Util.DescendingComparer. Add, modify and remove rebuild the key from the entry's
' current start month. The month lookup scans the values in key order for the first period
' containing the month.
Imports System.Collections.Generic
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
    Public Class UserSocialWelfareReductionList
        Implements IUserSocialWelfareReductionList

        Private userSocialWelfareReductions As SortedList

        Public Sub New()
            userSocialWelfareReductions = New SortedList(New Util.DescendingComparer)
        End Sub

        Public Sub AddUserSocialWelfareReduction(ByVal userSocialWelfareReduction As Business.Ledger.MUser.TO.UserSocialWelfareReduction) Implements Business.Ledger.MUser.TO.IUserSocialWelfareReductionList.AddUserSocialWelfareReduction
            Dim key As String = userSocialWelfareReduction.GetStartMonth()
            ' Two entries with the same start month share a key, so the second Add throws
            ' ArgumentException; use Modify to replace one.
            userSocialWelfareReductions.Add(key, userSocialWelfareReduction)
        End Sub

        Public Sub ModifyUserSocialWelfareReduction(ByVal userSocialWelfareReduction As Business.Ledger.MUser.TO.UserSocialWelfareReduction) Implements Business.Ledger.MUser.TO.IUserSocialWelfareReductionList.ModifyUserSocialWelfareReduction
            Dim key As String = userSocialWelfareReduction.GetStartMonth()
            ' Remove ignores a missing key, which makes this an upsert. If SetStartMonth changed
            ' the month after adding, the entry under the old month stays.
            userSocialWelfareReductions.Remove(key)
            userSocialWelfareReductions.Add(key, userSocialWelfareReduction)
        End Sub

        Public Sub RemoveUserSocialWelfareReduction(ByVal userSocialWelfareReduction As Business.Ledger.MUser.TO.UserSocialWelfareReduction) Implements Business.Ledger.MUser.TO.IUserSocialWelfareReductionList.RemoveUserSocialWelfareReduction
            Dim key As String = userSocialWelfareReduction.GetStartMonth()
            userSocialWelfareReductions.Remove(key)
        End Sub

        Public Function GetAllUserSocialWelfareReductions() As System.Collections.IList Implements Business.Ledger.MUser.TO.IUserSocialWelfareReductionList.GetAllUserSocialWelfareReductions
            Return userSocialWelfareReductions.GetValueList()
        End Function

        Public Function GetuserSocialWelfareReduction(ByVal yyyymm As String) As UserSocialWelfareReduction Implements Business.Ledger.MUser.TO.IUserSocialWelfareReductionList.GetuserSocialWelfareReduction
            For Each userSocialWelfareReduction As UserSocialWelfareReduction In userSocialWelfareReductions.GetValueList

                Dim startMonth As String = userSocialWelfareReduction.GetStartMonth()
                Dim endMonth As String = userSocialWelfareReduction.GetEndMonth()

                ' Both ends use inclusive string comparison. With periods 202304 to 202309 and
                ' 202307 to 202312, month 202308 falls in both, and whichever comes first in the
                ' comparer's order is returned.
                If yyyymm.CompareTo(startMonth) >= 0 AndAlso yyyymm.CompareTo(endMonth) <= 0 Then
                    Return userSocialWelfareReduction
                End If

            Next

            ' If no period contains the month, including when the list is empty, the result is
            ' Nothing.
            Return Nothing
        End Function
    End Class
End Namespace
