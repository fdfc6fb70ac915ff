''' <summary>
''' 区分支給限度額マスタ(T0LMT01)の要介護状態区分ごとの支給限度単位数を表すTOクラス.
''' </summary>
''' <remarks>
''' 要介護状態区分と適用開始月はコンストラクタで、適用終了月と限度単位数は設定メソッドで渡します。
''' </remarks>
Public Class DivisionPayLimit

    ''' <summary>要介護状態区分コード</summary>
    Private needOfCareStateCode As String
    ''' <summary>適用開始月</summary>
    Private startMonth As String
    ''' <summary>適用終了月</summary>
    Private endMonth As String
    ''' <summary>区分支給限度単位数</summary>
    Private limitUnitage As Integer

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="needOfCareStateCode">要介護状態区分コード</param>
    ''' <param name="startMonth">適用開始月</param>
    Public Sub New(ByVal needOfCareStateCode As String, ByVal startMonth As String)
        ' Care state and start month are fixed here. Neither has a setter, so changing either one
        ' means creating a new instance.
        Me.needOfCareStateCode = needOfCareStateCode
        Me.startMonth = startMonth
    End Sub

#End Region

#Region "取得メソッド"

    Public Function GetNeedOfCareStateCode() As String
        Return Me.needOfCareStateCode
    End Function

    ''' <summary>
    ''' Returns 0 until SetLimitUnitage has been called, so a 0 can also mean the limit was never
    ''' set.
    ''' </summary>
    Public Function GetLimitUnitage() As Integer
        Return Me.limitUnitage
    End Function

#End Region

#Region "設定メソッド"

    ''' <summary>
    ''' The end month starts as Nothing and can be given only through this setter after
    ''' construction.
    ''' </summary>
    Public Sub SetEndMonth(ByVal endMonth As String)
        Me.endMonth = endMonth
    End Sub

    Public Sub SetLimitUnitage(ByVal limitUnitage As Integer)
        Me.limitUnitage = limitUnitage
    End Sub

#End Region

End Class
