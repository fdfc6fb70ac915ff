' Stores and reads one invoice's summary row in table T3KIN01 and its detail rows in table T3KIN02
' through a single shared instance. Both tables are keyed by the same six values from BasicInfo:
' office number, service year-month, invoice year-month sequence number, style number, insured
' number and insurance number. Writes run on the caller's transaction; reads run on the caller's
' connection. Every SQL text uses positional "?" placeholders, so each parameter setter must add
' its OleDb parameters in exactly the column order of the statement it serves. An OleDbException
' is logged together with the SQL text that was running, then rethrown wrapped in a DAOException
' carrying message "DAO002".
Imports System.Data.OleDb
Imports System.Text

Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO

    ''' <summary>
    ''' The class implements IRecuperationEmergencyInvoiceDAO and keeps no instance fields, so one
    ''' shared object can serve every caller. The private constructor leaves GetInstance as the only
    ''' way to obtain it.
    ''' </summary>
    Public Class RecuperationEmergencyInvoiceDAO

        Implements IRecuperationEmergencyInvoiceDAO

#Region " Singletonパターン "

        ''' <summary>
        ''' This field is created once, when the class is first used, and is the only instance that
        ''' ever exists.
        ''' </summary>
        Private Shared singleton As New RecuperationEmergencyInvoiceDAO()
        '''-----------------------------------------------------------------------
        ''' <summary>
        ''' RecuperationEmergencyInvoiceDAO インスタンス取得処理.
        ''' </summary>
        '''-----------------------------------------------------------------------
        Public Shared Function GetInstance() As RecuperationEmergencyInvoiceDAO
            ' Every call returns the same object, so callers share it and must not expect per-call
            ' state.
            Return singleton
        End Function

        '''-----------------------------------------------------------------------
        ''' <summary>
        ''' RecuperationEmergencyInvoiceDAO コンストラクタ.
        ''' </summary>
        '''-----------------------------------------------------------------------
        Private Sub New()
        End Sub

#End Region

        '''-----------------------------------------------------------------------
        ''' <summary>
        ''' 施術療養費請求書（補装具）情報の挿入処理(外部公開用).
        ''' これまでの該当データを削除し、新規挿入を行います.
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="recuperation">施術療養費請求書（補装具）情報</param>
        ''' <param name="basic">請求書基本情報</param>
        '''-----------------------------------------------------------------------
        Public Sub InsertRecuperationInvoice(ByRef tx As System.Data.IDbTransaction, _
                                            ByVal recuperation As IRecuperationEmergencyInvoice, _
                                            ByVal basic As BasicInfo) _
                                            Implements IRecuperationEmergencyInvoiceDAO.InsertRecuperationInvoice

            ' Delete and insert run on the same tx, so the removal of old rows and the writing of
            ' new rows commit or roll back together. Committing or rolling back is left to the
            ' caller. Only DAOException is caught here, and both called methods turn
            ' OleDbException into DAOException before it arrives.
            Try

                ' 先ず存在するデータをDeleteする
                DeleteRecuperationInvoice(tx, basic)

                ' This runs after the delete, so the new summary and detail rows replace, rather
                ' than add to, any rows already held under the same six key values.
                InsertOnlyRecuperationInvoice(tx, recuperation, basic)

            Catch ex As DAOException
                ' 例外をそのままthrowします。
                Throw ex
            End Try

        End Sub

        '''-----------------------------------------------------------------------
        ''' <summary>
        ''' 施術療養費請求書情報の挿入処理.
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="recuperation">施術療養費請求書情報</param>
        ''' <param name="basic">請求書基本情報</param>
        '''-----------------------------------------------------------------------
        Public Sub InsertOnlyRecuperationInvoice(ByRef tx As System.Data.IDbTransaction, _
                                                ByVal recuperation As IRecuperationEmergencyInvoice, _
                                                ByVal basic As BasicInfo) _
                                                Implements IRecuperationEmergencyInvoiceDAO.InsertOnlyRecuperationInvoice

            ' Insert用のSQL文の作成
            Dim sqlConsolidating As String = CreateInsertRecuperationConsolidatingSql()
            ' sqlLog follows whichever statement is running. It starts as the summary insert and
            ' is switched to the detail insert further down, so a failure is logged with the SQL
            ' that actually failed.
            Dim sqlLog As String = sqlConsolidating

            ' One command carries first the summary insert and then every detail insert.
            Try
                ' パラメータ設定処理
                Dim command As IDbCommand
                ' The command comes from the transaction's own connection and is enlisted in tx
                ' below. OleDb rejects running a command on a connection with a pending
                ' transaction unless the command's Transaction is set.
                command = tx.Connection.CreateCommand()
                ' Using disposes the command on every exit from the block, including when
                ' ExecuteNonQuery throws.
                Using command

                ' SQL文の設定
                command.CommandText = sqlConsolidating

                ' パラメータアタッチ
                command.Transaction = tx

                ' 総計情報の保存
                SetInsertRecuperationConsolidatingParameters(command, recuperation, basic)

                ' SQLの実行
                command.ExecuteNonQuery()

                '==========================================================

                ' 明細情報の保存
                Dim sqlDetail As String = CreateInsertRecuperationDetailSql()
                ' The same command object is reused for the details. Its Transaction setting stays
                ' in place, and only the text and the parameters change.
                command.CommandText = sqlDetail
                ' From here on a failure is logged with the detail insert SQL instead of the
                ' summary insert SQL.
                sqlLog = sqlDetail

                ' The detail list comes from the invoice object. Each element is cast below to
                ' RecuperationEmergencyDetail, and an element of any other type makes CType throw
                ' an InvalidCastException, which is not an OleDbException and is not caught here.
                Dim detailList As Collections.IList = recuperation.GetDetailList()

                ' The upper bound is Count - 1 because the loop starts at 0. For example, three
                ' details give len = 2 and indexes 0, 1 and 2. An empty list gives len = -1, the
                ' loop body never runs, and only the summary row is written.
                Dim len As Integer = detailList.Count - 1

                Dim index As Integer
                ' Each pass writes one T3KIN02 row, in list order.
                For index = 0 To len

                    ' Each detail row gets the same six key values as the summary row plus its own
                    ' sequence number from GetSeqNo. The setter below clears and refills all
                    ' parameters on every pass.
                    Dim detail As RecuperationEmergencyDetail = CType(detailList(index), RecuperationEmergencyDetail)

                    ' パラメータアタッチ
                    SetInsertRecuperationDetailParameters(command, detail, basic)

                    ' SQLの実行 
                    command.ExecuteNonQuery()

                Next
                End Using

            Catch ex As System.Data.OleDb.OleDbException
                ' ログを出力します。
                LogUtil.WriteLog(ex, sqlLog, basic)

                ' DAO例外としてthrowします。
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Sub

        '''-----------------------------------------------------------------------
        ''' <summary>
        ''' 施術療養費請求書（補装具）情報の削除処理.
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="basic">請求書基本情報</param>
        '''-----------------------------------------------------------------------
        Public Sub DeleteRecuperationInvoice(ByRef tx As System.Data.IDbTransaction, _
                                            ByVal basic As BasicInfo) Implements IRecuperationEmergencyInvoiceDAO.DeleteRecuperationInvoice

            ' Delete用のSQL文の作成
            Dim sqlConsolidating As String = CreateDeleteRecuperationConsolidatingSql()

            ' Both delete statements use the same six-column WHERE clause, so one parameter setter
            ' serves both.
            Dim sqlDetail As String = CreateDeleteRecuperationDetailSql()

            ' A single command runs the summary delete first and then the detail delete.
            Try
                ' パラメータ設定処理
                Dim command As IDbCommand
                ' As in the insert path, the command is built from the transaction's connection
                ' and enlisted in tx before it executes.
                command = tx.Connection.CreateCommand()
                Using command

                ' SQL文の設定
                command.CommandText = sqlConsolidating

                ' パラメータアタッチ
                command.Transaction = tx
                ' The setter clears any parameters before adding the six key values, so calling it
                ' again after the command text changes is harmless.
                SetDeleteRecuperationParameters(command, basic)

                ' SQLの実行
                command.ExecuteNonQuery()

                ' The detail delete runs second and removes every detail row for the key, however
                ' many there are. A DELETE that matches no rows simply affects zero rows, so the
                ' first save of an invoice passes through here without error.
                command.CommandText = sqlDetail
                ' The parameters are rebuilt for the new command text. The values are identical,
                ' but Clear and Add keep the positional order certain.
                SetDeleteRecuperationParameters(command, basic)
                ' The result of ExecuteNonQuery is not checked, so the number of deleted rows
                ' never affects the outcome.
                command.ExecuteNonQuery()
                '==========================================================
                End Using

            Catch ex As System.Data.OleDb.OleDbException
                ' ログを出力します。
                LogUtil.WriteLog(ex, sqlConsolidating, basic)

                ' DAO例外としてthrowします。
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Sub

        '''-----------------------------------------------------------------------
        ''' <summary>
        ''' 施術療養費請求書（補装具）情報の検索処理(明細).
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <returns>施術療養費請求書（補装具）情報.</returns>
        '''-----------------------------------------------------------------------
        Public Function FindRecuperationDetailInvoice(ByRef con As System.Data.IDbConnection, _
                                             ByVal basic As BasicInfo) As System.Collections.IList _
                                            Implements IRecuperationEmergencyInvoiceDAO.FindRecuperationDetailInvoice

            ' SQL文の作成
            Dim sqlDetail As String = CreateFindRecuperationDetailSql()

            ' No transaction is attached on this read path; the query runs directly on con.
            Try
                ' パラメータ設定処理
                Dim command As IDbCommand
                ' The command is created from the caller's connection, which must already be open
                ' for ExecuteReader to succeed.
                command = con.CreateCommand()

                ' SQL文の設定
                command.CommandText = sqlDetail
                ' The command is bound to con, the same connection it was created from.
                command.Connection = con

                ' パラメータアタッチ
                SetFindRecuperationParameters(command, basic)

                ' SQL文の実行(パラメータバインド)
                Dim detailReader As System.Data.IDataReader

                ' The list starts empty, so a key with no detail rows yields an empty list rather
                ' than Nothing.
                Dim detailList As System.Collections.IList = New ArrayList()

                '' 複数レコードをループしながら処理
                detailReader = command.ExecuteReader()
                ' Using disposes the reader even if building a detail throws part way through the
                ' rows.
                Using detailReader
                ' Rows come back sorted by DB_MSIRECJUN_BAN because of the ORDER BY clause, so the
                ' list follows the detail sequence numbers.
                While detailReader.Read()

                    ' 明細情報を作成
                    Dim detail As RecuperationEmergencyDetail = AssembleRecuperationDetailInfo(detailReader)
                    ' Each row becomes a fresh RecuperationEmergencyDetail, so list entries share
                    ' no state.
                    detailList.Add(detail)

                End While

                ' Closing the reader here releases it before the command is disposed below.
                detailReader.Close()
                End Using

                ' commandの明示的破棄
                command.Dispose()

                ' Callers receive an ArrayList typed as IList, holding only
                ' RecuperationEmergencyDetail items.
                Return detailList

            Catch ex As System.Data.OleDb.OleDbException
                ' ログを出力し、DAO例外としてthrowします。
                LogUtil.WriteLog(ex, sqlDetail, Nothing)
                ' The log call receives Nothing instead of basic, so key values do not appear in
                ' this log entry.
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Function
        '-----------------------------------------------------------------------
        ''' <summary>
        ''' 施術療養費請求書（補装具）情報の検索処理(外部公開用).
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <returns>施術療養費請求書情報.</returns>
        ''' <remarks>該当データが存在しない場合はnullを戻します.</remarks>
        '''-----------------------------------------------------------------------
        Public Function FindRecuperationInvoice(ByRef con As System.Data.IDbConnection, _
                                             ByVal basic As BasicInfo) As RecuperationEmergency _
                                            Implements IRecuperationEmergencyInvoiceDAO.FindRecuperationInvoice

            ' SQL文の作成
            Dim sqlConsolidating As String = CreateFindRecuperationConsolidatingSql()

            ' Only the summary table is read here; detail rows come from
            ' FindRecuperationDetailInvoice.
            Try
                ' パラメータ設定処理
                Dim command As IDbCommand
                ' As in the detail search, the command is built on the caller's connection without
                ' a transaction.
                command = con.CreateCommand()

                ' SQL文の設定
                command.CommandText = sqlConsolidating
                ' The command is bound to the caller's connection.
                command.Connection = con

                ' パラメータアタッチ
                SetFindRecuperationParameters(command, basic)

                ' SQL文の実行(パラメータバインド)
                Dim consolidationReader As System.Data.IDataReader
                ' This stays Nothing when no row matches, and that is the documented return for an
                ' absent invoice.
                Dim consolidation As RecuperationEmergency = Nothing

                '' 複数レコードをループしながら処理
                consolidationReader = command.ExecuteReader()
                ' Using disposes the reader on every exit, including an exception while assembling
                ' the summary.
                Using consolidationReader
                ' Only the first row is used: Exit While leaves the loop after one assembly. This
                ' query has no ORDER BY, so if several rows matched, which one comes first is up
                ' to the database.
                While consolidationReader.Read()

                    ' 総計情報を作成
                    consolidation = AssembleRecuperationConsolidatingInfo(consolidationReader)

                    ' 情報を作成を抜ける
                    Exit While
                End While

                ' The reader is closed before the command is disposed.
                consolidationReader.Close()
                End Using
                '==========================================================
                ' commandの明示的破棄
                command.Dispose()

                ' The result is either one assembled summary or Nothing.
                Return consolidation
            Catch ex As System.Data.OleDb.OleDbException
                ' ログを出力し、DAO例外としてthrowします。
                LogUtil.WriteLog(ex, sqlConsolidating, Nothing)
                ' The original OleDbException is kept as the inner exception of the DAOException.
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Function

        '-----------------------------------------------------------------------
        ' <summary>
        ' 施術療養費請求書(補装具)情報詳細をInsertするためのSQL文の作成 (T3KIN02)
        ' </summary>
        ' <returns>InsertSQL文</returns>
        '-----------------------------------------------------------------------
        Private Function CreateInsertRecuperationDetailSql() As String

            ' The statement is built fresh on each call and holds no values, only positional
            ' placeholders.
            Dim sql As StringBuilder = New StringBuilder()

            ' The 37 columns listed here are the six key columns, the detail sequence number,
            ' three wound names, three start dates, two day-count and name pairs, and twenty
            ' recapitulation columns. SetInsertRecuperationDetailParameters adds its 37 parameters
            ' in this same order.
            sql.Append("INSERT INTO T3KIN02 (")
            sql.Append("    DB_JGS_BAN, ")
            sql.Append("    DB_SVSTKY_YMM, ")
            sql.Append("    DB_SKYYMMJUN_BAN, ")
            sql.Append("    DB_YSK_BAN, ")
            sql.Append("    DB_HHS_BAN, ")
            sql.Append("    DB_PWI_BAN, ")
            sql.Append("    DB_MSIRECJUN_BAN, ")
            sql.Append("    DB_KKYSAW1XX_KNJ, ")
            sql.Append("    DB_KKYSAW2XX_KNJ, ")
            sql.Append("    DB_KKYSAW3XX_KNJ, ")
            sql.Append("    DB_KKYMETST1_YMD, ")
            sql.Append("    DB_KKYMETST2_YMD, ")
            sql.Append("    DB_KKYMETST3_YMD, ")
            sql.Append("    DB_OSNDAY_SUU, ")
            sql.Append("    DB_OSNMEDNAM_KNJ, ")
            sql.Append("    DB_TINDAY_SUU, ")
            sql.Append("    DB_TINMEDNAM_KNJ, ")
            sql.Append("    DB_SUM01X_MEM, ")
            sql.Append("    DB_SUM02X_MEM, ")
            sql.Append("    DB_SUM03X_MEM, ")
            sql.Append("    DB_SUM04X_MEM, ")
            sql.Append("    DB_SUM05X_MEM, ")
            sql.Append("    DB_SUM06X_MEM, ")
            sql.Append("    DB_SUM07X_MEM, ")
            sql.Append("    DB_SUM08X_MEM, ")
            sql.Append("    DB_SUM09X_MEM, ")
            sql.Append("    DB_SUM10X_MEM, ")
            sql.Append("    DB_SUM11X_MEM, ")
            sql.Append("    DB_SUM12X_MEM, ")
            sql.Append("    DB_SUM13X_MEM, ")
            sql.Append("    DB_SUM14X_MEM, ")
            sql.Append("    DB_SUM15X_MEM, ")
            sql.Append("    DB_SUM16X_MEM, ")
            sql.Append("    DB_SUM17X_MEM, ")
            sql.Append("    DB_SUM18X_MEM, ")
            sql.Append("    DB_SUM19X_MEM, ")
            sql.Append("    DB_SUM20X_MEM ) ")
            ' OleDb fills these placeholders strictly by position and ignores parameter names, so
            ' inserting or moving a column here requires the same change in the detail parameter
            ' setter.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()
        End Function

        '-----------------------------------------------------------------------
        ' <summary>
        ' 施術療養費請求書(補装具)情報詳細を削除するためのSQL文の作成 (T3KIN02)
        ' </summary>
        ' <returns>DeleteSQL文</returns>
        '-----------------------------------------------------------------------
        Private Function CreateDeleteRecuperationDetailSql() As String

            ' The WHERE clause matches on all six key columns, so only the rows of one invoice are
            ' removed.
            Dim sql As StringBuilder = New StringBuilder()

            sql.Append("DELETE FROM T3KIN02 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            ' The six placeholders are filled in this order by SetDeleteRecuperationParameters:
            ' office number, service year-month, invoice sequence, style number, insured number,
            ' insurance number.
            sql.Append("    AND DB_PWI_BAN = ?")

            Return sql.ToString()
        End Function

        '-----------------------------------------------------------------------
        ' <summary>
        ' 施術療養費請求書（補装具）情報を検索するためのSQL文の作成 <br/>
        ' FROM T3KIN02 ※ T3制度ごとにテーブルに分割しない
        ' </summary>
        ' <returns>検索用SQL</returns>
        '-----------------------------------------------------------------------
        Private Function CreateFindRecuperationDetailSql() As String

            ' The key columns are not selected because the caller already holds them in basic.
            ' Only the detail columns read by AssembleRecuperationDetailInfo are returned.
            Dim sql As StringBuilder = New StringBuilder()

            sql.Append("SELECT ")
            ' Each selected name must match a name read in AssembleRecuperationDetailInfo, because
            ' that method looks columns up by name in the reader.
            sql.Append("    DB_MSIRECJUN_BAN, ")
            sql.Append("    DB_KKYSAW1XX_KNJ, ")
            sql.Append("    DB_KKYSAW2XX_KNJ, ")
            sql.Append("    DB_KKYSAW3XX_KNJ, ")
            sql.Append("    DB_KKYMETST1_YMD, ")
            sql.Append("    DB_KKYMETST2_YMD, ")
            sql.Append("    DB_KKYMETST3_YMD, ")
            sql.Append("    DB_OSNDAY_SUU, ")
            sql.Append("    DB_OSNMEDNAM_KNJ, ")
            sql.Append("    DB_TINDAY_SUU, ")
            sql.Append("    DB_TINMEDNAM_KNJ, ")
            sql.Append("    DB_SUM01X_MEM, ")
            sql.Append("    DB_SUM02X_MEM, ")
            sql.Append("    DB_SUM03X_MEM, ")
            sql.Append("    DB_SUM04X_MEM, ")
            sql.Append("    DB_SUM05X_MEM, ")
            sql.Append("    DB_SUM06X_MEM, ")
            sql.Append("    DB_SUM07X_MEM, ")
            sql.Append("    DB_SUM08X_MEM, ")
            sql.Append("    DB_SUM09X_MEM, ")
            sql.Append("    DB_SUM10X_MEM, ")
            sql.Append("    DB_SUM11X_MEM, ")
            sql.Append("    DB_SUM12X_MEM, ")
            sql.Append("    DB_SUM13X_MEM, ")
            sql.Append("    DB_SUM14X_MEM, ")
            sql.Append("    DB_SUM15X_MEM, ")
            sql.Append("    DB_SUM16X_MEM, ")
            sql.Append("    DB_SUM17X_MEM, ")
            sql.Append("    DB_SUM18X_MEM, ")
            sql.Append("    DB_SUM19X_MEM, ")
            sql.Append("    DB_SUM20X_MEM ")
            sql.Append("FROM T3KIN02 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            ' The WHERE placeholders are filled by SetFindRecuperationParameters in the order
            ' written here.
            sql.Append("    AND DB_PWI_BAN = ?")
            ' Sorting by DB_MSIRECJUN_BAN gives a stable detail order, matching the sequence
            ' numbers written on insert.
            sql.Append(" ORDER BY ")
            sql.Append("    DB_MSIRECJUN_BAN")

            Return sql.ToString()
        End Function
        '-----------------------------------------------------------------------
        ' <summary>
        ' 施術療養費請求書（補装具）総計をInsertするためのSQL文の作成 (T3KIN01)
        ' </summary>
        ' <returns>InsertSQL文</returns>
        '-----------------------------------------------------------------------
        Private Function CreateInsertRecuperationConsolidatingSql() As String

            ' This is the summary counterpart of the detail insert, written once per invoice
            ' before any detail rows.
            Dim sql As StringBuilder = New StringBuilder()

            ' The 21 columns are the six keys, DB_RECSYB_COD and fourteen count or unit columns.
            ' SetInsertRecuperationConsolidatingParameters adds exactly 21 parameters in this
            ' order.
            sql.Append("INSERT INTO T3KIN01 (")
            sql.Append("    DB_JGS_BAN, ")
            sql.Append("    DB_SVSTKY_YMM, ")
            sql.Append("    DB_SKYYMMJUN_BAN, ")
            sql.Append("    DB_YSK_BAN, ")
            sql.Append("    DB_HHS_BAN, ")
            sql.Append("    DB_PWI_BAN, ")
            sql.Append("    DB_RECSYB_COD, ")
            sql.Append("    DB_OSNGKIDAY_SUU, ")
            sql.Append("    DB_TINGKIDAY_SUU, ")
            sql.Append("    DB_KKYMTM_TNI, ")
            sql.Append("    DB_KKYMTMDAY_SUU, ")
            sql.Append("    DB_KKYMTMSYK_SUU, ")
            sql.Append("    DB_RIH_TNI, ")
            sql.Append("    DB_SYT_TNI, ")
            sql.Append("    DB_OPE_TNI, ")
            sql.Append("    DB_ANE_TNI, ")
            sql.Append("    DB_RAD_TNI, ")
            sql.Append("    DB_KKYIMTGKI_TNI, ")
            sql.Append("    DB_KH1GKI_TNI, ")
            sql.Append("    DB_KH2GKI_TNI, ")
            sql.Append("    DB_KH3GKI_TNI ) ")
            ' Placeholders bind by position, so this list and the Add order in the summary setter
            ' must stay aligned.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()
        End Function

        '-----------------------------------------------------------------------
        ' <summary>
        ' 施術療養費請求書（補装具）総計を削除するためのSQL文の作成 (T3KIN01)
        ' </summary>
        ' <returns>DeleteSQL文</returns>
        '-----------------------------------------------------------------------
        Private Function CreateDeleteRecuperationConsolidatingSql() As String

            ' The summary delete uses the same six-key WHERE clause as the detail delete.
            Dim sql As StringBuilder = New StringBuilder()

            ' DeleteRecuperationInvoice runs this statement before the T3KIN02 delete.
            sql.Append("DELETE FROM T3KIN01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")

            Return sql.ToString()
        End Function

        '-----------------------------------------------------------------------
        ' <summary>
        ' 施術療養費請求書（補装具）総計を検索するためのSQL文の作成 <br/>
        ' FROM T3KIN01 ※ T3制度ごとにテーブルに分割しない
        ' </summary>
        ' <returns>検索用SQL</returns>
        '-----------------------------------------------------------------------
        Private Function CreateFindRecuperationConsolidatingSql() As String

            ' The query returns only summary measures; key columns are left out because the caller
            ' supplies them.
            Dim sql As StringBuilder = New StringBuilder()

            ' AssembleRecuperationConsolidatingInfo reads these columns by name, so renaming one
            ' here requires renaming it there.
            sql.Append("SELECT ")
            sql.Append("    DB_OSNGKIDAY_SUU, ")
            sql.Append("    DB_TINGKIDAY_SUU, ")
            sql.Append("    DB_KKYMTM_TNI, ")
            sql.Append("    DB_KKYMTMDAY_SUU, ")
            sql.Append("    DB_KKYMTMSYK_SUU, ")
            sql.Append("    DB_RIH_TNI, ")
            sql.Append("    DB_SYT_TNI, ")
            sql.Append("    DB_OPE_TNI, ")
            sql.Append("    DB_ANE_TNI, ")
            sql.Append("    DB_RAD_TNI, ")
            sql.Append("    DB_KKYIMTGKI_TNI, ")
            sql.Append("    DB_KH1GKI_TNI, ")
            sql.Append("    DB_KH2GKI_TNI, ")
            sql.Append("    DB_KH3GKI_TNI ")
            sql.Append("FROM T3KIN01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            ' The placeholders are bound by SetFindRecuperationParameters, which is shared with
            ' the detail query.
            sql.Append("    AND DB_PWI_BAN = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' The parameters are cleared first because the insert loop reuses one command for every
        ''' detail. Without Clear, each pass would append another 37 parameters and the positional
        ''' binding would go wrong from the second row onward.
        ''' </summary>
        Private Sub SetInsertRecuperationDetailParameters(ByRef command As IDbCommand, _
                                                 ByVal recuperation As RecuperationEmergencyDetail, _
                                                 ByVal basic As BasicInfo)

            ' パラメータアタッチ
            command.Parameters.Clear()

            '明細情報のアタッチ
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            ' The six key parameters come from basic, so every detail row of an invoice carries
            ' the same key as its summary row.
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
            ' The detail's own sequence number goes into DB_MSIRECJUN_BAN, which orders the
            ' details when they are read back.
            command.Parameters.Add(New OleDbParameter("DB_MSIRECJUN_BAN", recuperation.GetSeqNo()))
            ' The index passed to GetWoundName, GetStartDate and GetRecapitulation matches the
            ' digit in the column name. For example, GetRecapitulation(7) goes to DB_SUM07X_MEM.
            command.Parameters.Add(New OleDbParameter("DB_KKYSAW1XX_KNJ", recuperation.GetWoundName(1)))
            command.Parameters.Add(New OleDbParameter("DB_KKYSAW2XX_KNJ", recuperation.GetWoundName(2)))
            command.Parameters.Add(New OleDbParameter("DB_KKYSAW3XX_KNJ", recuperation.GetWoundName(3)))
            command.Parameters.Add(New OleDbParameter("DB_KKYMETST1_YMD", recuperation.GetStartDate(1)))
            command.Parameters.Add(New OleDbParameter("DB_KKYMETST2_YMD", recuperation.GetStartDate(2)))
            command.Parameters.Add(New OleDbParameter("DB_KKYMETST3_YMD", recuperation.GetStartDate(3)))
            command.Parameters.Add(New OleDbParameter("DB_OSNDAY_SUU", recuperation.GetHouseCallDays()))
            command.Parameters.Add(New OleDbParameter("DB_OSNMEDNAM_KNJ", recuperation.GetHouseCallMedicalInstitutionName()))
            command.Parameters.Add(New OleDbParameter("DB_TINDAY_SUU", recuperation.GetHospitalDays()))
            command.Parameters.Add(New OleDbParameter("DB_TINMEDNAM_KNJ", recuperation.GetMedicalInstitutionHospitalName()))
            ' The twenty recapitulation slots, 1 through 20, are written one column each, in
            ' ascending order.
            command.Parameters.Add(New OleDbParameter("DB_SUM01X_MEM", recuperation.GetRecapitulation(1)))
            command.Parameters.Add(New OleDbParameter("DB_SUM02X_MEM", recuperation.GetRecapitulation(2)))
            command.Parameters.Add(New OleDbParameter("DB_SUM03X_MEM", recuperation.GetRecapitulation(3)))
            command.Parameters.Add(New OleDbParameter("DB_SUM04X_MEM", recuperation.GetRecapitulation(4)))
            command.Parameters.Add(New OleDbParameter("DB_SUM05X_MEM", recuperation.GetRecapitulation(5)))
            command.Parameters.Add(New OleDbParameter("DB_SUM06X_MEM", recuperation.GetRecapitulation(6)))
            command.Parameters.Add(New OleDbParameter("DB_SUM07X_MEM", recuperation.GetRecapitulation(7)))
            command.Parameters.Add(New OleDbParameter("DB_SUM08X_MEM", recuperation.GetRecapitulation(8)))
            command.Parameters.Add(New OleDbParameter("DB_SUM09X_MEM", recuperation.GetRecapitulation(9)))
            command.Parameters.Add(New OleDbParameter("DB_SUM10X_MEM", recuperation.GetRecapitulation(10)))
            command.Parameters.Add(New OleDbParameter("DB_SUM11X_MEM", recuperation.GetRecapitulation(11)))
            command.Parameters.Add(New OleDbParameter("DB_SUM12X_MEM", recuperation.GetRecapitulation(12)))
            command.Parameters.Add(New OleDbParameter("DB_SUM13X_MEM", recuperation.GetRecapitulation(13)))
            command.Parameters.Add(New OleDbParameter("DB_SUM14X_MEM", recuperation.GetRecapitulation(14)))
            command.Parameters.Add(New OleDbParameter("DB_SUM15X_MEM", recuperation.GetRecapitulation(15)))
            command.Parameters.Add(New OleDbParameter("DB_SUM16X_MEM", recuperation.GetRecapitulation(16)))
            command.Parameters.Add(New OleDbParameter("DB_SUM17X_MEM", recuperation.GetRecapitulation(17)))
            command.Parameters.Add(New OleDbParameter("DB_SUM18X_MEM", recuperation.GetRecapitulation(18)))
            command.Parameters.Add(New OleDbParameter("DB_SUM19X_MEM", recuperation.GetRecapitulation(19)))
            command.Parameters.Add(New OleDbParameter("DB_SUM20X_MEM", recuperation.GetRecapitulation(20)))

        End Sub
        ''' <summary>
        ''' This fills the 21 summary parameters, mostly from the object returned by
        ''' GetRecuperationEmergency on the invoice.
        ''' </summary>
        Private Sub SetInsertRecuperationConsolidatingParameters(ByRef command As IDbCommand, _
                                                     ByVal recuperation As IRecuperationEmergencyInvoice, _
                                                     ByVal basic As BasicInfo)

            ' パラメータアタッチ
            command.Parameters.Clear()

            ' 総計情報のアタッチ
            Dim consolidation As RecuperationEmergency = recuperation.GetRecuperationEmergency()

            ' The six key values come first, in the same order as in every other setter here.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
            ' The record kind code is written on insert but is not part of the summary SELECT, so
            ' it is never read back into the object.
            command.Parameters.Add(New OleDbParameter("DB_RECSYB_COD", consolidation.GetRecordKindCode()))
            ' Unlike the neighbouring values, the two day totals come from the invoice object
            ' itself rather than from the consolidation object.
            command.Parameters.Add(New OleDbParameter("DB_OSNGKIDAY_SUU", recuperation.GetTotalHouseCallDays()))
            command.Parameters.Add(New OleDbParameter("DB_TINGKIDAY_SUU", recuperation.GetTotalHospitalDays()))
            command.Parameters.Add(New OleDbParameter("DB_KKYMTM_TNI", consolidation.GetTreatMentEmergencyUnits()))
            command.Parameters.Add(New OleDbParameter("DB_KKYMTMDAY_SUU", consolidation.GetTreatmentEmergencyDays()))
            command.Parameters.Add(New OleDbParameter("DB_KKYMTMSYK_SUU", consolidation.GetTreatmentEmergencySubTotal()))
            command.Parameters.Add(New OleDbParameter("DB_RIH_TNI", consolidation.GetRehabilitationUnits()))
            command.Parameters.Add(New OleDbParameter("DB_SYT_TNI", consolidation.GetTreatmentUnits()))
            command.Parameters.Add(New OleDbParameter("DB_OPE_TNI", consolidation.GetOperationUnits()))
            command.Parameters.Add(New OleDbParameter("DB_ANE_TNI", consolidation.GetAnesthetizingUnits()))
            command.Parameters.Add(New OleDbParameter("DB_RAD_TNI", consolidation.GetRadiationTherapyUnits()))
            command.Parameters.Add(New OleDbParameter("DB_KKYIMTGKI_TNI", consolidation.GetTreatmentEmergencyTotal()))
            ' Public expense units 1 to 3 go to DB_KH1GKI_TNI through DB_KH3GKI_TNI, with the
            ' argument matching the digit in the column name.
            command.Parameters.Add(New OleDbParameter("DB_KH1GKI_TNI", consolidation.GetPublicExpenseServiceUnits(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH2GKI_TNI", consolidation.GetPublicExpenseServiceUnits(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH3GKI_TNI", consolidation.GetPublicExpenseServiceUnits(3)))


        End Sub
        ''' <summary>
        ''' This binds the six key values for both delete statements. It clears the collection first
        ''' because the same command switches from the summary delete to the detail delete.
        ''' </summary>
        Private Sub SetDeleteRecuperationParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)

            ' パラメータアタッチ
            command.Parameters.Clear()

            '請求書基本情報のアタッチ
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            ' The binding order must follow the WHERE clause order: office number, service
            ' year-month, invoice sequence, style number, insured number, insurance number.
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))

        End Sub
        '-----------------------------------------------------------------------
        ' <summary>
        ' 施術療養費請求書（補装具）情報の検索のためのパラメータ設定処理.
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="basic">請求書基本情報</param>
        '''-----------------------------------------------------------------------
        Private Sub SetFindRecuperationParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)

            ' パラメータアタッチ
            command.Parameters.Clear()

            '請求書基本情報のアタッチ
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            ' This repeats the key binding used for deletes; both SELECT statements use the same
            ' six-column WHERE clause in the same order.
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))

        End Sub

        ''' <summary>
        ''' This builds one detail from the current reader row. The caller has already called Read,
        ''' so this method only reads columns and never advances the reader.
        ''' </summary>
        Private Function AssembleRecuperationDetailInfo(ByVal dataReader As IDataReader) As RecuperationEmergencyDetail

            ' A new object is created for each row, so the details returned in the list never
            ' share an instance.
            Dim detail As New RecuperationEmergencyDetail()

            '明細情報の設定
            detail.SetSeqNo(DBUtil.ToShort(dataReader("DB_MSIRECJUN_BAN")))
            ' The second argument to SetWoundName, SetStartDate and SetRecapitulation is the slot
            ' number that matches the column suffix, mirroring the index used by the insert
            ' setter.
            detail.SetWoundName(DBUtil.ToStr(dataReader("DB_KKYSAW1XX_KNJ")), 1)
            detail.SetWoundName(DBUtil.ToStr(dataReader("DB_KKYSAW2XX_KNJ")), 2)
            detail.SetWoundName(DBUtil.ToStr(dataReader("DB_KKYSAW3XX_KNJ")), 3)
            detail.SetStartDate(DBUtil.ToStr(dataReader("DB_KKYMETST1_YMD")), 1)
            detail.SetStartDate(DBUtil.ToStr(dataReader("DB_KKYMETST2_YMD")), 2)
            detail.SetStartDate(DBUtil.ToStr(dataReader("DB_KKYMETST3_YMD")), 3)
            ' The day counts are converted with DBUtil.ToShort, and names and dates with
            ' DBUtil.ToStr.
            detail.SetHouseCallDays(DBUtil.ToShort(dataReader("DB_OSNDAY_SUU")))
            detail.SetHouseCallMedicalInstitutionName(DBUtil.ToStr(dataReader("DB_OSNMEDNAM_KNJ")))
            detail.SetHospitalDays(DBUtil.ToShort(dataReader("DB_TINDAY_SUU")))
            detail.SetMedicalInstitutionHospitalName(DBUtil.ToStr(dataReader("DB_TINMEDNAM_KNJ")))
            ' All twenty recapitulation columns are copied back into slots 1 to 20, so a saved
            ' detail reads back with the same slot layout.
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM01X_MEM")), 1)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM02X_MEM")), 2)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM03X_MEM")), 3)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM04X_MEM")), 4)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM05X_MEM")), 5)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM06X_MEM")), 6)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM07X_MEM")), 7)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM08X_MEM")), 8)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM09X_MEM")), 9)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM10X_MEM")), 10)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM11X_MEM")), 11)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM12X_MEM")), 12)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM13X_MEM")), 13)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM14X_MEM")), 14)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM15X_MEM")), 15)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM16X_MEM")), 16)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM17X_MEM")), 17)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM18X_MEM")), 18)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM19X_MEM")), 19)
            detail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM20X_MEM")), 20)

            ' The six key values are not set on the detail; they stay with the BasicInfo that the
            ' caller used for the query.
            Return detail

        End Function

        '-----------------------------------------------------------------------
        ''' <summary>
        ''' 施術療養費請求書(補装具)総計情報を作成する.
        ''' </summary>
        ''' <param name="dataReader">結果セット</param>
        ''' <returns>総計情報</returns>
        '''-----------------------------------------------------------------------
        Private Function AssembleRecuperationConsolidatingInfo(ByVal dataReader As IDataReader) As RecuperationEmergency

            ' This builds the summary from the one row that FindRecuperationInvoice reads, after
            ' that method has called Read.
            Dim consolidation As New RecuperationEmergency()

            '' 総計情報の設定
            consolidation.SetTreatmentEmergencyUnits(DBUtil.ToShort(dataReader("DB_KKYMTM_TNI")))
            ' The first two measures use DBUtil.ToShort, and the remaining ones use DBUtil.ToLng.
            consolidation.SetTreatmentEmergencyDays(DBUtil.ToShort(dataReader("DB_KKYMTMDAY_SUU")))
            consolidation.SetTreatmentEmergencySubTotal(DBUtil.ToLng(dataReader("DB_KKYMTMSYK_SUU")))
            consolidation.SetRehabilitationUnits(DBUtil.ToLng(dataReader("DB_RIH_TNI")))
            consolidation.SetTreatmentUnits(DBUtil.ToLng(dataReader("DB_SYT_TNI")))
            consolidation.SetOperationUnits(DBUtil.ToLng(dataReader("DB_OPE_TNI")))
            consolidation.SetAnesthetizingUnits(DBUtil.ToLng(dataReader("DB_ANE_TNI")))
            consolidation.SetRadiationTherapyUnits(DBUtil.ToLng(dataReader("DB_RAD_TNI")))
            consolidation.SetTreatmentEmergencyTotal(DBUtil.ToLng(dataReader("DB_KKYIMTGKI_TNI")))
            ' Public expense slots 1 to 3 are filled from the columns with the matching digit, as
            ' on insert.
            consolidation.SetPublicExpenseServiceUnits(DBUtil.ToLng(dataReader("DB_KH1GKI_TNI")), 1)
            consolidation.SetPublicExpenseServiceUnits(DBUtil.ToLng(dataReader("DB_KH2GKI_TNI")), 2)
            consolidation.SetPublicExpenseServiceUnits(DBUtil.ToLng(dataReader("DB_KH3GKI_TNI")), 3)

            ' The returned summary holds only the measures set above; no key values or record kind
            ' code are set on it here.
            Return consolidation

        End Function

    End Class

End Namespace
