''' <summary>
''' 種類支給限度額マスタ(T0LMT02)のサービス種類・要介護状態区分ごとの支給限度単位数を表すTOクラス.
''' </summary>
''' <remarks>
''' サービス種類・要介護状態区分・適用開始月はコンストラクタで、適用終了月と限度単位数は設定メソッドで渡します。
''' </remarks>
Public Class ExternalServiceKindPayLimit

    ''' <summary>サービス種類コード</summary>
    Private serviceKindCode As String
    ''' <summary>要介護状態区分コード</summary>
    Private careStateCode As String
    ''' <summary>適用開始月</summary>
    Private startMonth As String
    ''' <summary>適用終了月</summary>
    Private endMonth As String
    ''' <summary>種類支給限度単位数</summary>
    Private limitUnitage As Integer

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="careStateCode">要介護状態区分コード</param>
    ''' <param name="startMonth">適用開始月</param>
    Public Sub New(ByVal serviceKindCode As String, ByVal careStateCode As String, ByVal startMonth As String)
        ' Service kind, care state and start month are set only here. None of them has a setter,
        ' so they cannot change after construction.
        Me.serviceKindCode = serviceKindCode
        Me.careStateCode = careStateCode
        Me.startMonth = startMonth
    End Sub

#End Region

#Region "取得メソッド"

    Public Function GetServiceKindCode() As String
        Return Me.serviceKindCode
    End Function

    Public Function GetCareStateCode() As String
        Return Me.careStateCode
    End Function

    Public Function GetStartMonth() As String
        Return Me.startMonth
    End Function

    ''' <summary>
    ''' Returns Nothing until SetEndMonth has been called.
    ''' </summary>
    Public Function GetEndMonth() As String
        Return Me.endMonth
    End Function

    ''' <summary>
    ''' Returns 0 until SetLimitUnitage has been called, so a 0 here cannot be told apart from a
    ''' limit that was never set.
    ''' </summary>
    Public Function GetLimitUnitage() As Integer
        Return Me.limitUnitage
    End Function

#End Region

#Region "設定メソッド"

    ''' <summary>
    ''' Neither setter checks its value, either against the start month or for the range of the unit
    ''' count.
    ''' </summary>
    Public Sub SetEndMonth(ByVal endMonth As String)
        Me.endMonth = endMonth
    End Sub

    Public Sub SetLimitUnitage(ByVal limitUnitage As Integer)
        Me.limitUnitage = limitUnitage
    End Sub

#End Region

End Class
