''' <summary>
''' MDB更新用SQL文のリストを表すTOクラス.
''' </summary>
''' <remarks>
''' 対象テーブルリストファイルが挙げるSQLファイルの文を、挙げられた順に保持します。
''' </remarks>
Public Class MDBUpdateSqlList

    ''' <summary>SQL文のリスト</summary>
    Private sqlList As IList = New ArrayList()

#Region "コンストラクタ"

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

#Region "取得メソッド"

    ''' <summary>
    ''' The internal list itself is returned, not a copy, so anything added through it also changes
    ''' GetSqlCount.
    ''' </summary>
    Public Function GetSqlList() As IList
        Return Me.sqlList
    End Function

    Public Function GetSqlCount() As Integer
        Return Me.sqlList.Count
    End Function

#End Region

#Region "設定メソッド"

    ''' <summary>
    ''' SQL文を末尾に追加する
    ''' </summary>
    ''' <param name="sqls">追加するSQL文のリスト</param>
    Public Sub AddSqls(ByVal sqls As IList)
        ' Entries are appended after the existing ones in the order given, duplicates included.
        ' Elements are stored as Object without any type check.
        For Each sql As Object In sqls
            Me.sqlList.Add(sql)
        Next
    End Sub

#End Region

End Class
