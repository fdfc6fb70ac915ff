' Stores and reads one invoice's summary row in T3KIN11 and its detail rows in T3KIN12, both keyed
' by the same six columns taken from a BasicInfo. Registration goes through
' InsertRecuperationSyoteiInvoice, which deletes any rows already stored for that key and then
' inserts the summary row followed by one row per detail, all on the caller's transaction, so
' commit and rollback stay with the caller. Reads use a plain connection: one query returns every
' detail row ordered by sequence number, another returns only the first summary row. Private
' builders return SQL with positional ? markers, paired setters add OleDbParameters in the same
' order, and assemblers map reader columns back into transfer objects. Any OleDbException is
' logged with the SQL text and rethrown as a DAOException carrying the EKD002 message.
Imports System.Text
Imports Business.Invoice.TO
Imports DAO
Imports System.Data.OleDb
Imports Util.Logger
Imports Util.Resource

Namespace Business.Invoice.DAO

    ''' <summary>
    ''' 療養費請求書（柔整）：傷害（応急＋傷害）の請求書情報(T3KIN11、T3KIN12)へのアクセスを行うDAOクラス。
    ''' </summary>
    Public Class RecuperationEmergencySyoteiInvoiceDAO
        Implements IRecuperationEmergencySyoteiInvoiceDAO

#Region "シングルトン"

        '自クラスの唯一のインスタンスを生成しておく
        Private Shared singleton As New RecuperationEmergencySyoteiInvoiceDAO()

        ' デフォルトコンストラクタをPrivate化
        Private Sub New()
            ' Private so that the shared field initializer creates the only instance; no method
            ' keeps per-call state in fields, each works only on its arguments, so one instance
            ' can serve every caller.
            MyBase.New()
        End Sub

        ' シングルトンオブジェクト取得
        Public Shared Function GetInstance() As RecuperationEmergencySyoteiInvoiceDAO
            ' Returns the same shared instance on every call.
            Return singleton
        End Function

#End Region

        ''' <summary>
        ''' 柔道整復療養費請求書（傷害）の情報を登録する。
        ''' </summary>
        ''' <param name="tx">トランザクション制御を行うトランザクションインスタンス</param>
        ''' <param name="recuperation">登録対象の柔道整復療養費請求書（傷害＋応急）情報</param>
        ''' <param name="basic">基本情報</param>
        Public Sub InsertRecuperationSyoteiInvoice(ByRef tx As IDbTransaction, ByVal recuperation As IRecuperationEmergencySyoteiInvoice, ByVal basic As BasicInfo) _
        Implements IRecuperationEmergencySyoteiInvoiceDAO.InsertRecuperationSyoteiInvoice

            ' Delete runs before insert so that registering an invoice whose key already has rows
            ' replaces them instead of adding a second set; both steps use tx, so if the insert
            ' fails the caller can roll back and the deleted rows return.
            Try
                DeleteRecuperationSyoteiInvoice(tx, basic)
                InsertOnlyRecuperationSyoteiInvoice(tx, recuperation, basic)
            Catch e As DAOException
                ' DAOException from either step reaches the caller unchanged; other exception
                ' types are not caught here and propagate as they are.
                Throw e
            End Try

        End Sub

        ''' <summary>
        ''' 柔道整復療養費請求書（傷害）の情報を登録する。
        ''' </summary>
        ''' <param name="tx">トランザクション制御を行うトランザクションインスタンス</param>
        ''' <param name="recuperation">登録対象の柔整書情報</param>
        ''' <param name="basic">基本情報</param>
        Public Sub InsertOnlyRecuperationSyoteiInvoice(ByRef tx As IDbTransaction, ByVal recuperation As IRecuperationEmergencySyoteiInvoice, ByVal basic As BasicInfo) _
        Implements IRecuperationEmergencySyoteiInvoiceDAO.InsertOnlyRecuperationSyoteiInvoice

            ' Both statements run on one command; logSql starts as the summary SQL and is switched
            ' to the detail SQL once the loop begins, so a failure is logged with the statement
            ' that was actually running.
            Dim consolidatingSql As String
            Dim detailSql As String
            consolidatingSql = CreateInsertRecuperationConsolidatingSql()
            Dim logSql As String = consolidatingSql
            Try
                ' The command is taken from the transaction's connection and enlisted in tx,
                ' because a command run on a connection with a pending transaction must belong to
                ' that transaction.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = consolidatingSql
                command.Transaction = tx
                ' The summary row is written first, with one set of 24 parameters built from the
                ' invoice and basic.
                SetInsertRecuperationConsolidatingParameters(command, recuperation, basic)
                command.ExecuteNonQuery()

                ' Only the command text changes for the detail rows; the parameter setter clears
                ' the collection each time, so the same command can be rerun once per row.
                detailSql = CreateInsertRecuperationDetailSql()
                command.CommandText = detailSql
                logSql = detailSql
                ' Each detail becomes one T3KIN12 row: three details give one T3KIN11 row plus
                ' three T3KIN12 rows, and an empty list inserts only the summary row. Each element
                ' must be a RecuperationEmergencySyoteiDetail, since any other type fails the
                ' CType with an InvalidCastException that the handler below does not catch.
                Dim details As IList = recuperation.GetDetailList()
                For i As Integer = 0 To details.Count - 1
                    ' The six key columns repeat from basic on every row; only the detail's own
                    ' values, starting with its sequence number, differ between rows.
                    SetInsertRecuperationDetailParameters(command, CType(details(i), RecuperationEmergencySyoteiDetail), basic)
                    command.ExecuteNonQuery()
                Next

            Catch e As OleDbException
                ' Rows already inserted before the failure stay pending in tx until the caller
                ' rolls back; the exception is logged with basic and wrapped so callers see only
                ' DAOException.
                LogUtil.WriteLog(e, logSql, basic)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Sub

        ''' <summary>
        ''' 柔道整復療養費請求書（傷害）の情報を削除する。
        ''' </summary>
        ''' <param name="tx">トランザクション制御を行うトランザクションインスタンス</param>
        ''' <param name="basic">基本情報</param>
        Public Sub DeleteRecuperationSyoteiInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo) _
        Implements IRecuperationEmergencySyoteiInvoiceDAO.DeleteRecuperationSyoteiInvoice

            Dim consolidatingSql As String
            Dim detailSql As String

            ' Both statements are built before the Try, so only execution errors reach the
            ' handler.
            consolidatingSql = CreateDeleteRecuperationConsolidatingSql()
            detailSql = CreateDeleteRecuperationDetailSql()

            Try
                ' The command is enlisted in tx so the deletes join the same unit of work as the
                ' inserts that InsertRecuperationSyoteiInvoice runs afterwards.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = consolidatingSql
                command.Transaction = tx
                SetDeleteRecuperationParameters(command, basic)
                ' The summary row goes first, then the detail rows; both WHERE clauses use all six
                ' key columns, so every detail row of the invoice is removed whatever its sequence
                ' number. A key with no stored rows simply affects zero rows and raises no error.
                command.ExecuteNonQuery()

                command.CommandText = detailSql
                ' The setter clears and adds the same six key values again; the detail WHERE
                ' clause has the same six markers in the same order as the summary one.
                SetDeleteRecuperationParameters(command, basic)
                command.ExecuteNonQuery()

            Catch e As OleDbException
                ' The wrapped DAOException is the type InsertRecuperationSyoteiInvoice passes on
                ' to its caller.
                LogUtil.WriteLog(e, consolidatingSql, basic)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Sub

        ''' <summary>
        ''' 柔道整復療養費請求書（傷害）明細情報を検索します。
        ''' </summary>
        ''' <param name="con">データベースコネクション</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns>検索結果リスト</returns>
        Public Function FindRecuperationSyoteiDetailInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList _
        Implements IRecuperationEmergencySyoteiInvoiceDAO.FindRecuperationSyoteiDetailInvoice

            Dim detailSql As String
            detailSql = CreateFindRecuperationDetailSql()
            Try
                ' No transaction is assigned, so the query runs through con alone; the caller
                ' decides which connection and therefore which data state is read.
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = detailSql
                command.Connection = con
                SetFindRecuperationParameters(command, basic)
                ' The list is created before reading, so a key with no detail rows returns an
                ' empty list, never Nothing.
                Dim detailList As IList = New ArrayList()
                Dim reader As IDataReader = Nothing
                Dim detail As RecuperationEmergencySyoteiDetail
                Try
                    ' Rows arrive ordered by DB_MSIRECJUN_BAN, so list order follows sequence
                    ' number: rows stored as 2, 1, 3 come back as 1, 2, 3.
                    reader = command.ExecuteReader()
                    While reader.Read()
                        detail = AssembleRecuperationDetailInfo(reader)
                        detailList.Add(detail)
                    End While
                Finally
                    ' Runs even if Read or assembling a row throws; reader is still Nothing when
                    ' ExecuteReader itself failed, hence the check before Close.
                    If Not reader Is Nothing Then reader.Close()
                    command.Dispose()
                End Try
                Return detailList
            Catch e As OleDbException
                ' Unlike the write methods, the log entry gets Nothing instead of basic.
                LogUtil.WriteLog(e, detailSql, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function

        ''' <summary>
        ''' 柔道整復療養費請求書（傷害）集計結果情報を検索します。
        ''' </summary>
        ''' <param name="con">データベースコネクション</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns>検索結果</returns>
        Public Function FindRecuperationSyoteiInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As RecuperationEmergencySyotei _
        Implements IRecuperationEmergencySyoteiInvoiceDAO.FindRecuperationSyoteiInvoice

            Dim sql As String
            sql = CreateFindRecuperationConsolidatingSql()
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                SetFindRecuperationParameters(command, basic)
                ' Stays Nothing when no row matches the key, so callers receive Nothing rather
                ' than an empty object.
                Dim recuperation As RecuperationEmergencySyotei = Nothing
                Dim reader As IDataReader = Nothing
                Try
                    reader = command.ExecuteReader()
                    ' Only the first matching row is assembled; Exit While stops the loop after it
                    ' and any further rows are ignored.
                    While reader.Read()
                        recuperation = AssembleRecuperationConsolidatingInfo(reader)
                        Exit While
                    End While
                Finally
                    If Not reader Is Nothing Then reader.Close()
                    ' Reader is closed and command disposed even if assembling the row throws.
                    command.Dispose()
                End Try
                Return recuperation
            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), e)
            End Try

        End Function


#Region "SQL生成"
        ''' <summary>
        ''' 柔整書傷害の明細情報を登録するSQLを生成する
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateInsertRecuperationDetailSql() As String
            ' Builds a 43-column insert: six key columns, the sequence number, three wound names,
            ' three start dates, two day-count and name pairs, twenty memo columns DB_SUM01X to
            ' DB_SUM20X, three more wound names and three more start dates.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T3KIN12 (")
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
            sql.Append("    DB_SUM20X_MEM, ")
            sql.Append("    DB_STSKSAW1XX_KNJ, ")
            sql.Append("    DB_STSKSAW2XX_KNJ, ")
            sql.Append("    DB_STSKSAW3XX_KNJ, ")
            sql.Append("    DB_STSKST1_YMD, ")
            sql.Append("    DB_STSKST2_YMD, ")
            sql.Append("    DB_STSKST3_YMD ) ")
            ' 43 positional markers, one per column; OleDb binds ? by position, so adding a column
            ' needs a marker here and a parameter at the same position in
            ' SetInsertRecuperationDetailParameters.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 柔整書傷害の明細情報を削除するSQLを生成する
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateDeleteRecuperationDetailSql() As String
            ' The six-column key here is the one every WHERE clause in this class uses, in the
            ' same order, so SetDeleteRecuperationParameters and SetFindRecuperationParameters fit
            ' all of them.
            Dim sql As New StringBuilder()
            sql.Append("DELETE FROM T3KIN12 ")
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
        ''' 柔整書傷害の明細情報を検索するSQLを生成する
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateFindRecuperationDetailSql() As String
            ' Selects every detail column except the six keys, which the caller already holds in
            ' basic; AssembleRecuperationDetailInfo reads each of these 37 columns by name.
            Dim sql As New StringBuilder()
            sql.Append("SELECT ")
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
            sql.Append("    DB_SUM20X_MEM, ")
            sql.Append("    DB_STSKSAW1XX_KNJ, ")
            sql.Append("    DB_STSKSAW2XX_KNJ, ")
            sql.Append("    DB_STSKSAW3XX_KNJ, ")
            sql.Append("    DB_STSKST1_YMD, ")
            sql.Append("    DB_STSKST2_YMD, ")
            sql.Append("    DB_STSKST3_YMD ")
            sql.Append("FROM T3KIN12 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ? ")
            ' Gives callers the details in sequence-number order instead of whatever order the
            ' database returns.
            sql.Append("ORDER BY ")
            sql.Append("    DB_MSIRECJUN_BAN")
            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 柔整書傷害の集計情報を登録するSQLを生成する
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateInsertRecuperationConsolidatingSql() As String
            ' Builds a 24-column insert: the six key columns, DB_RECSYB_COD, and seventeen count
            ' and unit columns.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T3KIN11 (")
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
            sql.Append("    DB_KH3GKI_TNI, ")
            sql.Append("    DB_STSK_TNI, ")
            sql.Append("    DB_STSKDAY_SUU, ")
            sql.Append("    DB_STSKSYK_SUU ) ")
            ' 24 markers matching the 24 parameters added by
            ' SetInsertRecuperationConsolidatingParameters, in the same order.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")
            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 柔整書傷害の集計情報を削除するSQLを生成する
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateDeleteRecuperationConsolidatingSql() As String
            ' Same six-column key as the detail delete, so both tables are cleared for exactly one
            ' invoice.
            Dim sql As New StringBuilder()
            sql.Append("DELETE FROM T3KIN11 ")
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
        ''' 柔整書傷害の集計情報を検索するSQLを生成する
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateFindRecuperationConsolidatingSql() As String
            ' Selects 17 columns; the keys and DB_RECSYB_COD are not selected, so the record kind
            ' code is not restored when the summary is read back.
            Dim sql As New StringBuilder()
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
            sql.Append("    DB_KH3GKI_TNI, ")
            sql.Append("    DB_STSK_TNI, ")
            sql.Append("    DB_STSKDAY_SUU, ")
            sql.Append("    DB_STSKSYK_SUU ")
            sql.Append("FROM T3KIN11 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")
            Return sql.ToString()
        End Function
#End Region

#Region "パラメタ設定"
        ''' <summary>
        ''' 柔整書傷害の明細情報を登録するSQLに引き渡すパラメタを設定する
        ''' </summary>
        ''' <param name="command">データベースコマンドオブジェクト</param>
        ''' <param name="recuperation">登録する柔整書傷害情報</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetInsertRecuperationDetailParameters(ByRef command As IDbCommand, ByVal recuperation As RecuperationEmergencySyoteiDetail, ByVal basic As BasicInfo)
            ' Clear is needed because InsertOnlyRecuperationSyoteiInvoice reuses one command for
            ' every detail row; without it each row's 43 parameters would be appended after the
            ' previous row's and positions would no longer match the markers. The parameter names
            ' are labels only, since binding follows the order of Add.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
            ' The sequence number is the only detail column that differs between rows of one
            ' invoice; FindRecuperationSyoteiDetailInvoice sorts on it.
            command.Parameters.Add(New OleDbParameter("DB_MSIRECJUN_BAN", recuperation.GetSeqNo()))
            ' Slot numbers passed to the getters map to column suffixes: slot 1 goes to
            ' DB_KKYSAW1XX_KNJ, slot 3 to DB_KKYSAW3XX_KNJ, and the start dates follow the same
            ' pattern.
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
            ' Slots 1 to 20 of GetRecapitulation fill DB_SUM01X_MEM to DB_SUM20X_MEM in order; the
            ' column list in CreateInsertRecuperationDetailSql has them in the same order.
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
            ' The second group of three names and dates comes from the Syotei getters and fills
            ' the DB_STSK columns at the end of the insert.
            command.Parameters.Add(New OleDbParameter("DB_STSKSAW1XX_KNJ", recuperation.GetSyoteiWoundName(1)))
            command.Parameters.Add(New OleDbParameter("DB_STSKSAW2XX_KNJ", recuperation.GetSyoteiWoundName(2)))
            command.Parameters.Add(New OleDbParameter("DB_STSKSAW3XX_KNJ", recuperation.GetSyoteiWoundName(3)))
            command.Parameters.Add(New OleDbParameter("DB_STSKST1_YMD", recuperation.GetSyoteiStartDate(1)))
            command.Parameters.Add(New OleDbParameter("DB_STSKST2_YMD", recuperation.GetSyoteiStartDate(2)))
            command.Parameters.Add(New OleDbParameter("DB_STSKST3_YMD", recuperation.GetSyoteiStartDate(3)))
        End Sub

        ''' <summary>
        ''' 柔整書傷害の集計情報を登録するSQLに引き渡すパラメタを設定する
        ''' </summary>
        ''' <param name="command">データベースコマンドオブジェクト</param>
        ''' <param name="recuperation">登録する治療費請求書点数表情報を含んだ柔整書傷害情報</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetInsertRecuperationConsolidatingParameters(ByRef command As IDbCommand, ByVal recuperation As IRecuperationEmergencySyoteiInvoice, ByVal basic As BasicInfo)
            ' The command arrives fresh from InsertOnlyRecuperationSyoteiInvoice, so Clear leaves
            ' it empty; the detail setter clears again before its first row.
            command.Parameters.Clear()

            ' Most values come from the summary object r held by the invoice; the two total day
            ' counts at DB_OSNGKIDAY_SUU and DB_TINGKIDAY_SUU come from the invoice itself.
            Dim r As RecuperationEmergencySyotei = recuperation.GetRecuperationEmergencySyotei()

            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
            command.Parameters.Add(New OleDbParameter("DB_RECSYB_COD", r.GetRecordKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_OSNGKIDAY_SUU", recuperation.GetTotalHouseCallDays()))
            command.Parameters.Add(New OleDbParameter("DB_TINGKIDAY_SUU", recuperation.GetTotalHospitalDays()))
            command.Parameters.Add(New OleDbParameter("DB_KKYMTM_TNI", r.GetTreatMentEmergencyUnits()))
            command.Parameters.Add(New OleDbParameter("DB_KKYMTMDAY_SUU", r.GetTreatmentEmergencyDays()))
            command.Parameters.Add(New OleDbParameter("DB_KKYMTMSYK_SUU", r.GetTreatmentEmergencySubTotal()))
            command.Parameters.Add(New OleDbParameter("DB_RIH_TNI", r.GetRehabilitationUnits()))
            command.Parameters.Add(New OleDbParameter("DB_SYT_TNI", r.GetTreatmentUnits()))
            command.Parameters.Add(New OleDbParameter("DB_OPE_TNI", r.GetOperationUnits()))
            command.Parameters.Add(New OleDbParameter("DB_ANE_TNI", r.GetAnesthetizingUnits()))
            command.Parameters.Add(New OleDbParameter("DB_RAD_TNI", r.GetRadiationTherapyUnits()))
            command.Parameters.Add(New OleDbParameter("DB_KKYIMTGKI_TNI", r.GetTreatmentEmergencyTotal()))
            ' Slots 1 to 3 of GetPublicExpenseServiceUnits fill DB_KH1GKI_TNI to DB_KH3GKI_TNI.
            command.Parameters.Add(New OleDbParameter("DB_KH1GKI_TNI", r.GetPublicExpenseServiceUnits(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH2GKI_TNI", r.GetPublicExpenseServiceUnits(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH3GKI_TNI", r.GetPublicExpenseServiceUnits(3)))
            command.Parameters.Add(New OleDbParameter("DB_STSK_TNI", r.GetTreatMentEmergencySyoteiUnits()))
            command.Parameters.Add(New OleDbParameter("DB_STSKDAY_SUU", r.GetTreatmentEmergencySyoteiDays()))
            command.Parameters.Add(New OleDbParameter("DB_STSKSYK_SUU", r.GetTreatmentEmergencySyoteiSubTotal))
        End Sub

        ''' <summary>
        ''' 柔整書傷害の情報を削除するSQLに引き渡すパラメタを設定する
        ''' </summary>
        ''' <param name="command">データベースコマンドオブジェクト</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetDeleteRecuperationParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            ' The six key values in the order of the delete WHERE clauses;
            ' DeleteRecuperationSyoteiInvoice calls this once per statement.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
        End Sub

        ''' <summary>
        ''' 柔整書傷害の情報を検索するSQLに引き渡すパラメタを設定する
        ''' </summary>
        ''' <param name="command">データベースコマンドオブジェクト</param>
        ''' <param name="basic">基本情報</param>
        Private Sub SetFindRecuperationParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            ' Same six values and order as the delete setter; both find queries share this key and
            ' their markers line up with it.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
        End Sub
#End Region

#Region "結果セットの値の取得"
        ''' <summary>
        ''' 検索結果を柔整書傷害の明細情報にアセンブルする
        ''' </summary>
        ''' <param name="dataReader">データベースデータリーダーオブジェクト</param>
        ''' <returns>柔整書傷害明細情報</returns>
        Private Function AssembleRecuperationDetailInfo(ByVal dataReader As IDataReader) As RecuperationEmergencySyoteiDetail
            ' Columns are read by name, so their order in the SELECT does not matter here, but
            ' every name used must be in the select list of CreateFindRecuperationDetailSql.
            ' Sequence number and day counts go through DBUtil.ToShort; names and date columns go
            ' through DBUtil.ToStr, so dates stay strings.
            Dim detail As New RecuperationEmergencySyoteiDetail
            detail.SetSeqNo(DBUtil.ToShort(dataReader("DB_MSIRECJUN_BAN")))
            detail.SetWoundName(DBUtil.ToStr(dataReader("DB_KKYSAW1XX_KNJ")), 1)
            detail.SetWoundName(DBUtil.ToStr(dataReader("DB_KKYSAW2XX_KNJ")), 2)
            detail.SetWoundName(DBUtil.ToStr(dataReader("DB_KKYSAW3XX_KNJ")), 3)
            detail.SetStartDate(DBUtil.ToStr(dataReader("DB_KKYMETST1_YMD")), 1)
            detail.SetStartDate(DBUtil.ToStr(dataReader("DB_KKYMETST2_YMD")), 2)
            detail.SetStartDate(DBUtil.ToStr(dataReader("DB_KKYMETST3_YMD")), 3)
            detail.SetHouseCallDays(DBUtil.ToShort(dataReader("DB_OSNDAY_SUU")))
            detail.SetHouseCallMedicalInstitutionName(DBUtil.ToStr(dataReader("DB_OSNMEDNAM_KNJ")))
            detail.SetHospitalDays(DBUtil.ToShort(dataReader("DB_TINDAY_SUU")))
            detail.SetMedicalInstitutionHospitalName(DBUtil.ToStr(dataReader("DB_TINMEDNAM_KNJ")))
            ' The setters take the value first and the slot second, the reverse of the getters
            ' used for inserting; slot n matches the column DB_SUMnnX_MEM.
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
            ' The Syotei names and dates fill their own slots 1 to 3, separate from the wound
            ' names and start dates set above.
            detail.SetSyoteiWoundName(DBUtil.ToStr(dataReader("DB_STSKSAW1XX_KNJ")), 1)
            detail.SetSyoteiWoundName(DBUtil.ToStr(dataReader("DB_STSKSAW2XX_KNJ")), 2)
            detail.SetSyoteiWoundName(DBUtil.ToStr(dataReader("DB_STSKSAW3XX_KNJ")), 3)
            detail.SetSyoteiStartDate(DBUtil.ToStr(dataReader("DB_STSKST1_YMD")), 1)
            detail.SetSyoteiStartDate(DBUtil.ToStr(dataReader("DB_STSKST2_YMD")), 2)
            detail.SetSyoteiStartDate(DBUtil.ToStr(dataReader("DB_STSKST3_YMD")), 3)
            Return detail
        End Function

        ''' <summary>
        ''' 検索結果を柔整書傷害の集計情報にアセンブルする
        ''' </summary>
        ''' <param name="dataReader">データベースデータリーダーオブジェクト</param>
        ''' <returns>柔整書傷害集計情報</returns>
        Private Function AssembleRecuperationConsolidatingInfo(ByVal dataReader As IDataReader) As RecuperationEmergencySyotei
            ' Builds the summary only from the columns the summary query returns; keys and record
            ' kind code stay unset on the object.
            Dim totalRec As New RecuperationEmergencySyotei()
            ' Emergency and Syotei units and days are read with DBUtil.ToShort, subtotals and the
            ' other unit columns with DBUtil.ToLng; a change to a column's range must match the
            ' conversion used for it here.
            totalRec.SetTreatmentEmergencyUnits(DBUtil.ToShort(dataReader("DB_KKYMTM_TNI")))
            totalRec.SetTreatmentEmergencyDays(DBUtil.ToShort(dataReader("DB_KKYMTMDAY_SUU")))
            totalRec.SetTreatmentEmergencySubTotal(DBUtil.ToLng(dataReader("DB_KKYMTMSYK_SUU")))
            totalRec.SetRehabilitationUnits(DBUtil.ToLng(dataReader("DB_RIH_TNI")))
            totalRec.SetTreatmentUnits(DBUtil.ToLng(dataReader("DB_SYT_TNI")))
            totalRec.SetOperationUnits(DBUtil.ToLng(dataReader("DB_OPE_TNI")))
            totalRec.SetAnesthetizingUnits(DBUtil.ToLng(dataReader("DB_ANE_TNI")))
            totalRec.SetRadiationTherapyUnits(DBUtil.ToLng(dataReader("DB_RAD_TNI")))
            totalRec.SetTreatmentEmergencyTotal(DBUtil.ToLng(dataReader("DB_KKYIMTGKI_TNI")))
            ' Reader columns DB_KH1GKI_TNI to DB_KH3GKI_TNI go back into public-expense slots 1 to
            ' 3, mirroring the insert setter.
            totalRec.SetPublicExpenseServiceUnits(DBUtil.ToLng(dataReader("DB_KH1GKI_TNI")), 1)
            totalRec.SetPublicExpenseServiceUnits(DBUtil.ToLng(dataReader("DB_KH2GKI_TNI")), 2)
            totalRec.SetPublicExpenseServiceUnits(DBUtil.ToLng(dataReader("DB_KH3GKI_TNI")), 3)
            totalRec.SetTreatmentEmergencySyoteiUnits(DBUtil.ToShort(dataReader("DB_STSK_TNI")))
            totalRec.SetTreatmentEmergencySyoteiDays(DBUtil.ToShort(dataReader("DB_STSKDAY_SUU")))
            totalRec.SetTreatmentEmergencySyoteiSubTotal(DBUtil.ToLng(dataReader("DB_STSKSYK_SUU")))
            Return totalRec
        End Function
#End Region

    End Class
End Namespace
