' Reads and writes rows of table T1MST02 as MedicalCare objects through one shared instance
' returned by GetInstance. Write methods take the caller's IDbTransaction and run their command
' inside it, so commit or rollback is left to the caller; read methods take a plain IDbConnection.
' Each public method gets its SQL text from a Create...Sql helper, binds positional '?' values
' through a Set...Parameters helper in exactly the order the SQL lists them, and turns result rows
' into objects through AssembleMedicalCare. An OleDbException is logged with the SQL and the
' object in hand and rethrown as DAOException with message EKD002; a single-row lookup or an
' update that matches nothing raises EntityNotFoundException instead.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.Master.TO
Imports Util.Logger
Imports Util.Resource
Imports DAO

Namespace Business.Master.DAO
    ''' <summary>
    ''' 自立支援医療費マスタのTOを受け取り、ＤＢに対して自立支援医療費マスタの登録、更新、削除および取得を行うクラス<br></br>
    ''' (シングルトンクラス)
    ''' </summary>
    Public Class MedicalCareMasterDAO
        Implements IMedicalCareMasterDAO

        ''' <summary>唯一のInstance</summary>
        Private Shared singleton As MedicalCareMasterDAO = New MedicalCareMasterDAO

        ''' <summary>
        ''' 唯一のインスタンスを返す
        ''' </summary>
        ''' <returns>唯一のMedicalCareMasterDAO</returns>
        Public Shared Function GetInstance() As MedicalCareMasterDAO
            ' The instance is created once when the shared field is initialised and holds no
            ' per-call state, because every method builds its own command, so callers may share
            ' it.
            Return singleton
        End Function
        ''' <summary>
        ''' Private so that GetInstance is the only way to obtain the object.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 自立支援医療費マスタの新規登録を行う.<br></br>
        ''' <br></br>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="medicalCare">登録するデータ</param>
        ''' </summary>
        Public Sub InsertMedicalCare(ByRef tx As IDbTransaction, ByVal medicalCare As MedicalCare) Implements IMedicalCareMasterDAO.InsertMedicalCare
            ' The SQL is built before the Try so that the Catch can write the failing statement to
            ' the log.
            Dim sql As String = CreateInsertMedicalCareSql()
            Try

                ' The command comes from the transaction's own connection and is bound to the
                ' transaction, so the insert commits or rolls back together with the caller's
                ' other work.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                ' Adds the 23 values in the same order as the INSERT column list; the OLE DB
                ' provider binds '?' markers by position, so that order is what matters.
                SetInsertParameters(command, medicalCare)
                command.ExecuteNonQuery()

            Catch e As OleDbException
                ' Only OleDbException is caught here; any other exception from the command or from
                ' the transfer object passes to the caller unwrapped and unlogged.
                LogUtil.WriteLog(e, sql, medicalCare)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Sub

        ''' <summary>
        ''' 自立支援医療費マスタの新規登録を行う.<br></br>
        ''' <br></br>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="medicalCares">登録するデータの一覧</param>
        ''' <param name="loadResult">読込結果</param>
        ''' <returns>件数</returns>
        ''' </summary>
        Public Function InsertMedicalCares(ByRef tx As IDbTransaction, ByVal medicalCares As IList, loadResult As ServiceLoadResult) As Integer Implements IMedicalCareMasterDAO.InsertMedicalCares

            ' Kept outside the loop so that the Catch can log the row that was being inserted when
            ' the error happened; it stays Nothing if the list is empty.
            Dim medicalCare As MedicalCare = Nothing
            Dim sql As String = CreateInsertMedicalCareSql()

            Try

                ' One command is prepared once and reused for every row, and only its parameters
                ' are replaced between rows.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                Dim count As Integer = 0
                ' An empty list skips the loop, returns 0 and never calls SetImportedCount.
                While (count < medicalCares.Count)
                    ' SetInsertParameters only appends, so without clearing, the second row would
                    ' run with 46 parameters and the first row's values would be bound to the
                    ' markers.
                    command.Parameters.Clear()
                    ' DirectCast throws InvalidCastException for an element that is not a
                    ' MedicalCare; that exception is not caught below, so it leaves the method as
                    ' it is.
                    medicalCare = DirectCast(medicalCares(count), MedicalCare)
                    SetInsertParameters(command, medicalCare)
                    command.ExecuteNonQuery()
                    count = count + 1
                    ' Reported after each successful insert, so if the third of five rows fails,
                    ' loadResult holds 2 when the DAOException is thrown. Those two rows stay in
                    ' the caller's transaction until it commits or rolls back.
                    loadResult.SetImportedCount(count)
                End While
                ' Equal to medicalCares.Count when the loop completes, because any failure leaves
                ' the method through an exception first.
                InsertMedicalCares = count

            Catch e As OleDbException
                ' medicalCare here is the row whose ExecuteNonQuery failed, or the previous row's
                ' object if the failure came from building its parameters.
                LogUtil.WriteLog(e, sql, medicalCare)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' 自立支援医療費マスタの更新を行う.<br></br>
        ''' <br></br>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="medicalCare">更新するデータ</param>
        ''' </summary>
        Public Sub UpdateMedicalCare(ByRef tx As IDbTransaction, ByVal medicalCare As MedicalCare) Implements IMedicalCareMasterDAO.UpdateMedicalCare
            ' The UPDATE changes only non-key columns and finds its row through the three key
            ' columns.
            Dim sql As String = CreateUpdateMedicalCareSql()
            Try

                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                ' Binds the eleven SET values first and the three key values last, matching the
                ' marker order of CreateUpdateMedicalCareSql.
                SetUpdateParameters(command, medicalCare)

                ' ExecuteNonQuery returns the number of affected rows; 0 means no row has this
                ' service kind code, service item code and start date, which is reported as EKD003
                ' instead of a silent no-op.
                If command.ExecuteNonQuery() = 0 Then
                    Throw New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD003").GetMessage())
                End If

            Catch e As EntityNotFoundException
                ' Catches the not-found exception thrown just above and logs it with the object,
                ' without the SQL, before passing it on; it is not wrapped in DAOException.
                LogUtil.WriteLog(e, medicalCare)
                Throw e

            Catch e As OleDbException
                ' Database errors are wrapped with EKD002, so callers can tell them apart from the
                ' not-found case above.
                LogUtil.WriteLog(e, sql, medicalCare)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Sub

        ''' <summary>
        ''' 自立支援医療費マスタの削除を行う.<br></br>
        ''' <br></br>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="medicalCare">削除するデータ</param>
        ''' </summary>
        Public Sub DeleteMedicalCare(ByRef tx As IDbTransaction, ByVal medicalCare As MedicalCare) Implements IMedicalCareMasterDAO.DeleteMedicalCare
            ' Unlike UpdateMedicalCare, the affected-row count is not checked here, so deleting a
            ' key that does not exist finishes without an error.
            Dim sql As String = CreateDeleteMedicalCareSql()
            Try

                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                ' Only the three key values are bound, in the order of the DELETE's WHERE clause.
                SetPrimaryKeyParameters(command, medicalCare)
                command.ExecuteNonQuery()
            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, medicalCare)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Sub

        ''' <summary>
        ''' 自立支援医療費マスタの全てのデータを削除します.<br></br>
        ''' <br></br>
        ''' <param name="tx">トランザクション</param>
        ''' <returns>件数</returns>
        ''' </summary>
        Public Function DeleteAllMedicalCares(ByRef tx As IDbTransaction) As Integer Implements IMedicalCareMasterDAO.DeleteAllMedicalCares

            ' No WHERE clause: every row of the table is removed inside the caller's transaction,
            ' so a rollback restores them.
            Dim sql As String = "DELETE FROM T1MST02"
            Try

                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                ' The affected-row count from ExecuteNonQuery is the number of rows deleted; 0 for
                ' an empty table.
                DeleteAllMedicalCares = command.ExecuteNonQuery()

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' サービス指定の自立支援医療費マスタのデータを全て取得する.<br></br>
        ''' <br></br>
        ''' <param name="con">対象のコネクション</param>
        ''' <param name="serviceKindCode">取得したいサービス種類コード</param>
        ''' <returns>取得したデータ</returns>
        ''' </summary>
        Public Function FindAllMedicalCares(ByRef con As IDbConnection, ByVal serviceKindCode As String) As IList Implements IMedicalCareMasterDAO.FindAllMedicalCares

            ' This object is only a placeholder; the loop below replaces it with each row read.
            Dim medicalCare As MedicalCare = New MedicalCare()
            medicalCare.SetServiceKindCode(serviceKindCode)

            Dim sql As String = CreateFindAllMedicalCaresSql()
            Try

                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con

                ' The one-argument overload binds just the service kind code for the single marker
                ' of CreateFindAllMedicalCaresSql.
                SetMedicalCareParameters(command, serviceKindCode)

                Dim medicalCares As IList = New ArrayList

                ' Runs on the connection without a transaction, so it sees what that connection
                ' can see outside any open transaction of the caller.
                Dim reader As IDataReader = command.ExecuteReader()

                ' Rows arrive grouped by service item code, and within an item the newest start
                ' date comes first, following the ORDER BY of CreateFindAllMedicalCaresSql.
                While reader.Read()
                    medicalCare = AssembleMedicalCare(reader)
                    medicalCares.Add(medicalCare)
                End While
                reader.Close()
                ' No matching rows gives an empty list rather than an exception.
                FindAllMedicalCares = medicalCares

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' 主キーに一致する自立支援医療費マスタのデータを取得する.<br></br>
        ''' <br></br>
        ''' <param name="con">対象のコネクション</param>
        ''' <param name="serviceKindCode">取得したいサービス種類コード</param>
        ''' <param name="serviceItemCode">取得したいサービス項目コード</param>
        ''' <param name="startDate">取得したい適用開始年月日</param>
        ''' <returns>取得したデータ</returns>
        ''' </summary>
        Public Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As MedicalCare Implements IMedicalCareMasterDAO.FindByPrimaryKey

            ' Filled with the requested key before the query so that SetPrimaryKeyParameters can
            ' read it, and so that the log in either Catch shows the key searched for.
            Dim result As MedicalCare = New MedicalCare()
            result.SetServiceKindCode(serviceKindCode)
            result.SetServiceItemCode(serviceItemCode)
            result.SetStartDate(startDate)

            Dim sql As String = CreateFindByPrimaryKeySql()
            Try

                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' The same key binder is used by DeleteMedicalCare; the marker order of both
                ' statements is kind code, item code, start date.
                SetPrimaryKeyParameters(command, result)

                ' SingleResult tells the provider that only one result set is expected; the key
                ' match yields at most one row anyway.
                Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)

                ' When a row exists, the key-only object is replaced by a fully read one built
                ' from the row.
                If (reader.Read()) Then
                    result = AssembleMedicalCare(reader)
                    reader.Close()
                    Return result
                End If

                ' Reached only when Read returned False, i.e. nothing matched the key; the reader
                ' is closed before the not-found exception is raised.
                reader.Close()

                ' 該当する自立支援医療費マスタは登録されていない場合
                Throw New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD005").GetMessage())

            Catch e As EntityNotFoundException
                ' Logs the object that still holds only the searched key, then passes the
                ' exception on unchanged.
                LogUtil.WriteLog(e, result)
                Throw e

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, result)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' サービス種類と年月指定の自立支援医療費マスタのデータを取得する.<br></br>
        ''' <br></br>
        ''' <param name="con">対象のコネクション</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="yyyymm">取得したい年月（前月)</param>
        ''' <returns>取得したデータ</returns>
        ''' </summary>
        Public Function FindByMedicalCares(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal yyyymm As String) As IList Implements IMedicalCareMasterDAO.FindByMedicalCares

            ' Returns every item of one service kind whose validity period covers the first day of
            ' the given month, ordered by kind and item code.
            Dim sql As String = CreateFindMedicalCaresSql()
            Try

                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con

                ' The two-string overload turns yyyymm into yyyymm + "01" for both date markers,
                ' so a row matches when its start date is on or before that first day and its end
                ' date is on or after it.
                SetMedicalCareParameters(command, serviceKindCode, yyyymm)

                Dim medicalCare As MedicalCare
                Dim result As IList = New ArrayList

                ' Runs without a transaction on the plain connection.
                Dim reader As IDataReader = command.ExecuteReader()

                While reader.Read()
                    medicalCare = AssembleMedicalCare(reader)
                    result.Add(medicalCare)
                End While
                reader.Close()
                ' An empty list is returned when no item is valid on that day; no exception is
                ' raised.
                Return result

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function
        ''' <summary>
        ''' サービス種類、サービス項目、日付指定の自立支援医療費マスタのデータを取得する.<br></br>
        ''' <br></br>
        ''' <param name="con">対象のコネクション</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="serviceMonth">取得したいサービス年月</param>
        ''' <returns>取得したデータ</returns>
        ''' </summary>
        Public Function FindByMedicalCare(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal serviceMonth As String) As MedicalCare Implements IMedicalCareMasterDAO.FindByMedicalCare

            ' Only kind and item code are stored; the month is passed separately to the binder,
            ' which builds the day value used against both date columns.
            Dim result As MedicalCare = New MedicalCare()
            result.SetServiceKindCode(serviceKindCode)
            result.SetServiceItemCode(serviceItemCode)

            Dim sql As String = CreateFindMedicalCareSql()

            Try

                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' Binds kind code, item code, then serviceMonth + "01" twice, in the order of the
                ' markers in CreateFindMedicalCareSql.
                SetMedicalCareParameters(command, result, serviceMonth)

                ' The SQL has no ORDER BY, so if more than one period of the item covers the day,
                ' which row comes first is up to the database.
                Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)

                ' Only the first row read is used; any further matching rows are ignored.
                If reader.Read() Then
                    result = AssembleMedicalCare(reader)
                    reader.Close()
                    Return result
                End If

                reader.Close()

                ' 該当する自立支援医療費マスタは登録されていない場合
                Throw New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD005").GetMessage())

            Catch e As EntityNotFoundException
                LogUtil.WriteLog(e, result)
                Throw e

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, result)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' 自立支援医療費マスタデータの件数を取得する<br></br>
        ''' <br></br>
        ''' <param name="con">対象のコネクション</param>
        ''' <returns>件数</returns>
        ''' </summary>
        Public Function GetCount(ByRef con As IDbConnection) As Integer Implements IMedicalCareMasterDAO.GetCount

            ' Stays 0 if the reader returns no row.
            Dim result As Integer = 0

            Dim sql As String = CreateGetCountSql()
            Try

                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con

                Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                ' COUNT(*) without GROUP BY returns one row, so the first column holds the total,
                ' read here as a 32-bit integer.
                If reader.Read Then
                    result = reader.GetInt32(0)
                End If

                reader.Close()
                ' The reader is closed before returning; on an OleDbException the Catch below runs
                ' instead.
                Return result

            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' 自立支援医療費マスタの新規登録用SQL文字列を作成する.<br></br>
        ''' <br></br>
        ''' <returns>新規登録用SQL文字列</returns>
        ''' </summary>
        Private Function CreateInsertMedicalCareSql() As String
            ' SQL文字列を作成
            Dim sql As StringBuilder = New StringBuilder()

            ' The column order here fixes the order in which SetInsertParameters must add its
            ' values; adding a column needs a matching marker in VALUES and a matching parameter
            ' at the same position.
            sql.Append("INSERT INTO T1MST02 (")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_SVSKMK_COD, ")
            sql.Append("    DB_TKYSTA_YMD, ")
            sql.Append("    DB_TKYEND_YMD, ")
            sql.Append("    DB_SMENAM_KNJ, ")
            sql.Append("    DB_GSI_TNI, ")
            sql.Append("    DB_TNISKB_COD, ")
            sql.Append("    DB_STETNI_COD, ")
            sql.Append("    DB_GSISKB_KBN, ")
            sql.Append("    DB_KIGSMEKBN_COD, ")
            sql.Append("    DB_KIGSMEKMK_COD, ")
            sql.Append("    DB_SNT_SUU, ")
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
            sql.Append("    DB_TKY_KBN) ")
            ' One '?' per column above, bound by position, not by the parameter names.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 自立支援医療費マスタの更新用SQL文字列を作成する.<br></br>
        ''' <br></br>
        ''' <returns>更新用SQL文字列</returns>
        ''' </summary>
        Private Function CreateUpdateMedicalCareSql() As String
            ' SQL文字列を作成
            Dim sql As StringBuilder = New StringBuilder()

            ' Key columns and the nine support and care flag columns (HH...) are not in the SET
            ' list, so an update leaves them as they were inserted.
            sql.Append("UPDATE T1MST02 SET ")
            sql.Append("    DB_TKYEND_YMD = ?, ")
            sql.Append("    DB_SMENAM_KNJ = ?, ")
            sql.Append("    DB_GSI_TNI = ?, ")
            sql.Append("    DB_TNISKB_COD = ?, ")
            sql.Append("    DB_STETNI_COD = ?, ")
            sql.Append("    DB_GSISKB_KBN = ?, ")
            sql.Append("    DB_KIGSMEKBN_COD = ?, ")
            sql.Append("    DB_KIGSMEKMK_COD = ?, ")
            sql.Append("    DB_SNT_SUU = ?, ")
            sql.Append("    DB_SGN_SUU = ?, ")
            sql.Append("    DB_TKY_KBN = ? ")
            ' The three WHERE markers come after the eleven SET markers, which is why
            ' SetUpdateParameters adds the key values last.
            sql.Append("WHERE DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 自立支援医療費マスタの削除用SQL文字列を作成する.<br></br>
        ''' <br></br>
        ''' <returns>削除用SQL文字列</returns>
        ''' </summary>
        Private Function CreateDeleteMedicalCareSql() As String
            ' SQL文字列を作成
            Dim sql As StringBuilder = New StringBuilder()

            ' Matches exactly one row by the full key, or none.
            sql.Append("DELETE FROM T1MST02 ")
            sql.Append("WHERE ")
            sql.Append("DB_SVSSYU_COD = ? ")
            sql.Append("AND DB_SVSKMK_COD = ? ")
            sql.Append("AND DB_TKYSTA_YMD = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' サービス区分指定の自立支援医療費マスタ一覧を取得する用のSQL文字列を作成する.<br></br>
        ''' <br></br>
        ''' <returns>サービス区分指定の自立支援医療費マスタ一覧を取得する用のSQL文字列</returns>
        ''' </summary>
        Private Function CreateFindAllMedicalCaresSql() As String
            ' SQL文字列を作成
            Dim sql As StringBuilder = New StringBuilder()

            ' SELECT * is fine here because AssembleMedicalCare reads each column by name, not by
            ' position.
            sql.Append("SELECT * FROM T1MST02 ")
            sql.Append("WHERE ")
            sql.Append("DB_SVSSYU_COD = ? ")
            sql.Append("ORDER BY ")
            ' DESC applies only to DB_TKYSTA_YMD, so kind and item codes ascend while each item's
            ' start dates run from newest to oldest.
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 主キー指定の自立支援医療費マスタを取得する用のSQL文字列を作成する.<br></br>
        ''' <br></br>
        ''' <returns>主キー指定の自立支援医療費マスタを取得する用のSQL文字列</returns>
        ''' </summary>
        Private Function CreateFindByPrimaryKeySql() As String
            ' SQL文字列を作成
            Dim sql As StringBuilder = New StringBuilder()

            ' Used for a single-row lookup by the three key columns.
            sql.Append("SELECT * FROM T1MST02 ")
            sql.Append("WHERE DB_SVSSYU_COD = ? ")
            sql.Append("AND DB_SVSKMK_COD = ? ")
            sql.Append("AND DB_TKYSTA_YMD = ?")

            Return sql.ToString()
        End Function


        ''' <summary>
        ''' 自立支援医療費マスタデータの件数を取得する用のSQL文字列を作成する.<br></br>
        ''' <br></br>
        ''' <returns>自立支援医療費マスタデータの件数を取得する用のSQL文字列</returns>
        ''' </summary>
        Private Function CreateGetCountSql() As String
            ' SQL文字列を作成
            Return "SELECT COUNT(*) FROM T1MST02"
        End Function

        ''' <summary>
        ''' サービス、年月指定の自立支援医療費マスタを取得する用のSQL文字列を作成する.<br></br>
        ''' <br></br>
        ''' <returns>サービス、年月指定の自立支援医療費マスタを取得する用のSQL文字列</returns>
        ''' </summary>
        Private Function CreateFindMedicalCareSql() As String
            ' SQL文字列を作成
            Dim sql As StringBuilder = New StringBuilder()

            ' Finds the row of one kind and item code whose period contains a given day; both date
            ' markers receive the same value.
            sql.Append("SELECT * FROM T1MST02 ")
            sql.Append("WHERE DB_SVSSYU_COD = ? ")
            sql.Append("AND DB_SVSKMK_COD = ? ")
            ' The bounds are inclusive on both sides, so a period starting or ending on the
            ' searched day still matches.
            sql.Append("AND DB_TKYSTA_YMD <= ? ")
            sql.Append("AND DB_TKYEND_YMD >= ? ")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' サービス、年月指定の自立支援医療費マスタを取得する用のSQL文字列を作成する.<br></br>
        ''' <br></br>
        ''' <returns>サービス、年月指定の自立支援医療費マスタを取得する用のSQL文字列</returns>
        ''' </summary>
        Private Function CreateFindMedicalCaresSql() As String
            ' SQL文字列を作成
            Dim sql As StringBuilder = New StringBuilder()

            ' Same date filter as CreateFindMedicalCareSql, but without the item code, so it
            ' returns every item of the kind valid on that day.
            sql.Append("SELECT * FROM T1MST02 ")
            sql.Append("WHERE DB_SVSSYU_COD = ? ")
            sql.Append("AND DB_TKYSTA_YMD <= ? ")
            sql.Append("AND DB_TKYEND_YMD >= ? ")
            ' Sorted by kind and item code only; for an item with several periods covering the
            ' day, their relative order is up to the database.
            sql.Append("ORDER BY DB_SVSSYU_COD,")
            sql.Append("         DB_SVSKMK_COD")
            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 自立支援医療費マスタの新規登録に必要なパラメータ設定を行う.<br></br>
        ''' <br></br>
        ''' <param name="command">SQLコマンド</param>
        ''' <param name="medicalCare">登録するデータを持つTO</param>
        ''' </summary>
        Private Sub SetInsertParameters(ByRef command As IDbCommand, ByVal medicalCare As MedicalCare)

            ' The order of these 23 Add calls must stay identical to the INSERT column list, since
            ' OLE DB matches the '?' markers by position; the names given here do not drive the
            ' binding.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", medicalCare.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", medicalCare.GetServiceItemCode()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", medicalCare.GetStartDate()))
            ' Optional values go through DBUtil.ToObj before binding, while the three key values,
            ' the unit count and the limit count are bound as returned by their getters.
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(medicalCare.GetEndDate())))
            command.Parameters.Add(New OleDbParameter("DB_SMENAM_KNJ", DBUtil.ToObj(medicalCare.GetServiceName())))
            ' GetUnitage and GetLimitCount are bound as returned by the getters, matching
            ' AssembleMedicalCare, which also reads these two columns without DBUtil.ToStr.
            command.Parameters.Add(New OleDbParameter("DB_GSI_TNI", medicalCare.GetUnitage()))
            command.Parameters.Add(New OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(medicalCare.GetUnitageType())))
            command.Parameters.Add(New OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(medicalCare.GetCalcUnit())))
            command.Parameters.Add(New OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(medicalCare.GetCombType())))
            command.Parameters.Add(New OleDbParameter("DB_KIGSMEKBN_COD", DBUtil.ToObj(medicalCare.GetMedicalCareKindCode())))
            command.Parameters.Add(New OleDbParameter("DB_KIGSMEKMK_COD", DBUtil.ToObj(medicalCare.GetMedicalCareItemCode())))
            command.Parameters.Add(New OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(medicalCare.GetCalcPriod())))
            command.Parameters.Add(New OleDbParameter("DB_SGN_SUU", medicalCare.GetLimitCount()))
            command.Parameters.Add(New OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(medicalCare.GetNonSupport())))
            command.Parameters.Add(New OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(medicalCare.GetProgressSupport())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(medicalCare.GetNeedOfSupport1())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(medicalCare.GetNeedOfSupport2())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(medicalCare.GetNeedOfCare1())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(medicalCare.GetNeedOfCare2())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(medicalCare.GetNeedOfCare3())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(medicalCare.GetNeedOfCare4())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(medicalCare.GetNeedOfCare5())))
            command.Parameters.Add(New OleDbParameter("DB_TKY_KBN", DBUtil.ToObj(medicalCare.GetRemarksCondition())))

        End Sub

        ''' <summary>
        ''' 自立支援医療費マスタの更新に必要なパラメータ設定を行う.<br></br>
        ''' <br></br>
        ''' <param name="command">SQLコマンド</param>
        ''' <param name="medicalCare">更新するデータを持つTO</param>
        ''' </summary>
        Private Sub SetUpdateParameters(ByRef command As IDbCommand, ByVal medicalCare As MedicalCare)

            ' Covers only the eleven SET columns in their SQL order; the support and care flags
            ' set at insert time are not part of this list.
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(medicalCare.GetEndDate())))
            command.Parameters.Add(New OleDbParameter("DB_SMENAM_KNJ", DBUtil.ToObj(medicalCare.GetServiceName())))
            command.Parameters.Add(New OleDbParameter("DB_GSI_TNI", medicalCare.GetUnitage()))
            command.Parameters.Add(New OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(medicalCare.GetUnitageType())))
            command.Parameters.Add(New OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(medicalCare.GetCalcUnit())))
            command.Parameters.Add(New OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(medicalCare.GetCombType())))
            command.Parameters.Add(New OleDbParameter("DB_KIGSMEKBN_COD", DBUtil.ToObj(medicalCare.GetMedicalCareKindCode())))
            command.Parameters.Add(New OleDbParameter("DB_KIGSMEKMK_COD", DBUtil.ToObj(medicalCare.GetMedicalCareItemCode())))
            command.Parameters.Add(New OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(medicalCare.GetCalcPriod())))
            command.Parameters.Add(New OleDbParameter("DB_SGN_SUU", medicalCare.GetLimitCount()))
            command.Parameters.Add(New OleDbParameter("DB_TKY_KBN", DBUtil.ToObj(medicalCare.GetRemarksCondition())))
            ' The key values come last because the UPDATE's WHERE clause follows its SET list.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", medicalCare.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", medicalCare.GetServiceItemCode()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", medicalCare.GetStartDate()))

        End Sub

        ''' <summary>
        ''' 自立支援医療費マスタの削除に必要なパラメータ設定を行う.<br></br>
        ''' <br></br>
        ''' <param name="command">SQLコマンド</param>
        ''' <param name="medicalCare">削除するデータの主キーを持つTO</param>
        ''' </summary>
        Private Sub SetPrimaryKeyParameters(ByRef command As IDbCommand, ByVal medicalCare As MedicalCare)

            ' Shared by DeleteMedicalCare and FindByPrimaryKey, whose WHERE clauses both list kind
            ' code, item code, start date in this order.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", medicalCare.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", medicalCare.GetServiceItemCode()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", medicalCare.GetStartDate()))

        End Sub

        ''' <summary>
        ''' 自立支援医療費マスタデータを取得に必要なパラメータ設定を行う.<br></br>
        ''' <br></br>
        ''' <param name="command">SQLコマンド</param>
        ''' <param name="medicalCare">サービス種類、サービス項目コードが設定されている</param>
        ''' <param name="serviceMonth">サービス年月</param>
        ''' </summary>
        Private Sub SetMedicalCareParameters(ByRef command As IDbCommand, ByVal medicalCare As MedicalCare, ByVal serviceMonth As String)
            ' Chosen over the other overloads when the second argument is a MedicalCare; only its
            ' kind and item codes are read.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", medicalCare.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", medicalCare.GetServiceItemCode()))
            ' Appending "01" turns a year-month into the first day of that month; the same value
            ' is bound as both the lower and the upper bound of the period check.
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", serviceMonth & "01"))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", serviceMonth & "01"))
        End Sub

        ''' <summary>
        ''' サービス、年月指定の自立支援医療費マスタデータを取得するのに必要なパラメータ設定を行う.<br></br>
        ''' <br></br>
        ''' <param name="command">SQLコマンド</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="yyyymm">年月（前月)</param>
        ''' </summary>
        Private Sub SetMedicalCareParameters(ByRef command As IDbCommand, ByVal serviceKindCode As String, ByVal yyyymm As String)
            ' Two-string overload used by FindByMedicalCares; its three values match the kind,
            ' start-date and end-date markers of CreateFindMedicalCaresSql.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            ' As in the MedicalCare overload, yyyymm + "01" is the day that must fall within the
            ' row's start and end dates, and both markers get that day.
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", yyyymm & "01"))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", yyyymm & "01"))
        End Sub

        ''' <summary>
        ''' サービス区分指定の自立支援医療費マスタデータを複数取得するために必要なパラメータ設定を行う.<br></br>
        ''' <br></br>
        ''' <param name="command">SQLコマンド</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' </summary>
        Private Sub SetMedicalCareParameters(ByRef command As IDbCommand, ByVal serviceKindCode As String)
            ' One-string overload for CreateFindAllMedicalCaresSql, whose only marker is the
            ' service kind code.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
        End Sub

        ''' <summary>
        ''' データリーダーよりデータを読み込み,自立支援医療費マスタTOにデータを設定する.<br></br>
        ''' <br></br>
        ''' <param name="dataReader">データを読み込んでいるデータリーダー</param>
        ''' <returns>設定済みTO</returns>
        ''' </summary>
        Private Function AssembleMedicalCare(ByVal dataReader As IDataReader) As MedicalCare

            ' Builds a new object from the reader's current row, so the caller must have called
            ' Read and got True first.
            Dim medicalCare As MedicalCare = New MedicalCare
            ' Every object read from this table is tagged with ServiceType.BIHOU, whatever its row
            ' holds.
            medicalCare.SetServiceType(ServiceType.BIHOU)

            ' サービス種類コード
            medicalCare.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            ' サービス項目コード
            medicalCare.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
            ' 適用開始年月日
            medicalCare.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            ' 適用終了年月日
            medicalCare.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            ' 正式名称
            medicalCare.SetServiceName(DBUtil.ToStr(dataReader("DB_SMENAM_KNJ")))
            ' 単位数
            medicalCare.SetUnitage(dataReader("DB_GSI_TNI"))
            ' 単位数種別
            medicalCare.SetUnitageType(DBUtil.ToStr(dataReader("DB_TNISKB_COD")))
            ' 計算単位
            medicalCare.SetCalcUnit(DBUtil.ToStr(dataReader("DB_STETNI_COD")))
            ' 組合せ選択
            medicalCare.SetCombType(DBUtil.ToStr(dataReader("DB_GSISKB_KBN")))
            ' 自立支援医療費区分
            medicalCare.SetMedicalCareKindCode(DBUtil.ToStr(dataReader("DB_KIGSMEKBN_COD")))
            ' 自立支援医療費項目コード
            medicalCare.SetMedicalCareItemCode(DBUtil.ToStr(dataReader("DB_KIGSMEKMK_COD")))
            ' 算定期間
            medicalCare.SetCalcPriod(DBUtil.ToStr(dataReader("DB_SNT_SUU")))
            ' 上限数
            medicalCare.SetLimitCount(dataReader("DB_SGN_SUU"))
            ' 非支援区分
            medicalCare.SetNonSupport(DBUtil.ToStr(dataReader("DB_HHSHGT_KBN")))
            ' 経過支援区分
            medicalCare.SetProgressSupport(DBUtil.ToStr(dataReader("DB_HHKEIYKG_KBN")))
            ' 要支援１
            medicalCare.SetNeedOfSupport1(DBUtil.ToStr(dataReader("DB_HHSYSN1_KBN")))
            ' 要支援２
            medicalCare.SetNeedOfSupport2(DBUtil.ToStr(dataReader("DB_HHSYSN2_KBN")))
            ' 要介護１
            medicalCare.SetNeedOfCare1(DBUtil.ToStr(dataReader("DB_HHSYKG1XX_KBN")))
            ' 要介護２ 
            medicalCare.SetNeedOfCare2(DBUtil.ToStr(dataReader("DB_HHSYKG2XX_KBN")))
            ' 要介護３ 
            medicalCare.SetNeedOfCare3(DBUtil.ToStr(dataReader("DB_HHSYKG3XX_KBN")))
            ' 要介護４  
            medicalCare.SetNeedOfCare4(DBUtil.ToStr(dataReader("DB_HHSYKG4XX_KBN")))
            ' 要介護５
            medicalCare.SetNeedOfCare5(DBUtil.ToStr(dataReader("DB_HHSYKG5XX_KBN")))
            ' 摘要
            medicalCare.SetRemarksCondition(DBUtil.ToStr(dataReader("DB_TKY_KBN")))

            ' Columns are looked up by name, so the order in which SELECT * returns them does not
            ' matter, but each named column must exist in the result.
            Return medicalCare

        End Function

    End Class
End Namespace
