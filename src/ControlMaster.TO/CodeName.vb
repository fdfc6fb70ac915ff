''' <summary>
''' コード名称マスタ(T0COD01/T0COD02)のコードと名称を表すTOクラス.
''' </summary>
''' <remarks>
''' コード名称マスタDAOが1行ごとに生成し、CodeNameMasterがコード区分ごとのリストで保持します。
''' </remarks>
Public Class CodeName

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
