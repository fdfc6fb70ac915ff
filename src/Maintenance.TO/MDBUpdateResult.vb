''' <summary>
''' MDB更新結果を表すTOクラス.
''' </summary>
''' <remarks>
''' MaintenanceManagerが1つだけ持ち、更新のたびにInitializeで初期化します。
''' MDBUpdateDAOが完了したSQL数を加算します。
''' </remarks>
Public Class MDBUpdateResult

    ''' <summary>更新状態</summary>
    Private updateState As MDBUpdateState = MDBUpdateState.UPDATE_NO
    ''' <summary>実行するSQL数</summary>
    Private executableSqlCount As Integer = 0
    ''' <summary>完了したSQL数</summary>
    Private completeSqlCount As Integer = 0
    ''' <summary>更新中に発生した例外</summary>
    Private updateException As Exception = Nothing

#Region "コンストラクタ"

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

#Region "初期化"

    ''' <summary>
    ''' 更新結果を初期状態に戻す
    ''' </summary>
    Public Sub Initialize()
        ' These are the same values the field initializers give, so an instance reused for a new
        ' update starts exactly like a new one. This includes clearing an exception left over from
        ' a previous run.
        Me.updateState = MDBUpdateState.UPDATE_NO
        Me.executableSqlCount = 0
        Me.completeSqlCount = 0
        Me.updateException = Nothing
    End Sub

#End Region

#Region "取得メソッド"

    Public Function GetUpdateState() As MDBUpdateState
        Return Me.updateState
    End Function

    Public Function GetExecutableSqlCount() As Integer
        Return Me.executableSqlCount
    End Function

    Public Function GetCompleteSqlCount() As Integer
        Return Me.completeSqlCount
    End Function

#End Region

#Region "設定メソッド"

    Public Sub SetUpdateState(ByVal updateState As MDBUpdateState)
        Me.updateState = updateState
    End Sub

    Public Sub SetExecutableSqlCount(ByVal executableSqlCount As Integer)
        Me.executableSqlCount = executableSqlCount
    End Sub

    ''' <summary>
    ''' The value replaces the stored count rather than adding to it. Nothing here checks it against
    ''' the executable count.
    ''' </summary>
    Public Sub SetCompleteSqlCount(ByVal completeSqlCount As Integer)
        Me.completeSqlCount = completeSqlCount
    End Sub

    ''' <summary>
    ''' Passing Nothing clears the stored exception, as Initialize does.
    ''' </summary>
    Public Sub SetException(ByVal updateException As Exception)
        Me.updateException = updateException
    End Sub

#End Region

End Class
