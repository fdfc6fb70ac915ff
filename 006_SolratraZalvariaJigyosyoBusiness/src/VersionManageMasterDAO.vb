' Reads and updates rows of the T0VER01 table, keyed by the DB_OBJ_IDX and DB_OBJ_KBN columns,
' through one shared instance. Both finders build the same SELECT and bind the same two
' parameters. One runs on a plain connection, and the other runs inside the caller's transaction.
' Both throw EntityNotFoundException when no row matches, and they map OleDbException to
' DAOException. The update writes the version number, the version date and the data date inside
' the caller's transaction. Commit or rollback stays with the caller. Every statement uses
' positional ? placeholders, so the order in which parameters are added must follow the SQL text.
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO

''' <summary>
''' バージョン管理のマスタAccessクラス
''' </summary>
Public Class VersionManageMasterDAO
    Implements IVersionManageMasterDAO


    ''' <summary>
    ''' The only instance, built when the type is first used; it holds no per-call state, so all
    ''' callers can share it.
    ''' </summary>
    Private Shared singleton As VersionManageMasterDAO = New VersionManageMasterDAO()

    ''' <summary>
    ''' Returns the same shared instance on every call.
    ''' </summary>
    Public Shared Function GetInstance() As VersionManageMasterDAO
        Return singleton
    End Function

    ''' <summary>
    ''' Private, so GetInstance is the only way to obtain an instance.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' パラメータの主キーを条件としたバージョン管理マスタ情報を取得する
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="objectID">オブジェクトID</param>
    ''' <param name="objectType">オブジェクト区分</param>
    ''' <returns>バージョン情報</returns>
    ''' <remarks>該当するデータがない場合はエラー</remarks>
    Public Function FindByPrimaryKey(ByRef con As IDbConnection, _
                                 ByVal objectID As String, _
                                 ByVal objectType As String) _
                                 As Version _
                                 Implements IVersionManageMasterDAO.FindByPrimaryKey

        ' 検索SQL生成
        Dim sql As String = CreateFindByPrimaryKeySql()

        ' Only EntityNotFoundException and OleDbException are handled below. Any other exception
        ' reaches the caller as it is, without logging.
        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con

            ' パラメータの設定
            SetSelectParameters(command, objectID, objectType)

            ' 検索
            Dim version As Version = Nothing
            ' SingleResult expects one result set, and only the first row is read, so a second
            ' matching row would be ignored.
            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            ' False here means no row matched both key values.
            If dataReader.Read() Then
                ' 該当データあり
                version = New Version()
                ' The keys come from the arguments, not from the row, so the caller's strings come
                ' back exactly as passed; AssembleVersion instead reads them from the row.
                version.SetObjectID(objectID)
                version.SetObjectType(objectType)
                version.SetVersionNo(DBUtil.ToStr(dataReader("DB_VER_BAN")))
                version.SetVersionDate(DBUtil.ToStr(dataReader("DB_VER_YMD")).ToString())
                version.SetDataDate(DBUtil.ToStr(dataReader("DB_DAT_YMD")).ToString())
            Else
                ' 該当データなし
                dataReader.Close()
                ' The reader is closed before throwing so the connection is not left with an open
                ' reader; the message text comes from resource key DAO010.
                Throw New EntityNotFoundException(ErrorMessageResource.GetInstance().GetMessage("DAO010"))
            End If
            dataReader.Close()

            Return version

        Catch ex As EntityNotFoundException
            ' データなしExceptionは伝播
            LogUtil.WriteLog(ex, "オブジェクトID:" & objectID & ", オブジェクト区分:" & objectType)
            ' The error is logged with both key values and rethrown as it is, so callers can tell
            ' a missing row apart from a database failure, which becomes DAOException.
            Throw ex
        Catch oexp As OleDb.OleDbException
            ' SQL例外
            LogUtil.WriteLog(oexp, sql, New String() {objectID, objectType})

            ' Exceptionの変換
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oexp)
        End Try

    End Function

    ''' <summary>
    ''' パラメータの主キーを条件としたバージョン管理マスタ情報を取得する(DBロック取得)
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="objectID">オブジェクトID</param>
    ''' <param name="objectType">オブジェクト区分</param>
    ''' <returns>バージョン情報</returns>
    ''' <remarks>該当するデータがない場合はエラー</remarks>
    Public Function FindByPrimaryKeyForUpdate(ByRef tx As IDbTransaction, _
                                              ByVal objectID As String, _
                                              ByVal objectType As String) _
                                              As Version _
                                              Implements IVersionManageMasterDAO.FindByPrimaryKeyForUpdate

        ' 検索SQL生成
        Dim sql As String = CreateFindByPrimaryKeySql()

        ' Same error mapping as FindByPrimaryKey: no row gives EntityNotFoundException, and an
        ' OleDbException is logged with the SQL and both keys, then wrapped in DAOException
        ' (DAO002).
        Try
            ' The command uses the transaction's own connection, and setting Transaction enlists
            ' it; a command on a connection with a pending local transaction must carry that
            ' transaction.
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = sql
            command.Transaction = tx

            ' パラメータの設定
            SetSelectParameters(command, objectID, objectType)

            ' 検索
            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)

            ' データの取得
            If dataReader.Read() Then
                ' 該当データあり
                Dim version As Version = AssembleVersion(dataReader)
                ' The DTO is fully built from the reader before Close, because columns can't be
                ' read after the reader is closed.
                dataReader.Close()
                Return version
            Else
                ' 該当データなし
                dataReader.Close()
                ' A missing row is an error here as well, so callers never receive Nothing.
                Throw New EntityNotFoundException(ErrorMessageResource.GetInstance().GetMessage("DAO010"))
            End If

        Catch ex As EntityNotFoundException
            ' データなしExceptionは伝播
            LogUtil.WriteLog(ex, "オブジェクトID:" & objectID & ", オブジェクト区分:" & objectType)
            ' The error is logged with both keys and passed to the caller unchanged.
            Throw ex
        Catch oexp As OleDb.OleDbException
            ' SQL例外
            LogUtil.WriteLog(oexp, sql, New String() {objectID, objectType})

            ' Exceptionの変換
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oexp)
        End Try
    End Function

    ''' <summary>
    ''' バージョン管理マスタを更新する
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="version">バージョン管理情報</param>
    Public Sub UpdateVersionManage(ByRef tx As IDbTransaction, _
                                   ByVal version As Version) _
                                   Implements IVersionManageMasterDAO.UpdateVersionManage

        ' 更新SQL生成
        Dim sql As String = CreateUpdateVersionManageSql()

        ' Runs inside the caller's transaction and commits nothing itself. An OleDbException is
        ' logged with the Version object and wrapped in DAOException (DAO002).
        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = sql
            ' The affected-row count from ExecuteNonQuery is not checked, so if no row matches the
            ' keys nothing changes and no error is raised.
            command.Transaction = tx

            ' パラメータの設定
            SetUpdateParameters(command, version)

            ' 更新
            command.ExecuteNonQuery()

        Catch oexp As OleDb.OleDbException
            ' SQL例外
            LogUtil.WriteLog(oexp, sql, version)

            ' Exceptionの変換
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oexp)
        End Try
    End Sub


    ''' <summary>
    ''' バージョン管理マスタを主キーで取得するSQLを生成する
    ''' </summary>
    ''' <returns>SQL</returns>
    Private Function CreateFindByPrimaryKeySql() As String
        ' The first ? takes objectID and the second takes objectType, matching the order used in
        ' SetSelectParameters.
        Dim sql As New StringBuilder()
        ' SELECT * returns every column, and callers then read the columns they need by name.
        sql.Append("SELECT * FROM T0VER01 ")
        sql.Append("WHERE DB_OBJ_IDX = ? ")
        sql.Append("AND DB_OBJ_KBN = ? ")
        Return sql.ToString()
    End Function

    ''' <summary>
    ''' バージョン管理マスタを更新するSQLを生成する
    ''' </summary>
    ''' <returns>SQL</returns>
    Private Function CreateUpdateVersionManageSql() As String
        Dim sql As New StringBuilder()
        ' Placeholder order: DB_VER_BAN, DB_VER_YMD and DB_DAT_YMD in the SET clause, then
        ' DB_OBJ_IDX and DB_OBJ_KBN in the WHERE clause.
        sql.Append("UPDATE T0VER01 ")
        sql.Append("SET DB_VER_BAN = ?, DB_VER_YMD = ?, DB_DAT_YMD = ? ")
        sql.Append("WHERE DB_OBJ_IDX = ? AND DB_OBJ_KBN = ?")
        Return sql.ToString()
    End Function

    ''' <summary>
    ''' バージョン管理マスタ一覧取得パラメータを設定する
    ''' </summary>
    ''' <param name="command">データベースコマンド</param>
    ''' <param name="objectID">オブジェクトID</param>
    ''' <param name="objectType">オブジェクト区分</param>
    Private Sub SetSelectParameters(ByRef command As IDbCommand, ByVal objectID As String, ByVal objectType As String)
        ' OleDb binds ? placeholders by position, not by name, so the parameter names here have no
        ' effect; only the order of the Add calls decides which value fills which placeholder.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_OBJ_IDX", objectID))
        command.Parameters.Add(New OleDb.OleDbParameter("OD_OBJ_KBN", objectType))
    End Sub

    ''' <summary>
    ''' バージョン管理マスタ更新パラメータを設定する
    ''' </summary>
    ''' <param name="command">データベースコマンド</param>
    ''' <param name="version">バージョン管理情報</param>
    Private Sub SetUpdateParameters(ByRef command As IDbCommand, ByVal version As Version)

        ' Added in placeholder order, three SET values and then two WHERE keys. For example, a
        ' Version with key values A and B fills the fourth and fifth ? with A and B.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_VER_BAN", _
                                                         DBUtil.ToObj(version.GetVersionNo())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_VER_YMD", _
                                                        DBUtil.ToObj(version.GetVersionDate())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_DAT_YMD", _
                                                        DBUtil.ToObj(version.GetDataDate())))
        ' The key values are passed as they are, without DBUtil.ToObj, unlike the three value
        ' columns above.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_OBJ_IDX", _
                                                        version.GetObjectID()))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_OBJ_KBN", _
                                                        version.GetObjectType()))
    End Sub

    ''' <summary>
    ''' データリーダーからバージョン管理マスタのDTOを作成する
    ''' </summary>
    ''' <param name="dataReader">データリーダー</param>
    ''' <returns>バージョン管理マスタ</returns>
    Private Function AssembleVersion(ByRef dataReader As IDataReader) As Version
        Dim version As New Version()

        ' CStr is safe to apply directly to the key columns, because a row matched by "= ?" on
        ' these columns can't hold NULL in them.
        version.SetObjectID(CStr(dataReader("DB_OBJ_IDX")))
        version.SetObjectType(CStr(dataReader("DB_OBJ_KBN")))
        ' The non-key columns go through DBUtil.ToStr, the same conversion FindByPrimaryKey uses,
        ' so both finders fill these fields alike.
        version.SetVersionNo(DBUtil.ToStr(dataReader("DB_VER_BAN")))
        version.SetVersionDate(DBUtil.ToStr(dataReader("DB_VER_YMD")).ToString())
        version.SetDataDate(DBUtil.ToStr(dataReader("DB_DAT_YMD")).ToString())

        Return version
    End Function
End Class
