' Reads and writes one facility-resident invoice as a header row in T3SKJ01 plus any number of
' detail rows in T3SKJ02, all keyed by the same six values from BasicInfo: office number, service
' year-month, invoice year-month sequence number, style number, insured number and insurance
' number. Writing goes through InsertImprisonedPersonInvoice, which deletes both tables' rows for
' the key and then inserts the header followed by each detail row, all on the caller's
' transaction. Reading uses a plain connection: one query returns the first header row or Nothing,
' the other returns every detail row as a list. Every statement uses OLE DB positional "?"
' markers, so each parameter helper must add values in exactly the column order of its SQL text.
' Any OleDbException is logged with the SQL text and rethrown as a DAOException carrying message
' EKD002.
Imports System.Text
Imports Business.Invoice.DAO
Imports Business.Invoice.TO
Imports System.Data.OleDb
Imports Business.Ledger.TO
Imports DAO
Imports Util.Logger
Imports Util.Resource

Namespace Business.Invoice.DAO

    ''' <summary>
    ''' 明細書情報(施設入所者)データアクセスオブジェクトです。
    ''' </summary>
    Public Class SpecificImprisonedPersonInvoiceDAO

        Implements ISpecificImprisonedPersonInvoiceDAO

#Region "シングルトン"
        ''' <summary>
        ''' シングルトンパターン、自分自身を内部に保持する
        ''' </summary>
        Private Shared singleton As New SpecificImprisonedPersonInvoiceDAO()

        ''' <summary>
        ''' インスタンス取得
        ''' </summary>
        ''' <returns>SpecificImprisonedPersonInvoiceDAOのインスタンス</returns>
        Public Shared Function GetInstance() As SpecificImprisonedPersonInvoiceDAO
            ' The one instance is created when the class is first used, and the private
            ' constructor keeps callers from making others; the class holds no other fields, so
            ' every call works only on its arguments.
            Return singleton
        End Function
        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        Private Sub New()
        End Sub
#End Region

#Region "入所者明細書情報 Insert処理"
        ''' <summary>
        ''' 明細書情報(施設入所者・詳細)を登録します。
        ''' </summary>
        ''' <param name="tx">トランザクションオブジェクト</param>
        ''' <param name="imprisonedPerson">明細書情報(施設入所者)</param>
        ''' <param name="basic">基本情報</param>
        Public Sub InsertImprisonedPersonInvoice(ByRef tx As System.Data.IDbTransaction, _
                  ByVal imprisonedPerson As ISpecificImprisonedPersonInvoice, ByVal basic As BasicInfo) Implements ISpecificImprisonedPersonInvoiceDAO.InsertImprisonedPersonInvoice

            ' Deleting first turns the insert into a replace, so saving the same key twice leaves
            ' one header and one set of details instead of duplicates; both steps share tx, so
            ' commit or rollback is left to the caller and covers both.
            Try
                ' 登録対象データの削除
                DeleteImprisonedPersonInvoice(tx, basic)
                ' 登録処理
                InsertOnlyImprisonedPersonInvoice(tx, imprisonedPerson, basic)
            Catch eb As DAOException
                ' Only DAOException is caught and it is thrown again, so a failure in either step
                ' reaches the caller and the insert step never runs after a failed delete.
                Throw eb
            End Try
        End Sub

        ''' <summary>
        ''' 削除を行わずに挿入のみ行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="imprisonedPerson">施設入所者情報</param>
        ''' <param name="basic">基本情報</param>
        Public Sub InsertOnlyImprisonedPersonInvoice(ByRef tx As System.Data.IDbTransaction, _
                               ByVal imprisonedPerson As ISpecificImprisonedPersonInvoice, ByVal basic As BasicInfo) Implements ISpecificImprisonedPersonInvoiceDAO.InsertOnlyImprisonedPersonInvoice

            ' 入所者明細書INSERT文の作成
            Dim sqlText As String = CreateInsertImprisonedPersonSql()
            ' logSql follows whichever statement is currently loaded on the command, so a failure
            ' is logged with the header INSERT until the detail INSERT replaces it below.
            Dim logSql As String = sqlText
            Try

                ' The command is made from the transaction's own connection and given tx below,
                ' because an OLE DB command on a connection with an open local transaction must be
                ' enlisted in that transaction before it can execute.
                Dim command As IDbCommand = tx.Connection.CreateCommand
                Using command
                command.CommandText = sqlText
                command.Transaction = tx

                ' パラメータの設定
                SetInsertImprisonedPersonParameters(command, imprisonedPerson.GetImprisonedPerson(), basic)
                ' The header row is written before any detail row, so if the header insert fails
                ' no detail rows are attempted.
                command.ExecuteNonQuery()

                ' INSERT文の作成
                Dim detailSqlText As String = CreateInsertImprisonedPersonDetailSql()
                ' The same command object is reused for every detail row; only its text changes
                ' here, and the parameter helper clears and rebuilds the parameter list on each
                ' pass.
                command.CommandText = detailSqlText
                logSql = detailSqlText


                ' Each list item is cast to SpecificImprisonedPersonDetail; an item of another
                ' type raises an InvalidCastException, which is not an OleDbException and so
                ' passes through without being logged here.
                Dim detailList As IList = imprisonedPerson.GetImprisonedPersonDetailList()

                ' With an empty detail list, Count() - 1 is -1, the loop body never runs and only
                ' the header row is stored.
                For index As Integer = 0 To detailList.Count() - 1

                    ' Every detail row repeats the six key values from basic, so the rows written
                    ' here are the same ones DeleteImprisonedPersonInvoice and
                    ' FindImprisonedPersonDetailInvoice later select.
                    SetInsertImprisonedPersonDetailParameters(command, _
                           CType(detailList(index), SpecificImprisonedPersonDetail), basic)

                    ' Each detail row is its own INSERT; if row 3 of 5 fails, rows 1 and 2 remain
                    ' inside tx until the caller commits or rolls back.
                    command.ExecuteNonQuery()

                Next
                End Using

            Catch ex As OleDbException
                ' The log entry gets the failing statement's text and the key values in basic
                ' before the exception is wrapped for the caller.
                LogUtil.WriteLog(ex, logSql, basic)
                '登録時例外が発生した場合
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, ex)

            End Try
        End Sub

#End Region

#Region "削除処理"

        ''' <summary>
        ''' 施設入所者明細を削除します。
        ''' 既存の施設入所者明細書データを削除します。
        ''' </summary>
        ''' <param name="tx">トランザクションオブジェクト</param>
        ''' <param name="basic">基本情報</param>
        Public Sub DeleteImprisonedPersonInvoice(ByRef tx As System.Data.IDbTransaction, _
               ByVal basic As BasicInfo) Implements ISpecificImprisonedPersonInvoiceDAO.DeleteImprisonedPersonInvoice

            '施設入所者明細書DELETE文の作成
            Dim sqlText As String = CreateDeleteImprisonedPersonSql()

            '施設入所者明細(詳細)DELETE文の作成
            Dim detailSqlText As String = CreateDeleteImprisonedPersonDetailSql()

            ' Both DELETE statements use the same six-column key, so every header and detail row
            ' for one invoice is removed, and no other invoice is touched.
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand
                Using command
                command.CommandText = sqlText
                ' Enlisting the command in tx lets the deletes be rolled back together with the
                ' inserts that InsertImprisonedPersonInvoice runs afterwards.
                command.Transaction = tx

                'パラメータの設定
                SetDeleteImprisonedPersonParameters(command, basic)
                ' Deleting zero rows is not an error, so a first-time save of a new key passes
                ' through both deletes and goes on to insert.
                command.ExecuteNonQuery()

                command.CommandText = detailSqlText
                ' The parameters are rebuilt with the same key values because the helper clears
                ' the collection first; the detail DELETE has its own six markers in the same
                ' order.
                SetDeleteImprisonedPersonParameters(command, basic)
                command.ExecuteNonQuery()
                End Using


            Catch ex As OleDbException
                ' sqlText is the header DELETE, so it is logged even when the failure came from
                ' the detail DELETE.
                LogUtil.WriteLog(ex, sqlText, basic)
                '削除時例外が発生した場合
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, ex)

            End Try
        End Sub

#End Region

#Region "施設入所者明細書情報 取得処理"

        ''' <summary>
        ''' 施設入所者明細書を取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns>入所者明細書情報</returns>
        Public Function FindImprisonedPersonInvoice(ByRef con As IDbConnection, _
                  ByVal basic As BasicInfo) As SpecificImprisonedPerson Implements ISpecificImprisonedPersonInvoiceDAO.FindImprisonedPersonInvoice

            ' 入所者情報SQLの作成
            Dim sqlText As String = CreateFindImprisonedPersonSql()

            ' Reads run on a connection without a transaction, so they see only data the database
            ' makes visible outside any uncommitted caller transaction.
            Try

                Dim command As IDbCommand = con.CreateCommand
                Using command
                command.CommandText = sqlText
                ' The header query and the detail query share SetFindImprisonedPersonParameters
                ' because their WHERE clauses list the same six key columns in the same order.
                command.Connection = con

                'パラメータの設定
                SetFindImprisonedPersonParameters(command, basic)

                'レコード1件(SQL上1件しか該当しないため)を取得する
                Dim imprisonedPerson As SpecificImprisonedPerson = Nothing
                ' imprisonedPerson stays Nothing when no row matches the key, and Nothing is what
                ' the caller then receives.
                Dim dataReader As IDataReader = command.ExecuteReader()
                Using dataReader
                While dataReader.Read()

                    imprisonedPerson = AssembleImprisonedPersonInfo(dataReader)
                    ' Leaving the loop after the first row means any further rows sharing the key
                    ' are ignored and never read.
                    Exit While

                End While

                dataReader.Close()
                End Using

                command.Dispose()

                ' Returns either the header assembled from the first row or Nothing; the detail
                ' rows are not loaded here and come only from FindImprisonedPersonDetailInvoice.
                Return imprisonedPerson
                End Using

            Catch ex As OleDbException
                'データ取得時例外が発生した場合
                LogUtil.WriteLog(ex, sqlText, Nothing)
                ' No BasicInfo is passed to the log on read failures, so only the exception and
                ' the SELECT text are recorded.
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, ex)

            End Try

        End Function

        ''' <summary>
        ''' 入所者明細情報を取得します
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns>入所者明細書明細情報リスト</returns>
        Public Function FindImprisonedPersonDetailInvoice(ByRef con As IDbConnection, _
                  ByVal basic As BasicInfo) As IList Implements ISpecificImprisonedPersonInvoiceDAO.FindImprisonedPersonDetailInvoice
            ' SQLの作成
            Dim sqlText As String = CreateFindImprisonedPersonDetailSql()

            Try

                Dim command As IDbCommand = con.CreateCommand
                Using command
                command.CommandText = sqlText
                ' The detail SELECT has no ORDER BY, so the list comes back in whatever order the
                ' database returns the rows.
                command.Connection = con

                'パラメータの設定
                SetFindImprisonedPersonParameters(command, basic)

                '取得した明細情報リストを返却用オブジェクト（リスト）にセットする
                Dim detailInfoList As IList = New ArrayList()
                ' Each row read becomes one detail object, so the list length equals the number of
                ' matching T3SKJ02 rows.
                Dim dataReader As IDataReader = command.ExecuteReader()
                Using dataReader
                While dataReader.Read()

                    Dim detailInfo As SpecificImprisonedPersonDetail = _
                           AssembleImprisonedPersonDetailInfo(dataReader)

                    ' ArrayList accepts the assembled objects untyped; callers cast items back to
                    ' SpecificImprisonedPersonDetail, as the insert loop does.
                    detailInfoList.Add(detailInfo)

                End While

                dataReader.Close()
                End Using

                command.Dispose()

                ' A key with no detail rows yields an empty list rather than Nothing.
                Return detailInfoList
                End Using
            Catch ex As OleDbException
                'データ取得時例外が発生した場合
                LogUtil.WriteLog(ex, sqlText, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, ex)
            End Try
        End Function
#End Region

#Region "プライベートメソッド"

#Region "入所者明細書明細INSERT文作成メソッド"

        ''' <summary>
        ''' 入所者明細書明細INSERT文を作成します
        ''' </summary>
        ''' <returns>入所者明細書明細INSERT文</returns>
        Private Function CreateInsertImprisonedPersonDetailSql() As String

            Dim sql As New StringBuilder()

            ' Each fragment ends with a space or comma so the appended pieces join into valid SQL;
            ' the column list below must stay in step with
            ' SetInsertImprisonedPersonDetailParameters.
            sql.Append("INSERT INTO T3SKJ02 (")
            ' The first six columns are the invoice key shared with T3SKJ01; the remaining sixteen
            ' describe one service line.
            sql.Append("    DB_JGS_BAN, ")              '事業所番号
            sql.Append("    DB_SVSTKY_YMM, ")           'サービス提供年月
            sql.Append("    DB_SKYYMMJUN_BAN, ")        '請求年月順序番号
            sql.Append("    DB_YSK_BAN, ")              '様式番号
            sql.Append("    DB_HHS_BAN, ")              '被保険者番号
            sql.Append("    DB_PWI_BAN, ")              '証記載保険者番号
            sql.Append("    DB_RECJUN_BAN, ")           '（レコード連番）
            sql.Append("    DB_SVSSYU_COD, ")           'サービス種類コード
            sql.Append("    DB_SVSKMK_COD, ")           'サービス項目コード
            sql.Append("    DB_RECSYB_COD, ")           'レコード種別コード
            sql.Append("    DB_HIY_TNK, ")              '費用単価
            sql.Append("    DB_FTNLMT_GAK, ")           '加重算定額の上限の額
            sql.Append("    DB_DAY_SUU, ")              '日数
            sql.Append("    DB_KH1DAY_SUU, ")           '公費1_日数
            sql.Append("    DB_KH2DAY_SUU, ")           '公費2_日数
            sql.Append("    DB_KH3DAY_SUU, ")           '公費3_日数
            sql.Append("    DB_HIY_GAK, ")              '費用額
            sql.Append("    DB_HKNSKY_GAK, ")           '保険請求額
            sql.Append("    DB_KH1FTN_GAK, ")           '公費1_加重算定額
            sql.Append("    DB_KH2FTN_GAK, ")           '公費2_加重算定額
            sql.Append("    DB_KH3FTN_GAK, ")           '公費3_加重算定額
            sql.Append("    DB_RIYFTN_GAK ) ")          '利用者_加重算定額
            ' Twenty-two markers match the twenty-two columns above and the twenty-two parameters
            ' the helper adds; adding a column means changing all three together.
            sql.Append("VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()

        End Function

#End Region

#Region "入所者明細書明細DELETE文作成メソッド"

        ''' <summary>
        ''' 入所者明細書明細のDELETE SQLを作成します。
        ''' </summary>
        ''' <returns>入所者明細書明細DELETE SQL</returns>
        Private Function CreateDeleteImprisonedPersonDetailSql() As String

            Dim sql As New StringBuilder()

            ' The WHERE clause has no record sequence column, so it removes every detail line for
            ' the invoice at once.
            sql.Append("DELETE FROM T3SKJ02 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")        '事業所番号
            sql.Append("    AND DB_SVSTKY_YMM = ? ") 'サービス提供年月
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")        '請求年月順序番号
            sql.Append("    AND DB_YSK_BAN = ? ")            '様式番号
            sql.Append("    AND DB_HHS_BAN = ? ")           '被保険者番号
            ' The last fragment has no trailing space because nothing follows it.
            sql.Append("    AND DB_PWI_BAN = ?")           '証記載保険者番号

            Return sql.ToString()
        End Function
#End Region

#Region "入所者明細書明細SELECT文作成メソッド"

        ''' <summary>
        ''' 入所者明細書明細のFIND SQLを作成します。
        ''' </summary>
        ''' <returns>入所者明細書明細FIND SQL</returns>
        Private Function CreateFindImprisonedPersonDetailSql() As String

            Dim sql As New StringBuilder()

            ' The selected columns exclude the six key columns, which the caller already holds in
            ' basic.
            sql.Append("SELECT ")
            sql.Append("    DB_RECJUN_BAN, ")           '（レコード連番）
            sql.Append("    DB_SVSSYU_COD, ")           'サービス種類コード
            sql.Append("    DB_SVSKMK_COD, ")           'サービス項目コード
            ' The record kind code is selected but AssembleImprisonedPersonDetailInfo never reads
            ' it, so the returned objects do not carry it.
            sql.Append("    DB_RECSYB_COD, ")           'レコード種別コード
            sql.Append("    DB_HIY_TNK, ")              '費用単価
            sql.Append("    DB_FTNLMT_GAK, ")           '加重算定額の上限の額
            sql.Append("    DB_DAY_SUU, ")              '日数
            sql.Append("    DB_KH1DAY_SUU, ")           '公費1_日数
            sql.Append("    DB_KH2DAY_SUU, ")           '公費2_日数
            sql.Append("    DB_KH3DAY_SUU, ")           '公費3_日数
            sql.Append("    DB_HIY_GAK, ")              '費用額
            sql.Append("    DB_HKNSKY_GAK, ")           '保険請求額
            sql.Append("    DB_KH1FTN_GAK, ")           '公費1_加重算定額
            sql.Append("    DB_KH2FTN_GAK, ")           '公費2_加重算定額
            sql.Append("    DB_KH3FTN_GAK, ")           '公費3_加重算定額
            sql.Append("    DB_RIYFTN_GAK ")            '利用者_加重算定額

            sql.Append("FROM T3SKJ02 ")

            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")        '事業所番号
            sql.Append("    AND DB_SVSTKY_YMM = ? ") 'サービス提供年月
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")        '請求年月順序番号
            sql.Append("    AND DB_YSK_BAN = ? ")            '様式番号
            sql.Append("    AND DB_HHS_BAN = ? ")           '被保険者番号
            sql.Append("    AND DB_PWI_BAN = ?")           '証記載保険者番号

            Return sql.ToString()
        End Function
#End Region

#Region "入所者明細書INSERT SQL"

        ''' <summary>
        ''' 施設入所者明細書のINSERT文を作成します。
        ''' </summary>
        ''' <returns>INSERT SQL</returns>
        Private Function CreateInsertImprisonedPersonSql() As String

            Dim sql As New StringBuilder()

            ' The header table stores totals per invoice; its key columns match the first six
            ' columns of the detail table.
            sql.Append("INSERT INTO T3SKJ01 (")

            sql.Append("    DB_JGS_BAN, ")                '事業所番号
            sql.Append("    DB_SVSTKY_YMM, ")             'サービス提供年月
            sql.Append("    DB_SKYYMMJUN_BAN, ")          '請求年月順序番号
            sql.Append("    DB_YSK_BAN, ")                '様式番号
            sql.Append("    DB_HHS_BAN, ")                '被保険者番号
            sql.Append("    DB_PWI_BAN, ")                '証記載保険者番号
            ' The twelve amount columns come in three blocks, one per public expense slot, each
            ' with a load total, a claimed amount and a personal monthly load sum.
            sql.Append("    DB_HIYGKI_GAK, ")             '費用額_合計額
            sql.Append("    DB_HKNSKYGKI_GAK, ")          '保険請求額_合計額
            sql.Append("    DB_RIYFTNGKI_GAK, ")          '利用者_加重算定額_合計額
            sql.Append("    DB_KH1FTNGKI_GAK, ")          '公費1_加重算定額_合計額
            sql.Append("    DB_KH1SKY_GAK, ")             '公費1_請求額
            sql.Append("    DB_KH1HNNFTN_GAK, ")          '公費1_個人負担_加重算定額_月額計
            sql.Append("    DB_KH2FTNGKI_GAK, ")          '公費2_加重算定額_合計額
            sql.Append("    DB_KH2SKY_GAK, ")             '公費2_請求額
            sql.Append("    DB_KH2HNNFTN_GAK, ")          '公費2_個人負担_加重算定額_月額計
            sql.Append("    DB_KH3FTNGKI_GAK, ")          '公費3_加重算定額_合計額
            sql.Append("    DB_KH3SKY_GAK, ")             '公費3_請求額
            sql.Append("    DB_KH3HNNFTN_GAK ) ")         '公費3_個人負担_加重算定額_月額計

            ' Eighteen markers match the six key columns plus twelve amounts, in the order
            ' SetInsertImprisonedPersonParameters adds them.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()
        End Function
#End Region

#Region "入所者明細書DELETE SQL"

        ''' <summary>
        ''' 入所者明細書のDELETE文を作成します。
        ''' </summary>
        ''' <returns>施設入所者DELETE SQL</returns>
        Private Function CreateDeleteImprisonedPersonSql() As String

            Dim sql As New StringBuilder()

            ' This is the same six-column key as the detail DELETE, so header and details for one
            ' invoice are removed together.
            sql.Append("DELETE FROM T3SKJ01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")       'サービス提供年月
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")    '請求年月順序番号
            sql.Append("    AND DB_YSK_BAN = ? ")          '様式番号
            sql.Append("    AND DB_HHS_BAN = ? ")          '被保険者番号
            sql.Append("    AND DB_PWI_BAN = ?")           '証記載保険者番号

            Return sql.ToString()
        End Function
#End Region


#Region "入所者明細書SELECT SQL"

        ''' <summary>
        ''' 入所者明細書のFIND文を作成します。
        ''' </summary>
        ''' <returns>入所者明細書FIND SQL</returns>
        Private Function CreateFindImprisonedPersonSql() As String

            Dim sql As New StringBuilder()

            ' Only the twelve amount columns are read back; AssembleImprisonedPersonInfo looks
            ' each one up by name, so names must match those here.
            sql.Append("SELECT ")
            sql.Append("    DB_HIYGKI_GAK, ")           '費用額_合計額
            sql.Append("    DB_HKNSKYGKI_GAK, ")        '保険請求額_合計額
            sql.Append("    DB_RIYFTNGKI_GAK, ")        '利用者_加重算定額_合計額
            sql.Append("    DB_KH1FTNGKI_GAK, ")        '公費1_加重算定額_合計額
            sql.Append("    DB_KH1SKY_GAK, ")           '公費1_請求額
            sql.Append("    DB_KH1HNNFTN_GAK, ")        '公費1_個人負担_加重算定額_月額計
            sql.Append("    DB_KH2FTNGKI_GAK, ")        '公費2_加重算定額_合計額
            sql.Append("    DB_KH2SKY_GAK, ")           '公費2_請求額
            sql.Append("    DB_KH2HNNFTN_GAK, ")        '公費2_個人負担_加重算定額_月額計
            sql.Append("    DB_KH3FTNGKI_GAK, ")        '公費3_加重算定額_合計額
            sql.Append("    DB_KH3SKY_GAK, ")           '公費3_請求額
            sql.Append("    DB_KH3HNNFTN_GAK ")         '公費3_個人負担_加重算定額_月額計
            sql.Append("FROM T3SKJ01 ")
            sql.Append("WHERE ")
            ' These key conditions are in the same order as the detail SELECT's, which lets one
            ' parameter helper serve both queries.
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")       'サービス提供年月
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")    '請求年月順序番号
            sql.Append("    AND DB_YSK_BAN = ? ")          '様式番号
            sql.Append("    AND DB_HHS_BAN = ? ")          '被保険者番号
            sql.Append("    AND DB_PWI_BAN = ?")           '証記載保険者番号

            Return sql.ToString()
        End Function
#End Region

#Region "パラメーター設定"

#Region "入所者明細書明細Insert系パラメーター設定"

        ''' <summary>
        ''' 入所者明細書(明細)INSERT用パラメーターの設定を行います
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="recuperation">施設入所者明細情報</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetInsertImprisonedPersonDetailParameters(ByRef command As IDbCommand, _
               ByVal recuperation As SpecificImprisonedPersonDetail, ByVal basic As BasicInfo)

            'パラメータクリア
            command.Parameters.Clear()

            ' OLE DB binds by position, not by name, so these names only label the values; the
            ' order of Add calls must follow the INSERT column list exactly.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
            command.Parameters.Add(New OleDbParameter("DB_RECJUN_BAN", recuperation.GetRecordSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", recuperation.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", recuperation.GetServiceItemCode()))
            ' The record kind code is fixed at the string "11" for every detail row instead of
            ' being taken from the detail object; the cast to Object makes the call use the
            ' name-and-value constructor.
            command.Parameters.Add(New OleDbParameter("DB_RECSYB_COD", CType("11", Object)))
            command.Parameters.Add(New OleDbParameter("DB_HIY_TNK", recuperation.GetCostUnitPrice()))
            command.Parameters.Add(New OleDbParameter("DB_FTNLMT_GAK", recuperation.GetAmountLoadLimit()))
            command.Parameters.Add(New OleDbParameter("DB_DAY_SUU", recuperation.GetDays()))
            ' The argument 1, 2 or 3 selects a public expense slot, and the three calls must stay
            ' in KH1, KH2, KH3 order to line up with their columns.
            command.Parameters.Add(New OleDbParameter("DB_KH1DAY_SUU", recuperation.GetPublicExpenseDays(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH2DAY_SUU", recuperation.GetPublicExpenseDays(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH3DAY_SUU", recuperation.GetPublicExpenseDays(3)))
            command.Parameters.Add(New OleDbParameter("DB_HIY_GAK", recuperation.GetAmountCost()))
            command.Parameters.Add(New OleDbParameter("DB_HKNSKY_GAK", recuperation.GetInsuranceAmountClaimed()))
            ' The weighted amounts use the same slot numbering as the day counts above, again in
            ' column order.
            command.Parameters.Add(New OleDbParameter("DB_KH1FTN_GAK", recuperation.GetPublicExpenseWeightedAmount(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH2FTN_GAK", recuperation.GetPublicExpenseWeightedAmount(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH3FTN_GAK", recuperation.GetPublicExpenseWeightedAmount(3)))
            command.Parameters.Add(New OleDbParameter("DB_RIYFTN_GAK", recuperation.GetUserWeightedAmount()))
        End Sub

#End Region

#Region "入所者明細書Insert系パラメーター設定"

        ''' <summary>
        ''' 入所者明細書系のINSERTパラメーター設定を行います。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="imprisonedPerson">施設入所者情報</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetInsertImprisonedPersonParameters(ByRef command As IDbCommand, _
               ByVal imprisonedPerson As SpecificImprisonedPerson, ByVal basic As BasicInfo)

            'パラメータクリア
            command.Parameters.Clear()

            ' The six key parameters come first, matching the first six columns of the header
            ' INSERT.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
            command.Parameters.Add(New OleDbParameter("DB_HIYGKI_GAK", imprisonedPerson.GetCostAmountTotal()))
            command.Parameters.Add(New OleDbParameter("DB_HKNSKYGKI_GAK", imprisonedPerson.GetInsuranceAmountClaimedTotal()))
            command.Parameters.Add(New OleDbParameter("DB_RIYFTNGKI_GAK", imprisonedPerson.GetUserWeightedAmountTotal()))
            ' Each slot's three values are added together, load total, claimed amount and monthly
            ' sum, matching the column blocks in the INSERT.
            command.Parameters.Add(New OleDbParameter("DB_KH1FTNGKI_GAK", imprisonedPerson.GetPublicExpenseLoadAmountTotal(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH1SKY_GAK", imprisonedPerson.GetPublicExpenseAmountClaimed(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH1HNNFTN_GAK", imprisonedPerson.GetPersonLoadMonthlySum(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH2FTNGKI_GAK", imprisonedPerson.GetPublicExpenseLoadAmountTotal(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH2SKY_GAK", imprisonedPerson.GetPublicExpenseAmountClaimed(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH2HNNFTN_GAK", imprisonedPerson.GetPersonLoadMonthlySum(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH3FTNGKI_GAK", imprisonedPerson.GetPublicExpenseLoadAmountTotal(3)))
            command.Parameters.Add(New OleDbParameter("DB_KH3SKY_GAK", imprisonedPerson.GetPublicExpenseAmountClaimed(3)))
            command.Parameters.Add(New OleDbParameter("DB_KH3HNNFTN_GAK", imprisonedPerson.GetPersonLoadMonthlySum(3)))


        End Sub

#End Region

#Region "入所者明細書DELETE系パラメーターの設定"

        ''' <summary>
        '''  削除用パラメータを設定します。
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <param name="command">コマンド</param>
        Private Sub SetDeleteImprisonedPersonParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)

            'パラメータクリア
            command.Parameters.Clear()

            ' These six Add calls follow the WHERE clause order office, service month, sequence,
            ' style, insured, insurance.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))

        End Sub

#End Region

#Region "入所者明細書SELECT系パラメーター設定"

        ''' <summary>
        ''' 入所者明細Find系のパラメータ設定を行います。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetFindImprisonedPersonParameters(ByRef command As IDbCommand, _
               ByVal basic As BasicInfo)

            'パラメータクリア
            command.Parameters.Clear()

            ' These are the same six key values in the same order as the delete helper, because
            ' both SELECT statements share the DELETE statements' WHERE layout.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))

        End Sub

#End Region

#End Region

#Region "DataReader"

#Region "情報の取得(入所者明細書明細)"

        ''' <summary>
        ''' 施設入所者明細書明細情報をデータリーダーから取得します。
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>施設入所者明細情報</returns>
        Private Function AssembleImprisonedPersonDetailInfo(ByVal dataReader As IDataReader) As SpecificImprisonedPersonDetail

            ' Fills a new detail object from the reader's current row by column name, so the order
            ' of the select list does not matter, but every name read here must appear in it or
            ' the reader lookup fails.
            Dim recuperation As New SpecificImprisonedPersonDetail

            'レコード連番
            recuperation.SetRecordSeqNo( _
                   DBUtil.ToShort(dataReader("DB_RECJUN_BAN")))
            'サービス種類コード
            recuperation.SetServiceKindCode( _
                   DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            'サービス項目コード
            recuperation.SetServiceItemCode( _
                   DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
            '費用単価
            recuperation.SetCostUnitPrice( _
                   DBUtil.ToInt(dataReader("DB_HIY_TNK")))
            '加重算定額の上限の額
            recuperation.SetAmountLoadLimit( _
                   DBUtil.ToInt(dataReader("DB_FTNLMT_GAK")))
            '日数
            recuperation.SetDays( _
                   DBUtil.ToShort(dataReader("DB_DAY_SUU")))
            '公費1_日数
            recuperation.SetPublicExpenseDays( _
                   DBUtil.ToShort(dataReader("DB_KH1DAY_SUU")), 1)
            '公費2_日数
            recuperation.SetPublicExpenseDays( _
                   DBUtil.ToShort(dataReader("DB_KH2DAY_SUU")), 2)
            '公費3_日数
            recuperation.SetPublicExpenseDays( _
                   DBUtil.ToShort(dataReader("DB_KH3DAY_SUU")), 3)
            '費用額
            recuperation.SetAmountCost( _
                   DBUtil.ToLng(dataReader("DB_HIY_GAK")))
            '保険請求額
            recuperation.SetInsuranceAmountClaimed( _
                   DBUtil.ToLng(dataReader("DB_HKNSKY_GAK")))
            '公費1_加重算定額
            recuperation.SetPublicExpenseWeightedAmount( _
                   DBUtil.ToLng(dataReader("DB_KH1FTN_GAK")), 1)
            '公費2_加重算定額
            recuperation.SetPublicExpenseWeightedAmount( _
                   DBUtil.ToLng(dataReader("DB_KH2FTN_GAK")), 2)
            '公費3_加重算定額
            recuperation.SetPublicExpenseWeightedAmount( _
                   DBUtil.ToLng(dataReader("DB_KH3FTN_GAK")), 3)

            '利用者_加重算定額
            recuperation.SetUserWeightedAmount( _
                   DBUtil.ToLng(dataReader("DB_RIYFTN_GAK")))


            ' The returned detail holds no key values; they exist only in basic on the caller's
            ' side.
            Return recuperation

        End Function

#End Region

#Region "情報の取得(入所者明細書)"

        ''' <summary>
        ''' 入所者明細書をデータリーダーから取得します。
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>入所者明細書入所者情報</returns>
        Private Function AssembleImprisonedPersonInfo(ByVal dataReader As IDataReader) As SpecificImprisonedPerson


            ' Builds the header from the current row, with three values for each of public expense
            ' slots 1 to 3, read by name and converted to Long through DBUtil.ToLng.
            Dim imprisonedPerson As New SpecificImprisonedPerson

            '費用額_合計額
            imprisonedPerson.SetCostAmountTotal( _
                          DBUtil.ToLng(dataReader("DB_HIYGKI_GAK")))
            '保険請求額_合計額
            imprisonedPerson.SetInsuranceAmountClaimedTotal( _
                    DBUtil.ToLng(dataReader("DB_HKNSKYGKI_GAK")))
            '利用者_加重算定額_合計額
            imprisonedPerson.SetUserWeightedAmountTotal( _
                        DBUtil.ToLng(dataReader("DB_RIYFTNGKI_GAK")))
            '公費1_加重算定額_合計額
            imprisonedPerson.SetPublicExpenseLoadAmountTotal( _
                        DBUtil.ToLng(dataReader("DB_KH1FTNGKI_GAK")), 1)
            '公費1_請求額
            imprisonedPerson.SetPublicExpenseAmountClaimed( _
                        DBUtil.ToLng(dataReader("DB_KH1SKY_GAK")), 1)
            '公費1_個人負担_加重算定額_月額計
            imprisonedPerson.SetPersonLoadMonthlySum( _
                        DBUtil.ToLng(dataReader("DB_KH1HNNFTN_GAK")), 1)
            '公費2_加重算定額_合計額
            imprisonedPerson.SetPublicExpenseLoadAmountTotal( _
                        DBUtil.ToLng(dataReader("DB_KH2FTNGKI_GAK")), 2)
            '公費2_請求額
            imprisonedPerson.SetPublicExpenseAmountClaimed( _
                        DBUtil.ToLng(dataReader("DB_KH2SKY_GAK")), 2)
            '公費2_個人負担_加重算定額_月額計
            imprisonedPerson.SetPersonLoadMonthlySum( _
                        DBUtil.ToLng(dataReader("DB_KH2HNNFTN_GAK")), 2)

            '公費3_加重算定額_合計額
            imprisonedPerson.SetPublicExpenseLoadAmountTotal( _
                        DBUtil.ToLng(dataReader("DB_KH3FTNGKI_GAK")), 3)
            '公費3_請求額
            imprisonedPerson.SetPublicExpenseAmountClaimed( _
                        DBUtil.ToLng(dataReader("DB_KH3SKY_GAK")), 3)
            '公費3_個人負担_加重算定額_月額計
            imprisonedPerson.SetPersonLoadMonthlySum( _
                        DBUtil.ToLng(dataReader("DB_KH3HNNFTN_GAK")), 3)

            ' The header object holds amounts only, with no key values and no detail list;
            ' FindImprisonedPersonDetailInvoice loads the details separately.
            Return imprisonedPerson

        End Function

#End Region

#End Region

#End Region
    End Class
End Namespace
