''' <summary>
''' 和暦入力が使用する年号のデータ
''' </summary>
''' <remarks></remarks>
Public Class JapaneseCalendarData

#Region "変数"
    ''' <summary>年号ID</summary>
    Private dateId As String = String.Empty
    ''' <summary>年号名</summary>
    Private eraName As String = String.Empty
    ''' <summary>年号アルファベット</summary>
    Private eraAlpha As String = String.Empty
    ''' <summary>年号ID名</summary>
    Private eraIdName As String = String.Empty
    ''' <summary>年号開始年</summary>
    Private eraStartYear As Integer = 0
    ''' <summary>年号終了年</summary>
    Private eraEndYear As Integer = 0
    ''' <summary>年号開始月</summary>
    Private eraStartMonth As Integer = 0
    ''' <summary>年号終了月</summary>
    Private eraEndMonth As Integer = 0
    ''' <summary>年号開始日</summary>
    Private eraStartDay As Integer = 0
    ''' <summary>年号終了日</summary>
    Private eraEndDay As Integer = 0
#End Region

#Region "メソッド"
    ''' <summary>
    ''' 年号ID取得
    ''' </summary>
    ''' <returns>年号ID</returns>
    ''' <remarks></remarks>
    Public Function GetDateId() As String
        ' Copied from the era file's first column; keys built from it compare as strings, so "3"
        ' and "03" are different IDs.
        Return dateId
    End Function
    ''' <summary>
    ''' 年号ID設定
    ''' </summary>
    ''' <param name="dateId">年号ID</param>
    ''' <remarks></remarks>
    Public Sub SetDateId(ByVal dateId As String)
        Me.dateId = dateId
    End Sub
    ''' <summary>
    ''' 年号名取得
    ''' </summary>
    ''' <returns>年号名</returns>
    ''' <remarks></remarks>
    Public Function GetEraName() As String
        Return eraName
    End Function
    ''' <summary>
    ''' 年号名設定
    ''' </summary>
    ''' <param name="eraName">年号名</param>
    ''' <remarks></remarks>
    Public Sub SetEraName(ByVal eraName As String)
        ' Era name as read from the file; GetEraId matches it exactly, and the date checks look it
        ' up from the first two characters of their input.
        Me.eraName = eraName
    End Sub
    ''' <summary>
    ''' 年号アルファベット取得
    ''' </summary>
    ''' <returns>年号アルファベット</returns>
    ''' <remarks></remarks>
    Public Function GetEraAlpha() As String
        Return eraAlpha
    End Function
    ''' <summary>
    ''' 年号アルファベット設定
    ''' </summary>
    ''' <param name="eraAlpha">年号アルファベット</param>
    ''' <remarks></remarks>
    Public Sub SetEraAlpha(ByVal eraAlpha As String)
        Me.eraAlpha = eraAlpha
    End Sub
    ''' <summary>
    ''' 年号ID名取得
    ''' </summary>
    ''' <returns>年号ID名</returns>
    ''' <remarks></remarks>
    Public Function GetEraIdName() As String
        Return eraIdName
    End Function
    ''' <summary>
    ''' 年号ID名設定
    ''' </summary>
    ''' <param name="dateId">年号ID名</param>
    ''' <remarks></remarks>
    Public Sub SetEraIdName(ByVal dateId As String)
        ' Holds "ID:name", the same string GetJapaneseCalendarList uses as the dictionary key for
        ' this entry.
        eraIdName = dateId
    End Sub
    ''' <summary>
    ''' 年号開始年取得
    ''' </summary>
    ''' <returns>年号開始年</returns>
    ''' <remarks></remarks>
    Public Function GetEraStartYear() As Integer
        Return eraStartYear
    End Function
    ''' <summary>
    ''' 年号開始年設定
    ''' </summary>
    ''' <param name="eraStartYear">年号開始年</param>
    ''' <remarks></remarks>
    Public Sub SetEraStartYear(ByVal eraStartYear As Integer)
        ' Holds an era year, not a Western year. In modes that start from the target date it is
        ' the era year of that date, e.g. an era from 1989 with start year 1 and a target year of
        ' 1995 gives 7.
        Me.eraStartYear = eraStartYear
    End Sub
    ''' <summary>
    ''' 年号終了年取得
    ''' </summary>
    ''' <returns>年号終了年</returns>
    ''' <remarks></remarks>
    Public Function GetEraEndYear() As Integer
        Return eraEndYear
    End Function
    ''' <summary>
    ''' 年号終了年設定
    ''' </summary>
    ''' <param name="eraEndYear">年号終了年</param>
    ''' <remarks></remarks>
    Public Sub SetEraEndYear(ByVal eraEndYear As Integer)
        ' Also an era year: end year minus start year plus start era year, e.g. 2019 - 1989 + 1 =
        ' 31, or 99 when the file's end year is 9999. Some modes cap it at the current year.
        Me.eraEndYear = eraEndYear
    End Sub
    ''' <summary>
    ''' 年号開始月取得
    ''' </summary>
    ''' <returns>年号開始月</returns>
    ''' <remarks></remarks>
    Public Function GetEraStartMonth() As Integer
        Return eraStartMonth
    End Function
    ''' <summary>
    ''' 年号開始月設定
    ''' </summary>
    ''' <param name="eraStartMonth">年号開始月</param>
    ''' <remarks></remarks>
    Public Sub SetEraStartMonth(ByVal eraStartMonth As Integer)
        ' Month parsed from the "MM" part of a yyyyMMdd date, so it is 1 to 12 with the leading
        ' zero lost; 0 when never set.
        Me.eraStartMonth = eraStartMonth
    End Sub
    ''' <summary>
    ''' 年号終了月取得
    ''' </summary>
    ''' <returns>年号終了月</returns>
    ''' <remarks></remarks>
    Public Function GetEraEndMonth() As Integer
        Return eraEndMonth
    End Function
    ''' <summary>
    ''' 年号終了月設定
    ''' </summary>
    ''' <param name="eraEndMonth">年号終了月</param>
    ''' <remarks></remarks>
    Public Sub SetEraEndMonth(ByVal eraEndMonth As Integer)
        Me.eraEndMonth = eraEndMonth
    End Sub
    ''' <summary>
    ''' 年号開始日取得
    ''' </summary>
    ''' <returns>年号開始日</returns>
    ''' <remarks></remarks>
    Public Function GetEraStartDay() As Integer
        Return eraStartDay
    End Function
    ''' <summary>
    ''' 年号開始日設定
    ''' </summary>
    ''' <param name="eraStartDay">年号開始日</param>
    ''' <remarks></remarks>
    Public Sub SetEraStartDay(ByVal eraStartDay As Integer)
        ' Day parsed from the "dd" part of a yyyyMMdd date; 0 when never set.
        Me.eraStartDay = eraStartDay
    End Sub
    ''' <summary>
    ''' 年号終了日取得
    ''' </summary>
    ''' <returns>年号終了日</returns>
    ''' <remarks></remarks>
    Public Function GetEraEndDay() As Integer
        Return eraEndDay
    End Function
    ''' <summary>
    ''' 年号終了日設定
    ''' </summary>
    ''' <param name="eraEndDay">年号終了日</param>
    ''' <remarks></remarks>
    Public Sub SetEraEndDay(ByVal eraEndDay As Integer)
        Me.eraEndDay = eraEndDay
    End Sub
#End Region


End Class
