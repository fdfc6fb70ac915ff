' Stores and reads consultation invoice data across two tables, a header row in T3TOK02 and
' numbered detail rows in T3TOK01, both keyed by the same six values from a BasicInfo: office,
' service month, invoice-month sequence, style, insured number and insurer number. Writes replace
' rows rather than update them: InsertConsultationInvoice deletes the key's rows from both tables,
' then inserts the header and then each detail, all on the caller's transaction. Reads return
' detail rows only, either for the BasicInfo key or, for copying, for a source invoice partly
' described by a CreationInfo. Every SQL builder uses positional ? placeholders, so its matching
' parameter setter must add values in exactly the column order of that SQL. An OleDbException is
' logged together with the SQL that was running and is rethrown as a DAOException.
#Region "インポート"
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports System.Data.OleDb
Imports System.Text

#End Region

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO

    ''' <summary>
    ''' 個別相談請求書明細情報テーブルのDAOクラスです。
    ''' </summary>
    Public Class SpecificConsultationInvoiceDAO
        Implements ISpecificConsultationInvoiceDAO

#Region "シングルトン"

        ''' <summary>
        ''' Created by the shared initializer; the class has no other fields, so this one instance
        ''' carries no per-call state and all data passes through method arguments.
        ''' </summary>
        Private Shared singleton As New SpecificConsultationInvoiceDAO

        ''' <summary>
        ''' SpecificConsultationInvoiceDAOのインスタンスを返します。
        ''' </summary>
        ''' <returns>SpecificConsultationInvoiceDAOのインスタンス</returns>
        Public Shared Function GetInstance() As SpecificConsultationInvoiceDAO
            ' Every caller receives this same instance, and the private constructor below keeps it
            ' the only one.
            Return singleton
        End Function

        ''' <summary>
        ''' privateコンストラクタ。外部からインスタンス化はさせない。
        ''' </summary>
        Private Sub New()
        End Sub

#End Region

#Region "登録"

        ''' <summary>
        ''' 個別相談請求書を登録します。
        ''' </summary>
        ''' <param name="tx">トランザクションオブジェクト</param>
        ''' <param name="specific">個別相談請求書</param>
        ''' <param name="basic">基本情報</param>
        ''' <exception cref="DAOException">DBアクセスを伴う処理で例外が発生した場合</exception>
        Public Sub InsertConsultationInvoice( _
            ByRef tx As IDbTransaction, _
            ByVal specific As ISpecificConsultationInvoice, _
            ByVal basic As BasicInfo) _
            Implements ISpecificConsultationInvoiceDAO.InsertConsultationInvoice
            ' Deleting and then inserting on the same transaction turns a save into a full
            ' replacement of header and details, so a detail dropped from the new list disappears
            ' from the table; if the insert fails, the delete stays pending in the caller's
            ' transaction.
            Try
                ' 削除
                DeleteConsultationInvoice(tx, basic)

                ' 登録
                InsertOnlyConsultationInvoice(tx, specific, basic)
            Catch DAOEx As DAOException
                ' A DAOException from either step goes on to the caller; other exception types are
                ' not caught here and propagate unchanged.
                Throw DAOEx
            End Try
        End Sub

        ''' <summary>
        ''' 個別相談請求書を登録します。
        ''' </summary>
        ''' <param name="tx">トランザクションオブジェクト</param>
        ''' <param name="specific">個別相談請求書</param>
        ''' <param name="basic">基本情報</param>
        ''' <exception cref="DAOException">DBアクセスを伴う処理で例外が発生した場合</exception>
        Public Sub InsertOnlyConsultationInvoice( _
            ByRef tx As IDbTransaction, _
            ByVal [specific] As ISpecificConsultationInvoice, _
            ByVal basic As BasicInfo) _
            Implements ISpecificConsultationInvoiceDAO.InsertOnlyConsultationInvoice

            ' The header SQL is prepared first because the header row is inserted before any
            ' detail row.
            Dim sql As String = CreateInsertSpecificConsultationSql()
            ' logSql is switched to the detail SQL once the header insert has run, so a failure
            ' log names the statement that was executing.
            Dim logSql As String = sql

            Try
                ' One command serves both statements; each setter clears the parameters first, so
                ' values from the header or from the previous detail row never carry into the next
                ' execution.
                Using command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                ' 請求書登録
                SetInsertSpecificConsultationParameters(command, [specific], basic)
                command.ExecuteNonQuery()

                Dim detailSql As String = CreateInsertSpecificConsultationDetailSql()
                command.CommandText = detailSql
                logSql = detailSql

                ' Items are cast to SpecificConsultation in index order; an empty list leaves the
                ' header row with no details, and an element of another type raises
                ' InvalidCastException, which this method does not catch.
                Dim list As IList = [specific].GetSpecificConsultationList()
                For i As Integer = 0 To list.Count - 1
                    ' Each detail row repeats the six key values from basic and adds its own
                    ' sequence number, and that shared key is what ties the rows to the header.
                    SetInsertSpecificConsultationDetailParameters(command, CType(list(i), SpecificConsultation), basic)
                    command.ExecuteNonQuery()
                Next
                End Using

            Catch oleDbEx As OleDbException
                ' Only OleDbException is handled; the log receives the failing statement's SQL and
                ' the BasicInfo key.
                LogUtil.WriteLog(oleDbEx, logSql, basic)

                ' The DAO002 message text is looked up from the error resource, and the original
                ' OleDbException is kept as the inner exception.
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), oleDbEx)
            End Try
        End Sub

#End Region

#Region "削除"

        ''' <summary>
        ''' 個別相談請求書を削除します。
        ''' </summary>
        ''' <param name="tx">トランザクションオブジェクト</param>
        ''' <param name="basic">基本情報</param>
        ''' <exception cref="DAOException">DBアクセスを伴う処理で例外が発生した場合</exception>
        Public Sub DeleteConsultationInvoice( _
            ByRef tx As IDbTransaction, _
            ByVal basic As BasicInfo) _
            Implements ISpecificConsultationInvoiceDAO.DeleteConsultationInvoice
            ' insertSql holds the DELETE for header table T3TOK02 and insertDetailSql the DELETE
            ' for detail table T3TOK01; the header is removed first.
            Dim insertSql As String = CreateDeleteSpecificConsultationSql()
            Dim insertDetailSql As String = CreateDeleteSpecificConsultationDetailSql()
            ' failedSql starts at the header statement and moves to the detail statement just
            ' before that runs, so the log names whichever delete threw.
            Dim failedSql As String = insertSql

            Try
                Using sqlCommand As IDbCommand = tx.Connection.CreateCommand()

                sqlCommand.CommandText = insertSql
                sqlCommand.Transaction = tx

                ' Both deletes use the six-value key from basic; a key with no rows simply deletes
                ' nothing, since the affected-row count from ExecuteNonQuery is ignored.
                SetDeleteSpecificConsultationParameters(sqlCommand, basic)
                sqlCommand.ExecuteNonQuery()

                sqlCommand.CommandText = insertDetailSql
                failedSql = insertDetailSql
                ' The parameters are rebuilt for the second statement; the values are identical,
                ' but the setter clears and then re-adds them in placeholder order.
                SetDeleteSpecificConsultationParameters(sqlCommand, basic)
                sqlCommand.ExecuteNonQuery()
                End Using

            Catch oleDbEx As OleDbException
                LogUtil.WriteLog(oleDbEx, failedSql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), oleDbEx)
            End Try
        End Sub

#End Region

#Region "検索"

        ''' <summary>
        ''' 個別相談請求書を検索します。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns>個別相談明細情報のリスト</returns>
        ''' <exception cref="DAOException">DBアクセスを伴う処理で例外が発生した場合</exception>
        Public Function FindConsultationInvoice( _
            ByRef con As IDbConnection, _
            ByVal basic As BasicInfo) As IList _
            Implements ISpecificConsultationInvoiceDAO.FindConsultationInvoice
            ' Only detail rows from T3TOK01 are read; the header totals in T3TOK02 are not
            ' returned by this method.
            Dim sql As String = CreateFindSpecificConsultationDetailSql()

            Try
                ' No transaction is assigned to this command, unlike the insert and delete paths,
                ' which set tx on theirs.
                Dim sqlCommand As IDbCommand = con.CreateCommand
                sqlCommand.CommandText = sql
                sqlCommand.Connection = con
                SetFindSpecificConsultationParameters(sqlCommand, basic)

                Dim reader As IDataReader
                ' An empty ArrayList is returned when no rows match, so a successful call never
                ' returns Nothing.
                Dim list As IList = New ArrayList()

                reader = sqlCommand.ExecuteReader()
                Using reader
                ' Rows are appended in the order the reader yields them, and the SELECT sets no
                ' ORDER BY.
                While (reader.Read())
                    ' Each row is mapped by column name, so the names read by the mapper must
                    ' match the SELECT list.
                    Dim specificDetail As SpecificConsultation = AssembleSpecificConsultationDetailInfo(reader)
                    list.Add(specificDetail)
                End While

                reader.Close()
                End Using
                sqlCommand.Dispose()

                Return list
            Catch oleDbEx As OleDbException
                ' This log call passes only the exception and the SQL, without the BasicInfo key
                ' that the write paths include.
                LogUtil.WriteLog(oleDbEx, sql)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oleDbEx)
            End Try
        End Function

        ''' <summary>
        ''' 個別相談請求書を検索（複写用）します。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns>個別相談明細情報のリスト</returns>
        ''' <exception cref="DAOException">DBアクセスを伴う処理で例外が発生した場合</exception>
        Public Function FindCopyConsultationInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo, ByVal info As CreationInfo) As IList _
            Implements ISpecificConsultationInvoiceDAO.FindCopyConsultationInvoice
            ' The same SELECT as FindConsultationInvoice is used; only the parameter values
            ' differ, and they point the query at the copy source.
            Dim sql As String = CreateFindSpecificConsultationDetailSql()

            Try
                Using sqlCommand As IDbCommand = con.CreateCommand
                sqlCommand.CommandText = sql
                sqlCommand.Connection = con
                ' The office, insured and insurer numbers come from basic, while the service
                ' month, invoice-month sequence and style come from info, so the query reads a
                ' source invoice for the same office and person.
                SetFindCopySpecificConsultationParameters(sqlCommand, basic, info)

                Dim reader As IDataReader
                Dim list As ArrayList = New ArrayList

                reader = sqlCommand.ExecuteReader()
                Using reader
                While (reader.Read())
                    ' The copy mapper leaves the public-expense counts and unitages unset, so
                    ' copied details hold only what a new SpecificConsultation has in those slots.
                    Dim specificDetail As SpecificConsultation = AssembleCopySpecificConsultationDetailInfo(reader)
                    list.Add(specificDetail)
                End While

                reader.Close()
                End Using

                ' Returning inside the Using blocks still disposes the reader and the command
                ' before the list reaches the caller.
                Return list
                End Using
            Catch oleDbEx As OleDbException
                LogUtil.WriteLog(oleDbEx, sql)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oleDbEx)
            End Try
        End Function
#End Region

#Region "SQLの生成"

        ''' <summary>
        ''' 個別相談相談明細情報を登録するSQL文を生成します。
        ''' </summary>
        ''' <returns>生成されたSQL文</returns>
        Private Function CreateInsertSpecificConsultationDetailSql() As String
            Dim sql As New StringBuilder

            ' Detail table: 19 columns, matched by 19 placeholders and by the 19 parameters added
            ' in SetInsertSpecificConsultationDetailParameters.
            sql.Append("INSERT INTO T3TOK01 (")

            sql.Append("    DB_JGS_BAN, ")               ' 事業所番号
            sql.Append("    DB_SVSTKY_YMM, ")            ' サービス提供年月
            sql.Append("    DB_SKYYMMJUN_BAN, ")         ' 請求年月順番号
            sql.Append("    DB_YSK_BAN, ")               ' 様式番号
            sql.Append("    DB_HHS_BAN, ")               ' 被保険者番号
            sql.Append("    DB_PWI_BAN, ")               ' 保険者番号
            sql.Append("    DB_MSIRECJUN_BAN, ")         ' 明細レコード順番号
            sql.Append("    DB_SAWNAM_KNJ, ")            ' 傷病名（漢字）
            sql.Append("    DB_SMESKB_BAN, ")            ' 傷病名コード
            sql.Append("    DB_TNI_TNI, ")               ' 単位数
            sql.Append("    DB_DAYKAI_SUU, ")            ' （在宅）回数
            sql.Append("    DB_SVS_TNI, ")               ' （在宅）サービス単位数
            sql.Append("    DB_KH1DAYKAI_SUU, ")         ' 公費（Ｉ）（在宅）回数
            sql.Append("    DB_KH1SVS_TNI, ")            ' 公費（Ｉ）（在宅）サービス単位数
            sql.Append("    DB_KH2DAYKAI_SUU, ")         ' 公費（II）（在宅）回数
            sql.Append("    DB_KH2SVS_TNI, ")            ' 公費（II）（在宅）サービス単位数
            sql.Append("    DB_KH3DAYKAI_SUU, ")         ' 公費（III）（在宅）回数
            sql.Append("    DB_KH3SVS_TNI, ")            ' 公費（III）（在宅）サービス単位数
            sql.Append("    DB_SUM_MEM ) ")              ' うち医療特別対応加算

            ' OleDb binds ? placeholders by position, not by parameter name, so adding, removing
            ' or reordering a column here needs the same change at the same position in the
            ' setter.
            sql.Append("VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 個別相談請求書を登録するSQL文を生成します。
        ''' </summary>
        ''' <returns>生成されたSQL文</returns>
        Private Function CreateInsertSpecificConsultationSql() As String
            Dim sql As New StringBuilder

            ' Header table: 11 columns and 11 placeholders, filled in the same order by
            ' SetInsertSpecificConsultationParameters.
            sql.Append("INSERT INTO T3TOK02 (")

            sql.Append("    DB_JGS_BAN, ")           ' 事業所番号
            sql.Append("    DB_SVSTKY_YMM, ")        ' サービス提供年月
            sql.Append("    DB_SKYYMMJUN_BAN, ")     ' 請求年月順番号
            sql.Append("    DB_YSK_BAN, ")           ' 様式番号
            sql.Append("    DB_HHS_BAN, ")           ' 被保険者番号
            sql.Append("    DB_PWI_BAN, ")           ' 保険者番号
            sql.Append("    DB_RECSYB_COD, ")        ' レコード種別コード
            sql.Append("    DB_HKNGKI_TNI, ")        ' 保険請求（在宅）単位数
            sql.Append("    DB_KH1GKI_TNI, ")        ' 公費（Ｉ）請求（在宅）単位数
            sql.Append("    DB_KH2GKI_TNI, ")        ' 公費（Ⅱ）請求（在宅）単位数
            sql.Append("    DB_KH3GKI_TNI ) ")       ' 公費（Ⅲ）請求（在宅）単位数

            sql.Append("VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 個別相談請求書を削除するSQLを生成します。
        ''' </summary>
        ''' <returns>生成されたSQL</returns>
        Private Function CreateDeleteSpecificConsultationSql() As String
            Dim builder As New StringBuilder

            ' This six-key WHERE clause is the same as in the detail delete and the detail SELECT,
            ' so one six-value parameter order fits all three statements.
            builder.Append("DELETE FROM T3TOK02 ")
            builder.Append("WHERE ")
            builder.Append("    DB_JGS_BAN = ? ")            ' 事業所番号
            builder.Append("    AND DB_SVSTKY_YMM = ? ")     ' サービス提供年月
            builder.Append("    AND DB_SKYYMMJUN_BAN = ? ")  ' 請求年月順番号
            builder.Append("    AND DB_YSK_BAN = ? ")        ' 様式番号
            builder.Append("    AND DB_HHS_BAN = ? ")        ' 被保険者番号
            builder.Append("    AND DB_PWI_BAN = ?")         ' 保険者番号

            Return builder.ToString()
        End Function

        ''' <summary>
        ''' 個別相談請求書明細を削除するSQLを生成します。
        ''' </summary>
        ''' <returns>生成されたSQL</returns>
        Private Function CreateDeleteSpecificConsultationDetailSql() As String
            Dim builder As New StringBuilder

            ' Every detail row of the invoice is removed whatever its sequence number, because
            ' DB_MSIRECJUN_BAN is not part of the condition.
            builder.Append("DELETE FROM T3TOK01 ")
            builder.Append("WHERE ")
            builder.Append("    DB_JGS_BAN = ? ")            ' 事業所番号
            builder.Append("    AND DB_SVSTKY_YMM = ? ")     ' サービス提供年月
            builder.Append("    AND DB_SKYYMMJUN_BAN = ? ")  ' 請求年月順番号
            builder.Append("    AND DB_YSK_BAN = ? ")        ' 様式番号
            builder.Append("    AND DB_HHS_BAN = ? ")        ' 被保険者番号
            builder.Append("    AND DB_PWI_BAN = ?")         ' 保険者番号

            Return builder.ToString()
        End Function

        ''' <summary>
        ''' 個別相談請求書明細を検索するSQL文を生成します。
        ''' </summary>
        ''' <returns>生成されたSQL文</returns>
        Private Function CreateFindSpecificConsultationDetailSql() As String
            Dim builder As New StringBuilder

            ' The select list leaves out the six key columns, which the caller already supplied;
            ' both mappers read these columns by name.
            builder.Append("SELECT ")

            builder.Append("    DB_MSIRECJUN_BAN, ")         ' 明細レコード順番号
            builder.Append("    DB_SAWNAM_KNJ, ")            ' 傷病名（漢字）
            builder.Append("    DB_SMESKB_BAN, ")            ' 傷病名コード
            builder.Append("    DB_TNI_TNI, ")               ' 単位数
            builder.Append("    DB_DAYKAI_SUU, ")            ' （在宅）回数
            builder.Append("    DB_SVS_TNI, ")               ' （在宅）サービス単位数
            builder.Append("    DB_KH1DAYKAI_SUU, ")         ' 公費（Ｉ）（在宅）回数
            builder.Append("    DB_KH1SVS_TNI, ")            ' 公費（Ｉ）（在宅）サービス単位数
            builder.Append("    DB_KH2DAYKAI_SUU, ")         ' 公費（II）（在宅）回数
            builder.Append("    DB_KH2SVS_TNI, ")            ' 公費（II）（在宅）サービス単位数
            builder.Append("    DB_KH3DAYKAI_SUU, ")         ' 公費（III）（在宅）回数
            builder.Append("    DB_KH3SVS_TNI, ")            ' 公費（III）（在宅）サービス単位数
            builder.Append("    DB_SUM_MEM ")                ' うち医療特別対応加算

            builder.Append("FROM T3TOK01 ")
            builder.Append("WHERE ")
            builder.Append("    DB_JGS_BAN = ? ")            ' 事業所番号
            builder.Append("    AND DB_SVSTKY_YMM = ? ")     ' サービス提供年月
            builder.Append("    AND DB_SKYYMMJUN_BAN = ? ")  ' 請求年月順番号
            builder.Append("    AND DB_YSK_BAN = ? ")        ' 様式番号
            builder.Append("    AND DB_HHS_BAN = ? ")        ' 被保険者番号
            builder.Append("    AND DB_PWI_BAN = ?")         ' 保険者番号

            Return builder.ToString()
        End Function

#End Region

#Region "パラメータをセット"

        ''' <summary>
        ''' 個別相談請求書明細を登録するパラメータを設定します。
        ''' </summary>
        ''' <param name="command">SQLコマンド</param>
        ''' <param name="specificDetail">個別相談請求書明細</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetInsertSpecificConsultationDetailParameters(ByRef command As IDbCommand, _
                                                      ByVal specificDetail As SpecificConsultation, _
                                                      ByVal basic As BasicInfo)
            ' Called once per detail row; clearing first stops the header's 11 values or the
            ' previous row's 19 from piling up ahead of the new ones.
            command.Parameters.Clear()

            ' The first six values are the invoice key from basic, in the same order as the header
            ' insert and the WHERE clauses.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))                          ' 事業所番号
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))                     ' サービス提供年月
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))             ' 請求年月順番号
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))                           ' 様式番号
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))                         ' 被保険者番号
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))                       ' 保険者番号
            command.Parameters.Add(New OleDbParameter("DB_MSIRECJUN_BAN", specificDetail.GetSeqNo()))              ' 明細レコード順番号
            command.Parameters.Add(New OleDbParameter("DB_SAWNAM_KNJ", specificDetail.GetWoundName()))             ' 傷病名（漢字）
            command.Parameters.Add(New OleDbParameter("DB_SMESKB_BAN", specificDetail.GetIdentificationNo()))      ' 傷病名コード
            command.Parameters.Add(New OleDbParameter("DB_TNI_TNI", specificDetail.GetUnitage()))                  ' 単位数
            command.Parameters.Add(New OleDbParameter("DB_DAYKAI_SUU", specificDetail.GetServiceCount()))          ' （在宅）回数
            command.Parameters.Add(New OleDbParameter("DB_SVS_TNI", specificDetail.GetServiceUnitage()))           ' （在宅）サービス単位数
            ' Public-expense slots are addressed by index 1, 2 and 3, and each slot writes a count
            ' column followed by a unitage column.
            command.Parameters.Add(New OleDbParameter("DB_KH1DAYKAI_SUU", specificDetail.GetPublicExpenseCount(1)))          ' 公費（Ｉ）（在宅）回数
            command.Parameters.Add(New OleDbParameter("DB_KH1SVS_TNI", specificDetail.GetPublicExpenseServiceUnitage(1)))   ' 公費（Ｉ）（在宅）サービス単位数
            command.Parameters.Add(New OleDbParameter("DB_KH2DAYKAI_SUU", specificDetail.GetPublicExpenseCount(2)))         ' 公費（II）（在宅）回数
            command.Parameters.Add(New OleDbParameter("DB_KH2SVS_TNI", specificDetail.GetPublicExpenseServiceUnitage(2)))  ' 公費（II）（在宅）サービス単位数
            command.Parameters.Add(New OleDbParameter("DB_KH3DAYKAI_SUU", specificDetail.GetPublicExpenseCount(3)))        ' 公費（III）（在宅）回数
            command.Parameters.Add(New OleDbParameter("DB_KH3SVS_TNI", specificDetail.GetPublicExpenseServiceUnitage(3))) ' 公費（III）（在宅）サービス単位数
            command.Parameters.Add(New OleDbParameter("DB_SUM_MEM", specificDetail.GetRecapitulation()))         ' うち医療特別対応加算
        End Sub

        ''' <summary>
        ''' 個別相談請求書（内訳表）を登録するパラメータを設定します。
        ''' </summary>
        ''' <param name="command">SQLコマンド</param>
        ''' <param name="specific">個別相談請求書</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetInsertSpecificConsultationParameters(ByRef command As IDbCommand, _
                                                         ByVal specific As ISpecificConsultationInvoice, _
                                                         ByVal basic As BasicInfo)
            ' Any parameters left on the command are cleared before the 11 header values are
            ' added.
            command.Parameters.Clear()

            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))               ' 事業所番号
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))          ' サービス提供年月
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))  ' 請求年月順番号
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))                ' 様式番号
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))              ' 被保険者番号
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))            ' 保険者番号
            command.Parameters.Add(New OleDbParameter("DB_RECSYB_COD", specific.GetRecordKindCode()))   ' レコード種別コード
            ' The header totals are read from specific; this DAO does not add them up from the
            ' detail rows.
            command.Parameters.Add(New OleDbParameter("DB_HKNGKI_TNI", specific.GetTotalServiceUnitage())) ' 保険請求（在宅）単位数
            command.Parameters.Add(New OleDbParameter("DB_KH1GKI_TNI", specific.GetTotalPublicExpenseServiceUnitage(1))) ' 公費（Ｉ）請求（在宅）単位数
            command.Parameters.Add(New OleDbParameter("DB_KH2GKI_TNI", specific.GetTotalPublicExpenseServiceUnitage(2))) ' 公費（Ⅱ）請求（在宅）単位数
            command.Parameters.Add(New OleDbParameter("DB_KH3GKI_TNI", specific.GetTotalPublicExpenseServiceUnitage(3))) ' 公費（Ⅲ）請求（在宅）単位数
        End Sub

        ''' <summary>
        ''' 個別相談請求書を削除するパラメータを設定します。
        ''' </summary>
        ''' <param name="command">SQLコマンド</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetDeleteSpecificConsultationParameters(ByRef command As IDbCommand, _
                                                 ByVal basic As BasicInfo)
            ' The six key values follow the WHERE clause order, and this setter serves both delete
            ' statements.
            command.Parameters.Clear()

            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))               ' 事業所番号
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))          ' サービス提供年月
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))  ' 請求年月順番号
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))                ' 様式番号
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))              ' 被保険者番号
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))            ' 保険者番号
        End Sub

        ''' <summary>
        ''' 個別相談請求書を検索するパラメータを設定します。
        ''' </summary>
        ''' <param name="command">SQLコマンド</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetFindSpecificConsultationParameters(ByRef command As IDbCommand, _
                                                          ByVal basic As BasicInfo)
            ' The values and their order are the same as in the delete setter, matching the WHERE
            ' clause of the detail SELECT.
            command.Parameters.Clear()

            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))               ' 事業所番号
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))          ' サービス提供年月
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))  ' 請求年月順番号
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))                ' 様式番号
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))              ' 被保険者番号
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))            ' 保険者番号
        End Sub

        ''' <summary>
        ''' 個別相談請求書（複写用）を検索するパラメータを設定します。
        ''' </summary>
        ''' <param name="command">SQLコマンド</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetFindCopySpecificConsultationParameters(ByRef command As IDbCommand, _
                                                              ByVal basic As BasicInfo, _
                                                              ByVal info As CreationInfo)
            ' For example, with basic holding office A, insured X and insurer Y, and info holding
            ' month M, sequence S and style T, the query matches rows where office=A, month=M,
            ' sequence=S, style=T, insured=X and insurer=Y.
            command.Parameters.Clear()

            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))               ' 事業所番号
            ' The source month, sequence number and style are taken from info, not from basic.
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", info.GetServiceYmm()))           ' サービス提供年月（複写元）
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", info.GetClaimYmmSeqNo()))     ' 請求年月順番号（複写元）
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", info.GetStyleNo()))                 ' 様式番号（複写元）
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))              ' 被保険者番号（複写先）
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))            ' 保険者番号（複写先）
        End Sub

#End Region

#Region "データオブジェクトにセット"

        ''' <summary>
        ''' 検索した結果から個別相談請求書明細の情報を取り出し、
        ''' データオブジェクトにセットします。
        ''' </summary>
        ''' <param name="dataReader">個別相談請求書明細の情報が取得できるIDataReader</param>
        ''' <returns>抽出した情報を格納したSpecific_ConsultationInfo</returns>
        ''' <remarks>
        ''' IDataReaderの読み取り位置は移動させません。
        ''' </remarks>
        Private Function AssembleSpecificConsultationDetailInfo(ByVal dataReader As IDataReader) As SpecificConsultation
            ' A fresh object is built from the reader's current row, and the DBUtil helper chosen
            ' (ToShort, ToStr, ToInt or ToLng) fixes each value's type.
            Dim specificDetail As New SpecificConsultation

            specificDetail.SetSeqNo(DBUtil.ToShort(dataReader("DB_MSIRECJUN_BAN")))                          ' 明細レコード順番号
            specificDetail.SetWoundName(DBUtil.ToStr(dataReader("DB_SAWNAM_KNJ")))                           ' 傷病名（漢字）
            specificDetail.SetIdentificationNo(DBUtil.ToStr(dataReader("DB_SMESKB_BAN")))                    ' 傷病名コード
            specificDetail.SetUnitage(DBUtil.ToInt(dataReader("DB_TNI_TNI")))                                ' 単位数
            specificDetail.SetServiceCount(DBUtil.ToShort(dataReader("DB_DAYKAI_SUU")))                      ' （在宅）回数
            specificDetail.SetServiceUnitage(DBUtil.ToLng(dataReader("DB_SVS_TNI")))                         ' （在宅）サービス単位数
            ' The second argument is the public-expense slot, 1 to 3, matching the KH1 to KH3
            ' columns.
            specificDetail.SetPublicExpenseCount( _
                    DBUtil.ToShort(dataReader("DB_KH1DAYKAI_SUU")), 1)                                      ' 公費（Ｉ）（在宅）回数
            specificDetail.SetPublicExpenseServiceUnitage( _
                    DBUtil.ToLng(dataReader("DB_KH1SVS_TNI")), 1)                                           ' 公費（Ｉ）（在宅）サービス単位数
            specificDetail.SetPublicExpenseCount( _
                    DBUtil.ToShort(dataReader("DB_KH2DAYKAI_SUU")), 2)                                      ' 公費（II）（在宅）回数
            specificDetail.SetPublicExpenseServiceUnitage( _
                    DBUtil.ToLng(dataReader("DB_KH2SVS_TNI")), 2)                                           ' 公費（II）（在宅）サービス単位数
            specificDetail.SetPublicExpenseCount( _
                    DBUtil.ToShort(dataReader("DB_KH3DAYKAI_SUU")), 3)                                      ' 公費（III）（在宅）回数
            specificDetail.SetPublicExpenseServiceUnitage( _
                    DBUtil.ToLng(dataReader("DB_KH3SVS_TNI")), 3)                                           ' 公費（III）（在宅）サービス単位数
            specificDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM_MEM")))                         ' うち医療特別対応加算

            Return specificDetail
        End Function

        ''' <summary>
        ''' 検索した結果から個別相談請求書明細の情報を取り出し、
        ''' データオブジェクトにセットします。（複写用情報取得時）
        ''' </summary>
        ''' <param name="dataReader">個別相談請求書明細の情報が取得できるIDataReader</param>
        ''' <returns>抽出した情報を格納したSpecific_ConsultationInfo</returns>
        ''' <remarks>
        ''' IDataReaderの読み取り位置は移動させません。
        ''' </remarks>
        Private Function AssembleCopySpecificConsultationDetailInfo(ByVal dataReader As IDataReader) As SpecificConsultation
            ' This copy variant maps only the seven columns that are not public-expense columns,
            ' even though the shared SELECT also returns the KH1 to KH3 values.
            Dim specificDetail As New SpecificConsultation

            specificDetail.SetSeqNo(DBUtil.ToShort(dataReader("DB_MSIRECJUN_BAN")))                          ' 明細レコード順番号
            specificDetail.SetWoundName(DBUtil.ToStr(dataReader("DB_SAWNAM_KNJ")))                           ' 傷病名（漢字）
            specificDetail.SetIdentificationNo(DBUtil.ToStr(dataReader("DB_SMESKB_BAN")))                    ' 傷病名コード
            specificDetail.SetUnitage(DBUtil.ToInt(dataReader("DB_TNI_TNI")))                                ' 単位数
            specificDetail.SetServiceCount(DBUtil.ToShort(dataReader("DB_DAYKAI_SUU")))                      ' （在宅）回数
            specificDetail.SetServiceUnitage(DBUtil.ToLng(dataReader("DB_SVS_TNI")))                         ' （在宅）サービス単位数
            specificDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM_MEM")))                         ' うち医療特別対応加算

            Return specificDetail
        End Function

#End Region

    End Class

End Namespace
