''' <summary>
''' 人員配置区分のコードと名称を表すTOクラス.
''' </summary>
''' <remarks>
''' ServiceCodeSearchTypeMaster.GetAllocationTypesがサービスコード検索区分から生成します。
''' </remarks>
Public Class AllocationType

    ''' <summary>コード</summary>
    Private code As String
    ''' <summary>名称</summary>
    Private name As String

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="code">コード</param>
    ''' <param name="name">名称</param>
    Public Sub New(ByVal code As String, ByVal name As String)
        Me.code = code
        Me.name = name
    End Sub

#End Region

#Region "取得メソッド"

    Public Function GetCode() As String
        Return Me.code
    End Function

    Public Function GetName() As String
        Return Me.name
    End Function

#End Region

End Class
