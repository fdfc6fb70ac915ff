''' <summary>
''' チェック情報クラス
''' </summary>
''' <remarks>チェック情報を管理する。
''' Singletonパターンのクラスです。</remarks>
Public Class CheckInfo

#Region " 定数定義 "

    ''' <summary> チェックステータス </summary>
    ''' <remarks>チェックの状態が格納されている</remarks>
    Private Const checkStatus As Boolean = True

#End Region

#Region " コンストラクタ "

    ''' <summary>
    ''' インスタンス
    ''' </summary>
    ''' <remarks>
    ''' チェック情報の唯一のインスタンスです。
    ''' </remarks>
    Private Shared info As New CheckInfo

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    ''' <remarks>
    ''' チェック情報のインスタンスを生成する
    ''' </remarks>
    Private Sub New()
        ' No state is set up here. The single instance exists only to be handed out by
        ' GetInstance.
        MyBase.New()
    End Sub

#End Region

#Region " インスタンスの取得処理 "

    '--------------------------------------------------------------------------------------------------------------
    ' インスタンスの取得処理
    '--------------------------------------------------------------------------------------------------------------
    Public Shared Function GetInstance() As CheckInfo

        ' The same instance is returned on every call. It holds no fields, so sharing it changes
        ' nothing between callers.
        Return info

    End Function

#End Region

#Region " チェックステータスの取得処理 "

    '--------------------------------------------------------------------------------------------------------------
    ' チェックステータスの取得処理
    '--------------------------------------------------------------------------------------------------------------
    Public Function GetcheckStatus() As Boolean

        ' This always returns True, because checkStatus is a compile-time constant and nothing in
        ' this class can change it.
        Return checkStatus

    End Function

#End Region

End Class
