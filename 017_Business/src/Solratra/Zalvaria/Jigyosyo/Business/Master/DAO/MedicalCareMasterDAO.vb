' Maps records of table T1MST02 to and from MedicalCare objects through OLE DB commands, for
' inserting, updating, deleting, counting and searching them. Writes run on the connection of a
' caller-supplied transaction, and reads run on a caller-supplied connection, so committing,
' rolling back and closing stay with the caller. Each public method pairs a private Create...Sql
' builder with a parameter setter whose order of added parameters must match the SQL's positional
' placeholders, and reads go through AssembleMedicalCare. Every public method catches
' OleDbException, logs it with the SQL and the entity involved, and rethrows it wrapped in a
' DAOException carrying message DAO002.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
    ''' <summary>
    '''  医療費加算マスタDAOクラスです。
    ''' </summary>
    Public Class MedicalCareMasterDAO
        Implements IMedicalCareMasterDAO

#Region " SingletonパターンによるMedicalCareMasterDAOの実装 "
        ''' <summary>
        ''' The one shared instance, created when the type is first used; the class keeps no other
        ''' fields, so all callers can share it.
        ''' </summary>
        Private Shared singleton As New MedicalCareMasterDAO()

        ''' <summary>
        ''' Always returns the same instance; callers cannot build their own because the constructor
        ''' is private.
        ''' </summary>
        Public Shared Function GetInstance() As MedicalCareMasterDAO
            Return singleton
        End Function

        ''' <summary>
        ''' Private so GetInstance is the only way to reach an instance.
        ''' </summary>
        Private Sub New()
        End Sub
#End Region

#Region " IMedicalCareMasterDAOの実装 "
        ''' <summary>
        ''' 医療費加算マスタにレコードを新規登録します。
        ''' </summary>
        ''' <param name="tx">データベースアクセスに使用するトランザクション</param>
        ''' <param name="medicalCare">登録対象の医療費加算インスタンス</param>
        ''' <exception cref="DAOException">Oracleのエラーが発生した場合</exception>
        Public Sub InsertMedicalCare(ByRef tx As IDbTransaction, ByVal medicalCare As MedicalCare) Implements IMedicalCareMasterDAO.InsertMedicalCare
            ' Built outside the Try so the catch block can log the exact SQL text that failed.
            Dim sql As String = CreateInsertMedicalCareSql()

            '実行クエリに関する設定
            Try
                ' The command uses the transaction's own connection and is enlisted in that
                ' transaction, so the insert commits or rolls back with the caller's other work.
                Dim cmd As IDbCommand = tx.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Transaction = tx
                SetInsertParameters(cmd, medicalCare)
                cmd.ExecuteNonQuery()
            Catch ex As OleDb.OleDbException
                ' Logs the failing SQL and the entity, then converts the provider error into a
                ' DAOException with message DAO002; only OleDbException is converted here, and any
                ' other exception passes through unchanged.
                LogUtil.WriteLog(ex, sql, medicalCare)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 医療費加算マスタにレコードを新規登録します。
        ''' </summary>
        ''' <param name="tx">データベースアクセスに使用するトランザクション</param>
        ''' <param name="medicalCares">登録対象の医療費加算インスタンス</param>
        ''' <returns>登録件数</returns>
        ''' <exception cref="DAOException">Oracleのエラーが発生した場合</exception>
        Public Function InsertMedicalCares(ByRef tx As IDbTransaction, ByVal medicalCares As IList, ByVal loadResult As ServiceLoadResult) As Integer Implements IMedicalCareMasterDAO.InsertMedicalCares
            ' Declared outside the Try so the catch block can log the row that was being inserted
            ' when the error occurred; it stays Nothing if the failure comes before the first row.
            Dim medicalCare As MedicalCare = Nothing
            ' One SQL text and one command serve every row; only the parameter values change per
            ' row.
            Dim sql As String = CreateInsertMedicalCareSql()

            '実行クエリに関する設定
            Try
                Dim cmd As IDbCommand = tx.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Transaction = tx

                '各マスタレコードの登録実行
                Dim idx As Integer = 0
                ' An empty list skips the loop entirely, so nothing is executed and 0 is returned.
                While idx < medicalCares.Count
                    ' SetInsertParameters appends 23 parameters; without clearing, the second row
                    ' would carry 46 and bind the first row's values to the placeholders.
                    cmd.Parameters.Clear()
                    medicalCare = CType(medicalCares(idx), MedicalCare)
                    SetInsertParameters(cmd, medicalCare)
                    cmd.ExecuteNonQuery()
                    ' The counter is advanced after a successful execute, so it counts rows
                    ' actually inserted.
                    idx = idx + 1
                    ' Reports progress after each row: after the third row succeeds the imported
                    ' count is 3, and if the fourth then fails the caller still sees 3.
                    loadResult.SetImportedCount(idx)
                End While
                ' Equals medicalCares.Count here, since every row must succeed to reach this line.
                Return idx
            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, sql, medicalCare)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 医療費加算マスタのレコードを更新します。
        ''' </summary>
        ''' <param name="tx">データベースアクセスに使用するトランザクション</param>
        ''' <param name="medicalCare">更新対象の医療費加算インスタンス</param>
        ''' <exception cref="EntityNotFoundException">更新対象のレコードが存在しなかった場合</exception>
        ''' <exception cref="DAOException">Oracleのエラーが発生した場合</exception>
        Public Sub UpdateMedicalCare(ByRef tx As IDbTransaction, ByVal medicalCare As MedicalCare) Implements IMedicalCareMasterDAO.UpdateMedicalCare
            ' Updates by the key triple of service kind code, service item code and start date;
            ' the key columns themselves are never changed.
            Dim sql As String = CreateUpdateMedicalCareSql()

            Try
                Dim cmd As IDbCommand = tx.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Transaction = tx
                ' Only 11 columns are in the SET list; the support and care level flag columns
                ' (DB_HHSHGT_KBN through DB_HHSYKG5XX_KBN) written by insert are left as they are.
                SetUpdateParameters(cmd, medicalCare)

                ' ExecuteNonQuery returns the number of rows matched by the WHERE clause on the
                ' key.
                Dim updatedRowCount As Integer = cmd.ExecuteNonQuery()
                ' Zero rows means no record has this key, which is reported as
                ' EntityNotFoundException with message DAO003 rather than silently ignored.
                If updatedRowCount = 0 Then
                    Throw New EntityNotFoundException(ErrorMessageResource.GetInstance.GetMessage("DAO003"))
                End If
            Catch e As EntityNotFoundException
                LogUtil.WriteLog(e, medicalCare)
                Throw e
            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, sql, medicalCare)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 医療費加算マスタのレコードを削除します。
        ''' </summary>
        ''' <param name="tx">データベースアクセスに使用するトランザクション</param>
        ''' <param name="medicalCare">削除対象の医療費加算インスタンス</param>
        ''' <exception cref="DAOException">Oracleのエラーが発生した場合</exception>
        Public Sub DeleteMedicalCare(ByRef tx As IDbTransaction, ByVal medicalCare As MedicalCare) Implements IMedicalCareMasterDAO.DeleteMedicalCare
            ' Deletes by the key triple of service kind code, service item code and start date.
            Dim sql As String = CreateDeleteMedicalCareSql()

            Try
                Dim cmd As IDbCommand = tx.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Transaction = tx
                SetPrimaryKeyParameters(cmd, medicalCare)
                ' The affected row count is not checked, so deleting a key that does not exist
                ' completes without error.
                cmd.ExecuteNonQuery()
            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, sql, medicalCare)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 医療費加算マスタのレコードを全て削除します。
        ''' </summary>
        ''' <param name="tx">データベースアクセスに使用するトランザクション</param>
        ''' <returns>削除件数</returns>
        ''' <exception cref="DAOException">Oracleのエラーが発生した場合</exception>
        Public Function DeleteAllMedicalCares(ByRef tx As IDbTransaction) As Integer Implements IMedicalCareMasterDAO.DeleteAllMedicalCares
            ' No WHERE clause, so every record in the table is removed within the caller's
            ' transaction.
            Dim sql As String = "DELETE FROM T1MST02"

            Try
                Dim cmd As IDbCommand = tx.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Transaction = tx
                ' The number of rows removed is returned; an already empty table gives 0.
                Dim deleteCount As Integer = cmd.ExecuteNonQuery()
                Return deleteCount
            Catch ex As OleDb.OleDbException
                ' No single entity is involved, so Nothing is logged in its place.
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' データベースから、すべての医療費加算を検索し返します。戻り値は、
        ''' ArrayList型でTOクラス「MedicalCare」が返されます。
        ''' </summary>
        ''' <param name="con">データベースアクセスに使用するコネクション</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>検索された医療費加算リスト(該当レコードが無ければ空のIList)</returns>
        ''' <exception cref="DAOException">Oracleのエラーが発生した場合</exception>
        Public Function FindAllMedicalCares(ByRef con As IDbConnection, ByVal serviceKindCode As String) As IList Implements IMedicalCareMasterDAO.FindAllMedicalCares
            Dim medicalCare As New MedicalCare()
            medicalCare.SetServiceKindCode(serviceKindCode)

            Dim sql As String = CreateFindAllMedicalCaresSql()

            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                ' Binds the single service kind code placeholder of CreateFindAllMedicalCaresSql.
                SetMedicalCareParameters(cmd, serviceKindCode)

                Dim medicalCares As IList = New ArrayList()

                ' Rows arrive ordered by item code and then newest start date first, and each is
                ' turned into a MedicalCare in that order.
                Dim dataReader As IDataReader = cmd.ExecuteReader()
                Try
                    While dataReader.Read()
                        medicalCare = AssembleMedicalCare(dataReader)
                        medicalCares.Add(medicalCare)
                    End While
                Finally
                    ' In the Finally block so the reader is closed even if AssembleMedicalCare
                    ' throws part way through.
                    dataReader.Close()
                End Try

                ' Empty when no row has this service kind code; no exception is raised for that
                ' case.
                Return medicalCares
            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' データベースから、該当する医療費加算を検索し返します。戻り値は、
        ''' TOクラス「MedicalCare」が返されます。
        ''' </summary>
        ''' <param name="con">データベースアクセスに使用するコネクション</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="startDate">適用開始日</param>
        ''' <returns>該当する医療費加算インスタンス</returns>
        ''' <exception cref="EntityNotFoundException">該当レコードが存在しなかった場合</exception>
        ''' <exception cref="DAOException">Oracleのエラーが発生した場合</exception>
        Public Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As MedicalCare Implements IMedicalCareMasterDAO.FindByPrimaryKey
            ' The key is placed in a MedicalCare first because SetPrimaryKeyParameters reads it
            ' from one, and so the not-found log records which key was searched.
            Dim medicalCare As New MedicalCare()
            medicalCare.SetServiceKindCode(serviceKindCode)
            medicalCare.SetServiceItemCode(serviceItemCode)
            medicalCare.SetStartDate(startDate)

            Dim sql As String = CreateFindByPrimaryKeySql()

            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                SetPrimaryKeyParameters(cmd, medicalCare)

                ' SingleResult asks only for one result set; at most one row can match because the
                ' whole key is in the WHERE clause.
                Dim dataReader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                If dataReader.Read() Then
                    ' On success the key-only object is replaced by the fully populated one read
                    ' from the row.
                    medicalCare = AssembleMedicalCare(dataReader)
                    dataReader.Close()
                    Return medicalCare
                Else
                    dataReader.Close()

                    ' The reader is closed before throwing, and a missing key becomes
                    ' EntityNotFoundException with message DAO005.
                    Throw New EntityNotFoundException(ErrorMessageResource.GetInstance.GetMessage("DAO005"))
                End If
            Catch e As EntityNotFoundException
                ' Logs the searched key held in medicalCare, then rethrows so the caller can tell
                ' "not found" from a database error.
                LogUtil.WriteLog(e, medicalCare)
                Throw e
            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, sql, medicalCare)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' データベースから、該当する医療費加算の一覧を検索し返します。
        ''' 該当する医療費加算が存在しない場合は、要素数0のIListが返ります。
        ''' </summary>
        ''' <param name="con">データベースアクセスに使用するコネクション</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="yyyymm">適用年月</param>
        ''' <returns>該当する医療費加算リスト</returns>
        Public Function FindByMedicalCares(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal yyyymm As String) As IList Implements IMedicalCareMasterDAO.FindByMedicalCares
            ' Finds every record of one service kind whose validity period covers the first day of
            ' the given month.
            Dim sql As String = CreateFindMedicalCaresSql()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                ' The yyyymm value is expanded to the first day of that month in the parameter
                ' setter.
                SetMedicalCareParameters(cmd, serviceKindCode, yyyymm)
                Dim medicalCares As IList = New ArrayList()

                Dim dataReader As IDataReader = cmd.ExecuteReader()
                Try
                    While dataReader.Read()
                        Dim medicalCare As MedicalCare = AssembleMedicalCare(dataReader)
                        medicalCares.Add(medicalCare)
                    End While
                Finally
                    dataReader.Close()
                End Try
                ' Ordered by service item code; empty when nothing covers that month.
                Return medicalCares

            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' データベースから条件に該当する医療費加算を検索し返します。戻り値は、
        ''' TOクラス「MedicalCare」が返されます。
        ''' </summary>
        ''' <param name="con">データベースアクセスに使用するコネクション</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <returns>該当する医療費加算インスタンス</returns>
        ''' <exception cref="EntityNotFoundException">該当レコードが存在しなかった場合</exception>
        Public Function FindByMedicalCare(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal serviceMonth As String) As MedicalCare Implements IMedicalCareMasterDAO.FindByMedicalCare
            ' Only kind and item codes go into the search object; the month is passed separately
            ' because it is compared as a range, not as a key.
            Dim medicalCare As New MedicalCare()
            medicalCare.SetServiceKindCode(serviceKindCode)
            medicalCare.SetServiceItemCode(serviceItemCode)

            Dim sql As String = CreateFindMedicalCareSql()

            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                ' Uses the overload taking a MedicalCare and a month, which binds four
                ' placeholders in kind, item, start-limit, end-limit order.
                SetMedicalCareParameters(cmd, medicalCare, serviceMonth)

                Dim dataReader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                If dataReader.Read Then
                    ' Only the first row the reader returns is used; the SQL has no ORDER BY, so
                    ' if several periods cover the same day which one comes first is up to the
                    ' database.
                    medicalCare = AssembleMedicalCare(dataReader)
                    dataReader.Close()
                    Return medicalCare
                Else
                    dataReader.Close()
                    ' No period covering that month for this kind and item is reported as
                    ' EntityNotFoundException with message DAO005.
                    Throw New EntityNotFoundException(ErrorMessageResource.GetInstance.GetMessage("DAO005"))
                End If
            Catch ex1 As EntityNotFoundException
                LogUtil.WriteLog(ex1, medicalCare)
                Throw ex1
            Catch ex2 As OleDb.OleDbException
                LogUtil.WriteLog(ex2, sql, medicalCare)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex2)

            End Try

        End Function

        ''' <summary>
        ''' 医療費加算マスタのレコード件数を返します。
        ''' </summary>
        ''' <param name="con">データベースアクセスに使用するコネクション</param>
        ''' <returns>医療費加算マスタのレコード件数</returns>
        ''' <exception cref="DAOException">Oracleのエラーが発生した場合</exception>
        Public Function GetCount(ByRef con As IDbConnection) As Integer Implements IMedicalCareMasterDAO.GetCount
            ' Counts every record in the table with no filter.
            Dim sql As String = CreateGetCountSql()

            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                Dim count As Integer = 0
                Dim dataReader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                ' COUNT(*) always yields a row, but the count stays 0 if none is read.
                If dataReader.Read() Then
                    count = dataReader.GetInt32(0)
                End If
                dataReader.Close()
                Return count
            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function
#End Region

#Region " SQL生成メソッド群 "
        ''' <summary>
        ''' 医療費加算を登録するためのSQL文を生成します。
        ''' </summary>
        ''' <returns>生成されたSQL文</returns>
        Private Function CreateInsertMedicalCareSql() As String
            ' The column list has 23 entries and the VALUES clause 23 placeholders; adding a
            ' column needs a new placeholder here and a new parameter at the same position in
            ' SetInsertParameters.
            Dim sql As New StringBuilder()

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

            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 医療費加算を更新するためのSQL文を生成します。
        ''' </summary>
        ''' <returns>生成されたSQL文</returns>
        Private Function CreateUpdateMedicalCareSql() As String
            ' The SET values come first and the three key placeholders last, which is the order
            ' SetUpdateParameters must follow.
            Dim sql As New StringBuilder()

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
            sql.Append("WHERE DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 医療費加算を削除するためのSQL文を生成します。
        ''' </summary>
        ''' <returns>生成されたSQL文</returns>
        Private Function CreateDeleteMedicalCareSql() As String
            ' Shares its three key placeholders, in the same order, with CreateFindByPrimaryKeySql
            ' so SetPrimaryKeyParameters serves both.
            Dim sql As New StringBuilder()

            sql.Append("DELETE FROM T1MST02 ")
            sql.Append("WHERE ")
            sql.Append("DB_SVSSYU_COD = ? ")
            sql.Append("AND DB_SVSKMK_COD = ? ")
            sql.Append("AND DB_TKYSTA_YMD = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' すべての医療費加算を取得するためのSQL文を生成します。
        ''' </summary>
        ''' <returns>生成されたSQL文</returns>
        Private Function CreateFindAllMedicalCaresSql() As String
            ' DESC applies only to the start date, so within each item code the latest start date
            ' comes first while kind and item codes ascend.
            Dim sql As New StringBuilder()

            sql.Append("SELECT * FROM T1MST02 ")
            sql.Append("WHERE ")
            sql.Append("DB_SVSSYU_COD = ? ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 医療費加算を主キーをもとに検索するSQL文を生成します。
        ''' </summary>
        ''' <returns>生成されたSQL文</returns>
        Private Function CreateFindByPrimaryKeySql() As String
            ' The WHERE clause covers the full key, so the result is at most one row.
            Dim sql As New StringBuilder()

            sql.Append("SELECT * FROM T1MST02 ")
            sql.Append("WHERE DB_SVSSYU_COD = ? ")
            sql.Append("AND DB_SVSKMK_COD = ? ")
            sql.Append("AND DB_TKYSTA_YMD = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 医療費加算マスタの件数を取得するためのSQL文を生成します。
        ''' </summary>
        ''' <returns>生成されたSQL文</returns>
        Private Function CreateGetCountSql() As String
            ' Used only by GetCount, which reads column 0 of the single result row.
            Return "SELECT COUNT(*) FROM T1MST02"
        End Function

        ''' <summary>
        ''' 医療費加算を検索するSQL文を生成します。
        ''' </summary>
        ''' <returns>生成されたSQL文</returns>
        Private Function CreateFindMedicalCareSql() As String
            ' A record matches when its start date is on or before the bound value and its end
            ' date on or after it, that is when its period contains that day.
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T1MST02 ")
            sql.Append("WHERE DB_SVSSYU_COD = ? ")
            sql.Append("AND DB_SVSKMK_COD = ? ")
            sql.Append("AND DB_TKYSTA_YMD <= ? ")
            sql.Append("AND DB_TKYEND_YMD >= ? ")

            Return sql.ToString()
        End Function

        ''' <summary>
        '''  一覧取得用のSQL文を生成します。
        ''' </summary>
        ''' <returns>生成されたSQL文</returns>
        Private Function CreateFindMedicalCaresSql() As String
            ' The same period test as CreateFindMedicalCareSql, without the item code, so all
            ' items of the kind that are valid on that day are returned.
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T1MST02 ")
            sql.Append("WHERE DB_SVSSYU_COD = ? ")
            sql.Append("AND DB_TKYSTA_YMD <= ? ")
            sql.Append("AND DB_TKYEND_YMD >= ? ")
            sql.Append("ORDER BY DB_SVSSYU_COD,")
            sql.Append("         DB_SVSKMK_COD")
            Return sql.ToString()
        End Function
#End Region

#Region " パラメータ設定メソッド群 "
        ''' <summary>
        ''' CreateInsertMedicalCareSql()で生成されたSQL文のパラメータを設定します。
        ''' </summary>
        ''' <param name="command">設定対象となるコマンド</param>
        ''' <param name="medicalCare">パラメータとなるインスタンス</param>
        Private Sub SetInsertParameters(ByRef command As IDbCommand, ByVal medicalCare As MedicalCare)
            ' OLE DB binds ? placeholders by position, not by name, so these 23 Add calls must
            ' stay in exactly the order of the INSERT column list; the names serve only as labels.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", medicalCare.GetServiceKindCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", medicalCare.GetServiceItemCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", medicalCare.GetStartDate()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(medicalCare.GetEndDate())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SMENAM_KNJ", DBUtil.ToObj(medicalCare.GetServiceName())))
            ' Unitage and the limit count are passed as they are, while the optional text values
            ' go through DBUtil.ToObj.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", medicalCare.GetUnitage()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(medicalCare.GetUnitageType())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(medicalCare.GetCalcUnit())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(medicalCare.GetCombType())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KIGSMEKBN_COD", DBUtil.ToObj(medicalCare.GetMedicalCareKindCode())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KIGSMEKMK_COD", DBUtil.ToObj(medicalCare.GetMedicalCareItemCode())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(medicalCare.GetCalcPriod())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SGN_SUU", medicalCare.GetLimitCount()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(medicalCare.GetNonSupport())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(medicalCare.GetProgressSupport())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(medicalCare.GetNeedOfSupport1())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(medicalCare.GetNeedOfSupport2())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(medicalCare.GetNeedOfCare1())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(medicalCare.GetNeedOfCare2())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(medicalCare.GetNeedOfCare3())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(medicalCare.GetNeedOfCare4())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(medicalCare.GetNeedOfCare5())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKY_KBN", DBUtil.ToObj(medicalCare.GetRemarksCondition())))
        End Sub

        ''' <summary>
        ''' CreateUpdateMedicalCareSql()で生成されたSQL文のパラメータを設定します。
        ''' </summary>
        ''' <param name="command">設定対象となるコマンド</param>
        ''' <param name="medicalCare">パラメータとなるインスタンス</param>
        Private Sub SetUpdateParameters(ByRef command As IDbCommand, ByVal medicalCare As MedicalCare)
            ' Eleven SET values first, in the order of CreateUpdateMedicalCareSql, then the three
            ' key values for its WHERE clause; swapping any two would write one column's value
            ' into another.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(medicalCare.GetEndDate())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SMENAM_KNJ", DBUtil.ToObj(medicalCare.GetServiceName())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", medicalCare.GetUnitage()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(medicalCare.GetUnitageType())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(medicalCare.GetCalcUnit())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(medicalCare.GetCombType())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KIGSMEKBN_COD", DBUtil.ToObj(medicalCare.GetMedicalCareKindCode())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KIGSMEKMK_COD", DBUtil.ToObj(medicalCare.GetMedicalCareItemCode())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(medicalCare.GetCalcPriod())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SGN_SUU", medicalCare.GetLimitCount()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKY_KBN", DBUtil.ToObj(medicalCare.GetRemarksCondition())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", medicalCare.GetServiceKindCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", medicalCare.GetServiceItemCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", medicalCare.GetStartDate()))
        End Sub

        ''' <summary>
        ''' 医療費加算の主キーを条件にするSQL文のパラメータを設定します。
        ''' </summary>
        ''' <param name="command">設定対象となるコマンド</param>
        ''' <param name="medicalCare">パラメータとなるインスタンス</param>
        Private Sub SetPrimaryKeyParameters(ByRef command As IDbCommand, ByVal medicalCare As MedicalCare)
            ' Used by both DeleteMedicalCare and FindByPrimaryKey, whose SQL lists the key columns
            ' in this same order.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", medicalCare.GetServiceKindCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", medicalCare.GetServiceItemCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", medicalCare.GetStartDate()))
        End Sub

        ''' <summary>
        ''' 医療費加算の検索条件を設定します。
        ''' </summary>
        ''' <param name="command">設定対象となるコマンド</param>
        ''' <param name="medicalCare">検索条件となっているインスタンス</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        Private Sub SetMedicalCareParameters(ByRef command As IDbCommand, ByVal medicalCare As MedicalCare, ByVal serviceMonth As String)
            ' Binds the four placeholders of CreateFindMedicalCareSql in their positional order.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", medicalCare.GetServiceKindCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", medicalCare.GetServiceItemCode()))
            'サービス年月での一致データを検索したいがため月初でセットする
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", serviceMonth & "01"))
            'サービス年月での一致データを検索したいがため月初でセットする
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", serviceMonth & "01"))
        End Sub

        ''' <summary>
        ''' 条件を指定した医療費加算の一覧検索用パラメータを設定します
        ''' </summary>
        ''' <param name="command">設定対象となるコマンド</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="yyyymm">適用年月</param>
        Private Sub SetMedicalCareParameters(ByRef command As IDbCommand, ByVal serviceKindCode As String, ByVal yyyymm As String)
            ' Binds the three placeholders of CreateFindMedicalCaresSql; an overload chosen by its
            ' String, String signature.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            'サービス年月での一致データを検索したいがため月初でセットする
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymm & "01"))
            'サービス年月での一致データを検索したいがため月初でセットする
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymm & "01"))
        End Sub

        ''' <summary>
        ''' すべての医療費加算を取得する場合に使用するパラメータを設定します。
        ''' </summary>
        Private Sub SetMedicalCareParameters(ByRef command As IDbCommand, ByVal serviceKindCode As String)
            ' Binds the single placeholder of CreateFindAllMedicalCaresSql; the overload is chosen
            ' by its one String argument.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
        End Sub

        ''' <summary>
        ''' SQLの実行結果から、医療費加算オブジェクトを生成します。
        ''' </summary>
        ''' <param name="dataReader">SQL実行結果のデータソース</param>
        ''' <returns>生成された医療費加算オブジェクト</returns>
        Private Function AssembleMedicalCare(ByVal dataReader As IDataReader) As MedicalCare
            ' Reads columns by name, so it relies on the SELECT * queries returning every T1MST02
            ' column used here.
            Dim medicalCare As New MedicalCare()

            ' Every object read from the table is tagged as a medical care service; the key-only
            ' objects built for searches are not.
            medicalCare.SetServiceType(ServiceType.MEDICALCARE)
            medicalCare.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            medicalCare.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
            medicalCare.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            medicalCare.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            medicalCare.SetServiceName(DBUtil.ToStr(dataReader("DB_SMENAM_KNJ")))
            ' CInt is used here and for DB_SGN_SUU instead of DBUtil.ToStr, so both columns must
            ' hold a numeric value; a DBNull would raise an InvalidCastException, which is not an
            ' OleDbException and so would not be wrapped by the callers.
            medicalCare.SetUnitage(CInt(dataReader("DB_GSI_TNI")))
            medicalCare.SetUnitageType(DBUtil.ToStr(dataReader("DB_TNISKB_COD")))
            medicalCare.SetCalcUnit(DBUtil.ToStr(dataReader("DB_STETNI_COD")))
            medicalCare.SetCombType(DBUtil.ToStr(dataReader("DB_GSISKB_KBN")))
            medicalCare.SetMedicalCareKindCode(DBUtil.ToStr(dataReader("DB_KIGSMEKBN_COD")))
            medicalCare.SetMedicalCareItemCode(DBUtil.ToStr(dataReader("DB_KIGSMEKMK_COD")))
            medicalCare.SetCalcPriod(DBUtil.ToStr(dataReader("DB_SNT_SUU")))
            medicalCare.SetLimitCount(CInt(dataReader("DB_SGN_SUU")))
            medicalCare.SetNonSupport(DBUtil.ToStr(dataReader("DB_HHSHGT_KBN")))
            medicalCare.SetProgressSupport(DBUtil.ToStr(dataReader("DB_HHKEIYKG_KBN")))
            medicalCare.SetNeedOfSupport1(DBUtil.ToStr(dataReader("DB_HHSYSN1_KBN")))
            medicalCare.SetNeedOfSupport2(DBUtil.ToStr(dataReader("DB_HHSYSN2_KBN")))
            medicalCare.SetNeedOfCare1(DBUtil.ToStr(dataReader("DB_HHSYKG1XX_KBN")))
            medicalCare.SetNeedOfCare2(DBUtil.ToStr(dataReader("DB_HHSYKG2XX_KBN")))
            medicalCare.SetNeedOfCare3(DBUtil.ToStr(dataReader("DB_HHSYKG3XX_KBN")))
            medicalCare.SetNeedOfCare4(DBUtil.ToStr(dataReader("DB_HHSYKG4XX_KBN")))
            medicalCare.SetNeedOfCare5(DBUtil.ToStr(dataReader("DB_HHSYKG5XX_KBN")))
            medicalCare.SetRemarksCondition(DBUtil.ToStr(dataReader("DB_TKY_KBN")))
            Return medicalCare
        End Function
#End Region

    End Class
End Namespace
