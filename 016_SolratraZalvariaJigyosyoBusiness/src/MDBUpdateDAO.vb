' Runs batches of SQL against the Access database through OleDb, reads version rows, and moves
' staged rows from the T9MST tables into the T1MST tables. A single shared instance is handed out
' by GetInstance. The class keeps no other state, so each call builds its own command from the
' connection or transaction it is given. UpdateMDB and UpdateMDBForTry issue every statement under
' the caller's transaction and leave commit or rollback to the caller, while FindVersionTable runs
' on a bare connection. Private Create methods supply the SQL text and the Set Parameters methods
' bind values by position, so each pair must agree on placeholder order.
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Maintenance.TO

'-------------------------------------------------------------------------------
' 「MDB更新処理」用のDAOクラスです。<br>
' 
' @version $Revision: 1.0 $
'-------------------------------------------------------------------------------
Public Class MDBUpdateDAO
    ''' <summary>
    ''' Created when the type is first used; the private constructor on the next line keeps callers
    ''' from creating other instances.
    ''' </summary>
    Private Shared singleton As MDBUpdateDAO = New MDBUpdateDAO
    Private Sub New()
    End Sub

    '-------------------------------------------------------------------------------
    ' インスタンスを取得する<br>
    '
    ' @return インスタンス
    '-------------------------------------------------------------------------------
    Public Shared Function GetInstance() As MDBUpdateDAO
        Return singleton
    End Function

    '-------------------------------------------------------------------------------
    ' MDBを更新する<br>
    '
    ' @param tx トランザクションオブジェクト
    ' @param sqls MDB更新用SQLリスト
    ' @param result 更新結果TO
    ' @throws DAOException DAOで例外が発生した場合
    '-------------------------------------------------------------------------------
    Public Sub UpdateMDB(ByVal tx As System.Data.IDbTransaction, _
                         ByVal sqls As IList, _
                         ByVal result As MDBUpdateResult)
        ' Declared outside the Try so the outer handler can log whichever statement was running
        ' when a failure escaped.
        Dim currentSQL As String = String.Empty
        Try
            ' One command is reused for every statement, and it is bound to tx because OleDb
            ' rejects a command on a connection with a pending transaction unless the command
            ' carries that transaction.
            Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand
            command.Transaction = tx
            command.Connection = tx.Connection
            ' Each element goes through CStr, so sqls must hold strings or values convertible to
            ' them; an empty list runs nothing and leaves the completed count unchanged.
            For Each sqlObj As Object In sqls
                currentSQL = CStr(sqlObj)
                command.CommandText = currentSQL
                ' An OleDbException with the one error code tested below is swallowed and the
                ' statement still counts as completed, so the batch goes on. Any other code
                ' becomes a DAOException, which the outer handler does not take because it only
                ' catches OleDbException, so it propagates straight to the caller without going
                ' through LogUtil.
                Try
                    ' MDB更新SQLの発行
                    command.ExecuteNonQuery()

                Catch e As System.Data.OleDb.OleDbException
                    ' 既に対象のデータが存在していた場合はスキップする
                    If e.ErrorCode <> -2147467259 Then
                        Throw New DAOException("MDB更新SQLの実行時にエラーが発生しました。", e)
                    End If
                End Try

                ' 更新結果TOに完了したSQL数をインクリメントする
                result.SetCompleteSqlCount(result.GetCompleteSqlCount + 1)
            Next
            ' Reached once every statement has run or been skipped, so result ends at its earlier
            ' count plus the list length; for example, three statements on a result already at 2
            ' leave it at 5.
            command.Dispose()
        Catch ex As System.Data.OleDb.OleDbException
            ' Logs the statement that was executing when the error escaped, then wraps it for the
            ' caller.
            LogUtil.WriteLog(ex, currentSQL, Nothing)
            Throw New Jigyosyo.DAO.DAOException("MDB更新SQLの実行時にエラーが発生しました。", ex)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' "Version" テーブルを対象オブジェクトIDと対象オブジェクトタイプのキーから取得します。
    '
    ' @param con         コネクションオブジェクト。
    ' @param objectID    対象オブジェクトID。
    ' @param objectType  対象オブジェクトタイプ。
    ' @return 取得した "Version" TOインスタンス。
    ' @see Version
    '------------------------------------------------------------------------------
    Public Function FindVersionTable(ByVal con As System.Data.IDbConnection, _
                                     ByVal objectID As String, _
                                     ByVal objectType As String) As Version
        ' Built outside the Try so the handler can log the query text together with the key
        ' values.
        Dim sql As String = CreateFindVersionTableSql()
        Try
            Dim command As System.Data.IDbCommand = con.CreateCommand

            command.CommandText = sql
            command.Connection = con

            ' The two values fill the two WHERE placeholders by position, object ID first and
            ' object type second.
            SetFindVersionTableParameters(command, objectID, objectType)

            Dim dataReader As System.Data.IDataReader
            Dim versionData As Version = Nothing

            ' SingleResult tells the provider that only one result set is expected, and only the
            ' first matching row is read below.
            dataReader = command.ExecuteReader(System.Data.CommandBehavior.SingleResult)
            Try

            ' When no row matches, versionData stays Nothing and that is what the caller receives.
            If dataReader.Read Then

                versionData = New Version

                ' ID and type are taken from the arguments rather than read back from the row; the
                ' other three fields pass through DBUtil.ToStr before being stored.
                versionData.SetObjectID(objectID)
                versionData.SetObjectType(objectType)
                versionData.SetVersionNo(DBUtil.ToStr(dataReader("DB_VER_BAN")))
                versionData.SetVersionDate(DBUtil.ToStr(dataReader("DB_VER_YMD")).ToString)
                versionData.SetDataDate(DBUtil.ToStr(dataReader("DB_DAT_YMD")).ToString)

            End If

            Finally
                ' Closing in Finally releases the reader and the command even if a column read
                ' throws, which leaves the connection free for its next command.
                dataReader.Close()
                command.Dispose()
            End Try
            Return versionData

        Catch e As System.Data.OleDb.OleDbException
            LogUtil.WriteLog(e, sql, New String() {objectID, objectType})
            ' The caller gets the DAO002 resource message, with the OleDb error kept as the inner
            ' exception.
            Throw New DAOException(Resource.ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
        End Try

    End Function

    '-------------------------------------------------------------------------------
    ' テンポラリテーブル更新処理を行う<br>
    '
    ' @param tx トランザクションオブジェクト
    ' @param con コネクションオブジェクト
    ' @return 移行したレコード数
    ' @throws DAOException DAOで例外が発生した場合
    '-------------------------------------------------------------------------------
    Public Function UpdateMDBForTry(ByVal tx As System.Data.IDbTransaction, _
                                    ByVal con As System.Data.IDbConnection) As Integer
        Dim currentSQL As String = String.Empty
        Dim deleteSeikiTableSqls As IList = New ArrayList
        Dim deleteHikaeTableSqls As IList = New ArrayList
        Dim moveHikaeToSeikiSqls As IList = New ArrayList

        ' Step order matters. The T1MST tables are pruned first, the staged T9MST rows are
        ' appended to them, and the staged tables are emptied. Only after that are T9KNR01 and
        ' T1MST04 updated. Every statement is issued under tx.
        Try
            ''''''''''''''''''''''''''''''''''''''''''''''
            ' 正規データテーブルの削除
            deleteSeikiTableSqls = CreateDeleteSeikiTableSql()
            ''''''''''''''''''''''''''''''''''''''''''''''

            moveHikaeToSeikiSqls = CreateMoveHikaeToSeikiTableSql()

            ' One command serves every step, and it carries no parameters until the T9KNR01
            ' update.
            Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand
            command.Transaction = tx
            command.Connection = tx.Connection

            For Each sqlObj As Object In deleteSeikiTableSqls
                currentSQL = CStr(sqlObj)
                command.CommandText = currentSQL
                command.ExecuteNonQuery()
            Next

            Dim cnt As Integer = 0
            ' The return value is the sum of rows inserted by the three INSERT SELECT statements;
            ' for example, 10 rows from T9MST01, 3 from T9MST05 and 5 from T9MST02 give 18.
            For Each sqlObj As Object In moveHikaeToSeikiSqls
                currentSQL = CStr(sqlObj)
                command.CommandText = currentSQL
                cnt += command.ExecuteNonQuery()
            Next

            Dim masterVersionData As Version
            ' ６－２．引き当てテーブル(T9MST01、T9MST02、T9MST05)を削除する
            '--------------------------------------------------------------------------------------------------
            deleteHikaeTableSqls = CreateDeleteHikaeTableSql()
            ' Runs after the copy, so the staged rows are already in the T1MST tables when they
            ' are removed here.
            For Each sqlObj As Object In deleteHikaeTableSqls
                currentSQL = CStr(sqlObj)
                command.CommandText = currentSQL
                command.ExecuteNonQuery()
            Next

            ' [7] マスタバージョン管理マスタの物件コード「MST01」のレコードを取得する
            '--------------------------------------------------------------------------------------------------
            Dim versionDAO As IVersionManageMasterDAO = _
            ControlMasterDAOFactory.GetVersionManageMasterDAO
            ' Reads the version-management record keyed MST01 and T1 within the same transaction;
            ' a record is expected, since GetDataDate is called on it directly.
            masterVersionData = versionDAO.FindByPrimaryKeyForUpdate _
                (tx, "MST01", "T1")

            Dim msttnu_kbn As String = String.Empty
            ' A non-empty data date gives status "1", and an empty or missing one gives "0".
            If Not String.IsNullOrEmpty(masterVersionData.GetDataDate) Then
                msttnu_kbn = "1"
            Else
                msttnu_kbn = "0"
            End If
            currentSQL = CreateUpdateMasterUseStatusTable()
            command.CommandText = currentSQL
            ' The statement has no WHERE clause, so every T9KNR01 row gets this status and empty
            ' strings in both date columns. The parameter collection is still empty at this point
            ' because the earlier steps added none.
            SetUpdateMasterUseStatusParameters(command, msttnu_kbn, String.Empty, String.Empty)
            command.ExecuteNonQuery()

            ''''''''''''''''''''''''''''''''''''
            ' [8]　マスタ付属マスタ(T1MST04)の更新
            currentSQL = CreateUpdateMsttnuKbn()
            command.CommandText = currentSQL
            ' Clearing removes the three T9KNR01 parameters, which would otherwise stay on the
            ' command ahead of the single new one.
            command.Parameters.Clear()

            ' T1MST04 receives the opposite flag: status "1" writes "0" to every T1MST04 row, and
            ' status "0" writes "1".
            If "1".Equals(msttnu_kbn) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_MSTTNU_KBN", "0"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_MSTTNU_KBN", "1"))
            End If
            command.ExecuteNonQuery()

            command.Dispose()
            Return cnt
        Catch ex As System.Data.OleDb.OleDbException
            LogUtil.WriteLog(ex, currentSQL, Nothing)
            Throw New DAOException(Resource.ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
        End Try
    End Function

    '-------------------------------------------------------------------------------
    ' "Version" テーブルを対象オブジェクトIDと対象オブジェクトタイプのキーから取得するＳＱＬを作成します。
    '
    ' @return 作成したＳＱＬ。
    '------------------------------------------------------------------------------
    Private Function CreateFindVersionTableSql() As String
        Dim buffer As StringBuilder = New StringBuilder

        buffer.Append("SELECT * FROM T0VER01 ")
        buffer.Append("WHERE DB_OBJ_IDX = ? ")
        buffer.Append("AND DB_OBJ_KBN = ? ")

        Return buffer.ToString
    End Function

    '-------------------------------------------------------------------------------
    ' "Version" テーブルを対象オブジェクトIDと対象オブジェクトタイプのキーから取得するＳＱＬにバインドする
    ' パラメータを設定する。
    '
    ' @param command     コマンドオブジェクト。
    ' @param objectID    対象オブジェクトID。
    ' @param objectType  対象オブジェクトタイプ。
    '------------------------------------------------------------------------------
    Private Sub SetFindVersionTableParameters(ByRef command As System.Data.IDbCommand, _
                                              ByVal objectID As String, _
                                              ByVal objectType As String)
        ' OleDb binds question-mark placeholders by order and not by parameter name, so the order
        ' of these Add calls is what must match the SQL from CreateFindVersionTableSql.
        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_OBJ_IDX", objectID))
        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("OD_OBJ_KBN", objectType))
    End Sub

    '-------------------------------------------------------------------------------
    ' テーブル(T9KNR01)を更新する更新ＳＱＬへバインドする
    ' パラメータを設定する。
    '
    ' @param command      コマンドオブジェクト。
    ' @param ryoJyotatCd  利用状態コード。
    ' @param ttkYmd       DB_TTK_YMDの値。
    ' @param tsdYmd       DB_TSD_YMDの値。
    '------------------------------------------------------------------------------
    Private Sub SetUpdateMasterUseStatusParameters(ByRef command As System.Data.IDbCommand, _
                                                   ByVal ryoJyotatCd As String, _
                                                   ByVal ttkYmd As String, _
                                                   ByVal tsdYmd As String)
        ' Added in the order status code, DB_TTK_YMD, DB_TSD_YMD, matching the SET list in
        ' CreateUpdateMasterUseStatusTable.
        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_RYO_JYOTAI_CD", ryoJyotatCd))
        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TTK_YMD", ttkYmd))
        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TSD_YMD", tsdYmd))
    End Sub

    '-------------------------------------------------------------------------------
    ' 物件マスタテーブル(T1MST01)以降から
    ' <Br>・T1MST01
    ' <Br>・T1MST05
    ' <Br>・T1MST02
    ' </Br>
    ' の各テーブル内のデータを正規データテーブルとパック費用パターン保持テーブルのレコードを削除するSQLを作成する<br>
    '
    ' @return 削除SQL文字列リスト
    '-------------------------------------------------------------------------------
    Private Function CreateDeleteSeikiTableSql() As IList
        Dim sql As String
        ' T1MST01 is rebuilt rather than deleted from. Rows whose DB_SVSSYU_COD is '59' or '81'
        ' are copied to T1MST01TEMP, T1MST01 is dropped, and it is recreated from that copy. The
        ' primary key is then added again, because SELECT INTO copies data without the key, and
        ' finally the temporary table is dropped. These statements work only in this order.
        Dim resultList As ArrayList = New ArrayList
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        sql = "SELECT * INTO T1MST01TEMP FROM T1MST01 WHERE DB_SVSSYU_COD = '59' OR DB_SVSSYU_COD = '81'"
        resultList.Add(sql)
        sql = "DROP TABLE T1MST01"
        resultList.Add(sql)
        sql = "SELECT * INTO T1MST01 FROM T1MST01TEMP"
        resultList.Add(sql)
        sql = "ALTER TABLE T1MST01 ADD PRIMARY KEY (DB_SVSSYU_COD,DB_SVSKMK_COD,DB_TKYSTA_YMD,DB_MSTTNU_KBN)"
        resultList.Add(sql)
        sql = "DROP TABLE T1MST01TEMP"
        resultList.Add(sql)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        sql = "DELETE FROM T1MST05 WHERE DB_PWI_BAN = '000000'"
        ' Only T1MST05 rows whose DB_PWI_BAN is '000000' are removed, while the next statement
        ' empties T1MST02 entirely.
        resultList.Add(sql)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        sql = "DELETE FROM T1MST02"
        resultList.Add(sql)
        Return resultList
    End Function

    ''' <summary>
    ''' Builds unfiltered deletes that empty T9MST01, T9MST02 and T9MST05; UpdateMDBForTry runs them
    ''' only after those rows have been copied into the T1MST tables.
    ''' </summary>
    Private Function CreateDeleteHikaeTableSql() As IList
        Dim sql As String
        Dim resultList As ArrayList = New ArrayList
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' 引当てデータテーブル(T9MST01)
        sql = "DELETE FROM T9MST01 "
        resultList.Add(sql)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' 引き当てテーブル(T9MST02)
        sql = "DELETE FROM T9MST02 "
        resultList.Add(sql)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' 引き当てテーブル(T9MST05)
        sql = "DELETE FROM T9MST05"
        resultList.Add(sql)
        Return resultList
    End Function

    '-------------------------------------------------------------------------------
    ' 引き当てテーブル(T9MST01、T9MST05、T9MST02)のデータを
    ' 正規テーブル(T1MST01、T1MST05、T1MST02)に
    ' 移行するSQLを作成する<br>
    '
    ' @return 追加SQL文字リスト
    '-------------------------------------------------------------------------------
    Private Function CreateMoveHikaeToSeikiTableSql() As IList
        ' Each INSERT uses SELECT * with no column list, so each staging table must have a column
        ' layout compatible with its T1MST counterpart.
        Dim sql As String
        Dim resultList As ArrayList = New ArrayList

        ' 引き当てデータテーブル(T9MST01)
        sql = " INSERT INTO T1MST01 SELECT * FROM T9MST01 "
        resultList.Add(sql)

        ' 引き当てテーブル(T9MST05)
        sql = " INSERT INTO T1MST05 SELECT * FROM T9MST05 "
        resultList.Add(sql)

        ' 引き当てテーブル(T9MST02)
        sql = " INSERT INTO T1MST02 SELECT * FROM T9MST02 "
        resultList.Add(sql)

        Return resultList
    End Function

    '-------------------------------------------------------------------------------
    ' テーブル(T9KNR01)の
    ' 利用状態コード、DB_TTK_YMD、DB_TSD_YMDを更新するSQLを生成する
    '
    ' @return SQL文字列
    '-------------------------------------------------------------------------------
    Private Function CreateUpdateMasterUseStatusTable() As String
        Dim sql As StringBuilder = New StringBuilder
        sql.Append("UPDATE T9KNR01 ")
        sql.Append("  SET DB_RYO_JYOTAI_CD = ?, ")
        sql.Append("      DB_TTK_YMD = ?, ")
        sql.Append("      DB_TSD_YMD = ? ")
        Return sql.ToString
    End Function

    '-------------------------------------------------------------------------------
    ' テーブル(T1MST04)の物件利用中フラグ(DB_MSTTNU_KBN)フラグを更新するSQL文字列を作成する。<Br>
    '
    ' @return SQL文字列
    '-------------------------------------------------------------------------------
    Private Function CreateUpdateMsttnuKbn() As String
        Dim sql As StringBuilder = New StringBuilder
        ' Also unfiltered, so every T1MST04 row receives the single value that UpdateMDBForTry
        ' binds.
        sql.Append(" UPDATE T1MST04 ")
        sql.Append(" SET DB_MSTTNU_KBN = ? ")
        Return sql.ToString
    End Function

End Class
