''' <summary>
''' バージョン管理マスタ(T0VER01)の1行を表すTOクラス.
''' </summary>
''' <remarks>
''' オブジェクトIDとオブジェクト区分が主キーです。
''' </remarks>
Public Class Version

    ''' <summary>オブジェクトID</summary>
    Private objectID As String
    ''' <summary>オブジェクト区分</summary>
    Private objectType As String
    ''' <summary>バージョン番号</summary>
    Private versionNo As String
    ''' <summary>バージョン日付</summary>
    Private versionDate As String
    ''' <summary>データ日付</summary>
    Private dataDate As String

#Region "コンストラクタ"

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

#Region "取得メソッド"

    ''' <summary>
    ''' The object ID and the object type together form the key, so matching a row needs both.
    ''' </summary>
    Public Function GetObjectID() As String
        Return Me.objectID
    End Function

    Public Function GetObjectType() As String
        Return Me.objectType
    End Function

    ''' <summary>
    ''' The version number and both dates are plain strings, and this class never parses or compares
    ''' them.
    ''' </summary>
    Public Function GetVersionNo() As String
        Return Me.versionNo
    End Function

    Public Function GetVersionDate() As String
        Return Me.versionDate
    End Function

    Public Function GetDataDate() As String
        Return Me.dataDate
    End Function

#End Region

#Region "設定メソッド"

    ''' <summary>
    ''' Only the default constructor exists, so every field is Nothing until its setter runs.
    ''' Setters store values without checks.
    ''' </summary>
    Public Sub SetObjectID(ByVal objectID As String)
        Me.objectID = objectID
    End Sub

    Public Sub SetObjectType(ByVal objectType As String)
        Me.objectType = objectType
    End Sub

    Public Sub SetVersionNo(ByVal versionNo As String)
        Me.versionNo = versionNo
    End Sub

    Public Sub SetVersionDate(ByVal versionDate As String)
        Me.versionDate = versionDate
    End Sub

    Public Sub SetDataDate(ByVal dataDate As String)
        Me.dataDate = dataDate
    End Sub

#End Region

End Class
