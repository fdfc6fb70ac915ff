''' <summary>
''' Holds six string values for one era record: its ID, name, alpha value, start date, end date and
''' start year. Each value sits behind a Get and Set method pair. Every field starts as an empty
''' string, and the setters store whatever they receive without checking or converting it. Dates and
''' years therefore stay in whatever text form the caller supplies. No method reads one field from
''' another, so the values can be set in any order.
''' </summary>
Public Class EraNameData
    '================================================================================
    '　メンバー変数を宣言する
    '================================================================================
    Private dateId As String = String.Empty
    Private eraName As String = String.Empty
    Private eraAlpha As String = String.Empty
    ''' <summary>
    ''' The start and end dates are plain strings; nothing here parses them or checks that the start
    ''' comes before the end.
    ''' </summary>
    Private startDate As String = String.Empty
    Private endDate As String = String.Empty
    ''' <summary>
    ''' Kept apart from startDate; the two are never compared or derived from each other here.
    ''' </summary>
    Private startYear As String = String.Empty
    '================================================================================
    '　メンバー関数を宣言する
    '================================================================================
    '********************************************************************************
    '　メンバー関数（ゲッター・セッター）
    '********************************************************************************
    '--------------------------------------------------------------------------------
    '　日付IDを取得する
    '--------------------------------------------------------------------------------
    Public Function GetDateId() As String
        Return Me.dateId
    End Function
    '--------------------------------------------------------------------------------
    '　日付IDを設定する
    '--------------------------------------------------------------------------------
    Public Sub SetDateId(ByVal dateId As String)
        ' The value is assigned as given, so passing Nothing replaces the empty-string default and
        ' GetDateId then returns Nothing.
        Me.dateId = dateId
    End Sub
    '--------------------------------------------------------------------------------
    '　年号名称を取得する
    '--------------------------------------------------------------------------------
    Public Function GetEraName() As String
        Return Me.eraName
    End Function
    '--------------------------------------------------------------------------------
    '　年号名称を設定する
    '--------------------------------------------------------------------------------
    Public Sub SetEraName(ByVal eraName As String)
        ' Me. tells the field apart from the parameter of the same name; every setter below uses
        ' the same pattern.
        Me.eraName = eraName
    End Sub
    '--------------------------------------------------------------------------------
    '　年号数値を取得する
    '--------------------------------------------------------------------------------
    Public Function GetEraAlpha() As String
        Return Me.eraAlpha
    End Function
    '--------------------------------------------------------------------------------
    '　年号数値を設定する
    '--------------------------------------------------------------------------------
    Public Sub SetEraAlpha(ByVal eraAlpha As String)
        Me.eraAlpha = eraAlpha
    End Sub
    '--------------------------------------------------------------------------------
    '　年号開始日を取得する
    '--------------------------------------------------------------------------------
    Public Function GetStartDate() As String
        Return Me.startDate
    End Function
    '--------------------------------------------------------------------------------
    '　年号開始日を設定する
    '--------------------------------------------------------------------------------
    Public Sub SetStartDate(ByVal startDate As String)
        Me.startDate = startDate
    End Sub
    '--------------------------------------------------------------------------------
    '　年号終了日を取得する
    '--------------------------------------------------------------------------------
    Public Function GetEndDate() As String
        Return Me.endDate
    End Function
    '--------------------------------------------------------------------------------
    '　年号終了日を設定する
    '--------------------------------------------------------------------------------
    Public Sub SetEndDate(ByVal endDate As String)
        Me.endDate = endDate
    End Sub
    '--------------------------------------------------------------------------------
    '　年号開始年月日を取得する
    '--------------------------------------------------------------------------------
    Public Function GetStartYear() As String
        Return Me.startYear
    End Function
    '--------------------------------------------------------------------------------
    '　年号開始年月日を設定する
    '--------------------------------------------------------------------------------
    Public Sub SetStartYear(ByVal startYear As String)
        Me.startYear = startYear
    End Sub


End Class
