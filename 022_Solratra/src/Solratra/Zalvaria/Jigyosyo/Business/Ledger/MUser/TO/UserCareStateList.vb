' Keeps a user's care-state periods in a SortedList keyed by start date and ordered by
' DescendingComparer, and answers date and month queries against it. Add, Modify and Remove all
' find a period by its start date, so two periods cannot share one. The single-entry lookups turn
' a month into one date through DateUtil and return the first period, in the list's order, whose
' inclusive range holds that date; the styled variant also skips periods by care state code.
' GetUserCareStates compares six-character year-month prefixes instead and returns every
' overlapping period.
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Public Class UserCareStateList : Implements IUserCareStateList

    '要介護状態リスト
    Private userCareStates As New SortedList(New DescendingComparer())
    Sub New()

    End Sub

    ''' <summary>
    ''' 利用者要介護状態の追加
    ''' </summary>
    ''' <param name="userCareState">利用者要介護状態</param>
    ''' <remarks></remarks>
    Public Sub AddUserCareState(ByVal userCareState As UserCareState) _
           Implements IUserCareStateList.AddUserCareState
        Dim key As String = userCareState.GetStartDate
        ' SortedList.Add throws ArgumentException for a start date already present, and for a
        ' Nothing key.
        userCareStates.Add(key, userCareState)
    End Sub

    ''' <summary>
    ''' 利用者要介護状態の変更
    ''' </summary>
    ''' <param name="userCareState">利用者要介護状態</param>
    ''' <remarks></remarks>
    Public Sub ModifyUserCareState(ByVal userCareState As UserCareState) _
           Implements IUserCareStateList.ModifyUserCareState
        Dim key As String = userCareState.GetStartDate
        ' Removing first lets Add succeed; Remove ignores a missing key, so this also adds a
        ' period that was never stored.
        userCareStates.Remove(key)
        userCareStates.Add(key, userCareState)
    End Sub

    ''' <summary>
    ''' 利用者要介護状態の削除
    ''' </summary>
    ''' <param name="userCareState">利用者要介護状態</param>
    ''' <remarks></remarks>
    Public Sub RemoveUserCareState(ByVal userCareState As UserCareState) _
           Implements IUserCareStateList.RemoveUserCareState
        ' Only the key matters, so the argument need not be the stored instance.
        Dim key As String = userCareState.GetStartDate
        userCareStates.Remove(key)
    End Sub

    ''' <summary>
    ''' 利用者要介護状態リスト
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAllUserCareStates() As IList _
           Implements IUserCareStateList.GetAllUserCareStates
        ' A read-only view over the sorted values that reflects later changes to the list.
        Return userCareStates.GetValueList
    End Function

    ''' <summary>
    ''' 利用者要介護状態(キーで検索)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetUserCareState(ByVal startDate As String) As UserCareState _
           Implements IUserCareStateList.GetUserCareState
        ' The non-generic indexer returns Nothing for an unknown start date instead of throwing.
        Return CType(userCareStates.Item(startDate), UserCareState)
    End Function

    ''' <summary>
    ''' 利用者要介護状態(月末日)
    ''' </summary>
    ''' <param name="yyyymm">年月</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetUserCareStateByEndOfMonth(ByVal yyyymm As String) As UserCareState _
           Implements IUserCareStateList.GetUserCareStateByEndOfMonth
        Dim yyyymmdd As String = DateUtil.ToJapaneseMonth(yyyymm)
        ' The False flag is the only difference from GetUserCareStateByStartOfMonth, which passes
        ' True.
        Dim targetDate As String = DateUtil.ToDominicalDate(yyyymmdd, False)
        Return GetUserCareStateByDate(targetDate)
    End Function

    ''' <summary>
    ''' 利用者要介護状態(月末日)
    ''' </summary>
    ''' <param name="yyyymm">年月</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetUserCareStateByEndOfMonth(ByVal yyyymm As String, ByVal styleNo As String) As UserCareState _
           Implements IUserCareStateList.GetUserCareStateByEndOfMonth
        Dim yyyymmdd As String = DateUtil.ToJapaneseMonth(yyyymm)
        Dim targetDate As String = DateUtil.ToDominicalDate(yyyymmdd, False)
        Return GetUserCareStateByDates(targetDate, styleNo)
    End Function

    ''' <summary>
    ''' 利用者要介護状態(月初日)
    ''' </summary>
    ''' <param name="yyyymm">年月</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetUserCareStateByStartOfMonth(ByVal yyyymm As String) As UserCareState _
           Implements IUserCareStateList.GetUserCareStateByStartOfMonth
        Dim yyyymmdd As String = DateUtil.ToJapaneseMonth(yyyymm)
        Dim targetDate As String = DateUtil.ToDominicalDate(yyyymmdd, True)
        Return GetUserCareStateByDate(targetDate)
    End Function

    ''' <summary>
    ''' 利用者要介護状態リスト
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetUserCareStates(ByVal yyyymm As String) As IList _
           Implements IUserCareStateList.GetUserCareStates
        ' A new list is built on each call, so callers may change it freely.
        Dim userCareStateList As IList = New ArrayList()
        For Each userCareState As UserCareState In userCareStates.GetValueList()
            ' Both dates must have at least six characters, or Substring throws. For yyyymm
            ' 202404, a period from 20240115 to 20250131 becomes 202401 to 202501 and is included,
            ' while one ending 20240331 is not.
            Dim startYyyymm As String = userCareState.GetStartDate().Substring(0, 6)
            Dim endYyyymm As String = userCareState.GetEndDate().Substring(0, 6)
            If yyyymm.CompareTo(startYyyymm) >= 0 _
                AndAlso yyyymm.CompareTo(endYyyymm) <= 0 Then
                userCareStateList.Add(userCareState)
            End If
        Next
        Return userCareStateList
    End Function

    ''' <summary>
    ''' 利用者要介護状態(対象日検索)
    ''' </summary>
    ''' <param name="yyyymmdd">対象年月日</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetUserCareStateByDate(ByVal yyyymmdd As String) As UserCareState
        For Each userCareState As UserCareState In userCareStates.GetValueList()
            Dim startDate As String = userCareState.GetStartDate()
            Dim endDate As String = userCareState.GetEndDate()
            ' Inclusive at both ends by string comparison, so the target and the stored dates must
            ' use the same digit layout.
            If startDate.CompareTo(yyyymmdd) <= 0 And endDate.CompareTo(yyyymmdd) >= 0 Then
                Return userCareState
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 利用者要介護状態(対象日検索)
    ''' </summary>
    ''' <param name="yyyymmdd">対象年月日</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetUserCareStateByDates(ByVal yyyymmdd As String, ByVal styleNo As String) As UserCareState
        For Each userCareState As UserCareState In userCareStates.GetValueList()
            Dim startDate As String = userCareState.GetStartDate()
            Dim endDate As String = userCareState.GetEndDate()
            Dim careStateCode As String = userCareState.GetCareStateCode
            If startDate.CompareTo(yyyymmdd) <= 0 And endDate.CompareTo(yyyymmdd) >= 0 Then
                ' Both of the first two Case groups apply the same rule: skip code "06". Style
                ' "27" skips codes from "21" to "25" in string order, so "23" is skipped and "06"
                ' or "26" is kept. Any other styleNo matches nothing.
                Select Case styleNo
                    Case "03", "04", "05", "06", "07", "20", "22", "25", "08", "09", "10", "18"
                        If Not careStateCode.Equals("06") Then
                            ' A skipped period does not end the search; a later covering period in
                            ' key order can still be returned.
                            Return userCareState
                        End If
                    Case "14", "15", "16", "17", "19", "21", "23"
                        If Not careStateCode.Equals("06") Then
                            Return userCareState
                        End If
                    Case "27"
                        If careStateCode.CompareTo("21") < 0 OrElse careStateCode.CompareTo("25") > 0 Then
                            Return userCareState
                        End If
                End Select
            End If
        Next
        ' Nothing when no period covers the date or every covering period was filtered out.
        Return Nothing
    End Function
End Class
End Namespace
