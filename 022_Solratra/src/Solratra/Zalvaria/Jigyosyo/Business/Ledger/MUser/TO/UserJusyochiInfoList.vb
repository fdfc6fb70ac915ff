' Keeps a user's address-location entries in a SortedList ordered by Util.DescendingComparer. Each
' key is the entry's second certification start date joined to its insurer code. Add, modify and
' remove all rebuild that key from the entry's current fields. The two month queries walk the
' values in key order and keep the entries whose start-to-end range contains the month: one
' returns the first hit, the other returns all hits.
Imports System.Collections.Generic
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

    ''' <summary>
    ''' 住所地情報リストクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UserJusyochiInfoList
        Implements IUserJusyochiInfoList

        Private userJusyochiInfos As SortedList

        Public Sub New()
            userJusyochiInfos = New SortedList(New Util.DescendingComparer)
        End Sub

        Public Sub AddUserJusyochiInfo(ByVal userJusyochiInfo As Business.Ledger.MUser.TO.UserJusyochi) Implements Business.Ledger.MUser.TO.IUserJusyochiInfoList.AddUserJusyochiInfo
            ' Keys join the two strings with no separator, so start "202304" and code "131001"
            ' give "202304131001". If an entry with the same pair is already present,
            ' SortedList.Add throws ArgumentException.
            Dim key As String = userJusyochiInfo.GetNinteiStart2Date() + userJusyochiInfo.GetSSHokensyaCD()
            userJusyochiInfos.Add(key, userJusyochiInfo)
        End Sub

        Public Sub ModifyUserJusyochiInfo(ByVal userJusyochiInfo As Business.Ledger.MUser.TO.UserJusyochi) Implements Business.Ledger.MUser.TO.IUserJusyochiInfoList.ModifyUserJusyochiInfo
            Dim key As String = userJusyochiInfo.GetNinteiStart2Date() + userJusyochiInfo.GetSSHokensyaCD()
            ' Removing first turns this into an upsert, since Remove ignores a missing key. If the
            ' start date or insurer code changed after the entry was added, the old entry stays
            ' under its old key.
            userJusyochiInfos.Remove(key)
            userJusyochiInfos.Add(key, userJusyochiInfo)
        End Sub

        Public Sub RemoveUserJusyochiInfo(ByVal userJusyochiInfo As Business.Ledger.MUser.TO.UserJusyochi) Implements Business.Ledger.MUser.TO.IUserJusyochiInfoList.RemoveUserJusyochiInfo
            Dim key As String = userJusyochiInfo.GetNinteiStart2Date() + userJusyochiInfo.GetSSHokensyaCD()
            userJusyochiInfos.Remove(key)
        End Sub

        Public Function GetAllUserJusyochiInfos() As System.Collections.IList Implements Business.Ledger.MUser.TO.IUserJusyochiInfoList.GetAllUserJusyochiInfos
            Return userJusyochiInfos.GetValueList()
        End Function

        Public Function GetuserJusyochiInfo(ByVal yyyymm As String) As UserJusyochi Implements Business.Ledger.MUser.TO.IUserJusyochiInfoList.GetuserJusyochiInfo
            For Each userJusyochiInfo As UserJusyochi In userJusyochiInfos.GetValueList

                Dim ninteiStart2Date As String = userJusyochiInfo.GetNinteiStart2Date()
                Dim ninteiEnd2Date As String = userJusyochiInfo.GetNinteiEnd2Date()

                ' Both bounds are inclusive and are compared as plain strings, so yyyymm must
                ' share the stored dates' format. The first entry in key order that matches is
                ' returned.
                If yyyymm.CompareTo(ninteiStart2Date) >= 0 AndAlso yyyymm.CompareTo(ninteiEnd2Date) <= 0 Then

                    Return userJusyochiInfo

                End If

            Next

            Return Nothing
        End Function

        Public Function GetUserJusyochiInfoList(ByVal yyyymm As String) As System.Collections.IList Implements Business.Ledger.MUser.TO.IUserJusyochiInfoList.GetUserJusyochiInfoList

            Dim resultList As IList = New ArrayList()

            For Each userJusyochiInfo As UserJusyochi In userJusyochiInfos.GetValueList

                Dim ninteiStart2Date As String = userJusyochiInfo.GetNinteiStart2Date()
                Dim ninteiEnd2Date As String = userJusyochiInfo.GetNinteiEnd2Date()

                If yyyymm.CompareTo(ninteiStart2Date) >= 0 AndAlso yyyymm.CompareTo(ninteiEnd2Date) <= 0 Then

                    resultList.Add(userJusyochiInfo)

                End If

            Next

            ' Unlike the single lookup, no match gives an empty list rather than Nothing.
            Return resultList

        End Function

    End Class

End Namespace
