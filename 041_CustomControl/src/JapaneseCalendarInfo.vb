''' <summary>
''' 和暦入力情報クラス
''' </summary>
''' <remarks></remarks>
Public Class JapaneseCalendarInfo

#Region "列挙体"
    ''' <summary>
    ''' 和暦データ取得モード
    ''' </summary>
    Public Enum JapaneseCalendarGetType As Integer
        ''' <summary>誕生日以降の年号データを取得</summary>
        TypeOfBirthdayEra = 0
        ''' <summary>現在使用可能な年号データを取得</summary>
        TypeOfCurrentEra = 1
        ''' <summary>現在使用可能な年号データを全て取得</summary>
        TypeOfCurrentEraAll = 2
        ''' <summary>年号データを全て取得</summary>
        TypeOfEraAllAll = 3
        ''' <summary>昭和開始から現在の年号を取得</summary>
        TypeOfSyowaStartEra = 4
        ''' <summary>指定する年月の年号を取得</summary>
        TypeOfSetStartEra = 5
    End Enum
    ''' <summary>
    ''' 日付表示オプション
    ''' </summary>
    Public Enum CalendarDispType As Integer
        TypeOfFirst = 0
        TypeOfLast = 1
        TypeOfSpecify = 2
        TypeOfCurrent = 3
    End Enum
#End Region

#Region "列挙体"
    ''' <summary>
    ''' 年号ファイルカラムインデックス
    ''' </summary>
    Private Enum JapaneseCalendarInfoIndex As Integer
        ''' <summary>
        ''' Column positions inside each comma-separated line of JapaneseCalendar.ini.
        ''' CreateCalendarInfo indexes the split fields with these, so the columns must come in this
        ''' order: ID, name, alphabet code, start date, end date, and era-relative start year.
        ''' </summary>
        EraNameId = 0
        EraName = 1
        EraNameAlpha = 2
        EraNameStartDate = 3
        EraNameEndDate = 4
        EraNameStartYear = 5
    End Enum
    ''' <summary>
    ''' Set by CreateCalendarInfo from the second field of the line whose first field is "0".
    ''' GetJapaneseCalendarList parses it with Integer.Parse and Substring(0, 4), so it must hold an
    ''' eight-digit yyyyMMdd value. CreateCalendarInfo must run before that method; otherwise
    ''' TargetDate is Nothing and the Substring call throws NullReferenceException.
    ''' </summary>
    Public Shared TargetDate As String
#End Region

#Region "変数"
    ''' <summary>年号情報配列</summary>
    Private Shared jCalendarInfoList As New ArrayList
#End Region

#Region "メソッド"
    ''' <summary>
    ''' 年号情報作成メソッド
    ''' </summary>
    ''' <returns>0：正常　1：異常</returns>
    ''' <remarks></remarks>
    Public Shared Function CreateCalendarInfo() As Integer
        ' Clearing first makes a reload replace the era list instead of appending to it. The file
        ' is opened relative to the current directory and decoded as Shift_JIS (code page 932).
        jCalendarInfoList.Clear()
        '読み込みストリーム生成
        Dim sr As New System.IO.StreamReader("JapaneseCalendar.ini", System.Text.Encoding.GetEncoding(932))
        '一行ずつ読み込む
        While sr.Peek() >= 0
            ' Peek returns -1 at the end of the stream, so the loop runs through the last line. A
            ' completely empty line is skipped, but a line of only spaces is still split.
            Dim readString As String = sr.ReadLine()
            If String.Empty.Equals(readString) Then
                Continue While
            End If
            ' スプリット   
            Dim splitStrings As String() = readString.Split(",".ToCharArray())
            ' A new EraNameData is created for every non-blank line but is added to the list only
            ' in the Else branch, so the "0" line contributes no era row.
            Dim eraNameData As New EraNameData
            ' The "0" line is a settings row, not an era. Every other line needs at least six
            ' fields; with fewer, indexing the absent column throws IndexOutOfRangeException and
            ' the method exits through that exception.
            If splitStrings(0) = "0" Then
                TargetDate = splitStrings(1)
            Else
                eraNameData.SetDateId(splitStrings(JapaneseCalendarInfoIndex.EraNameId))
                eraNameData.SetEraName(splitStrings(JapaneseCalendarInfoIndex.EraName))
                eraNameData.SetEraAlpha(splitStrings(JapaneseCalendarInfoIndex.EraNameAlpha))
                eraNameData.SetStartDate(splitStrings(JapaneseCalendarInfoIndex.EraNameStartDate))
                eraNameData.SetEndDate(splitStrings(JapaneseCalendarInfoIndex.EraNameEndDate))
                eraNameData.SetStartYear(splitStrings(JapaneseCalendarInfoIndex.EraNameStartYear))
                ' The list keeps the order of the lines in the file. Every lookup below returns
                ' the first matching row, and GetMaxEraId reads the last row, so that order
                ' matters.
                jCalendarInfoList.Add(eraNameData)
            End If
        End While
        'ファイルクローズ
        sr.Close()
        ' No path returns 1. Failures such as not being able to open the file or a short line
        ' surface as exceptions instead.
        Return 0
    End Function
    ''' <summary>
    ''' 和暦情報取得メソッド
    ''' </summary>
    ''' <param name="type">和暦情報取得モード(JapaneseCalendarGetType)</param>
    ''' <returns>和暦情報</returns>
    ''' <remarks></remarks>
    Public Shared Function GetJapaneseCalendarList(ByVal type As Integer, initialDate As String) As Dictionary(Of String, JapaneseCalendarData)
        ' Keys have the form ID & ":" & name, and the same string is stored as EraIdName on each
        ' entry. Adding a key that is already present throws ArgumentException, which is why the
        ' TypeOfSyowaStartEra branch checks ContainsKey before its later adds.
        Dim calendarList As New Dictionary(Of String, JapaneseCalendarData)
        Dim jcInfoData As JapaneseCalendarData

        ' One snapshot of the clock serves every comparison below, so all eras are judged against
        ' the same instant.
        Dim today As Date = Date.Now

        ' targetYear comes from the first four characters of the default date string. It caps the
        ' last selectable year of an era that is still running.
        Dim targetYear As Integer = Integer.Parse(today.ToString.Substring(0, 4))
        ' A value outside the six enum members matches no Case, and the method returns an empty
        ' dictionary.
        Dim targetEra As Integer = type

        Select Case targetEra
            ' Only rows with ID "1", "2" or "3" are used. Each entry keeps the era's own first
            ' year, month and day.
            Case JapaneseCalendarGetType.TypeOfBirthdayEra
                For Each eraData As EraNameData In jCalendarInfoList
                    If eraData.GetDateId = "1" Or eraData.GetDateId = "2" Or eraData.GetDateId = "3" Then
                        ' Substring(0, 4) of the eight-digit start and end dates gives Gregorian
                        ' years. GetStartYear is the era-relative year counted at the era's start.
                        Dim startYear As Integer = Integer.Parse(eraData.GetStartDate.Substring(0, 4))
                        Dim endYear As Integer = Integer.Parse(eraData.GetEndDate.Substring(0, 4))
                        Dim eraStartYear As Integer = Integer.Parse(eraData.GetStartYear)
                        Dim eraName As String = eraData.GetEraName

                        Dim eraEndYear As Integer
                        ' Worked example: start 2000, era start year 1, end 2010. With targetYear
                        ' 2005 the last year is 2005 - 2000 + 1 = 6. With targetYear 2015 the else
                        ' branch gives 2010 - 2000 + 1 = 11.
                        If targetYear < endYear Then
                            eraEndYear = targetYear - startYear + eraStartYear
                        Else
                            ' An end year of 9999 makes the last year 99. GetEraEndYear, by
                            ' contrast, tests the full "99991231".
                            If endYear = 9999 Then
                                eraEndYear = 99
                            Else
                                eraEndYear = endYear - startYear + eraStartYear
                            End If
                        End If

                        jcInfoData = New JapaneseCalendarData
                        jcInfoData.SetDateId(eraData.GetDateId)
                        jcInfoData.SetEraName(eraName)
                        jcInfoData.SetEraAlpha(eraData.GetEraAlpha)
                        jcInfoData.SetEraIdName(eraData.GetDateId & ":" & eraData.GetEraName)
                        jcInfoData.SetEraStartYear(eraStartYear)
                        jcInfoData.SetEraEndYear(eraEndYear)
                        ' Month and day are the two-character slices at positions 4 and 6 of the
                        ' eight-digit dates. Passing a String to these Integer setters relies on
                        ' VB's implicit conversion, so a non-numeric slice throws
                        ' InvalidCastException.
                        jcInfoData.SetEraStartMonth(eraData.GetStartDate.Substring(4, 2))
                        jcInfoData.SetEraEndMonth(eraData.GetEndDate.Substring(4, 2))
                        jcInfoData.SetEraStartDay(eraData.GetStartDate.Substring(6, 2))
                        jcInfoData.SetEraEndDay(eraData.GetEndDate.Substring(6, 2))
                        calendarList.Add(eraData.GetDateId & ":" & eraData.GetEraName, jcInfoData)
                    End If
                Next
            ' These four modes share one pass. The first branch adds rows from the first one whose
            ' end date is on or after TargetDate, and keeps adding the following rows until an
            ' added row ended before today. From then on, only the second branch can add, and only
            ' the row whose range contains today. Example: TargetDate in era A, today in era C,
            ' and era B in between. A is added, the flag is set because today is after A's end, B
            ' matches neither branch, and C is added.
            Case JapaneseCalendarGetType.TypeOfCurrentEra,
                JapaneseCalendarGetType.TypeOfCurrentEraAll,
                JapaneseCalendarGetType.TypeOfEraAllAll,
                JapaneseCalendarGetType.TypeOfSetStartEra

                ' isCreateFirstEra switches between the two branches. Once True, it stays True for
                ' the rest of the loop.
                Dim isCreateFirstEra As Boolean = False
                For Each eraData As EraNameData In jCalendarInfoList
                    ' Dates are compared as yyyyMMdd integers, so numeric order equals date order.
                    ' Every row's start and end dates must be exactly eight digits for the
                    ' Substring calls below.
                    Dim eraStartDate As Integer = Integer.Parse(eraData.GetStartDate)
                    Dim eraEndDate As Integer = Integer.Parse(eraData.GetEndDate)
                    ' TargetDate is re-parsed on every iteration. IytYear is its year and
                    ' isdateVal the whole date.
                    Dim IytYear As Integer = Integer.Parse(TargetDate.Substring(0, 4))

                    Dim isdateVal As Integer = Integer.Parse(TargetDate)

                    ' Builds a yyyyMMdd integer from characters 0-3, 5-6 and 8-9 of the default
                    ' date string. A string shaped "yyyy/MM/dd hh:mm:ss" becomes yyyyMMdd.
                    Dim todayYearMonthDay As Integer = Integer.Parse(today.ToString.Substring(0, 4) & today.ToString.Substring(5, 2) & today.ToString.Substring(8, 2))

                    If isdateVal <= eraEndDate And isCreateFirstEra = False Then
                        Dim startYear As Integer = Integer.Parse(eraData.GetStartDate.Substring(0, 4))
                        Dim endYear As Integer = Integer.Parse(eraData.GetEndDate.Substring(0, 4))
                        Dim eraStartYear As Integer = Integer.Parse(eraData.GetStartYear)
                        Dim eraName As String = eraData.GetEraName
                        Dim firstYear As Integer

                        'for start year
                        If type = JapaneseCalendarGetType.TypeOfSetStartEra AndAlso Not String.IsNullOrEmpty(initialDate) Then
                            If startYear < initialDate.Substring(0, 4) Then
                                firstYear = initialDate.Substring(0, 4) - startYear + eraStartYear
                            Else
                                firstYear = eraStartYear
                            End If
                        ElseIf startYear < IytYear Then
                            firstYear = IytYear - startYear + eraStartYear
                        Else
                            firstYear = eraStartYear
                        End If

                        'for end year
                        Dim eraEndYear As Integer
                        ' Only TypeOfCurrentEra caps the last year at the current year. The other
                        ' modes allow the era's full range, with 99 for an end year of 9999.
                        If type = JapaneseCalendarGetType.TypeOfCurrentEra Then
                            If targetYear < endYear Then
                                eraEndYear = targetYear - startYear + eraStartYear
                            Else
                                If endYear = 9999 Then
                                    eraEndYear = 99
                                Else
                                    eraEndYear = endYear - startYear + eraStartYear
                                End If
                            End If
                        Else
                            If endYear = 9999 Then
                                eraEndYear = 99
                            Else
                                eraEndYear = endYear - startYear + eraStartYear
                            End If
                        End If


                        jcInfoData = New JapaneseCalendarData
                        jcInfoData.SetDateId(eraData.GetDateId)
                        jcInfoData.SetEraName(eraName)
                        jcInfoData.SetEraAlpha(eraData.GetEraAlpha)
                        jcInfoData.SetEraIdName(eraData.GetDateId & ":" & eraData.GetEraName)

                        ' The first selectable day depends on the mode. TypeOfEraAllAll and rows
                        ' with ID "5" keep the era's own first year, month and day.
                        ' TypeOfSetStartEra with an initialDate takes month and day from
                        ' initialDate, which therefore needs at least eight characters. All other
                        ' cases take month and day from TargetDate.
                        If type = JapaneseCalendarGetType.TypeOfEraAllAll OrElse eraData.GetDateId.Equals("5") Then
                            jcInfoData.SetEraStartYear(eraStartYear)
                            jcInfoData.SetEraStartMonth(eraStartDate.ToString.Substring(4, 2))
                            jcInfoData.SetEraStartDay(eraStartDate.ToString.Substring(6, 2))
                        ElseIf type = JapaneseCalendarGetType.TypeOfSetStartEra AndAlso Not String.IsNullOrEmpty(initialDate) Then
                            jcInfoData.SetEraStartYear(firstYear)
                            jcInfoData.SetEraStartMonth(initialDate.ToString.Substring(4, 2))
                            jcInfoData.SetEraStartDay(initialDate.ToString.Substring(6, 2))
                        Else
                            jcInfoData.SetEraStartYear(firstYear)
                            jcInfoData.SetEraStartMonth(isdateVal.ToString.Substring(4, 2))
                            jcInfoData.SetEraStartDay(isdateVal.ToString.Substring(6, 2))
                        End If
                        jcInfoData.SetEraEndYear(eraEndYear)
                        jcInfoData.SetEraEndMonth(eraData.GetEndDate.Substring(4, 2))
                        jcInfoData.SetEraEndDay(eraData.GetEndDate.Substring(6, 2))
                        calendarList.Add(eraData.GetDateId & ":" & eraData.GetEraName, jcInfoData)
                        ' Both sides are eight-digit yyyyMMdd strings, so string order matches
                        ' date order. Once today is past this era's end, later rows are no longer
                        ' added by the first branch.
                        If today.ToString("yyyyMMdd").CompareTo(eraData.GetEndDate) > 0 Then
                            isCreateFirstEra = True
                        End If
                    End If

                    ' Adds the era that contains today, but only after the switch is set. Its
                    ' first year still derives from TargetDate's year, while its first month and
                    ' day are the era's own. Within one iteration it cannot repeat the first
                    ' branch's entry, because the flag is set only when today is past that era's
                    ' end.
                    If isCreateFirstEra And eraStartDate <= todayYearMonthDay And todayYearMonthDay <= eraEndDate Then
                        Dim startYear As Integer = Integer.Parse(eraData.GetStartDate.Substring(0, 4))
                        Dim endYear As Integer = Integer.Parse(eraData.GetEndDate.Substring(0, 4))
                        Dim eraStartYear As Integer = Integer.Parse(eraData.GetStartYear)
                        Dim eraName As String = eraData.GetEraName

                        Dim firstYear As Integer
                        If startYear < IytYear Then
                            firstYear = IytYear - startYear + eraStartYear
                        Else
                            firstYear = eraStartYear
                        End If

                        Dim eraEndYear As Integer
                        If type = JapaneseCalendarGetType.TypeOfCurrentEra Then
                            If targetYear < endYear Then
                                eraEndYear = targetYear - startYear + eraStartYear
                            Else
                                If endYear = 9999 Then
                                    eraEndYear = 99
                                Else
                                    eraEndYear = endYear - startYear + eraStartYear
                                End If
                            End If
                        Else
                            If endYear = 9999 Then
                                eraEndYear = 99
                            Else
                                eraEndYear = endYear - startYear + eraStartYear
                            End If
                        End If


                        jcInfoData = New JapaneseCalendarData
                        jcInfoData.SetDateId(eraData.GetDateId)
                        jcInfoData.SetEraName(eraName)
                        jcInfoData.SetEraAlpha(eraData.GetEraAlpha)
                        jcInfoData.SetEraIdName(eraData.GetDateId & ":" & eraData.GetEraName)
                        jcInfoData.SetEraStartYear(firstYear)
                        jcInfoData.SetEraEndYear(eraEndYear)
                        jcInfoData.SetEraStartMonth(eraData.GetStartDate.Substring(4, 2))
                        jcInfoData.SetEraEndMonth(eraData.GetEndDate.Substring(4, 2))
                        jcInfoData.SetEraStartDay(eraData.GetStartDate.Substring(6, 2))
                        jcInfoData.SetEraEndDay(eraData.GetEndDate.Substring(6, 2))
                        calendarList.Add(eraData.GetDateId & ":" & eraData.GetEraName, jcInfoData)
                    End If
                Next

            ' This mode handles each row in two parts. First, rows with ID "3" or "5" are always
            ' added over their full range: ID "3" is capped at targetYear while running, and ID
            ' "5" is not capped. Then the TargetDate/today switch runs as in the modes above. The
            ' difference is that its first branch adds only a row whose range actually contains
            ' TargetDate.
            Case JapaneseCalendarGetType.TypeOfSyowaStartEra
                Dim isCreateFirstEra As Boolean = False
                For Each eraData As EraNameData In jCalendarInfoList
                    If eraData.GetDateId = "3" Then
                        '昭和は常に追加
                        Dim startYear As Integer = Integer.Parse(eraData.GetStartDate.Substring(0, 4))
                        Dim endYear As Integer = Integer.Parse(eraData.GetEndDate.Substring(0, 4))
                        Dim eraStartYear As Integer = Integer.Parse(eraData.GetStartYear)
                        Dim eraName As String = eraData.GetEraName

                        Dim eraEndYear As Integer
                        If targetYear < endYear Then
                            eraEndYear = targetYear - startYear + eraStartYear
                        Else
                            If endYear = 9999 Then
                                eraEndYear = 99
                            Else
                                eraEndYear = endYear - startYear + eraStartYear
                            End If
                        End If
                        Dim jcInfoData1 As New JapaneseCalendarData
                        jcInfoData1.SetDateId(eraData.GetDateId)
                        jcInfoData1.SetEraName(eraName)
                        jcInfoData1.SetEraAlpha(eraData.GetEraAlpha)
                        jcInfoData1.SetEraIdName(eraData.GetDateId & ":" & eraData.GetEraName)
                        jcInfoData1.SetEraStartYear(eraStartYear)
                        jcInfoData1.SetEraEndYear(eraEndYear)
                        jcInfoData1.SetEraStartMonth(eraData.GetStartDate.Substring(4, 2))
                        jcInfoData1.SetEraEndMonth(eraData.GetEndDate.Substring(4, 2))
                        jcInfoData1.SetEraStartDay(eraData.GetStartDate.Substring(6, 2))
                        jcInfoData1.SetEraEndDay(eraData.GetEndDate.Substring(6, 2))

                        calendarList.Add(eraData.GetDateId & ":" & eraData.GetEraName, jcInfoData1)
                    ElseIf eraData.GetDateId = "5" Then
                        Dim startYear As Integer = Integer.Parse(eraData.GetStartDate.Substring(0, 4))
                        Dim endYear As Integer = Integer.Parse(eraData.GetEndDate.Substring(0, 4))
                        Dim eraStartYear As Integer = Integer.Parse(eraData.GetStartYear)
                        Dim eraName As String = eraData.GetEraName

                        Dim eraEndYear As Integer
                        ' Rows with ID "5" take the era's full range whatever the current year is.
                        If endYear = 9999 Then
                            eraEndYear = 99
                        Else
                            eraEndYear = endYear - startYear + eraStartYear
                        End If

                        Dim jcInfoData1 As New JapaneseCalendarData
                        jcInfoData1.SetDateId(eraData.GetDateId)
                        jcInfoData1.SetEraName(eraName)
                        jcInfoData1.SetEraAlpha(eraData.GetEraAlpha)
                        jcInfoData1.SetEraIdName(eraData.GetDateId & ":" & eraData.GetEraName)
                        jcInfoData1.SetEraStartYear(eraStartYear)
                        jcInfoData1.SetEraEndYear(eraEndYear)
                        jcInfoData1.SetEraStartMonth(eraData.GetStartDate.Substring(4, 2))
                        jcInfoData1.SetEraEndMonth(eraData.GetEndDate.Substring(4, 2))
                        jcInfoData1.SetEraStartDay(eraData.GetStartDate.Substring(6, 2))
                        jcInfoData1.SetEraEndDay(eraData.GetEndDate.Substring(6, 2))

                        calendarList.Add(eraData.GetDateId & ":" & eraData.GetEraName, jcInfoData1)
                    End If

                    Dim eraStartDate As Integer = Integer.Parse(eraData.GetStartDate)
                    Dim eraEndDate As Integer = Integer.Parse(eraData.GetEndDate)
                    Dim IytYear As Integer = Integer.Parse(TargetDate.Substring(0, 4)) '指定日付の年
                    Dim isdateVal As Integer = Integer.Parse(TargetDate) '指定日付
                    Dim todayYearMonthDay As Integer = Integer.Parse(today.ToString.Substring(0, 4) & today.ToString.Substring(5, 2) & today.ToString.Substring(8, 2))

                    ' TargetDate must fall inside the row's range here. The entry then covers the
                    ' era from its own first day, and the ContainsKey check below skips it if the
                    ' first part already added it.
                    If eraStartDate <= isdateVal And isdateVal <= eraEndDate And isCreateFirstEra = False Then
                        Dim startYear As Integer = Integer.Parse(eraData.GetStartDate.Substring(0, 4))
                        Dim endYear As Integer = Integer.Parse(eraData.GetEndDate.Substring(0, 4))
                        Dim eraStartYear As Integer = Integer.Parse(eraData.GetStartYear)
                        Dim eraName As String = eraData.GetEraName

                        Dim firstYear As Integer
                        If startYear < IytYear Then
                            firstYear = IytYear - startYear + eraStartYear
                        Else
                            firstYear = eraStartYear
                        End If

                        Dim eraEndYear As Integer
                        If endYear = 9999 Then
                            eraEndYear = 99
                        Else
                            eraEndYear = endYear - startYear + eraStartYear
                        End If

                        Dim jcInfoData1 As New JapaneseCalendarData
                        jcInfoData1.SetDateId(eraData.GetDateId)
                        jcInfoData1.SetEraName(eraName)
                        jcInfoData1.SetEraAlpha(eraData.GetEraAlpha)
                        jcInfoData1.SetEraIdName(eraData.GetDateId & ":" & eraData.GetEraName)
                        jcInfoData1.SetEraStartYear(eraStartYear)
                        jcInfoData1.SetEraStartMonth(eraStartDate.ToString.Substring(4, 2))
                        jcInfoData1.SetEraStartDay(eraStartDate.ToString.Substring(6, 2))
                        jcInfoData1.SetEraEndYear(eraEndYear)
                        jcInfoData1.SetEraEndMonth(eraData.GetEndDate.Substring(4, 2))
                        jcInfoData1.SetEraEndDay(eraData.GetEndDate.Substring(6, 2))
                        ' The era with ID 3 or ID 5 is already in the list from the step above.
                        If Not calendarList.ContainsKey(eraData.GetDateId & ":" & eraData.GetEraName) Then
                            calendarList.Add(eraData.GetDateId & ":" & eraData.GetEraName, jcInfoData1)
                        End If

                        ' After today passes the end of the era holding TargetDate, only today's
                        ' era can still be added.
                        If today.ToString("yyyyMMdd").CompareTo(eraData.GetEndDate) > 0 Then
                            isCreateFirstEra = True
                        End If
                    End If

                    ' Adds the era containing today, with its first year derived from TargetDate's
                    ' year. ContainsKey keeps a row already added as ID "3" or "5" from throwing
                    ' on a duplicate key.
                    If isCreateFirstEra And eraStartDate <= todayYearMonthDay And todayYearMonthDay <= eraEndDate Then
                        Dim startYear As Integer = Integer.Parse(eraData.GetStartDate.Substring(0, 4))
                        Dim endYear As Integer = Integer.Parse(eraData.GetEndDate.Substring(0, 4))
                        Dim eraStartYear As Integer = Integer.Parse(eraData.GetStartYear)
                        Dim eraName As String = eraData.GetEraName

                        Dim firstYear As Integer
                        If startYear < IytYear Then
                            firstYear = IytYear - startYear + eraStartYear
                        Else
                            firstYear = eraStartYear
                        End If

                        Dim eraEndYear As Integer
                        If endYear = 9999 Then
                            eraEndYear = 99
                        Else
                            eraEndYear = endYear - startYear + eraStartYear
                        End If

                        Dim jcInfoData0 As New JapaneseCalendarData
                        jcInfoData0.SetDateId(eraData.GetDateId)
                        jcInfoData0.SetEraName(eraName)
                        jcInfoData0.SetEraAlpha(eraData.GetEraAlpha)
                        jcInfoData0.SetEraIdName(eraData.GetDateId & ":" & eraData.GetEraName)
                        jcInfoData0.SetEraStartYear(firstYear)
                        jcInfoData0.SetEraEndYear(eraEndYear)
                        jcInfoData0.SetEraStartMonth(eraData.GetStartDate.Substring(4, 2))
                        jcInfoData0.SetEraEndMonth(eraData.GetEndDate.Substring(4, 2))
                        jcInfoData0.SetEraStartDay(eraData.GetStartDate.Substring(6, 2))
                        jcInfoData0.SetEraEndDay(eraData.GetEndDate.Substring(6, 2))
                        If Not calendarList.ContainsKey(eraData.GetDateId & ":" & eraData.GetEraName) Then
                            calendarList.Add(eraData.GetDateId & ":" & eraData.GetEraName, jcInfoData0)
                        End If
                    End If
                Next

        End Select

        ' Each value is a JapaneseCalendarData created in this call, so editing it does not change
        ' the rows held in jCalendarInfoList.
        Return calendarList
    End Function
    ''' <summary>
    ''' 年号名取得メソッド
    ''' </summary>
    ''' <param name="eraId">年号ID</param>
    ''' <returns>年号名</returns>
    ''' <remarks></remarks>
    Public Shared Function GetEraName(eraId As String) As String
        ' Linear search over the loaded rows. The first row with an exactly equal ID wins, and ""
        ' is returned when none matches or nothing has been loaded.
        Dim DataVal As String = ""
        For Each jcData As EraNameData In jCalendarInfoList
            If jcData.GetDateId.Equals(eraId) Then
                DataVal = jcData.GetEraName
                Exit For
            End If
        Next

        Return DataVal
    End Function
    ''' <summary>
    ''' 年号アルファベットから年号名取得メソッド
    ''' </summary>
    ''' <param name="eraAlpha">年号アルファベット</param>
    ''' <returns>年号名</returns>
    ''' <remarks></remarks>
    Public Shared Function GetEraNameByAlpha(eraAlpha As String) As String
        Dim DataVal As String = ""
        For Each jcData As EraNameData In jCalendarInfoList
            ' Case is ignored by upper-casing both sides. A Nothing argument throws
            ' NullReferenceException, and no match returns "".
            If jcData.GetEraAlpha.ToUpper.Equals(eraAlpha.ToUpper) Then
                DataVal = jcData.GetEraName
                Exit For
            End If
        Next

        Return DataVal
    End Function
    ''' <summary>
    ''' 年号ID取得メソッド
    ''' </summary>
    ''' <param name="eraName">年号名</param>
    ''' <returns>年号ID</returns>
    ''' <remarks></remarks>
    Public Shared Function GetEraId(eraName As String) As String
        Dim DataVal As String = ""
        For Each jcData As EraNameData In jCalendarInfoList
            ' Matches the name exactly and case-sensitively. GetChristianEraByJapaneseEra and the
            ' Chk methods pass the first two characters of their input, so only two-character
            ' names are found through them.
            If jcData.GetEraName.Equals(eraName) Then
                DataVal = jcData.GetDateId
                Exit For
            End If
        Next

        Return DataVal
    End Function
    ''' <summary>
    ''' 年号リスト取得メソッド
    ''' </summary>
    ''' <returns>年号リスト</returns>
    ''' <remarks></remarks>
    Public Shared Function GetEraList() As ArrayList
        Dim retAry As New ArrayList
        For Each jcData As EraNameData In jCalendarInfoList
            ' Items read "ID: name" with a space after the colon, unlike the "ID:name" keys built
            ' by GetJapaneseCalendarList.
            Dim eraListStr As String = jcData.GetDateId.ToString() & ": " & jcData.GetEraName.ToString()
            retAry.Add(eraListStr)
        Next
        Return retAry
    End Function
    ''' <summary>
    ''' 最大年号ID取得メソッド
    ''' </summary>
    ''' <returns>最大年号ID</returns>
    ''' <remarks></remarks>
    Public Shared Function GetMaxEraId() As Integer
        Dim jcData As New EraNameData
        ' Takes the ID of the last row in file order rather than comparing IDs. An empty list
        ' makes Item(-1) throw ArgumentOutOfRangeException.
        jcData = jCalendarInfoList.Item(jCalendarInfoList.Count - 1)

        Return Integer.Parse(jcData.GetDateId.ToString)
    End Function

    ''' <summary>
    ''' 年号開始日付取得メソッド
    ''' </summary>
    ''' <param name="eraId">年号ID</param>
    ''' <returns>年号開始日付</returns>
    ''' <remarks></remarks>
    Public Shared Function GetEraStartDate(eraId As String) As String
        Dim DataVal As String = ""
        For Each jcData As EraNameData In jCalendarInfoList
            If jcData.GetDateId.Equals(eraId) Then
                ' Returns the start date string as read from the file, or "" for an unknown ID.
                DataVal = jcData.GetStartDate
                Exit For
            End If
        Next

        Return DataVal
    End Function
    ''' <summary>
    ''' 年号終了日付取得メソッド
    ''' </summary>
    ''' <param name="eraId">年号ID</param>
    ''' <returns>年号終了日付</returns>
    ''' <remarks></remarks>
    Public Shared Function GetEraEndDate(eraId As String) As String
        Dim DataVal As String = ""
        For Each jcData As EraNameData In jCalendarInfoList
            If jcData.GetDateId.Equals(eraId) Then
                DataVal = jcData.GetEndDate
                Exit For
            End If
        Next

        Return DataVal
    End Function
    ''' <summary>
    ''' 年号開始年取得メソッド
    ''' </summary>
    ''' <param name="eraId">年号ID</param>
    ''' <returns>年号開始年</returns>
    ''' <remarks></remarks>
    Public Shared Function GetEraStartYear(eraId As String) As Integer
        Dim DataVal As Integer = 0
        For Each jcData As EraNameData In jCalendarInfoList
            If jcData.GetDateId.Equals(eraId) Then
                ' Returns 0 for an unknown ID. A non-numeric start-year field throws
                ' FormatException.
                DataVal = Integer.Parse(jcData.GetStartYear)
                Exit For
            End If
        Next

        Return DataVal
    End Function
    ''' <summary>
    ''' 年号終了年取得メソッド
    ''' </summary>
    ''' <param name="eraId">年号ID</param>
    ''' <returns>年号終了年</returns>
    ''' <remarks></remarks>
    Public Shared Function GetEraEndYear(eraId As String) As Integer
        Dim DataVal As Integer = 0

        Dim eraStartDate As String = GetEraStartDate(eraId)
        Dim eraEndDate As String = GetEraEndDate(eraId)
        Dim eraStartYear As Integer = GetEraStartYear(eraId)

        ' An end date of "99991231" gives 99. Otherwise the last year is end Gregorian year -
        ' start Gregorian year + era start year; for example, start 2000, end 2010 and start year
        ' 1 give 11. An unknown ID yields an empty end date, and Substring(0, 4) on it throws
        ' ArgumentOutOfRangeException.
        If eraEndDate.Equals("99991231") Then
            DataVal = 99
        Else
            DataVal = Integer.Parse(eraEndDate.Substring(0, 4)) - Integer.Parse(eraStartDate.Substring(0, 4)) + eraStartYear
        End If

        Return DataVal
    End Function
    ''' <summary>
    ''' 和暦から西暦を取得
    ''' </summary>
    ''' <param name="jEra">和暦</param>
    ''' <returns>西暦</returns>
    ''' <remarks></remarks>
    Public Shared Function GetChristianEraByJapaneseEra(jEra As String) As Integer
        Dim retEra As Integer = 0

        Dim eraId As String = ""
        Dim startYear As Integer = 0
        Dim eraStartYear As Integer = 0

        ' Input is a two-character era name followed by a two-digit era year. Any other length, or
        ' an unknown name, returns 0.
        If jEra.Length <> 4 Then
            Return retEra
        End If

        eraId = GetEraId(jEra.Substring(0, 2))
        If eraId.Equals("") Then
            Return retEra
        End If

        startYear = Integer.Parse(GetEraStartDate(eraId).Substring(0, 4))
        eraStartYear = GetEraStartYear(eraId)
        ' Gregorian year = era's Gregorian start year + era year - era start year. Example: an era
        ' beginning in 2000 with start year 1, and input name & "05", gives 2000 + 5 - 1 = 2004.
        retEra = startYear + Integer.Parse(jEra.Substring(2, 2)) - eraStartYear

        Return retEra
    End Function
    ''' <summary>
    ''' 西暦を和暦に変換するメソッド
    ''' </summary>
    ''' <param name="cEra">西暦</param>
    ''' <returns>和暦</returns>
    ''' <remarks></remarks>
    Public Shared Function ToJapaneseYear(cEra As String) As String
        Dim retJapanese As String = String.Empty

        ' Input must be a four-character year; otherwise "" is returned.
        If cEra.Length <> 4 Then
            Return retJapanese
        End If

        For Each eraData As EraNameData In jCalendarInfoList
            ' Years are compared as four-character strings. The first row in file order whose
            ' start and end years enclose cEra wins, so a year in which one era ends and the next
            ' begins maps to the earlier row. Example: for cEra "2005" and a row starting in 2000
            ' with start year 1, the result is name & "06".
            If eraData.GetStartDate.Substring(0, 4).CompareTo(cEra) <= 0 AndAlso eraData.GetEndDate.Substring(0, 4).CompareTo(cEra) >= 0 Then
                retJapanese = eraData.GetEraName
                Dim eraStartYear As Integer = Integer.Parse(cEra) - Integer.Parse(eraData.GetStartDate.Substring(0, 4)) + Integer.Parse(eraData.GetStartYear)
                retJapanese &= eraStartYear.ToString("00")
                Exit For
            End If
        Next

        Return retJapanese
    End Function
    ''' <summary>
    ''' 西暦年月を和暦年月に変換するメソッド
    ''' </summary>
    ''' <param name="cEraMonth">西暦</param>
    ''' <returns>和暦</returns>
    ''' <remarks></remarks>
    Public Shared Function ToJapaneseYearMonth(cEraMonth As String) As String
        Dim retJapanese As String = String.Empty

        ' Input must be six characters in yyyyMM form; anything else returns "".
        If cEraMonth.Length <> 6 Then
            Return retJapanese
        End If

        ' 999999は99年12月に変換する
        If cEraMonth.Equals("999999") Then
            cEraMonth = "999912"
        End If

        For Each eraData As EraNameData In jCalendarInfoList
            ' Compares yyyyMM prefixes, so a month in which eras change matches the earlier row.
            ' Example: for "200503" and a row starting in 2000 with start year 1, the result is
            ' name & "06年03月".
            If eraData.GetStartDate.Substring(0, 6).CompareTo(cEraMonth) <= 0 AndAlso eraData.GetEndDate.Substring(0, 6).CompareTo(cEraMonth) >= 0 Then
                retJapanese = eraData.GetEraName
                Dim eraStartYear As Integer = Integer.Parse(cEraMonth.Substring(0, 4)) - Integer.Parse(eraData.GetStartDate.Substring(0, 4)) + Integer.Parse(eraData.GetStartYear)
                retJapanese &= eraStartYear.ToString("00") & "年" & cEraMonth.Substring(4, 2) & "月"
                Exit For
            End If
        Next

        Return retJapanese
    End Function
    ''' <summary>
    ''' 和暦年月のチェック
    ''' </summary>
    ''' <param name="eraDate">和暦年月（X99） ※月はない場合は""セット</param>
    ''' <returns>チェック後データ</returns>
    ''' <remarks></remarks>
    Public Shared Function ChkEraDateYear(eraDate As String) As String
        Dim retData As String = eraDate

        ' The first two characters hold an era name, which GetEraId maps to an ID below.
        Dim eraId As String = eraDate.Substring(0, 2)

        ' A name or year of two spaces returns the input unchanged. The input needs at least four
        ' characters.
        If eraId.Equals("  ") Or eraDate.Substring(2, 2).Equals("  ") Then
            Return retData
        End If

        '年号を数値型に変換
        Dim eraYear As Integer = Integer.Parse(eraDate.Substring(2, 2))

        ' An unknown name gives ID "", so GetEraStartYear returns 0 and GetEraEndYear throws on
        ' the empty end date.
        Dim eraStartYear As Integer = GetEraStartYear(GetEraId(eraId))
        Dim eraEndYear As Integer = GetEraEndYear(GetEraId(eraId))

        ' Clamps the year into the era's range. Example: for era years 1 to 11, name & "15"
        ' becomes name & "11", and name & "00" becomes name & "01".
        If eraYear < eraStartYear Then
            retData = eraDate.Substring(0, 2) & eraStartYear.ToString("00")
        ElseIf eraYear > eraEndYear Then
            retData = eraDate.Substring(0, 2) & eraEndYear.ToString("00")
        End If

        Return retData
    End Function
    ''' <summary>
    ''' 和暦月日のチェック
    ''' </summary>
    ''' <param name="eraDate">和暦年月（X994） ※日はない場合は""セット</param>
    ''' <returns>チェック後データ</returns>
    ''' <remarks></remarks>
    Public Shared Function ChkEraDateMonth(eraDate As String) As String
        Dim retData As String = eraDate

        Dim eraId As String = eraDate.Substring(0, 2)
        ' Needs six characters: name, year and month. Any blank part returns the input unchanged.
        If eraId.Equals("  ") Or eraDate.Substring(2, 2).Equals("  ") Or eraDate.Substring(4, 2).Equals("  ") Then
            Return retData
        End If

        '年号を数値型に変換
        Dim eraYear As Integer = Integer.Parse(eraDate.Substring(2, 2))
        Dim eraMonth As Integer = Integer.Parse(eraDate.Substring(4, 2))

        Dim eraStartYear As Integer = GetEraStartYear(GetEraId(eraId))
        Dim eraEndYear As Integer = GetEraEndYear(GetEraId(eraId))

        Dim eraStartDate As String = GetEraStartDate(GetEraId(eraId))
        Dim eraEndDate As String = GetEraEndDate(GetEraId(eraId))

        ' The month is adjusted only in the era's first or last year. Below the start month it is
        ' raised to it, and above the end month it is lowered to it. Example: an era starting in
        ' month 04, with input year equal to its first year and month 02, becomes month 04. When
        ' the first and last years are the same, only the lower bound is checked.
        If eraYear = eraStartYear Then
            If eraMonth < Integer.Parse(eraStartDate.Substring(4, 2)) Then
                retData = eraDate.Substring(0, 4) & eraStartDate.Substring(4, 2)
            End If
        ElseIf eraYear = eraEndYear Then
            If eraMonth > Integer.Parse(eraEndDate.Substring(4, 2)) Then
                retData = eraDate.Substring(0, 4) & eraEndDate.Substring(4, 2)
            End If
        End If

        Return retData
    End Function
    ''' <summary>
    ''' 和暦日付のチェック
    ''' </summary>
    ''' <param name="eraDate">和暦（X9941）</param>
    ''' <returns>チェック後データ</returns>
    ''' <remarks></remarks>
    Public Shared Function ChkEraDateDay(eraDate As String) As String
        ' Input is name, year, month and day in eight characters; a blank name, year, month or
        ' day returns it unchanged. The day is first clamped to the month's length, then to the
        ' era's first or last day.
        Dim retData As String = eraDate

        Dim eraId As String = eraDate.Substring(0, 2)
        If eraId.Equals("  ") Or eraDate.Substring(2, 2).Equals("  ") Or eraDate.Substring(4, 2).Equals("  ") Or eraDate.Substring(6, 2).Equals("  ") Then
            Return retData
        End If

        '年月日号を数値型に変換
        Dim eraYear As Integer = Integer.Parse(eraDate.Substring(2, 2))
        Dim eraMonth As Integer = Integer.Parse(eraDate.Substring(4, 2))
        Dim eraDay As Integer = Integer.Parse(eraDate.Substring(6, 2))

        Dim eraStartYear As Integer = GetEraStartYear(GetEraId(eraId))
        Dim eraEndYear As Integer = GetEraEndYear(GetEraId(eraId))

        Dim eraStartDate As String = GetEraStartDate(GetEraId(eraId))
        Dim eraEndDate As String = GetEraEndDate(GetEraId(eraId))

        ' The month-length clamp runs first. For February, the leap-year test uses the Gregorian
        ' year from GetChristianEraByJapaneseEra; if that returns 0, the day is capped at 28.
        Select Case eraMonth
            Case 2
                Dim cEra As Integer = GetChristianEraByJapaneseEra(eraDate.Substring(0, 4))
                If cEra > 0 Then
                    If DateTime.IsLeapYear(cEra) Then
                        If eraDay = 30 Or eraDay = 31 Then
                            retData = eraDate.Substring(0, 6) & "29"
                        End If
                    Else
                        If eraDay = 29 Or eraDay = 30 Or eraDay = 31 Then
                            retData = eraDate.Substring(0, 6) & "28"
                        End If
                    End If
                Else
                    If eraDay = 29 Or eraDay = 30 Or eraDay = 31 Then
                        retData = eraDate.Substring(0, 6) & "28"
                    End If
                End If
            ' April, June, September and November cap day 31 at 30.
            Case 4, 6, 9, 11
                If eraDay = 31 Then
                    retData = eraDate.Substring(0, 6) & "30"
                End If
            Case 3, 5, 7, 8, 10, 12
                'なし
        End Select

        ' This check uses the original eraDay and rebuilds retData from the original input. When
        ' it applies, it replaces any month-length adjustment made above. Example: in an era
        ' starting on day 15 of its first month, input day 03 in that month becomes 15.
        If eraYear = eraStartYear And eraMonth = Integer.Parse(eraStartDate.Substring(4, 2)) Then
            If eraDay < Integer.Parse(eraStartDate.Substring(6, 2)) Then
                retData = eraDate.Substring(0, 6) & eraStartDate.Substring(6, 2)
            End If
        ElseIf eraYear = eraEndYear And eraMonth = Integer.Parse(eraEndDate.Substring(4, 2)) Then
            If eraDay > Integer.Parse(eraEndDate.Substring(6, 2)) Then
                retData = eraDate.Substring(0, 6) & eraEndDate.Substring(6, 2)
            End If
        End If

        Return retData
    End Function
    ''' <summary>
    ''' 和暦のチェック
    ''' </summary>
    ''' <param name="eraDate">和暦（X9941）</param>
    ''' <returns>チェック後データ</returns>
    ''' <remarks></remarks>
    Public Shared Function ChkEraDate(eraDate As String) As String
        ' Chains the three checks. The year is clamped first, then that result plus the original
        ' month is checked, then that result plus the original day. The input must have at least
        ' eight characters. Example: with era years 1 to 11, an input of name & "15" enters the
        ' month check as name & "11".
        ChkEraDate = ChkEraDateMonth(ChkEraDateYear(eraDate.Substring(0, 4)) & eraDate.Substring(4, 2))
        ChkEraDate = ChkEraDateDay(ChkEraDate & eraDate.Substring(6, 2))
    End Function
#End Region

End Class
