' Converts dates between Western yyyyMMdd strings or DateTime values and Japanese era text, using
' an era table read once from JapaneseCalendar.ini into shared state. ReadCalendarInfo fills the
' era list and the sentinel maximums, and every method that reads the list or those maximums calls
' it first, either directly or through japaneseCalendarFormat or JapaneseCalendarParse. Formatting
' finds the era whose date range holds a date and fills placeholders in a format string. Parsing
' walks era text against a format and rebuilds the Western year from the era's start. The unknown
' date 99999999 (or month 999999) maps to December of year 99 of the newest era in the table, and
' back again.
Imports System.IO
Imports System.Text
Imports System.Collections


''' <summary>
''' 和暦と西暦を互換するクラスです。
''' </summary>
''' <remarks>
''' 和暦の文字列は”ggyy年MM月dd日”のフォーマットとします。
''' 西暦の文字列は”yyyyMMdd”のフォーマットとします。
''' ただし、「不明」を表す日付”99999999”は例外とします。
''' </remarks>
Public Class DateUtil

    ''' <summary>
    ''' One row of the era table: an id, the era name, its Latin-letter form, and the era's first
    ''' and last day as yyyyMMdd numbers.
    ''' </summary>
    Private Class JapaneseCalendarINI
        Public dateId As String = String.Empty          '暦連番
        Public eraName As String = String.Empty         '元号
        Public eraAlpha As String = String.Empty        '英字元号（法制的にはローマ字は使えないが、国際化業務用として
        ''' <summary>
        ''' startDate and endDate are inclusive yyyyMMdd bounds, compared with a date packed the
        ''' same way when formatting; startDate / 10000 also gives the era's first Western year.
        ''' </summary>
        Public startDate As Long = 0                    '開始年月日
        Public endDate As Long = 0                      '終了年月日
        Public startYear As Long = 0                    '開始年（厚生労働省設定情報）
        Public Sub New()
        End Sub
        Public Sub New(id As String, era As String, eraA As String, sd As Long, ed As Long, sy As Long)
            dateId = id
            eraName = era
            eraAlpha = eraA
            startDate = sd
            endDate = ed
            startYear = sy
        End Sub
    End Class
    ' 元号設定値リスト
    Private Shared erasList As ArrayList = Nothing
    ''' <summary>
    ''' Loads the era table on first use and derives the sentinel maximums from its last row, so the
    ''' newest era must be the last line of the file.
    ''' </summary>
    Private Shared Sub ReadCalendarInfo()
        ' erasList doubles as the loaded flag: once it is assigned here, later calls return at
        ' once.
        If erasList Is Nothing Then
            erasList = New ArrayList()
            Try
                ' The file name is relative, so it is resolved against the current working
                ' directory. It is read as Shift_JIS (code page 932).
                Dim reader As StreamReader = New StreamReader("JapaneseCalendar.ini", Encoding.GetEncoding(932))
                While reader.Peek >= 0
                    Dim lines As String = reader.ReadLine()
                    If Not [String].Empty.Equals(lines) Then
                        ' Each row is comma separated as id, era name, Latin-letter era, start
                        ' date, end date and start year; the last three must parse as whole
                        ' numbers.
                        Dim items As String() = lines.Split(",".ToCharArray())
                        ' Rows whose id is "0" are left out of the table.
                        If items(0) <> "0" Then
                            erasList.Add(New JapaneseCalendarINI(items(0), items(1), items(2), CLng(items(3)), CLng(items(4)),
                                                                 CLng(items(5))))
                        End If
                    End If
                End While
            Catch ex As Exception
            End Try
            Dim endIndex As Integer = erasList.Count - 1
            ' The maximum Western date is December 31 of year 99 of the last era: for a start date
            ' of 20190501, 2019 + 98 = 2117 gives "21171231".
            maxDominicalDate = (Math.Truncate((DirectCast(erasList(endIndex), JapaneseCalendarINI)).startDate / 10000) + 98).ToString() + "1231"
            maxDominicalMonth = maxDominicalDate.Substring(0, 6)
            maxJapaneseDate = DirectCast(erasList(endIndex), JapaneseCalendarINI).eraName + "99年12月31日"
            ' The month and era maximums are cut at fixed lengths, which fits a two-character era
            ' name: "XX99年12月31日" gives "XX99年12月" and then "XX".
            maxJapaneseMonth = maxJapaneseDate.Substring(0, 8)
            maxJapaneseEra = maxJapaneseMonth.Substring(0, 2)
            maxJapaneseE = DirectCast(erasList(endIndex), JapaneseCalendarINI).eraAlpha
        End If
    End Sub


    '西暦管理用日最大値
    Private Shared maxDominicalDate As String
    '西暦管理用月最大値
    Private Shared maxDominicalMonth As String
    '和暦日最大値
    Private Shared maxJapaneseDate As String
    '和暦月最大値
    Private Shared maxJapaneseMonth As String
    '和暦元号最大値
    Private Shared maxJapaneseEra As String
    '英字元号最大値
    Private Shared maxJapaneseE As String
    ''' <summary>
    ''' Renders a DateTime through a small placeholder language. The format is lower-cased, so MM
    ''' and mm are the same token. gyy is the era name plus a two-digit era year, ge is the
    ''' two-digit era year alone, gggg is the era name plus an unpadded year, and e is the
    ''' Latin-letter era. yyyy and yy give the Western year, mm月 or m月 the month, dd the day, and
    ''' hh, mm and ss the time.
    ''' </summary>
    Private Shared Function japaneseCalendarFormat(ByVal obj As Object, ByVal format As String) As String
        Dim sb As New StringBuilder("", 30)
        Dim era As String
        Dim era2 As String
        Dim reiwa As String
        Dim gg As Integer
        Dim dt As DateTime
        Dim eraE As String

        ReadCalendarInfo()

        ' Any other object leaves dt at its default, January 1 of year 1.
        If TypeOf obj Is DateTime Then
            dt = CType(obj, DateTime)
        End If

        ' Packs the date as yyyyMMdd to compare with the era bounds; for example, 2020-05-01
        ' becomes 20200501.
        Dim ymd As Long = dt.Year * 10000 + dt.Month * 100 + dt.Day
        Dim i As Integer

        ' Takes the first era whose inclusive range holds the date; if none does, the loop ends
        ' with i equal to the count.
        For i = 0 To erasList.Count() - 1
            If (DirectCast(erasList(i), JapaneseCalendarINI)).startDate <= ymd AndAlso ymd <= (
                                                                                    DirectCast(erasList(i), JapaneseCalendarINI)).endDate Then
                Exit For
            End If
        Next
        If i < erasList.Count() Then
            ' The era's first Western year counts as year 1: with a start date of 20190501, a date
            ' in 2020 gives 2020 + 1 - 2019 = 2.
            gg = dt.Year + 1 - Math.Truncate((DirectCast(erasList(i), JapaneseCalendarINI)).startDate / 10000)
            era = (DirectCast(erasList(i), JapaneseCalendarINI)).eraName & gg.ToString("00")
            era2 = (DirectCast(erasList(i), JapaneseCalendarINI)).eraName & gg.ToString("0")
            eraE = (DirectCast(erasList(i), JapaneseCalendarINI)).eraAlpha
        Else
            ' Dates outside every era get placeholder text, and gg stays 0, so ge renders "00".
            era = "？？99"
            era2 = "？？9"
            eraE = "?"
        End If

        reiwa = dt.Year.ToString("0000")

        Dim hhmmss As String = dt.Hour.ToString("00") & dt.Minute.ToString("00") & dt.Second.ToString("00")

        ' Replacement order matters. gyy goes before yy so the era year is not overwritten by the
        ' Western one, and ge goes before e. mm月 goes before mm, so a month followed by 月 is the
        ' month while any other mm becomes minutes. For gyy年MM月dd日 on 2020-05-01 in an era XX
        ' starting 2019, the text runs gyy年mm月dd日, XX02年mm月dd日, XX02年05月dd日, XX02年05月01日.
        sb.Append(format.ToLower())
        sb.Replace("gyy", era)
        sb.Replace("ge", gg.ToString("00"))
        sb.Replace("gggg", era2)
        sb.Replace("e", eraE)
        sb.Replace("yyyy", dt.Year.ToString("0000"))
        sb.Replace("yy", reiwa.Substring(2, 2))
        sb.Replace("mm月", dt.Month.ToString("00") & "月")
        sb.Replace("m月", dt.Month.ToString() & "月")
        sb.Replace("dd", dt.Day.ToString("00"))
        sb.Replace("hh", hhmmss.Substring(0, 2))
        sb.Replace("mm", hhmmss.Substring(2, 2))
        sb.Replace("ss", hhmmss.Substring(4, 2))

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' 和暦の文字⇒西暦のDateTime
    ''' </summary>
    ''' <param name="jpstr">和暦の文字</param>
    ''' <param name="format">和暦のフォーマット</param>
    ''' <returns>西暦のDateTime</returns>
    Public Shared Function JapaneseCalendarParse(ByVal jpstr As String, ByVal format As String) As DateTime
        Dim dt2 As DateTime
        Dim era As String = Nothing     ''和暦年月日の元号を格納する変数
        Dim gg As String = Nothing      ''和暦年月日の年を格納する変数
        ' Month and day default to 01, so a format without dd, such as ggyy年MM月, yields the first
        ' of the month.
        Dim MM As String = "01"             ''和暦年月日の月を格納する変数
        Dim dd As String = "01"             ''和暦年月日の日を格納する変数
        Dim jpidx As Integer = 0        ''和文字列の処理番号
        Dim ftidx As Integer = 0        ''format文字列の処理番号
        ReadCalendarInfo()
        Try
            format = format.ToLower()
            ' Walks the format and the input together with two cursors. Each format token consumes
            ' a fixed number of input characters, so the input must use a two-character era and
            ' zero-padded two-digit numbers.
            While ftidx < format.Length()
                ' ggyy takes two characters of era name and then two digits of era year.
                If format.Substring(ftidx).StartsWith("ggyy") Then
                    era = jpstr.Substring(jpidx, 2)
                    jpidx += 2
                    gg = jpstr.Substring(jpidx, 2)
                    jpidx += 2
                    ftidx += 4
                ElseIf format.Substring(ftidx).StartsWith("mm") Then
                    MM = jpstr.Substring(jpidx, 2)
                    jpidx += 2
                    ftidx += 2
                ElseIf format.Substring(ftidx).StartsWith("dd") Then
                    dd = jpstr.Substring(jpidx, 2)
                    jpidx += 2
                    ftidx += 2
                ElseIf format.Substring(ftidx).StartsWith("年") Then
                    jpidx += 1
                    ftidx += 1
                ElseIf format.Substring(ftidx).StartsWith("月") Then
                    jpidx += 1
                    ftidx += 1
                ElseIf format.Substring(ftidx).StartsWith("日") Then
                    jpidx += 1
                    ftidx += 1
                Else
                    ftidx += 1
                    jpidx += 1
                End If
            End While
            ' A format with no ggyy token cannot give a year; this exception, like any raised
            ' inside the Try, reaches the caller wrapped as the (c) exception.
            If gg Is Nothing Then
                Throw New InvalidDataException(jpstr + "は" + format + "で変換できません(a)")
            End If
            Dim i As Integer
            ' The era name must match a table entry exactly.
            For i = 0 To erasList.Count() - 1
                If era.Equals((DirectCast(erasList(i), JapaneseCalendarINI)).eraName) Then
                    Exit For
                End If
            Next
            If i <= erasList.Count() Then
                ' The Western year is the era's first year plus the era year minus one: for XX
                ' starting 20190501, XX02 gives 2019 + 2 - 1 = 2020. New DateTime rejects an
                ' impossible month or day.
                dt2 = New DateTime(Math.Truncate((DirectCast(erasList(i), JapaneseCalendarINI)).startDate / 10000) + Integer.Parse(gg) - 1, _
                             Integer.Parse(MM), Integer.Parse(dd))
            Else
                Throw New InvalidDataException(jpstr + "は" + format + "で変換できません(b)")
            End If
            Return dt2
        Catch ex As Exception
            ' Substring overruns, non-numeric parts and invalid dates all end here, with the
            ' original exception kept as the inner one.
            Throw New InvalidDataException(jpstr + "は" + format + "で変換できません(c)", ex)
        End Try
    End Function

    ''' <summary>
    ''' 西暦年月日の文字列から和暦年月日を取得します。
    ''' </summary>
    ''' <param name="yyyymmdd">西暦年月日(yyyymmddのフォーマット)</param>
    ''' <returns>和暦年月日(ggyy年mm月dd日のフォーマット)</returns>
    Public Shared Function ToJapaneseDate(ByVal yyyymmdd As String) As String
        If yyyymmdd Is Nothing OrElse yyyymmdd.Equals("") Then Return ""
        ' "99999999" maps to 99年12月31日 of the last era, which the era table gives.
        ReadCalendarInfo()
        Return If(yyyymmdd.Equals("99999999"), maxJapaneseDate, japaneseCalendarFormat(New DateTime(Integer.Parse(yyyymmdd.Substring(0, 4)), Integer.Parse(yyyymmdd.Substring(4, 2)), Integer.Parse(yyyymmdd.Substring(6))), "gyy年MM月dd日"))
    End Function

    ''' <summary>
    ''' DateTimeから和暦年月日を取得します
    ''' </summary>
    ''' <param name="dt">西暦日時</param>
    ''' <returns>和暦年月日(ggyy年mm月dd日のフォーマット)</returns>
    Public Shared Function ToJapaneseDate(ByVal dt As DateTime) As String
        ' Unlike the string overload, this one has no sentinel check; a date outside every era
        ' gives "？？99" in place of the era and year.
        Return japaneseCalendarFormat(dt, "gyy年MM月dd日")
    End Function

    ''' <summary>
    ''' 西暦年月日または年月の文字列から和暦年月を取得します。
    ''' </summary>
    ''' <param name="yyyymmdd">西暦年月日(yyyymmddまたはyyyymmのフォーマット)</param>
    ''' <returns>和暦年月(ggyy年mm月のフォーマット)</returns>
    Public Shared Function ToJapaneseMonth(ByVal yyyymmdd As String) As String
        If yyyymmdd Is Nothing OrElse yyyymmdd.Equals("") Then Return ""
        ' Both the eight-digit and the six-digit unknown forms map to December of year 99 of the
        ' newest era.
        If yyyymmdd.Equals("99999999") OrElse yyyymmdd.Equals("999999") Then
            ReadCalendarInfo()
            Return maxJapaneseMonth
        ElseIf yyyymmdd.Length() = 8 Then
            Return japaneseCalendarFormat(New DateTime(Integer.Parse(yyyymmdd.Substring(0, 4)), Integer.Parse(yyyymmdd.Substring(4, 2)), Integer.Parse(yyyymmdd.Substring(6))), "gyy年MM月")
        ElseIf yyyymmdd.Length() = 6 Then
            Return japaneseCalendarFormat(New DateTime(Integer.Parse(yyyymmdd.Substring(0, 4)), Integer.Parse(yyyymmdd.Substring(4)), 1), "gyy年MM月")
        End If
        Return ""
    End Function

    ''' <summary>
    ''' DateTimeから和暦年月を取得します
    ''' </summary>
    ''' <param name="dt">西暦年月日</param>
    ''' <returns>和暦年月</returns>
    Public Shared Function ToJapaneseMonthMenu(ByVal dt As DateTime) As String
        ' M is lower-cased to m, so the month and the era year appear without leading zeros, for
        ' example "XX2年5月".
        Return japaneseCalendarFormat(dt, "gggg年M月")
    End Function

    ''' <summary>
    ''' DateTimeから和暦年月を取得します
    ''' </summary>
    ''' <param name="dt">西暦年月日</param>
    ''' <returns>和暦年月</returns>
    Public Shared Function ToJapaneseMonth(ByVal dt As DateTime) As String
        ' Gives the same form as the string overload, for example "XX02年05月", without the sentinel
        ' check.
        Return japaneseCalendarFormat(dt, "gyy年MM月")
    End Function

    ''' <summary>
    ''' 和暦年月日をyyyyMMddの文字列に変換します
    ''' </summary>
    ''' <param name="yymmdd">和暦年月日(ggyy年MM月dd日のフォーマット)</param>
    ''' <returns>西暦年月日(yyyymmddのフォーマット)</returns>
    Public Shared Function ToDominicalDate(ByVal yymmdd As String) As String
        If yymmdd Is Nothing OrElse yymmdd.Equals("") Then Return ""
        ReadCalendarInfo()
        ' Reverses ToJapaneseDate: the maximum era date turns back into 99999999, and other input
        ' must match ggyy年MM月dd日 exactly.
        Return If(yymmdd.Equals(maxJapaneseDate), "99999999", JapaneseCalendarParse(yymmdd, "ggyy年MM月dd日").ToString("yyyyMMdd"))
    End Function

    ''' <summary>
    ''' 和暦年月をyyyyMMdd形式に変換します
    ''' </summary>
    ''' <param name="yymm">和暦年月(ggyy年MM月のフォーマット)</param>
    ''' <param name="isStartMonth">Trueの場合は月初日、Falseの場合は月末日</param>
    ''' <returns>西暦年月日(yyyyMMddのフォーマット)</returns>
    Public Shared Function ToDominicalDate(ByVal yymm As String, ByVal isStartMonth As Boolean) As String
        If yymm Is Nothing OrElse yymm.Equals("") Then Return ""
        ReadCalendarInfo()
        ' The maximum era month is the sentinel for both the start and the end of the month.
        If yymm.Equals(maxJapaneseMonth) Then Return "99999999"
        Dim yymmdd As String = ""
        If isStartMonth Then
            yymmdd = "01日"
        Else
            Dim dt As DateTime
            ' For the month end, the month is parsed first only to learn its Western year and
            ' month, so leap years come out right: XX02年02月 in an era starting 2019 is February
            ' 2020, giving 29日.
            dt = JapaneseCalendarParse(yymm, "ggyy年MM月")
            yymmdd = Date.DaysInMonth(dt.Year, dt.Month).ToString() & "日"
        End If

        ' Appends the day to the era month and parses again; for example, XX02年02月 plus 29日 gives
        ' 20200229.
        Dim dt2 As DateTime = JapaneseCalendarParse(yymm & yymmdd, "ggyy年MM月dd日")
        Return dt2.ToString("yyyyMMdd")

    End Function

    ''' <summary>
    ''' DateTimeから西暦yyyyMMddを取得
    ''' </summary>
    ''' <param name="dt">西暦日時</param>
    ''' <returns>西暦年月日(yyyyMMddのフォーマット)</returns>
    Public Shared Function ToDominicalDate(ByVal dt As DateTime) As String
        Dim y As Integer = dt.Year
        Dim m As Integer = dt.Month
        Dim d As Integer = dt.Day
        Dim sb As StringBuilder = New StringBuilder()

        ' The year goes in unpadded, while month and day are zero-padded by hand, so 2020-03-05
        ' gives "20200305".
        sb.Append(y)
        If m < 10 Then
            sb.Append("0" & m)
        Else
            sb.Append(m)
        End If
        If d < 10 Then
            sb.Append("0" & d)
        Else
            sb.Append(d)
        End If

        Return sb.ToString()

    End Function

    ''' <summary>
    ''' 和暦年月をyyyymmの文字列に変換します
    ''' </summary>
    ''' <param name="yymm">和暦年月(ggyy年MM月のフォーマット)</param>
    ''' <returns>西暦年月(yyyymmのフォーマット)</returns>
    Public Shared Function ToDominicalMonth(ByVal yymm As String) As String
        If yymm Is Nothing OrElse yymm.Equals("") Then Return ""
        ReadCalendarInfo()
        ' The maximum era month turns back into the six-digit sentinel 999999.
        Return If(yymm.Equals(maxJapaneseMonth), "999999", JapaneseCalendarParse(yymm, "ggyy年MM月").ToString("yyyyMM"))
    End Function

    ''' <summary>
    ''' Builds yyyyMM from a DateTime with the month zero-padded by hand; for example, March 2020
    ''' gives "202003".
    ''' </summary>
    Public Shared Function ToDominicalMonth(ByVal dt As DateTime) As String
        Dim y As Integer = dt.Year
        Dim m As Integer = dt.Month
        Dim sb As StringBuilder = New StringBuilder()

        sb.Append(y)
        If m < 10 Then
            sb.Append("0" & m)
        Else
            sb.Append(m)
        End If

        Return sb.ToString()

    End Function

    ''' <summary>
    ''' yyyyMMddのフォーマットの文字をDate型に変換します
    ''' </summary>
    ''' <param name="yyyymmdd">yyyyMMddのフォーマットの文字列</param>
    ''' <returns>DateTime</returns>
    Public Shared Function ToDate(ByVal yyyymmdd As String) As DateTime
        Dim date1 As DateTime
        ' Null or empty input gives DateTime.MinValue rather than an error; otherwise the input is
        ' read as yyyyMMdd, with the day taken as everything after the sixth character.
        If yyyymmdd Is Nothing OrElse yyyymmdd.Equals("") Then
            date1 = DateTime.MinValue
        Else
            date1 = New DateTime(Integer.Parse(yyyymmdd.Substring(0, 4)), Integer.Parse(yyyymmdd.Substring(4, 2)),
                                         Integer.Parse(yyyymmdd.Substring(6)))
        End If
        Return date1
    End Function

    ''' <summary>
    ''' 次の月を取得します。
    ''' </summary>
    ''' <param name="month">月(yyyyMMのフォーマット)</param>
    ''' <returns>次の月(yyyyMMのフォーマット)</returns>
    Public Shared Function GetNextMonth(ByVal month As String) As String
        ' Pads the month to its first day before adding, so "201912" gives "202001".
        Dim date1 As DateTime = ToDate(month & "01")
        Return date1.AddMonths(1).ToString("yyyyMM")
    End Function

    ''' <summary>
    ''' 前の月を取得します。
    ''' </summary>
    ''' <param name="month">月(yyyyMMのフォーマット)</param>
    ''' <returns>前の月(yyyyMMのフォーマット)</returns>
    Public Shared Function GetPreMonth(ByVal month As String) As String
        ' The sentinel maps to the maximum month rather than to the month before it, which the
        ' era table gives.
        If month = "999999" Then
            ReadCalendarInfo()
            Return maxDominicalMonth
        End If
        ' Pads the month to its first day before subtracting, so "202001" gives "201912".
        Dim date1 As DateTime = ToDate(month & "01")
        Return date1.AddMonths(-1).ToString("yyyyMM")
    End Function

    ''' <summary>
    ''' Shifts by increase months, negative for earlier ones; AddMonths falls back to the month's
    ''' last day, so 2020-01-31 with 1 gives 2020-02-29, returned as "202002".
    ''' </summary>
    Public Shared Function GetMonth(ByVal dt As DateTime, increase As Integer) As String
        Return ToDominicalMonth(dt.AddMonths(increase))
    End Function


    ''' <summary>
    ''' 西暦年月日時分秒の文字列から和暦年月日時分秒を取得します。
    ''' </summary>
    ''' <param name="yyyyMMddHHmmss">西暦年月日時分秒(yyyyMMddHHmmssのフォーマット)</param>
    ''' <returns>和暦年月日時分秒(ggyy年MM月dd日 HH時mm分ss秒のフォーマット)</returns>
    Public Shared Function ToJapaneseTime(ByVal yyyyMMddHHmmss As String) As String
        If yyyyMMddHHmmss Is Nothing OrElse yyyyMMddHHmmss.Equals("") Then Return ""
        ' Needs fourteen digits. Lower-casing turns HH時mm分ss秒 into hh時mm分ss秒; mm分 is not the month
        ' token, so it becomes minutes, while MM月 becomes the month.
        Return japaneseCalendarFormat(New DateTime(Integer.Parse(yyyyMMddHHmmss.Substring(0, 4)),
                                     Integer.Parse(yyyyMMddHHmmss.Substring(4, 2)), Integer.Parse(yyyyMMddHHmmss.Substring(6, 2)),
                                     Integer.Parse(yyyyMMddHHmmss.Substring(8, 2)), Integer.Parse(yyyyMMddHHmmss.Substring(10, 2)),
                                     Integer.Parse(yyyyMMddHHmmss.Substring(12, 2))), "gyy年MM月dd日 HH時mm分ss秒")
    End Function

    ''' <summary>
    ''' yyyyMMddHHmmssの文字列をyyyy年MM月dd日 HH時mm分ss秒の形式に変換します
    ''' </summary>
    ''' <param name="yyyyMMddHHmmss">西暦年月日時分秒(yyyyMMddHHmmssのフォーマット)</param>
    ''' <returns>西暦年月日時分秒(yyyy年MM月dd日 HH時mm分ss秒のフォーマット)</returns>
    Public Shared Function ToDominicalTime(ByVal yyyyMMddHHmmss As String) As String
        If yyyyMMddHHmmss Is Nothing OrElse yyyyMMddHHmmss.Equals("") Then Return ""
        ' Reads the same fourteen-digit layout as ToJapaneseTime but formats with standard
        ' DateTime patterns, keeping the Western year.
        Dim jtime As DateTime = New DateTime(Integer.Parse(yyyyMMddHHmmss.Substring(0, 4)),
                         Integer.Parse(yyyyMMddHHmmss.Substring(4, 2)), Integer.Parse(yyyyMMddHHmmss.Substring(6, 2)),
                         Integer.Parse(yyyyMMddHHmmss.Substring(8, 2)), Integer.Parse(yyyyMMddHHmmss.Substring(10, 2)),
                         Integer.Parse(yyyyMMddHHmmss.Substring(12, 2)))
        Return jtime.ToString("yyyy年MM月dd日 HH時mm分ss秒")
    End Function

    ''' <summary>
    ''' 西暦年月日または年月を数値(yyyyMMddHHmmss)に変換します。
    ''' </summary>
    ''' <param name="yyyymmdd">西暦年月日(yyyymmddまたはyyyymmのフォーマット)</param>
    ''' <returns>yyyyMMddHHmmssの数値</returns>
    Public Shared Function ToNumberDate(ByVal yyyymmdd As String) As Long
        If yyyymmdd Is Nothing OrElse yyyymmdd.Equals("") Then Return 0
        ' The unknown forms become the maximum Western date at midnight, for example
        ' 21171231000000 when the newest era starts in 2019.
        If yyyymmdd.Equals("99999999") OrElse yyyymmdd.Equals("999999") Then
            ReadCalendarInfo()
            Return CLng(maxDominicalDate & "000000")
        ElseIf yyyymmdd.Length() = 8 Then
            Return CLng(yyyymmdd & "000000")
        ElseIf yyyymmdd.Length() = 6 Then
            Return CLng(yyyymmdd & "01000000")
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Like the one-argument overload, except that when isStartMonth is False, input that is not
    ''' eight characters resolves to the last day of its month.
    ''' </summary>
    Public Shared Function ToNumberDate(ByVal yyyymmdd As String, ByVal isStartMonth As Boolean) As Long
        If yyyymmdd Is Nothing OrElse yyyymmdd.Equals("") Then Return 0
        If yyyymmdd.Equals("99999999") OrElse yyyymmdd.Equals("999999") Then
            ReadCalendarInfo()
            Return CLng(maxDominicalDate & "000000")
        ElseIf yyyymmdd.Length() = 8 Then
            Return CLng(yyyymmdd & "000000")
        Else
            Dim yymmdd As String = ""
            Dim jpymd As String = DateUtil.ToJapaneseMonth(yyyymmdd)
            If isStartMonth Then
                Return CLng(yyyymmdd & "01000000")
            Else
                ' The month end is found through era text: "202002" becomes XX02年02月, is parsed
                ' back to February 2020, gets 29日 and yields 20200229000000.
                Dim dt As DateTime
                dt = DateUtil.JapaneseCalendarParse(jpymd, "ggyy年MM月")
                yymmdd = Date.DaysInMonth(dt.Year, dt.Month).ToString() & "日"
                Dim dt2 As DateTime = DateUtil.JapaneseCalendarParse(jpymd & yymmdd, "ggyy年MM月dd日")
                Return CLng(dt2.ToString("yyyyMMdd") & "000000")
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the last day number of the month in a yyyyMM or yyyyMMdd string; the unknown forms
    ''' give 31.
    ''' </summary>
    Public Shared Function GetDayOfEndOfMonth(ByVal yyyymmdd As String) As Short
        If yyyymmdd Is Nothing OrElse yyyymmdd.Equals("") Then Return 0
        If yyyymmdd.Equals("99999999") OrElse yyyymmdd.Equals("999999") Then
            Return 31
        End If
        ' Steps to the first of the next month and back one day: "202002" goes from 2020-03-01 to
        ' 2020-02-29, giving 29.
        Dim dt As DateTime = New DateTime(Integer.Parse(yyyymmdd.Substring(0, 4)), Integer.Parse(yyyymmdd.Substring(4, 2)), 1)
        Dim dt2 As DateTime = dt.AddMonths(1)
        dt2 = dt2.AddDays(-1)
        Return dt2.Day
    End Function

    ''' <summary>
    ''' yyyymmの西暦の年月を渡し、和暦の年度を返却します.
    ''' </summary>
    ''' <param name="yyyymm">西暦年月(yyyymmのフォーマット)</param>
    ''' <returns>和暦年度(ggyy年度のフォーマット)</returns>
    Public Shared Function ToJapaneseFiscalYear(ByVal yyyymm As String) As String
        If yyyymm Is Nothing OrElse yyyymm.Equals("") Then Return ""
        ReadCalendarInfo()
        ' Only the eight-digit unknown form is recognized here.
        If yyyymm.Equals("99999999") Then Return maxJapaneseEra & "99年度"
        Dim y As String
        Dim m As String = yyyymm.Substring(4, 2)
        ' The fiscal year starts in April, so January to March belong to the previous year:
        ' "202003" gives fiscal year 2019.
        If m = "01" OrElse m = "02" OrElse m = "03" Then
            y = (CInt(yyyymm.Substring(0, 4)) - 1).ToString()
        Else
            y = yyyymm.Substring(0, 4)
        End If
        ' The era and era year are taken for January 1 of the fiscal year, giving for example
        ' "XX01年度".
        Return japaneseCalendarFormat(New DateTime(Integer.Parse(y), 1, 1), "gyy年度")
    End Function

    ''' <summary>
    ''' yyyymmの西暦の年月を渡し、英字元号の和暦年月を返却します.
    ''' </summary>
    ''' <param name="yyyymm">西暦年月(yyyymmのフォーマット)</param>
    ''' <param name="zeroTrim">Trueの場合は先頭の0を空白にします</param>
    ''' <returns>英字元号の和暦年月(eyy.mmのフォーマット)</returns>
    Public Shared Function ToJapaneseAlphabeticalMonth(ByVal yyyymm As String, Optional zeroTrim As Boolean = True) As String
        If yyyymm Is Nothing OrElse yyyymm.Equals("") Then Return ""
        ReadCalendarInfo()
        If yyyymm.Equals("999999") Then Return maxJapaneseE & "99.12"
        ' The era letter and era year are taken for the first of the month, while the month digits
        ' come straight from the input.
        Dim dt As DateTime = New DateTime(Integer.Parse(yyyymm.Substring(0, 4)), Integer.Parse(yyyymm.Substring(4)), 1)

        Dim e As String = GetEra(yyyymm)
        Dim y As String = japaneseCalendarFormat(dt, "ge")
        Dim m As String = yyyymm.Substring(4, 2)

        ' Replace blanks every 0, but only when the value starts with 0, so "05" becomes " 5"
        ' while "10" stays as it is; with era letter E, year 2 and month 5, the result is "E 2.
        ' 5".
        If zeroTrim Then
            If y.StartsWith("0") Then
                y = y.Replace("0", " ")
            End If
            If m.StartsWith("0") Then
                m = m.Replace("0", " ")
            End If
        End If


        Return e & y & "." & m

    End Function

    ''' <summary>
    ''' Gives an unpadded era year and month, for example "XX2年5月"; the unknown forms return
    ''' maxJapaneseMonth.
    ''' </summary>
    Public Shared Function ToImportJapaneseMonthSupport(ByVal yyyymmdd As String) As String
        If yyyymmdd Is Nothing OrElse yyyymmdd.Equals("") Then Return ""
        If yyyymmdd.Equals("99999999") OrElse yyyymmdd.Equals("999999") Then
            ReadCalendarInfo()
            Return maxJapaneseMonth
        ElseIf yyyymmdd.Length() = 8 Then
            Return japaneseCalendarFormat(New DateTime(Integer.Parse(yyyymmdd.Substring(0, 4)), Integer.Parse(yyyymmdd.Substring(4, 2)), Integer.Parse(yyyymmdd.Substring(6))), "gggg年M月")
        ElseIf yyyymmdd.Length() = 6 Then
            Return japaneseCalendarFormat(New DateTime(Integer.Parse(yyyymmdd.Substring(0, 4)), Integer.Parse(yyyymmdd.Substring(4)), 1), "gggg年M月")
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Gives a two-digit era year but an unpadded month, for example "XX02年5月".
    ''' </summary>
    Public Shared Function ToImportJapaneseMonth(ByVal yyyymmdd As String) As String
        If yyyymmdd Is Nothing OrElse yyyymmdd.Equals("") Then Return ""
        If yyyymmdd.Equals("99999999") OrElse yyyymmdd.Equals("999999") Then
            ReadCalendarInfo()
            Return maxJapaneseMonth
        ElseIf yyyymmdd.Length() = 8 Then
            Return japaneseCalendarFormat(New DateTime(Integer.Parse(yyyymmdd.Substring(0, 4)), Integer.Parse(yyyymmdd.Substring(4, 2)), Integer.Parse(yyyymmdd.Substring(6))), "gyy年M月")
        ElseIf yyyymmdd.Length() = 6 Then
            Return japaneseCalendarFormat(New DateTime(Integer.Parse(yyyymmdd.Substring(0, 4)), Integer.Parse(yyyymmdd.Substring(4)), 1), "gyy年M月")
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Accepts yyyy or a string starting with yyyyMM and returns the Latin-letter era in force on
    ''' the first day of that year or month.
    ''' </summary>
    Private Shared Function GetEra(ByVal yyyy As String) As String
        Dim dt As DateTime
        If yyyy.Length = 4 Then
            dt = New DateTime(Integer.Parse(yyyy), 1, 1)
        Else
            dt = New DateTime(Integer.Parse(yyyy.Substring(0, 4)), Integer.Parse(yyyy.Substring(4, 2)), 1)
        End If
        Return japaneseCalendarFormat(dt, "e")
    End Function

    ''' <summary>
    ''' Loads the table first, because the maximum fields are set only there.
    ''' </summary>
    Public Shared Function GetMaxDominicalMonth() As String
        ReadCalendarInfo()
        Return maxDominicalMonth
    End Function

    ''' <summary>
    ''' Returns the maximum era month, such as XX99年12月, after loading the table.
    ''' </summary>
    Public Shared Function GetMaxJapaneseMonth() As String
        ReadCalendarInfo()
        Return maxJapaneseMonth
    End Function

End Class
