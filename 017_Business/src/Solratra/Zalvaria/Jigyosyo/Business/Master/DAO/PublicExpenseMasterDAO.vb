' Stores and reads public-expense master records in table T0KHI01 and the service rows attached to
' them in table T0KHI02, through one shared instance of the class. Each public method builds its
' SQL with a private Create...Sql helper, binds values with a matching Set...Parameters helper,
' and then executes the command; the read methods turn each row into a transfer object through
' AssemblePublicExpense or AssemblePublicExpenseService. The write methods run on the caller's
' transaction and change the parent row first, then its service rows, so the caller has to commit
' or roll back both together. Parameters are bound in placeholder order, so every SQL text and its
' binder must change together. OleDbException is logged and wrapped in DAOException, while a
' missing record surfaces as EntityNotFoundException.
Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.DAO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    ''' <summary>
    ''' IPublicExpenseMasterDAO の実装クラスです。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class PublicExpenseMasterDAO : Implements IPublicExpenseMasterDAO
        ''' <summary>
        ''' シングルトン実装
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared singleton As New PublicExpenseMasterDAO

        ''' <summary>
        ''' インスタンスを返します。
        ''' </summary>
        ''' <returns>IPublicExpenseMasterDAO インスタンス</returns>
        ''' <remarks></remarks>
        Public Shared Function GetInstance() As PublicExpenseMasterDAO
            ' The instance is created once when the class is first used, and the private
            ' constructor below stops any other instance from being made. The class has no
            ' instance fields, so every caller shares the same stateless object.
            Return singleton
        End Function

        ''' <summary>
        ''' Singleton実装クラス
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub New()

        End Sub

#Region "公確マスタDAO実装メソッド"
        ''' <summary>
        ''' 公費を登録します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="publicExpense">公費TO</param>
        ''' <remarks></remarks>
        Public Sub InsertPublicExpense(ByRef tx As IDbTransaction, ByVal publicExpense As PublicExpense) Implements IPublicExpenseMasterDAO.InsertPublicExpense
            ' The SQL is built outside the Try so that the Catch can pass the exact statement text
            ' to the log.
            Dim sql As String = CreateInsertPublicExpenseSql()

            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand
                command.CommandText = sql
                ' Binding the command to the caller's transaction keeps the insert pending until
                ' the caller commits, together with the service rows written later in this method.
                command.Transaction = tx

                ' Ten values are bound in the same order as the ten columns of the INSERT; OleDb
                ' matches "?" placeholders by position, not by parameter name.
                SetInsertParameters(command, publicExpense)
                command.ExecuteNonQuery()

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, publicExpense)
                ' Any provider error, such as a duplicate key on law number plus start month,
                ' reaches callers only as a DAOException carrying the original exception as its
                ' inner exception.
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try

            ' 公費サービスの登録を行う
            Dim publicExpenseServices As IList = publicExpense.GetPublicExpenseServices
            ' The service rows are written after the parent and use the parent's law number and
            ' start month as their key. If this step throws, the parent insert stays pending in
            ' the transaction, so the caller must roll back. The list must not be Nothing, because
            ' its Count is read.
            InsertPublicExpenseServices(tx, publicExpense.GetLawNo, publicExpense.GetStartMonth, publicExpenseServices)
        End Sub

        ''' <summary>
        ''' 公費を更新します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="publicExpense">公費TO</param>
        ''' <remarks></remarks>
        Public Sub UpdatePublicExpense(ByRef tx As IDbTransaction, ByVal publicExpense As PublicExpense) Implements IPublicExpenseMasterDAO.UpdatePublicExpense
            ' The UPDATE sets eight columns and locates the row by law number and start month, so
            ' neither key can be changed through this method.
            Dim sql As String = CreateUpdatePublicExpenseSql()

            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand
                command.CommandText = sql
                command.Transaction = tx

                ' The binder adds the eight SET values first and the two key values last, which
                ' matches the placeholder order of the UPDATE.
                SetUpdateParameters(command, publicExpense)

                ' The affected-row count is the only way this method learns whether a row with the
                ' given key exists.
                Dim rows As Integer = command.ExecuteNonQuery

                ' Zero rows means no record has this law number and start month. The exception is
                ' thrown inside the Try, so the Catch just below logs it before it leaves the
                ' method, and the service rows are not touched.
                If rows = 0 Then
                    Throw New EntityNotFoundException(ErrorMessageResource.GetInstance.GetMessage("DAO003"))
                End If

            Catch e As EntityNotFoundException
                ' This Catch comes before the OleDbException Catch, so a not-found case is logged
                ' with the transfer object only and is passed on unwrapped.
                LogUtil.WriteLog(e, publicExpense)
                Throw e

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, publicExpense)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try

            ' 公費サービスの更新を行う（サービスが存在する場合には削除して再登録）
            DeletePublicExpenseServices(tx, publicExpense.GetLawNo, publicExpense.GetStartMonth)
            ' Replacing the services works by delete then insert, so the result always equals the
            ' new list. For example, stored services A and B with a new list of B and C leave
            ' exactly B and C. An empty list leaves no services.
            InsertPublicExpenseServices(tx, publicExpense.GetLawNo, publicExpense.GetStartMonth, publicExpense.GetPublicExpenseServices)
        End Sub

        ''' <summary>
        ''' 公費を削除します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="publicExpense">公費TO</param>
        ''' <remarks></remarks>
        Public Sub DeletePublicExpense(ByRef tx As IDbTransaction, ByVal publicExpense As PublicExpense) Implements IPublicExpenseMasterDAO.DeletePublicExpense
            Dim sql As String = CreateDeletePublicExpenseSql()

            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand
                command.CommandText = sql
                command.Transaction = tx

                ' Only the two key values are bound. The row count is not checked, so deleting a
                ' key that does not exist completes without error and still deletes matching
                ' service rows.
                SetPrimaryKeyParameters(command, publicExpense)
                command.ExecuteNonQuery()

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, publicExpense)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try

            ' 公費サービスの削除を行う
            DeletePublicExpenseServices(tx, publicExpense.GetLawNo, publicExpense.GetStartMonth)
        End Sub

        ''' <summary>
        ''' すべての公費を取得します。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <returns>公費TO[]</returns>
        ''' <remarks></remarks>
        Public Function FindAllPublicExpenses(ByVal con As IDbConnection) As IList Implements IPublicExpenseMasterDAO.FindAllPublicExpenses
            ' Returns every version of every public expense, not only the latest.
            Dim sql As String = CreateFindAllPublicExpensesSql()

            Try
                Dim command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                command.Connection = con

                Dim publicExpense As PublicExpense
                Dim publicExpenses As IList = New ArrayList
                Dim dataReader As IDataReader = command.ExecuteReader
                Try
                    ' Each row becomes one transfer object in reader order. An empty table gives
                    ' an empty list, not Nothing.
                    While dataReader.Read
                        publicExpense = AssemblePublicExpense(dataReader)
                        publicExpenses.Add(publicExpense)
                    End While
                Finally
                    ' The Finally closes the reader even when assembling a row throws, so the
                    ' connection is free for its next command.
                    dataReader.Close()
                End Try

                Return publicExpenses

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' すべての最新の公費を取得します。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <returns>公費TO[]</returns>
        ''' <remarks></remarks>
        Public Function FindAllRecentPublicExpenses(ByVal con As IDbConnection) As IList Implements IPublicExpenseMasterDAO.FindAllRecentPublicExpenses
            ' Returns only the newest version of each law number, ordered by priority.
            Dim sql As String = CreateFindAllRecentPublicExpensesSql()

            Try
                Dim command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                command.Connection = con

                Dim publicExpense As PublicExpense
                Dim publicExpenses As IList = New ArrayList
                Dim dataReader As IDataReader = command.ExecuteReader
                While dataReader.Read
                    publicExpense = AssemblePublicExpense(dataReader)
                    publicExpenses.Add(publicExpense)
                End While
                dataReader.Close()

                Return publicExpenses

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 公費を取得します。（存在しない場合には例外をスローします）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">適用開始年月</param>
        ''' <returns>公費TO</returns>
        ''' <remarks></remarks>
        Public Function FindPublicExpense(ByVal con As IDbConnection, ByVal lawNo As String, ByVal startMonth As String) As PublicExpense Implements IPublicExpenseMasterDAO.FindPublicExpense
            ' Looks up the version whose validity range contains the given month; see
            ' CreateFindPublicExpenseSql for how the range is matched.
            Dim sql As String = CreateFindPublicExpenseSql()

            Try
                Dim command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                command.Connection = con

                ' The SQL has three placeholders, so the month is bound twice: once for the start
                ' bound and once for the end bound.
                SetFindPublicExpenseParameters(command, lawNo, startMonth)

                ' SingleResult asks the provider for the first result set only. Only the first row
                ' is read even if more than one range matches.
                Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                If dataReader.Read() Then
                    Dim publicExpense As PublicExpense = AssemblePublicExpense(dataReader)
                    dataReader.Close()
                    Return publicExpense

                Else
                    dataReader.Close()
                    ' This exception is thrown inside the Try but is not an OleDbException, so it
                    ' passes the Catch below and reaches the caller without being logged here.
                    Throw New EntityNotFoundException("該当する公費が見つかりません。[法別番号:" + lawNo + ", 適用開始年月:" + startMonth + "]")
                End If

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, "[法別番号：" + lawNo + ", 適用開始年月：" + startMonth + "]")
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 最新の公費（適用開始年月が最新）を取得します。（存在しない場合には例外をスローします）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="lawNo">法別番号</param>
        ''' <returns>公費TO</returns>
        ''' <remarks></remarks>
        Public Function FindRecentPublicExpense(ByVal con As IDbConnection, ByVal lawNo As String) As PublicExpense Implements IPublicExpenseMasterDAO.FindRecentPublicExpense
            ' Returns the version with the greatest start month for one law number.
            Dim sql As String = CreateFindRecentPublicExpenseSql()

            Try
                Dim command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                command.Connection = con

                ' The SQL uses the law number in two places, in the subquery and in the outer
                ' WHERE, so it is bound twice in that order.
                SetFindRecentPublicExpenseParameters(command, lawNo)

                Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                If dataReader.Read() Then
                    Dim publicExpense As PublicExpense = AssemblePublicExpense(dataReader)
                    dataReader.Close()
                    Return publicExpense

                Else
                    dataReader.Close()
                    ' Thrown when the law number has no rows at all: MAX over no rows yields NULL,
                    ' and the outer equality with NULL matches nothing.
                    Throw New EntityNotFoundException("該当する公費が見つかりません。[法別番号:" + lawNo + "]")
                End If

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, "[法別番号：" + lawNo + "]")
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 該当する法別かつ該当する適用開始年月の公費サービスを取得します。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">適用開始年月</param>
        ''' <returns>公費サービスTO[]</returns>
        ''' <remarks></remarks>
        Public Function FindPublicExpenseServices(ByVal con As IDbConnection, ByVal lawNo As String, ByVal startMonth As String) As IList Implements IPublicExpenseMasterDAO.FindPublicExpenseServices
            ' Returns the services of one exact version, matched on law number and start month,
            ' ordered by service kind code.
            Dim sql As String = CreateFindPublicExpenseServiceSql()

            Try
                Dim command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                command.Connection = con

                SetFindPublicExpenseServiceParameters(command, lawNo, startMonth)
                Dim dataReader As IDataReader = command.ExecuteReader

                Dim publicExpenseService As PublicExpenseService
                Dim publicExpenseServices As IList = New ArrayList
                Try
                    While dataReader.Read
                        publicExpenseService = AssemblePublicExpenseService(dataReader)
                        publicExpenseServices.Add(publicExpenseService)
                    End While
                Finally
                    dataReader.Close()
                End Try

                ' An empty list is returned when the version has no services or does not exist;
                ' unlike the single-record finders, this method does not throw when nothing is
                ' found.
                Return publicExpenseServices

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try
        End Function
#End Region

#Region "プライベートメソッド"
        ''' <summary>
        ''' 公費にひもづく公費サービス（配列）を登録します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">適用開始年月</param>
        ''' <param name="publicExpenseServices">公費サービスTO[]</param>
        ''' <returns>登録件数</returns>
        ''' <remarks>登録件数は基本的に公費サービスの数と一致しますが、キーが重複している場合には登録できず、件数が0になります。</remarks>
        Private Function InsertPublicExpenseServices(ByRef tx As IDbTransaction, ByVal lawNo As String, ByVal startMonth As String, ByVal publicExpenseServices As IList) As Integer
            ' The variable starts as Nothing so that the Catch has something to log even if the
            ' failure happens before the first item is read.
            Dim publicExpenseService As PublicExpenseService = Nothing
            Dim sql As String = CreateInsertPublicExpenseServiceSql()
            Dim count As Integer = 0

            Try
                ' One command is reused for every row; only its parameters change between
                ' executions.
                Dim command As IDbCommand = tx.Connection.CreateCommand
                command.CommandText = sql
                command.Transaction = tx

                Dim i As Integer
                count = 0
                ' An empty list skips the loop, runs no SQL and returns 0.
                For i = 0 To publicExpenseServices.Count - 1
                    ' Every element must be a PublicExpenseService, otherwise CType throws
                    ' InvalidCastException, which this Catch does not handle.
                    publicExpenseService = CType(publicExpenseServices(i), PublicExpenseService)
                    SetInsertPublicExpenseServiceParameters(command, lawNo, startMonth, publicExpenseService)
                    command.ExecuteNonQuery()
                    ' The count grows only after a row is written. A failure throws out of the
                    ' loop, so a partial count is never returned, and rows written before the
                    ' failure stay pending in the transaction.
                    count = count + 1
                Next

                Return count

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, publicExpenseService)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try

        End Function

        ''' <summary>
        ''' 公費にひもづく該当する法別かつ該当する適用開始年月の公費サービスをすべて削除します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">適用開始年月</param>
        ''' <returns>削除件数</returns>
        ''' <remarks></remarks>
        Private Function DeletePublicExpenseServices(ByRef tx As IDbTransaction, ByVal lawNo As String, ByVal startMonth As String) As Integer
            ' Deletes every service row of one version at once; it runs before the parent is
            ' deleted or the services are re-inserted.
            Dim sql As String = CreateDeletePublicExpenseServiceSql()

            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand
                command.CommandText = sql
                command.Transaction = tx

                ' OleDb binds by position, so the labels given here do not need to match column
                ' names; only the order law number then start month must match the WHERE clause.
                command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", lawNo))
                command.Parameters.Add(New OleDbParameter("DB_TKYSTA_BAN", startMonth))
                Dim rows As Integer = command.ExecuteNonQuery

                ' The deleted-row count is returned, but the callers in this class do not use it,
                ' and zero rows is not treated as an error.
                Return rows

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, lawNo)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 公費登録用のSQLを生成します。
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateInsertPublicExpenseSql() As String
            Dim sql As New StringBuilder
            ' The column order here defines the order in which SetInsertParameters must add its
            ' ten values.
            sql.Append("INSERT INTO T0KHI01 (")
            sql.Append("    DB_HBT_BAN, ")
            sql.Append("    DB_TKYSTA_YMM, ")
            sql.Append("    DB_TKYEND_YMM, ")
            sql.Append("    DB_KHIRYK_KNJ, ")
            sql.Append("    DB_KHINAM_KNJ, ")
            sql.Append("    DB_TKYYUS_SEQ, ")
            sql.Append("    DB_KHIKYH_PER, ")
            sql.Append("    DB_HNNHTN_FLG, ")
            sql.Append("    DB_SHTNDKKHHY_FLG, ")
            sql.Append("    DB_DELETE_FLG) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 公費更新用のSQLを生成します。
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateUpdatePublicExpenseSql() As String
            Dim sql As New StringBuilder
            ' The SET list comes before the WHERE keys, so SetUpdateParameters adds the key values
            ' last.
            sql.Append("UPDATE T0KHI01 SET ")
            sql.Append("    DB_TKYEND_YMM = ?, ")
            sql.Append("    DB_KHIRYK_KNJ = ?, ")
            sql.Append("    DB_KHINAM_KNJ = ?, ")
            sql.Append("    DB_TKYYUS_SEQ = ?, ")
            sql.Append("    DB_KHIKYH_PER = ?, ")
            sql.Append("    DB_HNNHTN_FLG = ?, ")
            sql.Append("    DB_SHTNDKKHHY_FLG = ?, ")
            sql.Append("    DB_DELETE_FLG = ? ")
            sql.Append("WHERE DB_HBT_BAN = ? AND DB_TKYSTA_YMM = ? ")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 公費削除用のSQLを生成します。
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateDeletePublicExpenseSql() As String
            Dim sql As New StringBuilder
            ' The WHERE uses the same two keys as the service delete, so the parent and its
            ' services are removed by the same key.
            sql.Append("DELETE FROM T0KHI01 ")
            sql.Append("WHERE ")
            sql.Append("DB_HBT_BAN = ? ")
            sql.Append("AND DB_TKYSTA_YMM = ?")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' すべての公費おを取得するためのSQLを生成します。
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateFindAllPublicExpensesSql() As String
            Dim sql As New StringBuilder
            ' Rows are sorted by priority first, then newest start month first within the same
            ' priority, then by law number. For example, priority 1 rows with start months 200504
            ' and 200401 come out in that order.
            sql.Append("SELECT * FROM T0KHI01 ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_TKYYUS_SEQ, DB_TKYSTA_YMM DESC, DB_HBT_BAN")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' すべての最新の公費を取得するためのSQLを生成します。
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateFindAllRecentPublicExpensesSql() As String
            ' Derived table X holds, for each law number, its greatest start month; joining it
            ' back to T0KHI01 keeps only that row. For example, law number 12 with rows starting
            ' 200401 and 200504 yields only the 200504 row.
            Dim sql As New StringBuilder
            sql.Append("SELECT * ")
            sql.Append("FROM ")
            sql.Append("    T0KHI01 As A, ")
            sql.Append("    (SELECT ")
            sql.Append("        DB_HBT_BAN AS TMP_HBT_BAN, ")
            sql.Append("        MAX(DB_TKYSTA_YMM) AS TKYSTA_YMM ")
            sql.Append("    FROM ")
            sql.Append("        T0KHI01 ")
            sql.Append("    GROUP BY ")
            sql.Append("        DB_HBT_BAN) AS X ")
            sql.Append("WHERE ")
            sql.Append("    DB_HBT_BAN = TMP_HBT_BAN ")
            ' If one law number has two rows with the same greatest start month, both survive this
            ' join.
            sql.Append("    AND A.DB_TKYSTA_YMM = X.TKYSTA_YMM ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_TKYYUS_SEQ")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 公費を取得するためのSQLを生成します。
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateFindPublicExpenseSql() As String
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T0KHI01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_HBT_BAN = ? ")
            ' The given month must lie between start and end inclusive. For example, with versions
            ' 200401 to 200503 and 200504 to 200612, a month of 200506 selects the second version.
            ' A NULL end month fails the comparison, so such a row never matches here.
            sql.Append("    AND (DB_TKYSTA_YMM <= ? AND DB_TKYEND_YMM >= ?)")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 最新の公費を取得するためのSQLを生成します。
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateFindRecentPublicExpenseSql() As String
            Dim sql As New StringBuilder
            sql.Append("SELECT * ")
            sql.Append("FROM ")
            sql.Append("    T0KHI01 AS A, ")
            ' The subquery computes the newest start month for the bound law number; the outer
            ' query then selects the full row carrying that month.
            sql.Append("    (SELECT MAX(DB_TKYSTA_YMM) AS TKYSTA_YMM ")
            sql.Append("     FROM T0KHI01 ")
            sql.Append("     WHERE DB_HBT_BAN = ?) AS X ")
            sql.Append("WHERE ")
            sql.Append("    DB_HBT_BAN = ? ")
            sql.Append("    AND DB_TKYSTA_YMM = X.TKYSTA_YMM")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 公費サービス用のSQLを生成します。
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateInsertPublicExpenseServiceSql() As String
            Dim sql As New StringBuilder
            ' The eight columns here fix the order of the values added by
            ' SetInsertPublicExpenseServiceParameters.
            sql.Append("INSERT INTO T0KHI02 (")
            sql.Append("    DB_HBT_BAN, ")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_TKYSTA_YMM, ")
            sql.Append("    DB_MEI_FLG, ")
            sql.Append("    DB_KIN_FLG, ")
            sql.Append("    DB_TOK_FLG, ")
            sql.Append("    DB_SKJ_FLG, ")
            sql.Append("    DB_TOKNYU_FLG) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?)")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 公費サービス削除用のSQLを生成します。
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateDeletePublicExpenseServiceSql() As String
            Dim sql As New StringBuilder
            sql.Append("DELETE FROM T0KHI02 ")
            sql.Append("WHERE ")
            ' The WHERE matches the parent's two keys, so all services of one version go together.
            sql.Append("    DB_HBT_BAN = ? AND DB_TKYSTA_YMM = ? ")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 公費サービス取得用のSQLを生成します。
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateFindPublicExpenseServiceSql() As String
            Dim sql As New StringBuilder
            ' Sorting by service kind code gives callers a stable order to compare against.
            sql.Append("SELECT * FROM T0KHI02 ")
            sql.Append("WHERE ")
            sql.Append("    DB_HBT_BAN = ? AND DB_TKYSTA_YMM = ? ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_SVSSYU_COD")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 公費挿入用 PreparedStatement に IN パラメタを設定します。
        ''' </summary>
        ''' <param name="command">公費挿入用 PreparedStatement</param>
        ''' <param name="publicExpense">公費TO</param>
        ''' <remarks></remarks>
        Private Sub SetInsertParameters(ByRef command As IDbCommand, ByVal publicExpense As PublicExpense)
            ' The key values are bound as they are; the optional text fields go through
            ' DBUtil.ToObj before binding.
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", publicExpense.GetLawNo))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", publicExpense.GetStartMonth))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(publicExpense.GetEndMonth)))
            command.Parameters.Add(New OleDbParameter("DB_KHIRYK_KNJ", DBUtil.ToObj(publicExpense.GetName)))
            command.Parameters.Add(New OleDbParameter("DB_KHINAM_KNJ", DBUtil.ToObj(publicExpense.GetFullName)))
            command.Parameters.Add(New OleDbParameter("DB_TKYYUS_SEQ", publicExpense.GetPriority))
            command.Parameters.Add(New OleDbParameter("DB_KHIKYH_PER", publicExpense.GetBenefitsRate))

            ' Boolean properties are stored as the strings "1" and "0"; AssemblePublicExpense
            ' reads them back by comparing with "1".
            If publicExpense.IsBurden Then
                command.Parameters.Add(New OleDbParameter("DB_HNNHTN_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_HNNHTN_FLG", "0"))
            End If

            If publicExpense.IsOnlyLifeInsuranceWithPublicExpense Then
                command.Parameters.Add(New OleDbParameter("DB_SHTNDKKHHY_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_SHTNDKKHHY_FLG", "0"))
            End If

            If publicExpense.IsDeletable Then
                command.Parameters.Add(New OleDbParameter("DB_DELETE_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_DELETE_FLG", "0"))
            End If
        End Sub

        ''' <summary>
        ''' 公費更新用 PreparedStatement に IN パラメタを設定します。
        ''' </summary>
        ''' <param name="command">公費更新用 PreparedStatement</param>
        ''' <param name="publicExpense">公費TO</param>
        ''' <remarks></remarks>
        Private Sub SetUpdateParameters(ByRef command As IDbCommand, ByVal publicExpense As PublicExpense)
            ' The order is end month, short name, full name, priority, rate, then the three flags,
            ' as in the SET list of the UPDATE.
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(publicExpense.GetEndMonth)))
            command.Parameters.Add(New OleDbParameter("DB_KHIRYK_KNJ", DBUtil.ToObj(publicExpense.GetName)))
            command.Parameters.Add(New OleDbParameter("DB_KHINAM_KNJ", DBUtil.ToObj(publicExpense.GetFullName)))
            command.Parameters.Add(New OleDbParameter("DB_TKYYUS_SEQ", publicExpense.GetPriority))
            command.Parameters.Add(New OleDbParameter("DB_KHIKYH_PER", publicExpense.GetBenefitsRate))

            If publicExpense.IsBurden Then
                command.Parameters.Add(New OleDbParameter("DB_HNNHTN_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_HNNHTN_FLG", "0"))
            End If

            If publicExpense.IsOnlyLifeInsuranceWithPublicExpense Then
                command.Parameters.Add(New OleDbParameter("DB_SHTNDKKHHY_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_SHTNDKKHHY_FLG", "0"))
            End If

            If publicExpense.IsDeletable Then
                command.Parameters.Add(New OleDbParameter("DB_DELETE_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_DELETE_FLG", "0"))
            End If

            ' The keys are added last because they fill the two WHERE placeholders at the end of
            ' the UPDATE.
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", publicExpense.GetLawNo))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", publicExpense.GetStartMonth))
        End Sub

        ''' <summary>
        ''' 公費削除用 PreparedStatement に IN パラメタを設定します。
        ''' </summary>
        ''' <param name="command">公費削除用 PreparedStatement</param>
        ''' <param name="publicExpense">公費TO</param>
        ''' <remarks></remarks>
        Private Sub SetPrimaryKeyParameters(ByRef command As IDbCommand, ByVal publicExpense As PublicExpense)
            ' Law number first, then start month, matching the DELETE's WHERE order.
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", publicExpense.GetLawNo))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", publicExpense.GetStartMonth))
        End Sub

        ''' <summary>
        ''' 公費取得用 PreparedStatement に IN パラメタを設定します。
        ''' </summary>
        ''' <param name="command">公費取得用 PreparedStatement</param>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">適用開始年月</param>
        ''' <remarks></remarks>
        Private Sub SetFindPublicExpenseParameters(ByRef command As IDbCommand, ByVal lawNo As String, ByVal startMonth As String)
            ' The labels differ, but OleDb only uses position: law number, then the month for the
            ' start bound, then the same month for the end bound.
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", lawNo))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", startMonth))
        End Sub

        ''' <summary>
        ''' 最新の公費取得用 PreparedStatement に IN パラメタを設定します。
        ''' </summary>
        ''' <param name="command">公費取得用 PreparedStatement</param>
        ''' <param name="lawNo">法別番号</param>
        ''' <remarks></remarks>
        Private Sub SetFindRecentPublicExpenseParameters(ByRef command As IDbCommand, ByVal lawNo As String)
            ' The same law number fills both placeholders, the subquery's first and then the outer
            ' query's.
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN1", lawNo))
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN2", lawNo))
        End Sub

        ''' <summary>
        ''' 公費サービス挿入用 PreparedStatement に IN パラメタを設定します。
        ''' </summary>
        ''' <param name="command">公費サービス用 PreparedStatement</param>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">適用開始年月</param>
        ''' <param name="publicExpenseService"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertPublicExpenseServiceParameters(ByRef command As IDbCommand, ByVal lawNo As String, ByVal startMonth As String, ByVal publicExpenseService As PublicExpenseService)
            ' The command is reused for every service row, so the previous row's eight parameters
            ' must be removed first; otherwise the next execution would see sixteen values and
            ' more.
            command.Parameters.Clear()
            ' Law number and start month come from the parent rather than from the service object,
            ' so every service row is keyed to the version being written.
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", lawNo))
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", publicExpenseService.GetServiceKindCode))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))

            ' Each flag becomes "1" or "0"; AssemblePublicExpenseService treats only "1" as True.
            If publicExpenseService.IsDetails Then
                command.Parameters.Add(New OleDbParameter("DB_MEI_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MEI_FLG", "0"))
            End If

            If publicExpenseService.IsUrgent Then
                command.Parameters.Add(New OleDbParameter("DB_KIN_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_KIN_FLG", "0"))
            End If

            If publicExpenseService.IsSpecificMedical Then
                command.Parameters.Add(New OleDbParameter("DB_TOK_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_TOK_FLG", "0"))
            End If

            If publicExpenseService.IsMeal Then
                command.Parameters.Add(New OleDbParameter("DB_SKJ_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_SKJ_FLG", "0"))
            End If

            If publicExpenseService.IsSpecificEntrance Then
                command.Parameters.Add(New OleDbParameter("DB_TOKNYU_FLG", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_TOKNYU_FLG", "0"))
            End If
        End Sub

        ''' <summary>
        ''' 公費サービス取得用 PreparedStatement に IN パラメタを設定します。
        ''' </summary>
        ''' <param name="command">公費サービス取得用 PreparedStatement</param>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">適用開始年月</param>
        ''' <remarks></remarks>
        Private Sub SetFindPublicExpenseServiceParameters(ByRef command As IDbCommand, ByVal lawNo As String, ByVal startMonth As String)
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", lawNo))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))
        End Sub

        ''' <summary>
        ''' データリーダから公費TOを再構築します。
        ''' </summary>
        ''' <param name="dataReader">公費を取得する DataReader</param>
        ''' <returns>公費TO</returns>
        ''' <remarks></remarks>
        Private Function AssemblePublicExpense(ByRef dataReader As IDataReader) As PublicExpense
            ' The column names read here must exist in every query that feeds this method; both
            ' SELECT * queries on T0KHI01 supply them.
            Dim publicExpense As New PublicExpense

            ' Priority and benefits rate are passed as the raw reader values, without DBUtil.ToStr
            ' conversion.
            publicExpense.SetPriority(dataReader("DB_TKYYUS_SEQ"))
            publicExpense.SetLawNo(DBUtil.ToStr(dataReader("DB_HBT_BAN")))
            publicExpense.SetStartMonth(DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
            publicExpense.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
            publicExpense.SetName(DBUtil.ToStr(dataReader("DB_KHIRYK_KNJ")))
            publicExpense.SetFullName(DBUtil.ToStr(dataReader("DB_KHINAM_KNJ")))
            publicExpense.SetBenefitsRate(dataReader("DB_KHIKYH_PER"))
            ' A flag is True only when the stored text equals "1"; any other stored value reads
            ' back as False.
            publicExpense.SetBurden(DBUtil.ToStr(dataReader("DB_HNNHTN_FLG")).Equals("1"))
            publicExpense.SetDeletable(DBUtil.ToStr(dataReader("DB_DELETE_FLG")).Equals("1"))
            publicExpense.SetOnlyLifeInsuranceWithPublicExpense(DBUtil.ToStr(dataReader("DB_SHTNDKKHHY_FLG")).Equals("1"))

            Return publicExpense
        End Function

        ''' <summary>
        ''' データリーダから公費サービスTOを再構築します。
        ''' </summary>
        ''' <param name="dataReader">公費を取得する DataReader</param>
        ''' <returns>公費サービスTO</returns>
        ''' <remarks></remarks>
        Private Function AssemblePublicExpenseService(ByRef dataReader As IDataReader) As PublicExpenseService
            Dim publicExpenseService As New PublicExpenseService

            ' The service's own key fields are read from the row, so they reflect what is stored
            ' rather than the arguments given to FindPublicExpenseServices.
            publicExpenseService.SetLawNo(DBUtil.ToStr(dataReader("DB_HBT_BAN")))
            publicExpenseService.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            publicExpenseService.SetStartMonth(DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))

            ' As with the parent flags, only the text "1" becomes True; any other stored value
            ' becomes False.
            If DBUtil.ToStr(dataReader("DB_MEI_FLG")).Equals("1") Then
                publicExpenseService.SetDetails(True)
            Else
                publicExpenseService.SetDetails(False)
            End If

            If DBUtil.ToStr(dataReader("DB_KIN_FLG")).Equals("1") Then
                publicExpenseService.SetUrgent(True)
            Else
                publicExpenseService.SetUrgent(False)
            End If

            If DBUtil.ToStr(dataReader("DB_TOK_FLG")).Equals("1") Then
                publicExpenseService.SetSpecificMedical(True)
            Else
                publicExpenseService.SetSpecificMedical(False)
            End If

            If DBUtil.ToStr(dataReader("DB_SKJ_FLG")).Equals("1") Then
                publicExpenseService.SetMeal(True)
            Else
                publicExpenseService.SetMeal(False)
            End If

            If DBUtil.ToStr(dataReader("DB_TOKNYU_FLG")).Equals("1") Then
                publicExpenseService.SetSpecificEntrance(True)
            Else
                publicExpenseService.SetSpecificEntrance(False)
            End If

            Return publicExpenseService
        End Function
#End Region
    End Class
End Namespace
