' Stores a user's UserJusyochi records in a SortedList ordered by Util.DescendingComparer, keyed
' by the start value concatenated with the insurer code. Add, modify and remove all rebuild that
' key from the record's current fields, so neither field may change while the record is listed.
' Two month queries scan the values in key order: one returns the first record whose bounds
' enclose the month, the other copies every such record into a new list.
Namespace Business.Ledger.MUser.TO
    ''' <summary>
    ''' 住所地情報情報の一覧クラス
    ''' </summary>
    Public Class UserJusyochiInfoList
        Implements IUserJusyochiInfoList

        Private userJusyochiInfos As SortedList

        Public Sub New()
            userJusyochiInfos = New SortedList(New Util.DescendingComparer)
        End Sub

        ''' <summary>
        ''' 住所地情報を追加します。
        ''' </summary>
        ''' <param name="userJusyochiInfo">住所地情報 </param>
        Public Sub AddUserJusyochiInfo(ByVal userJusyochiInfo As UserJusyochi) Implements IUserJusyochiInfoList.AddUserJusyochiInfo
            Dim key As String = userJusyochiInfo.GetNinteiStart2Date()
            Dim sskey As String = userJusyochiInfo.GetSSHokensyaCD()
            ' The combined key lets several insurers share one start value; e.g. start "201504"
            ' with code "131001" is stored as "201504131001". Adding a record whose combined key
            ' already exists throws ArgumentException.
            userJusyochiInfos.Add(key + sskey, userJusyochiInfo)
        End Sub

        ''' <summary>
        ''' 住所地情報を更新します。
        ''' </summary>
        ''' <param name="userJusyochiInfo">更新対象の住所地情報</param>
        Public Sub ModifyUserJusyochiInfo(ByVal userJusyochiInfo As UserJusyochi) Implements IUserJusyochiInfoList.ModifyUserJusyochiInfo
            Dim key As String = userJusyochiInfo.GetNinteiStart2Date()
            Dim sskey As String = userJusyochiInfo.GetSSHokensyaCD()
            ' Remove then Add replaces the record under the same combined key, or inserts it if
            ' absent.
            userJusyochiInfos.Remove(key + sskey)
            userJusyochiInfos.Add(key + sskey, userJusyochiInfo)
        End Sub

        ''' <summary>
        ''' 住所地情報を削除します。
        ''' </summary>
        ''' <param name="userJusyochiInfo">削除対象の住所地情報</param>
        Public Sub RemoveUserJusyochiInfo(ByVal userJusyochiInfo As UserJusyochi) Implements IUserJusyochiInfoList.RemoveUserJusyochiInfo
            Dim key As String = userJusyochiInfo.GetNinteiStart2Date()
            Dim sskey As String = userJusyochiInfo.GetSSHokensyaCD()
            userJusyochiInfos.Remove(key + sskey)
        End Sub

        ''' <summary>
        ''' 住所地情報一覧を返します。
        ''' </summary>
        ''' <returns>住所地情報一覧</returns>
        Public Function GetAllUserJusyochiInfos() As IList Implements IUserJusyochiInfoList.GetAllUserJusyochiInfos
            ' A read-only live view in key order, not a copy.
            Return userJusyochiInfos.GetValueList()
        End Function


        ''' <summary>
        ''' 住所地情報を返します。
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>住所地情報</returns>
        Public Function GetuserJusyochiInfo(ByVal yyyymm As String) As UserJusyochi Implements IUserJusyochiInfoList.GetuserJusyochiInfo
            For Each userJusyochiInfo As UserJusyochi In userJusyochiInfos.GetValueList
                Dim ninteiStart2Date As String = userJusyochiInfo.GetNinteiStart2Date()
                Dim ninteiEnd2Date As String = userJusyochiInfo.GetNinteiEnd2Date()
                ' Text comparison, inclusive at both ends, so the month and the stored bounds must
                ' share a compatible form for the result to follow calendar order.
                If yyyymm.CompareTo(ninteiStart2Date) >= 0 AndAlso yyyymm.CompareTo(ninteiEnd2Date) <= 0 Then
                    Return userJusyochiInfo
                End If
            Next
            ' Reached when no record encloses the month, including when the list is empty.
            Return Nothing
        End Function

        ''' <summary>
        ''' 住所地情報一覧を返します。
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>住所地情報一覧</returns>
        Public Function GetUserJusyochiInfoList(ByVal yyyymm As String) As IList Implements IUserJusyochiInfoList.GetUserJusyochiInfoList
            ' A new ArrayList each call; empty, not Nothing, when no record matches.
            Dim jusyochiInfoList As IList = New ArrayList
            For Each userJusyochiInfo As UserJusyochi In userJusyochiInfos.GetValueList
                Dim ninteiStart2Date As String = userJusyochiInfo.GetNinteiStart2Date()
                Dim ninteiEnd2Date As String = userJusyochiInfo.GetNinteiEnd2Date()
                If yyyymm.CompareTo(ninteiStart2Date) >= 0 AndAlso yyyymm.CompareTo(ninteiEnd2Date) <= 0 Then
                    jusyochiInfoList.Add(userJusyochiInfo)
                End If
            Next
            Return jusyochiInfoList
        End Function

    End Class
End Namespace
