' Reads and writes rows of the T1MST03 table through OleDb, converting each row to and from a
' CareService that is marked as ServiceType.General_Project. Each public method pairs a private
' Create...Sql builder with a Set...Parameters helper. The helper adds OleDb parameters in exactly
' the order of the ? placeholders. The method then runs the command on a transaction or open
' connection supplied by the caller, and maps rows through AssembleCareService. Writes run on the
' caller's IDbTransaction, and nothing here commits or rolls back. An OleDbException is logged
' with the SQL text and rethrown as a DAOException carrying message EKD002, while a missing row on
' update or key lookup raises EntityNotFoundException.
Option Explicit On
Option Strict On

Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.Master.TO
Imports Util.Logger
Imports Util.Resource
Imports DAO


Namespace Business.Master.DAO


    ''' <summary>
    ''' 市町村給付マスタテーブルから、 
    ''' データの抽出、挿入、更新、または削除を行うDAO実装クラスです。 
    ''' </summary>
    ''' <remarks></remarks>
    Public Class MunicipalityBenefitMasterDAO
        Implements IMunicipalityBenefitMasterDAO


        'サービス状態コード－総合事業サービスA表
        Private Const CareStateCodeA1 As String = "01"
        'サービス状態コード－総合事業サービスB表
        Private Const CareStateCodeB1 As String = "11"
        ''' <summary>
        ''' These care state codes are compared by exact string equality against GetCareStateCode in
        ''' the Select Case blocks of both search SQL builders and their parameter setters. A code
        ''' that matches no constant adds neither a clause nor a parameter, so the search is then
        ''' not narrowed by care state at all.
        ''' </summary>
        Private Const CareStateCodeB2 As String = "12"
        Private Const CareStateCodeB3_1 As String = "13"

        'サービス状態コード－介護給付サービス
        'サービス表区分 Δ配列対応表1
        Private Const CareStateCodeΔ1_1 As String = "21"
        ''' <summary>
        ''' The codes 21 to 25 each select one of the DB_HHSYKG1XX_KBN to DB_HHSYKG5XX_KBN columns.
        ''' Both condition searches handle all five, while the FindMunicipalityBenefitInfos search
        ''' also ignores the codes 01 and 11.
        ''' </summary>
        Private Const CareStateCodeΔ1_2 As String = "22"
        Private Const CareStateCodeΔ1_3 As String = "23"
        Private Const CareStateCodeΔ1_4 As String = "24"
        Private Const CareStateCodeΔ1_5 As String = "25"


        ''' <summary>
        ''' Created once in the shared field initializer. The class keeps no per-call fields, so all
        ''' callers share this one instance, and every piece of state lives in the transaction,
        ''' connection and arguments passed into each method.
        ''' </summary>
        Private Shared singleton As MunicipalityBenefitMasterDAO = New MunicipalityBenefitMasterDAO

        ''' <summary>
        ''' インスタンスを取得します。
        ''' </summary>
        Public Shared Function GetInstance() As MunicipalityBenefitMasterDAO
            ' Always returns the instance created by the shared initializer; there is no lazy
            ' creation and no locking.
            Return singleton
        End Function

        ''' <summary>
        ''' Private, so GetInstance is the only way for outside code to obtain an object of this
        ''' class.
        ''' </summary>
        Private Sub New()
        End Sub


        ''' <summary>
        ''' 市町村給付を挿入します。
        ''' </summary>
        Public Sub InsertMunicipalityBenefit(ByRef tx As System.Data.IDbTransaction, ByVal municipalityBenefit As CareService) Implements IMunicipalityBenefitMasterDAO.InsertMunicipalityBenefit

            'SQL文を生成する
            Dim oSql As String = CreateInsertMunicipalityBenefitSql()

            ' Adds one row. The command must have its Transaction set to tx, because ADO.NET
            ' refuses to run a command on a connection with a pending local transaction unless the
            ' command is enlisted in it. A duplicate key or any other provider error surfaces as
            ' an OleDbException, which is logged with the SQL and the entity and rethrown as a
            ' DAOException. The affected row count is not checked.
            Try
                'コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = oSql
                ' Enlisting the command keeps the insert inside the caller's unit of work, so a
                ' rollback by the caller also undoes this row.
                command.Transaction = tx

                'パラメータの設定
                SetInsertParameters(command, municipalityBenefit)

                ' All parameters must already be in place at this point. OleDb binds them by
                ' position to the ? markers, so SetInsertParameters adds all 38 in the column
                ' order of CreateInsertMunicipalityBenefitSql.
                command.ExecuteNonQuery()

            Catch ex As OleDbException
                'ログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSql, municipalityBenefit)
                'DBエラーをスロー
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), _
                                       ex)
            End Try

        End Sub


        ''' <summary>
        ''' 市町村給付を更新します。
        ''' </summary>
        Public Sub UpdateMunicipalityBenefit(ByRef tx As System.Data.IDbTransaction, ByVal municipalityBenefit As CareService) Implements IMunicipalityBenefitMasterDAO.UpdateMunicipalityBenefit

            'SQL文を生成する
            Dim oSql As String = CreateUpdateMunicipalityBenefitSql()

            ' Rewrites every non-key column of the row identified by kind code, item code and
            ' start date. The three key columns themselves are never changed, so moving a row to a
            ' new start date needs a delete followed by an insert.
            Try
                'コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = oSql
                command.Transaction = tx

                'パラメータの設定
                SetUpdateParameters(command, municipalityBenefit)

                ' Zero affected rows means that no row carries this key triple. That case becomes
                ' an EntityNotFoundException with message EKD003 instead of being treated as
                ' success; any positive count passes silently.
                If command.ExecuteNonQuery() = 0 Then
                    Throw New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD003").GetMessage())
                End If

            Catch ex As EntityNotFoundException
                'ログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, municipalityBenefit)
                ' EntityNotFoundException is not an OleDbException. It is therefore logged here
                ' without the SQL text and passed on unchanged, which leaves the next Catch to
                ' deal only with provider errors.
                Throw ex
            Catch ex As OleDbException
                'ログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSql, municipalityBenefit)
                'DBエラーをスロー
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), _
                                       ex)
            End Try

        End Sub


        ''' <summary>
        ''' 市町村給付を削除します。
        ''' </summary>
        Public Sub DeleteMunicipalityBenefit(ByRef tx As System.Data.IDbTransaction, ByVal municipalityBenefit As CareService) Implements IMunicipalityBenefitMasterDAO.DeleteMunicipalityBenefit

            'SQL文を生成する
            Dim oSql As String = CreateDeleteMunicipalityBenefitsSql()

            ' Removes the row that matches the full key triple, which SetPrimaryKeyParameters
            ' binds in the order kind code, item code, start date. Unlike the update, this method
            ' ignores the affected row count, so deleting a key that does not exist completes
            ' without error.
            Try
                'コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = oSql
                ' The command joins the caller's transaction, so the delete becomes permanent only
                ' when the caller commits.
                command.Transaction = tx

                'パラメータの設定
                SetPrimaryKeyParameters(command, municipalityBenefit)

                command.ExecuteNonQuery()

            Catch ex As OleDbException
                'ログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSql, municipalityBenefit)
                'DBエラーをスロー
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), _
                                       ex)
            End Try

        End Sub


        ''' <summary>
        ''' マスタテーブルに登録されている総合事業サービスデータを全てリストで取得します。
        ''' </summary>
        Public Function FindMunicipalityBenefits(ByRef con As System.Data.IDbConnection) As System.Collections.IList Implements IMunicipalityBenefitMasterDAO.FindMunicipalityBenefits

            ''SQL文を生成する
            Dim oSql As String = CreateFindAllMunicipalityBenefitsSql()

            ' Returns every row of the table as a CareService. Rows are sorted by kind code and
            ' item code ascending and, within each pair, by start date descending, so the newest
            ' period of a service comes first. An empty table yields an empty ArrayList, never
            ' Nothing.
            Try

                ''コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = oSql
                ' The command already belongs to con through CreateCommand. The connection must be
                ' open, because ExecuteReader does not open it.
                command.Connection = con

                Dim list As IList = New ArrayList

                ' Each row is mapped by AssembleCareService, which reads the columns by name, so
                ' the column order that SELECT * returns does not matter.
                Dim dataReader As IDataReader = command.ExecuteReader()

                While dataReader.Read()
                    ''オブジェクトへの詰め替え
                    Dim item As CareService = AssembleCareService(dataReader)
                    list.Add(item)
                End While
                dataReader.Close()
                ' The reader is closed before the list is returned, which frees the connection for
                ' the caller's next command.
                Return list

            Catch ex As OleDb.OleDbException
                ''エラーログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSql, Nothing)

                ''DBエラーのスロー
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, _
                                       ex)
            End Try

        End Function


        ''' <summary>
        ''' マスタテーブルに登録されている指定された年月日に存在する総合事業サービスデータを全てリストで取得します。
        ''' </summary>
        Public Function FindMunicipalityBenefits(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String) As System.Collections.IList Implements IMunicipalityBenefitMasterDAO.FindMunicipalityBenefits

            'SQL文を生成する
            Dim oSql As String = CreateFindMunicipalityBenefitsYyyymmddSql()

            ' Returns the rows whose validity period contains the given day. The same value is
            ' bound to both placeholders, giving DB_TKYSTA_YMD <= day AND DB_TKYEND_YMD >= day.
            ' Both ends are inclusive, so a row that starts and ends on that very day is returned.
            ' The ordering matches the unfiltered search.
            Try
                'コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = oSql
                command.Connection = con

                'パラメータの設定
                SetFindMunicipalityBenefitsYyyymmddParameters(command, yyyymmdd)

                Dim list As IList = New ArrayList
                Dim dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    ''オブジェクトへの詰め替え
                    Dim item As CareService = AssembleCareService(dataReader)
                    list.Add(item)
                End While
                ' No match gives an empty list. GetCount(con, yyyymmdd) uses the same WHERE
                ' clause, so it counts exactly the rows this method would return for the same day.
                dataReader.Close()
                Return list

            Catch ex As OleDbException
                ''エラーログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSql, "年月日：" & yyyymmdd)

                ''DBエラーのスロー
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, _
                                        ex)
            End Try
        End Function


        ''' <summary>
        ''' マスタテーブルに登録されている総合事業サービスデータを検索条件に基づき検索します。
        ''' </summary>
        Public Function FindMunicipalityBenefits(ByRef con As IDbConnection, ByVal yyyymm As String, _
                                                 ByVal searchCondition As ServiceMasterSearchCondition, _
                                                 ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) _
        As IList Implements IMunicipalityBenefitMasterDAO.FindMunicipalityBenefits

            'SQL文を生成する
            Dim oSql As String = CreateFindMunicipalityBenefitsSql(searchCondition, optionSearchCondition)

            ' Combines the period filter with optional filters taken from searchCondition and
            ' optionSearchCondition. The SQL builder and SetFindMunicipalityBenefitsParameters
            ' test the same conditions in the same order, so each appended AND clause receives its
            ' parameter at the matching position. Either condition object may be Nothing, and its
            ' filters are then skipped in both helpers.
            Try
                'コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = oSql
                command.Connection = con

                'パラメータの設定
                SetFindMunicipalityBenefitsParameters(command, yyyymm, searchCondition, optionSearchCondition)

                ' Here yyyymm is bound to both period placeholders exactly as received; no day
                ' suffix is appended in this method.
                Dim list As IList = New ArrayList
                Dim dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    ''オブジェクトへの詰め替え
                    Dim item As CareService = AssembleCareService(dataReader)
                    list.Add(item)
                End While
                dataReader.Close()
                Return list

            Catch ex As OleDbException
                ''エラーログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSql, "提供年月:" & yyyymm)

                ''DBエラーのスロー
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, _
                                       ex)
            End Try
        End Function


        ''' <summary>
        ''' 指定されたサービス種類コード及びサービス項目コードに基づく総合事業サービスを取得します。
        ''' </summary>
        Public Function FindMunicipalityBenefit(ByRef con As System.Data.IDbConnection, _
                                                    ByVal yyyymm As String, _
                                                    ByVal serviceKindCode As String, _
                                                    ByVal serviceItemCode As String) As CareService Implements IMunicipalityBenefitMasterDAO.FindMunicipalityBenefit

            'SQL文を生成する
            Dim oSql As String = CreateFindMunicipalityBenefitSql()

            ' Looks up the row for one kind code and item code whose validity period covers the
            ' given month or day. Returns Nothing when no row matches.
            Try
                ' A six-character year-month gets "01" appended, so it compares with the
                ' eight-character date columns as the first day of that month; any other length
                ' passes through unchanged. Because yyyymm is reassigned, the error log in the
                ' Catch shows the padded value. A yyyymm of Nothing throws NullReferenceException
                ' here, and that exception is not caught by this method.
                If yyyymm.Length.Equals(6) Then
                    yyyymm &= "01"
                End If

                'コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = oSql
                command.Connection = con

                'パラメータの設定
                SetFindMunicipalityBenefitParameters(command, yyyymm, serviceKindCode, serviceItemCode)

                Dim careService As CareService = Nothing
                Dim dataReader As IDataReader = command.ExecuteReader()
                ' Every matching row overwrites careService. If several periods match, the last
                ' row read is the one returned; if none match, the initial Nothing is returned.
                While dataReader.Read()
                    ''オブジェクトへの詰め替え
                    careService = AssembleCareService(dataReader)
                End While
                dataReader.Close()
                ' Closing the reader before returning releases the connection for further
                ' commands.
                Return careService

            Catch ex As OleDbException
                ''エラーログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSql, "提供年月:" & yyyymm)

                ''DBエラーのスロー
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, _
                                        ex)
            End Try
        End Function

        ''' <summary>
        ''' マスタテーブルに登録されている指定された年月日に存在する総合事業サービスデータから
        ''' 指定されたキーと合致する一件のみを取得します。
        ''' </summary>
        Public Function FindByPrimaryKey(ByRef con As IDbConnection, _
                                         ByVal serviceKindCode As String, _
                                         ByVal serviceItemCode As String, _
                                         ByVal startDate As String) _
        As CareService Implements IMunicipalityBenefitMasterDAO.FindByPrimaryKey


            ' A key-only CareService is built first. This lets the method share
            ' SetPrimaryKeyParameters with the delete, and it lets the not-found log entry record
            ' the requested key. On success the object is replaced by the fully assembled one.
            Dim municipalityBenefit As CareService = New CareService

            municipalityBenefit.SetServiceType(ServiceType.General_Project)
            municipalityBenefit.SetServiceKindCode(serviceKindCode)
            municipalityBenefit.SetServiceItemCode(serviceItemCode)
            municipalityBenefit.SetStartDate(startDate)

            'SQL文を生成する
            Dim oSQL As String = CreateFindByPrimaryKeySql()

            Try
                'コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = oSQL
                command.Connection = con

                'パラメータの設定
                SetPrimaryKeyParameters(command, municipalityBenefit)

                ' SingleResult asks the provider for one result set only. At most the first row is
                ' read, since the key triple identifies a single row.
                Dim dataReader As IDataReader = _
                command.ExecuteReader(CommandBehavior.SingleResult)

                If dataReader.Read() Then
                    'オブジェクトへの詰め替え
                    municipalityBenefit = AssembleCareService(dataReader)
                    dataReader.Close()
                    Return municipalityBenefit
                Else
                    ' The reader is closed before throwing so that it is not left open on the
                    ' connection. The EKD006 EntityNotFoundException is then logged and rethrown
                    ' by the first Catch; it is not wrapped in a DAOException.
                    dataReader.Close()
                    Throw New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD006").GetMessage())
                End If

            Catch ex As EntityNotFoundException
                'ログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, municipalityBenefit)
                Throw ex
            Catch ex As OleDb.OleDbException
                'ログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSQL, municipalityBenefit)
                'DBエラーをスロー
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), _
                                       ex)
            End Try

        End Function


        ''' <summary>
        ''' マスタテーブルに登録されている全てのレコードの件数を取得します。
        ''' </summary>
        Public Function GetCount(ByRef con As System.Data.IDbConnection) As Integer Implements IMunicipalityBenefitMasterDAO.GetCount

            ' Counts every row of the table, covering all periods of all services. The Nothing
            ' entity exists only to fill the logger argument in the Catch block.
            Dim municipalityBenefit As CareService = Nothing

            'SQL文を生成する
            Dim oSQL As String = CreateGetAllCountSql()

            Try
                'コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = oSQL
                command.Connection = con

                Dim count As Integer = 0
                Dim dataReader As IDataReader = _
                command.ExecuteReader(CommandBehavior.SingleResult)
                If dataReader.Read() Then
                    ' COUNT(*) arrives in column 0. GetInt32 expects the provider to return it as
                    ' a 32-bit integer, and 0 is returned if no row is read at all.
                    count = dataReader.GetInt32(0)
                End If
                dataReader.Close()

                Return count

            Catch ex As OleDb.OleDbException
                'ログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSQL, municipalityBenefit)
                'DBエラーをスロー
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), _
                                           ex)
            End Try

        End Function


        ''' <summary>
        ''' 指定された年月日に存在する総合事業サービスデータの件数を取得します。
        ''' </summary>
        Public Function GetCount(ByRef con As IDbConnection, ByVal yyyymmdd As String) As Integer Implements IMunicipalityBenefitMasterDAO.GetCount

            ' Counts the rows whose period covers the given day, using the same inclusive bounds
            ' as FindMunicipalityBenefits(con, yyyymmdd). The Nothing careService is passed only
            ' to the logger, so a failure log carries the SQL text but not the day.
            Dim careService As CareService = Nothing

            'SQL文を生成する
            Dim oSQL As String = CreateGetCountSql()

            Try
                'コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = oSQL
                command.Connection = con

                'パラメータの設定
                SetGetCountParamters(command, yyyymmdd)

                Dim count As Integer = 0
                ' SetGetCountParamters has already bound the day twice, first for the start bound
                ' and then for the end bound, matching the placeholder order of CreateGetCountSql.
                Dim dataReader As IDataReader = _
                command.ExecuteReader(CommandBehavior.SingleResult)
                If dataReader.Read() Then
                    count = dataReader.GetInt32(0)
                End If
                dataReader.Close()

                Return count

            Catch ex As OleDb.OleDbException
                'ログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSQL, careService)
                'DBエラーをスロー
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), _
                                           ex)
            End Try

        End Function


        ''' <summary>
        ''' マスタテーブルに登録されているデータを検索条件に基づき検索します。
        ''' </summary>
        Public Function FindMunicipalityBenefitInfos(ByRef con As IDbConnection, ByVal searchCondition As ServiceMasterOptionSearchCondition, ByVal serviceYmm As String) As System.Collections.IList Implements IMunicipalityBenefitMasterDAO.FindMunicipalityBenefitInfos

            'SQL文を生成する
            Dim oSql As String = CreateFindMunicipalityBenefitInfosSql(searchCondition)

            ' Searches one service kind, optionally narrowed by a care state column, a service
            ' name substring, a unit count and a calculation unit code. The search is always
            ' limited to rows whose period covers the first day of serviceYmm. The SQL builder and
            ' SetFindMunicipalityBenefitInfosParameters append in the same order: kind, care
            ' state, name, unitage, calculation unit, then the two dates. searchCondition is used
            ' without a Nothing check, so it must be supplied.
            Try
                'コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = oSql
                command.Connection = con

                'パラメータの設定
                SetFindMunicipalityBenefitInfosParameters(command, searchCondition, serviceYmm)

                Dim list As IList = New ArrayList
                Dim dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    ''オブジェクトへの詰め替え
                    Dim item As CareService = AssembleCareService(dataReader)
                    list.Add(item)
                End While
                dataReader.Close()
                Return list

            Catch ex As OleDbException
                ''エラーログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSql, "サービス提供年月：" & serviceYmm)

                ''DBエラーのスロー
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, _
                                       ex)
            End Try
        End Function


        ''' <summary>
        ''' 指定されたサービス種類コードに基づく総合事業サービスを取得します。
        ''' </summary>
        Public Function FindByServiceKind(ByRef con As System.Data.IDbConnection, _
                                                     ByVal serviceKindCode As String, _
                                                     ByVal serviceItemCode As String) As CareService Implements IMunicipalityBenefitMasterDAO.FindByServiceKind

            'SQL文を生成する
            Dim oSql As String = CreateFindByServiceKindSql()

            ' Returns the first row that the reader yields for a kind code and item code, whatever
            ' its validity period, or Nothing when the pair does not exist. The SQL has no ORDER
            ' BY, so when the pair has several periods, the database decides which one comes
            ' first.
            Try
                'コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = oSql
                command.Connection = con

                'パラメータの設定
                SetFindMunicipalityBenefitForServiceParameters(command, serviceKindCode, serviceItemCode)

                Dim careService As CareService = Nothing
                Dim dataReader As IDataReader = command.ExecuteReader()
                ' Exit While stops after one row; the remaining rows are discarded when the reader
                ' is closed.
                While dataReader.Read()
                    ''オブジェクトへの詰め替え
                    careService = AssembleCareService(dataReader)

                    ''# ループ 1 週に限る #
                    Exit While
                End While
                dataReader.Close()
                Return careService

            Catch ex As OleDbException
                ''エラーログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSql, "サービス種類コード:" & serviceKindCode)

                ''DBエラーのスロー
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, _
                                        ex)
            End Try

        End Function


        ''' <summary>
        ''' 指定されたサービス種類コードに基づく総合事業サービスを降順で取得します。
        ''' </summary>
        Public Function FindExistingByServiceKind(ByRef con As System.Data.IDbConnection, _
                                                     ByVal serviceKindCode As String, _
                                                     ByVal serviceItemCode As String) As IList Implements IMunicipalityBenefitMasterDAO.FindExistingByServiceKind

            'SQL文を生成する
            Dim oSql As String = CreateFindExistingByServiceKindSql()

            ' Returns every period of a kind code and item code, newest start date first, so
            ' element 0 is the latest period. An empty list means the pair does not exist in the
            ' table at all.
            Try
                'コマンドの生成及び設定
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = oSql
                command.Connection = con

                'パラメータの設定
                SetFindMunicipalityBenefitForServiceParameters(command, serviceKindCode, serviceItemCode)

                Dim list As IList = New ArrayList
                Dim careService As CareService = Nothing
                Dim dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    ''オブジェクトへの詰め替え
                    careService = AssembleCareService(dataReader)
                    list.Add(careService)
                End While
                dataReader.Close()
                ' Each element is a separate CareService built from its own row, so changing one
                ' entry does not affect the others.
                Return list

            Catch ex As OleDbException
                ''エラーログの書き込み
                Util.Logger.LogUtil.WriteLog(ex, oSql, "サービス種類コード:" & serviceKindCode)

                ''DBエラーのスロー
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, _
                                        ex)
            End Try

        End Function


#Region "SQL作成"

        ''' <summary>
        ''' 市町村給付を挿入するSQL文を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Private Function CreateInsertMunicipalityBenefitSql() As String
            ' The column order here is the binding order. OleDb ignores parameter names and fills
            ' each ? from left to right, so any column added or moved here must be added or moved
            ' at the same place in SetInsertParameters. The list holds 38 columns, with the three
            ' key columns first.
            Dim sql As New StringBuilder
            sql.Append("INSERT INTO T1MST03 (")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_SVSKMK_COD, ")
            sql.Append("    DB_TKYSTA_YMD, ")
            sql.Append("    DB_TKYEND_YMD, ")
            sql.Append("    DB_SVSRYK_KNJ, ")
            sql.Append("    DB_GSI_TNI, ")
            sql.Append("    DB_TNISKB_COD, ")
            sql.Append("    DB_STETNI_COD, ")
            sql.Append("    DB_SNT_SUU, ")
            sql.Append("    DB_GSISKB_KBN, ")
            sql.Append("    DB_SGN_SUU, ")
            sql.Append("    DB_HHSHGT_KBN, ")
            sql.Append("    DB_HHKEIYKG_KBN, ")
            sql.Append("    DB_HHSYSN1_KBN, ")
            sql.Append("    DB_HHSYSN2_KBN, ")
            sql.Append("    DB_HHSYKG1XX_KBN, ")
            sql.Append("    DB_HHSYKG2XX_KBN, ")
            sql.Append("    DB_HHSYKG3XX_KBN, ")
            sql.Append("    DB_HHSYKG4XX_KBN, ")
            sql.Append("    DB_HHSYKG5XX_KBN, ")
            sql.Append("    DB_HHSOLDSOT_KBN, ")

            ' The remaining 17 columns are filled from the service's control configuration, its
            ' search configuration and its remarks condition, interleaved in the order that
            ' SetInsertParameters reads them.
            sql.Append("    DB_TBTIKKSNX_KBN, ")
            sql.Append("    DB_SVSJITDAY_KBN, ")
            sql.Append("    DB_SKULMT_KBN, ")
            sql.Append("    DB_KINMETKNR_KBN, ")
            sql.Append("    DB_GHKDAY_KBN, ")
            sql.Append("    DB_TAKJSN_KBN, ")
            sql.Append("    DB_SUMKSIJKN_KBN, ")
            sql.Append("    DB_TEIJIN_KBN, ")
            sql.Append("    DB_JGSSST_KBN, ")
            sql.Append("    DB_SSTRUI_KBN, ")
            sql.Append("    DB_SYOYOU_STA, ")
            sql.Append("    DB_SYOYOU_END, ")
            sql.Append("    DB_JGSJINHIT_KBN, ")
            sql.Append("    DB_KNUKRNSDO_KBN, ")
            sql.Append("    DB_RIHKSN_KBN, ")
            sql.Append("    DB_YKNKNMKJN_KBN, ")
            sql.Append("    DB_THUSPB_KBN) ")

            ' The number of ? markers must equal the number of columns listed above, one per
            ' column, in the same order.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

            Return sql.ToString
        End Function
        ''' <summary>
        ''' 市町村給付を更新するSQL文を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Private Function CreateUpdateMunicipalityBenefitSql() As String
            ' SET lists the 35 non-key columns in the same order that SetUpdateParameters adds
            ' them. The three key placeholders in the WHERE clause come last, which is why that
            ' setter adds the key parameters after all the others.
            Dim sql As New StringBuilder
            sql.Append("UPDATE T1MST03 SET ")
            sql.Append("    DB_TKYEND_YMD = ?, ")
            sql.Append("    DB_SVSRYK_KNJ = ?, ")
            sql.Append("    DB_GSI_TNI = ?, ")
            sql.Append("    DB_TNISKB_COD = ?, ")
            sql.Append("    DB_STETNI_COD = ?, ")
            sql.Append("    DB_SNT_SUU = ?, ")
            sql.Append("    DB_GSISKB_KBN = ?, ")
            sql.Append("    DB_SGN_SUU = ?, ")
            sql.Append("    DB_HHSHGT_KBN = ?, ")
            sql.Append("    DB_HHKEIYKG_KBN = ?, ")
            sql.Append("    DB_HHSYSN1_KBN = ?, ")
            sql.Append("    DB_HHSYSN2_KBN = ?, ")
            sql.Append("    DB_HHSYKG1XX_KBN = ?, ")
            sql.Append("    DB_HHSYKG2XX_KBN = ?, ")
            sql.Append("    DB_HHSYKG3XX_KBN = ?, ")
            sql.Append("    DB_HHSYKG4XX_KBN = ?, ")
            sql.Append("    DB_HHSYKG5XX_KBN = ?, ")
            sql.Append("    DB_HHSOLDSOT_KBN = ?, ")

            sql.Append("    DB_TBTIKKSNX_KBN = ?, ")
            sql.Append("    DB_SVSJITDAY_KBN = ?, ")
            sql.Append("    DB_SKULMT_KBN = ?, ")
            sql.Append("    DB_KINMETKNR_KBN = ?, ")
            sql.Append("    DB_GHKDAY_KBN = ?, ")
            sql.Append("    DB_TAKJSN_KBN = ?, ")
            sql.Append("    DB_SUMKSIJKN_KBN = ?, ")
            sql.Append("    DB_TEIJIN_KBN = ?, ")
            sql.Append("    DB_JGSSST_KBN = ?, ")
            sql.Append("    DB_SSTRUI_KBN = ?, ")
            sql.Append("    DB_SYOYOU_STA = ?, ")
            sql.Append("    DB_SYOYOU_END = ?, ")
            sql.Append("    DB_JGSJINHIT_KBN = ?, ")
            sql.Append("    DB_KNUKRNSDO_KBN = ?, ")
            sql.Append("    DB_RIHKSN_KBN = ?, ")
            sql.Append("    DB_YKNKNMKJN_KBN = ?, ")
            ' The last SET column has no trailing comma, because the WHERE clause is appended
            ' directly after it.
            sql.Append("    DB_THUSPB_KBN = ?  ")

            sql.Append("WHERE DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD = ?")
            Return sql.ToString
        End Function
        ''' <summary>
        ''' 市町村給付を削除するSQL文を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Private Function CreateDeleteMunicipalityBenefitsSql() As String
            ' Matches on the full key triple, so at most the one period that begins on the given
            ' start date is removed; other periods of the same kind code and item code remain.
            Dim sql As New StringBuilder
            sql.Append("DELETE FROM T1MST03 ")
            sql.Append("WHERE ")
            sql.Append("DB_SVSSYU_COD = ? ")
            sql.Append("AND DB_SVSKMK_COD = ? ")
            sql.Append("AND DB_TKYSTA_YMD = ?")

            Return sql.ToString
        End Function
        ''' <summary>
        ''' 市町村給付を全件検索するSQL文を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Private Function CreateFindAllMunicipalityBenefitsSql() As String
            ' DESC applies only to DB_TKYSTA_YMD; the kind code and item code sort ascending.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST03 ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")

            Return sql.ToString
        End Function
        ''' <summary>
        ''' 市町村給付を指定された年月日で検索するSQL文を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Private Function CreateFindMunicipalityBenefitsYyyymmddSql() As String
            ' A single day value fills both placeholders, first the start bound and then the end
            ' bound, as added by SetFindMunicipalityBenefitsYyyymmddParameters.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST03 ")
            sql.Append("WHERE ")
            sql.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")

            Return sql.ToString
        End Function
        ''' <summary>
        ''' 市町村給付を提供年月と検索条件で検索するSQL文を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Private Function CreateFindMunicipalityBenefitsSql(ByVal searchCondition As ServiceMasterSearchCondition, ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As String
            ' The period filter is always present and is bound first. Each optional AND clause
            ' below is appended only when its matching parameter will also be added, which keeps
            ' placeholders and parameters aligned.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST03 ")
            sql.Append("WHERE ")
            sql.Append("    (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")

            ' For each of the three office-related conditions, an empty string means no filter.
            ' The getters must not return Nothing, because Equals is called on their results.
            If searchCondition IsNot Nothing Then
                '事業所種類
                If Not searchCondition.GetOfficeType.Equals("") Then
                    sql.Append("    AND DB_JGSSST_KBN = ? ")
                End If
                '事業所所在
                If Not searchCondition.GetAllocationType.Equals("") Then
                    sql.Append("    AND DB_JGSJINHIT_KBN = ? ")
                End If
                '夜勤加算の基本となる割合
                If Not searchCondition.GetNightWorkBase.Equals("") Then
                    sql.Append("    AND DB_YKNKNMKJN_KBN = ? ")
                End If
            End If

            ' The personnel shortage and old-measure filters follow the same rule, where an empty
            ' string adds no clause.
            If optionSearchCondition IsNot Nothing Then

                '人員欠如
                If Not optionSearchCondition.GetLackStandardCode().Equals("") Then
                    sql.Append("    AND DB_TEIJIN_KBN = ? ")
                End If
                '旧措置対象者
                If Not optionSearchCondition.GetOldMeasure().Equals("") Then
                    sql.Append("    AND DB_HHSOLDSOT_KBN = ? ")
                End If

                ' At most one care state column is filtered. The parameter setter binds "1" for
                ' whichever column is chosen, so only rows flagged "1" for that care state are
                ' returned. For example, code "22" appends AND DB_HHSYKG2XX_KBN = ?, which is
                ' later bound to "1".
                Select Case optionSearchCondition.GetCareStateCode
                    Case CareStateCodeA1
                        '非該当
                        sql.Append("    AND DB_HHSHGT_KBN = ? ")
                    Case CareStateCodeB1
                        '経過的要介護
                        sql.Append("    AND DB_HHKEIYKG_KBN = ? ")
                    Case CareStateCodeB2
                        '要支援Ⅰ
                        sql.Append("    AND DB_HHSYSN1_KBN = ? ")
                    Case CareStateCodeB3_1
                        '要支援Ⅱ
                        sql.Append("    AND DB_HHSYSN2_KBN = ? ")
                    Case CareStateCodeΔ1_1
                        '要介護１
                        sql.Append("    AND DB_HHSYKG1XX_KBN = ? ")
                    Case CareStateCodeΔ1_2
                        '要介護２
                        sql.Append("    AND DB_HHSYKG2XX_KBN = ? ")
                    Case CareStateCodeΔ1_3
                        '要介護３
                        sql.Append("    AND DB_HHSYKG3XX_KBN = ? ")
                    Case CareStateCodeΔ1_4
                        '要介護４
                        sql.Append("    AND DB_HHSYKG4XX_KBN = ? ")
                    Case CareStateCodeΔ1_5
                        '要介護５
                        sql.Append("    AND DB_HHSYKG5XX_KBN = ? ")
                End Select

            End If

            ' Only the item code is sorted on, so rows with equal item codes come back in whatever
            ' order the provider yields.
            sql.Append("ORDER BY ")
            sql.Append("DB_SVSKMK_COD")


            Return sql.ToString
        End Function
        ''' <summary>
        ''' 指定されたサービス種類コード及びサービス項目コードに基づく市町村給付を取得するSQL文を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Private Function CreateFindMunicipalityBenefitSql() As String
            ' Kind code and item code come first and the period bounds last, the order
            ' SetFindMunicipalityBenefitParameters follows. One date value fills both bounds, so
            ' only periods containing that date match.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST03 ")
            sql.Append("WHERE DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            sql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")

            Return sql.ToString
        End Function
        ''' <summary>
        ''' 指定されたキーと合致する一件のみを取得するSQL文を作成します
        ''' </summary>
        Private Function CreateFindByPrimaryKeySql() As String
            ' This WHERE clause has the same shape and order as the delete statement, which lets
            ' both share SetPrimaryKeyParameters.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST03 ")
            sql.Append("WHERE DB_SVSSYU_COD = ? ")
            sql.Append("AND DB_SVSKMK_COD = ? ")
            sql.Append("AND DB_TKYSTA_YMD = ?")

            Return sql.ToString
        End Function
        ''' <summary>
        ''' 総数を取得するSQL文を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Private Function CreateGetAllCountSql() As String
            ' There is no WHERE clause, so the count covers every period of every service, whether
            ' current or not.
            Dim sql As New StringBuilder
            sql.Append("SELECT COUNT(*) FROM T1MST03")

            Return sql.ToString
        End Function
        ''' <summary>
        ''' 指定された年月日の総数を取得するSQL文を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Private Function CreateGetCountSql() As String
            ' Uses the same period condition as CreateFindMunicipalityBenefitsYyyymmddSql, bound
            ' by SetGetCountParamters in the same start-then-end order.
            Dim sql As New StringBuilder
            sql.Append("SELECT COUNT(*) FROM T1MST03 ")
            sql.Append("WHERE ")
            sql.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ")

            Return sql.ToString
        End Function
        ''' <summary>
        ''' 市町村給付の情報を検索条件で検索するSQL文を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Private Function CreateFindMunicipalityBenefitInfosSql(ByVal searchCondition As ServiceMasterOptionSearchCondition) As String
            ' The kind code clause always comes first. Unlike the other condition search, this
            ' Select Case handles only the support and care level codes, so code 01, code 11 and
            ' any unknown code add no care state clause.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST03 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SVSSYU_COD = ? ")
            Select Case searchCondition.GetCareStateCode
                Case CareStateCodeB2
                    '要支援１
                    sql.Append("    AND DB_HHSYSN1_KBN = ? ")
                Case CareStateCodeB3_1
                    '要支援２
                    sql.Append("    AND DB_HHSYSN2_KBN = ? ")
                Case CareStateCodeΔ1_1
                    '要介護１
                    sql.Append("    AND DB_HHSYKG1XX_KBN = ? ")
                Case CareStateCodeΔ1_2
                    '要介護２
                    sql.Append("    AND DB_HHSYKG2XX_KBN = ? ")
                Case CareStateCodeΔ1_3
                    '要介護３
                    sql.Append("    AND DB_HHSYKG3XX_KBN = ? ")
                Case CareStateCodeΔ1_4
                    '要介護４
                    sql.Append("    AND DB_HHSYKG4XX_KBN = ? ")
                Case CareStateCodeΔ1_5
                    '要介護５
                    sql.Append("    AND DB_HHSYKG5XX_KBN = ? ")
            End Select
            ' The name, unitage and calculation unit filters are optional. A unitage of zero means
            ' no unit filter, and the setter wraps the name in percent signs so that LIKE matches
            ' a substring.
            If Not String.IsNullOrEmpty(searchCondition.GetServiceName) Then
                sql.Append("    AND DB_SVSRYK_KNJ LIKE ? ")
            End If
            If searchCondition.GetUnitage <> 0 Then
                sql.Append("    AND DB_GSI_TNI = ? ")
            End If
            If Not String.IsNullOrEmpty(searchCondition.GetCalcUnit) Then
                sql.Append("    AND DB_STETNI_COD = ? ")
            End If
            ' The period bounds are appended last, after any optional clauses, to match the
            ' setter, which adds the two dates after everything else.
            sql.Append("    AND DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ")

            sql.Append("ORDER BY ")
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")

            Return sql.ToString
        End Function
        ''' <summary>
        ''' 指定されたサービス種類コードに基づく市町村給付を取得するSQL文を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Private Function CreateFindByServiceKindSql() As String
            ' There is no period filter and no ORDER BY, so every period of the pair matches, in
            ' the order the provider returns them.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST03 ")
            sql.Append("WHERE DB_SVSSYU_COD = ? ")
            sql.Append("AND DB_SVSKMK_COD = ? ")

            Return sql.ToString
        End Function
        ''' <summary>
        ''' 指定されたサービス種類コードに基づく市町村給付を降順で取得するSQL文を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Private Function CreateFindExistingByServiceKindSql() As String
            ' Uses the same filter as CreateFindByServiceKindSql, with start dates sorted newest
            ' first.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST03 ")
            sql.Append("WHERE DB_SVSSYU_COD = ? ")
            sql.Append("AND DB_SVSKMK_COD = ? ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_TKYSTA_YMD DESC")

            Return sql.ToString
        End Function

#End Region


#Region "パラメータ設定"

        ''' <summary>
        ''' パラメータを設定します
        ''' </summary>
        ''' <param name="command">コマンド実行クラス</param>
        ''' <param name="municipalityBenefit">対象となる市町村給付クラス</param>
        ''' <remarks></remarks>
        Private Sub SetInsertParameters(ByRef command As System.Data.IDbCommand, _
                                  ByVal municipalityBenefit As CareService)

            'サービス種類コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", municipalityBenefit.GetServiceKindCode))
            'サービス項目コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", municipalityBenefit.GetServiceItemCode))
            '提供開始日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", municipalityBenefit.GetStartDate))
            '提供終了日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(municipalityBenefit.GetEndDate)))
            'サービス略称漢字
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(municipalityBenefit.GetServiceName)))
            '月額単位
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", municipalityBenefit.GetUnitage))
            '月額単位種類区分
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(municipalityBenefit.GetUnitageType)))
            'サービス単位コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(municipalityBenefit.GetCalcUnit)))
            '算定数
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(municipalityBenefit.GetCalcPriod)))
            '合成種別区分
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(municipalityBenefit.GetCombType)))
            '限度数
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SGN_SUU", municipalityBenefit.GetLimitCount))
            '非該当
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(municipalityBenefit.GetNonSupport)))
            '経過的要介護
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(municipalityBenefit.GetProgressSupport)))
            '要支援1
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfSupport1)))
            '要支援2
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfSupport2)))
            '要介護1
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare1)))
            '要介護2
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare2)))
            '要介護3
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare3)))
            '要介護4
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare4)))
            '要介護5
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare5)))
            '旧措置対象者
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSOLDSOT_KBN", DBUtil.ToObj(municipalityBenefit.GetOldMeasure)))

            ' The first 21 parameters come straight from the CareService in column order. The keys
            ' and the start date are bound directly, and the two integer values, unitage and limit
            ' count, are also bound as they are; the other values pass through DBUtil.ToObj. From
            ' here on, values come from the control and search configuration objects, interleaved
            ' exactly as the insert column list requires rather than grouped by source.
            Dim con As ServiceControlConfiguration = municipalityBenefit.GetControlConfiguration
            ' The search configuration supplies DB_TBTIKKSNX_KBN ahead of the control values and
            ' the remaining search values after the remarks condition. Both orders come from the
            ' insert column list, not from the objects.
            Dim sea As ServiceSearchConfiguration = municipalityBenefit.GetSearchConfiguration
            '特別地域加算
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(sea.GetSpecialAreaAdder)))
            'サービス実日数区分
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSJITDAY_KBN", DBUtil.ToObj(con.GetServiceDayType)))
            '支給限度額管理対象外
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(con.GetSupplyLimitType)))
            '緊急時訪問看護加算
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KINMETKNR_KBN", DBUtil.ToObj(con.GetEmergencyCalcType)))
            '長期入所病院療養患者の泊日に対する状態
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GHKDAY_KBN", DBUtil.ToObj(con.GetOvernightType)))
            '短期入所療養介護における看護体制加算該当状態特有コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TAKJSN_KBN", DBUtil.ToObj(con.GetConsultationType)))
            '摘要時間条件
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(municipalityBenefit.GetRemarksCondition)))

            '人員欠如
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TEIJIN_KBN", DBUtil.ToObj(sea.GetOverLossType)))
            '事業所種類
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSSST_KBN", DBUtil.ToObj(sea.GetOfficeType)))
            '施設種類
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SSTRUI_KBN", DBUtil.ToObj(sea.GetFacilityType)))
            '所要時間開始区分
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOYOU_STA", DBUtil.ToObj(sea.GetRequiredStartTime)))
            '所要時間終了区分
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOYOU_END", DBUtil.ToObj(sea.GetRequiredEndTime)))
            '事業所所在地域
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSJINHIT_KBN", DBUtil.ToObj(sea.GetAllocationType)))
            '訓練運動器具
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KNUKRNSDO_KBN", DBUtil.ToObj(sea.GetExerciseSystem)))
            '理学療法体制区分
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RIHKSN_KBN", DBUtil.ToObj(sea.GetRehabilitation)))
            '夜勤加算基本特有コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YKNKNMKJN_KBN", DBUtil.ToObj(sea.GetNightWorkBase)))
            '告示条該当特有コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_THUSPB_KBN", DBUtil.ToObj(sea.GetAcknowledgmentWing)))


        End Sub
        ''' <summary>
        ''' パラメータを設定します
        ''' </summary>
        ''' <param name="command">コマンド実行クラス</param>
        ''' <param name="municipalityBenefit">対象となる市町村給付クラス</param>
        ''' <remarks></remarks>
        Private Sub SetUpdateParameters(ByRef command As System.Data.IDbCommand, _
                                  ByVal municipalityBenefit As CareService)

            '提供終了日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(municipalityBenefit.GetEndDate)))
            'サービス略称漢字
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(municipalityBenefit.GetServiceName)))
            '月額単位
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", municipalityBenefit.GetUnitage))
            '月額単位種類区分
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(municipalityBenefit.GetUnitageType)))
            'サービス単位コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(municipalityBenefit.GetCalcUnit)))
            '算定数
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(municipalityBenefit.GetCalcPriod)))
            '合成種別区分
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(municipalityBenefit.GetCombType)))
            '限度数
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SGN_SUU", municipalityBenefit.GetLimitCount))
            '非該当
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(municipalityBenefit.GetNonSupport)))
            '経過的要介護
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(municipalityBenefit.GetProgressSupport)))
            '要支援1
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfSupport1)))
            '要支援2
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfSupport2)))
            '要介護1
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare1)))
            '要介護2
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare2)))
            '要介護3
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare3)))
            '要介護4
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare4)))
            '要介護5
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare5)))
            '旧措置対象者
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSOLDSOT_KBN", DBUtil.ToObj(municipalityBenefit.GetOldMeasure)))

            ' Uses the same value sources and order as SetInsertParameters, without the keys. The
            ' three key parameters are added last because the update's WHERE placeholders follow
            ' all SET placeholders. Reordering these adds would write values into the wrong
            ' columns, without any error when the types happen to be compatible.
            Dim con As ServiceControlConfiguration = municipalityBenefit.GetControlConfiguration
            Dim sea As ServiceSearchConfiguration = municipalityBenefit.GetSearchConfiguration
            '特別地域加算
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(sea.GetSpecialAreaAdder)))
            'サービス実日数区分
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSJITDAY_KBN", DBUtil.ToObj(con.GetServiceDayType)))
            '支給限度額管理対象外
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(con.GetSupplyLimitType)))
            '緊急時訪問看護加算
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KINMETKNR_KBN", DBUtil.ToObj(con.GetEmergencyCalcType)))
            '長期入所病院療養患者の泊日に対する状態
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GHKDAY_KBN", DBUtil.ToObj(con.GetOvernightType)))
            '短期入所療養介護における看護体制加算該当状態特有コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TAKJSN_KBN", DBUtil.ToObj(con.GetConsultationType)))
            '摘要時間条件
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(municipalityBenefit.GetRemarksCondition)))

            '人員欠如
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TEIJIN_KBN", DBUtil.ToObj(sea.GetOverLossType)))
            '事業所種類
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSSST_KBN", DBUtil.ToObj(sea.GetOfficeType)))
            '施設種類
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SSTRUI_KBN", DBUtil.ToObj(sea.GetFacilityType)))
            '所要時間開始区分
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOYOU_STA", DBUtil.ToObj(sea.GetRequiredStartTime)))
            '所要時間終了区分
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOYOU_END", DBUtil.ToObj(sea.GetRequiredEndTime)))
            '事業所所在地域
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSJINHIT_KBN", DBUtil.ToObj(sea.GetAllocationType)))
            '訓練運動器具
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KNUKRNSDO_KBN", DBUtil.ToObj(sea.GetExerciseSystem)))
            '理学療法体制区分
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RIHKSN_KBN", DBUtil.ToObj(sea.GetRehabilitation)))
            '夜勤加算基本特有コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YKNKNMKJN_KBN", DBUtil.ToObj(sea.GetNightWorkBase)))
            '告示条該当特有コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_THUSPB_KBN", DBUtil.ToObj(sea.GetAcknowledgmentWing)))

            'サービス種類コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", municipalityBenefit.GetServiceKindCode))
            'サービス項目コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", municipalityBenefit.GetServiceItemCode))
            '提供開始日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", municipalityBenefit.GetStartDate))

        End Sub
        ''' <summary>
        ''' パラメータを設定します
        ''' </summary>
        ''' <param name="command">コマンド実行クラス</param>
        ''' <param name="municipalityBenefit">対象となる市町村給付クラス</param>
        ''' <remarks></remarks>
        Private Sub SetPrimaryKeyParameters(ByRef command As System.Data.IDbCommand, _
                                            ByVal municipalityBenefit As CareService)
            'サービス種類コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", municipalityBenefit.GetServiceKindCode))
            'サービス項目コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", municipalityBenefit.GetServiceItemCode))
            '提供開始日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", municipalityBenefit.GetStartDate))

        End Sub
        ''' <summary>
        ''' パラメータを設定します
        ''' </summary>
        ''' <param name="command">コマンド実行クラス</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <remarks></remarks>
        Private Sub SetFindMunicipalityBenefitsYyyymmddParameters(ByRef command As System.Data.IDbCommand, _
                                                                    ByVal yyyymmdd As String)
            '提供開始日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            '提供終了日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
        End Sub
        ''' <summary>
        ''' パラメータを設定します
        ''' </summary>
        ''' <param name="command">コマンド実行クラス</param>
        ''' <param name="yyyymm">提供年月</param>
        ''' <remarks></remarks>
        Private Sub SetFindMunicipalityBenefitsParameters(ByRef command As System.Data.IDbCommand, _
                                                                    ByVal yyyymm As String, _
                                                                    ByVal searchCondition As ServiceMasterSearchCondition, _
                                                                    ByVal optionSearchCondition As ServiceMasterOptionSearchCondition)

            '提供開始日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD_FROM", yyyymm))
            '提供終了日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD_TO", yyyymm))

            ' yyyymm is added twice, first for DB_TKYSTA_YMD <= ? and then for DB_TKYEND_YMD >= ?.
            ' The names DB_TKYSTA_YMD_FROM and DB_TKYSTA_YMD_TO play no part in binding. The
            ' remaining adds mirror the tests in CreateFindMunicipalityBenefitsSql one for one,
            ' including the Nothing checks.
            If searchCondition IsNot Nothing Then
                '事業所種類
                If Not searchCondition.GetOfficeType.Equals("") Then
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSSST_KBN", searchCondition.GetOfficeType))
                End If

                '所在地域
                If Not searchCondition.GetAllocationType.Equals("") Then
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSJINHIT_KBN", searchCondition.GetAllocationType))
                End If

                '夜勤加算の基本となる割合
                If Not searchCondition.GetNightWorkBase.Equals("") Then
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_YKNKNMKJN_KBN", searchCondition.GetNightWorkBase))
                End If
            End If

            ' The option conditions contribute the shortage code, the old-measure value and the
            ' care state code, in the same order as the SQL builder. When the object is Nothing,
            ' no parameter is added.
            If optionSearchCondition IsNot Nothing Then
                '人員欠如
                If Not optionSearchCondition.GetLackStandardCode().Equals("") Then
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_TEIJIN_KBN", optionSearchCondition.GetLackStandardCode()))
                End If

                '旧措置対象者
                If Not optionSearchCondition.GetOldMeasure.Equals("") Then
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSOLDSOT_KBN", optionSearchCondition.GetOldMeasure))
                End If

                ' The care state columns are flags. The value "1" is bound for the chosen column,
                ' and an unmatched code adds nothing, just as in the SQL builder.
                Select Case optionSearchCondition.GetCareStateCode
                    Case CareStateCodeA1
                        '非該当
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSHGT_KBN", "1"))
                    Case CareStateCodeB1
                        '経過的要介護
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHKEIYKG_KBN", "1"))
                    Case CareStateCodeB2
                        '要支援Ⅰ
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN1_KBN", "1"))
                    Case CareStateCodeB3_1
                        '要支援Ⅱ
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN2_KBN", "1"))
                    Case CareStateCodeΔ1_1
                        '要介護１
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG1XX_KBN", "1"))
                    Case CareStateCodeΔ1_2
                        '要介護２
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG2XX_KBN", "1"))
                    Case CareStateCodeΔ1_3
                        '要介護３
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG3XX_KBN", "1"))
                    Case CareStateCodeΔ1_4
                        '要介護４
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG4XX_KBN", "1"))
                    Case CareStateCodeΔ1_5
                        '要介護５
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG5XX_KBN", "1"))
                End Select
            End If
        End Sub
        ''' <summary>
        ''' パラメータを設定します
        ''' </summary>
        ''' <param name="command">コマンド実行クラス</param>
        ''' <param name="yyyymm">提供年月</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <remarks></remarks>
        Private Sub SetFindMunicipalityBenefitParameters(ByRef command As System.Data.IDbCommand, _
                                                               ByVal yyyymm As String, _
                                                               ByVal serviceKindCode As String, _
                                                               ByVal serviceItemCode As String)
            'サービス種類コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            'サービス項目コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", serviceItemCode))

            '提供開始日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymm))
            '提供終了日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymm))

        End Sub
        ''' <summary>
        ''' パラメータを設定します
        ''' </summary>
        ''' <param name="command">コマンド実行クラス</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <remarks></remarks>
        Private Sub SetGetCountParamters(ByRef command As System.Data.IDbCommand, _
                                           ByVal yyyymmdd As String)
            '提供開始日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            '提供終了日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
        End Sub

        ''' <summary>
        ''' 市町村給付情報検索用パラメータを設定します
        ''' </summary>
        ''' <param name="command">コマンド実行クラス</param>
        ''' <param name="searchCondition">検索条件</param>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <remarks></remarks>
        Private Sub SetFindMunicipalityBenefitInfosParameters(ByRef command As System.Data.IDbCommand, _
                                                                    ByVal searchCondition As ServiceMasterOptionSearchCondition, _
                                                                    ByVal serviceYmm As String)
            'サービス種類コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode))

            ' The kind code always fills the first placeholder. The care state cases list the same
            ' seven codes as CreateFindMunicipalityBenefitInfosSql, so both helpers skip code 01,
            ' code 11 and unknown codes together.
            Select Case searchCondition.GetCareStateCode
                Case CareStateCodeB2
                    '要支援１
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN1_KBN", "1"))
                Case CareStateCodeB3_1
                    '要支援２
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN2_KBN", "1"))
                Case CareStateCodeΔ1_1
                    '要介護１
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG1XX_KBN", "1"))
                Case CareStateCodeΔ1_2
                    '要介護２
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG2XX_KBN", "1"))
                Case CareStateCodeΔ1_3
                    '要介護３
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG3XX_KBN", "1"))
                Case CareStateCodeΔ1_4
                    '要介護４
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG4XX_KBN", "1"))
                Case CareStateCodeΔ1_5
                    '要介護５
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG5XX_KBN", "1"))
            End Select
            If Not searchCondition.GetServiceName().Equals(String.Empty) Then
                ' Percent signs on both sides turn LIKE into a substring match. For example, a
                ' name ABC is sent as %ABC% and matches any service name that contains ABC.
                Dim param1 As String = "%" & searchCondition.GetServiceName() & "%"
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSRYK_KNJ", param1))
            End If
            ' The zero test matches the SQL builder, so a unitage of 0 adds neither a clause nor a
            ' parameter.
            If searchCondition.GetUnitage <> 0 Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", searchCondition.GetUnitage))
            End If
            ' IsNullOrEmpty is used here and in the builder, so both Nothing and an empty string
            ' mean no calculation unit filter. After this, serviceYmm with "01" appended fills
            ' both period bounds, so a six-character year-month becomes the first day of that
            ' month.
            If Not String.IsNullOrEmpty(searchCondition.GetCalcUnit) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", searchCondition.GetCalcUnit))
            End If

            '提供開始日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", serviceYmm & "01"))
            '提供終了日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", serviceYmm & "01"))
        End Sub

        ''' <summary>
        ''' パラメータを設定します
        ''' </summary>
        ''' <param name="command">コマンド実行クラス</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <remarks></remarks>
        Private Sub SetFindMunicipalityBenefitForServiceParameters(ByRef command As System.Data.IDbCommand, _
                                                               ByVal serviceKindCode As String, _
                                                               ByVal serviceItemCode As String)
            'サービス種類コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            'サービス項目コード
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
        End Sub
#End Region


        ''' <summary>
        ''' DataReaderに格納されているデータを「総合事業サービス情報」へ詰め替えます
        ''' </summary>
        ''' <remarks></remarks>
        Private Function AssembleCareService(ByVal dataReader As IDataReader) As CareService

            ' Builds a new CareService from the reader's current row, so the caller must already
            ' have called Read and received True. Columns are read by name, which makes the method
            ' independent of the column order of SELECT * but requires every listed column to
            ' exist. DB_GSI_TNI and DB_SGN_SUU go through CInt, so a NULL in either raises
            ' InvalidCastException, which the OleDbException handlers do not catch.
            Dim municipalityBenefit As CareService = New CareService

            ' Every object built here is marked as ServiceType.General_Project, the same type that
            ' FindByPrimaryKey gives its key-only object.
            municipalityBenefit.SetServiceType(ServiceType.General_Project)

            'サービス種類コード
            municipalityBenefit.SetServiceKindCode(DBUtil.ToStr(dataReader.Item("DB_SVSSYU_COD")))
            'サービス項目コード
            municipalityBenefit.SetServiceItemCode(DBUtil.ToStr(dataReader.Item("DB_SVSKMK_COD")))
            '提供開始年月日
            municipalityBenefit.SetStartDate(DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMD")))
            '提供終了年月日
            municipalityBenefit.SetEndDate(DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMD")))
            'サービス略称漢字
            municipalityBenefit.SetServiceName(DBUtil.ToStr(dataReader.Item("DB_SVSRYK_KNJ")))
            '月額単位
            municipalityBenefit.SetUnitage(CInt(dataReader.Item("DB_GSI_TNI")))
            '月額単位種類区分
            municipalityBenefit.SetUnitageType(DBUtil.ToStr(dataReader.Item("DB_TNISKB_COD")))
            'サービス単位コード
            municipalityBenefit.SetCalcUnit(DBUtil.ToStr(dataReader.Item("DB_STETNI_COD")))
            '算定数
            municipalityBenefit.SetCalcPriod(DBUtil.ToStr(dataReader.Item("DB_SNT_SUU")))
            '合成種別区分
            municipalityBenefit.SetCombType(DBUtil.ToStr(dataReader.Item("DB_GSISKB_KBN")))
            '限度数
            municipalityBenefit.SetLimitCount(CInt(dataReader.Item("DB_SGN_SUU")))
            '非該当
            municipalityBenefit.SetNonSupport(DBUtil.ToStr(dataReader.Item("DB_HHSHGT_KBN")))
            '経過的要介護
            municipalityBenefit.SetProgressSupport(DBUtil.ToStr(dataReader.Item("DB_HHKEIYKG_KBN")))
            '要支援1
            municipalityBenefit.SetNeedOfSupport1(DBUtil.ToStr(dataReader.Item("DB_HHSYSN1_KBN")))
            '要支援2
            municipalityBenefit.SetNeedOfSupport2(DBUtil.ToStr(dataReader.Item("DB_HHSYSN2_KBN")))
            '要介護1
            municipalityBenefit.SetNeedOfCare1(DBUtil.ToStr(dataReader.Item("DB_HHSYKG1XX_KBN")))
            '要介護2
            municipalityBenefit.SetNeedOfCare2(DBUtil.ToStr(dataReader.Item("DB_HHSYKG2XX_KBN")))
            '要介護3
            municipalityBenefit.SetNeedOfCare3(DBUtil.ToStr(dataReader.Item("DB_HHSYKG3XX_KBN")))
            '要介護4
            municipalityBenefit.SetNeedOfCare4(DBUtil.ToStr(dataReader.Item("DB_HHSYKG4XX_KBN")))
            '要介護5
            municipalityBenefit.SetNeedOfCare5(DBUtil.ToStr(dataReader.Item("DB_HHSYKG5XX_KBN")))
            '旧措置対象者
            municipalityBenefit.SetOldMeasure(DBUtil.ToStr(dataReader.Item("DB_HHSOLDSOT_KBN")))

            '摘要時間条件
            municipalityBenefit.SetRemarksCondition(DBUtil.ToStr(dataReader.Item("DB_SUMKSIJKN_KBN")))

            ' The control settings are written through the object returned by
            ' GetControlConfiguration. Nothing is assigned back to municipalityBenefit afterwards.
            Dim con As ServiceControlConfiguration = municipalityBenefit.GetControlConfiguration
            'サービス実日数区分
            con.SetServiceDayType(DBUtil.ToStr(dataReader.Item("DB_SVSJITDAY_KBN")))
            '支給限度額管理対象外
            con.SetSupplyLimitType(DBUtil.ToStr(dataReader.Item("DB_SKULMT_KBN")))
            '緊急時訪問看護加算
            con.SetEmergencyCalcType(DBUtil.ToStr(dataReader.Item("DB_KINMETKNR_KBN")))
            '長期入所病院療養患者の泊日に対する状態
            con.SetOvernightType(DBUtil.ToStr(dataReader.Item("DB_GHKDAY_KBN")))
            '短期入所療養介護における看護体制加算該当状態特有コード
            con.SetConsultationType(DBUtil.ToStr(dataReader.Item("DB_TAKJSN_KBN")))

            ' DB_TBTIKKSNX_KBN is stored in the search configuration here, as in the parameter
            ' setters. The two required-time columns are converted with DBUtil.ToShort, while
            ' every other column in this block uses DBUtil.ToStr.
            Dim sea As ServiceSearchConfiguration = municipalityBenefit.GetSearchConfiguration
            '特別地域加算
            sea.SetSpecialAreaAdder(DBUtil.ToStr(dataReader.Item("DB_TBTIKKSNX_KBN")))
            '人員欠如
            sea.SetOverLossType(DBUtil.ToStr(dataReader.Item("DB_TEIJIN_KBN")))
            '事業所種類
            sea.SetOfficeType(DBUtil.ToStr(dataReader.Item("DB_JGSSST_KBN")))
            '施設種類
            sea.SetFacilityType(DBUtil.ToStr(dataReader.Item("DB_SSTRUI_KBN")))
            '所要時間開始区分
            sea.SetRequiredStartTime(DBUtil.ToShort(dataReader.Item("DB_SYOYOU_STA")))
            '所要時間終了区分
            sea.SetRequiredEndTime(DBUtil.ToShort(dataReader.Item("DB_SYOYOU_END")))
            '事業所所在地域
            sea.SetAllocationType(DBUtil.ToStr(dataReader.Item("DB_JGSJINHIT_KBN")))
            '訓練運動器具
            sea.SetExerciseSystem(DBUtil.ToStr(dataReader.Item("DB_KNUKRNSDO_KBN")))
            '理学療法体制区分
            sea.SetRehabilitation(DBUtil.ToStr(dataReader.Item("DB_RIHKSN_KBN")))
            '夜勤加算基本特有コード
            sea.SetNightWorkBase(DBUtil.ToStr(dataReader.Item("DB_YKNKNMKJN_KBN")))
            '告示条該当特有コード
            sea.SetAcknowledgmentWing(DBUtil.ToStr(dataReader.Item("DB_THUSPB_KBN")))

            ' A new CareService is created for every row, so list entries returned by the find
            ' methods never share a CareService instance.
            Return municipalityBenefit
        End Function

    End Class

End Namespace
