' Reads and writes service master rows through the ADO.NET interfaces, on a transaction or
' connection that the caller supplies. The Create...Sql and Set...Parameters helpers of this class
' supply the SQL text and the parameter binding. Write methods tie each command to tx, so the work
' joins the caller's transaction, and the caller keeps commit and rollback. Read methods run a
' reader, turn each row into a CareService through AssembleCareService, and some filter the rows
' by facility type after the query. Each OleDbException is logged with the SQL and an input value,
' then rethrown as a DAOException carrying a resource message.
Option Strict On

Imports System.Data.OleDb
Imports Business.Master.TO
Imports Util.Logger

Namespace Business.Master.DAO
Partial Public Class CareServiceMasterDAO
    Implements ICareServiceMasterDAO

    ''' <summary>
    ''' Built once when the class is first used. With the private constructor this is the only
    ''' instance, shared by every caller, so per-call data must stay in locals and never go into
    ''' fields.
    ''' </summary>
    Private Shared singleton As CareServiceMasterDAO = New CareServiceMasterDAO

    Public Shared Function GetInstance() As CareServiceMasterDAO
        Return singleton
    End Function

    ''' <summary>
    ''' Private, so the only way to get an instance is GetInstance.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' サービス情報を挿入します
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="careService">サービス情報</param>
    ''' <remarks></remarks>
    Public Sub InsertCareService(ByRef tx As IDbTransaction, ByVal careService As CareService) Implements ICareServiceMasterDAO.InsertCareService
        ' The SQL is built before Try so that the catch block can log the exact text that failed.
        Dim sql As String = CreateInsertCareServiceSql()
        Try
            ' The command gets its connection from the transaction and is also enlisted in it
            ' explicitly. OleDb rejects a command on a connection with a pending transaction
            ' unless Transaction is set.
            Dim cmd As IDbCommand = tx.Connection.CreateCommand
            cmd.CommandText = sql
            cmd.Transaction = tx

            Call SetInsertParameters(cmd, careService)
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            ' Only OleDbException is caught here. Other exceptions, such as a failed cast inside
            ' the parameter binding, pass to the caller unlogged and unwrapped.
            Call LogUtil.WriteLog(ex, sql, careService)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' サービス情報を挿入します
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="careServices">サービス情報</param>
    ''' <param name="loadResult">取得件数保存ロジック</param>
    ''' <param name="selectedYMD">使用月日付</param>
    ''' <remarks></remarks>
    Public Function InsertCareServices(ByRef tx As IDbTransaction, _
                                       ByVal careServices As IList, _
                                       ByVal loadResult As ServiceLoadResult, _
                                       ByVal selectedYMD As String) As Integer Implements ICareServiceMasterDAO.InsertCareServices

        ' Declared outside Try so that the catch block can log the row being written when the
        ' failure happened. It is still Nothing if the failure comes before the first row.
        Dim careService As CareService = Nothing

        'サービスマスタ
        Dim executeServicesql As String = CreateInsertCareServiceLoadSql()
        'サービスマスタワーク(予防給付削除用)
        Dim executeSupportServicesql As String = CreateInsertPreventiveCareServiceLoadSql()

        ' Both commands are created once and reused for every list item. Only their parameters are
        ' rebuilt per row, so the SQL text is fixed for the whole load.
        Try
            Dim cmd As IDbCommand = tx.Connection.CreateCommand
            cmd.CommandText = executeServicesql
            cmd.Transaction = tx

            'サービスマスタワーク(予防給付削除用)
            Dim cmd_Support As IDbCommand = tx.Connection.CreateCommand
            ' This second command writes the same row into another table, on the same transaction,
            ' so both tables commit or roll back together with the caller's work.
            cmd_Support.CommandText = executeSupportServicesql
            cmd_Support.Transaction = tx

            ' i counts list items visited, not rows inserted. Items skipped by the date filter
            ' below still advance it.
            Dim i As Integer = 0
            While i < careServices.Count

                '前回値を初期化
                cmd.Parameters.Clear()

                'サービス
                careService = DirectCast(careServices(i), CareService)

                '総合事業介護予防事業(59)・・・全て対象
                '提供年月日が99999999の場合、全て対象
                If careService.GetServiceKindCode().Equals("59") Then
                    ' The branches are checked in order and at most one insert runs per item. Kind
                    ' "59" is inserted whatever selectedYMD is. Any other kind is inserted when
                    ' selectedYMD is "99999999". Otherwise it is inserted only when its end date
                    ' is not earlier than selectedYMD. An item that matches none of the three is
                    ' skipped without error.
                    Call SetInsertLoadParameters(cmd, careService)
                    cmd.ExecuteNonQuery()
                ElseIf selectedYMD.Equals("99999999") Then
                    ' This branch puts in every remaining item regardless of its end date, so the
                    ' date comparison below is never reached.
                    Call SetInsertLoadParameters(cmd, careService)
                    cmd.ExecuteNonQuery()
                ElseIf (careService.GetEndDate() >= selectedYMD) Then
                    '総合事業以外は、有効期限(至)が選択した年月日以降の時に対象
                    Call SetInsertLoadParameters(cmd, careService)
                    ' End date and selectedYMD are compared as strings under the default binary
                    ' comparison. The result follows calendar order only when both are digit
                    ' strings of the same width. An empty or Nothing end date sorts below any
                    ' digit string, so that item is skipped.
                    cmd.ExecuteNonQuery()
                End If

                '43のコードだった場合サービスマスタワークにも追加
                '46(認知症対応型通所介護)対応
                If careService.GetServiceKindCode().Equals("43") _
                    OrElse careService.GetServiceKindCode().Equals("46") Then

                    '前回値を初期化
                    cmd_Support.Parameters.Clear()

                    ' This check is independent of the date filter above. A kind "43" or "46" item
                    ' is copied to the second table even when its insert into the first table was
                    ' skipped.
                    Call SetInsertInvoiceSevenLoadParameters(cmd_Support, careService)
                    cmd_Support.ExecuteNonQuery()

                End If

                ' i is incremented before SetImportedCount, so the count reported is one-based.
                ' With three items the progress values passed are 1, 2 and 3.
                i = i + 1

                '取得件数を保存
                loadResult.SetImportedCount(i)

            End While


            ' On success this equals careServices.Count. An empty list returns 0 and executes no
            ' SQL.
            Return i

        Catch ex As OleDbException
            ' Logs the main insert SQL and the current row, whichever of the two commands raised
            ' the error. Rows already written stay in the transaction until the caller rolls back.
            Call LogUtil.WriteLog(ex, executeServicesql, careService)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try


    End Function

    ''' <summary>
    ''' サービス情報を更新します
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="careService">サービス情報</param>
    ''' <param name="Input">入力フラグ</param>
    ''' <remarks></remarks>
    Public Sub UpdateCareService(ByRef tx As IDbTransaction, ByVal careService As CareService, _
                                ByVal input As Boolean) Implements ICareServiceMasterDAO.UpdateCareService
        ' The same build-before-Try pattern as the insert, so the catch can log the failing SQL.
        Dim sql As String = CreateUpdateCareServiceSql()
        Try
            Dim cmd As IDbCommand = tx.Connection.CreateCommand
            cmd.CommandText = sql
            cmd.Transaction = tx

            ' The input flag is passed to the binder along with the entity. It takes part in
            ' choosing which row the update matches.
            Call SetUpdateParameters(cmd, careService, input)

            ' Zero affected rows means no row matched the bound key. This is raised as
            ' EntityNotFoundException instead of passing silently.
            If cmd.ExecuteNonQuery() = 0 Then
                Throw New Global.DAO.EntityNotFoundException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD003").GetMessage())
            End If
        Catch ex As Global.DAO.EntityNotFoundException
            ' This handler must stay before the OleDbException one. It logs the not-found case
            ' without SQL and rethrows it unchanged, so callers can tell "no such row" from a
            ' database failure.
            Call LogUtil.WriteLog(ex, careService)
            Throw ex
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, careService)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' サービス情報を削除します
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="careService">サービス情報</param>
    ''' <param name="Input">入力フラグ</param>
    ''' <remarks></remarks>
    Public Sub DeleteCareService(ByRef tx As IDbTransaction, ByVal careService As CareService, _
                                ByVal input As Boolean) Implements ICareServiceMasterDAO.DeleteCareService
        ' The key is bound by SetPrimaryKeyParameters, the same binder FindByPrimaryKey uses, so a
        ' row that that method finds is the row this deletes.
        Dim sql As String = CreateDeleteCareServiceSql()
        Try
            Dim cmd As IDbCommand = tx.Connection.CreateCommand
            cmd.CommandText = sql
            cmd.Transaction = tx

            Call SetPrimaryKeyParameters(cmd, careService, input)
            ' Unlike UpdateCareService, the affected count is not checked. Deleting a key that
            ' does not exist completes without error.
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, careService)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' 全てのサービス情報を削除します
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <remarks></remarks>
    Public Sub DeleteAllCareServices(ByRef tx As IDbTransaction) Implements ICareServiceMasterDAO.DeleteAllCareServices
        ' Two statement lists are prepared before any SQL runs. Both run on the caller's
        ' transaction.
        Dim sqls As IList = CreateDeleteAllCareServicesSql()
        'サービスマスタ日付分削除の場合に追加
        Dim allSqls As IList = CreateDeleteAllT1MST04Sql()

        ' sql doubles as the For Each variable of both loops, so the catch block logs whichever
        ' statement was executing. It is still Nothing if the failure comes before the first
        ' statement.
        Dim sql As String = Nothing
        Try
            ' One command is reused for the whole first list. Only CommandText changes between
            ' statements, so these statements take no parameters.
            Dim cmd As IDbCommand = tx.Connection.CreateCommand
            cmd.Transaction = tx
            'サービスマスタ配下のワークテーブルは日付なしデータは全て削除してから実行する
            For Each sql In allSqls
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            Next

            ' A second command for the main list. The order of the two loops is fixed: the whole
            ' first list completes before any statement of the second.
            Dim cmd2 As IDbCommand = tx.Connection.CreateCommand
            cmd2.Transaction = tx
            For Each sql In sqls
                cmd2.CommandText = sql
                cmd2.ExecuteNonQuery()
            Next
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, Nothing)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' サービス情報をキー指定削除(DELETE)します
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="selectedYMD">選択した日付</param>
    ''' <remarks></remarks>
    Public Function DeleteCareServices(ByRef tx As IDbTransaction, _
                                       ByVal selectedYMD As String) As Integer Implements ICareServiceMasterDAO.DeleteCareServices


        ' Initialised to String.Empty so the log in the catch block has a value even if no
        ' statement has started.
        Dim sql As String = String.Empty
        Dim sqlList As IList = Nothing
        sqlList = CreateDeleteCareServicesSql(selectedYMD)
        Try
            ' One command is reused for every statement in the list. Parameters are rebound from
            ' selectedYMD before each one.
            Dim cmd As IDbCommand = tx.Connection.CreateCommand
            cmd.Transaction = tx
            Dim cnt As Integer = 0
            For Each sql In sqlList
                ' Called before CommandText is set, so each statement gets its date parameters
                ' afresh.
                SetSelectYearServices(cmd, selectedYMD)
                cmd.CommandText = sql
                ' cnt is overwritten on each pass, so the return value is the affected count of
                ' the last statement only. If three statements delete 5, 2 and 0 rows, the method
                ' returns 0. An empty list returns 0.
                cnt = cmd.ExecuteNonQuery()
            Next

            Return cnt
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, Nothing)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' サービス情報をキー指定更新(UPDATE)します
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <remarks></remarks>
    Public Sub UpdateCareServices(ByRef tx As IDbTransaction) Implements ICareServiceMasterDAO.UpdateCareServices


        ' A single statement with no parameters. The number of rows it changes is not returned or
        ' checked.
        Dim sql As String = CreateUpdateCareServicesSql()
        Try
            Dim cmd As IDbCommand = tx.Connection.CreateCommand
            cmd.CommandText = sql
            cmd.Transaction = tx
            cmd.ExecuteNonQuery()
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, Nothing)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' 指定されたサービス情報を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="serviceType">サービス区分</param>
    ''' <returns>サービス情報のリスト</returns>
    ''' <remarks></remarks>
    Public Function FindCareServices(ByRef con As IDbConnection, _
                                      ByVal serviceType As ServiceType) As IList Implements ICareServiceMasterDAO.FindCareServices
        ' Filters only by service type. The rows come back in whatever order the SQL defines.
        Dim sql As String = CreateFindCareServicesSql()
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con
            ' The third argument is fixed at True for this overload, so callers cannot change it.
            Call SetSelectAllParameters(cmd, serviceType, True)

            ' Starts as an empty ArrayList, so a search with no matches returns an empty list and
            ' never Nothing.
            Dim result As IList = New ArrayList()
            Dim reader As IDataReader = cmd.ExecuteReader
            While reader.Read
                Dim careService As CareService = AssembleCareService(reader)
                Call result.Add(careService)
            End While
            ' Closing the reader releases the connection for the caller's next command on it.
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            ' Only the service type is logged as context for this search.
            Call LogUtil.WriteLog(ex, sql, "サービス区分:" & serviceType)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function


    ''' <summary>
    ''' 指定されたサービス情報を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="serviceType">サービス区分</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="input">手入力</param>
    ''' <returns>サービス情報のリスト</returns>
    ''' <remarks></remarks>
    Public Function FindCareServices(ByRef con As IDbConnection, _
                                      ByVal serviceType As ServiceType, _
                                      ByVal serviceKindCode As String, _
                                      ByVal input As Boolean) As IList Implements ICareServiceMasterDAO.FindCareServices

        ' Filters by service type, service kind code and the input flag. The flag is passed
        ' through to the parameter binder.
        Dim sql As String = CreateFindCareServicesByServiceKindInputSql()
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con
            ' The binder receives all three filters. Matching itself happens in the SQL, and the
            ' rows are not filtered afterwards.
            Call SetFindCareServicesByServiceKindInputParameters(cmd, serviceType, serviceKindCode, input)

            Dim result As IList = New ArrayList()
            Dim reader As IDataReader = cmd.ExecuteReader
            While reader.Read
                Dim careService As CareService = AssembleCareService(reader)
                Call result.Add(careService)
            End While
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            ' The log records the kind code and input flag but not the service type.
            Call LogUtil.WriteLog(ex, sql, "サービス種類コード:" & serviceKindCode & ", 手入力区分:" & input)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' 指定されたサービス情報を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="input">手入力</param>
    ''' <returns>サービス情報のリスト</returns>
    ''' <remarks></remarks>
    Public Function FindCareServices(ByRef con As IDbConnection, _
                                      ByVal yyyymmdd As String, _
                                      ByVal serviceKindCode As String, _
                                      ByVal input As Boolean) As IList Implements ICareServiceMasterDAO.FindCareServices

        ' Filters by a yyyymmdd date string, a kind code and the input flag, with matching done
        ' entirely in SQL.
        Dim sql As String = CreateFindCareServicesByServiceKindSql()
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con

            ' This binder is shared by the Syoguksn, TokuteiSyoguksn and BaseupSienksn searches,
            ' which differ only in SQL text and post-filtering.
            Call SetFindCareServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, input)

            Dim result As IList = New ArrayList()
            Dim reader As IDataReader = cmd.ExecuteReader
            While reader.Read
                Dim careService As CareService = AssembleCareService(reader)
                Call result.Add(careService)
            End While
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, "年月日:" & yyyymmdd)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' 指定されたサービス情報を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="input">手入力</param>
    ''' <returns>サービス情報のリスト</returns>
    ''' <remarks></remarks>
    Public Function FindCareServicesForSyoguksn(ByRef con As IDbConnection, _
                                      ByVal yyyymmdd As String, _
                                      ByVal serviceKindCode As String, _
                                      ByVal input As Boolean) As IList Implements ICareServiceMasterDAO.FindCareServicesForSyoguksn

        ' Unlike the other searches, the SQL builder takes the date itself, so the statement text
        ' can vary with yyyymmdd. The same date is still bound as a parameter below.
        Dim sql As String = CreateFindCareServicesByServiceKindSqlForSyoguksn(yyyymmdd)
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con

            Call SetFindCareServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, input)

            Dim result As IList = New ArrayList()
            Dim reader As IDataReader = cmd.ExecuteReader
            While reader.Read
                Dim careService As CareService = AssembleCareService(reader)
                ' Rows are kept only when their facility type is empty. VB string equality treats
                ' Nothing as "", so a Nothing facility type is kept too. Every other facility type
                ' is dropped even though the query returned it.
                If careService.GetSearchConfiguration.GetFacilityType() = "" Then
                    Call result.Add(careService)
                End If
            End While
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, "年月日:" & yyyymmdd)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' 指定されたサービス情報を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="input">手入力</param>
    ''' <returns>サービス情報のリスト</returns>
    ''' <remarks></remarks>
    Public Function FindCareServicesForTokuteiSyoguksn(ByRef con As IDbConnection, _
                                      ByVal yyyymmdd As String, _
                                      ByVal serviceKindCode As String, _
                                      ByVal input As Boolean) As IList Implements ICareServiceMasterDAO.FindCareServicesForTokuteiSyoguksn

        ' Uses the TokuteiSyoguksn SQL, whose text does not depend on the date.
        Dim sql As String = CreateFindCareServicesByServiceKindSqlForTokuSyoguksn()
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con

            Call SetFindCareServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, input)

            Dim result As IList = New ArrayList()
            Dim reader As IDataReader = cmd.ExecuteReader
            While reader.Read
                Dim careService As CareService = AssembleCareService(reader)
                ' The same in-memory filter as the Syoguksn search: only rows with an empty or
                ' Nothing facility type are returned.
                If careService.GetSearchConfiguration.GetFacilityType() = "" Then
                    Call result.Add(careService)
                End If
            End While
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, "年月日:" & yyyymmdd)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' 指定されたサービス情報を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="facilityType">施設タイプ</param>
    ''' <param name="input">手入力</param>
    ''' <returns>サービス情報のリスト</returns>
    ''' <remarks></remarks>
    Public Function FindCareServicesForTokuteiSyoguksn(ByRef con As IDbConnection, _
                                      ByVal yyyymmdd As String, _
                                      ByVal serviceKindCode As String, _
                                      ByVal facilityType As String, _
                                      ByVal input As Boolean) As IList Implements ICareServiceMasterDAO.FindCareServicesForTokuteiSyoguksn

        ' Runs the same SQL and parameters as the four-argument overload. The two differ only in
        ' the filter applied after reading.
        Dim sql As String = CreateFindCareServicesByServiceKindSqlForTokuSyoguksn()
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con

            Call SetFindCareServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, input)

            Dim result As IList = New ArrayList()
            Dim reader As IDataReader = cmd.ExecuteReader
            While reader.Read
                ' The SQL returns all facility types, and this loop keeps those equal to
                ' facilityType. Passing "" gives the same result as the four-argument overload.
                Dim careService As CareService = AssembleCareService(reader)
                '施設タイプが一致する物のみ対象
                If careService.GetSearchConfiguration.GetFacilityType() = facilityType Then
                    Call result.Add(careService)
                End If
            End While
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, "年月日:" & yyyymmdd)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' 指定されたサービス情報を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="input">手入力</param>
    ''' <returns>サービス情報のリスト</returns>
    ''' <remarks></remarks>
    Public Function FindCareServicesForBaseupSienksn(ByRef con As IDbConnection, _
                                      ByVal yyyymmdd As String, _
                                      ByVal serviceKindCode As String, _
                                      ByVal input As Boolean) As IList Implements ICareServiceMasterDAO.FindCareServicesForBaseupSienksn

        ' Uses the BaseupSienksn SQL with the shared date, kind and input binder.
        Dim sql As String = CreateFindCareServicesByServiceKindSqlForBaseupSienksn()
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con

            Call SetFindCareServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, input)

            Dim result As IList = New ArrayList()
            Dim reader As IDataReader = cmd.ExecuteReader
            While reader.Read
                Dim careService As CareService = AssembleCareService(reader)
                ' Only rows with an empty or Nothing facility type pass. Rows for any named
                ' facility type are left for the overload that takes facilityType.
                If careService.GetSearchConfiguration.GetFacilityType() = "" Then
                    Call result.Add(careService)
                End If
            End While
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, "年月日:" & yyyymmdd)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' 指定されたサービス情報を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="facilityType">施設タイプ</param>
    ''' <param name="input">手入力</param>
    ''' <returns>サービス情報のリスト</returns>
    ''' <remarks></remarks>
    Public Function FindCareServicesForBaseupSienksn(ByRef con As IDbConnection, _
                                      ByVal yyyymmdd As String, _
                                      ByVal serviceKindCode As String, _
                                      ByVal facilityType As String, _
                                      ByVal input As Boolean) As IList Implements ICareServiceMasterDAO.FindCareServicesForBaseupSienksn

        ' Same SQL and parameters as the four-argument BaseupSienksn search. Only the post-read
        ' filter differs.
        Dim sql As String = CreateFindCareServicesByServiceKindSqlForBaseupSienksn()
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con

            Call SetFindCareServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, input)

            Dim result As IList = New ArrayList()
            Dim reader As IDataReader = cmd.ExecuteReader
            While reader.Read
                ' Each row is assembled before the facility type check, so rows that are dropped
                ' are still fully read.
                Dim careService As CareService = AssembleCareService(reader)
                '施設タイプが一致する物のみ対象
                If careService.GetSearchConfiguration.GetFacilityType() = facilityType Then
                    Call result.Add(careService)
                End If
            End While
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, "年月日:" & yyyymmdd)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' 指定されたサービス情報を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="facilityType">施設タイプ</param>
    ''' <param name="input">手入力</param>
    ''' <returns>サービス情報のリスト</returns>
    ''' <remarks></remarks>
    Public Function FindCareServicesForSyoguksn(ByRef con As IDbConnection, _
                                      ByVal yyyymmdd As String, _
                                      ByVal serviceKindCode As String, _
                                      ByVal facilityType As String, _
                                      ByVal input As Boolean) As IList Implements ICareServiceMasterDAO.FindCareServicesForSyoguksn

        ' As in the other Syoguksn overload, the date shapes the SQL text as well as the bound
        ' parameters.
        Dim sql As String = CreateFindCareServicesByServiceKindSqlForSyoguksn(yyyymmdd)
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con

            Call SetFindCareServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, input)

            Dim result As IList = New ArrayList()
            Dim reader As IDataReader = cmd.ExecuteReader
            While reader.Read
                ' Keeps only rows whose facility type equals facilityType under VB string
                ' equality, where Nothing and "" compare equal.
                Dim careService As CareService = AssembleCareService(reader)
                '施設タイプが一致する物のみ対象
                If careService.GetSearchConfiguration.GetFacilityType() = facilityType Then
                    Call result.Add(careService)
                End If
            End While
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, "年月日:" & yyyymmdd)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' 指定されたサービス情報を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="conditionCommand">検索条件コマンド</param>
    ''' <returns>サービス情報のリスト</returns>
    ''' <remarks></remarks>
    Public Function FindCareServices(ByRef con As IDbConnection, _
                                      ByVal conditionCommand As ISearchConditionCommand) As IList Implements ICareServiceMasterDAO.FindCareServices
        ' There is no local sql variable. The condition command supplies both the text and the
        ' parameters, and the log reads the SQL back from it.
        Try

            Dim cmd As IDbCommand = con.CreateCommand
            ' The command already belongs to con through CreateCommand. Everything else, including
            ' CommandText, comes from conditionCommand.
            Call conditionCommand.SetSQLCommandParameter(cmd)

            Dim result As IList = New ArrayList()
            Dim reader As IDataReader = cmd.ExecuteReader
            While reader.Read
                Dim careService As CareService = AssembleCareService(reader)
                Call result.Add(careService)
            End While
            Call reader.Close()

            Return result

        Catch ex As OleDbException
            ' If GetSql itself throws while logging, that exception replaces the OleDbException.
            Call LogUtil.WriteLog(ex, conditionCommand.GetSql(), conditionCommand)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' 指定されたサービス情報を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymm">提供年月</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="Input">入力フラグ</param>
    ''' <returns>サービス情報</returns>
    ''' <remarks></remarks>
    Public Function FindCareService(ByRef con As IDbConnection, _
                                      ByVal yyyymm As String, _
                                      ByVal serviceKindCode As String, _
                                      ByVal serviceItemCode As String, _
                                      ByVal input As Boolean, _
                                      Optional ByVal invoiceSevenMode As Boolean = False) As CareService Implements ICareServiceMasterDAO.FindCareService
        ' invoiceSevenMode only chooses which SQL runs. The parameters below are bound the same
        ' way in both modes.
        Dim sql As String = CreateFindCareServiceSql()
        If invoiceSevenMode Then
            sql = CreateFindSupportCareServiceSql()
        End If
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            ' The month string gets "01" appended before binding, so a six-character "YYYYMM"
            ' becomes "YYYYMM01", the first day of that month.
            cmd.Connection = con
            'サービス検索用(提供年月から1日を付与して設定する)
            Call SetFindCareServiceParameters(cmd, yyyymm & "01", serviceKindCode, serviceItemCode, input)

            ' Stays Nothing when no row matches. A miss returns Nothing instead of throwing,
            ' unlike FindByPrimaryKey.
            Dim result As CareService = Nothing
            Dim reader As IDataReader = cmd.ExecuteReader
            While reader.Read
                ' Only the first row is assembled. When several rows match, the SQL's ordering
                ' decides which one is returned.
                result = AssembleCareService(reader)
                '先頭の1件のみ取得
                Exit While
            End While
            Call reader.Close()
            ' The command is disposed here, after the reader is closed, and is not disposed on the
            ' exception path.
            Call cmd.Dispose()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, "提供年月:" & yyyymm)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' キーでサービス情報を検索します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="startDate">有効期限(自)</param>
    ''' <param name="Input">入力フラグ</param>
    ''' <returns>サービス情報</returns>
    ''' <remarks></remarks>
    Public Function FindByPrimaryKey(ByRef con As IDbConnection, _
                                      ByVal serviceKindCode As String, _
                                      ByVal serviceItemCode As String, _
                                      ByVal startDate As String, _
                                      ByVal input As Boolean) As CareService Implements ICareServiceMasterDAO.FindByPrimaryKey
        ' A key-only CareService is built so that SetPrimaryKeyParameters can be reused. The same
        ' object is logged if the lookup fails.
        Dim careService As New CareService
        Call careService.SetServiceKindCode(serviceKindCode)
        Call careService.SetServiceItemCode(serviceItemCode)
        Call careService.SetStartDate(startDate)
        Dim sql As String = CreateFindByPrimaryKeySql()
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con
            Call SetPrimaryKeyParameters(cmd, careService, input)

            ' SingleResult tells the provider that only one result set is expected.
            Dim reader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            ' Only the first row is used. If more rows match the key, the rest are ignored.
            If reader.Read() Then
                careService = AssembleCareService(reader)
                Call reader.Close()
                Return careService
            End If
            Call reader.Close()
            ' Thrown inside Try, so the handler below logs the key-only object and rethrows it
            ' without wrapping.
            Throw New Global.DAO.EntityNotFoundException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD004").GetMessage())
        Catch ex As Global.DAO.EntityNotFoundException
            Call LogUtil.WriteLog(ex, careService)
            Throw ex
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, careService)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' サービス情報総数を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <returns>情報総数</returns>
    ''' <remarks></remarks>
    Public Function GetCountOfCareService(ByRef con As IDbConnection) As Integer Implements ICareServiceMasterDAO.GetCountOfCareService
        ' careService stays Nothing here. It is passed to the log call only as the entity
        ' argument.
        Dim careService As CareService = Nothing
        Dim sql As String = CreateGetCountOfCareService()
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con

            Dim result As Integer = 0

            Dim reader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            If reader.Read() Then
                ' The first column must be a 32-bit integer, because GetInt32 throws
                ' InvalidCastException for other types and that exception is not caught. With no
                ' row the result stays 0.
                result = reader.GetInt32(0)
            End If
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, careService)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' 地域密着サービス情報総数を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="input">入力フラグ</param>
    ''' <returns>情報総数</returns>
    ''' <remarks></remarks>
    Public Function GetCountOfCommunityService(ByRef con As IDbConnection, ByVal input As Boolean) As Integer Implements ICareServiceMasterDAO.GetCountOfCommunityService

        Dim careService As CareService = Nothing
        ' The input flag shapes the SQL text itself instead of being bound as a parameter.
        Dim sql As String = CreateGetCountOfCommunityServiceSql(input)

        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con

            Dim result As Integer = 0

            Dim reader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            If reader.Read() Then
                ' Same single-value read as GetCountOfCareService: column 0 as Int32, or 0 when no
                ' row comes back.
                result = reader.GetInt32(0)
            End If
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, careService)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function


    ''' <summary>
    ''' 地域密着サービス情報総数を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <returns>情報総数</returns>
    ''' <remarks></remarks>
    Public Function GetCountOfCommunityService(ByRef con As IDbConnection, _
                                               ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Integer Implements ICareServiceMasterDAO.GetCountOfCommunityService

        Dim careService As CareService = Nothing
        ' This overload uses a parameterless SQL builder. Kind and item codes are bound as
        ' parameters below.
        Dim sql As String = CreateGetCountOfCommunityServiceSql()
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con
            Call SetGetCountOfCommunityServiceParameters(cmd, serviceKindCode, serviceItemCode)

            Dim result As Integer = 0

            Dim reader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            If reader.Read() Then
                ' Returns the first column of the first row, or 0 when the query yields no row.
                result = reader.GetInt32(0)
            End If
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, careService)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' サービス情報総数を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <returns>情報総数</returns>
    ''' <remarks></remarks>
    Public Function GetCountOfService(ByRef con As IDbConnection, _
                               ByVal yyyymmdd As String, _
                               ByVal serviceKindCode As String) As Integer Implements ICareServiceMasterDAO.GetCountOfService

        Dim careService As CareService = Nothing
        ' Counts services for one date and kind code, both bound by
        ' SetGetCountOfServiceParameters.
        Dim sql As String = CreateGetCountOfServiceSql()
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con
            Call SetGetCountOfServiceParameters(cmd, yyyymmdd, serviceKindCode)

            Dim result As Integer = 0

            Dim reader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            If reader.Read() Then
                ' Same Int32 read as the other counts: a non-integer column throws, and an empty
                ' result gives 0.
                result = reader.GetInt32(0)
            End If
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, careService)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' サービス情報総数を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <returns>情報総数</returns>
    ''' <remarks></remarks>
    Public Function GetCountExcludeDefault(ByRef con As IDbConnection) As Integer Implements ICareServiceMasterDAO.GetCountExcludeDefault
        Dim careService As CareService = Nothing
        ' A fixed statement with no parameters. Which rows count as default is decided entirely by
        ' the SQL.
        Dim sql As String = CreateGetCountExcludeDefaultSql()
        Try
            Dim cmd As IDbCommand = con.CreateCommand
            cmd.CommandText = sql
            cmd.Connection = con

            Dim result As Integer = 0

            Dim reader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            If reader.Read() Then
                ' Like the other counts, this reads column 0 as Int32 and leaves the result at 0
                ' when no row comes back.
                result = reader.GetInt32(0)
            End If
            Call reader.Close()

            Return result
        Catch ex As OleDbException
            Call LogUtil.WriteLog(ex, sql, careService)
            Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
        End Try
    End Function


End Class
End Namespace
