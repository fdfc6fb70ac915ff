' Writes and reads, through OLE DB, the disability-addition cost records for imprisoned persons
' that go into invoice data. Each record is one total row in T3SKJ01 plus any number of detail
' rows in T3SKJ02. Both tables use the same six key values taken from BasicInfo, and every
' statement binds them in the order of its "?" placeholders, because OLE DB text commands match
' parameters by position, not by name. Writes run on the caller's transaction and leave commit or
' rollback to the caller, while reads run on a bare connection. Provider errors are logged with
' the SQL and rethrown as DAOException.
Imports System.Text

Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO

    ''' <summary>
    ''' 国保連請求データ作成用の被収容者に対する障害者加算費Daoクラス
    ''' </summary>
    Public Class SpecificImprisonedPersonInvoiceDAO
        Implements ISpecificImprisonedPersonInvoiceDAO

        ''' <summary>
        ''' The one shared instance, created when the class is first used; the class keeps no fields
        ''' that calls change, so one instance serves every caller.
        ''' </summary>
        Private Shared singleton As SpecificImprisonedPersonInvoiceDAO = New SpecificImprisonedPersonInvoiceDAO

        ''' <summary>
        ''' Returns the shared instance; the private constructor below makes this the only way to
        ''' obtain one.
        ''' </summary>
        Public Shared Function GetInstance() As SpecificImprisonedPersonInvoiceDAO
            Return SpecificImprisonedPersonInvoiceDAO.singleton
        End Function

        ''' <summary>
        ''' Private so that no other code can create a second instance.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 被収容者に対する障害者加算費を挿入します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="imprisonedPerson">被収容者</param>
        ''' <param name="basic">基本情報</param>
        Public Sub InsertImprisonedPersonInvoice(ByRef tx As IDbTransaction _
                              , ByVal imprisonedPerson As ISpecificImprisonedPersonInvoice _
                              , ByVal basic As BasicInfo) _
                                Implements ISpecificImprisonedPersonInvoiceDAO.InsertImprisonedPersonInvoice

            ' Delete and insert share tx, so if the insert fails the caller can roll back and the
            ' deleted rows return. Calling this twice with the same key leaves one total row and
            ' the second call's details instead of raising a duplicate-key error.
            Try
                '重複のエラーを防ぐために、一旦被収容者に対する障害者加算費を削除してから、挿入する。
                DeleteImprisonedPersonInvoice(tx, basic)
                ' Runs only after both deletes have succeeded; a DAOException from the delete
                ' propagates to the caller and the insert is skipped.
                InsertOnlyImprisonedPersonInvoice(tx, imprisonedPerson, basic)

            Catch ex As DAOException
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' 被収容者に対する障害者加算費を挿入します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="imprisonedPerson">被収容者</param>
        ''' <param name="basic">基本情報</param>
        Public Sub InsertOnlyImprisonedPersonInvoice(ByRef tx As IDbTransaction _
                              , ByVal imprisonedPerson As ISpecificImprisonedPersonInvoice _
                              , ByVal basic As BasicInfo) _
                                Implements ISpecificImprisonedPersonInvoiceDAO.InsertOnlyImprisonedPersonInvoice

            ' One command object carries both statements: the total-row INSERT first, then the
            ' detail INSERT repeated for each detail. With three details this method issues four
            ' statements, and the public insert with its two deletes issues six.
            Dim sql As String = CreateInsertImprisonedPersonSql()
            ' Tracks the statement currently running so that a failure logs the SQL that actually
            ' failed; it holds the total-row INSERT until the switch below.
            Dim logSql As String = sql

            Try
                ' Using disposes the command even when a statement throws; the transaction itself
                ' stays open for the caller.
                Using command As IDbCommand = tx.Connection.CreateCommand
                command.CommandText = sql
                ' OLE DB requires a command to be enlisted in the pending transaction of its
                ' connection before it can execute, so this assignment cannot be dropped.
                command.Transaction = tx

                '被収容者を登録する。
                SetInsertImprisonedPersonParameters(command, imprisonedPerson.GetImprisonedPerson, basic)
                ' Inserts the total row before any detail row. If the key already exists in
                ' T3SKJ01 (for example when this method is called without the delete), this fails
                ' and no details are written.
                command.ExecuteNonQuery()

                '障害者加算費を登録する。
                Dim detailSql As String = CreateInsertImprisonedPersonDetailSql()
                ' Reusing the command keeps its Transaction setting; only the text changes here,
                ' and the parameters are rebuilt for each detail below.
                command.CommandText = detailSql
                ' From here on a failure logs the detail INSERT text instead of the total-row one.
                logSql = detailSql

                ' An empty list runs the loop zero times and leaves just the total row; details
                ' are written in list order.
                Dim details As IList = imprisonedPerson.GetImprisonedPersonDetailList

                For i As Integer = 0 To details.Count - 1
                    ' Each element must be a SpecificImprisonedPersonDetail. Any other type raises
                    ' InvalidCastException, which the OleDbException handler below does not catch,
                    ' so it reaches the caller unlogged and unwrapped. Rows already executed
                    ' remain in the transaction until the caller rolls back.
                    SetInsertImprisonedPersonDetailParameters(command, CType(details(i), SpecificImprisonedPersonDetail), basic)
                    command.ExecuteNonQuery()
                Next
                End Using

            Catch e As System.Data.OleDb.OleDbException
                ' Only OleDbException is handled here; the log receives the statement in logSql
                ' and the key information in basic.
                LogUtil.WriteLog(e, logSql, basic)
                ' Wraps the provider error under message key DAO002 and keeps it as the inner
                ' exception.
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try
        End Sub

        ''' <summary>
        ''' 被収容者に対する障害者加算費を削除します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="basic">基本情報</param>
        Public Sub DeleteImprisonedPersonInvoice(ByRef tx As IDbTransaction _
                                    , ByVal basic As BasicInfo) _
                                        Implements ISpecificImprisonedPersonInvoiceDAO.DeleteImprisonedPersonInvoice

            ' Both DELETE texts are built up front. The total row is removed first and the detail
            ' rows second, each filtered by the same six key values. Finding no matching rows is
            ' not an error, since the affected-row counts are never checked.
            Dim sql As String = CreateDeleteImprisonedPersonSql()
            Dim detailSql As String = CreateDeleteImprisonedPersonDetailSql()

            Try
                Using command As IDbCommand = tx.Connection.CreateCommand
                command.CommandText = sql
                ' Enlists the command in the caller's transaction, as in the insert.
                command.Transaction = tx

                '被収容者を削除する。
                SetDeleteImprisonedPersonParameters(command, basic)
                ' Removes the total row for the key, if there is one.
                command.ExecuteNonQuery()

                '障害者加算費を削除する。
                command.CommandText = detailSql
                ' The parameters must be set again: the helper clears the collection and re-adds
                ' the same six values, so the list stays exactly six long for the detail DELETE's
                ' six placeholders.
                SetDeleteImprisonedPersonParameters(command, basic)
                command.ExecuteNonQuery()
                End Using

            Catch e As System.Data.OleDb.OleDbException
                ' The log always receives the total-row DELETE text, including when the second
                ' statement is the one that throws.
                LogUtil.WriteLog(e, sql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try
        End Sub

        ''' <summary>
        ''' 被収容者に対する障害者加算費を照会します。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns>被収容者</returns>
        Public Function FindImprisonedPersonInvoice(ByRef con As IDbConnection _
                                  , ByVal basic As BasicInfo) _
                                    As SpecificImprisonedPerson _
                                        Implements ISpecificImprisonedPersonInvoiceDAO.FindImprisonedPersonInvoice

            ' Reads the total row for the key on the given connection, outside any transaction;
            ' the result is Nothing when no row matches.
            Dim sql As String = CreateFindImprisonedPersonSql()

            Try
                Dim command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                command.Connection = con
                ' Binds the six key values in WHERE order, using the same helper as the detail
                ' query.
                SetFindImprisonedPersonParameters(command, basic)

                Dim dataReader As IDataReader
                Dim imprisonedPerson As SpecificImprisonedPerson = Nothing

                ' The Using block below closes the reader when it ends.
                dataReader = command.ExecuteReader()
                Using dataReader
                ' Only the first row is assembled, because Exit While stops after it, so any
                ' further rows sharing the key are ignored. With zero rows the body never runs and
                ' imprisonedPerson stays Nothing.
                While dataReader.Read()
                    imprisonedPerson = AssembleImprisonedPersonInfo(dataReader)
                    Exit While
                End While
                dataReader.Close()
                End Using
                command.Dispose()
                ' Callers must check for Nothing before using the result.
                Return imprisonedPerson

            Catch e As System.Data.OleDb.OleDbException
                ' Passes Nothing as the basic information, so the log for a failed read has the
                ' SQL but no key values.
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 被収容者に対する障害者加算費の明細情報を照会します。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns>被収容者リスト</returns>
        Public Function FindImprisonedPersonDetailInvoice(ByRef con As IDbConnection _
                                               , ByVal basic As BasicInfo) _
                                                       As IList _
                                       Implements ISpecificImprisonedPersonInvoiceDAO.FindImprisonedPersonDetailInvoice

            ' Reads every detail row for the key into a list. Unlike the total-row lookup, a
            ' missing key gives an empty list rather than Nothing.
            Dim sql As String = CreateFindImprisonedPersonDetailSql()

            Try
                Dim command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                command.Connection = con
                ' Uses the same six key parameters as the total-row query, since both WHERE
                ' clauses list the keys in the same order.
                SetFindImprisonedPersonParameters(command, basic)

                Dim dataReader As IDataReader
                ' Starts empty so that zero matching rows return an empty ArrayList.
                Dim details As IList = New ArrayList

                dataReader = command.ExecuteReader()
                Using dataReader
                ' The query has no ORDER BY, so list order is whatever order the database returns,
                ' which is not necessarily record sequence order.
                While dataReader.Read()
                    Dim detail As SpecificImprisonedPersonDetail = AssembleImprisonedPersonDetailInfo(dataReader)
                    details.Add(detail)
                End While

                dataReader.Close()
                End Using
                command.Dispose()

                ' Each element is a SpecificImprisonedPersonDetail holding only the assembled
                ' non-key columns.
                Return details

            Catch e As System.Data.OleDb.OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 障害者加算費-保険情報(T3SKJ02)を挿入するSQL文を作成する。
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateInsertImprisonedPersonDetailSql() As String
            ' Builds the detail INSERT with 22 columns and 22 placeholders, the first six being
            ' the key. The column order must match the order of Add calls in
            ' SetInsertImprisonedPersonDetailParameters, or values land in the wrong columns.
            Dim sql As StringBuilder = New StringBuilder

            sql.Append("INSERT INTO T3SKJ02 (")
            sql.Append("    DB_JGS_BAN, ")
            sql.Append("    DB_SVSTKY_YMM, ")
            sql.Append("    DB_SKYYMMJUN_BAN, ")
            sql.Append("    DB_YSK_BAN, ")
            sql.Append("    DB_HHS_BAN, ")
            sql.Append("    DB_PWI_BAN, ")
            sql.Append("    DB_RECJUN_BAN, ")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_SVSKMK_COD, ")
            sql.Append("    DB_RECSYB_COD, ")
            sql.Append("    DB_HIY_TNK, ")
            sql.Append("    DB_FTNLMT_GAK, ")
            sql.Append("    DB_DAY_SUU, ")
            sql.Append("    DB_KH1DAY_SUU, ")
            sql.Append("    DB_KH2DAY_SUU, ")
            sql.Append("    DB_KH3DAY_SUU, ")
            sql.Append("    DB_HIY_GAK, ")
            sql.Append("    DB_HKNSKY_GAK, ")
            sql.Append("    DB_KH1FTN_GAK, ")
            sql.Append("    DB_KH2FTN_GAK, ")
            sql.Append("    DB_KH3FTN_GAK, ")
            sql.Append("    DB_RIYFTN_GAK ) ")
            ' The count of "?" must equal the column count. Adding a column means adding a
            ' placeholder here and a parameter at the same position in the setter.
            sql.Append("VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 障害者加算費-保険情報(T3SKJ02)を削除するSQL文を作成する。
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateDeleteImprisonedPersonDetailSql() As String
            Dim sql As StringBuilder = New StringBuilder

            ' Deletes every detail row for the key, whatever their record sequence numbers.
            sql.Append("DELETE FROM T3SKJ02 ")
            sql.Append("WHERE ")
            ' The key columns appear in the order SetDeleteImprisonedPersonParameters adds them.
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 障害者加算費-保険情報(T3SKJ02)を検索するSQL文を作成する。
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateFindImprisonedPersonDetailSql() As String
            Dim sql As StringBuilder = New StringBuilder

            ' Selects all sixteen non-key columns of T3SKJ02. AssembleImprisonedPersonDetailInfo
            ' reads every one of them by name except DB_RECSYB_COD, so renaming a column here
            ' breaks that method.
            sql.Append("SELECT ")
            sql.Append("    DB_RECJUN_BAN, ")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_SVSKMK_COD, ")
            sql.Append("    DB_RECSYB_COD, ")
            sql.Append("    DB_HIY_TNK, ")
            sql.Append("    DB_FTNLMT_GAK, ")
            sql.Append("    DB_DAY_SUU, ")
            sql.Append("    DB_KH1DAY_SUU, ")
            sql.Append("    DB_KH2DAY_SUU, ")
            sql.Append("    DB_KH3DAY_SUU, ")
            sql.Append("    DB_HIY_GAK, ")
            sql.Append("    DB_HKNSKY_GAK, ")
            sql.Append("    DB_KH1FTN_GAK, ")
            sql.Append("    DB_KH2FTN_GAK, ")
            sql.Append("    DB_KH3FTN_GAK, ")
            sql.Append("    DB_RIYFTN_GAK ")
            sql.Append("FROM T3SKJ02 ")
            sql.Append("WHERE ")
            ' The key order matches SetFindImprisonedPersonParameters.
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 障害者加算費-合計(T3SKJ01)を挿入するSQL文を作成する。
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateInsertImprisonedPersonSql() As String
            Dim sql As StringBuilder = New StringBuilder

            ' Builds the total-row INSERT with 18 columns: six keys, three overall totals, then
            ' three columns for each of public-expense slots 1 to 3.
            sql.Append("INSERT INTO T3SKJ01 (")
            sql.Append("    DB_JGS_BAN, ")
            sql.Append("    DB_SVSTKY_YMM, ")
            sql.Append("    DB_SKYYMMJUN_BAN, ")
            sql.Append("    DB_YSK_BAN, ")
            sql.Append("    DB_HHS_BAN, ")
            sql.Append("    DB_PWI_BAN, ")
            sql.Append("    DB_HIYGKI_GAK, ")
            sql.Append("    DB_HKNSKYGKI_GAK, ")
            sql.Append("    DB_RIYFTNGKI_GAK, ")
            sql.Append("    DB_KH1FTNGKI_GAK, ")
            sql.Append("    DB_KH1SKY_GAK, ")
            sql.Append("    DB_KH1HNNFTN_GAK, ")
            sql.Append("    DB_KH2FTNGKI_GAK, ")
            sql.Append("    DB_KH2SKY_GAK, ")
            sql.Append("    DB_KH2HNNFTN_GAK, ")
            sql.Append("    DB_KH3FTNGKI_GAK, ")
            sql.Append("    DB_KH3SKY_GAK, ")
            sql.Append("    DB_KH3HNNFTN_GAK ) ")
            ' The 18 placeholders match the 18 Add calls in SetInsertImprisonedPersonParameters
            ' position by position.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 障害者加算費-合計(T3SKJ01)を削除するSQL文を作成する。
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateDeleteImprisonedPersonSql() As String
            Dim sql As StringBuilder = New StringBuilder

            ' Removes the total row for the key; the detail rows are removed by a separate
            ' statement.
            sql.Append("DELETE FROM T3SKJ01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 障害者加算費-合計(T3SKJ01)を検索するSQL文を作成する。
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateFindImprisonedPersonSql() As String
            Dim sql As StringBuilder = New StringBuilder

            ' Selects the twelve amount columns, which AssembleImprisonedPersonInfo reads by name.
            ' Key columns are not selected, so the returned object carries no key.
            sql.Append("SELECT ")
            sql.Append("    DB_HIYGKI_GAK, ")
            sql.Append("    DB_HKNSKYGKI_GAK, ")
            sql.Append("    DB_RIYFTNGKI_GAK, ")
            sql.Append("    DB_KH1FTNGKI_GAK, ")
            sql.Append("    DB_KH1SKY_GAK, ")
            sql.Append("    DB_KH1HNNFTN_GAK, ")
            sql.Append("    DB_KH2FTNGKI_GAK, ")
            sql.Append("    DB_KH2SKY_GAK, ")
            sql.Append("    DB_KH2HNNFTN_GAK, ")
            sql.Append("    DB_KH3FTNGKI_GAK, ")
            sql.Append("    DB_KH3SKY_GAK, ")
            sql.Append("    DB_KH3HNNFTN_GAK ")
            sql.Append("FROM T3SKJ01 ")
            sql.Append("WHERE ")
            ' The key order matches SetFindImprisonedPersonParameters.
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 被収容者-明細(T3SKJ02)を挿入するためのパラメータを設定する。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="recuperation">被収容者明細</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetInsertImprisonedPersonDetailParameters(ByRef command As IDbCommand _
                                                   , ByVal recuperation As SpecificImprisonedPersonDetail _
                                                   , ByVal basic As BasicInfo)

            ' Clearing comes first because the same command is reused for every detail. Without
            ' it, each row would add 22 more parameters, and they would no longer line up with the
            ' placeholders.
            command.Parameters.Clear()

            ' The six key values come from basic, not from the detail, so every detail row written
            ' in one call gets the same key.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))
            ' Positions 7 to 22 come from the detail object, in the column order of
            ' CreateInsertImprisonedPersonDetailSql.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RECJUN_BAN", recuperation.GetRecordSeqNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", recuperation.GetServiceKindCode))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", recuperation.GetServiceItemCode))
            ' A fixed literal rather than a value from the detail; the detail query selects this
            ' column, but the assembler does not map it back.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RECSYB_COD", "11"))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HIY_TNK", recuperation.GetCostUnitPrice))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_FTNLMT_GAK", recuperation.GetAmountLoadLimit))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_DAY_SUU", recuperation.GetDays))
            ' Index n selects public-expense slot n; for example, GetPublicExpenseDays(2) fills
            ' DB_KH2DAY_SUU, the 15th placeholder.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH1DAY_SUU", recuperation.GetPublicExpenseDays(1)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH2DAY_SUU", recuperation.GetPublicExpenseDays(2)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH3DAY_SUU", recuperation.GetPublicExpenseDays(3)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HIY_GAK", recuperation.GetAmountCost))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HKNSKY_GAK", recuperation.GetInsuranceAmountClaimed))
            ' Amounts use the same slot mapping: indexes 1 to 3 fill DB_KH1FTN_GAK to
            ' DB_KH3FTN_GAK, which are placeholders 19 to 21.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH1FTN_GAK", recuperation.GetPublicExpenseWeightedAmount(1)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH2FTN_GAK", recuperation.GetPublicExpenseWeightedAmount(2)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH3FTN_GAK", recuperation.GetPublicExpenseWeightedAmount(3)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RIYFTN_GAK", recuperation.GetUserWeightedAmount))
        End Sub

        ''' <summary>
        ''' 被収容者-合計(T3SKJ01)を挿入するためのパラメータを設定する。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="imprisonedPerson">被収容者</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetInsertImprisonedPersonParameters(ByRef command As IDbCommand _
                                                   , ByVal imprisonedPerson As SpecificImprisonedPerson _
                                                   , ByVal basic As BasicInfo)

            ' Clears any earlier parameters before adding the 18 for the total row, so the count
            ' stays right even if the command has been used before.
            command.Parameters.Clear()

            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))
            ' Positions 7 to 9 hold the three overall totals.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HIYGKI_GAK", imprisonedPerson.GetCostAmountTotal))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HKNSKYGKI_GAK", imprisonedPerson.GetInsuranceAmountClaimedTotal))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RIYFTNGKI_GAK", imprisonedPerson.GetUserWeightedAmountTotal))
            ' Each slot n adds three values in a row: load total, amount claimed and monthly
            ' personal load. Slot 1 therefore fills positions 10 to 12, slot 2 fills 13 to 15 and
            ' slot 3 fills 16 to 18.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH1FTNGKI_GAK", imprisonedPerson.GetPublicExpenseLoadAmountTotal(1)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH1SKY_GAK", imprisonedPerson.GetPublicExpenseAmountClaimed(1)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH1HNNFTN_GAK", imprisonedPerson.GetPersonLoadMonthlySum(1)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH2FTNGKI_GAK", imprisonedPerson.GetPublicExpenseLoadAmountTotal(2)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH2SKY_GAK", imprisonedPerson.GetPublicExpenseAmountClaimed(2)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH2HNNFTN_GAK", imprisonedPerson.GetPersonLoadMonthlySum(2)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH3FTNGKI_GAK", imprisonedPerson.GetPublicExpenseLoadAmountTotal(3)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH3SKY_GAK", imprisonedPerson.GetPublicExpenseAmountClaimed(3)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH3HNNFTN_GAK", imprisonedPerson.GetPersonLoadMonthlySum(3)))
        End Sub

        ''' <summary>
        ''' 削除するためにSQL文のパラメータを設定する。
        ''' </summary>
        ''' <param name="command">実行するSQLオブジェクト</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetDeleteImprisonedPersonParameters(ByRef command As IDbCommand _
                                           , ByVal basic As BasicInfo)

            ' Clears first because DeleteImprisonedPersonInvoice calls this twice on one command.
            ' Without it, the second DELETE would carry twelve parameters for six placeholders.
            command.Parameters.Clear()

            ' Uses the same six key values and order as the insert helpers, so a delete removes
            ' exactly the rows that an insert with the same BasicInfo writes.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))
        End Sub

        ''' <summary>
        ''' 被収容者の検索用のSQL文のパラメータを設定する。
        ''' </summary>
        ''' <param name="command">実行するSQLオブジェクト</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetFindImprisonedPersonParameters(ByRef command As IDbCommand _
                                         , ByVal basic As BasicInfo)

            ' Holds the same six keys in the same order as the delete helper; a change to either
            ' WHERE clause's order must be made in both helpers.
            command.Parameters.Clear()

            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))
        End Sub

        ''' <summary>
        ''' 被収容者明細の検索用のSQLの結果セットから、被収容者明細オブジェクトを作成する。
        ''' </summary>
        ''' <param name="dataReader">SQLの結果セット</param>
        ''' <returns>被収容者明細</returns>
        Private Function AssembleImprisonedPersonDetailInfo(ByVal dataReader As IDataReader) _
                                                    As SpecificImprisonedPersonDetail

            ' Builds a detail from the current reader row; the key fields and DB_RECSYB_COD are
            ' not set on the result.
            Dim detail As New SpecificImprisonedPersonDetail
            ' DBUtil converts each column to the type its setter expects: short for sequence
            ' numbers and day counts, string for codes, int for unit price and limit, and long for
            ' amounts.
            detail.SetRecordSeqNo(DBUtil.ToShort(dataReader("DB_RECJUN_BAN")))
            detail.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            detail.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
            detail.SetCostUnitPrice(DBUtil.ToInt(dataReader("DB_HIY_TNK")))
            detail.SetAmountLoadLimit(DBUtil.ToInt(dataReader("DB_FTNLMT_GAK")))
            detail.SetDays(DBUtil.ToShort(dataReader("DB_DAY_SUU")))
            ' Setters take the value first and the slot number second, while getters take only the
            ' slot. Slot n reads column DB_KHnDAY_SUU.
            detail.SetPublicExpenseDays(DBUtil.ToShort(dataReader("DB_KH1DAY_SUU")), 1)
            detail.SetPublicExpenseDays(DBUtil.ToShort(dataReader("DB_KH2DAY_SUU")), 2)
            detail.SetPublicExpenseDays(DBUtil.ToShort(dataReader("DB_KH3DAY_SUU")), 3)
            detail.SetAmountCost(DBUtil.ToLng(dataReader("DB_HIY_GAK")))
            detail.SetInsuranceAmountClaimed(DBUtil.ToLng(dataReader("DB_HKNSKY_GAK")))
            detail.SetPublicExpenseWeightedAmount(DBUtil.ToLng(dataReader("DB_KH1FTN_GAK")), 1)
            detail.SetPublicExpenseWeightedAmount(DBUtil.ToLng(dataReader("DB_KH2FTN_GAK")), 2)
            detail.SetPublicExpenseWeightedAmount(DBUtil.ToLng(dataReader("DB_KH3FTN_GAK")), 3)
            detail.SetUserWeightedAmount(DBUtil.ToLng(dataReader("DB_RIYFTN_GAK")))

            Return detail
        End Function

        ''' <summary>
        ''' 被収容者の検索用のSQLの結果セットから、被収容者オブジェクトを作成する。
        ''' </summary>
        ''' <param name="dataReader">SQLの結果セット</param>
        ''' <returns>被収容者</returns>
        Private Function AssembleImprisonedPersonInfo(ByVal dataReader As IDataReader) _
                                                    As SpecificImprisonedPerson

            ' Builds the total-row object from the current reader row; a lookup calls this at most
            ' once.
            Dim imprisonedPerson As New SpecificImprisonedPerson
            ' All twelve amount columns are read as long through DBUtil.ToLng.
            imprisonedPerson.SetCostAmountTotal(DBUtil.ToLng(dataReader("DB_HIYGKI_GAK")))
            imprisonedPerson.SetInsuranceAmountClaimedTotal(DBUtil.ToLng(dataReader("DB_HKNSKYGKI_GAK")))
            imprisonedPerson.SetUserWeightedAmountTotal(DBUtil.ToLng(dataReader("DB_RIYFTNGKI_GAK")))
            ' Slot 1's three values come from the KH1 columns, slot 2's from KH2 and slot 3's from
            ' KH3, mirroring the layout that SetInsertImprisonedPersonParameters writes.
            imprisonedPerson.SetPublicExpenseLoadAmountTotal(DBUtil.ToLng(dataReader("DB_KH1FTNGKI_GAK")), 1)
            imprisonedPerson.SetPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader("DB_KH1SKY_GAK")), 1)
            imprisonedPerson.SetPersonLoadMonthlySum(DBUtil.ToLng(dataReader("DB_KH1HNNFTN_GAK")), 1)
            imprisonedPerson.SetPublicExpenseLoadAmountTotal(DBUtil.ToLng(dataReader("DB_KH2FTNGKI_GAK")), 2)
            imprisonedPerson.SetPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader("DB_KH2SKY_GAK")), 2)
            imprisonedPerson.SetPersonLoadMonthlySum(DBUtil.ToLng(dataReader("DB_KH2HNNFTN_GAK")), 2)
            imprisonedPerson.SetPublicExpenseLoadAmountTotal(DBUtil.ToLng(dataReader("DB_KH3FTNGKI_GAK")), 3)
            imprisonedPerson.SetPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader("DB_KH3SKY_GAK")), 3)
            imprisonedPerson.SetPersonLoadMonthlySum(DBUtil.ToLng(dataReader("DB_KH3HNNFTN_GAK")), 3)
            ' The detail list is not set here; details are loaded separately through
            ' FindImprisonedPersonDetailInvoice.
            Return imprisonedPerson
        End Function
    End Class
End Namespace
