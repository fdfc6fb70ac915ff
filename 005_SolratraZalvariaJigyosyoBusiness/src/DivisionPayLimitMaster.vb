' Serves the division pay-limit master from the database through one shared instance.
' GetRecentDivisionPayLimits loads the recent list once, under a lock, and keeps it in a table
' under the key "recent". GetRecentStartMonth queries again on every call and caches nothing. Each
' query opens its own connection from ConnectionFactory and closes it in Finally. DAOException
' passes through unchanged; any other exception is logged and wrapped in a BusinessException built
' from message BSN001.
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.DAO


''' <summary>
''' 	区分支給限度額マスタを管理するクラス
''' </summary>
Public Class DivisionPayLimitMaster
    ''' <summary>キャッシュ用テーブル</summary>
    Private divisionPayLimitMap As Hashtable

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks>シングルトンパターンの為、外部クラスからはコンストラクタを呼び出せない</remarks>
    Private Sub New()
        divisionPayLimitMap = New Hashtable
    End Sub

    ''' <summary>
    ''' インスタンス返却メソッド
    ''' </summary>
    ''' <returns>DivisionPayLimitMasterクラスのインスタンス</returns>
    ''' <remarks>唯一のインスタンスを返却する</remarks>
    Public Shared Function GetInstance() As DivisionPayLimitMaster
        ' The instance comes from the shared field initializer, so every caller works on the same
        ' cache table.
        Return singleton
    End Function

    ''' <summary>
    ''' シングルトンインスタンス用変数
    ''' </summary>
    ''' <remarks>唯一のインスタンスを作成する</remarks>
    Private Shared singleton As New DivisionPayLimitMaster

    ''' <summary>
    ''' 直近の区分支給限度額マスタを取得
    ''' </summary>
    ''' <returns>区分支給限度額の一覧</returns>
    ''' <remarks>なし</remarks>
    Public Function GetRecentDivisionPayLimits() As IList
        Dim conn As IDbConnection

        ' Locking on the table makes the check and the load one step, so callers that arrive
        ' together on first use cause only one database query; the others wait and then find the
        ' entry.
        SyncLock divisionPayLimitMap
        If Not divisionPayLimitMap.ContainsKey("recent") Then

            conn = ConnectionFactory.GetOpenConnection()
            Try
                '対象年月以前で最新の履歴を取得
                Dim dao As IDivisionPayLimitMasterDAO = ControlMasterDAOFactory.GetDivisionPayLimitMasterDAO()
                Dim divisionPayLimits As IList = dao.FindRecentDivisionPayLimit(conn)

                ' The entry is added only after the DAO returns, so a failed load leaves no
                ' "recent" entry and the next call queries again.
                divisionPayLimitMap.Add("recent", divisionPayLimits)

            Catch dae As DAOException
                Throw dae
            Catch ex As Exception
                '全ての例外はシステムエラーへ
                LogUtil.WriteLog(ex)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End If
        End SyncLock

        ' The read is outside the lock; this holds because the shown code never removes the entry
        ' once added, and every caller receives the same cached list instance.
        Return DirectCast(divisionPayLimitMap("recent"), IList)
    End Function


    ''' <summary>
    ''' 直近の区分支給限度額マスタの適用開始年月日を取得
    ''' </summary>
    ''' <returns>区分支給限度額の適用開始年月日</returns>
    ''' <remarks>なし</remarks>
    Public Function GetRecentStartMonth() As IList
        Dim conn As IDbConnection

        ' Unlike the list above, start months are not cached, so each call costs a connection and
        ' a query.
        conn = ConnectionFactory.GetOpenConnection()
        Try
            '対象年月以前で最新の履歴を取得
            Dim dao As IDivisionPayLimitMasterDAO = ControlMasterDAOFactory.GetDivisionPayLimitMasterDAO()
            Dim startMonths As IList = dao.FindRecentStartMonth(conn)

            ' Assigning to the function name sets the return value, which is returned after
            ' Finally closes the connection.
            GetRecentStartMonth = startMonths

        Catch dae As DAOException
            Throw dae
        Catch ex As Exception
            '全ての例外はシステムエラーへ
            LogUtil.WriteLog(ex)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try
    End Function

End Class
