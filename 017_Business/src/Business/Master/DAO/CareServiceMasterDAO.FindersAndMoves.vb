' Provides data access for a service master: lookups on an open connection that turn result rows
' into CareService objects, counts, flags or lists, and writes that run inside a caller-supplied
' transaction to copy, delete, reload and mark master tables. Each method gets its SQL text from a
' builder method and binds values with a matching Set...Parameters helper, so the placeholders a
' builder emits and the values its setter binds must agree in number and order. An OleDbException
' is turned into a DAOException carrying message EKD002, and most methods first log the failing
' SQL. FindCareServiceMasterTry fills a DataSet with tables named TTMST01, TTMST02 and TTMST05,
' and MoveMasterInfoFromTry reads those same names to insert the rows into T1MST01, T1MST02 and
' T1MST05, so the two must be kept in step.
Imports System.Data.OleDb
Imports System.Collections.Generic
Imports Business.Master.TO
Imports Business.ControlMaster.TO
Imports DAO
Imports Util.Logger
Imports Util.Resource

Namespace Business.Master.DAO

    Partial Public Class CareServiceMasterDAO
        Implements ICareServiceMasterDAO

        ''' <summary>
        ''' IDbConnection型を入力とし、該当する日常生活費を検索して、
        ''' ArrayList 型で返す
        ''' </summary>
        ''' <param name="con">IDbConnection型</param>
        ''' <param name="serviceKindCode">サービス種類</param>
        ''' <param name="startDate">適用開始年月日</param>
        ''' <returns>ArrayList( CareService )</returns>
        Public Function FindFoodResidentCosts(ByRef con As IDbConnection _
                                                , ByVal serviceKindCode As String _
                                                , ByVal startDate As String) As IList _
                            Implements ICareServiceMasterDAO.FindFoodResidentCosts

            ' The SQL is built before the Try block so that the catch can still write the
            ' statement text to the log.
            Dim sql As String = CreateFindFoodResidentCostsSql()

            Try
                ' The Using block disposes the command whether the query finishes or throws.
                Using cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                'サービス種類コードが「2A」「2B」の場合は
                '「27」「28」に変更して取得
                If serviceKindCode.Equals("2A") Then
                    serviceKindCode = "27"
                ElseIf serviceKindCode.Equals("2B") Then
                    serviceKindCode = "28"
                End If

                ' Binds the possibly rewritten code together with the start date.
                SetFindFoodResidentCostsParameters(cmd, serviceKindCode, startDate)

                ' When no rows match, the result is an empty list rather than Nothing.
                Dim result As IList = New ArrayList()
                Dim careService As CareService
                Using dr As IDataReader = cmd.ExecuteReader()
                Do While dr.Read()
                    careService = AssembleCareService(dr)
                    result.Add(careService)
                Loop
                End Using

                ' The result is returned through the function name, so it is only set when the
                ' query succeeds.
                FindFoodResidentCosts = result
                End Using

            Catch e As OleDbException
                ' The log entry carries both search values next to the SQL so that the failing
                ' lookup can be reproduced.
                LogUtil.WriteLog(e, sql, "サービス種類コード:" & serviceKindCode & ", 適用開始年月日:" & startDate)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタから入力された条件に一致する
        ''' 該当のサービスを1件検索します。
        ''' </summary>
        ''' <param name="con">コネクション情報</param>
        ''' <returns>サービス</returns>
        Public Function FindCareSupportService(ByRef con As System.Data.IDbConnection, _
                ByVal conditionCommand As ISearchConditionCommand) As CareService _
            Implements ICareServiceMasterDAO.FindCareSupportService

            Try
                ' CommandText is never assigned in this method, so the condition command has to
                ' supply the SQL text as well as its parameters. The catch logs the SQL through
                ' the same object's GetSql.
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.Connection = con

                conditionCommand.SetSQLCommandParameter(cmd)

                Dim service As CareService = Nothing
                Dim dr As IDataReader = cmd.ExecuteReader()
                ' Every row overwrites the previous one, so when several rows match, the last row
                ' read is returned.
                Do While dr.Read()
                    service = AssembleCareService(dr)
                Loop
                dr.Close()

                ' Zero rows leave service as Nothing, and that case becomes an
                ' EntityNotFoundException with message EKD004 instead of a Nothing return.
                If service Is Nothing Then
                    'レコードが存在していない場合、エラー
                    Throw New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD004").GetMessage())
                End If

                Return service

            Catch enfe As EntityNotFoundException
                LogUtil.WriteLog(enfe, conditionCommand)
                Throw enfe
            Catch e As OleDbException
                LogUtil.WriteLog(e, conditionCommand.GetSql(), conditionCommand)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' IDbConnection型を入力とし、該当する家事援助マスタを検索して、
        ''' true/falseで返す
        ''' </summary>
        ''' <param name="con">IDbConnection型</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="ServiceItemCode">サービスコード</param>
        ''' <param name="startDate">適用開始年月日</param>
        ''' <returns>bool</returns>
        Public Function GetKaSanService(ByRef con As IDbConnection, _
                                        ByVal serviceKindCode As String, _
                                        ByVal ServiceItemCode As String, _
                                        ByVal startDate As String) As Boolean Implements ICareServiceMasterDAO.GetKaSanService

            ' The returned flag is inverted relative to the search: any matching row gives False,
            ' and no match gives True. For example, if the lookup for a given kind code, item code
            ' and start date returns one row, the method returns False.
            Dim sql As String = GetKaSanServiceSql()


            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                ' Uses the same parameter setter as GetKaSanGenSanService, so both SQL builders
                ' must declare the same four placeholders in the same order.
                SetKaSanServiceParameters(cmd, serviceKindCode, ServiceItemCode, startDate)

                Dim result As Boolean
                Dim dr As IDataReader = cmd.ExecuteReader()
                If dr.Read() Then
                    result = False
                Else
                    result = True
                End If
                dr.Close()

                Return result


            Catch e As OleDbException
                LogUtil.WriteLog(e, sql)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try


        End Function

        ''' <summary>
        ''' Runs GetKaSanGenSanServiceSql with the same four values as GetKaSanService and maps a
        ''' row through AssembleKsaSanGenSanKaHi. The result is Nothing when nothing matches, and
        ''' when several rows match it is the last row read.
        ''' </summary>
        Public Function GetKaSanGenSanService(ByRef con As IDbConnection, _
                                        ByVal serviceKindCode As String, _
                                        ByVal ServiceItemCode As String, _
                                        ByVal startDate As String) As KaSanGenSanKaHi Implements ICareServiceMasterDAO.GetKaSanGenSanService

            Dim sql As String = GetKaSanGenSanServiceSql()


            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                SetKaSanServiceParameters(cmd, serviceKindCode, ServiceItemCode, startDate)

                Dim dr As IDataReader = cmd.ExecuteReader()

                Dim result As KaSanGenSanKaHi = Nothing
                ' Each row replaces the previous result, so only the final row survives.
                While (dr.Read())
                    result = AssembleKsaSanGenSanKaHi(dr)
                End While
                dr.Close()

                Return result


            Catch e As OleDbException
                LogUtil.WriteLog(e, sql)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try


        End Function

        ''' <summary>
        ''' IDbConnection型を入力とし、該当するサービスコード分類を検索して、
        ''' 件数を返す
        ''' </summary>
        ''' <param name="con">IDbConnection型</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="ServiceItemCode">サービスコード</param>
        ''' <returns>件数</returns>
        Public Function GetKaigoKansenTokureiService(ByRef con As IDbConnection, _
                                        ByVal serviceKindCode As String, _
                                        ByVal ServiceItemCode As String) As Integer Implements ICareServiceMasterDAO.GetKaigoKansenTokureiService

            ' The query is read as a count: the first column of the row is taken as an Int32. When
            ' no rows come back, the method returns 0.
            Dim sql As String = GetKaigoKansenTokureiServiceSql()


            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                ' Binds only the kind code and item code; unlike the KaSan lookups, this one takes
                ' no start date.
                SetKaigoKansenTokureiServiceParameters(cmd, serviceKindCode, ServiceItemCode)

                Dim dr As IDataReader = cmd.ExecuteReader()

                Dim cnt As Integer = 0
                While (dr.Read())
                    ' If the query returns more than one row, the value from the last row is
                    ' returned.
                    cnt = dr.GetInt32(0)

                End While
                dr.Close()

                Return cnt

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' 併用可能情報の管理マスタ移行処理
        ''' </summary>
        ''' <param name="tx">ベースシステムのトランザクション情報</param>
        ''' <param name="flg">0:正規マスタを控えマスタに移行　1:控えマスタを正規マスタに移行</param>
        Public Sub MoveMasterInfo(ByRef tx As IDbTransaction, ByVal flg As Integer) Implements ICareServiceMasterDAO.MoveMasterInfo

            ' 実行するSQL文
            Dim sql As String = String.Empty

            'データの移し替え
            Dim sqlList As IList = Nothing
            ' Per the parameter's documentation, 0 selects statements that copy the regular master
            ' into the backup master, and 1 selects the reverse. Only these two values choose a
            ' statement list; any other value leaves sqlList as Nothing.
            If (flg = 0) Then
                sqlList = CreateMoveSeikiMasterIntoHikaeSql1()
            ElseIf (flg = 1) Then
                sqlList = CreateMoveHikaeMasterIntoSeikiSql()
            End If


            Try
                ' A single command is reused for every statement and is enlisted in the caller's
                ' transaction, so all statements commit or roll back with that transaction.
                Dim db As IDbCommand = tx.Connection.CreateCommand()
                db.Transaction = tx
                db.Connection = tx.Connection

                ' The loop variable is the outer sql variable, so when a statement fails the catch
                ' logs exactly the statement that failed. Statements run in list order.
                For Each sql In sqlList
                    db.CommandText = sql
                    db.ExecuteNonQuery()
                Next

                db.Dispose()

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Sub

        ''' <summary>
        ''' 併用可能情報の管理マスタ移行処理
        '''   ※ DB追従処理
        ''' </summary>
        ''' <param name="tx">ベースシステムのトランザクション情報</param>
        ''' <param name="dataSet">DataSetオブジェクト</param>
        Public Sub MoveMasterInfoFromTry(ByRef tx As IDbTransaction, ByRef dataSet As DataSet) Implements ICareServiceMasterDAO.MoveMasterInfoFromTry


            ' Each insert is built from the column count of its source DataTable, so the number of
            ' placeholders matches the number of values that SetInsertMasterInfoFromTryParameters
            ' binds from each row. The three tables are processed in order 01, 02, 05. A failure
            ' stops the remaining tables, and the rows already inserted stay in the caller's
            ' transaction until it commits or rolls back.
            Try
                ' SQL文作成

                Dim sql As String = CreateInsertMasterSql("T1MST01", dataSet.Tables("TTMST01").Columns.Count)
                ' If a table name is missing from the DataSet, Tables returns Nothing and reading
                ' Columns fails with a NullReferenceException, which is not an OleDbException.
                Dim sql2 As String = CreateInsertMasterSql("T1MST02", dataSet.Tables("TTMST02").Columns.Count)
                Dim sql3 As String = CreateInsertMasterSql("T1MST05", dataSet.Tables("TTMST05").Columns.Count)
                Dim db As IDbCommand

                Try
                    Dim currentRecordCount As DataTable = dataSet.Tables("TTMST01")

                    ' currentRecordCount holds the TTMST01 DataTable itself; each of its rows
                    ' becomes one insert.
                    For Each currentRecord As DataRow In currentRecordCount.Rows
                        ' Each row gets a new command that is enlisted in the transaction and
                        ' disposed by the Using block after the insert.
                        db = tx.Connection.CreateCommand()
                        Using db
                        db.Transaction = tx
                        db.CommandText = sql

                        ' Passes the table with the row so the setter can walk the table's columns
                        ' and bind that row's values in column order.
                        SetInsertMasterInfoFromTryParameters(db, currentRecordCount, currentRecord)
                        db.ExecuteNonQuery()
                        End Using
                    Next
                Catch e As OleDbException
                    ' Logs the TTMST01 insert statement; the next two blocks log their own
                    ' statements in the same way.
                    LogUtil.WriteLog(e, sql)
                    Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
                End Try

                ' Fills T1MST02 from TTMST02 in the same way as the first block.
                Try
                    Dim currentRecordCount2 As DataTable = dataSet.Tables("TTMST02")

                    For Each currentRecord2 As DataRow In currentRecordCount2.Rows
                        db = tx.Connection.CreateCommand()
                        Using db
                        db.Transaction = tx
                        db.CommandText = sql2

                        SetInsertMasterInfoFromTryParameters(db, currentRecordCount2, currentRecord2)
                        db.ExecuteNonQuery()
                        End Using
                    Next
                Catch e As OleDbException
                    LogUtil.WriteLog(e, sql2)
                    Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
                End Try

                ' Fills T1MST05 from TTMST05 in the same way.
                Try
                    Dim currentRecordCount3 As DataTable = dataSet.Tables("TTMST05")

                    For Each currentRecord3 As DataRow In currentRecordCount3.Rows
                        db = tx.Connection.CreateCommand()
                        Using db
                        db.Transaction = tx
                        db.CommandText = sql3

                        SetInsertMasterInfoFromTryParameters(db, currentRecordCount3, currentRecord3)
                        db.ExecuteNonQuery()
                        End Using
                    Next
                Catch e As OleDbException
                    LogUtil.WriteLog(e, sql3)
                    Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
                End Try

            Catch e As OleDbException
                ' The inner blocks already turn insert failures into DAOException, so this handler
                ' only wraps an OleDbException raised outside them, and it does not log.
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Sub


        ''' <summary>
        ''' 併用可能情報の正規マスタ削除処理
        '''   ※ DB追従処理
        ''' </summary>
        ''' <param name="tx">ベースシステムのトランザクション情報</param>
        Public Sub DeleteMasterInfo(ByRef tx As IDbTransaction) Implements ICareServiceMasterDAO.DeleteMasterInfo

            ' Runs the statements from CreateDeleteSeikiMasterSql in list order on one command
            ' enlisted in the caller's transaction. Unlike MoveMasterInfo, a failure is wrapped
            ' without being logged.
            Dim sql As String = String.Empty
            Dim sqlList As IList = Nothing

            Try
                sqlList = CreateDeleteSeikiMasterSql()
                Dim db As IDbCommand = tx.Connection.CreateCommand()
                db.Transaction = tx
                db.Connection = tx.Connection

                For Each sql In sqlList
                    db.CommandText = sql
                    db.ExecuteNonQuery()
                Next

                db.Dispose()

            Catch e As OleDbException
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Sub

        ''' <summary>
        ''' 併用可能情報の控えマスタ削除処理
        '''   ※ DB追従処理
        ''' </summary>
        ''' <param name="tx">ベースシステムのトランザクション情報</param>
        Public Sub DeleteHikaeMasterInfo(ByRef tx As IDbTransaction) Implements ICareServiceMasterDAO.DeleteHikaeMasterInfo

            Dim sql As String = String.Empty
            Dim sqlList As IList = Nothing

            Try
                ' Runs the statements from CreateDeleteHikaeMasterSql in the same way, against the
                ' backup master rather than the regular master.
                sqlList = CreateDeleteHikaeMasterSql()
                Dim db As IDbCommand = tx.Connection.CreateCommand()
                db.Transaction = tx
                db.Connection = tx.Connection

                For Each sql In sqlList
                    db.CommandText = sql
                    db.ExecuteNonQuery()
                Next

                db.Dispose()

            Catch e As OleDbException
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Sub

        ''' <summary>
        ''' 併用可能情報のマスタ使用状態を更新をするDAO
        ''' </summary>
        ''' <param name="tx">現行システムのトランザクション情報</param>
        ''' <param name="code">対象のコード（組合せ対象コード）</param>
        ''' <param name="importFlag"></param>
        ''' <param name="masterUseStatusTry"></param>
        Public Sub UpdateMasterUseStatusInfo(ByRef tx As IDbTransaction, ByVal code As String, Optional importFlag As Boolean = True, Optional masterUseStatusTry As MasterUseStatus = Nothing) Implements ICareServiceMasterDAO.UpdateMasterUseStatusInfo

            '実行するSQL文
            Dim sql As String = Nothing
            ' importFlag chooses both the SQL and the parameter setter: True, the default, updates
            ' the existing status row using only code, while False inserts a new row using code
            ' and masterUseStatusTry. The two choices must keep using the same flag so that the
            ' statement and its parameters agree.
            If importFlag Then
                sql = CreateUpdateRyoJyotaiCode() ' M_RYO_JYOTAI_COD変更するSQL作成
            Else
                sql = CreateInsertRyoJyotaiCode() ' M_RYO_JYOTAI_COD追加SQL作成
            End If

            Try
                ' The command comes from the transaction's connection, so only the transaction
                ' itself needs to be assigned.
                Dim ps As IDbCommand = tx.Connection.CreateCommand()
                ps.CommandText = sql
                ps.Transaction = tx

                If importFlag Then
                    SetUpdateMasterUseInfoParameters(ps, code)
                Else
                    ' masterUseStatusTry defaults to Nothing and is read only on this insert path,
                    ' so callers that pass False must also supply it.
                    SetInsertMasterUseInfoParameters(ps, code, masterUseStatusTry)
                End If

                ps.ExecuteNonQuery() '実行
                ps.Dispose()

            Catch e As OleDbException
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Sub

        ''' <summary>
        ''' Both flag values run the same CreateUpdateTtkTsdYmd statement. 0 binds the two dates
        ''' taken from masterUseStatus, and 1 binds empty strings in their place. Any other value
        ''' binds no parameters before the statement runs.
        ''' </summary>
        Public Sub UpdateMasterUseStatusInfo2(ByRef tx As IDbTransaction, ByVal flg As Integer, ByRef masterUseStatus As MasterUseStatus) Implements ICareServiceMasterDAO.UpdateMasterUseStatusInfo2
            '実行するSQL文
            Dim sql As String = String.Empty

            Try
                Dim ps As IDbCommand = tx.Connection.CreateCommand()
                sql = CreateUpdateTtkTsdYmd()
                ps.CommandText = sql
                ps.Transaction = tx

                If (flg = 0) Then
                    ' masterUseStatus is only read on this branch, so with flg 1 its contents are
                    ' not used.
                    SetUpdateMasterUseInfoParameters2(ps, masterUseStatus.GetTtkYmd(), masterUseStatus.GetTsdYmd())
                ElseIf (flg = 1) Then
                    ps.CommandText = sql
                    SetUpdateMasterUseInfoParameters2(ps, String.Empty, String.Empty)
                End If

                ps.ExecuteNonQuery() '実行
                ps.Dispose()

            Catch e As OleDbException
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Sub

        ''' <summary>
        ''' サービスマスタからすべてのデータを取得する
        ''' </summary>
        ''' <param name="con">IDbConnection型</param>
        Public Function FindCareServiceMasterTry(ByRef con As IDbConnection) As DataSet Implements ICareServiceMasterDAO.FindCareServiceMasterTry

            'サービス単位マスタ（成年後見費用）情報取得 START
            Dim sql As String = CreateFindCareServiceMasterTrySql() 'サービスマスタから成年後見費用を検索するsql
            ' Three selects each fill one table of a single DataSet, named TTMST01, TTMST02 and
            ' TTMST05; MoveMasterInfoFromTry looks these tables up by the same names.
            Dim sql2 As String = CreateFindMedicalCaresMasterTrySql()
            Dim sql3 As String = CreateFindEnterpriseServiceMasterTrySql()
            'サービス単位マスタ（成年後見費用）情報取得 END

            Dim masterDS As New DataSet

            ' =================サービス単位マスタ（成年後見費用）情報取得（テーブル名：TTMST01） 開始 =================
            ' ---------- SQL実行用のコマンドを作成 ----------
            Dim ad As OleDbDataAdapter

            Try
                ' データアダプタの作成（Selectコマンドのみセット）
                ad = New OleDbDataAdapter(sql, CType(con, OleDbConnection))
                'CommandBuilderによるDataAdapterのInsert,Update,Deleteコマンド作成
                Dim cb As New OleDbCommandBuilder(ad)
                ' ---------- SQL実行 ----------
                'DataSetにテーブル名TTMST01でロード
                ad.Fill(masterDS, "TTMST01")

                ' The adapter variable is reused by the next two blocks, so each adapter is
                ' disposed before it is replaced.
                ad.Dispose()

            Catch e As OleDbException
                ' Each of the three loads logs its own SQL, so the log shows which table failed to
                ' load.
                LogUtil.WriteLog(e, sql)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
            ' =================サービス単位マスタ（成年後見費用）情報取得（テーブル名：TTMST01） 終了 =================

            ' =================医療ケアマスタ介護医療院情報取得（テーブル名：TTMST02） 開始 =================
            ' ---------- SQL実行用のコマンドを作成 ----------

            Try
                'データアダプタの作成（Selectコマンドのみセット）
                ad = New OleDbDataAdapter(sql2, CType(con, OleDbConnection))
                'CommandBuilderによるDataAdapterのInsert,Update,Deleteコマンド作成
                Dim cb As New OleDbCommandBuilder(ad)
                ' ---------- SQL実行 ----------
                'DataSetにテーブル名TTMST02でロード
                ad.Fill(masterDS, "TTMST02")

                ad.Dispose()
            Catch e As OleDbException
                LogUtil.WriteLog(e, sql2)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try

            ' =================医療ケアマスタ介護医療院情報取得（テーブル名：TTMST02） 終了 =================

            ' =================事業所住所集計マスタ（テーブル名：TTMST05） 開始 =================
            ' ---------- SQL実行用のコマンドを作成 ----------

            Try
                'データアダプタの作成（Selectコマンドのみセット）
                ad = New OleDbDataAdapter(sql3, CType(con, OleDbConnection))
                'CommandBuilderによるDataAdapterのInsert,Update,Deleteコマンド作成
                Dim cb3 As New OleDbCommandBuilder(ad)
                ' ---------- SQL実行 ----------
                'DataSetにテーブル名TTMST05でロード
                ad.Fill(masterDS, "TTMST05")

                ' Once all three loads succeed, the DataSet holds the rows of all three tables.
                ad.Dispose()
            Catch e As OleDbException
                LogUtil.WriteLog(e, sql3)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
            ' =================事業所住所集計マスタ（テーブル名：TTMST05） 終了 =================

            Return masterDS

        End Function

        ''' <summary>
        ''' サービスマスタの使用区分を更新する
        ''' </summary>
        ''' <param name="tx">現行システムのトランザクション</param>
        ''' <param name="msttnuKbn">使用区分</param>
        Private Sub UpdateServiceMasterMsttnuKbn(ByRef tx As IDbTransaction, ByVal msttnuKbn As String) Implements ICareServiceMasterDAO.UpdateServiceMasterMsttnuKbn

            ' Although the method is Private, it implements an interface member, so callers reach
            ' it through ICareServiceMasterDAO.
            Try
                Dim sql As String = String.Empty
                sql = CreateUpdateMsttnuKbn()
                Dim db As IDbCommand = tx.Connection.CreateCommand()
                db.Transaction = tx
                db.CommandText = sql

                ' OleDb matches parameters by position rather than by name, so this single value
                ' must line up with the only placeholder in CreateUpdateMsttnuKbn's SQL.
                db.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", msttnuKbn))

                db.ExecuteNonQuery()

                db.Dispose()

            Catch e As OleDbException
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Sub

        ''' <summary>
        ''' サービスごとのサービスリストを返す
        ''' </summary>
        ''' <param name="con">コネクション情報</param>
        ''' <returns>サービスリスト</returns>
        Public Function FindCareServiceInfos(ByRef con As System.Data.IDbConnection, _
                    ByVal searchCondition As ServiceMasterOptionSearchCondition, ByVal serviceYmm As String, ByVal input As Boolean) As IList _
            Implements ICareServiceMasterDAO.FindCareServiceInfos

            ' The SQL text depends on searchCondition, and the setter receives the same condition,
            ' so the values it binds must match the placeholders that the builder emitted for that
            ' condition.
            Dim sql As String = CreateFindCareServiceInfosSql(searchCondition)

            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                ' serviceYmm and input are bound here only, so the builder must reserve
                ' placeholders for them.
                SetFindCareServiceInfosParameters(cmd, searchCondition, serviceYmm, input)

                ' When no rows match, the result is an empty list.
                Dim result As IList = New ArrayList()
                Dim careService As CareService = Nothing
                Dim dr As IDataReader = cmd.ExecuteReader()
                Do While dr.Read()
                    careService = AssembleCareService(dr)
                    result.Add(careService)
                Loop
                dr.Close()
                cmd.Dispose()

                Return result

            Catch e As OleDbException
                ' Only the condition's service kind code is logged with the SQL.
                LogUtil.WriteLog(e, sql, "サービス種類コード:" & searchCondition.GetServiceKindCode())
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' IDbConnection型を入力とし、該当するサービス種類コード、サービスコードを検索して、
        ''' CareService 型で返す
        ''' </summary>
        ''' <param name="con">IDbConnection型</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービスコード</param>
        ''' <returns>CareService</returns>
        Public Function FindCareServiceForServiceKind(ByRef con As IDbConnection _
                                                , ByVal serviceKindCode As String _
                                                , ByVal serviceItemCode As String _
                                                , ByVal input As Boolean _
                                                , Optional ByVal invoiceSevenMode As Boolean = False) As CareService _
                            Implements ICareServiceMasterDAO.FindCareServiceForServiceKind

            ' invoiceSevenMode swaps in the support-service SQL but keeps the same parameter
            ' setter, so both statements must take the same three values in the same order.
            Dim sql As String = CreateFindCareServiceForServiceKindSql()

            If invoiceSevenMode Then
                sql = CreateFindSupportCareServiceForServiceKindSql()
            End If

            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                SetFindCareServiceForServiceKindParameters(cmd, serviceKindCode, serviceItemCode, input)

                Dim careService As CareService = Nothing
                Dim dr As IDataReader = cmd.ExecuteReader()
                ' Exit Do stops after the first row, so the first match is returned. This differs
                ' from FindCareSupportService, which keeps the last match. When nothing matches,
                ' the method returns Nothing.
                Do While dr.Read()
                    careService = AssembleCareService(dr)
                    Exit Do
                Loop
                dr.Close()
                cmd.Dispose()

                FindCareServiceForServiceKind = careService

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, "サービス種類コード:" & serviceKindCode)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' IDbConnection型を入力とし、該当する既存のサービス種類コード、サービスコードを検索して、
        ''' ArrayList 型で返す
        ''' </summary>
        ''' <param name="con">IDbConnection型</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービスコード</param>
        ''' <returns>ArrayList( CareService )</returns>
        Public Function FindExistingCareServiceForServiceKind(ByRef con As IDbConnection _
                                                , ByVal serviceKindCode As String _
                                                , ByVal serviceItemCode As String _
                                                , ByVal input As Boolean _
                                                , Optional ByVal invoiceSevenMode As Boolean = False) As IList _
                            Implements ICareServiceMasterDAO.FindExistingCareServiceForServiceKind

            ' This is the list form of FindCareServiceForServiceKind. With invoiceSevenMode it
            ' runs the same support-service SQL, but it returns every matching row instead of the
            ' first one.
            Dim sql As String = CreateFindExistingCareServiceSql()

            If invoiceSevenMode Then
                sql = CreateFindSupportCareServiceForServiceKindSql()
            End If

            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                SetFindCareServiceForServiceKindParameters(cmd, serviceKindCode, serviceItemCode, input)

                Dim result As IList = New ArrayList()
                Dim careService As CareService = Nothing
                Dim dr As IDataReader = cmd.ExecuteReader()
                Do While dr.Read()
                    careService = AssembleCareService(dr)
                    result.Add(careService)
                Loop
                dr.Close()
                cmd.Dispose()

                FindExistingCareServiceForServiceKind = result

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, "サービス種類コード:" & serviceKindCode)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' IDbConnection型を入力とし、該当の見本のサービスを検索して、
        ''' ArrayList 型で返す
        ''' </summary>
        ''' <param name="con">IDbConnection型</param>
        ''' <param name="careServiceInfo"></param>
        ''' <returns>ArrayList( CareService )</returns>
        Public Function FindSampleServiceByKaigoKansenTokurei(ByRef con As IDbConnection _
                                                , ByVal careServiceInfo As CareService _
                                                ) As IList _
                            Implements ICareServiceMasterDAO.FindSampleServiceByKaigoKansenTokurei

            ' The SQL builder takes the service kind code of careServiceInfo, and the setter binds
            ' from the same object, so both depend on the same input.
            Dim sql As String = CreateFindSampleServiceByKaigoKansenSql(careServiceInfo.GetServiceKindCode())

            Dim result As IList = New ArrayList()

            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                SetFindSampleServiceByKaigoKansenParameters(cmd, careServiceInfo)

                Dim careService As CareService = Nothing
                Dim dr As IDataReader = cmd.ExecuteReader()
                Do While dr.Read()
                    ' Rows are mapped with AssembleSampleServices rather than AssembleCareService,
                    ' so this query's columns follow that mapper.
                    careService = AssembleSampleServices(dr)
                    result.Add(careService)
                Loop
                dr.Close()
                cmd.Dispose()

                FindSampleServiceByKaigoKansenTokurei = result

            Catch e As OleDbException
                ' The log receives the result list as filled so far, which can be partly filled
                ' when the reader fails mid-loop.
                LogUtil.WriteLog(e, sql, result)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' IDbConnection型を入力とし、見本のサービスのCOD_YMDを検索して、
        ''' ArrayList 型で返す
        ''' </summary>
        ''' <param name="con">IDbConnection型</param>
        ''' <returns>ArrayList</returns>
        Public Function FindSampleService(ByRef con As IDbConnection _
                                                ) As IList _
                            Implements ICareServiceMasterDAO.FindSampleService

            ' Takes no parameters and returns the raw COD_YMD value of each row as read, without
            ' converting it to a CareService.
            Dim sql As String = CreateFindSampleServiceSql()

            Dim result As IList = New ArrayList()

            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                Dim dr As IDataReader = cmd.ExecuteReader()
                Do While dr.Read()

                    ' Values are added exactly as the reader returns them, so a null column is
                    ' added as DBNull.Value.
                    result.Add(dr.Item("COD_YMD"))
                Loop
                dr.Close()
                cmd.Dispose()

                FindSampleService = result

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, result)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' 処遇改善加算区分に該当する見本のサービスを1件検索する
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="careServiceInfo"></param>
        ''' <returns></returns>
        Public Function FindSampleServiceBySyoguksnKbn(ByRef con As IDbConnection _
                    , ByVal careServiceInfo As CareService _
                    ) As CareService _
            Implements ICareServiceMasterDAO.FindSampleServiceBySyoguksnKbn

            Dim sql As String = CreateFindSampleServiceBySyoguksnKbnSql()

            ' Starting from a new CareService means that, when no row matches, the caller gets an
            ' empty object rather than Nothing.
            Dim careService As New CareService()

            Try

                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                SetFindSampleServiceBySyoguksnKbnParameters(cmd, careServiceInfo)

                Dim dr As IDataReader = cmd.ExecuteReader()
                ' Only the first row is read; any further matches are ignored.
                If dr.Read() Then
                    careService = AssembleSampleSyoguKsnService(dr)
                End If
                dr.Close()
                cmd.Dispose()

                FindSampleServiceBySyoguksnKbn = careService

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, careService)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' IDbConnection型を入力とし、該当するサービスを検索して、
        ''' ArrayList 型で返す
        ''' </summary>
        ''' <param name="con">IDbConnection型</param>
        ''' <returns>ArrayList( String )</returns>
        Public Function FindCareServicesForSyoguksnAll(ByRef con As IDbConnection _
                    ) As IList _
            Implements ICareServiceMasterDAO.FindCareServicesForSyoguksnAll

            ' Takes no parameters; each row is turned into a String by AssembleSyoguKsnServiceAll,
            ' so the list holds strings rather than CareService objects.
            Dim sql As String = CreateFindCareServicesByServiceKindSqlForSyoguksnAll()

            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                Dim result As IList = New ArrayList()
                Dim careService As String
                Dim dr As IDataReader = cmd.ExecuteReader()

                Do While dr.Read()
                    careService = AssembleSyoguKsnServiceAll(dr)
                    result.Add(careService)
                Loop

                dr.Close()

                FindCareServicesForSyoguksnAll = result

            Catch e As OleDbException
                ' No search values exist to log here, so a fixed text goes with the SQL.
                LogUtil.WriteLog(e, sql, "エラー発生")
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

    End Class

End Namespace
