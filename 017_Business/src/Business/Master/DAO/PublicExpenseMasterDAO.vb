' Reads and writes public expense master rows in table T0KHI01 together with their service rows in
' T0KHI02, which are linked to a master row by law number and start month. The write methods take
' a caller-supplied transaction and run every statement on it, so a caller that rolls back after
' an exception undoes the master change and the service change together; the read methods take an
' open connection. Each public method gets its SQL text from a Create...Sql helper and binds
' values in placeholder order with a Set...Parameters helper. Read methods map rows back to
' transfer objects with an Assemble... helper. Provider errors are logged and rethrown as
' DAOException, and a missing row surfaces as EntityNotFoundException.
Imports System.Data.OleDb
Imports System.Text
Imports DAO

Namespace Business.Master.DAO

    ''' <summary>
    ''' 公費マスタテーブルへのアクセスを担うクラスです。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class PublicExpenseMasterDAO
        Implements IPublicExpenseMasterDAO
        ''' <summary>
        ''' The single shared instance is built when the class is first used. The class keeps no
        ''' per-call state in fields, so every caller works through this one object and passes in
        ''' its own connection or transaction.
        ''' </summary>
        Private Shared singleton As PublicExpenseMasterDAO = New PublicExpenseMasterDAO

        ''' <summary>
        ''' Returns the shared instance. Because the constructor is private, this is the only way to
        ''' obtain the DAO.
        ''' </summary>
        Public Shared Function GetInstance() As PublicExpenseMasterDAO
            Return singleton
        End Function

        ''' <summary>
        ''' Private so that no code outside the class can create a second instance alongside the
        ''' shared one.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 公費マスタテーブルにレコードを挿入します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="publicExpense">公費マスタテーブルに挿入するレコードの内容を持つオブジェクト</param>
        ''' <remarks></remarks>
        Public Sub InsertPublicExpense(ByRef tx As IDbTransaction, ByVal publicExpense As [TO].PublicExpense) Implements IPublicExpenseMasterDAO.InsertPublicExpense
            ' The SQL is built before the Try so that the Catch block can pass the same text to
            ' the log.
            Dim insertPublicExpenseSql As String = CreateInsertPublicExpenseSql()

            Try
                ' The command uses the transaction's own connection and is enlisted in tx, so the
                ' insert joins the caller's unit of work; commit and rollback are left to the
                ' caller.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = insertPublicExpenseSql
                command.Transaction = tx
                ' The ten values are added in the same order as the ten ? placeholders in the
                ' INSERT, because OleDb binds ? placeholders by position and not by parameter
                ' name.
                SetInsertParameters(command, publicExpense)
                command.ExecuteNonQuery()
            Catch ex As OleDbException
                ' Logs the exception with the SQL text and the transfer object. It then wraps the
                ' provider error in DAOException with a message looked up by key and keeps the
                ' original as the inner exception.
                Util.Logger.LogUtil.WriteLog(ex, insertPublicExpenseSql, publicExpense)
                Throw New Global.DAO.DAOException(
                   Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(),
                   ex)
            End Try

            ' Service rows are written only after the master insert has succeeded. A failure above
            ' throws before this point, so no service rows are inserted for a master row that was
            ' never created.
            Dim serivces As IList = publicExpense.GetPublicExpenseServices()
            ' Every service row is keyed with the master's law number and start month, not with
            ' values held on the service objects, so the new rows always match the parent that was
            ' just inserted.
            InsertPublicExpenseServices(tx, publicExpense.GetLawNo(), publicExpense.GetStartMonth(), serivces)
        End Sub

        ''' <summary>
        ''' 公費マスタテーブルの指定されたレコードを更新します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="publicExpense">これを元に公費マスタテーブルのレコードが更新されます</param>
        ''' <remarks></remarks>
        Public Sub UpdatePublicExpense(ByRef tx As IDbTransaction, ByVal publicExpense As [TO].PublicExpense) Implements IPublicExpenseMasterDAO.UpdatePublicExpense
            Dim updatePublicExpenseSql As String = CreateUpdatePublicExpenseSql()

            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = updatePublicExpenseSql
                command.Transaction = tx
                ' The SET values come first and the two key values come last, matching the
                ' placeholder order of the UPDATE, which names the key columns in its WHERE
                ' clause.
                SetUpdateParameters(command, publicExpense)

                ' Zero affected rows means that no master row has this law number and start month.
                ' Throwing here stops the method before the service rows are touched.
                If command.ExecuteNonQuery() = 0 Then
                    Throw New Global.DAO.EntityNotFoundException(
                        Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD003").GetMessage())
                End If
            Catch ex1 As Global.DAO.EntityNotFoundException
                ' EntityNotFoundException is caught separately so that it is logged and passed on
                ' unchanged instead of being wrapped into DAOException by the next handler.
                Util.Logger.LogUtil.WriteLog(ex1, publicExpense)
                Throw ex1
            Catch ex2 As OleDbException
                Util.Logger.LogUtil.WriteLog(ex2, updatePublicExpenseSql, publicExpense)
                Throw New Global.DAO.DAOException(
                    Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(),
                    ex2)
            End Try

            ' The service rows are replaced as a whole: all rows for this key are deleted, then
            ' the current list is inserted. For example, if the stored services are A and B and
            ' the object now holds B and C, the delete removes A and B and the insert writes B and
            ' C.
            DeletePublicExpenseServices(tx, publicExpense.GetLawNo(), publicExpense.GetStartMonth())
            ' An empty list leaves the master with no service rows, because the delete above has
            ' already run and the insert loop then does nothing.
            InsertPublicExpenseServices(tx, publicExpense.GetLawNo(), publicExpense.GetStartMonth(), publicExpense.GetPublicExpenseServices)
        End Sub

        ''' <summary>
        ''' 公費マスタテーブルの指定されたレコードを削除します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="publicExpense">これを元に公費マスタテーブルのレコードが削除されます</param>
        ''' <remarks></remarks>
        Public Sub DeletePublicExpense(ByRef tx As IDbTransaction, ByVal publicExpense As [TO].PublicExpense) Implements IPublicExpenseMasterDAO.DeletePublicExpense
            Dim deletePublicExpenseSql As String = CreateDeletePublicExpenseSql()

            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = deletePublicExpenseSql
                command.Transaction = tx
                ' Only the law number and the start month are bound, in that order, to match the
                ' WHERE clause of the DELETE.
                SetPrimaryKeyParameters(command, publicExpense)
                ' The affected row count is not checked, so deleting a row that does not exist
                ' finishes without an exception.
                command.ExecuteNonQuery()
            Catch ex As OleDbException
                Util.Logger.LogUtil.WriteLog(ex, deletePublicExpenseSql, publicExpense)
                Throw New Global.DAO.DAOException(
                    Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(),
                    ex)
            End Try

            ' The child rows are deleted after the master row, on the same transaction.
            DeletePublicExpenseServices(tx, publicExpense.GetLawNo(), publicExpense.GetStartMonth())
        End Sub

        ''' <summary>
        ''' 公費マスタテーブルに格納されている全てのレコードを取得します。
        ''' </summary>
        ''' <returns>SQL発行によって抽出された行の集合を含むArrayList</returns>
        ''' <remarks></remarks>
        Function FindAllPublicExpenses(ByVal con As IDbConnection) As IList Implements IPublicExpenseMasterDAO.FindAllPublicExpenses
            Dim findAllPublicExpensesSql As String = CreateFindAllPublicExpensesSql()
            Dim publicExpenses As IList

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = findAllPublicExpensesSql
                command.Connection = con
                ' The list is created inside the Try. If the query fails the method throws, so a
                ' caller never receives an unassigned list.
                publicExpenses = New ArrayList()
                Dim dataReader As IDataReader = command.ExecuteReader()

                ' The inner Try/Finally closes the reader even when mapping a row throws, which
                ' releases the connection for its next command.
                Try
                    While dataReader.Read()
                        ' AssemblePublicExpense fills only the master columns. The service list of
                        ' each item is left as the transfer object constructs it and has to be
                        ' read through FindPublicExpenseServices.
                        publicExpenses.Add(AssemblePublicExpense(dataReader))
                    End While
                Finally
                    dataReader.Close()
                End Try
            Catch ex As OleDbException
                ' Nothing is passed as the data argument because this query has no input values to
                ' log.
                Util.Logger.LogUtil.WriteLog(ex, findAllPublicExpensesSql, Nothing)
                Throw New Global.DAO.DAOException(
                    Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(),
                    ex)
            End Try

            Return publicExpenses
        End Function

        ''' <summary>
        ''' 法別番号ごとの公費の最新カ公費を取得します。
        ''' </summary>
        ''' <returns>SQL発行によって抽出された行の集合を含むArrayList</returns>
        ''' <remarks></remarks>
        Function FindAllRecentPublicExpenses(ByVal con As IDbConnection) As IList Implements IPublicExpenseMasterDAO.FindAllRecentPublicExpenses
            ' The query returns, for each law number, the row with the greatest start month.
            Dim findAllRecentPublicExpensesSql As String = CreateFindAllRecentPublicExpensesSql()
            Dim publicExpenses As IList

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = findAllRecentPublicExpensesSql
                command.Connection = con
                publicExpenses = New ArrayList()
                Dim dataReader As IDataReader = command.ExecuteReader()

                ' The rows come back ordered by priority (DB_TKYYUS_SEQ), so the list keeps that
                ' order.
                While dataReader.Read()
                    publicExpenses.Add(AssemblePublicExpense(dataReader))
                End While

                dataReader.Close()
            Catch ex As OleDbException
                Util.Logger.LogUtil.WriteLog(ex, findAllRecentPublicExpensesSql, Nothing)
                Throw New Global.DAO.DAOException(
                    Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(),
                    ex)
            End Try


            Return publicExpenses
        End Function

        ''' <summary>
        ''' 指定された法別番号を含み、適用開始年月と適用終了年月の範囲内に指定された適用開始年月が入っているレコードを公費テーブルから取得します。
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">処理年月</param>
        ''' <returns>指定された法別番号と処理年月に該当する一件のレコードを含むオブジェクト</returns>
        ''' <exception cref="Global.DAO.EntityNotFoundException">該当する公費レコードが存在しなかった場合</exception>
        ''' <remarks></remarks>
        Public Function FindPublicExpense(ByVal con As IDbConnection, ByVal lawNo As String, ByVal startMonth As String) As [TO].PublicExpense Implements IPublicExpenseMasterDAO.FindPublicExpense
            Dim findPublicExpenseSql As String = CreateFindPublicExpenseSql()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = findPublicExpenseSql
                command.Connection = con
                ' The law number fills the first placeholder, and startMonth fills the second and
                ' the third, one for each bound of the period.
                SetFindPublicExpenseParameters(command, lawNo, startMonth)
                ' SingleResult asks for a single result set; it does not limit the number of rows,
                ' so only the first row read below is used.
                Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)

                ' When more than one row matches, for example through overlapping periods for the
                ' same law number, the SQL has no ORDER BY, so the database decides which row is
                ' returned.
                If dataReader.Read() Then
                    Dim publicExpense As [TO].PublicExpense = AssemblePublicExpense(dataReader)
                    dataReader.Close()
                    Return publicExpense
                Else
                    dataReader.Close()
                    ' A query with no rows counts as a missing entity, not a provider error. It is
                    ' thrown as EntityNotFoundException with both inputs in the message and passes
                    ' through the OleDbException handler untouched.
                    Throw New Global.DAO.EntityNotFoundException(
                        "該当する公費が見つかりません。[法別番号:" + lawNo + ", 適用開始年月:" + startMonth + "]")
                End If
            Catch ex As OleDbException
                ' The two inputs are logged as bracketed text because there is no transfer object
                ' to log.
                Util.Logger.LogUtil.WriteLog(ex, findPublicExpenseSql, "[法別番号：" + lawNo + ", 適用開始年月：" + startMonth + "]")
                Throw New Global.DAO.DAOException(
                    Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(),
                    ex)
            End Try
        End Function

        ''' <summary>
        ''' 法別番号の最新の公費を取得します。
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <returns>該当する公費情報を格納するTO</returns>
        ''' <exception cref="Global.DAO.EntityNotFoundException">該当する公費レコードが存在しなかった場合</exception>
        ''' <remarks></remarks>
        Public Function FindRecentPublicExpense(ByVal con As IDbConnection, ByVal lawNo As String) As [TO].PublicExpense Implements IPublicExpenseMasterDAO.FindRecentPublicExpense
            Dim findRecentPublicExpenseSql As String = CreateFindRecentPublicExpenseSql()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = findRecentPublicExpenseSql
                command.Connection = con
                ' The same law number is bound twice because the SQL has two placeholders, one in
                ' the subquery and one in the outer WHERE.
                SetFindRecentPublicExpenseParameters(command, lawNo)
                Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)

                If dataReader.Read() Then
                    Dim publicExpense As [TO].PublicExpense = AssemblePublicExpense(dataReader)
                    dataReader.Close()
                    Return publicExpense
                Else
                    ' No row means the law number has no master rows at all. The subquery's MAX is
                    ' then NULL, NULL equals nothing, and so the outer query returns nothing.
                    dataReader.Close()
                    Throw New Global.DAO.EntityNotFoundException(
                        "該当する公費が見つかりません。[法別番号:" + lawNo + "]")
                End If
            Catch ex As OleDbException
                Util.Logger.LogUtil.WriteLog(ex, findRecentPublicExpenseSql, "[法別番号：" + lawNo + "]")
                Throw New Global.DAO.DAOException(
                    Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(),
                    ex)
            End Try
        End Function

        ''' <summary>
        ''' 指定された法別番号、処理年月に該当する公費の実施サービスを返します。
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">処理年月</param>
        ''' <returns>指定された法別番号、処理年月に該当する公費の実施サービスを返します。</returns>
        ''' <remarks></remarks>
        Function FindPublicExpenseServices(ByVal con As IDbConnection, ByVal lawNo As String, _
                ByVal startMonth As String) As IList Implements IPublicExpenseMasterDAO.FindPublicExpenseServices
            Dim findPublicExpenseServiceSql As String = CreateFindPublicExpenseServiceSql()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = findPublicExpenseServiceSql
                command.Connection = con
                SetFindPublicExpenseServiceParameters(command, lawNo, startMonth)
                ' When the master has no service rows, the method returns an empty list, not
                ' Nothing.
                Dim publicExpenseServices As IList = New ArrayList()
                Dim dataReader As IDataReader = command.ExecuteReader()

                While dataReader.Read()
                    ' The rows arrive ordered by service kind code, and the list keeps that order.
                    publicExpenseServices.Add(AssemblePublicExpenseService(dataReader))
                End While

                dataReader.Close()
                Return publicExpenseServices
            Catch ex As OleDbException
                Util.Logger.LogUtil.WriteLog(ex, findPublicExpenseServiceSql, Nothing)
                Throw New Global.DAO.DAOException(
                    Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(),
                    ex)
            End Try
        End Function

        ''' <summary>
        ''' 指定されたレコードを公費実施サービス一覧テーブルに挿入します。
        ''' </summary>
        ''' <param name="lawNo">公費実施サービスが属する公費の法別番号</param>
        ''' <param name="startMonth">公費実施サービスが属する公費の開始月</param>
        ''' <param name="publicExpenseServices">挿入する公費実施サービス</param>
        ''' <remarks></remarks>
        Private Function InsertPublicExpenseServices( _
                ByRef tx As IDbTransaction, ByVal lawNo As String, ByVal startMonth As String _
                , ByVal publicExpenseServices As IList) As Integer
            ' Declared outside the Try and set for each item, so the Catch block logs the service
            ' that was being inserted when the failure occurred. It is still Nothing if the
            ' failure comes before the first item.
            Dim publicExpenseService As [TO].PublicExpenseService = Nothing
            Dim insertPublicExpenseServiceSql As String = CreateInsertPublicExpenseServiceSql()
            Dim insertedCount As Integer = 0

            Try
                ' One command is created and reused for every row; only its parameters change
                ' between executions.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = insertPublicExpenseServiceSql
                command.Transaction = tx

                ' With an empty list the loop body never runs and the method returns 0. Each item
                ' must be a PublicExpenseService, or CType throws InvalidCastException, which is
                ' not an OleDbException and so is not wrapped.
                For i As Integer = 0 To publicExpenseServices.Count - 1
                    publicExpenseService = CType(publicExpenseServices.Item(i), [TO].PublicExpenseService)
                    SetInsertPublicExpenseServiceParameters(command, lawNo, startMonth, publicExpenseService)
                    command.ExecuteNonQuery()
                    ' The count rises only after ExecuteNonQuery returns, so it counts the
                    ' executions that succeeded.
                    insertedCount = insertedCount + 1
                Next
            Catch ex As OleDbException
                Util.Logger.LogUtil.WriteLog(ex, insertPublicExpenseServiceSql, publicExpenseService)
                Throw New Global.DAO.DAOException(
                   Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(),
                   ex)
            End Try

            Return insertedCount
        End Function

        ''' <summary>
        ''' 公費実施サービス一覧テーブルの指定されたレコードを削除します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="lawNo">公費実施サービスが属する公費の法別番号</param>
        ''' <param name="startMonth">公費実施サービスが属する公費の開始月</param>
        ''' <remarks></remarks>
        Private Function DeletePublicExpenseServices(ByRef tx As IDbTransaction, ByVal lawNo As String, ByVal startMonth As String) As Integer
            Dim deletePublicExpenseServiceSql As String = CreateDeletePublicExpenseServiceSql()
            Dim deletedCount As Integer
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = deletePublicExpenseServiceSql
                command.Transaction = tx
                ' Law number first, then start month, matching the two placeholders in order.
                ' OleDb treats the parameter names only as labels.
                command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", lawNo))
                command.Parameters.Add(New OleDbParameter("DB_TKYSTA_BAN", startMonth))
                ' Holds the number of service rows removed. Zero is normal when the master had no
                ' services, and it raises no exception.
                deletedCount = command.ExecuteNonQuery()
            Catch ex As OleDbException
                ' Only the law number is logged with the SQL.
                Util.Logger.LogUtil.WriteLog(ex, deletePublicExpenseServiceSql, lawNo)
                Throw New Global.DAO.DAOException(
                    Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(),
                    ex)
            End Try

            ' The callers in this class discard this count.
            Return deletedCount
        End Function

        ''' <summary>
        ''' 公費マスタテーブルにレコードを挿入するSQL文を生成します。
        ''' </summary>
        ''' <returns>公費マスタテーブルにレコードを挿入するSQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateInsertPublicExpenseSql() As String
            ' The column list and the placeholder order here set the order that
            ' SetInsertParameters must follow. Adding a column means adding a ? and a parameter at
            ' the same position.
            Dim sql As New StringBuilder()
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

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 公費マスタテーブルを更新するSQL文を生成します。
        ''' </summary>
        ''' <returns>公費マスタテーブルを更新するSQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateUpdatePublicExpenseSql() As String
            Dim sql As New StringBuilder()
            ' The WHERE clause matches on law number and start month, so neither key value can be
            ' changed through this statement; changing either one needs a delete followed by an
            ' insert.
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

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 公費マスタテーブルのレコードを削除するSQL文を生成します。
        ''' </summary>
        ''' <returns>公費マスタテーブルのレコードを削除するSQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateDeletePublicExpenseSql() As String
            Dim sql As New StringBuilder()
            sql.Append("DELETE FROM T0KHI01 ")
            sql.Append("WHERE ")
            sql.Append("DB_HBT_BAN = ? ")
            sql.Append("AND DB_TKYSTA_YMM = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 公費マスタテーブルの全てのレコードを取得するSQL文を生成します。
        ''' </summary>
        ''' <returns>公費マスタテーブルの全てのレコードを取得するSQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateFindAllPublicExpensesSql() As String
            Dim sql As New StringBuilder()
            ' Sorted by priority ascending, then by start month with the newest first, then by law
            ' number. Within one priority, later periods therefore come first.
            sql.Append("SELECT * FROM T0KHI01 ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_TKYYUS_SEQ, DB_TKYSTA_YMM DESC, DB_HBT_BAN")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 最新の公費を取得するSQL文を生成します。
        ''' </summary>
        ''' <returns>最新の公費を取得するSQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateFindAllRecentPublicExpensesSql() As String
            Dim sql As New StringBuilder()
            sql.Append("SELECT * ")
            sql.Append("FROM ")
            ' Self-join: subquery X finds the latest start month for each law number, and joining
            ' A to X on law number and that month keeps only each law number's latest row. For
            ' example, rows of one law number starting 200404 and 200904 give X a single row with
            ' 200904, and only the 200904 row of A survives the join.
            sql.Append("    T0KHI01 As A, ")
            sql.Append("    (SELECT ")
            sql.Append("        DB_HBT_BAN AS TMP_HBT_BAN, ")
            sql.Append("        MAX(DB_TKYSTA_YMM) AS TKYSTA_YMM ")
            sql.Append("    FROM ")
            sql.Append("        T0KHI01 ")
            sql.Append("    GROUP BY ")
            sql.Append("        DB_HBT_BAN) AS X ")
            sql.Append("WHERE ")
            ' DB_HBT_BAN resolves to A's column because X exposes the law number only under the
            ' alias TMP_HBT_BAN, which keeps the column name unambiguous.
            sql.Append("    DB_HBT_BAN = TMP_HBT_BAN ")
            sql.Append("    AND A.DB_TKYSTA_YMM = X.TKYSTA_YMM ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_TKYYUS_SEQ")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 指定された法別番号と適用開始年月、適用終了年月のレコードを取得するSQL文を生成します。
        ''' </summary>
        ''' <returns>指定された法別番号と適用開始年月、適用終了年月のレコードを取得するSQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateFindPublicExpenseSql() As String
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T0KHI01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_HBT_BAN = ? ")
            ' The period includes both ends. For example, a row with start 200804 and end 201003
            ' matches startMonth 200904, since 200804 <= 200904 and 201003 >= 200904. A row whose
            ' end month is NULL fails the >= test under SQL comparison rules and is never found
            ' here.
            sql.Append("    AND (DB_TKYSTA_YMM <= ? AND DB_TKYEND_YMM >= ?)")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 指定された法別番号に紐付く最新の公費のレコードを取得するSQL文を生成します。
        ''' </summary>
        ''' <returns>指定された法別番号に紐付く最新の公費のレコードを取得するSQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateFindRecentPublicExpenseSql() As String
            Dim sql As New StringBuilder()
            sql.Append("SELECT * ")
            sql.Append("FROM ")
            sql.Append("    T0KHI01 AS A, ")
            ' Both the subquery and the outer query are limited to the same law number, so the
            ' result is that law number's rows whose start month equals its maximum.
            sql.Append("    (SELECT MAX(DB_TKYSTA_YMM) AS TKYSTA_YMM ")
            sql.Append("     FROM T0KHI01 ")
            sql.Append("     WHERE DB_HBT_BAN = ?) AS X ")
            sql.Append("WHERE ")
            sql.Append("    DB_HBT_BAN = ? ")
            sql.Append("    AND DB_TKYSTA_YMM = X.TKYSTA_YMM")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 公費実施サービス一覧テーブルにレコードを挿入するSQL文を生成します。
        ''' </summary>
        ''' <returns>公費実施サービス一覧テーブルにレコードを挿入するSQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateInsertPublicExpenseServiceSql() As String
            Dim sql As New StringBuilder()
            ' The column order is law number, service kind code, start month, then the five flags.
            ' SetInsertPublicExpenseServiceParameters adds its values in exactly this order.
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

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 公費実施サービス一覧テーブルのレコードを削除するSQL文を生成します。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateDeletePublicExpenseServiceSql() As String
            Dim sql As New StringBuilder()
            sql.Append("DELETE FROM T0KHI02 ")
            sql.Append("WHERE ")
            ' Deletes every service row of one master key at once. UpdatePublicExpense relies on
            ' this to replace the whole set of services.
            sql.Append("    DB_HBT_BAN = ? AND DB_TKYSTA_YMM = ? ")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 公費実施サービスを取得するSQL文を生成します。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindPublicExpenseServiceSql() As String
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T0KHI02 ")
            sql.Append("WHERE ")
            sql.Append("    DB_HBT_BAN = ? AND DB_TKYSTA_YMM = ? ")
            sql.Append("ORDER BY ")
            ' Ordering by service kind code makes the returned list come back in the same order on
            ' every call.
            sql.Append("    DB_SVSSYU_COD")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 挿入系SQL文を実行する際に必要とされたパラメータをコマンドにセットします。
        ''' </summary>
        ''' <param name="command">パラメータのセット対象となるコマンド</param>
        ''' <param name="publicExpense">コマンドにセットされるパラメータを取得する元となる値を持つTO</param>
        ''' <remarks></remarks>
        Private Sub SetInsertParameters(ByRef command As IDbCommand, ByVal publicExpense As [TO].PublicExpense)
            ' The key values are bound as given, while the end month and the two names pass
            ' through DBUtil.ToObj first.
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", publicExpense.GetLawNo()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", publicExpense.GetStartMonth()))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(publicExpense.GetEndMonth())))
            command.Parameters.Add(New OleDbParameter("DB_KHIRYK_KNJ", DBUtil.ToObj(publicExpense.GetName())))
            command.Parameters.Add(New OleDbParameter("DB_KHINAM_KNJ", DBUtil.ToObj(publicExpense.GetFullName())))
            command.Parameters.Add(New OleDbParameter("DB_TKYYUS_SEQ", publicExpense.GetPriority()))
            command.Parameters.Add(New OleDbParameter("DB_KHIKYH_PER", publicExpense.GetBenefitsRate()))
            ' Booleans are stored as the text "1" or "0", and AssemblePublicExpense reads back
            ' only "1" as True.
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
        ''' 更新系SQL文を実行する際に必要とされたパラメータをコマンドにセットします。
        ''' </summary>
        ''' <param name="command">パラメータのセット対象となるコマンド</param>
        ''' <param name="publicExpense">コマンドにセットされるパラメータを取得する元となる値を持つTO</param>
        ''' <remarks></remarks>
        Private Sub SetUpdateParameters(ByRef command As IDbCommand, ByVal publicExpense As [TO].PublicExpense)
            ' The values are the same as in SetInsertParameters, but the two key values are moved
            ' to the end because the UPDATE names them in its WHERE clause after the SET list.
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(publicExpense.GetEndMonth())))
            command.Parameters.Add(New OleDbParameter("DB_KHIRYK_KNJ", DBUtil.ToObj(publicExpense.GetName())))
            command.Parameters.Add(New OleDbParameter("DB_KHINAM_KNJ", DBUtil.ToObj(publicExpense.GetFullName())))
            command.Parameters.Add(New OleDbParameter("DB_TKYYUS_SEQ", publicExpense.GetPriority()))
            command.Parameters.Add(New OleDbParameter("DB_KHIKYH_PER", publicExpense.GetBenefitsRate()))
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
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", publicExpense.GetLawNo()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", publicExpense.GetStartMonth()))
        End Sub

        ''' <summary>
        ''' 主キーに対するSQL文（主に削除）を実行する際に必要とされたパラメータをコマンドにセットします。
        ''' </summary>
        ''' <param name="command">パラメータのセット対象となるコマンド</param>
        ''' <param name="publicExpense">コマンドにセットされるパラメータを取得する元となる値を持つTO</param>
        ''' <remarks></remarks>
        Private Sub SetPrimaryKeyParameters(ByRef command As IDbCommand, ByVal publicExpense As [TO].PublicExpense)
            ' Used for the master delete. The order is law number, then start month, as in its
            ' WHERE clause.
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", publicExpense.GetLawNo()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", publicExpense.GetStartMonth()))
        End Sub

        ''' <summary>
        ''' 公費の検索SQL文を実行する際に必要とされたパラメータをコマンドにセットします。
        ''' </summary>
        ''' <param name="command">パラメータのセット対象となるコマンド</param>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">処理年月</param>
        ''' <remarks></remarks>
        Private Sub SetFindPublicExpenseParameters(ByRef command As IDbCommand, ByVal lawNo As String, _
                ByVal startMonth As String)
            ' The names are only labels. The second and third parameters carry the same startMonth
            ' to test the lower and the upper bound of the period.
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", lawNo))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", startMonth))
        End Sub

        ''' <summary>
        ''' 最新の公費を取得するSQL文を実行する際に必要とされたパラメータをオブジェクトにセットします。
        ''' </summary>
        ''' <param name="command">パラメータのセット対象となるコマンド</param>
        ''' <param name="lawNo">法別番号</param>
        ''' <remarks></remarks>
        Private Sub SetFindRecentPublicExpenseParameters(ByRef command As IDbCommand, ByVal lawNo As String)
            ' Two different names carry the same value: the first fills the subquery placeholder
            ' and the second fills the outer one.
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN1", lawNo))
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN2", lawNo))
        End Sub

        ''' <summary>
        ''' 公費実施サービス一覧テーブルへの挿入系SQL文を実行する際に必要とされたパラメータをコマンドにセットします。
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="lawNo"></param>
        ''' <param name="startMonth"></param>
        ''' <param name="publicExpenseService"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertPublicExpenseServiceParameters(ByRef command As IDbCommand, ByVal lawNo As String, _
                    ByVal startMonth As String, ByVal publicExpenseService As [TO].PublicExpenseService)
            ' Clearing first is required because the same command is reused for every service row.
            ' Without it, each call would append eight more parameters, and the second execution
            ' would carry sixteen values for eight placeholders.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", lawNo))
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", publicExpenseService.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))
            ' Each boolean becomes "1" or "0", the same encoding that AssemblePublicExpenseService
            ' decodes.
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
        ''' 公費実施サービスの検索SQL文を実行する際に必要とされたパラメータをコマンドにセットします。
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="lawNo"></param>
        ''' <param name="startMonth"></param>
        ''' <remarks></remarks>
        Private Sub SetFindPublicExpenseServiceParameters(ByRef command As IDbCommand, ByVal lawNo As String, _
            ByVal startMonth As String)
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", lawNo))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))
        End Sub

        ''' <summary>
        ''' ResultSetから取得するレコードをTOにセットするメソッドです。
        ''' </summary>
        ''' <param name="dataReader">現在のレコードに値がセットされたDataReaderを指定します。</param>
        ''' <returns>dataReaderから取得したレコードを元に生成された公費TOオブジェクト</returns>
        ''' <remarks></remarks>
        Private Function AssemblePublicExpense(ByRef dataReader As IDataReader) As [TO].PublicExpense
            ' Fills the transfer object column by column from the current row, so the caller must
            ' have called Read and received True first.
            Dim publicExpense As New [TO].PublicExpense()

            ' CShort converts the priority and benefits-rate columns. A DBNull in either column
            ' makes the conversion throw InvalidCastException, which the callers' OleDbException
            ' handlers do not catch.
            publicExpense.SetPriority(CShort(dataReader.Item("DB_TKYYUS_SEQ")))
            publicExpense.SetLawNo(DBUtil.ToStr(dataReader.Item("DB_HBT_BAN")))
            publicExpense.SetStartMonth(DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMM")))
            publicExpense.SetEndMonth(DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMM")))
            publicExpense.SetName(DBUtil.ToStr(dataReader.Item("DB_KHIRYK_KNJ")))
            publicExpense.SetFullName(DBUtil.ToStr(dataReader.Item("DB_KHINAM_KNJ")))
            publicExpense.SetBenefitsRate(CShort(dataReader.Item("DB_KHIKYH_PER")))
            ' A flag is true only for the exact text "1"; "0" or any other value reads as false.
            publicExpense.SetBurden(DBUtil.ToStr(dataReader.Item("DB_HNNHTN_FLG")).Equals("1"))
            publicExpense.SetDeletable(DBUtil.ToStr(dataReader.Item("DB_DELETE_FLG")).Equals("1"))
            publicExpense.SetOnlyLifeInsuranceWithPublicExpense(DBUtil.ToStr(dataReader.Item("DB_SHTNDKKHHY_FLG")).Equals("1"))

            Return publicExpense
        End Function

        ''' <summary>
        ''' 公費実施サービスを dataReaderから取り出します。
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssemblePublicExpenseService(ByRef dataReader As IDataReader) As [TO].PublicExpenseService
            ' Builds one service object. The law number and start month come from the row itself,
            ' so they match the arguments passed to FindPublicExpenseServices.
            Dim publicExpenseService As [TO].PublicExpenseService = New [TO].PublicExpenseService()
            publicExpenseService.SetLawNo(DBUtil.ToStr(dataReader.Item("DB_HBT_BAN")))
            publicExpenseService.SetServiceKindCode(DBUtil.ToStr(dataReader.Item("DB_SVSSYU_COD")))
            publicExpenseService.SetStartMonth(DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMM")))
            ' The same rule as for the master flags applies: each of the five columns maps to True
            ' only when its text is "1".
            If DBUtil.ToStr(dataReader.Item("DB_MEI_FLG")).Equals("1") Then
                publicExpenseService.SetDetails(True)
            Else
                publicExpenseService.SetDetails(False)
            End If
            If DBUtil.ToStr(dataReader.Item("DB_KIN_FLG")).Equals("1") Then
                publicExpenseService.SetUrgent(True)
            Else
                publicExpenseService.SetUrgent(False)
            End If
            If DBUtil.ToStr(dataReader.Item("DB_TOK_FLG")).Equals("1") Then
                publicExpenseService.SetSpecificMedical(True)
            Else
                publicExpenseService.SetSpecificMedical(False)
            End If
            If DBUtil.ToStr(dataReader.Item("DB_SKJ_FLG")).Equals("1") Then
                publicExpenseService.SetMeal(True)
            Else
                publicExpenseService.SetMeal(False)
            End If
            If DBUtil.ToStr(dataReader.Item("DB_TOKNYU_FLG")).Equals("1") Then
                publicExpenseService.SetSpecificEntrance(True)
            Else
                publicExpenseService.SetSpecificEntrance(False)
            End If

            Return publicExpenseService
        End Function

    End Class
End Namespace
