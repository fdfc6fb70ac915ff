' Reads and writes the service master tables through OLE DB: T1MST01 with its companion T1MST04,
' plus T1MST02, T1MST05, the T9MST and TTMST tables and T9KNR01, which are used when master data
' is moved between sets. Most public methods follow one path: a private Create...Sql builder
' returns the statement text, a private Set...Parameters method appends positional parameters in
' placeholder order, the command runs on the caller's transaction or connection, and
' AssembleCareService turns each result row into a CareService. Writes take an IDbTransaction and
' reads take an IDbConnection; nothing here commits or rolls back. Provider errors are logged and
' rethrown as DAOException with message DAO002, and the update and single-row lookups raise
' EntityNotFoundException when no row is found.
Imports System.Data.OleDb
Imports System.Text

Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    ''' <summary>
    ''' CareServiceMaster用のＤＡＯクラス
    ''' </summary>
    Public Class CareServiceMasterDAO
        Implements ICareServiceMasterDAO

        ''' <summary>
        ''' シングルトンインスタンス
        ''' </summary>
        Private Shared singleton As CareServiceMasterDAO = New CareServiceMasterDAO

        ''' <summary>
        ''' シングルトンインスタンスを取得する。
        ''' </summary>
        ''' <returns>シングルトンインスタンス</returns>
        ''' <remarks>
        ''' インスタンスは１つであるため、戻り値をキャッシュする必要がある。
        ''' </remarks>
        Public Shared Function GetInstance() As CareServiceMasterDAO
            ' Returns the instance created when the shared field is initialized; the private
            ' constructor below keeps it the only one. The class holds no instance fields, so
            ' every caller can share this object and nothing carries over between calls except
            ' what the database itself keeps.
            Return CareServiceMasterDAO.singleton
        End Function

        ''' <summary>
        ''' プライベートコンストラクタ
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' サービスマスタを１件登録する。
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        ''' <param name="careService">居宅介護支援サービス情報</param>
        Public Sub InsertCareService(ByRef tx As System.Data.IDbTransaction, ByVal careService As Business.Master.TO.CareService) _
          Implements ICareServiceMasterDAO.InsertCareService
            'ＳＱＬ文の生成
            Dim sql As String = CreateInsertCareServiceSql()
            ' The SQL is built before the Try so the handler can log the exact statement. The
            ' command joins the caller's transaction, so this insert commits or rolls back with
            ' the rest of that transaction. SetInsertParameters writes DB_MSTTNU_KBN as the
            ' literal '1', which is the value this class uses for hand-entered rows, while loaded
            ' rows get '0'.
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = tx.Connection.CreateCommand()
                ' Setting Transaction is required: a command created from tx.Connection is not
                ' enlisted in tx by itself, and ADO.NET providers refuse to execute a command on a
                ' connection with a pending local transaction when the command's Transaction is
                ' left unset.
                cmd.CommandText = sql
                cmd.Transaction = tx

                'パラメータの設定
                SetInsertParameters(cmd, careService)

                'SQL実行
                cmd.ExecuteNonQuery()
            Catch ex As OleDbException
                ' Only OleDbException is translated; any other exception, for example one thrown
                ' by a getter on careService while parameters are built, passes out unchanged. The
                ' DAOException keeps the provider error as its inner exception so the original
                ' cause stays available.
                LogUtil.WriteLog(ex, sql, careService)
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' サービスマスタを複数件登録する。
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        ''' <param name="careServices">居宅介護支援サービス情報</param>
        ''' <returns>登録件数</returns>
        Public Function InsertCareServices(ByRef tx As System.Data.IDbTransaction, _
                                           ByVal careServices As System.Collections.IList, _
                                           ByVal loadResult As Business.Master.TO.ServiceLoadResult) As Integer _
          Implements ICareServiceMasterDAO.InsertCareServices

            ' Declared outside the Try so the handler can log the item that was being written when
            ' the provider failed; it is still Nothing if the failure happens before the first
            ' item is taken from the list.
            Dim careService As Business.Master.TO.CareService = Nothing

            'ＳＱＬ文の生成
            Dim sql As String = CreateInsertCareServiceLoadSql()
            ' Two statements with identical 72-column lists: every item goes to T1MST01, and items
            ' of the kinds tested below also go to T1MST04. Because the lists match column for
            ' column, SetInsertLoadParameters can fill either command in the same order.
            Dim sql04 As String = CreateInsertPreventiveCareServiceLoadSql()
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = tx.Connection.CreateCommand()
                ' Each command is created once and reused for every item; only its parameter
                ' collection is rebuilt per row, which is why it is cleared before each call to
                ' the setter.
                cmd.CommandText = sql
                cmd.Transaction = tx

                'コマンドの生成
                Dim cmd04 As System.Data.IDbCommand = tx.Connection.CreateCommand()
                cmd04.CommandText = sql04
                cmd04.Transaction = tx

                ' recordCount is both the index into careServices and the number of items fully
                ' written so far. With an empty list the loop body never runs, nothing is
                ' executed, loadResult is not touched and 0 is returned.
                Dim recordCount As Integer = 0

                Do While recordCount < careServices.Count
                    'パラメータの除去
                    cmd.Parameters.Clear()

                    ' Items come from an untyped IList and are converted implicitly to
                    ' CareService, so every element must be a CareService; an element of another
                    ' type raises InvalidCastException, which the OleDbException handler below
                    ' does not catch.
                    careService = careServices.Item(recordCount)

                    'パラメータの設定
                    SetInsertLoadParameters(cmd, careService)

                    ' The T1MST01 insert runs first; if it fails, the T1MST04 insert for the same
                    ' item is never attempted, and the rows written for earlier items remain
                    ' pending in the caller's transaction until it is committed or rolled back.
                    cmd.ExecuteNonQuery()

                    ' Kind codes "43" and "46" are written a second time into T1MST04 with the
                    ' same values, including DB_MSTTNU_KBN '0'. Equals compares exactly, so a code
                    ' with extra characters, such as a trailing space, does not match and the item
                    ' goes only to T1MST01.
                    If (careService.GetServiceKindCode().Equals("43") OrElse careService.GetServiceKindCode().Equals("46")) Then
                        'パラメータの除去
                        cmd04.Parameters.Clear()

                        'パラメータの設定
                        SetInsertLoadParameters(cmd04, careService)

                        ' The parameters were cleared before the setter ran because cmd04 is
                        ' reused across iterations; without the Clear, the second T1MST04 row
                        ' would carry 144 parameters for 72 placeholders.
                        cmd04.ExecuteNonQuery()
                    End If

                    ' Incremented only after both inserts for the item succeed and then pushed
                    ' into loadResult, so after a failure the imported count reports the items
                    ' fully written before the failing one. For three items where the second
                    ' fails, loadResult is left at 1.
                    recordCount = recordCount + 1

                    ' 取込件数をセット
                    loadResult.SetImportedCount(recordCount)
                Loop

                ' On success this equals careServices.Count, since the loop only ends when
                ' recordCount reaches the list count.
                Return recordCount

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, careService)
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタを更新する。
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        ''' <param name="careService">居宅介護支援サービス情報</param>
        Public Sub UpdateCareService(ByRef tx As System.Data.IDbTransaction, ByVal careService As Business.Master.TO.CareService, ByVal input As Boolean) _
          Implements ICareServiceMasterDAO.UpdateCareService
            'ＳＱＬ文の生成
            Dim sql As String = CreateUpdateCareServiceSql()
            ' The WHERE clause matches all four key columns, and the hand-entry flag comes from
            ' input, so the same kind, item and start date can exist once as a loaded row ('0')
            ' and once as a hand-entered row ('1'); only the row selected by input is changed. The
            ' key columns themselves are not in the SET list.
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = tx.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Transaction = tx

                'パラメータの設定
                SetUpdateParameters(cmd, careService, input)

                'SQL実行
                Dim count As Integer = cmd.ExecuteNonQuery()

                ' Zero affected rows means no row had that key and flag. This is reported as
                ' EntityNotFoundException with DAO003 rather than ignored, so callers can tell a
                ' missing row from a successful update.
                If count = 0 Then
                    Throw New EntityNotFoundException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO003"))
                End If
            Catch ex As EntityNotFoundException
                ' The not-found exception is thrown inside the Try, so this handler catches it
                ' before the OleDbException one; it logs the service and lets the same
                ' EntityNotFoundException propagate instead of wrapping it in DAOException.
                LogUtil.WriteLog(ex, careService)
                Throw ex
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, careService)
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' サービスマスタを１件削除する。
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        ''' <param name="careService">居宅介護支援サービス情報</param>
        Public Sub DeleteCareService(ByRef tx As System.Data.IDbTransaction, ByVal careService As Business.Master.TO.CareService, ByVal input As Boolean) _
            Implements ICareServiceMasterDAO.DeleteCareService
            'ＳＱＬ文の生成
            Dim sql As String = CreateDeleteCareServiceSql()
            ' The statement keys on kind, item and start date and has the flag '1' written into
            ' its text, so only hand-entered rows can be removed here; loaded rows go through the
            ' table rebuild methods. The affected count is not checked, so deleting a row that
            ' does not exist returns without error.
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = tx.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Transaction = tx

                'パラメータの設定
                SetPrimaryKeyParameters(cmd, careService, input)

                'SQL実行
                cmd.ExecuteNonQuery()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, careService)
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' サービスマスタの全データを削除する。
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        Public Sub DeleteAllCareServices(ByRef tx As System.Data.IDbTransaction) Implements ICareServiceMasterDAO.DeleteAllCareServices

            ' sql is shared by both loops so the handler logs whichever statement was running when
            ' the provider failed; it is still Nothing if the failure comes before the first
            ' statement.
            Dim sql As String = Nothing
            Dim sqls As IList = Me.CreateDeleteAllCareServicesSql()
            ' Both statement lists are built up front. T1MST04 is rebuilt empty first, and then
            ' T1MST01 is rebuilt keeping only the rows its filter selects.
            Dim sqlT04s As IList = Me.CreateDeleteAllT1MST04Sql()

            Try

                ' Each rebuild is five statements run in order on one command: copy the kept rows
                ' into a temp table, drop the original, copy back under the original name, re-add
                ' the primary key, and drop the temp table. The order matters, since the original
                ' must be gone before SELECT INTO can recreate it.
                Dim cmdT04 As System.Data.IDbCommand = tx.Connection.CreateCommand
                cmdT04.Transaction = tx

                'T1MST04(予防系)
                For Each sql In sqlT04s
                    'SQL実行
                    cmdT04.CommandText = sql
                    cmdT04.ExecuteNonQuery()
                Next

                'T1MST01
                Dim cmdTemp As System.Data.IDbCommand = tx.Connection.CreateCommand
                cmdTemp.Transaction = tx

                ' T1MST01 keeps rows whose DB_MSTSBT_KBN is neither '1' nor '2', and among rows
                ' with '3' only those whose DB_MSTTNU_KBN is not '0'. For example, a row with type
                ' '3' and flag '1' survives, a row with '3' and '0' is removed, and every row with
                ' type '1' or '2' is removed.
                For Each sql In sqls

                    'SQL実行
                    cmdTemp.CommandText = sql
                    cmdTemp.ExecuteNonQuery()
                Next

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try


        End Sub

        ''' <summary>
        ''' 居宅介護支援一覧取込データのみを削除する。
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        Public Function DeleteCareServices(ByRef tx As System.Data.IDbTransaction) As Integer Implements ICareServiceMasterDAO.DeleteCareServices

            ' str is declared outside the Try so the handler logs the statement that failed; it is
            ' still empty if the failure comes before the first statement.
            Dim str As String = String.Empty
            Dim strings As IList = Nothing

            ' The rebuild keeps only rows of kinds '59' and '81' in T1MST01 and removes every
            ' other row, whatever its service type or hand-entry flag.
            strings = Me.CreateDeleteCareServicesSql()

            Try
                Dim cmdTemp As System.Data.IDbCommand = tx.Connection.CreateCommand
                cmdTemp.Transaction = tx
                ' ret is overwritten by each statement, so the value returned is the
                ' ExecuteNonQuery result of the last statement in the list, the DROP of
                ' T1MST01TEMP.
                Dim ret As Integer = 0
                For Each str In strings
                    'SQL実行
                    cmdTemp.CommandText = str
                    ret = cmdTemp.ExecuteNonQuery()
                Next
                Return ret

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, str, Nothing)
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function


        ''' <summary>
        ''' 予防サービスマスタの手入力区分を更新する。
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        Public Sub UpdateCareServices(ByRef tx As System.Data.IDbTransaction) Implements ICareServiceMasterDAO.UpdateCareServices
            'ＳＱＬ文の生成
            Dim sql As String = CreateUpdateCareServicesSql()
            ' The UPDATE has no WHERE clause, so every row of T1MST04 gets DB_MSTTNU_KBN '1'. The
            ' statement has no placeholders, so no parameters are added.
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = tx.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Transaction = tx

                'SQL実行
                cmd.ExecuteNonQuery()

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub


        ''' <summary>
        ''' サービスマスタを検索する
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="serviceType">サービス区分</param>
        ''' <returns>居宅介護支援サービス一覧</returns>
        Public Function FindCareServices(ByRef con As System.Data.IDbConnection, ByVal serviceType As Business.Master.TO.ServiceType) As System.Collections.IList Implements ICareServiceMasterDAO.FindCareServices
            'SQL文の生成
            Dim sql As String = CreateFindCareServicesSql()

            ' SetSelectAllParameters is called with input True, so this overload returns only
            ' hand-entered rows ('1') of the given service type, ordered by kind, then item, then
            ' newest start date first.
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                ' CreateCommand has already bound the command to con; no transaction is attached,
                ' so this read runs outside any transaction on that connection.
                cmd.Connection = con

                'パラメータの設定
                SetSelectAllParameters(cmd, serviceType, True)

                'アセンブルリストの生成
                Dim result As IList = New ArrayList()

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader()

                'アセンブル
                Do While datareader.Read()
                    ' Each row becomes a new CareService through AssembleCareService; when no rows
                    ' match, the result is an empty ArrayList, not Nothing.
                    Dim service As Business.Master.TO.CareService = AssembleCareService(datareader)
                    result.Add(service)
                Loop

                'リソースの解放
                datareader.Close()

                Return result

            Catch ex As OleDbException
                ' CStr of the enum gives the same text that SetSelectAllParameters binds for
                ' DB_MSTSBT_KBN, so the log shows the value actually searched for.
                LogUtil.WriteLog(ex, sql, "サービス区分:" + CStr(serviceType))
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタを検索する
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="serviceType">サービス区分</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="input">手入力区分</param>
        ''' <returns>種類に対応する居宅介護支援サービス一覧</returns>
        Public Function FindCareServices(ByRef con As System.Data.IDbConnection, ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal input As Boolean) As System.Collections.IList Implements ICareServiceMasterDAO.FindCareServices

            'SQL文の生成
            Dim sql As String = CreateFindCareServicesByServiceKindInputSql()

            ' Parameters go in placeholder order: kind, hand-entry flag, service type, then a
            ' fixed start-date literal set inside SetFindCareServicesByServiceKindInputParameters,
            ' so only rows whose start date is strictly before that literal are returned.
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータの設定
                SetFindCareServicesByServiceKindInputParameters(cmd, serviceType, serviceKindCode, input)

                'アセンブルリストの生成
                Dim result As IList = New ArrayList()

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader()

                'アセンブル
                Do While datareader.Read()
                    ' Rows come back grouped by kind and item with the newest start date first
                    ' within each group; every matching row is assembled and kept.
                    Dim service As CareService = AssembleCareService(datareader)
                    result.Add(service)
                Loop

                'リソースの解放
                datareader.Close()

                Return result

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, "サービス種類コード:" + serviceKindCode + ", 手入力区分:" + CStr(input))
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

        End Function


        ''' <summary>
        ''' サービスマスタを検索する
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="input">手入力区分</param>
        ''' <returns>種類に対応する居宅介護支援サービス一覧</returns>
        Public Function FindCareServices(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, _
                                         ByVal serviceKindCode As String, ByVal input As Boolean) As System.Collections.IList Implements ICareServiceMasterDAO.FindCareServices
            'SQL文の生成
            Dim sql As String = CreateFindCareServicesByServiceKindSql()

            ' Returns the rows valid on yyyymmdd: the same date is bound twice, once for
            ' DB_TKYSTA_YMD <= date and once for DB_TKYEND_YMD >= date. The date is passed as a
            ' string, so it must use the same eight-digit year-month-day form as the stored values
            ' for the range test to follow calendar order.
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータの設定
                SetFindCareServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, input)

                'アセンブルリストの生成
                Dim result As IList = New ArrayList()

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader()

                'アセンブル
                Do While datareader.Read()
                    Dim service As Business.Master.TO.CareService = AssembleCareService(datareader)
                    result.Add(service)
                Loop

                'リソースの解放
                datareader.Close()

                Return result

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, "年月日:" + yyyymmdd)
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタを検索する(処遇改善加算用)
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="input">手入力区分</param>
        ''' <returns>種類に対応する居宅介護支援サービス一覧</returns>
        Public Function FindCareServicesForSyoguksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, _
                                         ByVal serviceKindCode As String, ByVal input As Boolean) As System.Collections.IList Implements ICareServiceMasterDAO.FindCareServicesForSyoguksn
            'SQL文の生成
            Dim sql As String = CreateFindCareServicesByServiceKindSqlForSyoguksn()

            ' Uses the variant SQL that also requires DB_SYOGUKSN_KBN IS NOT NULL and sorts by
            ' that flag and by facility type after kind, item and start date; parameters are bound
            ' exactly as in the plain by-date search.
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータの設定
                SetFindCareServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, input)

                'アセンブルリストの生成
                Dim result As IList = New ArrayList()

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader()

                'アセンブル
                Do While datareader.Read()
                    Dim service As Business.Master.TO.CareService = AssembleCareService(datareader)
                    ' Keeps only rows whose facility type, read by AssembleCareService from
                    ' DB_SSTRUI_KBN, is the empty string; rows with any facility type are read and
                    ' assembled but then dropped here.
                    If service.GetSearchConfiguration.GetFacilityType <> "" Then
                    Else
                        result.Add(service)
                    End If

                Loop

                'リソースの解放
                datareader.Close()

                Return result

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, "年月日:" + yyyymmdd)
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' Same query and parameters as the overload above, but keeps only rows whose facility type
        ''' equals facilityType; passing an empty string therefore gives the same result as that
        ''' overload.
        ''' </summary>
        Public Function FindCareServicesForSyoguksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, _
                                         ByVal serviceKindCode As String, ByVal facilityType As String, ByVal input As Boolean) As System.Collections.IList Implements ICareServiceMasterDAO.FindCareServicesForSyoguksn
            'SQL文の生成
            Dim sql As String = CreateFindCareServicesByServiceKindSqlForSyoguksn()

            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータの設定
                SetFindCareServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, input)

                'アセンブルリストの生成
                Dim result As IList = New ArrayList()

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader()

                'アセンブル
                Do While datareader.Read()
                    Dim service As Business.Master.TO.CareService = AssembleCareService(datareader)
                    ' This is VB string inequality, in which Nothing and an empty string compare
                    ' equal, so a facility type of Nothing also matches an empty facilityType
                    ' argument.
                    If service.GetSearchConfiguration.GetFacilityType <> facilityType Then
                    Else
                        result.Add(service)
                    End If

                Loop

                'リソースの解放
                datareader.Close()

                Return result

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, "年月日:" + yyyymmdd)
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

        End Function


        ''' <summary>
        ''' サービスマスタを検索する
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="conditionCommand">検索条件を格納したSQLCommandオブジェクト</param>
        ''' <returns>種類に対応する居宅介護支援サービス一覧</returns>
        Public Function FindCareServices(ByRef con As IDbConnection, _
                                         ByVal conditionCommand As ISearchConditionCommand) As IList Implements ICareServiceMasterDAO.FindCareServices

            ' The condition command supplies both the statement text and its parameters through
            ' SetSQLCommandParameter, so this method only runs the reader and assembles rows; the
            ' statement it supplies must select every column AssembleCareService reads.
            Try
                'コマンドの生成
                Dim cmd As IDbCommand = con.CreateCommand()
                conditionCommand.SetSQLCommandParameter(cmd)

                'アセンブルリストの生成
                Dim result As IList = New ArrayList()

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader()

                'アセンブル
                Do While datareader.Read()
                    Dim service As Business.Master.TO.CareService = AssembleCareService(datareader)
                    result.Add(service)
                Loop

                'リソースの解放
                datareader.Close()

                Return result

            Catch ex As OleDbException
                ' The statement text for the log is taken from the condition command, because this
                ' method never holds the SQL itself.
                LogUtil.WriteLog(ex, conditionCommand.GetSql(), conditionCommand)
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタを検索する
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="yyyymm">提供年月</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="input">手入力区分</param>
        ''' <returns>該当する居宅介護支援サービス(見つからない場合はNothing)</returns>
        Public Function FindCareService(ByRef con As System.Data.IDbConnection, ByVal yyyymm As String, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal input As Boolean, Optional ByVal invoiceSevenMode As Boolean = False) As Business.Master.TO.CareService Implements ICareServiceMasterDAO.FindCareService

            'SQL文の生成 Start 2012/03/15 緊急改修処置対応
            Dim sql As String = CreateFindCareServiceSql()
            ' invoiceSevenMode switches the same lookup from T1MST01 to T1MST04; both statements
            ' have the same placeholders in the same order, so SetFindCareServiceParameters serves
            ' either one.
            If invoiceSevenMode Then
                sql = CreateFindSupportCareServiceSql()
            End If
            'SQL文の生成 End 2012/03/15 緊急改修処置対応

            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                ' yyyymm gets "01" appended before binding, so the lookup tests the first day of
                ' the month: the six-character year-month becomes an eight-character date that
                ' must lie between the row's start and end dates.
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータの設定
                SetFindCareServiceParameters(cmd, yyyymm + "01", serviceKindCode, serviceItemCode, input)

                ' Stays Nothing when no row matches; unlike FindByPrimaryKey, no exception is
                ' raised, so callers must test the result for Nothing.
                Dim result As Business.Master.TO.CareService = Nothing

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader()

                'アセンブル
                Do While datareader.Read()
                    ' Only the first row is used. The statement has no ORDER BY, so when several
                    ' rows with the same kind, item and flag cover that day, which one is returned
                    ' is left to the provider.
                    result = AssembleCareService(datareader)
                    Exit Do
                Loop

                'リソースの解放
                datareader.Close()
                cmd.Dispose()

                Return result

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, "提供年月:" + yyyymm)
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 主キーに該当するサービスマスタを検索する。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="startDate">適用開始年月日</param>
        ''' <param name="input">手入力区分</param>
        ''' <returns>該当する居宅介護支援サービス</returns>
        Public Function FindByPrimaryKey(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String, ByVal input As Boolean) As Business.Master.TO.CareService Implements ICareServiceMasterDAO.FindByPrimaryKey

            'サービス情報のパラメータにセットする
            Dim service As New Business.Master.TO.CareService
            ' A throwaway CareService carries the three key values so that
            ' SetPrimaryKeyParameters, which takes a CareService, can bind them; the same object
            ' is logged if the lookup fails.
            service.SetServiceKindCode(serviceKindCode)
            service.SetServiceItemCode(serviceItemCode)
            service.SetStartDate(startDate)

            'SQL文の生成
            Dim sql As String = CreateFindByPrimaryKeySql()
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータの設定
                SetPrimaryKeyParameters(cmd, service, input)

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                'アセンブル
                If datareader.Read Then
                    ' On success the probe is replaced by the fully assembled row.
                    ' CommandBehavior.SingleResult limits the reader to one result set, not to one
                    ' row; only the first row is read either way.
                    service = AssembleCareService(datareader)
                Else
                    'リソースの解放
                    datareader.Close()
                    ' The reader is closed before throwing, so the connection is not left with an
                    ' open reader when the handler below rethrows. DAO004 is the not-found
                    ' message, while the update uses DAO003.
                    Throw New EntityNotFoundException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO004"))
                End If

                'リソースの解放
                datareader.Close()

                Return service
            Catch ex As EntityNotFoundException
                ' Logs the probe, which still holds only the key values, and rethrows the same
                ' EntityNotFoundException to the caller.
                LogUtil.WriteLog(ex, service)
                Throw ex
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, service)
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function


        ''' <summary>
        ''' サービスマスタの件数を取得する。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <returns>件数</returns>
        Public Function GetCountOfCareService(ByRef con As System.Data.IDbConnection) As Integer Implements ICareServiceMasterDAO.GetCountOfCareService
            'SQL文の生成
            Dim service As Business.Master.TO.CareService = Nothing
            ' Counts rows of service types '1' and '2' in T1MST01, regardless of kind, dates or
            ' hand-entry flag; service stays Nothing and is only passed to the logger on failure.
            Dim sql As String = CreateGetCountOfCareService()
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                Dim result As Integer = 0

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                'アセンブル
                If datareader.Read() Then
                    ' COUNT(*) returns one row even when nothing matches, so Read normally
                    ' succeeds and a table without such rows gives 0; GetInt32 expects the
                    ' provider to report the count as a 32-bit integer.
                    result = datareader.GetInt32(0)
                End If

                'リソースの解放
                datareader.Close()

                Return result
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, service)
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタ(地域密着型サービス)の件数を取得する。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <returns>件数</returns>
        Public Function GetCountOfCommunityService(ByRef con As System.Data.IDbConnection, ByVal input As Boolean) As Integer Implements ICareServiceMasterDAO.GetCountOfCommunityService
            'SQL文の生成
            Dim service As Business.Master.TO.CareService = Nothing
            ' The flag is written into the SQL text as '1' or '0' instead of being bound, so this
            ' command has no parameters. With input True it counts hand-entered rows of service
            ' type '3'; with False, loaded rows of that type.
            Dim sql As String = CreateGetCountOfCommunityServiceSql(input)
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                Dim result As Integer = 0

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                'アセンブル
                If datareader.Read() Then
                    result = datareader.GetInt32(0)
                End If

                'リソースの解放
                datareader.Close()

                Return result
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, service)
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタ(地域密着型サービス)の件数を取得する。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <returns>件数</returns>
        Public Function GetCountOfCommunityService(ByRef con As System.Data.IDbConnection, _
                                                   ByVal serviceKindCode As String, _
                                                   ByVal serviceItemCode As String) As Integer Implements ICareServiceMasterDAO.GetCountOfCommunityService
            'SQL文の生成
            Dim service As Business.Master.TO.CareService = Nothing
            ' Counts only loaded rows ('0') of service type '3' with the given kind and item; kind
            ' and item are the only bound values.
            Dim sql As String = CreateGetCountOfCommunityServiceSql()

            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータの設定
                SetGetCountOfCommunityServiceParameters(cmd, serviceKindCode, serviceItemCode)

                Dim result As Integer = 0

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                'アセンブル
                If datareader.Read() Then
                    result = datareader.GetInt32(0)
                End If

                'リソースの解放
                datareader.Close()

                Return result
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, service)
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタの件数を取得する。(主キー指定)
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>件数</returns>
        Public Function GetCountOfService(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String) As Integer Implements ICareServiceMasterDAO.GetCountOfService
            'SQL文の生成
            Dim service As Business.Master.TO.CareService = Nothing
            ' Counts rows of the given kind that are valid on yyyymmdd, of any service type and
            ' either hand-entry flag; the date is bound twice and then the kind, matching the
            ' placeholder order.
            Dim sql As String = CreateGetCountOfServiceSql()

            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータの設定
                SetGetCountOfServiceParameters(cmd, yyyymmdd, serviceKindCode)

                Dim result As Integer = 0

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                'アセンブル
                If datareader.Read() Then
                    result = datareader.GetInt32(0)
                End If

                'リソースの解放
                datareader.Close()

                Return result
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, service)
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function


        ''' <summary>
        ''' 設定されているサービス以外のサービスの件数を取得する(チェック処理用)
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <returns>設定されているサービス以外のサービスの件数</returns>
        Public Function GetCountExcludeDefault(ByRef con As System.Data.IDbConnection) As Integer Implements ICareServiceMasterDAO.GetCountExcludeDefault
            'SQL文の生成
            Dim service As Business.Master.TO.CareService = Nothing
            ' Counts every T1MST01 row whose kind is not '43', '46' or '59'; a row whose kind is
            ' NULL is not counted, because NOT IN does not evaluate to true for NULL.
            Dim sql As String = CreateGetCountExcludeDefaultSql()

            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                Dim result As Integer = 0

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                'アセンブル
                If datareader.Read() Then
                    result = datareader.GetInt32(0)
                End If

                'リソースの解放
                datareader.Close()

                Return result
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, service)
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 対象となる食費の標準利用料を取得する。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="startDate">適用開始年月日</param>
        ''' <returns>サービス情報の一覧</returns>
        Public Function FindFoodResidentCosts(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal startDate As String) As System.Collections.IList Implements ICareServiceMasterDAO.FindFoodResidentCosts
            'SQL文の生成
            Dim sql As String = CreateFindFoodResidentCostsSql()

            ' The kind is fixed to '59' in the SQL; the serviceKindCode argument is compared with
            ' the first two characters of the item code, and startDate must lie between the row's
            ' start and end dates. For an item code "ABxxxx" the argument must be "AB" to match.
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータの設定
                SetFindFoodResidentCostsParameters(cmd, serviceKindCode, startDate)

                'アセンブルリストの生成
                Dim result As IList = New ArrayList()

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader()

                'アセンブル
                Try
                    ' The inner Finally closes the reader and disposes the command even when
                    ' assembly throws, so an exception does not leave an open reader on the
                    ' caller's connection.
                    Do While datareader.Read()
                        Dim service As Business.Master.TO.CareService = AssembleCareService(datareader)
                        result.Add(service)
                    Loop
                Finally
                    'リソースの解放
                    datareader.Close()
                    cmd.Dispose()
                End Try

                Return result

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, "サービス種類コード:" + serviceKindCode + ", 適用開始年月日:" + startDate)
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタを検索する
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="conditionCommand">検索条件を格納したSQLCommandオブジェクト</param>
        Public Function FindCareSupportService(ByRef con As IDbConnection, _
                                         ByVal conditionCommand As ISearchConditionCommand) As CareService Implements ICareServiceMasterDAO.FindCareSupportService

            ' Like the list overload, the condition command supplies the text and parameters, but
            ' this method returns a single CareService and treats no rows as an error.
            Try
                'コマンドの生成
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.Connection = con
                conditionCommand.SetSQLCommandParameter(cmd)

                'アセンブルリストの生成
                Dim result As CareService = Nothing

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader()

                'アセンブル
                Do While datareader.Read()
                    ' Every row is assembled and each overwrites result, so when several rows
                    ' match, the last row read is the one returned.
                    result = AssembleCareService(datareader)
                Loop

                'リソースの解放
                datareader.Close()

                ' No rows leaves result Nothing, which becomes EntityNotFoundException with
                ' DAO004; the reader has already been closed at this point.
                If result Is Nothing Then
                    Throw New EntityNotFoundException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO004"))
                End If

                Return result

            Catch ex As EntityNotFoundException
                LogUtil.WriteLog(ex, conditionCommand)
                Throw ex
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, conditionCommand.GetSql(), conditionCommand)
                Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' 末尾に加算法(I)等があるかどうか調べる(居宅介護支援用)
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="ServiceItemCode">サービス項目コード</param>
        ''' <param name="startDate">適用開始年月日</param>
        ''' <returns>なし時Trueを返す。</returns>
        Public Function GetKaSanService(ByRef con As System.Data.IDbConnection, _
                                            ByVal serviceKindCode As String, _
                                            ByVal ServiceItemCode As String, _
                                            ByVal startDate As String) As Boolean Implements ICareServiceMasterDAO.GetKaSanService

            'SQL文の生成
            Dim sql As String = GetKaSanServiceSql()
            ' The same value, startDate with "01" appended, is bound to both the start and end
            ' month columns of T0CTR02, so a row matches when that value falls within its range
            ' and all three flag columns are '0'.
            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータの設定
                SetKaSanServiceParameters(cmd, serviceKindCode, ServiceItemCode, startDate + "01")

                'SQL実行
                Dim datareader As IDataReader = cmd.ExecuteReader()

                'アセンブル
                Dim found As Boolean = datareader.Read()

                'リソースの解放
                datareader.Close()

                ' Returns True when no such row exists and False when one does; only whether a row
                ' exists matters, its contents are never read. One matching row makes found True
                ' and the method return False.
                Return Not found

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql)
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' マスタ情報の全データを以下の順で挿入する
        ''' 01:T1MST01(請求用マスタ)→T1MST05(請求用マスタ(事業所指定))→T1MST02(請求用マスタ(医療系))
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        ''' <param name="flg">0:請求用マスタ(Seiki)→控えマスタ(Hikae)へのマスタ移動、1:控えマスタ→請求用マスタへのマスタ移動</param>
        Public Sub MoveMasterInfo(ByRef tx As System.Data.IDbTransaction, ByVal flg As Integer) Implements ICareServiceMasterDAO.MoveMasterInfo

            ' sql is declared outside the loop so the handler can log the statement that was
            ' running when the provider failed.
            Dim sql As String = ""

            Dim sqls As IList = Nothing

            ' flg 0 copies T1MST01 except kinds '59' and '81', the T1MST05 rows with DB_PWI_BAN
            ' '000000', and all of T1MST02 into the T9MST tables; flg 1 copies all three T9MST
            ' tables back. Any other flg leaves sqls Nothing, and the For Each below then raises
            ' NullReferenceException, which the OleDbException handler does not catch.
            If flg = 0 Then
                sqls = Me.CreateMoveSeikiMasterIntoHikaeSql1()
            ElseIf flg = 1 Then
                sqls = Me.CreateMoveHikaeMasterIntoSeikiSql()
            End If

            Try
                Dim cmd As System.Data.IDbCommand = tx.Connection.CreateCommand
                cmd.Transaction = tx
                cmd.Connection = tx.Connection

                ' INSERT ... SELECT * has no column list, so each T1/T9 pair must have the same
                ' columns in the same order; statements run in list order on one command inside
                ' the caller's transaction.
                For Each sql In sqls
                    'SQL実行
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                Next

                cmd.Dispose()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql)
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' TRY保存開始時のデータ搭載を行う
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        Public Sub MoveMasterInfoFromTry(ByRef tx As System.Data.IDbTransaction, ByRef dataSet As System.Data.DataSet) Implements ICareServiceMasterDAO.MoveMasterInfoFromTry

            Try
                ' The dataset must hold tables TTMST01, TTMST02 and TTMST05, as
                ' FindCareServiceMasterTry fills them. Each INSERT gets as many placeholders as
                ' its source table has columns, and values are bound by position only, so each Try
                ' table must match its T1 target column for column and in the same order.
                Dim cmd As System.Data.IDbCommand

                ' Tryマスタの全カラム数を取得してSQLに設定する
                Dim t1Sql As String = CreateInsertMasterSql("T1MST01", dataSet.Tables("TTMST01").Columns.Count)
                Dim t2Sql As String = CreateInsertMasterSql("T1MST02", dataSet.Tables("TTMST02").Columns.Count)
                Dim t5Sql As String = CreateInsertMasterSql("T1MST05", dataSet.Tables("TTMST05").Columns.Count)

                Try
                    Dim dt01 As DataTable = dataSet.Tables("TTMST01")
                    ' A fresh command per row, disposed by Using, means parameters never need
                    ' clearing between rows; each row's values are bound by
                    ' SetInsertMasterInfoFromTryParameters in column order.
                    For Each recordRow01 As DataRow In dt01.Rows
                        cmd = tx.Connection.CreateCommand
                        Using cmd
                        cmd.Transaction = tx
                        cmd.CommandText = t1Sql

                        Me.SetInsertMasterInfoFromTryParameters(cmd, dt01, recordRow01)

                        cmd.ExecuteNonQuery()
                        End Using

                    Next
                Catch ex As OleDbException
                    ' Each table has its own handler, so the log shows the statement of the table
                    ' that failed. A failure stops the copy, and rows already inserted stay
                    ' pending in the caller's transaction.
                    LogUtil.WriteLog(ex, t1Sql)
                    Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
                End Try

                Try
                    Dim dt02 As DataTable = dataSet.Tables("TTMST02")
                    For Each recordRow02 As DataRow In dt02.Rows
                        cmd = tx.Connection.CreateCommand
                        Using cmd
                        cmd.Transaction = tx
                        cmd.CommandText = t2Sql

                        Me.SetInsertMasterInfoFromTryParameters(cmd, dt02, recordRow02)

                        cmd.ExecuteNonQuery()
                        End Using
                    Next
                Catch ex As OleDbException
                    LogUtil.WriteLog(ex, t2Sql)
                    Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
                End Try

                Try
                    Dim dt05 As DataTable = dataSet.Tables("TTMST05")
                    For Each recordRow05 As DataRow In dt05.Rows
                        cmd = tx.Connection.CreateCommand
                        Using cmd
                        cmd.Transaction = tx
                        cmd.CommandText = t5Sql

                        Me.SetInsertMasterInfoFromTryParameters(cmd, dt05, recordRow05)

                        cmd.ExecuteNonQuery()
                        End Using
                    Next
                Catch ex As OleDbException
                    LogUtil.WriteLog(ex, t5Sql)
                    Throw New DAOException( _
                        ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
                End Try

            Catch ex As OleDbException
                ' This outer handler only sees OleDbExceptions raised outside the three inner
                ' blocks. A table name missing from dataSet gives Nothing for that table, and
                ' reading its Columns then raises NullReferenceException, which is not caught
                ' here.
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

        End Sub

        ''' <summary>
        ''' マスタ情報の全データを以下の順で削除する
        ''' 01:T1MST01(請求用マスタ)→T1MST05(請求用マスタ(事業所指定))→T1MST02(請求用マスタ(医療系))
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        Public Sub DeleteMasterInfo(ByRef tx As System.Data.IDbTransaction) Implements ICareServiceMasterDAO.DeleteMasterInfo

            ' Mirrors the filters of MoveMasterInfo with flg 0: T1MST01 is rebuilt keeping only
            ' kinds '59' and '81', T1MST05 loses its DB_PWI_BAN '000000' rows and T1MST02 is
            ' emptied. Running the copy with flg 0 before this delete moves those rows into the
            ' T9MST tables instead of losing them.
            Dim sql As String = String.Empty
            Dim sqls As IList = Nothing

            Try
                sqls = Me.CreateDeleteSeikiMasterSql()

                Dim cmd As System.Data.IDbCommand = tx.Connection.CreateCommand
                cmd.Transaction = tx
                cmd.Connection = tx.Connection

                For Each sql In sqls
                    'SQL実行
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                Next

                cmd.Dispose()
            Catch ex As OleDbException
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 控えマスタを削除する
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        Public Sub DeleteHikaeMasterInfo(ByRef tx As System.Data.IDbTransaction) Implements ICareServiceMasterDAO.DeleteHikaeMasterInfo

            ' Empties T9MST01, T9MST02 and T9MST05 with plain DELETE statements; the tables and
            ' their structure are kept, unlike the T1MST01 rebuild.
            Dim sql As String = String.Empty
            Dim sqls As IList = Nothing

            Try
                sqls = Me.CreateDeleteHikaeMasterSql()

                Dim cmd As System.Data.IDbCommand = tx.Connection.CreateCommand
                cmd.Transaction = tx
                cmd.Connection = tx.Connection

                For Each sql In sqls
                    'SQL実行
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                Next

                cmd.Dispose()
            Catch ex As OleDbException
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' マスタ使用制御情報を更新する
        ''' 但し請求用→控えマスタ廃止時に以下を格納
        ''' 新控えマスタ開始年月日MaxApplyDate
        ''' 新控えマスタ適用年月NewApplyDate
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        ''' <param name="code">格納値</param>
        Public Sub UpdateMasterUseStatusInfo(ByRef tx As System.Data.IDbTransaction, ByVal code As String, Optional importFlag As Boolean = True, Optional masterUseStatusTry As MasterUseStatus = Nothing) Implements ICareServiceMasterDAO.UpdateMasterUseStatusInfo

            ' importFlag True updates DB_RYO_JYOTAI_CD on every T9KNR01 row to code; False inserts
            ' one new row built from masterUseStatusTry, and code is then not used.
            Dim sql As String

            If importFlag Then
                sql = CreateUpdateRyoJyotaiCode()
            Else
                ' The INSERT has no column list, so its three values fill T9KNR01's columns in
                ' table order: status code, then the two date fields from masterUseStatusTry.
                sql = CreateInsertRyoJyotaiCode()
            End If

            Try
                'コマンドの生成
                Dim cmd As System.Data.IDbCommand = tx.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Transaction = tx

                'パラメータの設定
                If importFlag Then
                    Me.SetUpdateMasterUseInfoParameters(cmd, code)
                Else
                    ' masterUseStatusTry must be supplied when importFlag is False, since its
                    ' getters are called directly while the parameters are built.
                    Me.SetInsertMasterUseInfoParameters(cmd, code, masterUseStatusTry)
                End If

                'SQL実行
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            Catch ex As OleDbException
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' マスタ使用制御情報を更新する tsd_ymdとttk_ymdをnull初期化する(請求用→控え)
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        Public Sub UpdateMasterUseStatusInfo2(ByRef tx As System.Data.IDbTransaction, ByVal flg As Integer, ByRef masterUseStatus As MasterUseStatus) Implements ICareServiceMasterDAO.UpdateMasterUseStatusInfo2

            ' The UPDATE has no WHERE clause and changes DB_TTK_YMD and DB_TSD_YMD on every
            ' T9KNR01 row. flg 0 copies both values from masterUseStatus; flg 1 writes empty
            ' strings to both.
            Dim sql As String = String.Empty
            Try
                Dim cmd As System.Data.IDbCommand = tx.Connection.CreateCommand()

                sql = Me.CreateUpdateTtkTsdYmd()
                cmd.CommandText = sql
                cmd.Transaction = tx

                ' Only flg 0 and flg 1 add the two parameters the statement needs; with any other
                ' value the command is executed with no parameters bound.
                If flg = 0 Then
                    'timerecord作成時
                    Me.SetUpdateMasterUseInfoParameters2(cmd, masterUseStatus.GetTtkYmd(), masterUseStatus.GetTsdYmd())

                ElseIf flg = 1 Then
                    'timerecord作成時
                    cmd.CommandText = sql
                    Me.SetUpdateMasterUseInfoParameters2(cmd, String.Empty, String.Empty)

                End If

                cmd.ExecuteNonQuery()
                cmd.Dispose()

            Catch ex As OleDbException
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' Loads every row of TTMST01, TTMST02 and TTMST05 into one DataSet under those table
        ''' names, which MoveMasterInfoFromTry then looks up by name. The connection must be an
        ''' OleDbConnection, since DirectCast to that type fails for any other provider; each table
        ''' is filled by its own adapter, and an OleDbException is logged with that table's SELECT.
        ''' </summary>
        Public Function FindCareServiceMasterTry(ByRef con As System.Data.IDbConnection) As DataSet Implements ICareServiceMasterDAO.FindCareServiceMasterTry

            Dim careServiceSql As String = Me.CreateFindCareServiceMasterTrySql()
            Dim medicalCareSql As String = Me.CreateFindMedicalCaresMasterTrySql()
            Dim entSql As String = Me.CreateFindEnterpriseServiceMasterTrySql()

            Dim serviceAdapter As OleDbDataAdapter
            Dim medicalAdapter As OleDbDataAdapter
            Dim entAdapter As OleDbDataAdapter
            Dim setAdapter As OleDbCommandBuilder

            Dim ds As New DataSet

            Try

                serviceAdapter = New OleDbDataAdapter(careServiceSql, DirectCast(con, OleDbConnection))
                setAdapter = New OleDbCommandBuilder(serviceAdapter)
                ' Fill adds table TTMST01 to ds with the columns in the order SELECT * returns
                ' them, which is the order MoveMasterInfoFromTry later binds as INSERT values.
                serviceAdapter.Fill(ds, "TTMST01")
                serviceAdapter.Dispose()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, careServiceSql)
                Throw New DAOException( _
                     ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

            Try

                medicalAdapter = New OleDbDataAdapter(medicalCareSql, DirectCast(con, OleDbConnection))
                setAdapter = New OleDbCommandBuilder(medicalAdapter)
                medicalAdapter.Fill(ds, "TTMST02")
                medicalAdapter.Dispose()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, medicalCareSql)
                Throw New DAOException( _
                     ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

            Try
                entAdapter = New OleDbDataAdapter(entSql, DirectCast(con, OleDbConnection))
                setAdapter = New OleDbCommandBuilder(entAdapter)
                entAdapter.Fill(ds, "TTMST05")
                entAdapter.Dispose()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, entSql)
                Throw New DAOException( _
                     ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
            ' The DataSet is returned even when some tables are empty; a failure in any of the
            ' three fills raises DAOException and nothing is returned.
            Return ds

        End Function

        ''' <summary>
        ''' Private, but bound to the interface member, so it is reachable only through
        ''' ICareServiceMasterDAO. Sets DB_MSTTNU_KBN on every T1MST04 row to msttnuKbn, the
        ''' bound-value form of UpdateCareServices, which always writes '1'.
        ''' </summary>
        Private Sub UpdateServiceMasterMsttnuKbn(ByRef tx As System.Data.IDbTransaction, ByVal msttnuKbn As String) _
            Implements ICareServiceMasterDAO.UpdateServiceMasterMsttnuKbn

            'ＳＱＬ文の生成
            Dim sql As String
            Dim cmd As System.Data.IDbCommand
            Try
                sql = String.Empty

                sql = CreateUpdateMsttnuKbn()

                cmd = tx.Connection.CreateCommand()
                cmd.Transaction = tx
                cmd.CommandText = sql

                'パラメータの設定
                cmd.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", msttnuKbn))

                'SQL実行
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            Catch ex As OleDbException
                Throw New DAOException( _
                    ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub


        ''' <summary>
        ''' サービスマスタを登録するSQL（請求用）
        ''' </summary>
        ''' <returns>請求用サービス登録用のSQL文字列</returns>
        Private Function CreateInsertCareServiceSql() As String
            ' Lists 51 columns, and SetInsertParameters adds 51 parameters in exactly this order.
            ' OLE DB binds '?' placeholders by position, so adding, removing or reordering a
            ' column here must be matched there and in the VALUES list.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("INSERT INTO T1MST01 (")
            buffer.Append("    DB_SVSSYU_COD, ")
            buffer.Append("    DB_SVSKMK_COD, ")
            buffer.Append("    DB_TKYSTA_YMD, ")
            buffer.Append("    DB_TKYEND_YMD, ")
            buffer.Append("    DB_MSTTNU_KBN, ")
            buffer.Append("    DB_SVSRYK_KNJ, ")
            buffer.Append("    DB_GSI_TNI, ")
            buffer.Append("    DB_TNISKB_COD, ")
            buffer.Append("    DB_STETNI_COD, ")
            buffer.Append("    DB_SNT_SUU, ")
            buffer.Append("    DB_GSISKB_KBN, ")
            buffer.Append("    DB_SGN_SUU, ")
            buffer.Append("    DB_HHSHGT_KBN, ")
            buffer.Append("    DB_HHKEIYKG_KBN, ")
            buffer.Append("    DB_HHSYSN1_KBN, ")
            buffer.Append("    DB_HHSYSN2_KBN, ")
            buffer.Append("    DB_HHSYKG1XX_KBN, ")
            buffer.Append("    DB_HHSYKG2XX_KBN, ")
            buffer.Append("    DB_HHSYKG3XX_KBN, ")
            buffer.Append("    DB_HHSYKG4XX_KBN, ")
            buffer.Append("    DB_HHSYKG5XX_KBN, ")
            buffer.Append("    DB_HHSOLDSOT_KBN, ")
            buffer.Append("    DB_TBTIKKSNX_KBN, ")
            buffer.Append("    DB_SVSJITDAY_KBN, ")
            buffer.Append("    DB_SKULMT_KBN, ")
            buffer.Append("    DB_KINMETKNR_KBN, ")
            buffer.Append("    DB_GHKDAY_KBN, ")
            buffer.Append("    DB_TAKJSN_KBN, ")
            buffer.Append("    DB_SUMKSIJKN_KBN, ")
            buffer.Append("    DB_TEIJIN_KBN, ")
            buffer.Append("    DB_JGSSST_KBN, ")
            buffer.Append("    DB_SSTRUI_KBN, ")
            buffer.Append("    DB_SYOYOU_STA, ")
            buffer.Append("    DB_SYOYOU_END, ")
            buffer.Append("    DB_JGSJINHIT_KBN, ")
            buffer.Append("    DB_KNUKRNSDO_KBN, ")
            buffer.Append("    DB_RIHKSN_KBN, ")
            buffer.Append("    DB_YKNKNMKJN_KBN, ")
            buffer.Append("    DB_THUSPB_KBN, ")
            buffer.Append("    DB_SVSROM_KBN, ")
            buffer.Append("    DB_MNGSTD_KBN, ")
            buffer.Append("    DB_KINDCALC_KBN, ")
            buffer.Append("    DB_SVSRYO_KBN, ")
            buffer.Append("    DB_SJGSARAKSN_KBN, ")
            buffer.Append("    DB_SJGSSCLKSN_KBN, ")
            buffer.Append("    DB_MAMGSVSKSN_KBN, ")
            buffer.Append("    DB_SYOGUKSN_KBN, ")
            buffer.Append("    DB_SYOGUKSN_TNI, ")
            buffer.Append("    DB_OTSVSSYU_COD, ")
            buffer.Append("    DB_TERCARE_KBN, ")
            buffer.Append("    DB_MSTSBT_KBN) ")
            buffer.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' サービスマスタをロードするSQL
        ''' </summary>
        ''' <returns>サービス一覧ロード用のSQL文字列</returns>
        Private Function CreateInsertCareServiceLoadSql() As String

            ' 72 columns, shared with the T1MST04 statement below; SetInsertLoadParameters fills
            ' both in this order. Compared with the single-row insert, it adds load-only columns
            ' such as DB_TORIUSR_CNT and the calculation constraint flags.
            Dim buffer As StringBuilder = New StringBuilder()

            buffer.Append("INSERT INTO T1MST01 (")
            buffer.Append("    DB_SVSSYU_COD, ")
            buffer.Append("    DB_SVSKMK_COD, ")
            buffer.Append("    DB_TKYSTA_YMD, ")
            buffer.Append("    DB_TKYEND_YMD, ")
            buffer.Append("    DB_MSTTNU_KBN, ")
            buffer.Append("    DB_SVSRYK_KNJ, ")
            buffer.Append("    DB_GSI_TNI, ")
            buffer.Append("    DB_TNISKB_COD, ")
            buffer.Append("    DB_STETNI_COD, ")
            buffer.Append("    DB_SNT_SUU, ")
            buffer.Append("    DB_GSISKB_KBN, ")
            buffer.Append("    DB_SGN_SUU, ")
            buffer.Append("    DB_HHSHGT_KBN, ")
            buffer.Append("    DB_HHKEIYKG_KBN, ")
            buffer.Append("    DB_HHSYSN1_KBN, ")
            buffer.Append("    DB_HHSYSN2_KBN, ")
            buffer.Append("    DB_HHSYKG1XX_KBN, ")
            buffer.Append("    DB_HHSYKG2XX_KBN, ")
            buffer.Append("    DB_HHSYKG3XX_KBN, ")
            buffer.Append("    DB_HHSYKG4XX_KBN, ")
            buffer.Append("    DB_HHSYKG5XX_KBN, ")
            buffer.Append("    DB_HHSOLDSOT_KBN, ")
            buffer.Append("    DB_TBTIKKSNX_KBN, ")
            buffer.Append("    DB_SVSJITDAY_KBN, ")
            buffer.Append("    DB_SKULMT_KBN, ")
            buffer.Append("    DB_KINMETKNR_KBN, ")
            buffer.Append("    DB_GHKDAY_KBN, ")
            buffer.Append("    DB_TAKJSN_KBN, ")
            buffer.Append("    DB_SUMKSIJKN_KBN, ")
            buffer.Append("    DB_TEIJIN_KBN, ")
            buffer.Append("    DB_JGSSST_KBN, ")
            buffer.Append("    DB_SSTRUI_KBN, ")
            buffer.Append("    DB_SYOYOU_STA, ")
            buffer.Append("    DB_SYOYOU_END, ")
            buffer.Append("    DB_JGSJINHIT_KBN, ")
            buffer.Append("    DB_KNUKRNSDO_KBN, ")
            buffer.Append("    DB_RIHKSN_KBN, ")
            buffer.Append("    DB_YKNKNMKJN_KBN, ")
            buffer.Append("    DB_THUSPB_KBN, ")
            buffer.Append("    DB_SVSROM_KBN, ")
            buffer.Append("    DB_MNGSTD_KBN, ")
            buffer.Append("    DB_KINDCALC_KBN, ")
            buffer.Append("    DB_SVSRYO_KBN, ")
            buffer.Append("    DB_TORIUSR_CNT, ")
            buffer.Append("    DB_TTJGSCALC_KBN, ")
            buffer.Append("    DB_OTSVSSYU_COD, ")
            buffer.Append("    DB_DAJGSCALC_KBN, ")
            buffer.Append("    DB_TTJGSHOU_KBN, ")
            buffer.Append("    DB_TERCARE_KBN, ")
            buffer.Append("    DB_EYMNG_KBN, ")
            buffer.Append("    DB_KOUKJ_KBN, ")
            buffer.Append("    DB_YGNINCARE_KBN, ")
            buffer.Append("    DB_KINUKE_KBN, ")
            buffer.Append("    DB_ONCALL_KBN, ")
            buffer.Append("    DB_TTJGSKYT_KBN, ")
            buffer.Append("    DB_UNITCARE_KBN, ")
            buffer.Append("    DB_JYUTAI_KBN, ")
            buffer.Append("    DB_JUNUNTCARE_KBN, ")
            buffer.Append("    DB_ANZNKNR_KBN, ")
            buffer.Append("    DB_BODYKH_KBN, ")
            buffer.Append("    DB_HOMESHAR_KBN, ")
            buffer.Append("    DB_UNDKKJ_KBN, ")
            buffer.Append("    DB_JGSHKCALC_KBN, ")
            buffer.Append("    DB_IRYRNK_KBN, ")
            buffer.Append("    DB_SYOJTK_KBN, ")
            buffer.Append("    DB_MSTSBT_KBN,")
            buffer.Append("    DB_SVSSPL_CONT,")
            buffer.Append("    DB_SJGSARAKSN_KBN,")
            buffer.Append("    DB_SJGSSCLKSN_KBN,")
            buffer.Append("    DB_MAMGSVSKSN_KBN,")
            buffer.Append("    DB_SYOGUKSN_KBN, ")
            buffer.Append("    DB_SYOGUKSN_TNI) ")
            buffer.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' 予防サービスマスタをロードするSQL
        ''' </summary>
        ''' <returns>サービス一覧ロード用のSQL文字列</returns>
        Private Function CreateInsertPreventiveCareServiceLoadSql() As String

            Dim buffer As StringBuilder = New StringBuilder()

            ' Same 72 columns in the same order as the T1MST01 load statement; the two lists must
            ' stay identical because one parameter setter serves both.
            buffer.Append("INSERT INTO T1MST04 (")
            buffer.Append("    DB_SVSSYU_COD, ")
            buffer.Append("    DB_SVSKMK_COD, ")
            buffer.Append("    DB_TKYSTA_YMD, ")
            buffer.Append("    DB_TKYEND_YMD, ")
            buffer.Append("    DB_MSTTNU_KBN, ")
            buffer.Append("    DB_SVSRYK_KNJ, ")
            buffer.Append("    DB_GSI_TNI, ")
            buffer.Append("    DB_TNISKB_COD, ")
            buffer.Append("    DB_STETNI_COD, ")
            buffer.Append("    DB_SNT_SUU, ")
            buffer.Append("    DB_GSISKB_KBN, ")
            buffer.Append("    DB_SGN_SUU, ")
            buffer.Append("    DB_HHSHGT_KBN, ")
            buffer.Append("    DB_HHKEIYKG_KBN, ")
            buffer.Append("    DB_HHSYSN1_KBN, ")
            buffer.Append("    DB_HHSYSN2_KBN, ")
            buffer.Append("    DB_HHSYKG1XX_KBN, ")
            buffer.Append("    DB_HHSYKG2XX_KBN, ")
            buffer.Append("    DB_HHSYKG3XX_KBN, ")
            buffer.Append("    DB_HHSYKG4XX_KBN, ")
            buffer.Append("    DB_HHSYKG5XX_KBN, ")
            buffer.Append("    DB_HHSOLDSOT_KBN, ")
            buffer.Append("    DB_TBTIKKSNX_KBN, ")
            buffer.Append("    DB_SVSJITDAY_KBN, ")
            buffer.Append("    DB_SKULMT_KBN, ")
            buffer.Append("    DB_KINMETKNR_KBN, ")
            buffer.Append("    DB_GHKDAY_KBN, ")
            buffer.Append("    DB_TAKJSN_KBN, ")
            buffer.Append("    DB_SUMKSIJKN_KBN, ")
            buffer.Append("    DB_TEIJIN_KBN, ")
            buffer.Append("    DB_JGSSST_KBN, ")
            buffer.Append("    DB_SSTRUI_KBN, ")
            buffer.Append("    DB_SYOYOU_STA, ")
            buffer.Append("    DB_SYOYOU_END, ")
            buffer.Append("    DB_JGSJINHIT_KBN, ")
            buffer.Append("    DB_KNUKRNSDO_KBN, ")
            buffer.Append("    DB_RIHKSN_KBN, ")
            buffer.Append("    DB_YKNKNMKJN_KBN, ")
            buffer.Append("    DB_THUSPB_KBN, ")
            buffer.Append("    DB_SVSROM_KBN, ")
            buffer.Append("    DB_MNGSTD_KBN, ")
            buffer.Append("    DB_KINDCALC_KBN, ")
            buffer.Append("    DB_SVSRYO_KBN, ")
            buffer.Append("    DB_TORIUSR_CNT, ")
            buffer.Append("    DB_TTJGSCALC_KBN, ")
            buffer.Append("    DB_OTSVSSYU_COD, ")
            buffer.Append("    DB_DAJGSCALC_KBN, ")
            buffer.Append("    DB_TTJGSHOU_KBN, ")
            buffer.Append("    DB_TERCARE_KBN, ")
            buffer.Append("    DB_EYMNG_KBN, ")
            buffer.Append("    DB_KOUKJ_KBN, ")
            buffer.Append("    DB_YGNINCARE_KBN, ")
            buffer.Append("    DB_KINUKE_KBN, ")
            buffer.Append("    DB_ONCALL_KBN, ")
            buffer.Append("    DB_TTJGSKYT_KBN, ")
            buffer.Append("    DB_UNITCARE_KBN, ")
            buffer.Append("    DB_JYUTAI_KBN, ")
            buffer.Append("    DB_JUNUNTCARE_KBN, ")
            buffer.Append("    DB_ANZNKNR_KBN, ")
            buffer.Append("    DB_BODYKH_KBN, ")
            buffer.Append("    DB_HOMESHAR_KBN, ")
            buffer.Append("    DB_UNDKKJ_KBN, ")
            buffer.Append("    DB_JGSHKCALC_KBN, ")
            buffer.Append("    DB_IRYRNK_KBN, ")
            buffer.Append("    DB_SYOJTK_KBN, ")
            buffer.Append("    DB_MSTSBT_KBN, ")
            buffer.Append("    DB_SVSSPL_CONT,")
            buffer.Append("    DB_SJGSARAKSN_KBN,")
            buffer.Append("    DB_SJGSSCLKSN_KBN,")
            buffer.Append("    DB_MAMGSVSKSN_KBN,")
            buffer.Append("    DB_SYOGUKSN_KBN, ")
            buffer.Append("    DB_SYOGUKSN_TNI) ")
            buffer.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' サービスマスタを更新するSQL
        ''' </summary>
        ''' <returns>サービス編集用のSQL文字列</returns>
        Private Function CreateUpdateCareServiceSql() As String
            ' 46 SET columns followed by the four key columns; SetUpdateParameters adds the SET
            ' values first and the key values last, in this order.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("UPDATE T1MST01 SET ")
            buffer.Append("    DB_TKYEND_YMD = ?, ")
            buffer.Append("    DB_SVSRYK_KNJ = ?, ")
            buffer.Append("    DB_GSI_TNI = ?, ")
            buffer.Append("    DB_TNISKB_COD = ?, ")
            buffer.Append("    DB_STETNI_COD = ?, ")
            buffer.Append("    DB_SNT_SUU = ?, ")
            buffer.Append("    DB_GSISKB_KBN = ?, ")
            buffer.Append("    DB_SGN_SUU = ?, ")
            buffer.Append("    DB_HHSHGT_KBN = ?, ")
            buffer.Append("    DB_HHKEIYKG_KBN = ?, ")
            buffer.Append("    DB_HHSYSN1_KBN = ?, ")
            buffer.Append("    DB_HHSYSN2_KBN = ?, ")
            buffer.Append("    DB_HHSYKG1XX_KBN = ?, ")
            buffer.Append("    DB_HHSYKG2XX_KBN = ?, ")
            buffer.Append("    DB_HHSYKG3XX_KBN = ?, ")
            buffer.Append("    DB_HHSYKG4XX_KBN = ?, ")
            buffer.Append("    DB_HHSYKG5XX_KBN = ?, ")
            buffer.Append("    DB_HHSOLDSOT_KBN = ?, ")
            buffer.Append("    DB_TBTIKKSNX_KBN = ?, ")
            buffer.Append("    DB_SVSJITDAY_KBN = ?, ")
            buffer.Append("    DB_SKULMT_KBN = ?, ")
            buffer.Append("    DB_KINMETKNR_KBN = ?, ")
            buffer.Append("    DB_GHKDAY_KBN = ?, ")
            buffer.Append("    DB_TAKJSN_KBN = ?, ")
            buffer.Append("    DB_SUMKSIJKN_KBN = ?, ")
            buffer.Append("    DB_TEIJIN_KBN = ?, ")
            buffer.Append("    DB_JGSSST_KBN = ?, ")
            buffer.Append("    DB_SSTRUI_KBN = ?, ")
            buffer.Append("    DB_SYOYOU_STA = ?, ")
            buffer.Append("    DB_SYOYOU_END = ?, ")
            buffer.Append("    DB_JGSJINHIT_KBN = ?, ")
            buffer.Append("    DB_KNUKRNSDO_KBN = ?, ")
            buffer.Append("    DB_RIHKSN_KBN = ?, ")
            buffer.Append("    DB_YKNKNMKJN_KBN = ?, ")
            buffer.Append("    DB_THUSPB_KBN = ?, ")
            buffer.Append("    DB_SVSROM_KBN = ?, ")
            buffer.Append("    DB_MNGSTD_KBN = ?, ")
            buffer.Append("    DB_KINDCALC_KBN = ?, ")
            buffer.Append("    DB_SVSRYO_KBN = ?, ")
            buffer.Append("    DB_SJGSARAKSN_KBN = ?, ")
            buffer.Append("    DB_SJGSSCLKSN_KBN = ?, ")
            buffer.Append("    DB_MAMGSVSKSN_KBN = ?, ")
            buffer.Append("    DB_SYOGUKSN_KBN = ?, ")
            buffer.Append("    DB_SYOGUKSN_TNI = ?, ")
            buffer.Append("    DB_OTSVSSYU_COD = ?, ")
            buffer.Append("    DB_TERCARE_KBN = ? ")
            buffer.Append("WHERE DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD = ? AND DB_MSTTNU_KBN = ?")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' サービスマスタ全件を削除するSQL(本体)
        ''' </summary>
        ''' <returns>サービスを削除するSQL文字列</returns>
        Private Function CreateDeleteAllCareServicesSql() As IList

            Dim str As String
            Dim sqls As ArrayList = New ArrayList()

            str = Nothing

            ' Keeps the rows DeleteAllCareServices retains, as worked through there. The NOT IN
            ' test is not true for a NULL DB_MSTSBT_KBN, so such rows are removed as well.
            str = "SELECT * INTO T1MST01TEMP FROM T1MST01 WHERE DB_MSTSBT_KBN NOT IN ('1', '2') AND (DB_MSTSBT_KBN <> '3' OR DB_MSTTNU_KBN <> '0')"
            sqls.Add(str)

            str = "DROP TABLE T1MST01"
            sqls.Add(str)

            str = "SELECT * INTO T1MST01 FROM T1MST01TEMP"
            sqls.Add(str)

            ' SELECT ... INTO copies data and column types but not keys, so the primary key on
            ' kind, item, start date and hand-entry flag is added again before the temp table is
            ' dropped.
            str = "ALTER TABLE T1MST01 ADD PRIMARY KEY (DB_SVSSYU_COD,DB_SVSKMK_COD,DB_TKYSTA_YMD,DB_MSTTNU_KBN)"
            sqls.Add(str)

            str = "DROP TABLE T1MST01TEMP"
            sqls.Add(str)

            Return sqls

        End Function

        ''' <summary>
        ''' サービスマスタ全件を削除するSQL(予防)
        ''' 一覧取込に基き、実データを削除する
        ''' </summary>
        ''' <returns>サービスを削除するSQL文字列</returns>
        Private Function CreateDeleteAllT1MST04Sql() As IList

            Dim str As String
            Dim sqls As ArrayList = New ArrayList()

            str = Nothing

            ' WHERE 1<>1 is never true, so the temp table gets T1MST04's columns and no rows;
            ' after the swap and key restore, T1MST04 is empty but keeps its structure.
            str = "SELECT * INTO T1MST04TEMP FROM T1MST04 WHERE 1<>1"
            sqls.Add(str)

            str = "DROP TABLE T1MST04"
            sqls.Add(str)

            str = "SELECT * INTO T1MST04 FROM T1MST04TEMP"
            sqls.Add(str)

            str = "ALTER TABLE T1MST04 ADD PRIMARY KEY (DB_SVSSYU_COD,DB_SVSKMK_COD,DB_TKYSTA_YMD,DB_MSTTNU_KBN)"
            sqls.Add(str)

            str = "DROP TABLE T1MST04TEMP"
            sqls.Add(str)

            Return sqls

        End Function

        ''' <summary>
        ''' サービスマスタ（居宅介護支援）削除SQL
        ''' 一覧取込時に実データを削除する
        ''' </summary>
        Private Function CreateDeleteCareServicesSql() As IList

            Dim str As String
            Dim sqls As ArrayList = New ArrayList()

            ' Keeps only kinds '59' and '81'; every other T1MST01 row, loaded or hand-entered, is
            ' dropped by the swap.
            str = "SELECT * INTO T1MST01TEMP FROM T1MST01 WHERE DB_SVSSYU_COD IN ('59', '81') "
            sqls.Add(str)

            str = "DROP TABLE T1MST01"
            sqls.Add(str)

            str = "SELECT * INTO T1MST01 FROM T1MST01TEMP"
            sqls.Add(str)

            str = "ALTER TABLE T1MST01 ADD PRIMARY KEY (DB_SVSSYU_COD,DB_SVSKMK_COD,DB_TKYSTA_YMD,DB_MSTTNU_KBN)"
            sqls.Add(str)

            str = "DROP TABLE T1MST01TEMP"
            sqls.Add(str)

            Return sqls
        End Function

        ''' <summary>
        ''' サービスマスタを１件削除するSQL
        ''' </summary>
        ''' <returns>サービスを削除するSQL文字列</returns>
        ''' <remarks>
        ''' 削除する実データは手入力区分＝“1”のもの
        ''' </remarks>
        Private Function CreateDeleteCareServiceSql() As String
            ' The flag value '1' is literal in the text, so there are three placeholders: kind,
            ' item and start date.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("DELETE FROM T1MST01 ")
            buffer.Append("WHERE ")
            buffer.Append("    DB_SVSSYU_COD = ? ")
            buffer.Append("    AND DB_SVSKMK_COD = ? ")
            buffer.Append("    AND DB_TKYSTA_YMD = ? ")
            buffer.Append("    AND DB_MSTTNU_KBN = '1'")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' サービスマスタ一覧描画用のSQLを生成する
        ''' </summary>
        ''' <returns>サービス一覧描画用のSQL文字列 ※引数の条件に該当するデータ</returns>
        Private Function CreateFindCareServicesSql() As String
            ' Two placeholders, hand-entry flag first and service type second, matching
            ' SetSelectAllParameters; the sort puts the newest start date first within each kind
            ' and item.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT * FROM T1MST01 ")
            buffer.Append("WHERE ")
            buffer.Append("    DB_MSTTNU_KBN = ? ")
            buffer.Append("    AND DB_MSTSBT_KBN = ? ")
            buffer.Append("ORDER BY ")
            buffer.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' サービス区分に属するサービスマスタ一覧を描画するSQLを生成する
        ''' </summary>
        ''' <returns>サービス一覧描画用のSQL文字列</returns>
        Private Function CreateFindCareServicesByServiceKindInputSql() As String
            ' Four placeholders in the order kind, flag, service type, start bound. DB_TKYSTA_YMD
            ' < ? is strict, so a row starting exactly on the bound is excluded.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT * FROM T1MST01 ")
            buffer.Append("WHERE ")
            buffer.Append("    DB_SVSSYU_COD = ? ")
            buffer.Append("    AND DB_MSTTNU_KBN = ? ")
            buffer.Append("    AND DB_MSTSBT_KBN = ? ")
            buffer.Append("    AND DB_TKYSTA_YMD < ? ")
            buffer.Append("ORDER BY ")
            buffer.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' サービス区分に属するサービスマスタ一覧を描画するSQLを生成する
        ''' </summary>
        ''' <returns>サービス一覧描画用のSQL文字列</returns>
        Private Function CreateFindCareServicesByServiceKindSql() As String
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT * FROM T1MST01 ")
            buffer.Append("WHERE ")
            ' The same date fills both the start <= ? and end >= ? tests, so a row whose start and
            ' end both equal the date is still included.
            buffer.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? AND DB_SVSSYU_COD = ? AND DB_MSTTNU_KBN = ? ")
            buffer.Append("ORDER BY ")
            buffer.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' サービスマスタ一覧を描画するSQL(処遇改善加算)
        ''' </summary>
        ''' <returns>サービス一覧描画用のSQL文字列</returns>
        Private Function CreateFindCareServicesByServiceKindSqlForSyoguksn() As String
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT * FROM T1MST01 ")
            buffer.Append("WHERE ")
            ' Same filter as CreateFindCareServicesByServiceKindSql plus DB_SYOGUKSN_KBN IS NOT
            ' NULL; the extra sort keys order rows of equal kind, item and start date by that flag
            ' and then by facility type.
            buffer.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? AND DB_SVSSYU_COD = ? AND DB_MSTTNU_KBN = ? ")
            buffer.Append("AND DB_SYOGUKSN_KBN IS NOT NULL ")
            buffer.Append("ORDER BY ")
            buffer.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC, DB_SYOGUKSN_KBN, DB_SSTRUI_KBN")

            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' サービスマスタを１件取得するSQL
        ''' </summary>
        ''' <returns>サービス一覧描画用のSQL文字列</returns>
        Private Function CreateFindCareServiceSql() As String
            ' Placeholder order is kind, item, flag, start bound, end bound, matching
            ' SetFindCareServiceParameters; with no ORDER BY, FindCareService takes whichever
            ' matching row the provider returns first.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT * FROM T1MST01 ")
            buffer.Append("WHERE ")
            buffer.Append("    DB_SVSSYU_COD = ? ")
            buffer.Append("    AND DB_SVSKMK_COD = ? ")
            buffer.Append("    AND DB_MSTTNU_KBN = ? ")
            buffer.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' Unconditional update used by UpdateCareServices: every T1MST04 row gets DB_MSTTNU_KBN
        ''' '1', and there are no placeholders.
        ''' </summary>
        Private Function CreateUpdateCareServicesSql() As String
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("UPDATE T1MST04  ")
            buffer.Append("SET DB_MSTTNU_KBN = '1' ")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' サービスマスタを１件取得するSQL
        ''' </summary>
        ''' <returns>サービス一覧描画用のSQL文字列</returns>
        Private Function CreateFindSupportCareServiceSql() As String
            ' Identical to CreateFindCareServiceSql except that it reads T1MST04, so the same
            ' parameters apply in the same order.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT * FROM T1MST04 ")
            buffer.Append("WHERE ")
            buffer.Append("    DB_SVSSYU_COD = ? ")
            buffer.Append("    AND DB_SVSKMK_COD = ? ")
            buffer.Append("    AND DB_MSTTNU_KBN = ? ")
            buffer.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' 主キー検索を行うSQL
        ''' </summary>
        ''' <returns>主キーに該当するサービスを検索するSQL文字列</returns>
        Private Function CreateFindByPrimaryKeySql() As String
            ' Four placeholders for the full primary key, in the order SetPrimaryKeyParameters
            ' adds them: kind, item, start date, flag.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT * FROM T1MST01 ")
            buffer.Append("WHERE ")
            buffer.Append("    DB_SVSSYU_COD = ? ")
            buffer.Append("    AND DB_SVSKMK_COD = ? ")
            buffer.Append("    AND DB_TKYSTA_YMD = ? ")
            buffer.Append("    AND DB_MSTTNU_KBN = ?")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' サービスマスタの件数を取得するSQL
        ''' </summary>
        ''' <returns>件数を取得するSQL文字列</returns>
        Private Function CreateGetCountOfCareService() As String
            Dim buffer As StringBuilder = New StringBuilder()
            ' No placeholders; the service types '1' and '2' are literals in the text.
            buffer.Append("SELECT COUNT(*) FROM T1MST01 ")
            buffer.Append("WHERE DB_MSTSBT_KBN IN ('1', '2')")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' サービスマスタ(地域密着型サービス)の件数を取得する。
        ''' </summary>
        ''' <param name="input">手入力区分</param>
        ''' <returns>件数を取得するSQL文字列</returns>
        Private Function CreateGetCountOfCommunityServiceSql(ByVal input As Boolean) As String
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT COUNT(*) FROM T1MST01 ")
            buffer.Append("WHERE DB_MSTSBT_KBN = '3' ")
            If input Then
                buffer.Append("    AND DB_MSTTNU_KBN = '1'")
            Else
                buffer.Append("    AND DB_MSTTNU_KBN = '0'")
            End If
            Return buffer.ToString()

        End Function

        ''' <summary>
        ''' サービスマスタ(地域密着型サービス)の件数を取得する。
        ''' </summary>
        ''' <returns>件数を取得するSQL文字列</returns>
        Private Function CreateGetCountOfCommunityServiceSql() As String
            ' Kind and item are the only placeholders; service type '3' and flag '0' are literals,
            ' so only loaded rows of that type are counted.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT COUNT(*) FROM T1MST01 ")
            buffer.Append("WHERE ")
            buffer.Append("    DB_MSTSBT_KBN = '3' ")
            buffer.Append("    AND DB_MSTTNU_KBN = '0' ")
            buffer.Append("    AND DB_SVSSYU_COD = ? ")
            buffer.Append("    AND DB_SVSKMK_COD = ?")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' サービスマスタの件数を取得する。(主キー指定)
        ''' </summary>
        ''' <returns>件数を取得するSQL文字列</returns>
        Private Function CreateGetCountOfServiceSql() As String
            ' Three placeholders: the date twice, then the kind, in the order
            ' SetGetCountOfServiceParameters binds them; the hand-entry flag is not tested.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT COUNT(*) FROM T1MST01 ")
            buffer.Append("WHERE ")
            buffer.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ")
            buffer.Append("    AND DB_SVSSYU_COD = ?")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' 設定されているサービス以外のサービスの件数を取得するSQL(チェック処理用)
        ''' </summary>
        ''' <returns>件数を取得するSQL文字列</returns>
        Private Function CreateGetCountExcludeDefaultSql() As String
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT COUNT(*) FROM T1MST01 ")
            buffer.Append("WHERE ")
            buffer.Append("    DB_SVSSYU_COD NOT IN ('43', '46', '59')")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' 食費の標準利用料を検索するSQL
        ''' </summary>
        ''' <returns>標準利用料取得用のSQL文字列</returns>
        Private Function CreateFindFoodResidentCostsSql() As String
            ' MID(DB_SVSKMK_COD, 1, 2) takes the first two characters of the item code; the three
            ' placeholders are that prefix and then the date twice, and results are sorted by item
            ' code.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT * FROM T1MST01 ")
            buffer.Append("WHERE ")
            buffer.Append("    DB_SVSSYU_COD = '59' ")
            buffer.Append("    AND MID(DB_SVSKMK_COD, 1, 2) = ? ")
            buffer.Append("    AND DB_TKYSTA_YMD <= ? ")
            buffer.Append("    AND DB_TKYEND_YMD >= ? ")
            buffer.Append("ORDER BY DB_SVSKMK_COD")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' 加算の有無を判定する情報を取得するSQL
        ''' </summary>
        ''' <returns>加算判定情報取得用のSQL文字列</returns>
        Private Function GetKaSanServiceSql() As String
            ' Reads T0CTR02, not the service master. The two month columns are compared with the
            ' value GetKaSanService builds, and all three flag columns must be '0' for a row to be
            ' found.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT * FROM T0CTR02 ")
            buffer.Append("WHERE ")
            buffer.Append("    DB_SVSSYU_COD = ? ")
            buffer.Append("    AND DB_SVSKMK_COD = ? ")
            buffer.Append("    AND DB_TKYSTA_YMM <= ? ")
            buffer.Append("    AND DB_TKYEND_YMM >= ? ")
            buffer.Append("    AND ( DB_TBTIKKSNX_KH = '0' ")
            buffer.Append("    AND DB_SJGSKSN_KH = '0' ")
            buffer.Append("    AND DB_MAMGSVSKSN_KH = '0' ) ")

            Return buffer.ToString()

        End Function

        ''' <summary>
        ''' マスタ使用制御情報テーブル更新SQL(更新)
        ''' </summary>
        ''' <returns>マスタ使用制御情報テーブル更新SQL(更新)</returns>
        Private Function CreateUpdateRyoJyotaiCode() As String
            ' No WHERE clause: the status code is written to every T9KNR01 row.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("UPDATE T9KNR01 ")
            buffer.Append("SET DB_RYO_JYOTAI_CD = ? ")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' マスタ使用制御情報テーブル更新SQL(挿入)
        ''' </summary>
        ''' <returns>マスタ使用制御情報テーブル更新SQL(挿入)</returns>
        Private Function CreateInsertRyoJyotaiCode() As String
            Dim buffer As StringBuilder = New StringBuilder()
            ' No column list, so the three values fill T9KNR01's columns in table order; the
            ' statement only succeeds if the table has exactly three columns.
            buffer.Append(" INSERT INTO T9KNR01 ")
            buffer.Append(" VALUES ( ?, ?, ? ) ")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' マスタ使用制御情報テーブル更新SQL(更新)
        ''' </summary>
        ''' <returns>マスタ使用制御情報テーブル更新SQL(更新)</returns>
        Private Function CreateUpdateTtkTsdYmd() As String
            ' No WHERE clause: both date columns change on every T9KNR01 row, TTK bound first and
            ' TSD second, as SetUpdateMasterUseInfoParameters2 adds them.
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("UPDATE T9KNR01 ")
            buffer.Append("SET DB_TTK_YMD = ?, ")
            buffer.Append("    DB_TSD_YMD = ?  ")
            Return buffer.ToString()
        End Function

        ''' <summary>
        ''' Builds the same statement text as CreateFindFoodResidentCostsSql: kind '59', a
        ''' two-character item-code prefix and a date that must lie within the row's range.
        ''' </summary>
        Private Function CreateFindYmdForTry() As String
            Dim buffer As StringBuilder = New StringBuilder()
            buffer.Append("SELECT * FROM T1MST01 ")
            buffer.Append("WHERE ")
            buffer.Append("    DB_SVSSYU_COD = '59' ")
            buffer.Append("    AND MID(DB_SVSKMK_COD, 1, 2) = ? ")
            buffer.Append("    AND DB_TKYSTA_YMD <= ? ")
            buffer.Append("    AND DB_TKYEND_YMD >= ? ")
            buffer.Append("ORDER BY DB_SVSKMK_COD")
            Return buffer.ToString()
        End Function


        ''' <summary>
        ''' Copy statements for MoveMasterInfo with flg 0, run in the order T1MST01, T1MST05,
        ''' T1MST02. The T1MST01 filter excludes kinds '59' and '81', the kinds
        ''' CreateDeleteSeikiMasterSql keeps, so after copy and delete those rows stay only in
        ''' T1MST01.
        ''' </summary>
        Private Function CreateMoveSeikiMasterIntoHikaeSql1() As IList

            Dim str As String
            Dim sqls As ArrayList = New ArrayList()

            str = "INSERT INTO T9MST01 SELECT * FROM T1MST01 WHERE DB_SVSSYU_COD <> '59' AND DB_SVSSYU_COD <> '81' "
            sqls.Add(str)
            str = "INSERT INTO T9MST05 SELECT * FROM T1MST05 WHERE DB_PWI_BAN = '000000' "
            sqls.Add(str)

            str = "INSERT INTO T9MST02 SELECT * FROM T1MST02 "
            sqls.Add(str)

            Return sqls
        End Function

        ''' <summary>
        ''' Reverse copy for flg 1: every row of each T9MST table is inserted into its T1MST
        ''' counterpart without a filter, so the T1 tables are expected to have had those rows
        ''' removed first, as DeleteMasterInfo does.
        ''' </summary>
        Private Function CreateMoveHikaeMasterIntoSeikiSql() As IList

            Dim str As String
            Dim sqls As ArrayList = New ArrayList()

            str = "INSERT INTO T1MST01 SELECT * FROM T9MST01 "
            sqls.Add(str)
            str = "INSERT INTO T1MST05 SELECT * FROM T9MST05 "
            sqls.Add(str)

            str = "INSERT INTO T1MST02 SELECT * FROM T9MST02 "
            sqls.Add(str)

            Return sqls
        End Function

        ''' <summary>
        ''' Statements for DeleteMasterInfo: T1MST01 is rebuilt through a temp table keeping kinds
        ''' '59' and '81' and gets its primary key back, then T1MST05 rows with DB_PWI_BAN '000000'
        ''' and all T1MST02 rows are deleted.
        ''' </summary>
        Private Function CreateDeleteSeikiMasterSql() As IList

            Dim str As String
            Dim sqls As ArrayList = New ArrayList()

            'サービスマスタ1はテーブル構造を元に戻す
            'delete → select insert
            '請求用マスタ1
            str = "SELECT * INTO T1MST01TEMP FROM T1MST01 WHERE DB_SVSSYU_COD = '59' OR DB_SVSSYU_COD = '81'"
            sqls.Add(str)
            str = "DROP TABLE T1MST01"
            sqls.Add(str)
            str = "SELECT * INTO T1MST01 FROM T1MST01TEMP"
            sqls.Add(str)

            str = "ALTER TABLE T1MST01 ADD PRIMARY KEY (DB_SVSSYU_COD,DB_SVSKMK_COD,DB_TKYSTA_YMD,DB_MSTTNU_KBN)"
            sqls.Add(str)

            str = "DROP TABLE T1MST01TEMP"
            sqls.Add(str)

            '請求用マスタ5
            str = "DELETE FROM T1MST05 WHERE DB_PWI_BAN = '000000' "
            sqls.Add(str)
            '請求用マスタ2
            str = "DELETE FROM T1MST02 "
            sqls.Add(str)

            Return sqls
        End Function

        ''' <summary>
        ''' Plain deletes of all rows in T9MST01, T9MST02 and T9MST05, run in that order by
        ''' DeleteHikaeMasterInfo.
        ''' </summary>
        Private Function CreateDeleteHikaeMasterSql() As IList


            Dim str As String
            Dim sqls As ArrayList = New ArrayList()

            '控えマスタ1
            str = "DELETE FROM T9MST01 "
            sqls.Add(str)
            '控えマスタ2
            str = "DELETE FROM T9MST02 "
            sqls.Add(str)
            '控えマスタ5
            str = "DELETE FROM T9MST05 "
            sqls.Add(str)
            Return sqls
        End Function

        ''' <summary>
        ''' 一覧取込結果の居宅サービスマスタから全件検索するSQL文を作成する
        ''' </summary>
        ''' <returns>一覧取込結果→居宅介護支援マスタサービス検索SQL</returns>
        Private Function CreateFindCareServiceMasterTrySql() As String

            ' Selects every column in table order; MoveMasterInfoFromTry relies on that order
            ' matching T1MST01 when it binds values by position.
            Return "SELECT * FROM TTMST01 "

        End Function

        ''' <summary>
        ''' 一覧取込結果の医療系マスタから全件検索するSQL文を作成する
        ''' </summary>
        ''' <returns>一覧取込結果→医療系マスタ検索SQL</returns>
        Private Function CreateFindMedicalCaresMasterTrySql() As String

            Return "SELECT * FROM TTMST02 "

        End Function

        ''' <summary>
        ''' 一覧取込結果の事業所指定マスタから全件検索するSQL文を作成する
        ''' </summary>
        ''' <returns>一覧取込結果→事業所指定マスタ検索SQL</returns>
        Private Function CreateFindEnterpriseServiceMasterTrySql() As String

            Return "SELECT * FROM TTMST05 "

        End Function

        ''' <summary>
        ''' 指定テーブルへ全カラム分の値を挿入するSQL文を作成する
        ''' </summary>
        ''' <returns>挿入用SQL</returns>
        Private Function CreateInsertMasterSql(ByVal tableId As String, ByVal colCount As Integer) As String

            ' Builds INSERT INTO tableId VALUES with colCount placeholders: the loop adds colCount
            ' - 1 "?, " entries and the closing "?" supplies the last. For colCount 3 the loop
            ' runs for i = 0 and 1, giving three placeholders. With colCount 0 or 1 the loop does
            ' not run and a single placeholder results. tableId is concatenated into the text; the
            ' only callers pass the literals T1MST01, T1MST02 and T1MST05.
            Dim sql As StringBuilder
            sql = New StringBuilder

            sql.Append(" INSERT INTO  ")
            sql.Append(tableId)
            sql.Append(" VALUES ( ")

            For i As Integer = 0 To colCount - 2
                sql.Append(" ?, ")
            Next

            sql.Append(" ? ) ")

            Return sql.ToString

        End Function

        ''' <summary>
        ''' 予防サービスマスタの手入力区分更新用SQLを生成する
        ''' </summary>
        ''' <returns>更新用SQL</returns>
        Private Function CreateUpdateMsttnuKbn() As String
            ' One placeholder for the new flag value; no WHERE clause, so every T1MST04 row is
            ' affected.
            Dim sql As StringBuilder = New StringBuilder
            sql.Append(" UPDATE T1MST04 ")
            sql.Append(" SET DB_MSTTNU_KBN = ? ")
            Return sql.ToString()
        End Function

        ''' <summary>
        ''' サービスマスタ挿入用パラメータセット(請求用)
        ''' </summary>
        ''' <param name="command">SQLCommandオブジェクト</param>
        ''' <param name="careService">サービス情報</param>
        Private Sub SetInsertParameters(ByRef command As System.Data.IDbCommand, ByVal careService As Business.Master.TO.CareService)
            ' Positional binding: each Add must sit in the same position as its column in
            ' CreateInsertCareServiceSql, because OLE DB matches '?' placeholders by order and
            ' uses the names only as labels. The three key values are bound as returned, while the
            ' other values pass through DBUtil.ToObj.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", careService.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", careService.GetServiceItemCode()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", careService.GetStartDate()))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(careService.GetEndDate())))
            ' The fixed '1' marks the row as hand-entered; loaded rows written by
            ' SetInsertLoadParameters get '0' instead.
            command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            command.Parameters.Add(New OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(careService.GetServiceName())))
            command.Parameters.Add(New OleDbParameter("DB_GSI_TNI", DBUtil.ToObj(careService.GetUnitage())))
            command.Parameters.Add(New OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(careService.GetUnitageType())))
            command.Parameters.Add(New OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(careService.GetCalcUnit())))
            command.Parameters.Add(New OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(careService.GetCalcPriod())))
            command.Parameters.Add(New OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(careService.GetCombType())))
            command.Parameters.Add(New OleDbParameter("DB_SGN_SUU", DBUtil.ToObj(careService.GetLimitCount())))
            command.Parameters.Add(New OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(careService.GetNonSupport())))
            command.Parameters.Add(New OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(careService.GetProgressSupport())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(careService.GetNeedOfSupport1())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(careService.GetNeedOfSupport2())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare1())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare2())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare3())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare4())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare5())))
            command.Parameters.Add(New OleDbParameter("DB_HHSOLDSOT_KBN", DBUtil.ToObj(careService.GetOldMeasure)))
            ' The nested configuration objects are fetched once; the values that follow interleave
            ' service, search, control and calculation settings in the SQL's column order rather
            ' than grouping them by object.
            Dim cc = careService.GetControlConfiguration()
            Dim sc = careService.GetSearchConfiguration()
            Dim calcConst = careService.GetCalcConstraint()
            command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(sc.GetSpecialAreaAdder())))
            command.Parameters.Add(New OleDbParameter("DB_SVSJITDAY_KBN", DBUtil.ToObj(cc.GetServiceDayType())))
            command.Parameters.Add(New OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(cc.GetSupplyLimitType())))
            command.Parameters.Add(New OleDbParameter("DB_KINMETKNR_KBN", DBUtil.ToObj(cc.GetEmergencyCalcType())))
            command.Parameters.Add(New OleDbParameter("DB_GHKDAY_KBN", DBUtil.ToObj(cc.GetOvernightType())))
            command.Parameters.Add(New OleDbParameter("DB_TAKJSN_KBN", DBUtil.ToObj(cc.GetConsultationType())))
            command.Parameters.Add(New OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(careService.GetRemarksCondition)))
            command.Parameters.Add(New OleDbParameter("DB_TEIJIN_KBN", DBUtil.ToObj(sc.GetOverLossType())))
            command.Parameters.Add(New OleDbParameter("DB_JGSSST_KBN", DBUtil.ToObj(sc.GetOfficeType())))
            command.Parameters.Add(New OleDbParameter("DB_SSTRUI_KBN", DBUtil.ToObj(sc.GetFacilityType())))
            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_STA", DBUtil.ToObj(sc.GetRequiredStartTime())))
            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_END", DBUtil.ToObj(sc.GetRequiredEndTime())))
            command.Parameters.Add(New OleDbParameter("DB_JGSJINHIT_KBN", DBUtil.ToObj(sc.GetAllocationType())))
            command.Parameters.Add(New OleDbParameter("DB_KNUKRNSDO_KBN", DBUtil.ToObj(sc.GetExerciseSystem())))
            command.Parameters.Add(New OleDbParameter("DB_RIHKSN_KBN", DBUtil.ToObj(sc.GetRehabilitation())))
            command.Parameters.Add(New OleDbParameter("DB_YKNKNMKJN_KBN", DBUtil.ToObj(sc.GetNightWorkBase())))
            command.Parameters.Add(New OleDbParameter("DB_THUSPB_KBN", DBUtil.ToObj(sc.GetAcknowledgmentWing())))
            command.Parameters.Add(New OleDbParameter("DB_SVSROM_KBN", DBUtil.ToObj(cc.GetServiceRoomType())))
            command.Parameters.Add(New OleDbParameter("DB_MNGSTD_KBN", DBUtil.ToObj(cc.GetManagementStandard())))
            command.Parameters.Add(New OleDbParameter("DB_KINDCALC_KBN", DBUtil.ToObj(cc.GetKindNumCalcType())))
            command.Parameters.Add(New OleDbParameter("DB_SVSRYO_KBN", DBUtil.ToObj(cc.GetServiceCondition())))
            command.Parameters.Add(New OleDbParameter("DB_SJGSARAKSN_KBN", DBUtil.ToObj(sc.GetOfficedivision())))
            command.Parameters.Add(New OleDbParameter("DB_SJGSSCLKSN_KBN", DBUtil.ToObj(sc.GetScaledivision())))
            command.Parameters.Add(New OleDbParameter("DB_MAMGSVSKSN_KBN", DBUtil.ToObj(sc.GetAreaivision())))

            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_KBN", DBUtil.ToObj(sc.GetSyoguksn())))
            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_TNI", DBUtil.ToObj(careService.GetUnitageSyoguksn())))

            command.Parameters.Add(New OleDbParameter("DB_OTSVSSYU_COD", DBUtil.ToObj((cc.GetExternalServiceKindCode()))))

            command.Parameters.Add(New OleDbParameter("DB_TERCARE_KBN", DBUtil.ToObj((calcConst.GetTerminalCareSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_MSTSBT_KBN", DBUtil.ToObj(careService.GetServiceType())))

        End Sub

        ''' <summary>
        ''' サービスマスタ（全サービス対象）取込挿入用パラメータセット(請求用)
        ''' </summary>
        ''' <param name="command">SQLCommandオブジェクト</param>
        ''' <param name="careService">サービス情報</param>
        Private Sub SetInsertLoadParameters(ByRef command As System.Data.IDbCommand, ByVal careService As Business.Master.TO.CareService)
            ' Appends 72 parameters in the column order shared by the T1MST01 and T1MST04 load
            ' statements. This method only appends, which is why InsertCareServices clears each
            ' command before calling it.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", careService.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", careService.GetServiceItemCode()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", careService.GetStartDate()))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(careService.GetEndDate())))
            ' Loaded rows are flagged '0'; UpdateCareServices and UpdateServiceMasterMsttnuKbn can
            ' later change the flag on every T1MST04 row.
            command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            command.Parameters.Add(New OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(careService.GetServiceName())))
            command.Parameters.Add(New OleDbParameter("DB_GSI_TNI", DBUtil.ToObj(careService.GetUnitage())))
            command.Parameters.Add(New OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(careService.GetUnitageType())))
            command.Parameters.Add(New OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(careService.GetCalcUnit())))
            command.Parameters.Add(New OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(careService.GetCalcPriod())))
            command.Parameters.Add(New OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(careService.GetCombType())))
            command.Parameters.Add(New OleDbParameter("DB_SGN_SUU", DBUtil.ToObj(careService.GetLimitCount())))
            command.Parameters.Add(New OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(careService.GetNonSupport())))
            command.Parameters.Add(New OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(careService.GetProgressSupport())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(careService.GetNeedOfSupport1())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(careService.GetNeedOfSupport2())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare1())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare2())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare3())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare4())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare5())))
            command.Parameters.Add(New OleDbParameter("DB_HHSOLDSOT_KBN", DBUtil.ToObj(careService.GetOldMeasure)))
            Dim cc = careService.GetControlConfiguration()
            Dim sc = careService.GetSearchConfiguration()

            command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(sc.GetSpecialAreaAdder())))
            command.Parameters.Add(New OleDbParameter("DB_SVSJITDAY_KBN", DBUtil.ToObj(cc.GetServiceDayType())))
            command.Parameters.Add(New OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(cc.GetSupplyLimitType())))
            command.Parameters.Add(New OleDbParameter("DB_KINMETKNR_KBN", DBUtil.ToObj(cc.GetEmergencyCalcType())))
            command.Parameters.Add(New OleDbParameter("DB_GHKDAY_KBN", DBUtil.ToObj(cc.GetOvernightType())))
            command.Parameters.Add(New OleDbParameter("DB_TAKJSN_KBN", DBUtil.ToObj(cc.GetConsultationType())))
            command.Parameters.Add(New OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(careService.GetRemarksCondition)))
            command.Parameters.Add(New OleDbParameter("DB_TEIJIN_KBN", DBUtil.ToObj(sc.GetOverLossType())))
            command.Parameters.Add(New OleDbParameter("DB_JGSSST_KBN", DBUtil.ToObj(sc.GetOfficeType())))
            command.Parameters.Add(New OleDbParameter("DB_SSTRUI_KBN", DBUtil.ToObj(sc.GetFacilityType())))
            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_STA", DBUtil.ToObj(sc.GetRequiredStartTime())))
            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_END", DBUtil.ToObj(sc.GetRequiredEndTime())))
            command.Parameters.Add(New OleDbParameter("DB_JGSJINHIT_KBN", DBUtil.ToObj(sc.GetAllocationType())))
            command.Parameters.Add(New OleDbParameter("DB_KNUKRNSDO_KBN", DBUtil.ToObj(sc.GetExerciseSystem())))
            command.Parameters.Add(New OleDbParameter("DB_RIHKSN_KBN", DBUtil.ToObj(sc.GetRehabilitation())))
            command.Parameters.Add(New OleDbParameter("DB_YKNKNMKJN_KBN", DBUtil.ToObj(sc.GetNightWorkBase())))
            command.Parameters.Add(New OleDbParameter("DB_THUSPB_KBN", DBUtil.ToObj(sc.GetAcknowledgmentWing())))
            command.Parameters.Add(New OleDbParameter("DB_SVSROM_KBN", DBUtil.ToObj(cc.GetServiceRoomType())))
            command.Parameters.Add(New OleDbParameter("DB_MNGSTD_KBN", DBUtil.ToObj(cc.GetManagementStandard())))
            command.Parameters.Add(New OleDbParameter("DB_KINDCALC_KBN", DBUtil.ToObj(cc.GetKindNumCalcType())))
            ' calcConst is fetched partway through the list but first used for DB_TTJGSHOU_KBN;
            ' where it is fetched has no effect on binding order.
            Dim calcConst = careService.GetCalcConstraint()
            command.Parameters.Add(New OleDbParameter("DB_SVSRYO_KBN", DBUtil.ToObj(cc.GetServiceCondition())))
            command.Parameters.Add(New OleDbParameter("DB_TORIUSR_CNT", DBUtil.ToObj(cc.GetAcceptUserCount())))
            command.Parameters.Add(New OleDbParameter("DB_TTJGSCALC_KBN", DBUtil.ToObj(cc.GetSpecialOfficeType())))
            command.Parameters.Add(New OleDbParameter("DB_OTSVSSYU_COD", DBUtil.ToObj((cc.GetExternalServiceKindCode()))))
            command.Parameters.Add(New OleDbParameter("DB_DAJGSCALC_KBN", DBUtil.ToObj((cc.GetBigOfficeCalcType()))))
            command.Parameters.Add(New OleDbParameter("DB_TTJGSHOU_KBN", DBUtil.ToObj((calcConst.GetSpecialOfficeCare()))))
            command.Parameters.Add(New OleDbParameter("DB_TERCARE_KBN", DBUtil.ToObj((calcConst.GetTerminalCareSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_EYMNG_KBN", DBUtil.ToObj((calcConst.GetNutritionSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_KOUKJ_KBN", DBUtil.ToObj((calcConst.GetOralUpgradeSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_YGNINCARE_KBN", DBUtil.ToObj((calcConst.GetYoungCareSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_KINUKE_KBN", DBUtil.ToObj((calcConst.GetEmergencySystem()))))
            command.Parameters.Add(New OleDbParameter("DB_ONCALL_KBN", DBUtil.ToObj((calcConst.GetNightCareSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_TTJGSKYT_KBN", DBUtil.ToObj((calcConst.GetSpecialOfficeSupport()))))
            command.Parameters.Add(New OleDbParameter("DB_UNITCARE_KBN", DBUtil.ToObj((calcConst.GetUnitCareSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_JYUTAI_KBN", DBUtil.ToObj((calcConst.GetSeriousSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_JUNUNTCARE_KBN", DBUtil.ToObj((calcConst.GetSemiUnitCareSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_ANZNKNR_KBN", DBUtil.ToObj((calcConst.GetSafetySystem()))))
            command.Parameters.Add(New OleDbParameter("DB_BODYKH_KBN", DBUtil.ToObj((calcConst.GetPhysicalConstraint()))))
            command.Parameters.Add(New OleDbParameter("DB_HOMESHAR_KBN", DBUtil.ToObj((calcConst.GetHomeShareSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_UNDKKJ_KBN", DBUtil.ToObj((calcConst.GetMotorAbilitySystem()))))
            command.Parameters.Add(New OleDbParameter("DB_JGSHKCALC_KBN", DBUtil.ToObj((calcConst.GetOfficeGrade()))))
            command.Parameters.Add(New OleDbParameter("DB_IRYRNK_KBN", DBUtil.ToObj((calcConst.GetMedicalLinkSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_SYOJTK_KBN", DBUtil.ToObj((calcConst.GetSmallHomeSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_MSTSBT_KBN", DBUtil.ToObj(careService.GetServiceType())))
            command.Parameters.Add(New OleDbParameter("DB_SVSSPL_CONT", DBUtil.ToObj(cc.GetServiceOfferContent)))
            command.Parameters.Add(New OleDbParameter("DB_SJGSARAKSN_KBN", DBUtil.ToObj(cc.GetSmallOfficeZoonType())))
            command.Parameters.Add(New OleDbParameter("DB_SJGSSCLKSN_KBN", DBUtil.ToObj(cc.GetSmallOfficeScopeType())))
            command.Parameters.Add(New OleDbParameter("DB_MAMGSVSKSN_KBN", DBUtil.ToObj(cc.GetServiceZoneType())))

            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_KBN", DBUtil.ToObj(cc.GetSyoguksn())))
            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_TNI", DBUtil.ToObj(careService.GetUnitageSyoguksn())))

        End Sub

        ''' <summary>
        ''' サービスマスタ更新用パラメータセット(請求用)
        ''' </summary>
        ''' <param name="command">SQLCommandオブジェクト</param>
        ''' <param name="careService">サービス情報</param>
        Private Sub SetUpdateParameters(ByRef command As System.Data.IDbCommand, ByVal careService As Business.Master.TO.CareService, ByVal input As Boolean)
            ' SET values come first, in CreateUpdateCareServiceSql's order, then the four key
            ' values for the WHERE clause; the key values only select the row and are not changed.
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(careService.GetEndDate())))
            command.Parameters.Add(New OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(careService.GetServiceName())))
            command.Parameters.Add(New OleDbParameter("DB_GSI_TNI", DBUtil.ToObj(careService.GetUnitage())))
            command.Parameters.Add(New OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(careService.GetUnitageType())))
            command.Parameters.Add(New OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(careService.GetCalcUnit())))
            command.Parameters.Add(New OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(careService.GetCalcPriod())))
            command.Parameters.Add(New OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(careService.GetCombType())))
            command.Parameters.Add(New OleDbParameter("DB_SGN_SUU", DBUtil.ToObj(careService.GetLimitCount())))
            command.Parameters.Add(New OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(careService.GetNonSupport())))
            command.Parameters.Add(New OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(careService.GetProgressSupport())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(careService.GetNeedOfSupport1())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(careService.GetNeedOfSupport2())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare1())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare2())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare3())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare4())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare5())))
            command.Parameters.Add(New OleDbParameter("DB_HHSOLDSOT_KBN", DBUtil.ToObj(careService.GetOldMeasure)))
            Dim cc = careService.GetControlConfiguration()
            Dim sc = careService.GetSearchConfiguration()
            Dim calcConst = careService.GetCalcConstraint()
            command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(sc.GetSpecialAreaAdder())))
            command.Parameters.Add(New OleDbParameter("DB_SVSJITDAY_KBN", DBUtil.ToObj(cc.GetServiceDayType())))
            command.Parameters.Add(New OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(cc.GetSupplyLimitType())))
            command.Parameters.Add(New OleDbParameter("DB_KINMETKNR_KBN", DBUtil.ToObj(cc.GetEmergencyCalcType())))
            command.Parameters.Add(New OleDbParameter("DB_GHKDAY_KBN", DBUtil.ToObj(cc.GetOvernightType())))
            command.Parameters.Add(New OleDbParameter("DB_TAKJSN_KBN", DBUtil.ToObj(cc.GetConsultationType())))
            command.Parameters.Add(New OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(careService.GetRemarksCondition)))
            command.Parameters.Add(New OleDbParameter("DB_TEIJIN_KBN", DBUtil.ToObj(sc.GetOverLossType())))
            command.Parameters.Add(New OleDbParameter("DB_JGSSST_KBN", DBUtil.ToObj(sc.GetOfficeType())))
            command.Parameters.Add(New OleDbParameter("DB_SSTRUI_KBN", DBUtil.ToObj(sc.GetFacilityType())))
            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_STA", DBUtil.ToObj(sc.GetRequiredStartTime())))
            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_END", DBUtil.ToObj(sc.GetRequiredEndTime())))
            command.Parameters.Add(New OleDbParameter("DB_JGSJINHIT_KBN", DBUtil.ToObj(sc.GetAllocationType())))
            command.Parameters.Add(New OleDbParameter("DB_KNUKRNSDO_KBN", DBUtil.ToObj(sc.GetExerciseSystem())))
            command.Parameters.Add(New OleDbParameter("DB_RIHKSN_KBN", DBUtil.ToObj(sc.GetRehabilitation())))
            command.Parameters.Add(New OleDbParameter("DB_YKNKNMKJN_KBN", DBUtil.ToObj(sc.GetNightWorkBase())))
            command.Parameters.Add(New OleDbParameter("DB_THUSPB_KBN", DBUtil.ToObj(sc.GetAcknowledgmentWing())))
            command.Parameters.Add(New OleDbParameter("DB_SVSROM_KBN", DBUtil.ToObj(cc.GetServiceRoomType())))
            command.Parameters.Add(New OleDbParameter("DB_MNGSTD_KBN", DBUtil.ToObj(cc.GetManagementStandard())))
            command.Parameters.Add(New OleDbParameter("DB_KINDCALC_KBN", DBUtil.ToObj(cc.GetKindNumCalcType())))
            command.Parameters.Add(New OleDbParameter("DB_SVSRYO_KBN", DBUtil.ToObj(cc.GetServiceCondition())))
            command.Parameters.Add(New OleDbParameter("DB_SJGSARAKSN_KBN", DBUtil.ToObj(sc.GetOfficedivision())))
            command.Parameters.Add(New OleDbParameter("DB_SJGSSCLKSN_KBN", DBUtil.ToObj(sc.GetScaledivision())))
            command.Parameters.Add(New OleDbParameter("DB_MAMGSVSKSN_KBN", DBUtil.ToObj(sc.GetAreaivision())))
            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_KBN", DBUtil.ToObj(sc.GetSyoguksn())))
            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_TNI", DBUtil.ToObj(careService.GetUnitageSyoguksn())))
            command.Parameters.Add(New OleDbParameter("DB_OTSVSSYU_COD", DBUtil.ToObj((cc.GetExternalServiceKindCode()))))
            command.Parameters.Add(New OleDbParameter("DB_TERCARE_KBN", DBUtil.ToObj((calcConst.GetTerminalCareSystem()))))
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", careService.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", careService.GetServiceItemCode()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", careService.GetStartDate()))
            ' input chooses which of the two rows sharing kind, item and start date is updated:
            ' True binds '1', False binds '0'.
            If input Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If


        End Sub

        ''' <summary>
        ''' サービスマスタ主キー用パラメータセット(請求用)
        ''' </summary>
        ''' <param name="command">SQLCommandオブジェクト</param>
        ''' <param name="input">手入力区分</param>
        ''' <param name="careService">サービス情報</param>
        Private Sub SetPrimaryKeyParameters(ByRef command As System.Data.IDbCommand, ByVal careService As Business.Master.TO.CareService, ByVal input As Boolean)
            ' Adds the full key in the order kind, item, start date, flag, matching
            ' CreateFindByPrimaryKeySql's placeholders; FindByPrimaryKey and DeleteCareService
            ' both call it.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", careService.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", careService.GetServiceItemCode()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", careService.GetStartDate()))
            If input Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If
        End Sub

        ''' <summary>
        ''' サービスマスタ(請求用)検索(select all)用のパラメータセット(請求用)
        ''' </summary>
        ''' <param name="command">SQLCommandオブジェクト</param>
        ''' <param name="serviceType">サービス区分</param>
        Private Sub SetSelectAllParameters(ByRef command As System.Data.IDbCommand, ByVal serviceType As Business.Master.TO.ServiceType, ByVal input As Boolean)
            ' Flag first, service type second, matching CreateFindCareServicesSql. CStr of the
            ' enum supplies the text that is compared with DB_MSTSBT_KBN.
            If input Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If
            command.Parameters.Add(New OleDbParameter("DB_MSTSBT_KBN", CStr(serviceType)))
        End Sub

        ''' <summary>
        ''' 手入力元データ(TIME対応)取得用パラメータセット
        ''' </summary>
        ''' <param name="command">SQLCommandオブジェクト</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="input">手入力区分</param>
        Private Sub SetFindCareServicesByServiceKindInputParameters(ByRef command As System.Data.IDbCommand, _
                                                                    ByVal serviceType As Business.Master.TO.ServiceType, _
                                                                    ByVal serviceKindCode As String, _
                                                                    ByVal input As Boolean)
            ' The order kind, flag, service type, start bound matches
            ' CreateFindCareServicesByServiceKindInputSql; the start bound is a fixed literal, not
            ' taken from any argument.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            If input Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If
            command.Parameters.Add(New OleDbParameter("DB_MSTSBT_KBN", CStr(serviceType)))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", "20090401"))
        End Sub

        ''' <summary>
        ''' サービス種類コードに該当するサービスマスタを描画するパラメータセット
        ''' </summary>
        ''' <param name="command">SQLCommandオブジェクト</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="input">手入力区分</param>
        Private Sub SetFindCareServicesByServiceKindParameters(ByRef command As System.Data.IDbCommand, ByVal yyyymmdd As String, _
                                                               ByVal serviceKindCode As String, _
                                                               ByVal input As Boolean)
            ' Date twice, then kind and flag: the order required by
            ' CreateFindCareServicesByServiceKindSql and its Syoguksn variant, which share the
            ' same placeholders.
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            If input Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If
        End Sub

        ''' <summary>
        ''' サービスマスタを検索するパラメータセット
        ''' </summary>
        ''' <param name="command">SQLCommandオブジェクト</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="input">手入力区分</param>
        Private Sub SetFindCareServiceParameters(ByRef command As System.Data.IDbCommand, ByVal yyyymmdd As String, _
                                                 ByVal serviceKindCode As String, _
                                                 ByVal serviceItemCode As String, _
                                                 ByVal input As Boolean)
            ' Unlike the by-kind setter, kind, item and flag come before the two date bounds,
            ' matching CreateFindCareServiceSql and CreateFindSupportCareServiceSql.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", serviceItemCode))

            If input Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If

            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
        End Sub

        ''' <summary>
        ''' サービスマスタ取得用パラメータセット
        ''' </summary>
        ''' <param name="command">SQLCommandオブジェクト</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="startDate">検索条件：適用開始年月日</param>
        Private Sub SetFindFoodResidentCostsParameters(ByRef command As System.Data.IDbCommand, ByVal serviceKindCode As String, ByVal startDate As String)
            ' The argument named serviceKindCode is bound to the item-code prefix placeholder,
            ' labelled DB_SVSKMK_COD; startDate fills both date bounds.
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", serviceKindCode))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", startDate))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", startDate))
        End Sub


        ''' <summary>
        ''' サービスマスタの件数を取得するパラメータセット
        ''' </summary>
        ''' <param name="command">SQLCommandオブジェクト</param>
        ''' <param name="yyyymmdd">検索条件：年月日</param>
        ''' <param name="serviceKindCode">検索条件：サービス種類コード</param>
        Private Sub SetGetCountOfServiceParameters(ByRef command As System.Data.IDbCommand, ByVal yyyymmdd As String, ByVal serviceKindCode As String)
            ' Date, date, kind: the order CreateGetCountOfServiceSql's placeholders expect.
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
        End Sub

        ''' <summary>
        ''' サービスマスタ(地域密着型サービス)の件数を取得するパラメータセット
        ''' </summary>
        ''' <param name="command">SQLCommandオブジェクト</param>
        ''' <param name="serviceKindCode">検索条件：サービス種類コード</param>
        ''' <param name="serviceItemCode">検索条件：サービス項目コード</param>
        Private Sub SetGetCountOfCommunityServiceParameters(ByRef command As System.Data.IDbCommand, ByVal serviceKindCode As String, ByVal serviceItemCode As String)
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
        End Sub

        ''' <summary>
        ''' サービスマスタを検索するパラメータセット
        ''' </summary>
        ''' <param name="command">SQLCommandオブジェクト</param>
        ''' <param name="serviceKindCode">検索条件：サービス種類コード</param>
        ''' <param name="serviceItemCode">検索条件：サービス項目コード</param>
        ''' <param name="yyyymmdd">検索条件：年月日</param>
        Private Sub SetKaSanServiceParameters(ByRef command As System.Data.IDbCommand, _
                                                ByVal serviceKindCode As String, _
                                                ByVal serviceItemCode As String, _
                                                ByVal yyyymmdd As String)
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))           'サービス種類コード(パラメータ)
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", serviceItemCode))           'サービス項目コード(パラメータ)
            ' Both month bounds receive the same value built by GetKaSanService, so a row's range
            ' must include that value.
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", yyyymmdd))
        End Sub

        ''' <summary>
        ''' マスタ使用制御情報を更新するためのパラメータセットを取得する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="code">更新値</param>
        Private Sub SetUpdateMasterUseInfoParameters(ByRef command As System.Data.IDbCommand, ByVal code As String)
            command.Parameters.Add(New OleDbParameter("DB_RYO_JYOTAI_CD", code))
        End Sub

        ''' <summary>
        ''' マスタ使用制御情報を挿入するためのパラメータセットを取得する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="masterUseStatusTry">挿入値</param>
        Private Sub SetInsertMasterUseInfoParameters(ByRef command As System.Data.IDbCommand, _
                                                     ByVal code As String, _
                                                     ByVal masterUseStatusTry As MasterUseStatus)
            ' Binds status code, TTK date and TSD date in that order for the INSERT without a
            ' column list; the code argument is not used, since the status code comes from
            ' masterUseStatusTry.
            command.Parameters.Add(New OleDbParameter("DB_RYO_JYOTAI_CD", masterUseStatusTry.GetRyoJyotaiCd()))
            command.Parameters.Add(New OleDbParameter("DB_TTK_YMD", masterUseStatusTry.GetTtkYmd()))
            command.Parameters.Add(New OleDbParameter("DB_TSD_YMD", masterUseStatusTry.GetTsdYmd()))
        End Sub

        ''' <summary>
        ''' マスタ使用制御情報を更新するためのパラメータセットを取得する
        ''' </summary>
        ''' <param name="command"></param>
        Private Sub SetUpdateMasterUseInfoParameters2(ByRef command As System.Data.IDbCommand, _
                                                     ByVal ttk As String, _
                                                     ByVal tsd As String)
            command.Parameters.Add(New OleDbParameter("DB_TTK_YMD", ttk))
            command.Parameters.Add(New OleDbParameter("DB_TSD_YMD", tsd))
        End Sub


        ''' <summary>
        ''' テンポラリマスタを本マスタに移す際のSQLパラメータをセットする
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="dt"></param>
        ''' <param name="dr"></param>
        Private Sub SetInsertMasterInfoFromTryParameters(ByRef command As System.Data.IDbCommand, _
                                                         ByRef dt As System.Data.DataTable, _
                                                         ByRef dr As System.Data.DataRow)

            ' Walks the columns and reads the row by the same running index, so parameter i
            ' carries column i's value; CreateInsertMasterSql gives dt.Columns.Count placeholders,
            ' which keeps the two in step. Null values are passed as the DBNull the row holds.
            Dim index As Integer = 0

            For Each dc As DataColumn In dt.Columns
                command.Parameters.Add(New OleDbParameter(dc.ColumnName, dr.Item(index)))
                index = index + 1
            Next

        End Sub

        ''' <summary>
        ''' ResultSetから居宅介護支援サービス情報１件分のデータを抽出する
        ''' </summary>
        ''' <param name="dataReader">DataReader</param>
        ''' <returns>サービス情報</returns>
        Private Function AssembleCareService(ByVal dataReader As IDataReader) As Business.Master.TO.CareService

            ' Reads columns by name, so a query may return them in any order but must include
            ' every column read here, such as DB_SYOGUKSN_TNI and DB_SYOYOU_STA. Columns written
            ' only by the load insert, such as DB_TORIUSR_CNT and most calculation flags, are not
            ' read back.
            Dim careService As Business.Master.TO.CareService = New Business.Master.TO.CareService()

            ' Ⅰ)サービス情報

            ' 主キー
            Dim service As String = CStr(DBUtil.ToStr(dataReader.Item("DB_MSTSBT_KBN")))
            ' DB_MSTSBT_KBN '1', '2' and '3' map to Seiki, Try and Master; any other value,
            ' including empty, leaves the service type as the new CareService started.
            If service = "1" Then
                careService.SetServiceType(Business.Master.TO.ServiceType.Seiki)
            ElseIf service = "2" Then
                careService.SetServiceType(Business.Master.TO.ServiceType.[Try])
            ElseIf service = "3" Then
                careService.SetServiceType(Business.Master.TO.ServiceType.Master)
            End If
            careService.SetServiceKindCode(DBUtil.ToStr(dataReader.Item("DB_SVSSYU_COD")))
            careService.SetServiceItemCode(DBUtil.ToStr(dataReader.Item("DB_SVSKMK_COD")))
            careService.SetStartDate(DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMD")))
            ' 登録情報
            careService.SetEndDate(DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMD")))
            careService.SetServiceName(DBUtil.ToStr(dataReader.Item("DB_SVSRYK_KNJ")))
            ' DB_GSI_TNI, DB_SGN_SUU and DB_SYOGUKSN_TNI are converted with CInt directly instead
            ' of through DBUtil, so these columns are expected to hold numbers; CInt cannot
            ' convert a DBNull value.
            careService.SetUnitage(CInt(dataReader.Item("DB_GSI_TNI")))
            careService.SetUnitageType(DBUtil.ToStr(dataReader.Item("DB_TNISKB_COD")))
            careService.SetCalcUnit(DBUtil.ToStr(dataReader.Item("DB_STETNI_COD")))
            careService.SetCalcPriod(DBUtil.ToStr(dataReader.Item("DB_SNT_SUU")))
            careService.SetCombType(DBUtil.ToStr(dataReader.Item("DB_GSISKB_KBN")))
            careService.SetLimitCount(CInt(dataReader.Item("DB_SGN_SUU")))
            careService.SetNonSupport(DBUtil.ToStr(dataReader.Item("DB_HHSHGT_KBN")))
            careService.SetProgressSupport(DBUtil.ToStr(dataReader.Item("DB_HHKEIYKG_KBN")))
            careService.SetNeedOfSupport1(DBUtil.ToStr(dataReader.Item("DB_HHSYSN1_KBN")))
            careService.SetNeedOfSupport2(DBUtil.ToStr(dataReader.Item("DB_HHSYSN2_KBN")))
            careService.SetNeedOfCare1(DBUtil.ToStr(dataReader.Item("DB_HHSYKG1XX_KBN")))
            careService.SetNeedOfCare2(DBUtil.ToStr(dataReader.Item("DB_HHSYKG2XX_KBN")))
            careService.SetNeedOfCare3(DBUtil.ToStr(dataReader.Item("DB_HHSYKG3XX_KBN")))
            careService.SetNeedOfCare4(DBUtil.ToStr(dataReader.Item("DB_HHSYKG4XX_KBN")))
            careService.SetNeedOfCare5(DBUtil.ToStr(dataReader.Item("DB_HHSYKG5XX_KBN")))
            careService.SetOldMeasure(DBUtil.ToStr(dataReader.Item("DB_HHSOLDSOT_KBN")))
            careService.SetRemarksCondition(DBUtil.ToStr(dataReader.Item("DB_SUMKSIJKN_KBN")))
            ' DB_TERCARE_KBN is set both on the service and, further down, on its CalcConstraint,
            ' which is where the insert and update setters read it from.
            careService.SetTerminalCareSystem(DBUtil.ToStr(dataReader.Item("DB_TERCARE_KBN")))

            ' Ⅱ)コントロールコンフィグレーション
            Dim cc As Business.Master.TO.ServiceControlConfiguration = careService.GetControlConfiguration()
            cc.SetServiceDayType(DBUtil.ToStr(dataReader.Item("DB_SVSJITDAY_KBN")))
            cc.SetSupplyLimitType(DBUtil.ToStr(dataReader.Item("DB_SKULMT_KBN")))
            cc.SetEmergencyCalcType(DBUtil.ToStr(dataReader.Item("DB_KINMETKNR_KBN")))
            cc.SetOvernightType(DBUtil.ToStr(dataReader.Item("DB_GHKDAY_KBN")))
            cc.SetConsultationType(DBUtil.ToStr(dataReader.Item("DB_TAKJSN_KBN")))
            cc.SetServiceRoomType(DBUtil.ToStr(dataReader.Item("DB_SVSROM_KBN")))
            ' A stored DB_SVSRYO_KBN of "06" is returned as "05", so saving the assembled service
            ' back through the update writes "05"; every other code passes through unchanged.
            If DBUtil.ToStr(dataReader.Item("DB_SVSRYO_KBN")).Equals("06") Then
                'コピー元の該当するコードが"06"だった場合
                '"05"としてコピーする
                cc.SetServiceCondition("05")
            Else
                cc.SetServiceCondition(DBUtil.ToStr(dataReader.Item("DB_SVSRYO_KBN")))
            End If

            cc.SetExternalServiceKindCode(DBUtil.ToStr(dataReader.Item("DB_OTSVSSYU_COD")))
            'Ⅲ検索コンフィグレーション
            Dim sc As Business.Master.TO.ServiceSearchConfiguration = careService.GetSearchConfiguration()
            sc.SetSpecialAreaAdder(DBUtil.ToStr(dataReader.Item("DB_TBTIKKSNX_KBN")))
            sc.SetOfficedivision(DBUtil.ToStr(dataReader.Item("DB_SJGSARAKSN_KBN")))
            sc.SetScaledivision(DBUtil.ToStr(dataReader.Item("DB_SJGSSCLKSN_KBN")))
            sc.SetAreadivision(DBUtil.ToStr(dataReader.Item("DB_MAMGSVSKSN_KBN")))
            sc.SetSyoguksn(DBUtil.ToStr(dataReader.Item("DB_SYOGUKSN_KBN")))
            ' DB_SYOGUKSN_TNI goes on the service itself, while DB_SYOGUKSN_KBN is read into the
            ' search configuration, where SetInsertParameters and SetUpdateParameters take it
            ' from.
            careService.SetUnitageSyoguksn(CInt(dataReader.Item("DB_SYOGUKSN_TNI")))
            sc.SetOverLossType(DBUtil.ToStr(dataReader.Item("DB_TEIJIN_KBN")))
            sc.SetOfficeType(DBUtil.ToStr(dataReader.Item("DB_JGSSST_KBN")))
            sc.SetFacilityType(DBUtil.ToStr(dataReader.Item("DB_SSTRUI_KBN")))
            sc.SetRequiredStartTime(DBUtil.ToShort(dataReader.Item("DB_SYOYOU_STA")))
            sc.SetRequiredEndTime(DBUtil.ToShort(dataReader.Item("DB_SYOYOU_END")))
            sc.SetAllocationType(DBUtil.ToStr(dataReader.Item("DB_JGSJINHIT_KBN")))
            sc.SetExerciseSystem(DBUtil.ToStr(dataReader.Item("DB_KNUKRNSDO_KBN")))
            sc.SetRehabilitation(DBUtil.ToStr(dataReader.Item("DB_RIHKSN_KBN")))
            sc.SetNightWorkBase(DBUtil.ToStr(dataReader.Item("DB_YKNKNMKJN_KBN")))
            sc.SetAcknowledgmentWing(DBUtil.ToStr(dataReader.Item("DB_THUSPB_KBN")))

            ' Ⅳ)単位数計算情報
            Dim cct As Business.Master.TO.CalcConstraint = careService.GetCalcConstraint()
            cct.SetTerminalCareSystem(DBUtil.ToStr(dataReader.Item("DB_TERCARE_KBN")))

            Return careService
        End Function

    End Class

End Namespace
