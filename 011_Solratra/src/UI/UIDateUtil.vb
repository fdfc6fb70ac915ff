' Derives month values from the current clock, shifting by one month around a day-of-month
' threshold.
Imports CustomControl

Namespace UI
Public Class UIDateUtil

    Public Shared Sub SetOfferMonth(ByVal dateBox As CustomControl.CustomDateTime)

        Dim retDATE As DateTime = DateTime.Now
        Dim nowDATE As DateTime = retDATE

        ' On days 1 to 10 the previous month is shown, e.g. March 5 gives February.
        If retDATE.Day <= 10 Then
            retDATE = retDATE.AddMonths(-1)
        End If

        dateBox.JapaneseDate = Util.DateUtil.ToJapaneseMonth(retDATE)

    End Sub

    ' 論理名：SKY月指定
    ' 判定は20日以降であれば1か月後の日付を返す。
    Public Shared Function SetSKYMonth() As DateTime

        Dim retDATE As DateTime = DateTime.Now
        Dim nowDATE As DateTime = retDATE

        If retDATE.Day >= 20 Then
            ' AddMonths clamps to the last valid day, e.g. January 31 becomes the end of February.
            retDATE = retDATE.AddMonths(1)
        End If

        Return retDATE

    End Function

    ''' <summary>
    ''' 請求月を取得します。
    ''' </summary>
    ''' <param name="dateBox"></param>
    ''' <remarks></remarks>
    Public Shared Sub SetClaimMonth(ByVal dateBox As CustomControl.CustomComboBox)

        Dim retDATE As DateTime = DateTime.Now
        Dim nowDATE As DateTime = retDATE
        Dim lastmm As Integer = retDATE.Day
        Dim startDate As DateTime = retDATE.AddMonths(1)
        Dim lstDate As IList = New ArrayList

        lstDate.Add(Util.DateUtil.ToJapaneseMonth(retDATE))
        lstDate.Add(Util.DateUtil.ToJapaneseMonth(startDate))

        ' Clearing first keeps repeated calls from appending; each item's index from Items.Add
        ' keys its SubItems entry.
        dateBox.Clear()

        For Each itm As String In lstDate
            Dim wki As Integer = dateBox.Items.Add(itm)
            dateBox.SubItems.Add(wki, itm)
        Next itm

        ' After the 20th the second entry, next month, is preselected; on the 20th itself the
        ' current month stays.
        If lastmm > 20 Then
            dateBox.SelectedIndex = 1
        Else
            dateBox.SelectedIndex = 0
        End If

    End Sub
End Class
End Namespace
