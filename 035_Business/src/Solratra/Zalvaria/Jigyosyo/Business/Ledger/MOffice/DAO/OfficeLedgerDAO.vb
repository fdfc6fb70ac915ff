' Reads and writes office ledger data in three tables keyed by DB_JGS_BAN: T2JGY01 holds one row
' per office, T2JGY02 that office's service provision rows and T2JGY03 its care manager rows.
' Write methods run every statement on the caller's IDbTransaction, so a full reload, an update or
' a delete of an office with its child rows commits or rolls back as one unit. Read methods take a
' plain connection. Each public method takes fixed SQL from a Create...Sql function, binds values
' in placeholder order through a Set...Parameters routine, executes it, and rebuilds rows with an
' Assemble function. OleDb failures are logged and rethrown as DAOException, and every caller
' shares the one instance from GetInstance.
Option Explicit On
Option Strict On

Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports System.Data
Imports System.Data.OleDb
Imports System.Text


Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.DAO

    ''' <summary>
    ''' OfficeLedgerDAO は、台帳処理－事業所情報を操作するためのDAOクラスです。
    ''' </summary>
    Public Class OfficeLedgerDAO
        Implements IOfficeLedgerDAO

        ''' <summary>DBエラーコード（重複エラー）</summary>
        Private Const DAO_ERROR_OVERLAP As String = "3022"

        ''' <summary>唯一のインスタンス</summary>
        Private Shared singleton As OfficeLedgerDAO = New OfficeLedgerDAO()

        ''' <summary>
        ''' このクラスの唯一のインスタンスを返します。
        ''' </summary>
        ''' <returns>当クラスのインスタンス</returns>
        Public Shared Function GetInstance() As OfficeLedgerDAO
            ' The instance is created once when the type is initialized, and the constructor is
            ' private, so this is the only way to obtain one. Apart from it the class has only a
            ' constant, so concurrent callers share no mutable data through the instance; each
            ' method works from its arguments and locals.
            Return singleton
        End Function

        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' リストを渡すことで、一括登録します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="offices">事業所リスト</param>
        Public Overloads Sub InsertOffices(ByRef tx As IDbTransaction, offices As IList) Implements IOfficeLedgerDAO.InsertOffices
            '　事業所情報は全削除、全追加を行う

            ' 事業所情報を全削除
            DeleteAllOffices(tx)

            ' 居宅介護支援事業所サービス提供実績情報を全削除
            DeleteAllOfficeServices(tx)

            ' 居宅介護支援事業所担当介護情報を全削除
            DeleteAllCareManagers(tx)

            ' The three full deletes above empty T2JGY01, T2JGY02 and T2JGY03 before any insert.
            ' Offices missing from the list therefore disappear, and rows for listed offices are
            ' written fresh instead of meeting old ones. An empty list leaves all three tables
            ' empty once the caller commits.
            Dim officeItem As Office
            ' For Each converts each element to Office, so every element of offices must be an
            ' Office or the loop throws InvalidCastException. That error is not an OleDbException,
            ' so it reaches the caller unwrapped, after the tables were already cleared inside the
            ' same transaction.
            For Each officeItem In offices
                ' 事業所情報、事業所サービス提供実績情報、居宅介護支援事業所担当介護員情報を追加
                InsertOffice(tx, officeItem)
            Next
        End Sub

        ''' <summary>
        ''' 事業所情報、事業所サービス提供実績情報、居宅介護支援事業所担当介護員情報
        ''' を登録する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="office">事業所情報</param>
        Public Overloads Sub InsertOffice(ByRef tx As IDbTransaction, office As Office) Implements IOfficeLedgerDAO.InsertOffice
            ' 事業所情報の登録SQLを作成
            Dim sql As String = CreateInsertOfficeSql()

            ' The Try also covers the child inserts. Those helpers turn their own OleDb failures
            ' into DAOException, which this Catch does not match, so such an error reaches the
            ' caller as the helper raised it and is not logged a second time here.
            Try
                ' コマンドを生成
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                ' OleDb requires a command on a connection with an open local transaction to be
                ' enlisted in that transaction. Without this assignment ExecuteNonQuery throws
                ' InvalidOperationException instead of running inside the caller's unit of work.
                command.Transaction = tx

                ' OleDb binds ? placeholders by position, not by parameter name, so the values
                ' must be added in the same order as the column list in CreateInsertOfficeSql. The
                ' command is new, so there are no earlier parameters to clear.
                SetInsertOfficeParameters(command, office)

                ' SQLを実行
                command.ExecuteNonQuery()
                ' The parent row is written and its command released before the children are
                ' inserted. Each child helper creates its own command on the same transaction, and
                ' every child row gets office.GetOfficeNo() as its DB_JGS_BAN.
                command.Dispose()

                ' 事業所サービス提供実績情報を登録する
                InsertOfficeServices(tx, office.GetOfficeNo(), office.GetOfficeServices())

                ' 居宅介護支援事業所担当介護員情報を登録する
                InsertCareManagers(tx, office.GetOfficeNo(), office.GetCareManagers())
            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, office)
                ' The provider exception is kept as the inner exception, and the message comes
                ' from the DAO002 resource entry. LogUtil receives the SQL text and the Office, so
                ' the failing statement and its data appear together in the log.
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 事業所情報を更新する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="office">事業所情報</param>
        Public Sub UpdateOffice(ByRef tx As IDbTransaction, office As Office) Implements IOfficeLedgerDAO.UpdateOffice
            ' 事業所情報を更新するSQLを作成
            Dim sql As String = CreateUpdateOfficeSql()

            ' The UPDATE matches only on DB_JGS_BAN and its affected-row count is not read. An
            ' office number with no T2JGY01 row therefore updates nothing without error, and the
            ' child tables below are still rewritten for that number.
            Try
                ' コマンドを生成
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                ' パラメータを設定
                SetUpdateOfficeParameters(command, office)

                ' SQLを実行
                command.ExecuteNonQuery()
                command.Dispose()

                '　事業所サービスをすべて削除してから登録する
                '　担当介護員をすべて削除してから登録する
                DeleteOfficeServices(tx, office.GetOfficeNo())
                ' Both child sets are deleted before either is inserted, so after the call T2JGY02
                ' and T2JGY03 hold exactly the lists carried by the Office. For example, three
                ' stored services and two in the object give three deletions followed by two
                ' inserts. Running the inserts first would let these deletes remove the new rows
                ' along with the old.
                DeleteCareManagers(tx, office.GetOfficeNo())
                ' An empty services or care manager list leaves that child table with no rows for
                ' this office, since the delete still runs and the insert loop makes no
                ' iterations.
                InsertOfficeServices(tx, office.GetOfficeNo(), office.GetOfficeServices())
                InsertCareManagers(tx, office.GetOfficeNo(), office.GetCareManagers())

            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, office)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 事業所情報、事業所サービス提供実績情報、居宅介護支援事業所担当介護
        ''' 員情報を削除する。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="office">事業所情報</param>
        Public Sub DeleteOffice(ByRef tx As IDbTransaction, office As Office) Implements IOfficeLedgerDAO.DeleteOffice
            ' 事業所情報を削除するSQLを作成
            Dim sql As String = CreateDeleteOfficeSql()

            ' The office row and both child sets are removed in the same transaction. Only the
            ' office number is read from the Office, so its other contents do not affect what is
            ' deleted. A number with no rows deletes nothing and raises no error.
            Try
                ' コマンドを生成
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                ' パラメータを設定
                SetDeleteOfficeParameters(command, office)

                ' SQLを実行
                command.ExecuteNonQuery()
                ' The command is released before the child deletes, which create their own
                ' commands; the counts they return are ignored here.
                command.Dispose()

                '　事業所サービスを削除
                DeleteOfficeServices(tx, office.GetOfficeNo())

                ' 居宅介護支援事業所担当介護員情報を削除する
                DeleteCareManagers(tx, office.GetOfficeNo())

            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, office)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 事業所情報を全件取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <returns>取得結果(List(Of Office))</returns>
        Public Function FindAllOffices(ByRef con As IDbConnection) As IList Implements IOfficeLedgerDAO.FindAllOffices

            ' Returns every office ordered by DB_JGS_BAN. Each Office carries only T2JGY01
            ' columns; its services and care managers are not loaded here, and FindOfficeServices
            ' and FindCareManagers read them by office number.
            Dim sql As String = CreateFindAllOfficesSql()
            Try
                ' コマンドを生成
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                Dim dataReader As IDataReader
                ' An empty table yields an empty ArrayList, not Nothing.
                Dim resultList As IList = New ArrayList()
                Dim officeItem As Office

                ' 結果取得
                dataReader = command.ExecuteReader()
                While dataReader.Read()
                    ' オフィスにデータを格納
                    officeItem = AssembleOffice(dataReader)
                    resultList.Add(officeItem)
                End While
                dataReader.Close()
                command.Dispose()
                Return resultList

            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, Nothing)
                ' Nothing is logged as the item because this query has no input values.
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)

            End Try
        End Function

        ''' <summary>
        ''' 事業所サービス提供実績情報を全件取得する。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="officeNo">事業所番号</param>
        ''' <returns>取得結果(List(Of OfficeService))</returns>
        Public Function FindOfficeServices(ByRef con As IDbConnection, officeNo As String) As IList Implements IOfficeLedgerDAO.FindOfficeServices
            ' 事業所サービス提供実績情報を取得するSQLを作成
            Dim sql As String = CreateFindOfficeServicesSql()
            Try
                ' コマンドを生成
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' The single WHERE placeholder takes the office number. The name given to the
                ' parameter does not affect binding under OleDb.
                command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))

                Dim dataReader As IDataReader
                Dim resultList As IList = New ArrayList()
                Dim serviceItem As OfficeService

                ' 結果取得
                dataReader = command.ExecuteReader()
                ' The Finally closes the reader and disposes the command even when
                ' AssembleOfficeService throws, for example on a cost column that cannot become
                ' Short. The exception then continues to the caller; it is not an OleDbException,
                ' so it is not wrapped.
                Try
                    While dataReader.Read()
                        serviceItem = AssembleOfficeService(dataReader)
                        resultList.Add(serviceItem)
                    End While
                Finally
                    dataReader.Close()
                    command.Dispose()
                End Try

                ' Rows arrive ordered by service kind code and, within one code, by DB_TKYSTA_YMM
                ' descending, so the highest start month value of each kind comes first in the
                ' list.
                Return resultList

            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, officeNo)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)

            End Try
        End Function

        ''' <summary>
        ''' 居宅介護支援事業所担当介護員情報を全件取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="officeNo">事業所番号</param>
        ''' <returns>取得結果(List(Of CareManager))</returns>
        Public Function FindCareManagers(ByRef con As IDbConnection, officeNo As String) As IList Implements IOfficeLedgerDAO.FindCareManagers
            ' 居宅介護支援事業所担当介護員情報を全件取得するSQLを作成
            Dim sql As String = CreateFindCareManagersSql()
            ' Reads the care managers of one office, ordered by DB_CAREMANE_BAN; an office with
            ' none gives an empty list, not Nothing.
            Try
                ' コマンドを生成
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))

                Dim dataReader As IDataReader
                Dim resultList As IList
                Dim managerItem As CareManager

                ' 結果取得
                resultList = New ArrayList()
                dataReader = command.ExecuteReader()
                While dataReader.Read()
                    managerItem = AssembleCareManager(dataReader)
                    resultList.Add(managerItem)
                End While

                dataReader.Close()
                command.Dispose()

                Return resultList

            Catch ex As OleDb.OleDbException
                '  DBエラーログ出力
                LogUtil.WriteLog(ex, sql, officeNo)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)

            End Try
        End Function

        ''' <summary>
        ''' 主キーをもとに、事業所情報を取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="officeNo">事業所番号</param>
        ''' <returns>取得結果(Office)</returns>
        Public Function FindByPrimaryKey(ByRef con As IDbConnection, officeNo As String) As Business.Ledger.MOffice.TO.Office Implements IOfficeLedgerDAO.FindByPrimaryKey
            ' 主キーから事業所情報を取得するSQLを作成
            Dim sql As String = CreateFindByPrimaryKeySql()
            ' Looks up one office by number. A missing row is reported as EntityNotFoundException
            ' rather than Nothing, so callers that test for existence must catch it.
            Try
                ' コマンドを生成
                Dim command As IDbCommand = con.CreateCommand()

                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))

                Dim dataReader As IDataReader
                Dim officeItem As Office

                ' 結果取得
                dataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                If dataReader.Read() Then
                    officeItem = AssembleOffice(dataReader)
                    dataReader.Close()
                    command.Dispose()
                    Return officeItem
                Else
                    ' 該当データなしの場合、例外をスロー
                    dataReader.Close()
                    command.Dispose()
                    ' Being thrown inside the Try, this is caught by the first Catch, which logs
                    ' the office number and rethrows it. It is not an OleDbException, so it never
                    ' becomes a DAOException.
                    Throw New EntityNotFoundException(ErrorMessageResource.GetInstance().GetMessage("DAO008"))
                End If

            Catch ex As EntityNotFoundException
                ' 該当データなしのログ
                LogUtil.WriteLog(ex, "事業所番号:" + officeNo)
                ' The same exception object goes back to the caller, so its type still lets the
                ' caller tell not-found apart from a database error.
                Throw ex
            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, officeNo)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 自事業所情報を全件取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <returns>取得結果(List(Of Office))</returns>
        Public Function FindOwnOffices(ByRef con As IDbConnection) As IList Implements IOfficeLedgerDAO.FindOwnOffices

            ' Same flow as FindAllOffices, filtered to rows whose DB_MYJGS_FLG is '1'. That is the
            ' value SetInsertOfficeParameters and SetUpdateOfficeParameters write when IsOwnOffice
            ' is true.
            Dim sql As String = CreateFindOwnOfficesSql()
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                Dim dataReader As IDataReader
                Dim resultList As IList = New ArrayList()
                Dim officeItem As Office

                ' 結果取得
                dataReader = command.ExecuteReader()
                While dataReader.Read()
                    ' オフィスにデータを格納
                    officeItem = AssembleOffice(dataReader)
                    resultList.Add(officeItem)
                End While
                dataReader.Close()
                command.Dispose()
                ' Assigning to the function name sets the return value; execution then leaves the
                ' Try and returns it.
                FindOwnOffices = resultList

            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)

            End Try
        End Function

        ''' <summary>
        ''' 事業所情報の件数を取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <returns>レコード件数</returns>
        Public Function GetOfficeCount(ByRef con As IDbConnection) As Integer Implements IOfficeLedgerDAO.GetOfficeCount
            ' レコード件数を取得するSQLを作成
            Dim sql As String = CreateGetOfficeCountSql()
            Try
                Dim command As IDbCommand

                ' コマンドを生成
                command = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                Dim dataReader As IDataReader
                Dim count As Integer

                ' 結果取得
                dataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                ' Starting at 0 means a reader with no row gives a count of 0. COUNT(*) produces
                ' one row, read through its CNT alias.
                count = 0
                If dataReader.Read() Then
                    ' CInt converts the provider's count value, whose numeric type depends on the
                    ' database, to Integer.
                    count = CInt(dataReader("CNT"))
                End If
                dataReader.Close()
                command.Dispose()

                Return count
            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 事業所情報をすべて削除する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        Private Sub DeleteAllOffices(ByRef tx As IDbTransaction)
            ' 事業所情報をすべて削除するSQLを作成
            Dim sql As String = CreateDeleteAllOfficesSql()

            Try
                ' コマンドを生成
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                ' Removes every row of T2JGY01. Only InsertOffices calls it, before it reinserts
                ' the full list.
                command.CommandText = sql
                command.Transaction = tx

                ' SQLを実行
                command.ExecuteNonQuery()

                command.Dispose()
            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 事業所サービス提供実績情報をすべて削除する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        Private Sub DeleteAllOfficeServices(ByRef tx As IDbTransaction)
            ' 事業所サービス提供実績情報をすべて削除するSQLを作成
            Dim sql As String = CreateDeleteAllOfficeServicesSql()

            Try
                ' コマンドを生成
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                ' Clears the service provision rows of all offices, so InsertOffices can rebuild
                ' them from the incoming Office objects.
                command.CommandText = sql
                command.Transaction = tx

                ' SQLを実行
                command.ExecuteNonQuery()

                command.Dispose()
            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 居宅介護支援事業所担当介護員情報をすべて削除する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        Private Sub DeleteAllCareManagers(ByRef tx As IDbTransaction)
            ' 居宅介護支援事業所担当介護員情報をすべて削除するSQLを作成
            Dim sql As String = CreateDeleteAllCareManagersSql()

            Try
                ' コマンドを生成
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                ' Clears the care manager rows of all offices, in the same transaction as the
                ' other two full deletes.
                command.CommandText = sql
                command.Transaction = tx

                ' SQLを実行
                command.ExecuteNonQuery()

                command.Dispose()
            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 事業所サービス提供実績情報を登録する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="officeNo">事業所番号</param>
        ''' <param name="officeServices">事業所サービス提供実績情報</param>
        ''' <returns>登録件数</returns>
        Private Function InsertOfficeServices(ByRef tx As IDbTransaction, officeNo As String, officeServices As IList) As Integer
            ' Declared outside the Try and set before each execution, so the Catch can log the
            ' service being written when the error came. It stays Nothing if the failure happens
            ' before the first item, for example in CreateCommand.
            Dim serviceItem As OfficeService = Nothing

            ' 事業所サービス提供実績情報の登録SQLを作成
            Dim sql As String = CreateInsertOfficeServicesSql()

            Try
                ' One command and one SQL text serve every service of the office; only the
                ' parameter values change per row.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                Dim count As Integer = 0

                ' The inner Finally disposes the command whether the loop completes or an insert
                ' fails, before the outer Catch examines the error.
                Try
                    ' Zero services gives no iterations and a result of 0. The list must not be
                    ' Nothing: reading Count would throw NullReferenceException, which the OleDb
                    ' Catch does not handle.
                    For i As Integer = 0 To officeServices.Count - 1
                        serviceItem = CType(officeServices(i), OfficeService)
                        ' SetInsertOfficeServiceParameters clears the collection first, so each
                        ' execution binds only the current service's values.
                        SetInsertOfficeServiceParameters(command, officeNo, serviceItem)

                        ' SQLを実行
                        command.ExecuteNonQuery()
                        ' The count grows only after a successful execute, so three services that
                        ' all insert give a result of 3. InsertOffice and UpdateOffice ignore it.
                        count += 1
                    Next
                Finally
                    command.Dispose()
                End Try

                ' 登録件数を戻り値に設定
                InsertOfficeServices = count

            Catch ex As OleDbException
                ' Each provider error is checked. If any has the SQLState held in
                ' DAO_ERROR_OVERLAP, the method throws at once with the literal text W081 as the
                ' message and skips the log call below. Only errors without that state fall
                ' through to the logged DAO002 exception.
                Dim i As Integer
                For i = 0 To ex.Errors.Count - 1
                    Select Case ex.Errors(i).SQLState
                        Case DAO_ERROR_OVERLAP
                            Throw New DAOException("W081", ex)
                    End Select
                Next i
                ' For a failure on the third service of a list, serviceItem already holds that
                ' third item, so the log shows the row that failed.
                LogUtil.WriteLog(ex, sql, serviceItem)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 居宅介護支援事業所担当介護員情報を登録する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="officeNo">事業所番号</param>
        ''' <param name="careManagers">居宅介護支援事業所担当介護員情報</param>
        ''' <returns>登録件数</returns>
        Private Function InsertCareManagers(ByRef tx As IDbTransaction, officeNo As String, careManagers As IList) As Integer
            ' As in InsertOfficeServices, this is declared outside the Try so the Catch can log
            ' the care manager that was being written.
            Dim managerItem As CareManager = Nothing

            ' 居宅介護支援事業所担当介護員情報の登録SQLを作成
            Dim sql As String = CreateInsertCareManagersSql()
            Try
                ' One command is reused for every care manager; SetInsertCareManagerParameters
                ' clears its parameters on each pass.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                Dim count As Integer = 0

                ' No care managers gives zero iterations and a result of 0. Nothing instead of a
                ' list throws NullReferenceException, which the OleDb Catch does not handle.
                For i As Integer = 0 To careManagers.Count - 1
                    managerItem = CType(careManagers(i), CareManager)
                    SetInsertCareManagerParameters(command, officeNo, managerItem)
                    ' SQLを実行
                    command.ExecuteNonQuery()
                    ' Counted only after a successful execute; the callers ignore the total.
                    count += 1
                Next
                command.Dispose()

                ' 登録件数を戻り値に設定
                InsertCareManagers = count

            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, managerItem)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 事業所サービス提供実績情報を削除する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="officeNo">事業所番号</param>
        Private Function DeleteOfficeServices(ByRef tx As IDbTransaction, officeNo As String) As Integer
            ' 事業所サービス提供実績情報を削除するSQLを作成
            Dim sql As String = CreateDeleteOfficeServicesSql()

            ' Deletes all service rows of one office and returns how many went, where zero is not
            ' an error. UpdateOffice and DeleteOffice both call it and ignore the count.
            Try
                ' コマンドを生成
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                ' パラメータを設定
                SetDeleteOfficeServicesParameters(command, officeNo)

                ' SQLを実行
                Dim count As Integer = command.ExecuteNonQuery()
                command.Dispose()

                ' 削除件数を戻り値に設定
                DeleteOfficeServices = count
            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, officeNo)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 居宅介護支援事業所担当介護員情報を削除する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="officeNo">事業所番号</param>
        Private Function DeleteCareManagers(ByRef tx As IDbTransaction, officeNo As String) As Integer
            ' 居宅介護支援事業所担当介護員情報を削除するSQLを作成
            Dim sql As String = CreateDeleteCareManagersSql()

            ' Works the same way for T2JGY03, removing every care manager row of the given office.
            Try
                ' コマンドを生成
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                ' パラメータを設定
                SetDeleteCareManagersParameters(command, officeNo)

                ' SQLを実行
                Dim count As Integer = command.ExecuteNonQuery()
                command.Dispose()

                ' 削除件数を戻り値に設定
                DeleteCareManagers = count
            Catch ex As OleDb.OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, officeNo)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 事業所情報の登録SQLを作成します。
        ''' </summary>
        ''' <returns>事業所情報の登録SQL</returns>
        Private Function CreateInsertOfficeSql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            ' This column order fixes the binding order. SetInsertOfficeParameters must add its
            ' eleven values in exactly this sequence, because OleDb fills ? placeholders by
            ' position.
            sql.Append("INSERT INTO T2JGY01 (")
            sql.Append("    DB_JGS_BAN, ")
            sql.Append("    DB_JGSNAM_KNJ, ")
            sql.Append("    DB_HJNSYU_COD, ")
            sql.Append("    DB_SITKJNJGS_KBN, ")
            sql.Append("    DB_SICHOSONX_COD, ")
            sql.Append("    DB_TEL_BAN, ")
            sql.Append("    DB_FAX_BAN, ")
            sql.Append("    DB_PCN_COD, ")
            sql.Append("    DB_ADD1XX_KNJ, ")
            sql.Append("    DB_ADD2XX_KNJ, ")
            sql.Append("    DB_MYJGS_FLG) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 事業所サービス提供実績情報の登録SQLを作成します。
        ''' </summary>
        ''' <returns>事業所サービス提供実績情報の登録SQL</returns>
        Private Function CreateInsertOfficeServicesSql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            ' Column order must match the add order in SetInsertOfficeServiceParameters, with
            ' DB_JGS_BAN first and the three DB_Shin columns last.
            sql.Append("INSERT INTO T2JGY02 (")
            sql.Append("    DB_JGS_BAN, ")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_TKYSTA_YMM, ")
            sql.Append("    DB_TKYEND_YMM, ")
            sql.Append("    DB_SVSSYUKBN_COD, ")
            sql.Append("    DB_WBK_PER, ")
            sql.Append("    DB_TIK_KBN, ")
            sql.Append("    DB_TBTIKKSNX_FLG, ")
            sql.Append("    DB_SKHKJNHIY_GAK, ")
            sql.Append("    DB_REUKJNHIY_GAK, ")
            sql.Append("    DB_RESKJNHIY_GAK, ")
            sql.Append("    DB_REPKJNHIY_GAK, ")
            sql.Append("    DB_REMKJNHIY_GAK, ")
            sql.Append("    DB_SJGSARAKSN_KBN, ")
            sql.Append("    DB_SJGSSCLKSN_KBN, ")
            sql.Append("    DB_TKTJGSKSN_KBN, ")
            sql.Append("    DB_SWC_KBN, ")
            sql.Append("    DB_SYOGUKSN_KBN, ")
            sql.Append("    DB_Shin1, ")
            sql.Append("    DB_Shin2, ")
            sql.Append("    DB_Shin3) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 居宅介護支援事業所担当介護員情報の登録SQLを作成します。
        ''' </summary>
        ''' <returns>居宅介護支援事業所担当介護員情報の登録SQL</returns>
        Private Function CreateInsertCareManagersSql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            ' Four columns, bound in this order by SetInsertCareManagerParameters.
            sql.Append("INSERT INTO T2JGY03 (")
            sql.Append("    DB_JGS_BAN, ")
            sql.Append("    DB_CAREMANE_BAN, ")
            sql.Append("    DB_CAREMANE_NAM, ")
            sql.Append("    DB_ITKJGS_BAN) ")
            sql.Append("VALUES (?, ?, ?, ?)")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 事業所情報の更新SQLを作成します。
        ''' </summary>
        ''' <returns>事業所情報の更新SQL</returns>
        Private Function CreateUpdateOfficeSql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            ' The SET list takes ten values and the WHERE clause the eleventh, which is why
            ' SetUpdateOfficeParameters adds DB_JGS_BAN last. An update never changes the office
            ' number itself.
            sql.Append("UPDATE T2JGY01 SET ")
            sql.Append("    DB_JGSNAM_KNJ = ?, ")
            sql.Append("    DB_HJNSYU_COD = ?, ")
            sql.Append("    DB_SITKJNJGS_KBN = ?, ")
            sql.Append("    DB_SICHOSONX_COD = ?, ")
            sql.Append("    DB_TEL_BAN = ?, ")
            sql.Append("    DB_FAX_BAN = ?, ")
            sql.Append("    DB_PCN_COD = ?, ")
            sql.Append("    DB_ADD1XX_KNJ = ?, ")
            sql.Append("    DB_ADD2XX_KNJ = ?, ")
            sql.Append("    DB_MYJGS_FLG = ? ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 事業所情報削除SQLを作成します。
        ''' </summary>
        ''' <returns>事業所情報を削除するSQL</returns>
        Private Function CreateDeleteAllOfficesSql() As String
            ' Has no WHERE clause, so it removes every office row.
            Return "DELETE FROM T2JGY01"
        End Function

        ''' <summary>
        ''' 事業所サービス提供実績情報削除SQLを作成します。
        ''' </summary>
        ''' <returns>事業所サービス提供実績情報を削除するSQL</returns>
        Private Function CreateDeleteAllOfficeServicesSql() As String
            ' Removes the service provision rows of all offices at once.
            Return "DELETE FROM T2JGY02"
        End Function

        ''' <summary>
        ''' 居宅介護支援事業所担当介護員情報削除SQLを作成します。
        ''' </summary>
        ''' <returns>居宅介護支援事業所担当介護員情報を削除するSQL</returns>
        Private Function CreateDeleteAllCareManagersSql() As String
            Return "DELETE FROM T2JGY03"
        End Function

        ''' <summary>
        ''' 事業所情報削除SQLを作成します。
        ''' </summary>
        ''' <returns>事業所情報を削除するSQL</returns>
        Private Function CreateDeleteOfficeSql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            ' Removes one office row by its number.
            sql.Append("DELETE FROM T2JGY01 ")
            sql.Append("WHERE DB_JGS_BAN = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 事業所サービス提供実績情報削除SQLを作成します。
        ''' </summary>
        ''' <returns>事業所サービス提供実績情報を削除するSQL</returns>
        Private Function CreateDeleteOfficeServicesSql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            ' Used by both UpdateOffice and DeleteOffice to clear one office's services.
            sql.Append("DELETE FROM T2JGY02 ")
            sql.Append("WHERE DB_JGS_BAN = ? ")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 居宅介護支援事業所担当介護員情報削除SQLを作成します。
        ''' </summary>
        ''' <returns>居宅介護支援事業所担当介護員情報を削除するSQL</returns>
        Private Function CreateDeleteCareManagersSql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            ' Used by both UpdateOffice and DeleteOffice to clear one office's care managers.
            sql.Append("DELETE FROM T2JGY03 ")
            sql.Append("WHERE DB_JGS_BAN = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 事業所一覧検索SQLを作成します。
        ''' </summary>
        ''' <returns>事業所一覧を検索するSQL</returns>
        Private Function CreateFindAllOfficesSql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            ' SELECT * lets AssembleOffice read each column by name, so the order of table columns
            ' does not matter to it.
            sql.Append("SELECT * FROM T2JGY01 ")
            sql.Append("ORDER BY DB_JGS_BAN")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 事業所情報検索SQLを作成します。
        ''' </summary>
        ''' <returns>事業所情報を検索するSQL</returns>
        Private Function CreateFindByPrimaryKeySql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            ' Matches on the office number only; FindByPrimaryKey treats the first returned row as
            ' the office.
            sql.Append("SELECT * FROM T2JGY01 ")
            sql.Append("WHERE DB_JGS_BAN = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 事業所サービス提供実績情報一覧検索SQLを作成します。
        ''' </summary>
        ''' <returns>事業所サービス提供実績情報一覧を検索するSQL</returns>
        Private Function CreateFindOfficeServicesSql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            sql.Append("SELECT * FROM T2JGY02 ")
            sql.Append("WHERE DB_JGS_BAN = ? ")
            ' DESC applies to the start month only; the service kind code stays ascending.
            sql.Append("ORDER BY DB_SVSSYU_COD, DB_TKYSTA_YMM DESC ")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 居宅介護支援事業所担当介護員情報検索SQLを作成します。
        ''' </summary>
        ''' <returns>居宅介護支援事業所担当介護員情報一覧を検索するSQL</returns>
        Private Function CreateFindCareManagersSql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            sql.Append("SELECT * FROM T2JGY03 ")
            sql.Append("WHERE DB_JGS_BAN = ? ")
            sql.Append("ORDER BY DB_CAREMANE_BAN")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 自己事業所検索SQLを作成する
        ''' </summary>
        ''' <returns>自己事業所検索SQL</returns>
        Private Function CreateFindOwnOfficesSql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            sql.Append("SELECT * FROM T2JGY01 ")
            ' Matches the '1' stored for own offices; rows holding '0' or any other value are
            ' excluded.
            sql.Append("WHERE DB_MYJGS_FLG = '1'")
            sql.Append("ORDER BY DB_JGS_BAN")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' レコード件数を取得するSQLを作成します。
        ''' </summary>
        ''' <returns>レコード件数を取得するSQL</returns>
        Private Function CreateGetOfficeCountSql() As String
            Dim sql As StringBuilder

            sql = New StringBuilder()
            ' The CNT alias is the name GetOfficeCount reads from the reader.
            sql.Append("SELECT COUNT(*) AS CNT ")
            sql.Append("FROM T2JGY01")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 事業所情報を登録するInsert文の設定を行います。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="officeItem">事業所情報</param>
        Private Sub SetInsertOfficeParameters(ByRef command As IDbCommand, officeItem As Office)
            Dim address As OfficeAddress

            ' The office number is added first because it is the first column of the INSERT. Every
            ' value after it follows the column list in CreateInsertOfficeSql.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeItem.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_JGSNAM_KNJ", DBUtil.ToObj(officeItem.GetOfficeName())))
            ' DB_HJNSYU_COD and DB_SICHOSONX_COD are always written as database NULL.
            ' AssembleOffice does not read them back, so no Office value feeds or receives them.
            command.Parameters.Add(New OleDbParameter("DB_HJNSYU_COD", DBNull.Value))
            command.Parameters.Add(New OleDbParameter("DB_SITKJNJGS_KBN", DBUtil.ToObj(officeItem.GetBusinessOfficeType())))
            command.Parameters.Add(New OleDbParameter("DB_SICHOSONX_COD", DBNull.Value))

            ' The Office must hold an address object, since its getters are called with no Nothing
            ' check.
            address = officeItem.GetOfficeAddress()
            command.Parameters.Add(New OleDbParameter("DB_TEL_BAN", DBUtil.ToObj(address.GetPhoneNumber())))
            command.Parameters.Add(New OleDbParameter("DB_FAX_BAN", DBUtil.ToObj(address.GetFaxNumber())))
            command.Parameters.Add(New OleDbParameter("DB_PCN_COD", DBUtil.ToObj(address.GetZipCode())))
            command.Parameters.Add(New OleDbParameter("DB_ADD1XX_KNJ", DBUtil.ToObj(address.GetAddress1())))
            command.Parameters.Add(New OleDbParameter("DB_ADD2XX_KNJ", DBUtil.ToObj(address.GetAddress2())))

            ' The Boolean is stored as the string "1" or "0". AssembleOffice and the
            ' FindOwnOffices query both test for "1".
            If officeItem.IsOwnOffice() Then
                command.Parameters.Add(New OleDbParameter("DB_MYJGS_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MYJGS_FLG", "0"))
            End If
        End Sub

        ''' <summary>
        ''' 事業所サービス提供実績情報を追加するInsert文の設定を行います。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="officeNo">事業所番号</param>
        ''' <param name="serviceItem">事業所サービス提供実績情報</param>
        Private Sub SetInsertOfficeServiceParameters(ByRef command As IDbCommand, officeNo As String, serviceItem As OfficeService)
            Dim foodResidentCost As OfficeServiceFoodResidentBaseCost

            ' Clearing is needed because InsertOfficeServices reuses one command for all services.
            ' Without it the second row would carry both rows' parameters, and the leading ones,
            ' from the first row, would fill the placeholders.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceItem.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", DBUtil.ToObj(serviceItem.GetStartMonth())))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(serviceItem.GetEndMonth())))
            ' Group home services are stored under code "4". Every other type is stored as the
            ' string of its enum's underlying integer, so a type whose value is 2 becomes "2".
            ' AssembleOfficeService maps "1" to "4" back to Attendance, OverNight, Visit and
            ' group_home.
            If serviceItem.GetServiceKind().GetServiceType() = ServiceType.group_home Then
                command.Parameters.Add(New OleDbParameter("DB_SVSSYUKBN_COD", "4"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_SVSSYUKBN_COD", CStr(CInt(serviceItem.GetServiceKind().GetServiceType()))))
            End If
            ' The discount rate is passed as returned, not through DBUtil.ToObj. The same holds
            ' for the five cost amounts, the three Shin values and the area and scale status.
            command.Parameters.Add(New OleDbParameter("DB_WBK_PER", serviceItem.GetDiscountRate()))
            command.Parameters.Add(New OleDbParameter("DB_TIK_KBN", DBUtil.ToObj(serviceItem.GetAreaType())))
            ' Equals is called on the area type directly, so GetAreaType must not return Nothing
            ' here. Area type "6" stores "1" in DB_TBTIKKSNX_FLG and any other value stores "0".
            ' AssembleOfficeService reads this stored flag into SetSpecialAdder, but writing
            ' always derives it from the area type.
            If serviceItem.GetAreaType().Equals("6") Then
                command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_FLG", "0"))
            End If
            ' GetFoodResidentCost must return an object. Its eight amounts fill the five cost
            ' columns and the three DB_Shin columns.
            foodResidentCost = serviceItem.GetFoodResidentCost()
            command.Parameters.Add(New OleDbParameter("DB_SKHKJNHIY_GAK", foodResidentCost.GetFoodCost()))
            command.Parameters.Add(New OleDbParameter("DB_REUKJNHIY_GAK", foodResidentCost.GetUnitPrivateRoomCost()))
            command.Parameters.Add(New OleDbParameter("DB_RESKJNHIY_GAK", foodResidentCost.GetUnitSemiPrivateRoomCost()))
            command.Parameters.Add(New OleDbParameter("DB_REPKJNHIY_GAK", foodResidentCost.GetPrivateRoomCost()))
            command.Parameters.Add(New OleDbParameter("DB_REMKJNHIY_GAK", foodResidentCost.GetLargeRoomCost()))
            command.Parameters.Add(New OleDbParameter("DB_SJGSARAKSN_KBN", serviceItem.GetAreaStatus()))
            command.Parameters.Add(New OleDbParameter("DB_SJGSSCLKSN_KBN", serviceItem.GetScaleStatus()))
            command.Parameters.Add(New OleDbParameter("DB_TKTJGSKSN_KBN", DBUtil.ToObj(serviceItem.GetTokuteiJigyousyo())))
            ' Social welfare reduction is stored as "1" or "0"; AssembleOfficeService treats only
            ' "1" as true.
            If serviceItem.IsSocialWelfareReduction() Then
                command.Parameters.Add(New OleDbParameter("DB_SWC_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_SWC_KBN", "0"))
            End If
            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_KBN", DBUtil.ToObj(serviceItem.GetSyogukaizen())))
            ' The three Shin values take the last three positions, matching the end of the INSERT
            ' column list.
            command.Parameters.Add(New OleDbParameter("DB_Shin1", foodResidentCost.GetHiyou_shin1()))
            command.Parameters.Add(New OleDbParameter("DB_Shin2", foodResidentCost.GetHiyou_shin2()))
            command.Parameters.Add(New OleDbParameter("DB_Shin3", foodResidentCost.GetHiyou_shin3()))
        End Sub

        ''' <summary>
        ''' 居宅介護支援事業所担当介護員情報を追加するInsert文の設定を行います。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="officeNo">事業所番号</param>
        ''' <param name="managerItem">居宅介護支援事業所担当介護員情報</param>
        Private Sub SetInsertCareManagerParameters(ByRef command As IDbCommand, officeNo As String, managerItem As CareManager)
            ' Cleared for the same reason as in SetInsertOfficeServiceParameters: one command
            ' serves every care manager in InsertCareManagers.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
            ' Binding is by position, so this value fills the second placeholder, DB_CAREMANE_BAN,
            ' whatever name the parameter carries.
            command.Parameters.Add(New OleDbParameter("DB_CAREMANE_BANO", managerItem.GetCareManagerNo()))
            command.Parameters.Add(New OleDbParameter("DB_CAREMANE_NAM", managerItem.GetCareManagerName()))
            ' DB_ITKJGS_BAN takes the care manager's commitment office number, which is a separate
            ' value from the owning office number bound first.
            command.Parameters.Add(New OleDbParameter("DB_ITKJGS_BAN", managerItem.GetCommitmentOfficeNo()))
        End Sub

        ''' <summary>
        ''' 事業所情報を更新するUpdate文の設定を行います。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="officeItem">事業所情報</param>
        Private Sub SetUpdateOfficeParameters(ByRef command As IDbCommand, officeItem As Office)
            Dim address As OfficeAddress

            ' Parameters follow the SET clause order of CreateUpdateOfficeSql. The two code
            ' columns are reset to NULL on every update, as on insert.
            command.Parameters.Add(New OleDbParameter("DB_JGSNAM_KNJ", DBUtil.ToObj(officeItem.GetOfficeName())))
            command.Parameters.Add(New OleDbParameter("DB_HJNSYU_COD", DBNull.Value))
            command.Parameters.Add(New OleDbParameter("DB_SITKJNJGS_KBN", DBUtil.ToObj(officeItem.GetBusinessOfficeType())))
            command.Parameters.Add(New OleDbParameter("DB_SICHOSONX_COD", DBNull.Value))
            address = officeItem.GetOfficeAddress()
            command.Parameters.Add(New OleDbParameter("DB_TEL_BAN", DBUtil.ToObj(address.GetPhoneNumber())))
            command.Parameters.Add(New OleDbParameter("DB_FAX_BAN", DBUtil.ToObj(address.GetFaxNumber())))
            command.Parameters.Add(New OleDbParameter("DB_PCN_COD", DBUtil.ToObj(address.GetZipCode())))
            command.Parameters.Add(New OleDbParameter("DB_ADD1XX_KNJ", DBUtil.ToObj(address.GetAddress1())))
            command.Parameters.Add(New OleDbParameter("DB_ADD2XX_KNJ", DBUtil.ToObj(address.GetAddress2())))
            If officeItem.IsOwnOffice() Then
                command.Parameters.Add(New OleDbParameter("DB_MYJGS_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MYJGS_FLG", "0"))
            End If
            ' Added last because it binds the WHERE placeholder that selects the row.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", DBUtil.ToObj(officeItem.GetOfficeNo())))

        End Sub

        ''' <summary>
        ''' 事業所情報を削除するDelete文の設定を行います。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="officeItem">事業所情報</param>
        Private Sub SetDeleteOfficeParameters(command As IDbCommand, officeItem As Office)
            ' Supplies the one value for the WHERE placeholder in CreateDeleteOfficeSql; only the
            ' office number is read from the Office.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeItem.GetOfficeNo()))
        End Sub

        ''' <summary>
        ''' 事業所サービス提供実績情報を削除するDelete文の設定を行います。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="officeNo">事業所番号</param>
        Private Sub SetDeleteOfficeServicesParameters(command As IDbCommand, officeNo As String)
            ' Binds the number of the office whose service rows are removed.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
        End Sub

        ''' <summary>
        ''' 居宅介護支援事業所担当介護員情報を削除するDelete文の設定を行います。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="officeNo">事業所番号</param>
        Private Sub SetDeleteCareManagersParameters(command As IDbCommand, officeNo As String)
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
        End Sub

        ''' <summary>
        ''' 事業所情報を生成します
        ''' </summary>
        ''' <param name="dataReader">データリーダ</param>
        ''' <returns>事業所</returns>
        Private Function AssembleOffice(dataReader As IDataReader) As Office
            Dim officeItem As Office
            Dim address As OfficeAddress

            ' A fresh Office is built for each row. Only the number, name, type, own-office flag
            ' and address columns are read; services and care managers are left as the constructor
            ' set them.
            officeItem = New Office()
            officeItem.SetOfficeNo(DBUtil.ToStr(dataReader("DB_JGS_BAN")))
            officeItem.SetOfficeName(DBUtil.ToStr(dataReader("DB_JGSNAM_KNJ")))
            officeItem.SetBusinessOfficeType(DBUtil.ToStr(dataReader("DB_SITKJNJGS_KBN")))
            ' Any stored value other than "1" gives False.
            If DBUtil.ToStr(dataReader("DB_MYJGS_FLG")).Equals("1") Then
                officeItem.SetOwnOffice(True)
            Else
                officeItem.SetOwnOffice(False)
            End If

            ' The address setters act on the object GetOfficeAddress returns, and nothing is
            ' assigned back, so the values reach the Office only through that returned reference.
            address = officeItem.GetOfficeAddress()
            address.SetPhoneNumber(DBUtil.ToStr(dataReader("DB_TEL_BAN")))
            address.SetFaxNumber(DBUtil.ToStr(dataReader("DB_FAX_BAN")))
            address.SetZipCode(DBUtil.ToStr(dataReader("DB_PCN_COD")))
            address.SetAddress1(DBUtil.ToStr(dataReader("DB_ADD1XX_KNJ")))
            address.SetAddress2(DBUtil.ToStr(dataReader("DB_ADD2XX_KNJ")))

            AssembleOffice = officeItem
        End Function

        ''' <summary>
        ''' 事業所サービス提供実績情報を生成します
        ''' </summary>
        ''' <param name="dataReader">データリーダ</param>
        ''' <returns>事業所サービス提供実績情報</returns>
        Private Function AssembleOfficeService(dataReader As IDataReader) As OfficeService
            ' Starts at the enum's zero value, which is kept when DB_SVSSYUKBN_COD holds anything
            ' other than "1" to "4".
            Dim svcType As ServiceType = CType(0, ServiceType)
            ' This reverses the mapping in SetInsertOfficeServiceParameters, which writes "4" for
            ' group_home and the enum's integer for the other types.
            Select Case (DBUtil.ToStr(dataReader("DB_SVSSYUKBN_COD")))
                Case "1"
                    svcType = ServiceType.Attendance
                Case "2"
                    svcType = ServiceType.OverNight
                Case "3"
                    svcType = ServiceType.Visit
                Case "4"
                    svcType = ServiceType.group_home
            End Select
            ' Type, service kind code and start month are passed through the constructor; the
            ' remaining fields are set afterwards.
            Dim serviceItem As OfficeService = New OfficeService(
                        svcType,
                        DBUtil.ToStr(dataReader("DB_SVSSYU_COD")),
                        DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
            serviceItem.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
            ' CShort converts the stored rate. A NULL DB_WBK_PER cannot become Short and throws
            ' InvalidCastException, which is not an OleDbException and so is not wrapped by the
            ' Find methods.
            serviceItem.SetDiscountRate(CShort(dataReader("DB_WBK_PER")))
            serviceItem.SetAreaType(DBUtil.ToStr(dataReader("DB_TIK_KBN")))
            ' The stored DB_TBTIKKSNX_FLG is passed to SetSpecialAdder as text, whereas on write
            ' the same column is derived from the area type.
            serviceItem.SetSpecialAdder(DBUtil.ToStr(dataReader("DB_TBTIKKSNX_FLG")))
            If DBUtil.ToStr(dataReader("DB_SWC_KBN")).Equals("1") Then
                serviceItem.SetSocialWelfareReduction(True)
            Else
                serviceItem.SetSocialWelfareReduction(False)
            End If
            serviceItem.SetAreaStatus(DBUtil.ToStr(dataReader("DB_SJGSARAKSN_KBN")))
            serviceItem.SetScaleStatus(DBUtil.ToStr(dataReader("DB_SJGSSCLKSN_KBN")))
            serviceItem.SetTokuteiJigyousyo(DBUtil.ToStr(dataReader("DB_TKTJGSKSN_KBN")))
            serviceItem.SetSyogukaizen(DBUtil.ToStr(dataReader("DB_SYOGUKSN_KBN")))

            Dim officeServiceCost As OfficeServiceFoodResidentBaseCost = New OfficeServiceFoodResidentBaseCost()
            ' These five cost columns use a direct cast to Short, so each must hold a non-NULL
            ' value within Short's range, -32768 to 32767, or the conversion throws.
            officeServiceCost.SetFoodCost(CType(dataReader("DB_SKHKJNHIY_GAK"), Short))
            officeServiceCost.SetUnitPrivateRoomCost(CType(dataReader("DB_REUKJNHIY_GAK"), Short))
            officeServiceCost.SetUnitSemiPrivateRoomCost(CType(dataReader("DB_RESKJNHIY_GAK"), Short))
            officeServiceCost.SetPrivateRoomCost(CType(dataReader("DB_REPKJNHIY_GAK"), Short))
            officeServiceCost.SetLargeRoomCost(CType(dataReader("DB_REMKJNHIY_GAK"), Short))
            ' The three Shin columns are read back as well, since UpdateOffice deletes and
            ' reinserts every service from these objects. A NULL Shin column reads as 0.
            officeServiceCost.SetHiyou_shin1(DBUtil.ToShort(dataReader("DB_Shin1")))
            officeServiceCost.SetHiyou_shin2(DBUtil.ToShort(dataReader("DB_Shin2")))
            officeServiceCost.SetHiyou_shin3(DBUtil.ToShort(dataReader("DB_Shin3")))
            ' The costs are attached after all of them are read, so a cast failure above leaves no
            ' half-built service in the result list.
            serviceItem.SetFoodResidentCost(officeServiceCost)

            AssembleOfficeService = serviceItem
        End Function

        ''' <summary>
        ''' 居宅介護支援事業所担当介護員情報を生成します
        ''' </summary>
        ''' <param name="dataReader">データリーダ</param>
        ''' <returns>居宅介護支援事業所担当介護員情報</returns>
        Private Function AssembleCareManager(dataReader As IDataReader) As CareManager
            ' The care manager number goes through the constructor, and the name and commitment
            ' office number are set afterwards. The owning DB_JGS_BAN is not stored on the object.
            Dim managerItem As CareManager = New CareManager(DBUtil.ToStr(dataReader("DB_CAREMANE_BAN")))
            managerItem.SetCareManagerName(DBUtil.ToStr(dataReader("DB_CAREMANE_NAM")))
            managerItem.SetCommitmentOfficeNo(DBUtil.ToStr(dataReader("DB_ITKJGS_BAN")))
            AssembleCareManager = managerItem
        End Function
    End Class

End Namespace
