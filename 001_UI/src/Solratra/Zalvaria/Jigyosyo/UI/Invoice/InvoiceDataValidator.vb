Imports GrapeCity.Win.Editors
Imports GrapeCity.Win.PlusPak.Controls
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.DateUtil
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    ''' <summary>
    ''' All members are Shared and the class holds no fields, so nothing carries over from one check
    ''' to the next.
    ''' </summary>
    Public Class InvoiceDataValidator

        ''' <summary>
        ''' Rejects a date whose year-month comes after the service month (yyyyMM digits) with N031;
        ''' any day in the service month or earlier passes. Example: serviceMonth "202404" and a
        ''' date in May 2024 give 202405 &gt; 202404, so the box turns pink and the call throws.
        ''' </summary>
        Public Shared Sub CheckFutureDaysStart(ByVal dateBox As GcDateTime, ByVal serviceMonth As String)
            Dim strDoumiYmd As Integer
            ' The first six characters of the converted date are read as a yyyyMM integer, so
            ' comparing the two integers follows calendar order.
            strDoumiYmd = CInt(ToDominicalDate(dateBox.Text).Substring(0, 6))
            If CInt(serviceMonth) < strDoumiYmd Then
                dateBox.BackColor = Color.Pink
                Throw New InvalidDataException("N031", dateBox)
            End If
            dateBox.BackColor = Color.White
        End Sub
        ''' <summary>
        ''' Same test and message code as CheckFutureDaysStart, applied to the end-date box.
        ''' </summary>
        Public Shared Sub CheckFutureDaysEnd(ByVal dateBox As GcDateTime, ByVal serviceMonth As String)
            Dim strDoumiYmd As Integer
            strDoumiYmd = CInt(ToDominicalDate(dateBox.Text).Substring(0, 6))
            If CInt(serviceMonth) < strDoumiYmd Then
                dateBox.BackColor = Color.Pink
                Throw New InvalidDataException("N031", dateBox)
            End If
            dateBox.BackColor = Color.White
        End Sub


        ''' <summary>
        ''' Limits the inclusive span from the start date to the service month's end to 30 days,
        ''' raising N032 on the start box.
        ''' </summary>
        Public Shared Sub CheckDayRange(ByVal startDay As GcDateTime, ByVal serviceMonth As String)
            Dim strStartDoumiYmd As String
            Dim strServiceMonthDoumiYmd As String
            Dim jServiceMonth As Date
            strStartDoumiYmd = ToDominicalDate(startDay.Text)
            ' serviceMonth goes through ToJapaneseMonth and back with the False flag; only the day
            ' digits of this result are used, and the arithmetic below treats them as the service
            ' month's final day.
            strServiceMonthDoumiYmd = ToDominicalDate(ToJapaneseMonth(serviceMonth), False)
            ' Same-month case: span = final day − start day + 1. Example: in a 31-day month a
            ' start on day 1 gives 31 > 30 and fails, while a start on day 2 gives exactly 30 and
            ' passes.
            If strStartDoumiYmd.Substring(0, 6) = strServiceMonthDoumiYmd.Substring(0, 6) Then
                If (CDbl(strServiceMonthDoumiYmd.Substring(6, 2)) - CDbl(strStartDoumiYmd.Substring(6, 2)) + 1) > 30 Then
                    startDay.BackColor = Color.Pink
                    Throw New InvalidDataException("N032", startDay)
                End If
            Else
                Dim strServiceYm As String
                ' Different-month case. The start's yyyyMM must be no earlier than the month
                ' before the service month; both sides are fixed-width yyyyMM strings, so string
                ' comparison matches date order.
                strServiceYm = strStartDoumiYmd.Substring(0, 6)
                ' serviceMonth must begin with six digit characters (yyyyMM), or CInt or the Date
                ' constructor fails before any validation message is raised.
                jServiceMonth = New Date(CInt(serviceMonth.Substring(0, 4)), CInt(serviceMonth.Substring(4, 2)), 1)
                With jServiceMonth
                    If strServiceYm < .AddMonths(-1).ToString("yyyyMM") Then
                        startDay.BackColor = Color.Pink
                        Throw New InvalidDataException("N032", startDay)
                    End If
                End With
                ' sb comes from converting the first eight characters of the start text with the
                ' False flag, the same form used for the service month, so its day digits stand
                ' for the start month's final day in the sum below.
                Dim sb As Double = CDbl(ToDominicalDate(startDay.Text.Substring(0, 8), False).Substring(6, 2))
                ' Days left in the start month plus the service month's days. Example: a start on
                ' the 20th of a 31-day month with a 30-day service month gives 30 + 31 − 20 + 1 =
                ' 42 > 30, so it fails.
                If (CDbl(strServiceMonthDoumiYmd.Substring(6, 2))) + sb - CDbl(strStartDoumiYmd.Substring(6, 2)) + 1 > 30 Then
                    startDay.BackColor = Color.Pink
                    Throw New InvalidDataException("N032", startDay)
                End If
            End If
            startDay.BackColor = Color.White
        End Sub

        ''' <summary>
        ''' Applies the same 30-day inclusive limit between two date boxes. Both boxes are reset
        ''' first, and any failure marks and focuses the end box with N032. No reset follows a pass,
        ''' so the reset at the top is what clears an earlier error.
        ''' </summary>
        Public Shared Sub CheckDayRange(ByVal startDay As GcDateTime, ByVal endDay As GcDateTime)
            endDay.BackColor = Color.White
            startDay.BackColor = Color.White
            Dim strStartDoumiYmd As String
            Dim strEndDoumiYmd As String
            strStartDoumiYmd = ToDominicalDate(startDay.Text)
            strEndDoumiYmd = ToDominicalDate(endDay.Text)
            ' Same month: end day − start day + 1, so day 3 to day 5 counts as 3 days.
            If strStartDoumiYmd.Substring(0, 6) = strEndDoumiYmd.Substring(0, 6) Then
                If (CDbl(strEndDoumiYmd.Substring(6, 2)) - CDbl(strStartDoumiYmd.Substring(6, 2)) + 1) > 30 Then
                    endDay.BackColor = Color.Pink
                    Throw New InvalidDataException("N032", endDay)
                End If
            Else

                ' January-to-March pairs get their own rule because February's length decides
                ' whether a 30-day span can reach March; this test looks at the month digits only.
                If strStartDoumiYmd.Substring(4, 2).Equals("01") And strEndDoumiYmd.Substring(4, 2).Equals("03") Then
                    ' In a leap year, January 31 to March 1 is already 31 days, so every
                    ' January-to-March pair fails. startDay.Value must hold a date here, since
                    ' reading .Value of an empty Nullable throws.
                    If System.DateTime.IsLeapYear(startDay.Value.Value.AddMonths(1).Year) Then
                        endDay.BackColor = Color.Pink
                        Throw New InvalidDataException("N032", endDay)
                    Else
                        ' In a common year only January 31 to March 1 fits: 1 + 28 + 1 = 30 days.
                        ' Any other pair, such as January 30 to March 1 (31 days), fails.
                        If Not strStartDoumiYmd.Substring(4, 4).Equals("0131") OrElse Not strEndDoumiYmd.Substring(4, 4).Equals("0301") Then
                            endDay.BackColor = Color.Pink
                            Throw New InvalidDataException("N032", endDay)
                        End If
                    End If
                Else
                    ' Other month pairs: the start must fall in the end's month or the month
                    ' before it, compared as yyyyMM strings built from endDay's Date value.
                    Dim strStartDay As String
                    strStartDay = strStartDoumiYmd.Substring(0, 6)
                    If strStartDay < CDate(endDay.Value).AddMonths(-1).ToString("yyyyMM") Then
                        endDay.BackColor = Color.Pink
                        Throw New InvalidDataException("N032", endDay)
                    End If
                    ' As in the service-month overload, sb's day digits serve as the start month's
                    ' final day. Example: April 15 to May 14 gives 14 + 30 − 15 + 1 = 30 and
                    ' passes; May 15 gives 31 and fails.
                    Dim sb As Double = CDbl(ToDominicalDate(startDay.Text.Substring(0, 8), False).Substring(6, 2))
                    If (CDbl(strEndDoumiYmd.Substring(6, 2))) + sb - CDbl(strStartDoumiYmd.Substring(6, 2)) + 1 > 30 Then
                        endDay.BackColor = Color.Pink
                        Throw New InvalidDataException("N032", endDay)
                    End If
                End If
            End If
        End Sub


        ''' <summary>
        ''' Caps a day count at 30 with N033, and the box is not reset to white on success. CDbl of
        ''' empty or non-numeric text throws InvalidCastException instead of raising N033.
        ''' </summary>
        Public Shared Sub CheckRealDays(ByVal numberBox As GcNumber)
            If (CDbl(numberBox.Text)) > 30 Then
                numberBox.BackColor = Color.Pink
                Throw New InvalidDataException("N033", numberBox)
            End If
        End Sub

        ''' <summary>
        ''' Caps a day count at the number of days from a reference date to the end of the service
        ''' month, and never above 30. N034 carries the cap as its message argument.
        ''' </summary>
        Public Shared Sub CheckRealDays(ByVal numberBox As GcNumber, ByVal dateBox As GcDateTime, ByVal dateBox2 As GcDateTime, ByVal serviceMonth As String)
            Dim strDoumiYmd As String
            Dim intDays As Integer
            ' T_Day defaults to 1, so the whole service month counts unless dateBox2 falls inside
            ' the service month.
            Dim T_Day As Integer = 1

            ' serviceMonth is compared as a yyyyMM string with the first six characters of
            ' dateBox2's converted date.
            If serviceMonth = ToDominicalDate(dateBox2.Text).Substring(0, 6) Then
                T_Day = CInt(ToDominicalDate(dateBox2.Text).Substring(6, 2))
            End If
            strDoumiYmd = ToDominicalDate(ToJapaneseMonth(serviceMonth), False).Substring(6, 2)
            ' Example: service month "202405" with converted day digits 31 and dateBox2 on May 10
            ' gives 31 − 10 + 1 = 22, so a value of 23 fails with "22" as the argument. With
            ' dateBox2 outside the month, 31 − 1 + 1 = 31 is cut to 30.
            intDays = CInt(strDoumiYmd) - T_Day + 1

            If intDays > 30 Then
                intDays = 30
            End If
            If CInt(numberBox.Value) > intDays Then
                Dim args(0) As String
                numberBox.BackColor = Color.Pink
                args(0) = intDays.ToString()
                Throw New InvalidDataException("N034", args, numberBox)
            End If


        End Sub

        ''' <summary>
        ''' Caps the box at the service month's day count. Remove(0, 6) drops the yyyyMM part and
        ''' keeps the day digits, for example 29 for February 2024, and the limit is passed as
        ''' N034's argument.
        ''' </summary>
        Public Shared Sub CheckMaxClaimYmm(ByVal numberBox As GcNumber, ByVal serviceMonth As String)
            Dim strDoumiYmd As String
            Dim intDays As Integer
            strDoumiYmd = ToDominicalDate(ToJapaneseMonth(serviceMonth), False).Remove(0, 6)
            intDays = CInt(strDoumiYmd)

            If CInt(numberBox.Value) > intDays Then
                numberBox.BackColor = Color.Pink
                Throw New InvalidDataException("N034", New String() {intDays.ToString()}, numberBox)
            End If
        End Sub

        ''' <summary>
        ''' Rejects any date whose converted yyyyMMdd value is below the fixed bound 19261225 with
        ''' N035. Dates at or after the bound pass, but the box is not reset to white.
        ''' </summary>
        Public Shared Sub CheckSyowa(ByVal startYYmmdd As GcDateTime)
            If CDbl(ToDominicalDate(startYYmmdd.Text)) < 19261225 Then
                startYYmmdd.BackColor = Color.Pink
                Throw New InvalidDataException("N035", startYYmmdd)
            End If
        End Sub

        ''' <summary>
        ''' Computes intMax, the number of service-month days covered by the start/end range. Each
        ''' of the two day-count boxes, and their sum, must then be at most intMax, or N036 is
        ''' raised with intMax as its argument. All four boxes are reset first.
        ''' </summary>
        Public Shared Sub CheckDayRange(ByVal startDay As GcDateTime, ByVal endDay As GcDateTime, ByVal startRealDay As GcNumber, ByVal outSideStay As GcNumber, ByVal serviceYmm As String)
            Dim intMax As Integer
            Dim intTOP As Integer
            Dim intEND As Integer

            startDay.BackColor = Color.White
            endDay.BackColor = Color.White
            startRealDay.BackColor = Color.White
            outSideStay.BackColor = Color.White

            ' intTOP is the first covered day: 1 when the start lies in an earlier month, the
            ' start's day when it lies in the service month, and 0 (its default) when it lies
            ' after the service month.
            If ToDominicalDate(startDay.Text).Substring(0, 6) < serviceYmm Then
                intTOP = 1
            End If

            If ToDominicalDate(startDay.Text).Substring(0, 6) = serviceYmm Then
                ' The day digits are assigned to an Integer by implicit string conversion, which
                ' relies on Option Strict being off.
                intTOP = ToDominicalDate(startDay.Text).Substring(6, 2)
            End If

            ' An empty end box (a Value with no date) makes the range run to the service month's
            ' end, taken from the converted month's day digits. Otherwise the end's day digits are
            ' used, whatever month the end is in.
            If endDay.Value.Equals(Nothing) Then
                intEND = ToDominicalDate(ToJapaneseMonth(serviceYmm), False).Substring(6, 2)
            Else
                intEND = ToDominicalDate(endDay.Text).Substring(6, 2)
            End If

            If Not endDay.Value.Equals(Nothing) Then

                ' A start and an end both before the service month cover none of its days, so the
                ' allowance becomes 0.
                If ToDominicalDate(startDay.Text).Substring(0, 6) < serviceYmm And ToDominicalDate(endDay.Text).Substring(0, 6) < serviceYmm Then
                    intTOP = 0
                    intEND = 0
                End If

                If ToDominicalDate(startDay.Text).Substring(0, 6) < serviceYmm And ToDominicalDate(endDay.Text).Substring(0, 6) < serviceYmm Then
                    intMax = 0
                Else
                    ' Example: for service "202405", a start on May 10 and an end on May 20 give
                    ' 20 − 10 + 1 = 11, and a start on April 20 with no end gives 31 − 1 + 1 = 31.
                    intMax = intEND - intTOP + 1
                End If
            Else
                intMax = intEND - intTOP + 1
            End If

            ' Blank text maps to Nothing, which CDbl turns into 0, so an empty box passes the
            ' single-box tests and adds nothing to the sum.
            If CDbl(IIf(startRealDay.Text = "", Nothing, startRealDay.Value)) > intMax Then
                startRealDay.BackColor = Color.Pink
                Throw New InvalidDataException("N036", New String() {intMax.ToString()}, startRealDay)
            End If
            If CDbl(IIf(outSideStay.Text = "", Nothing, outSideStay.Value)) > intMax Then
                outSideStay.BackColor = Color.Pink
                Throw New InvalidDataException("N036", New String() {intMax.ToString()}, outSideStay)
            End If
            ' When only the sum exceeds the allowance, both boxes are marked and focus goes to the
            ' first one.
            If CDbl(IIf(startRealDay.Text = "", Nothing, startRealDay.Value)) + CDbl(IIf(outSideStay.Text = "", Nothing, outSideStay.Value)) > intMax Then
                startRealDay.BackColor = Color.Pink
                outSideStay.BackColor = Color.Pink
                Throw New InvalidDataException("N036", New String() {intMax.ToString()}, startRealDay)
            End If

        End Sub

        ''' <summary>
        ''' Works like the five-argument CheckDayRange, except the first covered day is 1 whenever
        ''' the start month is the service month or earlier. A start day inside the service month
        ''' therefore does not shorten the allowance: a start on May 10 with no end and service
        ''' "202405" gives 31 here instead of 22.
        ''' </summary>
        Public Shared Sub CheckDayRange2(ByVal startDay As GcDateTime, ByVal endDay As GcDateTime, ByVal startRealDay As GcNumber, ByVal outSideStay As GcNumber, ByVal serviceYmm As String)
            Dim intMax As Integer
            Dim intTOP As Integer
            Dim intEND As Integer

            startDay.BackColor = Color.White
            endDay.BackColor = Color.White
            startRealDay.BackColor = Color.White
            outSideStay.BackColor = Color.White

            ' A start after the service month leaves intTOP at 0, which makes the allowance intEND
            ' + 1.
            If ToDominicalDate(startDay.Text).Substring(0, 6) <= serviceYmm Then
                intTOP = 1
            End If

            If endDay.Value.Equals(Nothing) Then
                intEND = ToDominicalDate(ToJapaneseMonth(serviceYmm), False).Substring(6, 2)
            Else
                intEND = ToDominicalDate(endDay.Text).Substring(6, 2)
            End If

            If Not endDay.Value.Equals(Nothing) Then

                If ToDominicalDate(startDay.Text).Substring(0, 6) < serviceYmm And ToDominicalDate(endDay.Text).Substring(0, 6) < serviceYmm Then
                    intTOP = 0
                    intEND = 0
                End If

                If ToDominicalDate(startDay.Text).Substring(0, 6) < serviceYmm And ToDominicalDate(endDay.Text).Substring(0, 6) < serviceYmm Then
                    intMax = 0
                Else
                    intMax = intEND - intTOP + 1
                End If
            Else
                intMax = intEND - intTOP + 1
            End If

            If CDbl(IIf(startRealDay.Text = "", Nothing, startRealDay.Value)) > intMax Then
                startRealDay.BackColor = Color.Pink
                Throw New InvalidDataException("N036", New String() {intMax.ToString()}, startRealDay)
            End If
            If CDbl(IIf(outSideStay.Text = "", Nothing, outSideStay.Value)) > intMax Then
                outSideStay.BackColor = Color.Pink
                Throw New InvalidDataException("N036", New String() {intMax.ToString()}, outSideStay)
            End If
            If CDbl(IIf(startRealDay.Text = "", Nothing, startRealDay.Value)) + CDbl(IIf(outSideStay.Text = "", Nothing, outSideStay.Value)) > intMax Then
                startRealDay.BackColor = Color.Pink
                outSideStay.BackColor = Color.Pink
                Throw New InvalidDataException("N036", New String() {intMax.ToString()}, startRealDay)
            End If

        End Sub


        ''' <summary>
        ''' Rejects a converted yyyyMMdd date below the fixed bound 20000401, reusing message code
        ''' N031; a pass resets the box to white.
        ''' </summary>
        Public Shared Sub CheckpastDaysStart(ByVal dateBox As GcDateTime)
            Dim strDoumiYmd As Integer
            strDoumiYmd = CInt(ToDominicalDate(dateBox.Text))
            If strDoumiYmd < 20000401 Then
                dateBox.BackColor = Color.Pink
                Throw New InvalidDataException("N031", dateBox)
            End If
            dateBox.BackColor = Color.White
        End Sub

        ''' <summary>
        ''' The first amount must be at least the second. On failure both boxes are marked and the
        ''' second gets focus with N071.
        ''' </summary>
        Public Shared Sub CheckExceed(ByVal numberBox1 As GcNumber, ByVal numberBox2 As GcNumber)
            If CDbl(numberBox1.Value) < CDbl(numberBox2.Value) Then
                numberBox1.BackColor = Color.Pink
                numberBox2.BackColor = Color.Pink
                Throw New InvalidDataException("N071", numberBox2)
            End If
        End Sub

        ''' <summary>
        ''' The first amount must cover the sum of the other five. On failure only the five addends
        ''' are marked and the second box gets focus (N072); there is no white reset on success.
        ''' </summary>
        Public Shared Sub CheckSumMoney(ByVal numberBox1 As GcNumber, ByVal numberBox2 As GcNumber, ByVal numberBox3 As GcNumber, ByVal numberBox4 As GcNumber, ByVal numberBox5 As GcNumber, ByVal numberBox6 As GcNumber)
            If CDbl(numberBox1.Value) < CDbl(numberBox2.Value) + CDbl(numberBox3.Value) + CDbl(numberBox4.Value) + CDbl(numberBox5.Value) + CDbl(numberBox6.Value) Then
                numberBox2.BackColor = Color.Pink
                numberBox3.BackColor = Color.Pink
                numberBox4.BackColor = Color.Pink
                numberBox5.BackColor = Color.Pink
                numberBox6.BackColor = Color.Pink
                Throw New InvalidDataException("N072", numberBox2)
            End If
        End Sub

        Public Shared Sub CheckZero(ByVal numberBox As GcNumber)
            If CDbl(numberBox.Value) = 0 Then
                numberBox.BackColor = Color.Pink
                Throw New InvalidDataException("N127", numberBox)
            End If
        End Sub

        ''' <summary>
        ''' The first box's displayed text is captured as W028's argument before the comparison.
        ''' When the three addends exceed it, all three are marked and focus goes to the first
        ''' enabled box in order 2, 3, 4. If none is enabled, no exception is thrown and the boxes
        ''' stay pink.
        ''' </summary>
        Public Shared Sub CheckOverLimit(ByVal numberBox1 As GcNumber, ByVal numberBox2 As GcNumber, ByVal numberBox3 As GcNumber, ByVal numberBox4 As GcNumber)
            Dim args(0) As String
            args(0) = numberBox1.Text.ToString()
            If CDbl(numberBox1.Value) < CDbl(numberBox2.Value) + CDbl(numberBox3.Value) + CDbl(numberBox4.Value) Then
                numberBox2.BackColor = Color.Pink
                numberBox3.BackColor = Color.Pink
                numberBox4.BackColor = Color.Pink
                If numberBox2.Enabled Then
                    Throw New InvalidDataException("W028", args, numberBox2)
                ElseIf numberBox3.Enabled Then
                    Throw New InvalidDataException("W028", args, numberBox3)
                ElseIf numberBox4.Enabled Then
                    Throw New InvalidDataException("W028", args, numberBox4)
                End If
            End If
        End Sub

        ''' <summary>
        ''' A negative value in the first box marks the second and raises N075, with the second
        ''' box's Tag, converted to String, as the message argument.
        ''' </summary>
        Public Shared Sub CheckSubtraction(ByVal numberBox1 As GcNumber, ByVal numberBox2 As GcNumber)
            Dim args(0) As String
            args(0) = numberBox2.Tag
            If CDbl(numberBox1.Value) < 0 Then
                numberBox2.BackColor = Color.Pink
                Throw New InvalidDataException("N075", args, numberBox2)
            Else
                numberBox2.BackColor = Color.White
            End If
        End Sub

        ''' <summary>
        ''' Accepts only text of exactly seven characters; any other length, including empty, raises
        ''' N003.
        ''' </summary>
        Public Shared Sub CheckEdit(ByVal editBox As GcTextBox)
            If editBox.Text.Length = 7 Then
                editBox.BackColor = Color.White
            Else
                editBox.BackColor = Color.Pink
                Throw New InvalidDataException("N003", editBox)
            End If
        End Sub

        ''' <summary>
        ''' Allows dates up to the last day of the month after the service month; later dates raise
        ''' N160.
        ''' </summary>
        Public Shared Sub CheckDiscontinuanceYmm(ByVal dateBox As GcDateTime, ByVal serviceYmm As String)
            dateBox.BackColor = Color.White
            ' The service month with day 01 appended is converted through ToJapaneseDate and
            ' CDate, so serviceYmm must be a yyyyMM string.
            Dim jServiceYmm As Date = CDate(ToJapaneseDate(serviceYmm & "01"))
            Dim jLastMonth As Date
            With jServiceYmm
                ' Example: service "202404" gives April 1, plus two months June 1, minus one day
                ' May 31, which is then compared as "20240531".
                jLastMonth = .AddMonths(2).AddDays(-1)
            End With
            If ToDominicalDate(dateBox.Text) > jLastMonth.ToString("yyyyMMdd") Then
                dateBox.BackColor = Color.Pink
                Throw New InvalidDataException("N160", dateBox)
            End If
        End Sub

        ''' <summary>
        ''' The digit limit comes from the number validator: the first validate item for this box is
        ''' cast to InvalidRange and its MaxValue is turned into a string. A value whose string form
        ''' has as many characters as that MaxValue, or more, raises N088. Example: MaxValue 100000
        ''' (6 characters) allows up to 5, so 99999 passes and 123456 fails. Minus signs and decimal
        ''' points count as characters.
        ''' </summary>
        Public Shared Sub Checkdigits(ByVal numberBox As GcNumber, ByVal numberValidator As GrapeCity.Win.Editors.GcNumberValidator)
            numberBox.BackColor = Color.White
            Dim maxDigits As Integer = 0
            Dim intmyval As Decimal = CType(numberValidator.GetValidateItems(numberBox)(0), GrapeCity.Win.Editors.GcNumberValidator.InvalidRange).MaxValue
            maxDigits = intmyval.ToString.Length
            Dim myval As Decimal? = numberBox.Value
            If myval.ToString.Length > maxDigits - 1 Then
                numberBox.BackColor = Color.Pink
                Throw New InvalidDataException("N088", numberBox)
            End If
        End Sub

        ''' <summary>
        ''' A Nothing care-service object raises N058 on the code box; any object passes and resets
        ''' it to white.
        ''' </summary>
        Public Shared Sub ExistCareService(ByVal serviceCodeBox As GcMask, ByVal toCareService As CareService)
            If toCareService Is Nothing Then
                serviceCodeBox.BackColor = Color.Pink
                Throw New InvalidDataException("N058", serviceCodeBox)
            End If
            serviceCodeBox.BackColor = Color.White
        End Sub


        ''' <summary>
        ''' Codes "2" through "5" from GetSyoguksn raise warning W067. toCareService is dereferenced
        ''' without a check, so a Nothing argument raises NullReferenceException; ExistCareService
        ''' covers that case. Or evaluates all four calls even after a match.
        ''' </summary>
        Public Shared Sub CheckSyoguksn(ByVal serviceCodeBox As GcMask, ByVal toCareService As CareService)
            If toCareService.GetSearchConfiguration().GetSyoguksn() = "2" _
                Or toCareService.GetSearchConfiguration().GetSyoguksn() = "3" _
                Or toCareService.GetSearchConfiguration().GetSyoguksn() = "4" _
                Or toCareService.GetSearchConfiguration().GetSyoguksn() = "5" Then
                serviceCodeBox.BackColor = Color.Pink
                Throw New InvalidDataException("W067", serviceCodeBox)
            End If
            serviceCodeBox.BackColor = Color.White
        End Sub


        ''' <summary>
        ''' A Nothing office-service object raises N041 on the code box.
        ''' </summary>
        Public Shared Sub ExistOfficeService(ByVal serviceCodeBox As GcMask, ByVal toOfficeService As Business.Ledger.MOffice.TO.OfficeService)
            If toOfficeService Is Nothing Then
                serviceCodeBox.BackColor = Color.Pink
                Throw New InvalidDataException("N041", serviceCodeBox)
            End If
            serviceCodeBox.BackColor = Color.White
        End Sub


        ''' <summary>
        ''' Fails with W038 when the service kind is Nothing or its style number differs from
        ''' styleNo. OrElse keeps the style lookup from running on Nothing.
        ''' </summary>
        Public Shared Sub CheckServiceKind(ByVal serviceCodeBox As GcMask, ByVal toServiceKind As ServiceKind, ByVal styleNo As String)
            If toServiceKind Is Nothing OrElse Not toServiceKind.GetIdentificationNo().GetStyleNo().Equals(styleNo) Then
                serviceCodeBox.BackColor = Color.Pink
                Throw New InvalidDataException("W038", serviceCodeBox)
            End If
            serviceCodeBox.BackColor = Color.White
        End Sub

        ''' <summary>
        ''' Any one of the listed remark, area, office-and-scale or unit-age-type conditions exempts
        ''' the service and returns without touching the box colour. Otherwise the unit value may
        ''' not exceed syntheticUnit (N057).
        ''' </summary>
        Public Shared Sub CheckUnitAgeLimit(ByVal numberBox As GcNumber, ByVal toCareService As CareService, ByVal syntheticUnit As Integer)
            If toCareService.GetRemarksCondition() = "01" OrElse
               toCareService.GetSearchConfiguration().GetSpecialAreaAdder() = "2" OrElse
               (toCareService.GetSearchConfiguration().GetOfficedivision() = "2" AndAlso
                toCareService.GetSearchConfiguration().GetScaledivision() = "2") OrElse
               toCareService.GetSearchConfiguration().GetAreaivision() = "2" OrElse
               toCareService.GetUnitageType().Equals("04") Then
                Return
            End If
            If CInt(numberBox.Value) > syntheticUnit Then
                numberBox.BackColor = Color.Pink
                Throw New InvalidDataException("N057", numberBox)
            End If
            numberBox.BackColor = Color.White
        End Sub

        ''' <summary>
        ''' A limit of 99 disables the check; otherwise the count may not exceed the limit (N042).
        ''' </summary>
        Public Shared Sub CheckServiceCount(ByVal serviceCount As GcNumber, ByVal limitCount As Integer)
            If limitCount = 99 Then Return
            If limitCount < CInt(serviceCount.Value) Then
                serviceCount.BackColor = Color.Pink
                Throw New InvalidDataException("N042", serviceCount)
            End If
            serviceCount.BackColor = Color.White
        End Sub

        ''' <summary>
        ''' The product of count and unit value must not exceed the limit (N086). Example: 3 × 5 =
        ''' 15 against a limit of 12 fails.
        ''' </summary>
        Public Shared Sub CheckServiceCount(ByVal serviceCount As GcNumber, ByVal unitAge As GcNumber, ByVal limitCount As Integer)
            If limitCount < CInt(serviceCount.Value) * CInt(unitAge.Value) Then
                serviceCount.BackColor = Color.Pink
                Throw New InvalidDataException("N086", serviceCount)
            End If
            serviceCount.BackColor = Color.White
        End Sub

        ''' <summary>
        ''' Count and unit value must both be zero or both be positive. A mismatch, such as count 2
        ''' with unit value 0, raises N054.
        ''' </summary>
        Public Shared Sub CheckPublicExpenseCountWithServiceUnitage(ByVal publicExpenseCount As GcNumber, ByVal publicExpenseServiceUnitage As GcNumber)
            If (CInt(publicExpenseCount.Value) = 0 AndAlso CInt(publicExpenseServiceUnitage.Value) = 0) OrElse
               (CInt(publicExpenseCount.Value) > 0 AndAlso CInt(publicExpenseServiceUnitage.Value) > 0) Then
                publicExpenseCount.BackColor = Color.White
                Return
            End If
            publicExpenseCount.BackColor = Color.Pink
            Throw New InvalidDataException("N054", publicExpenseCount)
        End Sub

        ''' <summary>
        ''' Sums the counts of the public expense slots whose law number is "12" and requires the
        ''' sum to equal the service count (N050). Slots are visited in order 3, 2, 1, so
        ''' focusControl ends on the lowest-numbered matching slot. With no matching slot the sum is
        ''' 0, so any non-zero service count throws with no focus control.
        ''' </summary>
        Public Shared Sub CheckPublicExpenseCountWithLifeInsurance(ByVal publicExpenseCount1 As GcNumber, ByVal publicExpenseCount2 As GcNumber, ByVal publicExpenseCount3 As GcNumber, ByVal serviceCount As GcNumber, ByVal toBasicInfo As BasicInfo)
            Dim intCount As Integer = 0
            Dim focusControl As Control = Nothing

            publicExpenseCount1.BackColor = Color.White
            publicExpenseCount2.BackColor = Color.White
            publicExpenseCount3.BackColor = Color.White

            If Not toBasicInfo.GetBasicPublicExpense(3) Is Nothing Then
                If toBasicInfo.GetBasicPublicExpense(3).GetLawNo() = "12" Then
                    intCount += CInt(publicExpenseCount3.Value)
                    focusControl = publicExpenseCount3
                End If
            End If

            If Not toBasicInfo.GetBasicPublicExpense(2) Is Nothing Then
                If toBasicInfo.GetBasicPublicExpense(2).GetLawNo() = "12" Then
                    intCount += CInt(publicExpenseCount2.Value)
                    focusControl = publicExpenseCount2
                End If
            End If

            If Not toBasicInfo.GetBasicPublicExpense(1) Is Nothing Then
                If toBasicInfo.GetBasicPublicExpense(1).GetLawNo() = "12" Then
                    intCount += CInt(publicExpenseCount1.Value)
                    focusControl = publicExpenseCount1
                End If
            End If

            ' On a mismatch only the slots that took part in the sum are marked.
            If intCount <> CInt(serviceCount.Value) Then
                If Not toBasicInfo.GetBasicPublicExpense(3) Is Nothing Then
                    If toBasicInfo.GetBasicPublicExpense(3).GetLawNo() = "12" Then
                        publicExpenseCount3.BackColor = Color.Pink
                    End If
                End If

                If Not toBasicInfo.GetBasicPublicExpense(2) Is Nothing Then
                    If toBasicInfo.GetBasicPublicExpense(2).GetLawNo() = "12" Then
                        publicExpenseCount2.BackColor = Color.Pink
                    End If
                End If

                If Not toBasicInfo.GetBasicPublicExpense(1) Is Nothing Then
                    If toBasicInfo.GetBasicPublicExpense(1).GetLawNo() = "12" Then
                        publicExpenseCount1.BackColor = Color.Pink
                    End If
                End If

                Throw New InvalidDataException("N050", focusControl)
            End If

        End Sub

        ''' <summary>
        ''' Applies the CheckPublicExpenseCountWithLifeInsurance rule to unit values. The matching
        ''' slots' unit values must add up exactly to unitAge, or N051 is raised with focus on the
        ''' lowest-numbered matching slot.
        ''' </summary>
        Public Shared Sub CheckPublicExpenseServiceUnitageWithLifeInsurance(ByVal publicExpenseServiceUnitage1 As GcNumber, _
                                                                            ByVal publicExpenseServiceUnitage2 As GcNumber, _
                                                                            ByVal publicExpenseServiceUnitage3 As GcNumber, _
                                                                            ByVal unitAge As GcNumber, ByVal toBasicInfo As BasicInfo)
            Dim intCount As Integer = 0
            Dim focusControl As Control = Nothing

            publicExpenseServiceUnitage1.BackColor = Color.White
            publicExpenseServiceUnitage2.BackColor = Color.White
            publicExpenseServiceUnitage3.BackColor = Color.White

            If Not toBasicInfo.GetBasicPublicExpense(3) Is Nothing Then
                If toBasicInfo.GetBasicPublicExpense(3).GetLawNo() = "12" Then
                    intCount += CInt(publicExpenseServiceUnitage3.Value)
                    focusControl = publicExpenseServiceUnitage3
                End If
            End If

            If Not toBasicInfo.GetBasicPublicExpense(2) Is Nothing Then
                If toBasicInfo.GetBasicPublicExpense(2).GetLawNo() = "12" Then
                    intCount += CInt(publicExpenseServiceUnitage2.Value)
                    focusControl = publicExpenseServiceUnitage2
                End If
            End If

            If Not toBasicInfo.GetBasicPublicExpense(1) Is Nothing Then
                If toBasicInfo.GetBasicPublicExpense(1).GetLawNo() = "12" Then
                    intCount += CInt(publicExpenseServiceUnitage1.Value)
                    focusControl = publicExpenseServiceUnitage1
                End If
            End If

            If intCount <> CInt(unitAge.Value) Then
                If Not toBasicInfo.GetBasicPublicExpense(3) Is Nothing Then
                    If toBasicInfo.GetBasicPublicExpense(3).GetLawNo() = "12" Then
                        publicExpenseServiceUnitage3.BackColor = Color.Pink
                    End If
                End If

                If Not toBasicInfo.GetBasicPublicExpense(2) Is Nothing Then
                    If toBasicInfo.GetBasicPublicExpense(2).GetLawNo() = "12" Then
                        publicExpenseServiceUnitage2.BackColor = Color.Pink
                    End If
                End If

                If Not toBasicInfo.GetBasicPublicExpense(1) Is Nothing Then
                    If toBasicInfo.GetBasicPublicExpense(1).GetLawNo() = "12" Then
                        intCount += CInt(publicExpenseServiceUnitage1.Value)
                        publicExpenseServiceUnitage1.BackColor = Color.Pink
                    End If
                End If

                Throw New InvalidDataException("N051", focusControl)

            End If
        End Sub

        ''' <summary>
        ''' The public expense count may not exceed the service count (N048).
        ''' </summary>
        Public Shared Sub CheckPublicExpenseCount(ByVal publicExpenseCount As GcNumber, ByVal serviceCount As GcNumber)
            If CInt(publicExpenseCount.Value) > CInt(serviceCount.Value) Then
                publicExpenseCount.BackColor = Color.Pink
                Throw New InvalidDataException("N048", publicExpenseCount)
            End If
            publicExpenseCount.BackColor = Color.White
        End Sub

        ''' <summary>
        ''' The public expense unit value may not exceed the unit value (N052).
        ''' </summary>
        Public Shared Sub CheckPublicExpenseServiceUnitage(ByVal publicExpenseServiceUnitage As GcNumber, ByVal unitAge As GcNumber, ByVal toUser As Business.Ledger.MUser.TO.User)
            If CInt(publicExpenseServiceUnitage.Value) > CInt(unitAge.Value) Then
                publicExpenseServiceUnitage.BackColor = Color.Pink
                Throw New InvalidDataException("N052", publicExpenseServiceUnitage)
            End If
            publicExpenseServiceUnitage.BackColor = Color.White
        End Sub

        ''' <summary>
        ''' Values below the fixed minimum 240 raise N055.
        ''' </summary>
        Public Shared Sub CheckTimeRequiredCount(ByVal numberBox As GcNumber)
            If CInt(numberBox.Value) < 240 Then
                numberBox.BackColor = Color.Pink
                Throw New InvalidDataException("N055", numberBox)
            End If
            numberBox.BackColor = Color.White
        End Sub

        ''' <summary>
        ''' A SelectedIndex below 0 means no item is selected, which raises N001.
        ''' </summary>
        Public Shared Sub CheckTasyoSitsuReason(ByVal comboBox As GcComboBox)
            If comboBox.SelectedIndex < 0 Then
                comboBox.BackColor = Color.Pink
                Throw New InvalidDataException("N001", comboBox)
            End If
            comboBox.BackColor = Color.White
        End Sub

        ''' <summary>
        ''' Empty mask text raises N094.
        ''' </summary>
        Public Shared Sub CheckFukushiNo(ByVal maskBox As GcMask)
            If maskBox.Text = String.Empty Then
                maskBox.BackColor = Color.Pink
                Throw New InvalidDataException("N094", maskBox)
            End If
            maskBox.BackColor = Color.White
        End Sub


        ''' <summary>
        ''' Every existing detail row must share the service kind code given by the first two
        ''' characters of the entered code, and the first row that differs raises N111. A Nothing or
        ''' empty list passes; the entered code needs at least two characters.
        ''' </summary>
        Public Shared Sub CheckServiceKindDuplicate(ByVal serviceCode As GcMask, ByVal detailInfoList As IList)
            Dim detailInfo As DetailInfo
            If Not detailInfoList Is Nothing Then
                For Each detailInfo In detailInfoList
                    If detailInfo.GetServiceKindCode() <> serviceCode.Text.Substring(0, 2) Then
                        serviceCode.BackColor = Color.Pink
                        Throw New InvalidDataException("N111", serviceCode)
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Caps the insurance claim (N073). For style numbers "03" and "14" the cap is
        ''' insuranceTotalMoney; otherwise it is totalUnitage times the unit price, floored. A blank
        ''' box counts as 0.
        ''' </summary>
        Public Shared Sub CheckInsuranceAmountClaimed(ByVal InsuranceAmountClaimed As GcNumber, ByVal totalUnitage As Long, ByVal unitPrice As Double, Optional ByVal insuranceTotalMoney As Long = 0, Optional ByVal styleNo As String = "")
            If styleNo = "03" OrElse styleNo = "14" Then
                If CInt(IIf(InsuranceAmountClaimed.Text = "", Nothing, InsuranceAmountClaimed.Value)) > System.Math.Floor(CDec(insuranceTotalMoney)) Then
                    InsuranceAmountClaimed.BackColor = Color.Pink
                    Throw New InvalidDataException("N073", InsuranceAmountClaimed)
                End If
            Else
                ' The unit price is scaled to hundredths and rounded by CInt before multiplying,
                ' so the product is computed on whole numbers. Example: 1234 units at 10.72 give
                ' 1234 × 1072 = 1322848, divided by 100 is 13228.48, floored to 13228.
                Dim tmpUnitPrice As Integer = CInt(unitPrice * 100)
                If CInt(IIf(InsuranceAmountClaimed.Text = "", Nothing, InsuranceAmountClaimed.Value)) > System.Math.Floor((totalUnitage * tmpUnitPrice) / 100) Then
                    InsuranceAmountClaimed.BackColor = Color.Pink
                    Throw New InvalidDataException("N073", InsuranceAmountClaimed)
                End If
            End If

            InsuranceAmountClaimed.BackColor = Color.White

        End Sub

        ''' <summary>
        ''' Caps the total of the claimed and user-weighted amounts of all three public expense
        ''' slots plus the insurance claim, using the same style-based cap as
        ''' CheckInsuranceAmountClaimed (N073). On failure each enabled slot's pair is marked. Slots
        ''' are visited 3, 2, 1, so focus ends on the lowest-numbered enabled slot, or is Nothing
        ''' when none is enabled. The insurance box is neither marked nor reset.
        ''' </summary>
        Public Shared Sub CheckExpenseAmountClaimed(ByVal publicExpenseAmountClaimed1 As GcNumber,
                                                    ByVal publicExpenseUserWeightedAmount1 As GcNumber,
                                                    ByVal publicExpenseAmountClaimed2 As GcNumber,
                                                    ByVal publicExpenseUserWeightedAmount2 As GcNumber,
                                                    ByVal publicExpenseAmountClaimed3 As GcNumber,
                                                    ByVal publicExpenseUserWeightedAmount3 As GcNumber,
                                                    ByVal insuranceAmountClaimed As GcNumber,
                                                    ByVal totalUnitage As Long, ByVal unitPrice As Double, Optional ByVal insuranceTotalMoney As Long = 0, Optional ByVal styleNo As String = "")

            If styleNo = "03" OrElse styleNo = "14" Then
                Dim expenseAmout As Long = _
                    (CLng(IIf(publicExpenseAmountClaimed1.Text = "", Nothing, publicExpenseAmountClaimed1.Value)) _
                     + CLng(IIf(publicExpenseUserWeightedAmount1.Text = "", Nothing, publicExpenseUserWeightedAmount1.Value)) _
                     + CLng(IIf(publicExpenseAmountClaimed2.Text = "", Nothing, publicExpenseAmountClaimed2.Value)) _
                     + CLng(IIf(publicExpenseUserWeightedAmount2.Text = "", Nothing, publicExpenseUserWeightedAmount2.Value)) _
                     + CLng(IIf(publicExpenseAmountClaimed3.Text = "", Nothing, publicExpenseAmountClaimed3.Value)) _
                     + CLng(IIf(publicExpenseUserWeightedAmount3.Text = "", Nothing, publicExpenseUserWeightedAmount3.Value)) _
                     + CLng(IIf(insuranceAmountClaimed.Text = "", Nothing, insuranceAmountClaimed.Value)))

                Dim focusControl As Control = Nothing
                If CDec(expenseAmout) > System.Math.Floor(CDec(insuranceTotalMoney)) Then
                    If publicExpenseAmountClaimed3.Enabled Then
                        publicExpenseAmountClaimed3.BackColor = Color.Pink
                        publicExpenseUserWeightedAmount3.BackColor = Color.Pink
                        focusControl = publicExpenseAmountClaimed3
                    End If
                    If publicExpenseAmountClaimed2.Enabled Then
                        publicExpenseAmountClaimed2.BackColor = Color.Pink
                        publicExpenseUserWeightedAmount2.BackColor = Color.Pink
                        focusControl = publicExpenseAmountClaimed2
                    End If
                    If publicExpenseAmountClaimed1.Enabled Then
                        publicExpenseAmountClaimed1.BackColor = Color.Pink
                        publicExpenseUserWeightedAmount1.BackColor = Color.Pink
                        focusControl = publicExpenseAmountClaimed1
                    End If
                    Throw New InvalidDataException("N073", focusControl)
                End If
                ' The six public expense boxes are reset to white only when the cap holds.
                publicExpenseAmountClaimed1.BackColor = Color.White
                publicExpenseUserWeightedAmount1.BackColor = Color.White
                publicExpenseAmountClaimed2.BackColor = Color.White
                publicExpenseUserWeightedAmount2.BackColor = Color.White
                publicExpenseAmountClaimed3.BackColor = Color.White
                publicExpenseUserWeightedAmount3.BackColor = Color.White
            Else
                Dim expenseAmout As Long = _
                    (CLng(IIf(publicExpenseAmountClaimed1.Text = "", Nothing, publicExpenseAmountClaimed1.Value)) _
                     + CLng(IIf(publicExpenseUserWeightedAmount1.Text = "", Nothing, publicExpenseUserWeightedAmount1.Value)) _
                     + CLng(IIf(publicExpenseAmountClaimed2.Text = "", Nothing, publicExpenseAmountClaimed2.Value)) _
                     + CLng(IIf(publicExpenseUserWeightedAmount2.Text = "", Nothing, publicExpenseUserWeightedAmount2.Value)) _
                     + CLng(IIf(publicExpenseAmountClaimed3.Text = "", Nothing, publicExpenseAmountClaimed3.Value)) _
                     + CLng(IIf(publicExpenseUserWeightedAmount3.Text = "", Nothing, publicExpenseUserWeightedAmount3.Value)) _
                     + CLng(IIf(insuranceAmountClaimed.Text = "", Nothing, insuranceAmountClaimed.Value)))

                Dim focusControl As Control = Nothing
                ' Same hundredths scaling and floor as in CheckInsuranceAmountClaimed.
                Dim tmpUnitPrice As Integer = CInt(unitPrice * 100)
                If expenseAmout > System.Math.Floor((totalUnitage * tmpUnitPrice) / 100) Then
                    If publicExpenseAmountClaimed3.Enabled Then
                        publicExpenseAmountClaimed3.BackColor = Color.Pink
                        publicExpenseUserWeightedAmount3.BackColor = Color.Pink
                        focusControl = publicExpenseAmountClaimed3
                    End If
                    If publicExpenseAmountClaimed2.Enabled Then
                        publicExpenseAmountClaimed2.BackColor = Color.Pink
                        publicExpenseUserWeightedAmount2.BackColor = Color.Pink
                        focusControl = publicExpenseAmountClaimed2
                    End If
                    If publicExpenseAmountClaimed1.Enabled Then
                        publicExpenseAmountClaimed1.BackColor = Color.Pink
                        publicExpenseUserWeightedAmount1.BackColor = Color.Pink
                        focusControl = publicExpenseAmountClaimed1
                    End If
                    Throw New InvalidDataException("N073", focusControl)
                End If
                publicExpenseAmountClaimed1.BackColor = Color.White
                publicExpenseUserWeightedAmount1.BackColor = Color.White
                publicExpenseAmountClaimed2.BackColor = Color.White
                publicExpenseUserWeightedAmount2.BackColor = Color.White
                publicExpenseAmountClaimed3.BackColor = Color.White
                publicExpenseUserWeightedAmount3.BackColor = Color.White
            End If

        End Sub

        ''' <summary>
        ''' The insurance user-weighted amount plus the insurance claim may not exceed the same
        ''' style-based cap. Only the user-weighted box is marked (N073).
        ''' </summary>
        Public Shared Sub CheckInsuranceUserWeightedAmount(ByVal insuranceUserWeightedAmount As GcNumber, ByVal insuranceAmountClaimed As GcNumber, ByVal totalUnitage As Long, ByVal unitPrice As Double, Optional ByVal insuranceTotalMoney As Long = 0, Optional ByVal styleNo As String = "")
            Dim insuranceAmout As Long

            If styleNo = "03" OrElse styleNo = "14" Then
                insuranceAmout = _
                    CLng(IIf(insuranceUserWeightedAmount.Text = "", Nothing, insuranceUserWeightedAmount.Value)) + _
                    CLng(IIf(insuranceAmountClaimed.Text = "", Nothing, insuranceAmountClaimed.Value))

                If CDec(insuranceAmout) > System.Math.Floor(CDec(insuranceTotalMoney)) Then
                    insuranceUserWeightedAmount.BackColor = Color.Pink
                    Throw New InvalidDataException("N073", insuranceUserWeightedAmount)
                End If
                insuranceUserWeightedAmount.BackColor = Color.White
            Else
                insuranceAmout = _
                    CLng(IIf(insuranceUserWeightedAmount.Text = "", Nothing, insuranceUserWeightedAmount.Value)) + _
                    CLng(IIf(insuranceAmountClaimed.Text = "", Nothing, insuranceAmountClaimed.Value))
                Dim tmpUnitPrice As Integer = CInt(unitPrice * 100)
                If insuranceAmout > System.Math.Floor((totalUnitage * tmpUnitPrice) / 100) Then
                    insuranceUserWeightedAmount.BackColor = Color.Pink
                    Throw New InvalidDataException("N073", insuranceUserWeightedAmount)
                End If
                insuranceUserWeightedAmount.BackColor = Color.White
            End If
        End Sub

        ''' <summary>
        ''' Caps the sum of all eight amounts, the claimed and user-weighted amounts for insurance
        ''' and for each of the three public expense slots, with the same style-based rule. All
        ''' eight boxes are reset to white first.
        ''' </summary>
        Public Shared Sub CheckAmount(ByVal insuranceAmountClaimed As GcNumber,
                                      ByVal insuranceUserWeightedAmount As GcNumber,
                                      ByVal publicExpenseAmountClaimed1 As GcNumber,
                                      ByVal publicExpenseUserWeightedAmount1 As GcNumber,
                                      ByVal publicExpenseAmountClaimed2 As GcNumber,
                                      ByVal publicExpenseUserWeightedAmount2 As GcNumber,
                                      ByVal publicExpenseAmountClaimed3 As GcNumber,
                                      ByVal publicExpenseUserWeightedAmount3 As GcNumber,
                                      ByVal totalUnitage As Long, ByVal unitPrice As Double, Optional ByVal insuranceTotalMoney As Long = 0, Optional ByVal styleNo As String = "")
            insuranceUserWeightedAmount.BackColor = Color.White
            insuranceAmountClaimed.BackColor = Color.White
            publicExpenseAmountClaimed1.BackColor = Color.White
            publicExpenseAmountClaimed2.BackColor = Color.White
            publicExpenseAmountClaimed3.BackColor = Color.White
            publicExpenseUserWeightedAmount1.BackColor = Color.White
            publicExpenseUserWeightedAmount2.BackColor = Color.White
            publicExpenseUserWeightedAmount3.BackColor = Color.White


            Dim claimedAmout As Long = _
             (CLng(IIf(insuranceAmountClaimed.Text = "", Nothing, insuranceAmountClaimed.Value)) _
             + CLng(IIf(insuranceUserWeightedAmount.Text = "", Nothing, insuranceUserWeightedAmount.Value)) _
             + CLng(IIf(publicExpenseAmountClaimed1.Text = "", Nothing, publicExpenseAmountClaimed1.Value)) _
             + CLng(IIf(publicExpenseUserWeightedAmount1.Text = "", Nothing, publicExpenseUserWeightedAmount1.Value)) _
             + CLng(IIf(publicExpenseAmountClaimed2.Text = "", Nothing, publicExpenseAmountClaimed2.Value)) _
             + CLng(IIf(publicExpenseUserWeightedAmount2.Text = "", Nothing, publicExpenseUserWeightedAmount2.Value)) _
             + CLng(IIf(publicExpenseAmountClaimed3.Text = "", Nothing, publicExpenseAmountClaimed3.Value)) _
             + CLng(IIf(publicExpenseUserWeightedAmount3.Text = "", Nothing, publicExpenseUserWeightedAmount3.Value)))

            ' On failure every enabled box is marked. The checks run from slot 3 up to the
            ' insurance boxes and the last enabled box wins, so focus prefers
            ' insuranceUserWeightedAmount, then insuranceAmountClaimed, then slot 1's
            ' user-weighted amount, and so on.
            If styleNo = "03" OrElse styleNo = "14" Then
                Dim focusControl As Control = Nothing
                If CDec(claimedAmout) > System.Math.Floor(CDec(insuranceTotalMoney)) Then
                    If publicExpenseAmountClaimed3.Enabled Then
                        publicExpenseAmountClaimed3.BackColor = Color.Pink
                        focusControl = publicExpenseAmountClaimed3
                    End If
                    If publicExpenseUserWeightedAmount3.Enabled Then
                        publicExpenseUserWeightedAmount3.BackColor = Color.Pink
                        focusControl = publicExpenseUserWeightedAmount3
                    End If
                    If publicExpenseAmountClaimed2.Enabled Then
                        publicExpenseAmountClaimed2.BackColor = Color.Pink
                        focusControl = publicExpenseAmountClaimed2
                    End If
                    If publicExpenseUserWeightedAmount2.Enabled Then
                        publicExpenseUserWeightedAmount2.BackColor = Color.Pink
                        focusControl = publicExpenseUserWeightedAmount2
                    End If
                    If publicExpenseAmountClaimed1.Enabled Then
                        publicExpenseAmountClaimed1.BackColor = Color.Pink
                        focusControl = publicExpenseAmountClaimed1
                    End If
                    If publicExpenseUserWeightedAmount1.Enabled Then
                        publicExpenseUserWeightedAmount1.BackColor = Color.Pink
                        focusControl = publicExpenseUserWeightedAmount1
                    End If
                    If insuranceAmountClaimed.Enabled Then
                        insuranceAmountClaimed.BackColor = Color.Pink
                        focusControl = insuranceAmountClaimed
                    End If
                    If insuranceUserWeightedAmount.Enabled Then
                        insuranceUserWeightedAmount.BackColor = Color.Pink
                        focusControl = insuranceUserWeightedAmount
                    End If

                    Throw New InvalidDataException("N073", focusControl)
                End If
            Else
                Dim focusControl As Control = Nothing
                ' Same hundredths scaling and floor as in CheckInsuranceAmountClaimed.
                Dim tmpUnitPrice As Integer = CInt(unitPrice * 100)
                If claimedAmout > System.Math.Floor((totalUnitage * tmpUnitPrice) / 100) Then
                    If publicExpenseAmountClaimed3.Enabled Then
                        publicExpenseAmountClaimed3.BackColor = Color.Pink
                        focusControl = publicExpenseAmountClaimed3
                    End If
                    If publicExpenseUserWeightedAmount3.Enabled Then
                        publicExpenseUserWeightedAmount3.BackColor = Color.Pink
                        focusControl = publicExpenseUserWeightedAmount3
                    End If
                    If publicExpenseAmountClaimed2.Enabled Then
                        publicExpenseAmountClaimed2.BackColor = Color.Pink
                        focusControl = publicExpenseAmountClaimed2
                    End If
                    If publicExpenseUserWeightedAmount2.Enabled Then
                        publicExpenseUserWeightedAmount2.BackColor = Color.Pink
                        focusControl = publicExpenseUserWeightedAmount2
                    End If
                    If publicExpenseAmountClaimed1.Enabled Then
                        publicExpenseAmountClaimed1.BackColor = Color.Pink
                        focusControl = publicExpenseAmountClaimed1
                    End If
                    If publicExpenseUserWeightedAmount1.Enabled Then
                        publicExpenseUserWeightedAmount1.BackColor = Color.Pink
                        focusControl = publicExpenseUserWeightedAmount1
                    End If
                    If insuranceAmountClaimed.Enabled Then
                        insuranceAmountClaimed.BackColor = Color.Pink
                        focusControl = insuranceAmountClaimed
                    End If
                    If insuranceUserWeightedAmount.Enabled Then
                        insuranceUserWeightedAmount.BackColor = Color.Pink
                        focusControl = insuranceUserWeightedAmount
                    End If

                    Throw New InvalidDataException("N073", focusControl)
                End If
            End If

        End Sub

        ''' <summary>
        ''' The number of days may not exceed maxServiceDays; N074 passes that maximum as its
        ''' argument.
        ''' </summary>
        Public Shared Sub CheckMaxServiceDays(ByVal serviceDays As GcNumber, ByVal maxServiceDays As Short)
            Dim args(0) As String
            args(0) = maxServiceDays.ToString
            If CInt(serviceDays.Value) > maxServiceDays Then
                serviceDays.BackColor = Color.Pink
                Throw New InvalidDataException("N074", args, serviceDays)
            End If
            serviceDays.BackColor = Color.White
        End Sub

        ''' <summary>
        ''' Only style numbers "22", "23" and "25" require the user's service record to have a
        ''' creation type. An empty creation type raises N130 with no control to mark; other style
        ''' numbers are not checked.
        ''' </summary>
        Public Shared Sub CheckServicePlan(ByVal user As Business.Ledger.MUser.TO.User, ByVal styleNo As String)
            Select Case styleNo
                Case "22", "23", "25"
                    If user.GetUserService().GetCreationType().Equals(String.Empty) Then
                        Throw New InvalidDataException("N130")
                    End If
            End Select
        End Sub

        ''' <summary>
        ''' Works like CheckDiscontinuanceYmm, but the bound is the last day of the service month
        ''' itself (N081). Example: "202402" gives February 1, plus one month March 1, minus one day
        ''' February 29, 2024.
        ''' </summary>
        Public Shared Sub CheckDiscontinuanceYmmfut(ByVal dateBox As GcDateTime, ByVal serviceYmm As String)
            dateBox.BackColor = Color.White
            Dim jServiceYmm As Date = CDate(ToJapaneseDate(serviceYmm & "01"))
            Dim jLastMonth As Date
            With jServiceYmm
                jLastMonth = .AddMonths(1).AddDays(-1)
            End With
            If ToDominicalDate(dateBox.Text) > jLastMonth.ToString("yyyyMMdd") Then
                dateBox.BackColor = Color.Pink
                Throw New InvalidDataException("N081", dateBox)
            End If
        End Sub
    End Class

End Namespace
