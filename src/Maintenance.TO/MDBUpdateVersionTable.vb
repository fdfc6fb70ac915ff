''' <summary>
''' MDB更新で差し替えるテーブルのバージョン情報を表すTOクラス.
''' </summary>
''' <remarks>
''' 対象テーブルリストファイルの update-version 要素(table-name, table-version)1件分です。
''' </remarks>
Public Class MDBUpdateVersionTable

    ''' <summary>テーブル名(頭2桁が区分)</summary>
    Private tableName As String
    ''' <summary>テーブルバージョン</summary>
    Private tableVersion As String

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="tableName">テーブル名</param>
    ''' <param name="tableVersion">テーブルバージョン</param>
    Public Sub New(ByVal tableName As String, ByVal tableVersion As String)
        Me.tableName = tableName
        Me.tableVersion = tableVersion
    End Sub

#End Region

End Class
