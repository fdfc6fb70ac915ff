Imports Business.Common.Resources
Imports Business.Master
Imports Business.Master.TO
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MUser
Imports Business.Ledger.MUser.TO
Imports System.Windows.Forms
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Util
Imports UI.Util

Namespace UI.Invoice
''' <summary>
''' Has no fields; every member is Shared and independent. A check either returns normally or
''' throws, so when a caller chains several, the first failure ends the sequence and leaves only
''' that failure's control pink.
''' </summary>
Public Class InvoiceDataValidator

    ''' <summary>
    ''' 未来チェック（開始年月日）
    ''' </summary>
    ''' <param name="dateBox">開始年月日</param>
    ''' <param name="serviceMonth">サービス年月</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckFutureDaysStart(ByVal dateBox As CustomControl.CustomDateTime, _
                                           ByVal serviceMonth As String)

        Dim toMonth As Integer
        ' The control's era date becomes a Western yyyyMMdd string, and its first six characters
        ' give yyyyMM. As an integer that orders the same way as the calendar, so one integer
        ' comparison with serviceMonth (also yyyyMM) tells which month is later.
        toMonth = CInt(DateUtil.ToDominicalDate(dateBox.JapaneseDate).Substring(0, 6))

        'サービス年月 ＜ 請求年月 
        If CInt(serviceMonth) < toMonth Then
            ' Fails when the chosen date falls in a month after the service month. A date in the
            ' month after the service month fails, while a date in the same or an earlier month
            ' passes. The pink is set before the throw so the field stays marked while the message
            ' is shown.
            dateBox.ComboColor = Color.Pink '日付を赤に
            ' No message arguments are passed, only the code and the control, which the exception
            ' carries back to the caller.
            Throw New InvalidDataException("WKN031", dateBox)
        End If

        ' Reached only on a pass, clearing pink left on this control by an earlier failed run.
        dateBox.ComboColor = Color.White
    End Sub

    ''' <summary>
    ''' 未来チェック（終了年月日）
    ''' </summary>
    ''' <param name="dateBox">終了年月日</param>
    ''' <param name="serviceMonth">サービス年月</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckFutureDaysEnd(ByVal dateBox As CustomControl.CustomDateTime, _
                                           ByVal serviceMonth As String)

        Dim toMonth As Integer
        ' The same month rule as CheckFutureDaysStart, applied to the end-date control. The two
        ' bodies are identical, so a change to the rule needs to be made in both.
        toMonth = CInt(DateUtil.ToDominicalDate(dateBox.JapaneseDate).Substring(0, 6))

        'サービス年月 ＜ 請求年月 
        If CInt(serviceMonth) < toMonth Then
            ' A date in a later month than serviceMonth fails and is marked, exactly as for the
            ' start date.
            dateBox.ComboColor = Color.Pink '日付を赤に
            Throw New InvalidDataException("WKN031", dateBox)
        End If

        ' Pass path only, clearing any earlier pink.
        dateBox.ComboColor = Color.White
    End Sub

    ''' <summary>
    ''' 制限チェック（開始年月日）
    ''' </summary>
    ''' <param name="startDay">開始年月日</param>
    ''' <param name="serviceMonth">サービス年月</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckDayRange(ByVal startDay As CustomControl.CustomDateTime, _
                                                   ByVal serviceMonth As String)

        '開始/終了年月日
        Dim tcstartDay As String = DateUtil.ToDominicalDate(startDay.JapaneseDate)
        ' With the False flag, the day part of the converted service month is used as that month's
        ' last day. CheckRealDays and CheckMaxClaimYmm read the same conversion the same way. Its
        ' first six characters are the service yyyyMM.
        Dim tcserviceMonth As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(serviceMonth), False)

        'サービス年月と開始年月が同じとき
        If tcstartDay.Substring(0, 6) = tcserviceMonth.Substring(0, 6) Then
            '制限チェック
            If tcserviceMonth.Substring(6, 2) - tcstartDay.Substring(6, 2) + 1 > 30 Then
                ' Same-month case: inclusive days from the start day to the month's end. The
                ' Substring pieces are strings, and VB converts them to numbers for the
                ' arithmetic. In a 31-day month, a start on day 1 gives 31 - 1 + 1 = 31 and fails,
                ' while day 2 gives 30 and passes.
                startDay.ComboColor = Color.Pink '日付を赤に
                ' Message code WKN032 is shared by every CheckDayRange overload that limits a span
                ' to 30 days.
                Throw New InvalidDataException("WKN032", startDay)
            End If
        Else '開始年月がサービス年月の前月の時
            ' Declared Double so the two-digit string assigned below converts implicitly. It holds
            ' the length of the start date's month.
            Dim tcselectMonth2 As Double

            ' Builds the first day of the service month from serviceMonth's yyyy and MM parts.
            ' serviceMonth must hold at least six digits in yyyyMM form, or the Substring and CInt
            ' calls throw.
            Dim tdtest As New Date(CInt(serviceMonth.Substring(0, 4)), CInt(serviceMonth.Substring(4, 2)), 1)
            ' Stepping back one month from day 1 lands on day 1 of the previous month and crosses
            ' year ends as well, so a January service month yields December of the year before.
            tdtest = tdtest.AddMonths(-1)

            ' Equal-length yyyyMM strings compare in calendar order. A start more than one month
            ' before the service month therefore fails here, before any span arithmetic runs.
            If tcstartDay.Substring(0, 6) < tdtest.ToString("yyyyMM") Then
                ' The start date control is marked because the start is too early.
                startDay.ComboColor = Color.Pink '日付を赤に
                Throw New InvalidDataException("WKN032", startDay)
            End If

            ' Converts only the first eight characters of the era date with the False flag. As
            ' with the service month, the day part of the result is taken as the last day of the
            ' start's month.
            tcselectMonth2 = DateUtil.ToDominicalDate(startDay.JapaneseDate.Substring(0, 8), False).Substring(6, 2)

            '制限チェック
            If tcserviceMonth.Substring(6, 2) + tcselectMonth2 - tcstartDay.Substring(6, 2) + 1 > 30 Then
                ' Cross-month span: days left in the start month plus every day of the service
                ' month. With a 28-day service month after a 31-day month, starting on day 30
                ' gives 28 + 31 - 30 + 1 = 30 and passes, while day 29 gives 31 and fails.
                startDay.ComboColor = Color.Pink '日付を赤に
                Throw New InvalidDataException("WKN032", startDay)
            End If
        End If

        ' Pass path only; both the same-month and cross-month branches reach here when within 30
        ' days.
        startDay.ComboColor = Color.White
    End Sub

    ''' <summary>
    ''' 制限チェック（開始・終了年月日）
    ''' </summary>
    ''' <param name="startDay">開始年月日</param>
    ''' <param name="endDay">終了年月日</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckDayRange(ByVal startDay As CustomControl.CustomDateTime, _
                                                   ByVal endDay As CustomControl.CustomDateTime)
        ' The two dates as Western yyyyMMdd strings, plus a scratch Date used only for the
        ' January-to-March case.
        Dim tcstartDay As String
        Dim tcendDay As String
        Dim tdtest As Date


        ' Both controls are cleared before any test. A pass therefore leaves both white, and a
        ' failure repaints only endDay. There is no reset at the end of the method.
        endDay.ComboColor = Color.White
        startDay.ComboColor = Color.White

        '開始/終了年月日
        tcstartDay = DateUtil.ToDominicalDate(startDay.JapaneseDate)
        ' Both conversions must succeed before the month prefixes can be compared. Year and month
        ' sit in characters 0 to 5 and the day in characters 6 and 7.
        tcendDay = DateUtil.ToDominicalDate(endDay.JapaneseDate)

        '開始/終了年月日が同じ年月（yyyymm）のとき。
        If tcstartDay.Substring(0, 6) = tcendDay.Substring(0, 6) Then
            '制限チェック。（終了日dd - 開始日dd + 1) ＞ 30であれば。
            If tcendDay.Substring(6, 2) - tcstartDay.Substring(6, 2) + 1 > 30 Then
                ' Same-month case: inclusive count end - start + 1, with the string pieces
                ' converted by VB. Day 1 to day 31 gives 31 and fails, and day 1 to day 30 gives
                ' 30 and passes.
                endDay.ComboColor = Color.Pink '日付を赤に
                ' Every failure in this overload is reported against the end date, even when the
                ' start is the date that makes the span too long.
                Throw New InvalidDataException("WKN032", endDay)
            End If
        Else '開始/終了年月日が異なる年月の時
            '開始年月が1月、終了年月が3月
            If tcstartDay.Substring(4, 2).Equals("01") And tcendDay.Substring(4, 2).Equals("03") Then
                '開始年月次月が2月
                tdtest = startDay.DateValue
                ' Moving one month forward from January gives February of the same year; AddMonths
                ' clamps day 31 to February's last day rather than throwing. The leap-year test
                ' below reads the year of the February in between.
                tdtest = tdtest.AddMonths(1)
                '閏年？
                If Date.IsLeapYear(tdtest.Year) Then '閏年なら
                    '件数エラー
                    endDay.ComboColor = Color.Pink '日付を赤に
                    ' In a leap year, even the shortest January-to-March span, day 31 to day 1,
                    ' covers 1 + 29 + 1 = 31 days. Every pair reaching this branch therefore
                    ' fails.
                    Throw New InvalidDataException("WKN032", endDay)
                Else 'それ以外
                    '1/31～3/1以外なら件数エラー
                    If Not tcstartDay.Substring(4, 4).Equals("0131") OrElse Not tcendDay.Substring(4, 4).Equals("0301") Then
                        ' In a common year the shortest span, January 31 to March 1, covers 1 + 28
                        ' + 1 = 30 days. It is the only pair accepted; any other start or end day
                        ' makes the span longer.
                        endDay.ComboColor = Color.Pink '日付を赤に
                        Throw New InvalidDataException("WKN032", endDay)
                    End If
                End If
            Else
                ' Outside the January-to-March case, a start month earlier than the month before
                ' the end month means the span crosses two month boundaries, and it fails at once.
                ' A start exactly one month before the end month goes on to the span arithmetic.
                If tcstartDay.Substring(0, 6) < endDay.DateValue.AddMonths(-1).ToString("yyyyMM") Then
                    endDay.ComboColor = Color.Pink '日付を赤に
                    Throw New InvalidDataException("WKN032", endDay)
                End If

                Dim tcselectMonth2 As Double
                ' The day part of the converted start month, read as that month's length. It is
                ' the same conversion used in the serviceMonth overload.
                tcselectMonth2 = DateUtil.ToDominicalDate(startDay.JapaneseDate.Substring(0, 8), False).Substring(6, 2)

                '制限チェック。
                '（終了日dd + 開始日が属する月の日数  - 開始日dd + 1）＞ 30であれば。
                If tcendDay.Substring(6, 2) + tcselectMonth2 - tcstartDay.Substring(6, 2) + 1 > 30 Then
                    ' Days left in the start month plus the end day. A start on day 20 of a 31-day
                    ' month with end day 19 gives 19 + 31 - 20 + 1 = 31 and fails, while end day
                    ' 18 gives 30 and passes.
                    endDay.ComboColor = Color.Pink '日付を赤に
                    Throw New InvalidDataException("WKN032", endDay)
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' 実日数チェック
    ''' </summary>
    ''' <param name="numberBox">実日数</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckRealDays(ByVal numberBox As CustomControl.CustomNumber)
        '30日を超えていればエラー
        If CDbl(numberBox.Value) > 30 Then
            ' A fixed ceiling of 30 regardless of the month's length; 30 itself passes. This
            ' overload never sets the box back to white.
            numberBox.BackColor = Color.Pink
            ' Message code WKN033 with the control only, no arguments.
            Throw New InvalidDataException("WKN033", numberBox)
        End If
    End Sub

    ''' <summary>
    ''' 実日数チェック
    ''' </summary>
    ''' <param name="numberBox">実日数</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckRealDays(ByVal numberBox As CustomControl.CustomNumber,
                                    ByVal dateBox As CustomControl.CustomDateTime,
                                    ByVal dateBox2 As CustomControl.CustomDateTime,
                                    ByVal serviceMonth As String)

        ' Defaults to day 1, so when dateBox2 lies in a different month from the service month,
        ' the whole service month counts.
        Dim todate2 As Integer = 1
        ' serviceMonth is compared as a yyyyMM string against the first six characters of
        ' dateBox2's converted date.
        If serviceMonth = DateUtil.ToDominicalDate(dateBox2.JapaneseDate).Substring(0, 6) Then
            ' The two-character day string converts implicitly to Integer.
            todate2 = DateUtil.ToDominicalDate(dateBox2.JapaneseDate).Substring(6, 2)
        End If

        '月末日から日数を引く
        Dim todate As Integer = CInt(DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(serviceMonth), False).Substring(6, 2))
        ' Inclusive days from todate2 to the service month's last day. In a 31-day month, dateBox2
        ' on day 10 gives 31 - 10 + 1 = 22, and dateBox2 outside the month gives 31.
        Dim tcSyoyou As Integer = todate - todate2 + 1
        ' Capped at 30, the same ceiling as the one-argument CheckRealDays, so the 31-day case
        ' above still allows only 30.
        If tcSyoyou > 30 Then
            ' After the cap, the limit is never above 30.
            tcSyoyou = 30
        End If

        ' Entering more days than the limit fails; entering exactly the limit passes.
        If tcSyoyou < CInt(numberBox.Value) Then
            ' The single-element array carries the computed limit to the exception as its one
            ' string argument.
            Dim tcstring(0) As String
            numberBox.BackColor = Color.Pink '背景色をピンク
            ' Written as plain integer text, with no padding.
            tcstring(0) = tcSyoyou.ToString
            ' Unlike the one-argument overload, a pass here does not touch the color either way.
            Throw New InvalidDataException("WKN034", tcstring, numberBox)
        End If

    End Sub

    ''' <summary>
    ''' 請求数年月チェック
    ''' </summary>
    ''' <param name="numberBox">請求数年月</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckMaxClaimYmm(ByVal numberBox As CustomControl.CustomNumber, _
                                       ByVal serviceMonth As String)

        'サービス年月の最終日の「dd」を抜き出す
        Dim tccount As Integer = CInt(DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(serviceMonth), False).Remove(0, 6))

        '請求数年月が最終日より大きい場合エラー
        If tccount < CInt(numberBox.Value) Then
            ' Remove(0, 6) drops the yyyyMM prefix and leaves the dd of the service month's last
            ' day. A value above it fails, so 31 in a 30-day month fails and 30 passes.
            numberBox.BackColor = Color.Pink '背景色をピンク
            Dim tcstring(0) As String
            ' The month-end day becomes the message argument, under the same code WKN034 that
            ' CheckRealDays uses.
            tcstring(0) = tccount.ToString
            ' A pass leaves the color as it was.
            Throw New InvalidDataException("WKN034", tcstring, numberBox)
        End If
    End Sub

    ''' <summary>
    ''' 昭和チェック
    ''' </summary>
    ''' <param name="startYYmmdd">訪問年月日</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckSyowa(ByVal startYYmmdd As CustomControl.CustomDateTime)
        '昭和元年12月25日より小さい値であればエラー
        If (CDbl(DateUtil.ToDominicalDate(startYYmmdd.JapaneseDate)) < 19261225) Then
            ' The converted yyyyMMdd is compared as a number. Because the digits run
            ' year-month-day, numeric order equals date order, so any date before the threshold
            ' fails.
            startYYmmdd.ComboColor = Color.Pink 'エラー発生時のコンボボックス(日付)の背景色の変更
            ' Only the date control is marked; a pass changes no color.
            Throw New InvalidDataException("WKN035", startYYmmdd)
        End If

    End Sub

    ''' <summary>
    ''' 制限チェック（開始・終了年月日）
    ''' </summary>
    ''' <param name="startDay">開始年月日</param>
    ''' <param name="endDay">終了年月日</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckDayRange(ByVal startDay As CustomControl.CustomDateTime, _
                           ByVal endDay As CustomControl.CustomDateTime, _
                           ByVal startRealDay As CustomControl.CustomNumber, _
                           ByVal outSideStay As CustomControl.CustomNumber, _
                           ByVal serviceYmm As String)

        ' tcstartDay holds the start as yyyyMMdd. The three Integers hold the first counted day,
        ' the last counted day and the resulting number of days inside the service month, all
        ' starting at 0 by VB default.
        Dim tcstartDay As String

        Dim tcstartJapaneseYmmdd As Integer
        Dim tcendJapaneseYmmdd As Integer
        Dim tcserviceJapaneseMonth As Integer

        ' All four controls are cleared up front, so a failure repaints only the boxes it blames.
        startDay.ComboColor = Color.White
        endDay.ComboColor = Color.White
        startRealDay.BackColor = Color.White
        ' The start of the counted range is set next. It is 1 when the start month is before
        ' serviceYmm, the start's own day when it is in serviceYmm, and it stays 0 when the start
        ' month is after serviceYmm.
        outSideStay.BackColor = Color.White

        '開始年月日
        tcstartDay = DateUtil.ToDominicalDate(startDay.JapaneseDate)

        'サービス年月日開始
        If tcstartDay.Substring(0, 6) < serviceYmm Then
            '開始年月日がサービス年月より前の場合 =1
            tcstartJapaneseYmmdd = 1
        End If

        'サービス年月日開始
        If tcstartDay.Substring(0, 6) = serviceYmm Then
            '開始年月日が当月の場合
            tcstartJapaneseYmmdd = tcstartDay.Substring(6, 2)
        End If

        'サービス年月日終了
        If String.IsNullOrEmpty(endDay.DominicalDate) Then
            ' With no end date, the count runs to the service month's last day, taken from the day
            ' part of the False conversion.
            tcendJapaneseYmmdd = CInt(DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(serviceYmm), False).Substring(6, 2))
        Else
            '終了年月日がある場合
            tcendJapaneseYmmdd = CInt(DateUtil.ToDominicalDate(endDay.JapaneseDate).Substring(6, 2))
        End If

        '前月まで支給 終了日 - 開始日が同月の場合のみ実施
        If Not String.IsNullOrEmpty(endDay.DominicalDate) Then
            '各画面で開始日 < サービス年月日 & 終了日 < サービス年月日の場合
            If tcstartDay.Substring(0, 6) < serviceYmm And DateUtil.ToDominicalDate(endDay.JapaneseDate).Substring(0, 6) < serviceYmm Then
                ' When both start and end fall before the service month, nothing lies inside the
                ' service month, so both ends of the range become 0.
                tcstartJapaneseYmmdd = 0
                tcendJapaneseYmmdd = 0
            End If
            If tcstartDay.Substring(0, 6) < serviceYmm And DateUtil.ToDominicalDate(endDay.JapaneseDate).Substring(0, 6) < serviceYmm Then
                ' The allowed count becomes 0, so any positive real-day or stay entry fails below.
                tcserviceJapaneseMonth = 0
            Else
                ' Otherwise the inclusive count. A start before the service month (1) and an end
                ' on day 20 give 20 - 1 + 1 = 20. Only the end's day part is used, whatever month
                ' it falls in.
                tcserviceJapaneseMonth = tcendJapaneseYmmdd - tcstartJapaneseYmmdd + 1
            End If
        Else '終了日なし 
            ' No end date: a start on day 11 of a 30-day service month gives 30 - 11 + 1 = 20.
            tcserviceJapaneseMonth = tcendJapaneseYmmdd - tcstartJapaneseYmmdd + 1
        End If

        '実日数（訪問月日数）
        If CDbl(IIf(CType(startRealDay, TextBox).Text = "", Nothing, startRealDay.Value)) > tcserviceJapaneseMonth Then
            '背景色をピンク
            startRealDay.BackColor = Color.Pink
            ' A blank box yields Nothing, which CDbl turns into 0, so an empty field passes this
            ' test. IIf evaluates both branches, so Value is read even when the text is blank.
            Dim tcstring(0) As String
            tcstring(0) = tcserviceJapaneseMonth.ToString
            ' The allowed day count is passed as the message argument.
            Throw New InvalidDataException("WKN036", tcstring, startRealDay)
        End If
        '宿泊利用日数
        If CDbl(IIf(CType(outSideStay, TextBox).Text = "", Nothing, outSideStay.Value)) > tcserviceJapaneseMonth Then
            '背景色をピンク
            outSideStay.BackColor = Color.Pink
            ' The stay-day box is tested on its own against the same count before the combined
            ' test.
            Dim tcstring(0) As String
            tcstring(0) = tcserviceJapaneseMonth.ToString
            ' Reported against the stay-day box.
            Throw New InvalidDataException("WKN036", tcstring, outSideStay)
        End If

        '実日数lblとtбy宿泊日数 の加算がサービス年月日超えでエラー
        If CDbl(IIf(CType(startRealDay, TextBox).Text = "", Nothing, startRealDay.Value)) + _
            CDbl(IIf(CType(outSideStay, TextBox).Text = "", Nothing, outSideStay.Value)) > tcserviceJapaneseMonth Then

            ' Each value can fit alone while the two together exceed the count. With a limit of
            ' 20, 12 real days and 10 stay days give 22 and fail; both boxes turn pink, and the
            ' real-day box is handed to the exception.
            startRealDay.BackColor = Color.Pink
            outSideStay.BackColor = Color.Pink
            Dim tcstring(0) As String
            tcstring(0) = tcserviceJapaneseMonth.ToString
            ' The same code and argument as the single-box failures.
            Throw New InvalidDataException("WKN036", tcstring, startRealDay)

        End If

    End Sub

    ''' <summary>
    ''' 制限チェック（開始・終了年月日）
    ''' </summary>
    ''' <param name="startDay">開始年月日</param>
    ''' <param name="endDay">終了年月日</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckDayRange2(ByVal startDay As CustomControl.CustomDateTime, _
                           ByVal endDay As CustomControl.CustomDateTime, _
                           ByVal startRealDay As CustomControl.CustomNumber, _
                           ByVal outSideStay As CustomControl.CustomNumber, _
                           ByVal serviceYmm As String)

        ' Differs from the five-argument CheckDayRange only in where the counted range starts.
        Dim tcstartDay As String

        Dim tcstartJapaneseYmmdd As Integer
        Dim tcendJapaneseYmmdd As Integer
        Dim tcserviceJapaneseMonth As Integer

        ' All four controls are cleared first, as in the other overload.
        startDay.ComboColor = Color.White
        endDay.ComboColor = Color.White
        startRealDay.BackColor = Color.White
        ' The start of the range is 1 whenever the start month is on or before serviceYmm, so a
        ' start inside the service month still counts from day 1. A later start month leaves it at
        ' 0.
        outSideStay.BackColor = Color.White

        '開始年月日
        tcstartDay = DateUtil.ToDominicalDate(startDay.JapaneseDate)

        'サービス年月日開始
        If tcstartDay.Substring(0, 6) <= serviceYmm Then
            '開始年月日がサービス年月以前の場合 =1
            tcstartJapaneseYmmdd = 1
        End If

        'サービス年月日終了
        If String.IsNullOrEmpty(endDay.DominicalDate) Then
            ' With no end date, the range ends on the service month's last day.
            tcendJapaneseYmmdd = CInt(DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(serviceYmm), False).Substring(6, 2))
        Else
            '終了年月日がある場合
            tcendJapaneseYmmdd = CInt(DateUtil.ToDominicalDate(endDay.JapaneseDate).Substring(6, 2))
        End If

        '前月まで支給 終了日 - 開始日が同月の場合のみ実施
        If Not String.IsNullOrEmpty(endDay.DominicalDate) Then
            '各画面で開始日 < サービス年月日 & 終了日 < サービス年月日の場合
            If tcstartDay.Substring(0, 6) < serviceYmm And DateUtil.ToDominicalDate(endDay.JapaneseDate).Substring(0, 6) < serviceYmm Then
                ' When both start and end fall before the service month, both range ends become 0.
                tcstartJapaneseYmmdd = 0
                tcendJapaneseYmmdd = 0
            End If

            If tcstartDay.Substring(0, 6) < serviceYmm And DateUtil.ToDominicalDate(endDay.JapaneseDate).Substring(0, 6) < serviceYmm Then
                ' The allowed count becomes 0, so any positive entry fails.
                tcserviceJapaneseMonth = 0
            Else
                ' An inclusive count from 1 to the end date's day.
                tcserviceJapaneseMonth = tcendJapaneseYmmdd - tcstartJapaneseYmmdd + 1
            End If

        Else '終了日なし 
            ' A start inside a 30-day service month with no end date gives 30 - 1 + 1 = 30 here,
            ' while the other overload would count from the start's own day.
            tcserviceJapaneseMonth = tcendJapaneseYmmdd - tcstartJapaneseYmmdd + 1
        End If

        '実日数（訪問月日数）
        If CDbl(IIf(CType(startRealDay, TextBox).Text = "", Nothing, startRealDay.Value)) > tcserviceJapaneseMonth Then
            '背景色をピンク
            startRealDay.BackColor = Color.Pink
            ' A blank box counts as 0 through CDbl(Nothing).
            Dim tcstring(0) As String
            tcstring(0) = tcserviceJapaneseMonth.ToString
            Throw New InvalidDataException("WKN036", tcstring, startRealDay)
        End If
        '宿泊利用日数
        If CDbl(IIf(CType(outSideStay, TextBox).Text = "", Nothing, outSideStay.Value)) > tcserviceJapaneseMonth Then
            '背景色をピンク
            outSideStay.BackColor = Color.Pink
            ' The stay-day box is tested alone against the same count.
            Dim tcstring(0) As String
            tcstring(0) = tcserviceJapaneseMonth.ToString
            Throw New InvalidDataException("WKN036", tcstring, outSideStay)
        End If

        '実日数lblとtбy宿泊日数 の加算がサービス年月日超えでエラー
        If CDbl(IIf(CType(startRealDay, TextBox).Text = "", Nothing, startRealDay.Value)) + _
                   CDbl(IIf(CType(outSideStay, TextBox).Text = "", Nothing, outSideStay.Value)) > tcserviceJapaneseMonth Then

            ' The combined total of real days and stay days must also fit; both boxes are marked,
            ' and the real-day box is reported.
            startRealDay.BackColor = Color.Pink
            outSideStay.BackColor = Color.Pink
            Dim tcstring(0) As String
            tcstring(0) = tcserviceJapaneseMonth.ToString
            Throw New InvalidDataException("WKN036", tcstring, startRealDay)

        End If

    End Sub

    ''' <summary>
    ''' 超過有チェック
    ''' </summary>
    ''' <param name="numberBox1">短期入所単位数 *補足給付額</param>
    ''' <param name="numberBox2">支給決定単位数</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckExceed(ByVal numberBox1 As CustomControl.CustomNumber, _
                                  ByVal numberBox2 As CustomControl.CustomNumber)

        '超過がない場合にエラー
        If CDbl(numberBox1.Value) < CDbl(numberBox2.Value) Then
            ' Equal values pass; only box1 strictly below box2 fails. Both boxes are marked, and
            ' box2 goes to the exception. A pass changes no color.
            numberBox1.BackColor = Color.Pink
            numberBox2.BackColor = Color.Pink
            Throw New InvalidDataException("WKN071", numberBox2)
        End If

    End Sub

    ''' <summary>
    ''' 請求額合計チェック
    ''' </summary>
    ''' <param name="numberBox1">短期入所単位数 *補足給付額</param>
    ''' <param name="numberBox2">保険対象請求額</param>
    ''' <param name="numberBox3">保険対象利用者負担額</param>
    ''' <param name="numberBox4">公２請求額</param>
    ''' <param name="numberBox5">公２利用者負担額</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckSumMoney(ByVal numberBox1 As CustomControl.CustomNumber, _
                                    ByVal numberBox2 As CustomControl.CustomNumber, _
                                    ByVal numberBox3 As CustomControl.CustomNumber, _
                                    ByVal numberBox4 As CustomControl.CustomNumber, _
                                    ByVal numberBox5 As CustomControl.CustomNumber, _
                                    ByVal numberBox6 As CustomControl.CustomNumber)
        '請求額の合計が短期入所単位数 *補足給付額を上回っている場合はエラー
        If CDbl(numberBox1.Value) < CDbl(numberBox2.Value) + CDbl(numberBox3.Value) _
            + CDbl(numberBox4.Value) + CDbl(numberBox5.Value) + CDbl(numberBox6.Value) Then
            ' The five amounts in boxes 2 to 6 are summed as Double and must not exceed box1; an
            ' equal total passes. Box1 at 1000 with amounts totalling 1001 fails. Box1 itself is
            ' never colored, and a pass resets nothing.
            numberBox2.BackColor = Color.Pink
            numberBox3.BackColor = Color.Pink
            numberBox4.BackColor = Color.Pink
            numberBox5.BackColor = Color.Pink
            numberBox6.BackColor = Color.Pink
            ' Box2 is reported even when another of the five amounts is the one that tips the
            ' total over.
            Throw New InvalidDataException("WKN072", numberBox2)
        End If

    End Sub

    ''' <summary>
    ''' ゼロチェック
    ''' </summary>
    ''' <param name="numberBox">日数</param>
    ''' <history>
    ''' 2008/07/10 新規作成
    ''' </history>
    Public Shared Sub CheckZero(ByVal numberBox As CustomControl.CustomNumber)
        ' Only an exact zero fails; negative values pass, and a pass leaves the color unchanged.
        If CDbl(numberBox.Value) = 0 Then
            numberBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN127", numberBox)
        End If
    End Sub

    ''' <summary>
    ''' 超過チェック
    ''' </summary>
    ''' <param name="numberBox1">短期入所単位数 *補足給付額</param>
    ''' <param name="numberBox2">保険対象請求額</param>
    ''' <param name="numberBox3">保険対象利用者負担額</param>
    ''' <param name="numberBox4">超過額</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckOverLimit(ByVal numberBox1 As CustomControl.CustomNumber, _
                                     ByVal numberBox2 As CustomControl.CustomNumber, _
                                     ByVal numberBox3 As CustomControl.CustomNumber, _
                                     ByVal numberBox4 As CustomControl.CustomNumber)

        '請求額の合計が短期入所単位数 *補足給付額を上回っている場合はエラー
        Dim tcstring(0) As String
        ' The message argument is box1's displayed text, read before the comparison.
        tcstring(0) = CType(numberBox1, TextBox).Text.ToString
        ' The three amounts must not exceed box1; on excess all three are pinked, whichever of
        ' them is enabled.
        If CDbl(numberBox1.Value) < CDbl(numberBox2.Value) + CDbl(numberBox3.Value) + CDbl(numberBox4.Value) Then
            numberBox2.BackColor = Color.Pink
            numberBox3.BackColor = Color.Pink
            numberBox4.BackColor = Color.Pink

            ' The exception reports the first enabled box in the order 2, 3, 4. When none of them
            ' is enabled, no exception is thrown and the method returns with the boxes pink.
            If (CType(numberBox2, CustomControl.CustomNumber)).Enabled Then
                Throw New InvalidDataException("WKW028", tcstring, numberBox2)
            ElseIf (CType(numberBox3, CustomControl.CustomNumber)).Enabled Then
                Throw New InvalidDataException("WKW028", tcstring, numberBox3)
            ElseIf (CType(numberBox4, CustomControl.CustomNumber)).Enabled Then
                Throw New InvalidDataException("WKW028", tcstring, numberBox4)
            End If
        End If
    End Sub
    ''' <summary>
    ''' 減算チェック
    ''' </summary>
    ''' <param name="numberBox1">短期入所単位数+種類変更対応額</param>
    ''' <history>
    ''' 2012/06/25 新規作成
    ''' </history>
    Public Shared Sub CheckSubtraction(ByVal numberBox1 As CustomControl.CustomNumber, _
                                       ByVal numberBox2 As CustomControl.CustomNumber)

        '0未満ならエラー
        Dim tcstring(0) As String
        ' The Tag object converts implicitly to String and is used as the message argument.
        tcstring(0) = numberBox2.Tag
        ' Only box1's value is tested, but box2 is the box colored and reported. It turns white
        ' again when box1 is zero or above.
        If CDbl(numberBox1.Value) < 0 Then
            numberBox2.BackColor = Color.Pink
            Throw New InvalidDataException("WKN075", tcstring, numberBox2)
        Else
            numberBox2.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' 編集チェック
    ''' </summary>
    ''' <param name="editBox">編集</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckEdit(ByVal editBox As CustomControl.CustomTextBox)
        ' Exactly seven characters of Text, read through the TextBox base, pass. A blank box or
        ' any other length fails.
        If CType(editBox, TextBox).Text.Length = 7 Then
            editBox.BackColor = Color.White
        Else
            editBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN003", editBox)
        End If
    End Sub

    ''' <summary>
    ''' 中止年月日チェック
    ''' </summary>
    ''' <param name="dateBox">中止年月日</param>
    ''' <param name="serviceYmm">サービス年月</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckDiscontinuanceYmm(ByVal dateBox As CustomControl.CustomDateTime, _
                                             ByVal serviceYmm As String)
        dateBox.ComboColor = Color.White
        ' serviceYmm plus "01" gives the first day of the service month.
        Dim startDay As Date = DateUtil.ToDate(serviceYmm + "01")
        startDay = startDay.AddMonths(2)
        ' The first day two months later, minus one day, is the last day of the month after the
        ' service month. For an April service month, June 1 minus a day is May 31.
        Dim endDay As Date = startDay.AddDays(-1)

        ' Both sides are yyyyMMdd strings, so string order follows date order. A date on that last
        ' day passes, and the next day fails.
        If DateUtil.ToDominicalDate(dateBox.JapaneseDate) > endDay.ToString("yyyyMMdd") Then
            dateBox.ComboColor = Color.Pink 'コンボボックスの背景色をピンク
            Throw New InvalidDataException("WKN160", dateBox)
        End If
    End Sub

    ''' <summary>
    ''' 桁数限界チェック
    ''' </summary>
    ''' <param name="numberBox">チェック対象コントロール</param>
    ''' <param name="numberValidator">チェック桁</param>
    ''' <history>
    ''' 2008/08/18 新規作成
    ''' </history>
    Public Shared Sub Checkdigits(ByVal numberBox As CustomControl.CustomNumber, ByVal numberValidator As Integer)

        numberBox.BackColor = Color.White                                 '背景色を修正

        ' Fails when the value's string form has numberValidator or more characters. With
        ' numberValidator 5, 1234 passes and 12345 fails.
        If numberBox.Value.ToString.Length > numberValidator - 1 Then

            numberBox.BackColor = Color.Pink                               '背景色を変更
            Throw New InvalidDataException("WKN088", numberBox)               'エラーコードを渡しエラー処理

        End If

    End Sub

    ''' <summary>
    ''' サービス種類コードチェック
    ''' </summary>
    ''' <param name="serviceCodeBox">サービス種類コード入力欄</param>
    ''' <param name="toCareService">サービス情報</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub ExistCareService(ByVal serviceCodeBox As MaskedTextBox, _
                                       ByVal toCareService As CareService)
        'サービスが存在しなければエラー
        If toCareService Is Nothing Then
            ' A lookup that came back as Nothing means the entered code matched no service.
            serviceCodeBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN058", serviceCodeBox)
        Else
            serviceCodeBox.BackColor = Color.White
        End If

    End Sub
    ''' <summary>
    ''' サービス種類コードチェック（食費）
    ''' </summary>
    ''' <param name="serviceCodeBox">サービス種類コード入力欄</param>
    ''' <param name="toCareService">サービス情報</param>
    ''' <history>
    ''' 2014/05/12 新規作成
    ''' </history>
    Public Shared Sub CheckSyoguksn(ByVal serviceCodeBox As MaskedTextBox, _
                               ByVal toCareService As CareService)
        '種類コードが対象外の場合エラー
        If toCareService.IsSyoguksn OrElse toCareService.IsTokuteiSyoguksn OrElse toCareService.IsBaseupSienKsn Then
            ' Any one of the three flags rejects the code. toCareService is dereferenced without a
            ' Nothing test, so this check needs a service object to be present, which
            ' ExistCareService verifies.
            serviceCodeBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKW067", serviceCodeBox)
        Else
            serviceCodeBox.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' サービス種類コードチェック
    ''' </summary>
    ''' <param name="serviceCodeBox">サービス種類コード入力欄</param>
    ''' <param name="toOfficeService">サービス情報</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub ExistOfficeService(ByVal serviceCodeBox As MaskedTextBox, _
                                       ByVal toOfficeService As OfficeService)
        '事業所サービスが存在しなければエラー
        If toOfficeService Is Nothing Then
            ' A Nothing office service means the code is not offered by the office.
            serviceCodeBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN041", serviceCodeBox)
        Else
            serviceCodeBox.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' サービス種類コードチェック（対象外を検知）
    ''' </summary>
    ''' <param name="serviceCodeBox">サービス種類コード入力欄</param>
    ''' <param name="toServiceKind">サービス種類</param>
    ''' <param name="styleNo">様式番号</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' 2012/04/20 項目追加(101-83登録)
    ''' </history>
    Public Shared Sub CheckServiceKind(ByVal serviceCodeBox As MaskedTextBox, _
                                       ByVal toServiceKind As ServiceKind, _
                                       ByVal styleNo As String)
        '種類コードが対象外の場合エラー
        If toServiceKind Is Nothing OrElse Not toServiceKind.GetIdentificationNo.GetStyleNo.Equals(styleNo) Then
            ' OrElse short-circuits, so the style number is read only when a kind exists. Any
            ' difference from styleNo under exact Equals fails.
            serviceCodeBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKW038", serviceCodeBox)
        Else
            serviceCodeBox.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' 利用単位数年齢制限チェック 
    ''' </summary>
    ''' <param name="numberBox">単位数</param>
    ''' <param name="toCareService">サービス情報</param>
    ''' <param name="syntheticUnit">上限単位数</param>
    ''' <history>
    ''' 2010/12/20 新規作成
    ''' 2010/12/21 チェックを100%常時行うように修正
    ''' 2013/01/11 #51682 限度額認定対象外(5)条件追加
    ''' </history>
    Public Shared Sub CheckUnitAgeLimit(ByVal numberBox As CustomControl.CustomNumber, ByVal toCareService As CareService, ByVal syntheticUnit As Integer)
        ' Each of the following lines returns early, without touching the color, when its code or
        ' flag matches. The unit limit therefore applies only when no exemption holds, and the
        ' order of the tests does not change the outcome.
        If toCareService.GetRemarksCondition = "01" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetSpecialAreaAdder = "2" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetOfficedivision = "2" AndAlso toCareService.GetSearchConfiguration.GetScaledivision = "2" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetAreaivision = "2" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetSybsgsn <> "0" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetSmbldgsn <> "0" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetKansenTiaou = "2" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetIkouMitei = "1" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetTokuteiV = "2" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetSeikatuRiha = "2" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetKaigoKansenTokurei = "2" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetKaigoKsyouService = "2" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetKaigoSatelliteTaisei = "2" Then Exit Sub
        If toCareService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei = "2" Then Exit Sub
        If toCareService.GetUnitageType.Equals("04") Then Exit Sub
        ' Text is converted with CInt directly, so the box must hold integer text once the
        ' comparison is reached. A value equal to syntheticUnit passes.
        If CInt(CType(numberBox, TextBox).Text) > syntheticUnit Then
            numberBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN057", numberBox)
        Else
            numberBox.BackColor = Color.White
        End If
    End Sub


    ''' <summary>
    ''' サービス回数チェック 
    ''' </summary>
    ''' <param name="serviceCount">サービス回数</param>
    ''' <param name="limitCount">サービス回数上限</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckServiceCount(ByVal serviceCount As CustomControl.CustomNumber, _
                                        ByVal limitCount As Integer)

        '上限が99以外で、上限を超えていればエラー
        If limitCount <> 99 Then
            ' A limit of 99 switches the check off and leaves the color unchanged. Otherwise a
            ' count above the limit fails, and an equal count passes.
            If limitCount < CInt(serviceCount.Value) Then
                serviceCount.BackColor = Color.Pink
                Throw New InvalidDataException("WKN042", serviceCount)
            Else
                serviceCount.BackColor = Color.White
            End If
        End If
    End Sub
    ''' <summary>
    ''' サービス回数チェック（廃止のためチェックをかけない）
    ''' </summary>
    ''' <param name="serviceCount">サービス回数</param>
    ''' <param name="limitCount">サービス回数上限</param>
    ''' <remarks></remarks>
    Public Shared Sub CheckHaiSetuServiceCount(ByVal serviceCount As CustomControl.CustomNumber, _
                                       ByVal limitCount As Integer)

        '上限を超えていればエラー
        If limitCount < CInt(serviceCount.Value) Then
            ' The same comparison as CheckServiceCount, but with no exemption for a limit of 99.
            serviceCount.BackColor = Color.Pink
            Throw New InvalidDataException("WKN042", serviceCount)
        Else
            serviceCount.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' サービス回数チェック（食費単価用）
    ''' </summary>
    ''' <param name="serviceCount">サービス回数</param>
    ''' <param name="unitAge">単位数</param>
    ''' <param name="limitCount">サービス回数上限</param>
    ''' <history>
    ''' 13/01/21 新規作成
    ''' </history>
    Public Shared Sub CheckServiceCount(ByVal serviceCount As CustomControl.CustomNumber, _
                                        ByVal unitAge As CustomControl.CustomNumber, _
                                        ByVal limitCount As Integer)

        '回数×単位数が上限を超えていればエラー
        If limitCount < CInt(serviceCount.Value) * CInt(unitAge.Value) Then
            ' The product of count and unit value is compared with the limit. 3 × 10 = 30 against
            ' a limit of 25 fails, and against 30 it passes.
            serviceCount.BackColor = Color.Pink
            Throw New InvalidDataException("WKN086", serviceCount)
        Else
            serviceCount.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' 単位数とサービス種類.公費の連動項目をチェックする
    ''' </summary>
    ''' <param name="publicExpenseCount">サービス種類.公費.公費利用件数</param>
    ''' <param name="publicExpenseServiceUnitage">サービス種類.公費.公費の対象となる単位数</param>
    ''' <remarks></remarks>
    Public Shared Sub CheckPublicExpenseCountWithServiceUnitage(ByVal publicExpenseCount As CustomControl.CustomNumber, ByVal publicExpenseServiceUnitage As CustomControl.CustomNumber)

        '②'　－　 いずれかの値が0より大きいものがない場合
        If (CInt(publicExpenseCount.Value) = 0 AndAlso CInt(publicExpenseServiceUnitage.Value) = 0) _
            OrElse _
            (CInt(publicExpenseCount.Value) > 0 AndAlso CInt(publicExpenseServiceUnitage.Value) > 0 OrElse _
             CInt(publicExpenseCount.Value) > 0 AndAlso CInt(publicExpenseServiceUnitage.Value) < 0) Then
            ' AndAlso binds tighter than OrElse, so the passing cases are both values zero, or a
            ' positive count with a nonzero unit value. A count of 2 with unit value 0 fails, a
            ' count of 0 with unit value 100 fails, and a negative count always fails.
            publicExpenseCount.BackColor = Color.White
        Else
            publicExpenseCount.BackColor = Color.Pink
            Throw New InvalidDataException("WKN054", publicExpenseCount)
        End If

    End Sub

    ''' <summary>
    ''' サービス種類.公費と保険種類の連動項目をチェックする
    ''' </summary>
    ''' <param name="publicExpenseCount1">サービス種類.公費への公費利用件数</param>
    ''' <param name="publicExpenseCount2">給付制限対象公費への公費利用件数</param>
    ''' <param name="publicExpenseCount3">上記以外の公費への公費利用件数</param>
    ''' <param name="serviceCount">サービス回数</param>
    ''' <param name="toBasicInfo">基本情報</param>
    ''' <remarks></remarks>
    Public Shared Sub CheckPublicExpenseCountWithLifeInsurance(ByVal publicExpenseCount1 As CustomControl.CustomNumber, _
                                                               ByVal publicExpenseCount2 As CustomControl.CustomNumber, _
                                                               ByVal publicExpenseCount3 As CustomControl.CustomNumber, _
                                                               ByVal serviceCount As CustomControl.CustomNumber, _
                                                               ByVal toBasicInfo As BasicInfo)

        ' The running total of counts from the slots that match.
        Dim sum As Integer = 0                        '計算用
        ' Ends as the control reported to the exception; it is Nothing when no slot matches.
        Dim errorItem As System.Windows.Forms.Control = Nothing   'エラー発生項目

        ' The three count boxes are cleared before the check.
        publicExpenseCount1.BackColor = Color.White
        publicExpenseCount2.BackColor = Color.White
        publicExpenseCount3.BackColor = Color.White

        ' Slots are scanned from 3 down to 1. Only slots whose public expense exists and has law
        ' number "12" or "54" contribute. errorItem is overwritten on each match, so it ends as
        ' the lowest-numbered matching slot.
        If toBasicInfo.GetBasicPublicExpense(3) IsNot Nothing Then
            If toBasicInfo.GetBasicPublicExpense(3).GetLawNo = "12" _
                OrElse toBasicInfo.GetBasicPublicExpense(3).GetLawNo = "54" Then
                ' A blank or non-numeric Value makes CInt throw here rather than counting as 0.
                sum = sum + CInt(publicExpenseCount3.Value)
                errorItem = publicExpenseCount3
            End If
        End If

        If toBasicInfo.GetBasicPublicExpense(2) IsNot Nothing Then
            If toBasicInfo.GetBasicPublicExpense(2).GetLawNo = "12" _
                OrElse toBasicInfo.GetBasicPublicExpense(2).GetLawNo = "54" Then
                sum = sum + CInt(publicExpenseCount2.Value)
                errorItem = publicExpenseCount2
            End If
        End If

        If toBasicInfo.GetBasicPublicExpense(1) IsNot Nothing Then
            If toBasicInfo.GetBasicPublicExpense(1).GetLawNo = "12" _
                OrElse toBasicInfo.GetBasicPublicExpense(1).GetLawNo = "54" Then
                sum = sum + CInt(publicExpenseCount1.Value)
                errorItem = publicExpenseCount1
            End If
        End If

        ' The matching counts must add up exactly to the service count. If slots 1 and 3 match
        ' with 2 and 3, a service count of 5 passes; a count of 6 fails, pinks both boxes, and
        ' reports slot 1.
        If sum <> CInt(serviceCount.Value) Then
            If toBasicInfo.GetBasicPublicExpense(3) IsNot Nothing Then
                If toBasicInfo.GetBasicPublicExpense(3).GetLawNo = "12" _
                    OrElse toBasicInfo.GetBasicPublicExpense(3).GetLawNo = "54" Then
                    publicExpenseCount3.BackColor = Color.Pink
                End If
            End If
            If toBasicInfo.GetBasicPublicExpense(2) IsNot Nothing Then
                If toBasicInfo.GetBasicPublicExpense(2).GetLawNo = "12" _
                    OrElse toBasicInfo.GetBasicPublicExpense(2).GetLawNo = "54" Then
                    publicExpenseCount2.BackColor = Color.Pink
                End If
            End If
            If toBasicInfo.GetBasicPublicExpense(1) IsNot Nothing Then
                If toBasicInfo.GetBasicPublicExpense(1).GetLawNo = "12" _
                    OrElse toBasicInfo.GetBasicPublicExpense(1).GetLawNo = "54" Then
                    publicExpenseCount1.BackColor = Color.Pink
                End If
            End If
            ' With no matching slot, sum stays 0 and errorItem stays Nothing, so any nonzero
            ' service count throws without a control.
            Throw New InvalidDataException("WKN050", errorItem)
        End If

    End Sub

    ''' <summary>
    ''' サービス種類.公費と保険種類の連動項目をチェックする
    ''' </summary>
    ''' <param name="publicExpenseServiceUnitage1">サービス種類.公費への公費の対象となる単位数</param>
    ''' <param name="publicExpenseServiceUnitage2">給付制限対象公費への公費の対象となる単位数</param>
    ''' <param name="publicExpenseServiceUnitage3">上記以外の公費への公費の対象となる単位数</param>
    ''' <param name="unitAge">単位数</param>
    ''' <param name="toBasicInfo">基本情報</param>
    ''' <remarks></remarks>
    Public Shared Sub CheckPublicExpenseServiceUnitageWithLifeInsurance(ByVal publicExpenseServiceUnitage1 As CustomControl.CustomNumber, _
                                                                         ByVal publicExpenseServiceUnitage2 As CustomControl.CustomNumber, _
                                                                         ByVal publicExpenseServiceUnitage3 As CustomControl.CustomNumber, _
                                                                         ByVal unitAge As CustomControl.CustomNumber, _
                                                                         ByVal toBasicInfo As BasicInfo)

        ' The same scan and matching rule as CheckPublicExpenseCountWithLifeInsurance, applied to
        ' unit values against unitAge.
        Dim sum As Integer = 0                        '計算用
        Dim errorItem As System.Windows.Forms.Control = Nothing   'エラー発生項目

        ' All three unit boxes are cleared first.
        publicExpenseServiceUnitage1.BackColor = Color.White
        publicExpenseServiceUnitage2.BackColor = Color.White
        publicExpenseServiceUnitage3.BackColor = Color.White

        If toBasicInfo.GetBasicPublicExpense(3) IsNot Nothing Then
            If toBasicInfo.GetBasicPublicExpense(3).GetLawNo = "12" _
                OrElse toBasicInfo.GetBasicPublicExpense(3).GetLawNo = "54" Then
                sum = sum + CInt(publicExpenseServiceUnitage3.Value)
                errorItem = publicExpenseServiceUnitage3
            End If
        End If

        If toBasicInfo.GetBasicPublicExpense(2) IsNot Nothing Then
            If toBasicInfo.GetBasicPublicExpense(2).GetLawNo = "12" _
                OrElse toBasicInfo.GetBasicPublicExpense(2).GetLawNo = "54" Then
                sum = sum + CInt(publicExpenseServiceUnitage2.Value)
                errorItem = publicExpenseServiceUnitage2
            End If
        End If

        If toBasicInfo.GetBasicPublicExpense(1) IsNot Nothing Then
            If toBasicInfo.GetBasicPublicExpense(1).GetLawNo = "12" _
                OrElse toBasicInfo.GetBasicPublicExpense(1).GetLawNo = "54" Then
                sum = sum + CInt(publicExpenseServiceUnitage1.Value)
                errorItem = publicExpenseServiceUnitage1
            End If
        End If

        ' An exact match is required. If slot 2 alone matches with 500 against a unitAge of 600,
        ' slot 2 is pinked and reported.
        If sum <> CInt(unitAge.Value) Then
            If toBasicInfo.GetBasicPublicExpense(3) IsNot Nothing Then
                If toBasicInfo.GetBasicPublicExpense(3).GetLawNo = "12" _
                    OrElse toBasicInfo.GetBasicPublicExpense(3).GetLawNo = "54" Then
                    publicExpenseServiceUnitage3.BackColor = Color.Pink
                End If
            End If
            If toBasicInfo.GetBasicPublicExpense(2) IsNot Nothing Then
                If toBasicInfo.GetBasicPublicExpense(2).GetLawNo = "12" _
                    OrElse toBasicInfo.GetBasicPublicExpense(2).GetLawNo = "54" Then
                    publicExpenseServiceUnitage2.BackColor = Color.Pink
                End If
            End If
            If toBasicInfo.GetBasicPublicExpense(1) IsNot Nothing Then
                If toBasicInfo.GetBasicPublicExpense(1).GetLawNo = "12" _
                    OrElse toBasicInfo.GetBasicPublicExpense(1).GetLawNo = "54" Then
                    sum = sum + CInt(publicExpenseServiceUnitage1.Value)
                    publicExpenseServiceUnitage1.BackColor = Color.Pink
                End If
            End If

            ' The message code differs from the count version; the reported control is chosen the
            ' same way.
            Throw New InvalidDataException("WKN051", errorItem)
        End If
    End Sub


    ''' <summary>
    ''' サービス.公費の単位数と利用件数をチェックする
    ''' </summary>
    ''' <param name="publicExpenseCount">公費利用件数</param>
    ''' <param name="serviceCount">サービス回数</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    '''　2008/08/18 サービス回数誤変更修正
    ''' </history>
    Public Shared Sub CheckPublicExpenseCount(ByVal publicExpenseCount As CustomControl.CustomNumber, _
                                              ByVal serviceCount As CustomControl.CustomNumber)

        'サービス回数に対して公費利用件数が大きければエラー
        If CInt(publicExpenseCount.Value) > CInt(serviceCount.Value) Then
            ' A public count equal to the service count passes; only a larger one fails.
            publicExpenseCount.BackColor = Color.Pink
            Throw New InvalidDataException("WKN048", publicExpenseCount)
        Else
            publicExpenseCount.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' サービス.公費の単位数と利用件数をチェックする
    ''' </summary>
    ''' <param name="publicExpenseServiceUnitage">公費の対象となる単位数</param>
    ''' <param name="unitAge">単位数</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckPublicExpenseServiceUnitage(ByVal publicExpenseServiceUnitage As CustomControl.CustomNumber, _
                                                       ByVal unitAge As CustomControl.CustomNumber, _
                                                       ByVal toUser As User)

        '　公費と保険
        '　　１つめの保険種類が「12：給付制限対象公費」「54：指定難病」
        '　　かつ、「給付制限対象公費」の公費あり
        '　　かつ、その公費の「他法担当者番号」が頭文字に「J」を持たない場合
        '　　同じ保険種類にある「単位数」よりも単位数明細内で「いずれかの公費の対象となる単位数」を入力できることはできない。

        '単位数より多ければエラー
        If CInt(publicExpenseServiceUnitage.Value) > CInt(unitAge.Value) Then
            ' Upper bound: the public unit value may not exceed unitAge.
            publicExpenseServiceUnitage.BackColor = Color.Pink
            Throw New InvalidDataException("WKN052", publicExpenseServiceUnitage)
        Else
            publicExpenseServiceUnitage.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' サービス.公費の単位数と利用件数をチェックする(2008改正)
    ''' </summary>
    ''' <param name="publicExpenseServiceUnitage">公費の対象となる単位数</param>
    ''' <param name="unitAge">単位数</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub ChecGsnkPublicExpenseServiceUnitage(ByVal publicExpenseServiceUnitage As CustomControl.CustomNumber, _
                                                          ByVal unitAge As CustomControl.CustomNumber, _
                                                          ByVal toUser As User)

        '公費と保険
        '　　１つめの保険種類が「12：給付制限対象公費」「54：指定難病」
        '　　かつ、「給付制限対象公費」の公費あり
        '　　かつ、その公費の「他法担当者番号」が頭文字に「J」を持たない場合
        '　　同じ保険種類にある「単位数」よりも単位数明細内で「いずれかの公費の対象となる単位数」を入力できることはできない。

        '単位数より少なければエラー
        If CInt(publicExpenseServiceUnitage.Value) < CInt(unitAge.Value) Then
            ' A lower bound using the same message code as CheckPublicExpenseServiceUnitage. A
            ' value below unitAge fails, so a caller running both checks accepts only equality.
            publicExpenseServiceUnitage.BackColor = Color.Pink
            Throw New InvalidDataException("WKN052", publicExpenseServiceUnitage)
        Else
            publicExpenseServiceUnitage.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' 訓練等給付費 不支給理由のチェック
    ''' </summary>
    ''' <param name="numberBox">必要時間</param>
    ''' <history>
    ''' 2008/08/11 260用
    ''' </history>
    Public Shared Sub CheckTimeRequiredCount(ByVal numberBox As CustomControl.CustomTextBox)
        ' Blank text becomes Nothing, which CInt turns into 0, so an empty box fails. Non-blank
        ' text must convert to an integer. Values of 240 or more pass.
        If CInt(IIf(CType(numberBox, TextBox).Text = "", Nothing, CType(numberBox, TextBox).Text)) < 240 Then
            numberBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN055", numberBox)
        Else
            numberBox.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' 訓練等給付費 不支給理由のチェック
    ''' </summary>
    ''' <param name="comboBox">コンボボックス</param>
    ''' <history>
    ''' 2008/06/18 新規作成
    ''' </history>
    Public Shared Sub CheckTasyoSitsuReason(ByVal comboBox As CustomControl.CustomComboBox)
        '選択されていなければエラー
        If comboBox.SelectedIndex < 0 Then
            ' SelectedIndex is -1 when no item is chosen.
            comboBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN001", comboBox)
        Else
            comboBox.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' サービス種類が重複する場合は対象箇所の背景色をピンクへ変更し、エラーメッセージを出力する
    ''' </summary>
    ''' <param name="serviceCode">サービス種類コード</param>
    ''' <param name="detailInfoList">明細リスト</param>
    ''' <history>
    ''' 2009/10/14 新規作成
    ''' </history>
    Public Shared Sub CheckServiceKindDuplicate(ByVal serviceCode As MaskedTextBox, ByVal detailInfoList As IList)
        ' A Nothing list skips the check, and an empty list passes.
        If Not detailInfoList Is Nothing Then
            ' For Each casts each element to DetailInfo. The first two characters of the masked
            ' text, which must be present whenever the list has rows, are compared with every row.
            For Each detailInfo As DetailInfo In detailInfoList
                'サービス種類コードが異なるデータが一件でもあればエラー
                If detailInfo.GetServiceKindCode <> serviceCode.Text.Substring(0, 2) Then
                    ' One row with a different kind code is enough to fail, so every existing row
                    ' must share the entered kind.
                    serviceCode.BackColor = Color.Pink
                    Throw New InvalidDataException("WKN111", serviceCode)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' 介護保険 請求対象額チェック
    ''' </summary>
    ''' <param name="InsuranceAmountClaimed">介護保険 請求対象額</param>
    ''' <param name="totalUnitage">基準 合計サービス数（単位数）</param>
    ''' <param name="unitPrice">IcareControlDataセット時に算出した単価</param>
    Public Shared Sub CheckInsuranceAmountClaimed(ByVal InsuranceAmountClaimed As CustomControl.CustomNumber, _
                                                  ByVal totalUnitage As Long, _
                                                  ByVal unitPrice As Double,
                                                  Optional insuranceTotalMoney As Long = 0,
                                                  Optional styleNo As String = "")
        ' Style numbers "03", "14" and "27" compare against insuranceTotalMoney directly. Any
        ' other style, including the default empty string, derives the limit from units and unit
        ' price. Math.Floor on a Long leaves the value unchanged.
        If styleNo = "03" OrElse
            styleNo = "14" OrElse
            styleNo = "27" Then
            ' A blank box counts as 0 and passes, and an amount equal to the limit passes.
            If CInt(IIf(CType(InsuranceAmountClaimed, TextBox).Text = "", Nothing, InsuranceAmountClaimed.Value)) > Math.Floor(insuranceTotalMoney) Then
                InsuranceAmountClaimed.BackColor = Color.Pink
                Throw New InvalidDataException("WKN073", InsuranceAmountClaimed)
            Else
                InsuranceAmountClaimed.BackColor = Color.White
            End If
        Else
            ' 単価を100倍して整数化する
            Dim tcPriceTanijyousyou As Integer = CInt(unitPrice * 100)

            ' 単価を単位数に掛け最終請求額を算出する。（小数点以下切り捨て）
            If Math.Floor((totalUnitage * tcPriceTanijyousyou) / 100) < CInt(IIf(CType(InsuranceAmountClaimed, TextBox).Text = "", Nothing, InsuranceAmountClaimed.Value)) Then
                ' The limit is floor(totalUnitage × CInt(unitPrice × 100) / 100); rounding the
                ' price to whole hundredths first lets the product use an exact integer. A price
                ' of 10.84 with 1234 units gives 1084 × 1234 = 1337656, and / 100 = 13376.56,
                ' floored to 13376, so a claim of 13377 fails.
                InsuranceAmountClaimed.BackColor = Color.Pink
                Throw New InvalidDataException("WKN073", InsuranceAmountClaimed)
            Else
                InsuranceAmountClaimed.BackColor = Color.White

            End If

        End If
    End Sub

    ''' <summary>
    ''' 公費 請求対象額チェック
    ''' </summary>
    ''' <param name="publicExpenseAmountClaimed1">公費請求額１</param>
    ''' <param name="publicExpenseUserWeightedAmount1">公費利用者負担額１</param>
    ''' <param name="publicExpenseAmountClaimed2">公費請求額２</param>
    ''' <param name="publicExpenseUserWeightedAmount2">公費利用者負担額２</param>
    ''' <param name="publicExpenseAmountClaimed3">公費請求額３</param>
    ''' <param name="publicExpenseUserWeightedAmount3">公費利用者負担額３</param>
    ''' <param name="insuranceAmountClaimed">介護保険 請求対象額</param>
    ''' <param name="totalUnitage">基準 合計サービス数（単位数）</param>
    ''' <param name="unitPrice">IcareControlDataセット時に算出した単価</param>
    ''' <history>
    ''' 2014/02/10 新規作成
    ''' </history>
    Public Shared Sub CheckExpenseAmountClaimed(ByVal publicExpenseAmountClaimed1 As CustomControl.CustomNumber, _
                                                ByVal publicExpenseUserWeightedAmount1 As CustomControl.CustomNumber, _
                                                ByVal publicExpenseAmountClaimed2 As CustomControl.CustomNumber, _
                                                ByVal publicExpenseUserWeightedAmount2 As CustomControl.CustomNumber, _
                                                ByVal publicExpenseAmountClaimed3 As CustomControl.CustomNumber, _
                                                ByVal publicExpenseUserWeightedAmount3 As CustomControl.CustomNumber, _
                                                ByVal insuranceAmountClaimed As CustomControl.CustomNumber, _
                                                ByVal totalUnitage As Long, _
                                                ByVal unitPrice As Double,
                                                Optional insuranceTotalMoney As Long = 0,
                                                Optional styleNo As String = "")
        ' Uses the same style split and limit formula as CheckInsuranceAmountClaimed. The total is
        ' the six public-expense amounts plus the insurance claim, with each blank box counting as
        ' 0 through CLng(Nothing).
        If styleNo = "03" OrElse
            styleNo = "14" OrElse
            styleNo = "27" Then
            Dim sum As Long
            ' Summing in Long keeps large totals of seven amounts from overflowing an Integer.
            sum = CLng(IIf(CType(publicExpenseAmountClaimed1, TextBox).Text = "", Nothing, publicExpenseAmountClaimed1.Value)) _
                + CLng(IIf(CType(publicExpenseUserWeightedAmount1, TextBox).Text = "", Nothing, publicExpenseUserWeightedAmount1.Value)) _
                + CLng(IIf(CType(publicExpenseAmountClaimed2, TextBox).Text = "", Nothing, publicExpenseAmountClaimed2.Value)) _
                + CLng(IIf(CType(publicExpenseUserWeightedAmount2, TextBox).Text = "", Nothing, publicExpenseUserWeightedAmount2.Value)) _
                + CLng(IIf(CType(publicExpenseAmountClaimed3, TextBox).Text = "", Nothing, publicExpenseAmountClaimed3.Value)) _
                + CLng(IIf(CType(publicExpenseUserWeightedAmount3, TextBox).Text = "", Nothing, publicExpenseUserWeightedAmount3.Value)) _
                + CLng(IIf(CType(insuranceAmountClaimed, TextBox).Text = "", Nothing, insuranceAmountClaimed.Value))
            Dim errorItem As System.Windows.Forms.Control = Nothing   'エラー発生項目
            ' On excess, enabled public slots are pinked in claim-and-share pairs from 3 down to
            ' 1, and errorItem ends as the lowest enabled claim box. The insurance claim counts in
            ' the total but is not colored here. If no claim box is enabled, errorItem stays
            ' Nothing.
            If sum > Math.Floor(insuranceTotalMoney) Then
                If publicExpenseAmountClaimed3.Enabled Then
                    publicExpenseAmountClaimed3.BackColor = Color.Pink
                    publicExpenseUserWeightedAmount3.BackColor = Color.Pink
                    errorItem = publicExpenseAmountClaimed3
                End If
                If publicExpenseAmountClaimed2.Enabled Then
                    publicExpenseAmountClaimed2.BackColor = Color.Pink
                    publicExpenseUserWeightedAmount2.BackColor = Color.Pink
                    errorItem = publicExpenseAmountClaimed2
                End If
                If publicExpenseAmountClaimed1.Enabled Then
                    publicExpenseAmountClaimed1.BackColor = Color.Pink
                    publicExpenseUserWeightedAmount1.BackColor = Color.Pink
                    errorItem = publicExpenseAmountClaimed1
                End If
                Throw New InvalidDataException("WKN073", errorItem)
            Else
                ' On a pass, all six public boxes are cleared; the insurance claim box's color is
                ' left as it was.
                publicExpenseAmountClaimed1.BackColor = Color.White
                publicExpenseUserWeightedAmount1.BackColor = Color.White
                publicExpenseAmountClaimed2.BackColor = Color.White
                publicExpenseUserWeightedAmount2.BackColor = Color.White
                publicExpenseAmountClaimed3.BackColor = Color.White
                publicExpenseUserWeightedAmount3.BackColor = Color.White
            End If
        Else
            ' The same seven-amount sum as the other branch; only the limit differs.
            Dim sum As Long
            sum = CLng(IIf(CType(publicExpenseAmountClaimed1, TextBox).Text = "", Nothing, publicExpenseAmountClaimed1.Value)) _
                + CLng(IIf(CType(publicExpenseUserWeightedAmount1, TextBox).Text = "", Nothing, publicExpenseUserWeightedAmount1.Value)) _
                + CLng(IIf(CType(publicExpenseAmountClaimed2, TextBox).Text = "", Nothing, publicExpenseAmountClaimed2.Value)) _
                + CLng(IIf(CType(publicExpenseUserWeightedAmount2, TextBox).Text = "", Nothing, publicExpenseUserWeightedAmount2.Value)) _
                + CLng(IIf(CType(publicExpenseAmountClaimed3, TextBox).Text = "", Nothing, publicExpenseAmountClaimed3.Value)) _
                + CLng(IIf(CType(publicExpenseUserWeightedAmount3, TextBox).Text = "", Nothing, publicExpenseUserWeightedAmount3.Value)) _
                + CLng(IIf(CType(insuranceAmountClaimed, TextBox).Text = "", Nothing, insuranceAmountClaimed.Value))
            Dim errorItem As System.Windows.Forms.Control = Nothing   'エラー発生項目
            ' 単価を100倍して整数化する
            Dim tcPriceTanijyousyou As Integer = CInt(unitPrice * 100)
            ' 単価を単位数に掛け最終請求額を算出する。（小数点以下切り捨て）
            If sum > Math.Floor((totalUnitage * tcPriceTanijyousyou) / 100) Then
                ' The limit matches CheckInsuranceAmountClaimed's. 1234 units at 10.84 allow at
                ' most 13376 across all seven boxes.
                If publicExpenseAmountClaimed3.Enabled Then
                    publicExpenseAmountClaimed3.BackColor = Color.Pink
                    publicExpenseUserWeightedAmount3.BackColor = Color.Pink
                    errorItem = publicExpenseAmountClaimed3
                End If
                If publicExpenseAmountClaimed2.Enabled Then
                    publicExpenseAmountClaimed2.BackColor = Color.Pink
                    publicExpenseUserWeightedAmount2.BackColor = Color.Pink
                    errorItem = publicExpenseAmountClaimed2
                End If
                If publicExpenseAmountClaimed1.Enabled Then
                    publicExpenseAmountClaimed1.BackColor = Color.Pink
                    publicExpenseUserWeightedAmount1.BackColor = Color.Pink
                    errorItem = publicExpenseAmountClaimed1
                End If
                Throw New InvalidDataException("WKN073", errorItem)
            Else
                publicExpenseAmountClaimed1.BackColor = Color.White
                publicExpenseUserWeightedAmount1.BackColor = Color.White
                publicExpenseAmountClaimed2.BackColor = Color.White
                publicExpenseUserWeightedAmount2.BackColor = Color.White
                publicExpenseAmountClaimed3.BackColor = Color.White
                publicExpenseUserWeightedAmount3.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' 介護保険 利用者負担額チェック
    ''' </summary>
    ''' <param name="insuranceUserWeightedAmount">介護保険 利用者負担額</param>
    ''' <param name="insuranceAmountClaimed">介護保険 請求対象額</param>
    ''' <param name="totalUnitage">基準 合計サービス数（単位数）</param>
    ''' <param name="unitPrice">IcareControlDataセット時に算出した単価</param>
    ''' <history>
    ''' 2014/02/10 新規作成
    ''' </history>
    Public Shared Sub CheckInsuranceUserWeightedAmount(ByVal insuranceUserWeightedAmount As CustomControl.CustomNumber, _
                                                       ByVal insuranceAmountClaimed As CustomControl.CustomNumber, _
                                                       ByVal totalUnitage As Long, _
                                                       ByVal unitPrice As Double,
                                                       Optional insuranceTotalMoney As Long = 0,
                                                       Optional styleNo As String = "")

        ' The insurance user share plus the insurance claim must not exceed the limit. Only the
        ' user-share box is colored or reported.
        If styleNo = "03" OrElse
            styleNo = "14" OrElse
            styleNo = "27" Then
            If CLng(IIf(CType(insuranceUserWeightedAmount, TextBox).Text = "", Nothing, insuranceUserWeightedAmount.Value)) + CLng(IIf(CType(insuranceAmountClaimed, TextBox).Text = "", Nothing, insuranceAmountClaimed.Value)) > Math.Floor(insuranceTotalMoney) Then
                insuranceUserWeightedAmount.BackColor = Color.Pink
                Throw New InvalidDataException("WKN073", insuranceUserWeightedAmount)
            Else
                insuranceUserWeightedAmount.BackColor = Color.White
            End If
        Else
            Dim sum As Long
            ' With the 13376 limit from the earlier example, a claim of 12000 and a share of 1400
            ' total 13400 and fail.
            sum = CLng(IIf(CType(insuranceUserWeightedAmount, TextBox).Text = "", Nothing, insuranceUserWeightedAmount.Value)) + CLng(IIf(CType(insuranceAmountClaimed, TextBox).Text = "", Nothing, insuranceAmountClaimed.Value))
            ' 単価を100倍して整数化する
            Dim tcPriceTanijyousyou As Integer = CInt(unitPrice * 100)

            ' 単価を単位数に掛け最終請求額を算出する。（小数点以下切り捨て）
            If sum > Math.Floor((totalUnitage * tcPriceTanijyousyou) / 100) Then
                insuranceUserWeightedAmount.BackColor = Color.Pink
                Throw New InvalidDataException("WKN073", insuranceUserWeightedAmount)
            Else
                insuranceUserWeightedAmount.BackColor = Color.White
            End If
        End If
    End Sub

    '''<summary>
    ''' 項目チェック 請求金額 全て
    ''' </summary>
    ''' <param name="insuranceAmountClaimed">介護保険 請求対象額</param>
    ''' <param name="insuranceUserWeightedAmount">介護保険 利用者負担額</param>
    ''' <param name="publicExpenseAmountClaimed1">公費請求額１</param>
    ''' <param name="publicExpenseUserWeightedAmount1">公費利用者負担額１</param>
    ''' <param name="publicExpenseAmountClaimed2">公費請求額２</param>
    ''' <param name="publicExpenseUserWeightedAmount2">公費利用者負担額２</param>
    ''' <param name="publicExpenseAmountClaimed3">公費請求額３</param>
    ''' <param name="publicExpenseUserWeightedAmount3">公費利用者負担額３</param>
    ''' <param name="totalUnitage">基準 合計サービス数（単位数）</param>
    ''' <param name="unitPrice">IcareControlDataセット時に算出した単価</param>
    ''' <history>
    ''' 2014/02/10 新規作成
    ''' </history>
    Public Shared Sub CheckAmount(ByVal insuranceAmountClaimed As CustomControl.CustomNumber _
                                    , ByVal insuranceUserWeightedAmount As CustomControl.CustomNumber _
                                    , ByVal publicExpenseAmountClaimed1 As CustomControl.CustomNumber _
                                    , ByVal publicExpenseUserWeightedAmount1 As CustomControl.CustomNumber _
                                    , ByVal publicExpenseAmountClaimed2 As CustomControl.CustomNumber _
                                    , ByVal publicExpenseUserWeightedAmount2 As CustomControl.CustomNumber _
                                    , ByVal publicExpenseAmountClaimed3 As CustomControl.CustomNumber _
                                    , ByVal publicExpenseUserWeightedAmount3 As CustomControl.CustomNumber _
                                    , ByVal totalUnitage As Long _
                                    , ByVal unitPrice As Double _
                                    , Optional insuranceTotalMoney As Long = 0 _
                                    , Optional styleNo As String = "")

        '前回エラー発生の赤を戻しておく
        insuranceUserWeightedAmount.BackColor = Color.White
        ' All eight boxes are cleared before summing, so a pass leaves no pink from an earlier
        ' run.
        insuranceAmountClaimed.BackColor = Color.White
        publicExpenseAmountClaimed1.BackColor = Color.White
        publicExpenseAmountClaimed2.BackColor = Color.White
        publicExpenseAmountClaimed3.BackColor = Color.White
        publicExpenseUserWeightedAmount1.BackColor = Color.White
        publicExpenseUserWeightedAmount2.BackColor = Color.White
        publicExpenseUserWeightedAmount3.BackColor = Color.White

        Dim sum As Long
        ' Sums all eight amounts in Long, with a blank box counting as 0.
        sum = CLng(IIf(CType(insuranceAmountClaimed, TextBox).Text = "", Nothing, insuranceAmountClaimed.Value)) _
               + CLng(IIf(CType(insuranceUserWeightedAmount, TextBox).Text = "", Nothing, insuranceUserWeightedAmount.Value)) _
               + CLng(IIf(CType(publicExpenseAmountClaimed1, TextBox).Text = "", Nothing, publicExpenseAmountClaimed1.Value)) _
               + CLng(IIf(CType(publicExpenseUserWeightedAmount1, TextBox).Text = "", Nothing, publicExpenseUserWeightedAmount1.Value)) _
               + CLng(IIf(CType(publicExpenseAmountClaimed2, TextBox).Text = "", Nothing, publicExpenseAmountClaimed2.Value)) _
               + CLng(IIf(CType(publicExpenseUserWeightedAmount2, TextBox).Text = "", Nothing, publicExpenseUserWeightedAmount2.Value)) _
               + CLng(IIf(CType(publicExpenseAmountClaimed3, TextBox).Text = "", Nothing, publicExpenseAmountClaimed3.Value)) _
               + CLng(IIf(CType(publicExpenseUserWeightedAmount3, TextBox).Text = "", Nothing, publicExpenseUserWeightedAmount3.Value))

        ' The same style split as the other amount checks: a fixed total for "03", "14" and "27",
        ' and units times price otherwise.
        If styleNo = "03" OrElse
            styleNo = "14" OrElse
            styleNo = "27" Then
            Dim errorItem As System.Windows.Forms.Control = Nothing   'エラー発生項目
            ' Every enabled box is pinked. errorItem is overwritten in a fixed order from public
            ' slot 3 to the insurance user share, so the reported box is the last enabled one in
            ' that order.
            If sum > Math.Floor(insuranceTotalMoney) Then
                If publicExpenseAmountClaimed3.Enabled Then
                    publicExpenseAmountClaimed3.BackColor = Color.Pink
                    errorItem = publicExpenseAmountClaimed3
                End If
                If publicExpenseUserWeightedAmount3.Enabled Then
                    publicExpenseUserWeightedAmount3.BackColor = Color.Pink
                    errorItem = publicExpenseUserWeightedAmount3
                End If
                If publicExpenseAmountClaimed2.Enabled Then
                    publicExpenseAmountClaimed2.BackColor = Color.Pink
                    errorItem = publicExpenseAmountClaimed2
                End If
                If publicExpenseUserWeightedAmount2.Enabled Then
                    publicExpenseUserWeightedAmount2.BackColor = Color.Pink
                    errorItem = publicExpenseUserWeightedAmount2
                End If
                If publicExpenseAmountClaimed1.Enabled Then
                    publicExpenseAmountClaimed1.BackColor = Color.Pink
                    errorItem = publicExpenseAmountClaimed1
                End If
                If publicExpenseUserWeightedAmount1.Enabled Then
                    publicExpenseUserWeightedAmount1.BackColor = Color.Pink
                    errorItem = publicExpenseUserWeightedAmount1
                End If
                If insuranceAmountClaimed.Enabled Then
                    insuranceAmountClaimed.BackColor = Color.Pink
                    errorItem = insuranceAmountClaimed
                End If
                If insuranceUserWeightedAmount.Enabled Then
                    insuranceUserWeightedAmount.BackColor = Color.Pink
                    errorItem = insuranceUserWeightedAmount
                End If
                ' If none of the eight boxes is enabled, errorItem is Nothing when thrown.
                Throw New InvalidDataException("WKN073", errorItem)
            End If
        Else
            Dim errorItem As System.Windows.Forms.Control = Nothing   'エラー発生項目
            ' 単価を100倍して整数化する
            Dim tcPriceTanijyousyou As Integer = CInt(unitPrice * 100)
            ' 単価を単位数に掛け最終請求額を算出する。（小数点以下切り捨て）
            If sum > Math.Floor((totalUnitage * tcPriceTanijyousyou) / 100) Then
                If publicExpenseAmountClaimed3.Enabled Then
                    publicExpenseAmountClaimed3.BackColor = Color.Pink
                    errorItem = publicExpenseAmountClaimed3
                End If
                If publicExpenseUserWeightedAmount3.Enabled Then
                    publicExpenseUserWeightedAmount3.BackColor = Color.Pink
                    errorItem = publicExpenseUserWeightedAmount3
                End If
                If publicExpenseAmountClaimed2.Enabled Then
                    publicExpenseAmountClaimed2.BackColor = Color.Pink
                    errorItem = publicExpenseAmountClaimed2
                End If
                If publicExpenseUserWeightedAmount2.Enabled Then
                    publicExpenseUserWeightedAmount2.BackColor = Color.Pink
                    errorItem = publicExpenseUserWeightedAmount2
                End If
                If publicExpenseAmountClaimed1.Enabled Then
                    publicExpenseAmountClaimed1.BackColor = Color.Pink
                    errorItem = publicExpenseAmountClaimed1
                End If
                If publicExpenseUserWeightedAmount1.Enabled Then
                    publicExpenseUserWeightedAmount1.BackColor = Color.Pink
                    errorItem = publicExpenseUserWeightedAmount1
                End If
                If insuranceAmountClaimed.Enabled Then
                    insuranceAmountClaimed.BackColor = Color.Pink
                    errorItem = insuranceAmountClaimed
                End If
                If insuranceUserWeightedAmount.Enabled Then
                    insuranceUserWeightedAmount.BackColor = Color.Pink
                    errorItem = insuranceUserWeightedAmount
                End If
                Throw New InvalidDataException("WKN073", errorItem)
            End If
        End If

    End Sub

    ''' <summary>
    ''' 明細に管理されているサービス数(短期入所療養介護管理欄にて記録(入力)されているサービス数)が様式ごとに決められた上限値以下かをチェックする
    ''' </summary>
    ''' <param name="serviceDays">サービス数</param>
    ''' <param name="maxServiceDays">最大サービス数</param>
    ''' <history>
    ''' 2012/04/02 新規作成
    ''' </history>
    Public Shared Sub CheckMaxServiceDays(ByVal serviceDays As CustomControl.CustomNumber, ByVal maxServiceDays As Short)
        Dim param(0) As String
        ' The limit, converted to text, is the message argument. A value equal to maxServiceDays
        ' passes.
        param(0) = maxServiceDays.ToString
        If CInt(serviceDays.Value) > maxServiceDays Then
            serviceDays.BackColor = Color.Pink
            Throw New InvalidDataException("WKN074", param, serviceDays)
        Else
            serviceDays.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' 選択なし もしくは、該当する場合に「介護予防サービス・支援計画費の作成区分」が空である
    ''' </summary>
    ''' <param name="user">利用者</param>
    ''' <param name="styleNo">様式番号</param>
    ''' <history>
    ''' 2013/01/04 新規作成
    ''' </history>
    Public Shared Sub CheckServicePlan(ByVal user As User, ByVal styleNo As String)
        ' Only style numbers "22", "23" and "25" are checked; every other style returns at once.
        Select Case styleNo
            Case ("22"), ("23"), ("25") '要支援かサービス様式なら
                If user.GetUserService.GetCreationType.Equals(String.Empty) Then
                    ' Thrown with a message code only and no control to mark.
                    Throw New InvalidDataException("WKN130")
                End If
        End Select
    End Sub
    ''' <summary>
    ''' 中止年月日チェック 次月
    ''' </summary>
    ''' <param name="dateBox">中止年月日</param>
    ''' <param name="serviceYmm">サービス年月</param>
    ''' <history>
    ''' 2012/08/30 新規作成
    ''' </history>
    Public Shared Sub CheckDiscontinuanceYmmfut(ByVal dateBox As CustomControl.CustomDateTime, _
                                             ByVal serviceYmm As String)
        dateBox.ComboColor = Color.White
        Dim startDay As Date = DateUtil.ToDate(serviceYmm + "01")
        ' One month on, minus one day, gives the last day of the service month itself, a month
        ' earlier than CheckDiscontinuanceYmm's limit. For a 30-day service month the limit is its
        ' 30th, and a date on the following day fails.
        startDay = startDay.AddMonths(1)
        Dim endDay As Date = startDay.AddDays(-1)

        If DateUtil.ToDominicalDate(dateBox.JapaneseDate) > endDay.ToString("yyyyMMdd") Then
            dateBox.ComboColor = Color.Pink 'コンボボックスの背景色をピンク
            Throw New InvalidDataException("WKN081", dateBox)
        End If
    End Sub
    ''' <summary>
    ''' サービス選択画面にて指定されたサービスは入力可能かをチェックする
    ''' </summary>
    ''' <param name="serviceCode"></param>
    ''' <param name="OfficeServiceList"></param>
    ''' <remarks></remarks>
    Public Shared Sub CheckServiceCodeCanInput(ByVal serviceCode As String, ByVal OfficeServiceList As IList)

        ' A linear scan in which each element is cast to OfficeService and its kind code is
        ' compared with exact Equals.
        For Each item As OfficeService In OfficeServiceList
            If item.GetServiceKind.GetServiceKindCode.Equals(serviceCode) Then
                ' The first match ends the check successfully.
                Exit Sub
            End If
        Next

        ' No match, including an empty list, throws with a message code and no control.
        Throw New InvalidDataException("WKN184")

    End Sub
End Class
End Namespace
