' Stores and reads one invoice record, made of a header row in T3KIN01 and an ordered set of
' detail rows in T3KIN02, both keyed by the same six values taken from a BasicInfo. Writes run
' inside a transaction that the caller supplies. InsertRecuperationInvoice first removes both
' tables' rows for the key, then InsertOnlyRecuperationInvoice writes the header and one detail
' row per list entry through a single reused command. Reads take a connection and return either
' the first matching header row as a RecuperationEmergency or the detail rows as a list sorted by
' sequence number. Every SQL string uses positional OleDb placeholders, so each Set...Parameters
' method must add its values in exactly the column order of the statement it serves, and
' OleDbException is logged with the failing SQL and rethrown as DAOException.
Option Strict On
Imports Business.Invoice.TO
Imports DAO
Imports Util.Resource
Imports Util.Logger
Imports System.Text
Imports System.Data.OleDb

Namespace Business.Invoice.DAO

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' [請求書]区分B城郭型のレセプト情報取得用DAO
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Class RecuperationEmergencyInvoiceDAO : Implements IRecuperationEmergencyInvoiceDAO

        ''' <summary>
        ''' Created once when the type is initialised, and the private constructor keeps it the only
        ''' instance. The class declares no other fields, so callers that share it share no data
        ''' between calls. Each method builds its own command from the connection or transaction it
        ''' is given.
        ''' </summary>
        Private Shared singleton As RecuperationEmergencyInvoiceDAO = New RecuperationEmergencyInvoiceDAO

        ''' -----------------------------------------------------------------------------
        ''' <summary> 
        ''' [請求書]区分B城郭型のシングルトンのオブジェクトを返す
        ''' </summary>
        ''' <returns>[請求書]区分B城郭型取得用DAOクラスのシングルトン</returns>
        ''' -----------------------------------------------------------------------------
        Public Shared Function GetInstance() As RecuperationEmergencyInvoiceDAO
            ' Returns the same object on every call, so callers may keep the reference; there is
            ' nothing to initialise or dispose.
            Return singleton
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' コンストラクタ(外部からの生成不可)
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Private Sub New()
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の登録を行う
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        ''' <param name="recuperation">[請求書]区分B城郭TO</param>
        ''' <param name="basic">基本情報TO</param>
        ''' -----------------------------------------------------------------------------
        Sub InsertRecuperationInvoice(ByRef tx As IDbTransaction _
                                    , ByVal recuperation As IRecuperationEmergencyInvoice _
                                    , ByVal basic As BasicInfo) _
        Implements IRecuperationEmergencyInvoiceDAO.InsertRecuperationInvoice
    
            ' Deleting before inserting turns the call into an overwrite. Running it twice for the
            ' same BasicInfo key leaves one header and one set of detail rows, and a new detail
            ' list shorter than the old one leaves no leftover rows. Both steps use the caller's
            ' transaction, so the caller can commit or roll them back together; this method does
            ' neither. A DAOException from either step is rethrown to the caller, and exceptions
            ' of other types are not caught here and pass through unchanged.
            Try
                ' レセプト情報を事前に削除
                DeleteRecuperationInvoice(tx, basic)

                ' レセプト情報を挿入
                InsertOnlyRecuperationInvoice(tx, recuperation, basic)

            Catch e As DAOException
                'DAOException発生
                Throw e

            End Try
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の登録を行う(削除無し)
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        ''' <param name="recuperation">[請求書]区分B城郭TO</param>
        ''' <param name="basic">基本情報TO</param>
        ''' -----------------------------------------------------------------------------
        Sub InsertOnlyRecuperationInvoice(ByRef tx As IDbTransaction _
                                  , ByVal recuperation As IRecuperationEmergencyInvoice _
                                  , ByVal basic As BasicInfo) _
        Implements IRecuperationEmergencyInvoiceDAO.InsertOnlyRecuperationInvoice
            ' No delete happens on this path, so rows already stored under the same six key values
            ' stay as they are. Callers that want an overwrite go through
            ' InsertRecuperationInvoice instead.
            Dim conSqlStr As String = CreateInsertRecuperationConsolidatingSql()
            ' logSqlStr follows whichever statement is running. The error log therefore shows the
            ' header SQL if the header insert fails, and the detail SQL once the detail loop has
            ' started.
            Dim logSqlStr As String = conSqlStr
            ' Both the header insert and every detail insert sit inside this one Try, so an
            ' OleDbException from any of them is logged and wrapped the same way.
            Try
                ' コマンドオブジェクトに対してSQL文、トランザクションを設定
                Dim command As IDbCommand
                ' The command is created from the transaction's own connection and then given the
                ' transaction. This ties every statement in this method to the unit of work the
                ' caller controls.
                command = tx.Connection.CreateCommand()
                command.CommandText = conSqlStr
                ' The transaction is set before the first ExecuteNonQuery. The same command
                ' object, and so the same transaction, is reused for every detail row below.
                command.Transaction = tx

                ' パラメータをセットするメソッドのコール
                SetInsertRecuperationConsolidatingParameters(command, recuperation, basic)
                ' SQL文を発行
                command.ExecuteNonQuery()

                ' Only the command's text and parameters change for the detail statement. The
                ' transaction assigned above still applies.
                Dim detailSqlStr As String = CreateInsertRecuperationDetailSql()

                ' コマンドオブジェクトに対してSQL文を設定
                command.CommandText = detailSqlStr
                ' A failure after this point is logged against the detail SQL, even though the
                ' header row has already been written inside the transaction.
                logSqlStr = detailSqlStr

                ' The detail list comes from the same invoice object as the header. Each element
                ' is cast with DirectCast to RecuperationEmergencyDetail, so an element of another
                ' type raises InvalidCastException, which the OleDbException handler below does
                ' not catch.
                Dim list As IList = recuperation.GetDetailList()
                Dim i As Integer = 0
                ' cnt is the last index. With 3 details, cnt = 2 and the loop runs for i = 0, 1
                ' and 2, giving three inserts. With an empty list, cnt = -1, the loop body never
                ' runs, and only the header row is stored.
                Dim cnt As Integer = list.Count() - 1

                ' Each pass rebuilds the parameters, since SetInsertRecuperationDetailParameters
                ' clears them first, and then executes once. Rows are inserted in list order, the
                ' six key values repeat on every row, and DB_MSIRECJUN_BAN comes from each
                ' element's own GetSeqNo, not from i.
                For i = 0 To cnt

                    ' パラメータをセットするメソッドのコール
                    SetInsertRecuperationDetailParameters(command, DirectCast(list(i), RecuperationEmergencyDetail), basic)
                    ' SQL文を発行
                    command.ExecuteNonQuery()
                Next

            Catch ex As OleDbException
                ' エラーログの出力
                LogUtil.WriteLog(ex, logSqlStr, basic)
                ' The original OleDbException is kept as the inner exception, and the message text
                ' is taken from the UI message resource entry "EKD002". Rows written before the
                ' failure remain in the caller's transaction until the caller rolls it back.
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, ex)
            End Try
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の削除を行う
        ''' </summary>
        ''' <param name="tx">DBトランザクション</param>
        ''' <param name="basic">基本情報TO</param>
        ''' -----------------------------------------------------------------------------
        Sub DeleteRecuperationInvoice(ByRef tx As IDbTransaction _
                                      , ByVal basic As BasicInfo) _
        Implements IRecuperationEmergencyInvoiceDAO.DeleteRecuperationInvoice

            ' Both SQL strings are built before the Try so the header delete text is in scope for
            ' the error log in the handler.
            Dim delConSqlStr As String = CreateDeleteRecuperationConsolidatingSql()
            Dim delDetailSqlStr As String = CreateDeleteRecuperationDetailSql()

            Try

                ' コマンドオブジェクトに対してSQL文、トランザクションを設定
                Dim command As IDbCommand
                ' As on the insert path, one command bound to the caller's transaction runs both
                ' deletes in turn.
                command = tx.Connection.CreateCommand()
                ' Header rows in T3KIN01 are removed first, then detail rows in T3KIN02. Both
                ' statements use the same six-column WHERE clause and so target the rows of a
                ' single key. A DELETE that matches nothing is not an error, so clearing a key
                ' that was never stored succeeds quietly.
                command.CommandText = delConSqlStr
                command.Transaction = tx

                ' パラメータをセットするメソッドのコール
                SetDeleteRecuperationParameters(command, basic)
                ' SQL文の発行
                command.ExecuteNonQuery()

                ' コマンドオブジェクトに対してSQL文
                command.CommandText = delDetailSqlStr
                ' パラメータをセットするメソッドのコール
                SetDeleteRecuperationParameters(command, basic)
                ' SQL文の発行
                command.ExecuteNonQuery()


            Catch ex As OleDbException
                ' エラーログの出力
                LogUtil.WriteLog(ex, delConSqlStr, basic)
                ' delConSqlStr is the only SQL text handed to the logger here, so the header
                ' delete statement is what gets logged whichever of the two deletes raised the
                ' exception.
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の詳細情報の検索を行う
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="basic">基本情報TO</param>
        ''' <returns>検索結果[請求書]区分B城郭の詳細情報TOのリスト</returns>
        ''' -----------------------------------------------------------------------------
        Function FindRecuperationDetailInvoice(ByRef con As IDbConnection _
                                               , ByVal basic As BasicInfo) As IList _
        Implements IRecuperationEmergencyInvoiceDAO.FindRecuperationDetailInvoice

            ' SQL文の生成
            Dim sqlStr As String = CreateFindRecuperationDetailSql()

            Try
                ' コマンドオブジェクトの作成
                Dim command As IDbCommand
                ' Unlike the insert and delete paths, no Transaction is assigned to this command;
                ' it is only given the connection.
                command = con.CreateCommand()
                ' コマンドオブジェクトに対してSQL文、コネクションを設定
                command.CommandText = sqlStr
                command.Connection = con
                ' パラメータをセットするメソッドのコール
                SetFindRecuperationParameters(command, basic)

                ' The list starts empty, so a key with no detail rows yields an empty list rather
                ' than Nothing. Callers can iterate the result without a null check.
                Dim result As IList = New ArrayList()
                ' SQL文を発行し、ResultSetを取得
                Dim reader As IDataReader = command.ExecuteReader()
                ' The inner Try closes the reader and disposes the command whether reading
                ' finishes normally or assembling a row throws. An open data reader keeps its
                ' connection busy for other commands, so closing it here lets the caller reuse the
                ' connection.
                Try
                    ' Rows arrive sorted by DB_MSIRECJUN_BAN through the query's ORDER BY. The
                    ' list order therefore matches the sequence numbers written by
                    ' InsertOnlyRecuperationInvoice, not the order of insertion.
                    While reader.Read()
                        ' 業務データを生成し、Listに格納
                        Dim recuperation As RecuperationEmergencyDetail = AssembleRecuperationDetailInfo(reader)
                        result.Add(recuperation)
                    End While
                Finally
                    reader.Close()
                    ' コマンドオブジェクトの破棄
                    command.Dispose()
                End Try

                ' The list is returned only after the Finally block has closed the reader, so
                ' every row has already been copied into its own object.
                Return result
            Catch ex As OleDbException
                ' エラーログの出力
                LogUtil.WriteLog(ex, sqlStr, Nothing)
                ' Unlike the write paths, Nothing is passed to the logger as the BasicInfo
                ' argument here.
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)

            End Try
        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の検索を行う
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="basic">基本情報TO</param>
        ''' <returns>検索結果[請求書]区分B城郭TO(1レコード)</returns>
        ''' -----------------------------------------------------------------------------
        Function FindRecuperationInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) _
        As RecuperationEmergency Implements IRecuperationEmergencyInvoiceDAO.FindRecuperationInvoice
            ' SQL文の生成
            Dim sqlStr As String = CreateFindRecuperationConsolidatingSql()

            Try
                ' コマンドオブジェクトの作成
                Dim command As IDbCommand
                command = con.CreateCommand()
                ' コマンドオブジェクトに対してSQL文、コネクションを設定
                command.CommandText = sqlStr
                ' The query runs on the caller's connection with no transaction assigned, just
                ' like the detail query.
                command.Connection = con
                ' パラメータをセットするメソッドのコール
                SetFindRecuperationParameters(command, basic)

                ' 戻り値の初期化
                Dim recuperation As RecuperationEmergency = Nothing
                ' SQL文を発行し、ResultSetを取得
                Dim reader As IDataReader = command.ExecuteReader()
                Try
                    ' At most one row becomes a RecuperationEmergency, because Exit While leaves
                    ' after the first successful Read. If several rows match, the rest are
                    ' ignored. If none match, recuperation keeps its initial Nothing.
                    While reader.Read()
                        ' 業務データを生成
                        recuperation = AssembleRecuperationConsolidatingInfo(reader)
                        Exit While
                    End While
                Finally
                    ' The reader is closed before the Return below runs, even when assembling the
                    ' row throws.
                    reader.Close()
                    ' コマンドオブジェクトの破棄
                    command.Dispose()
                End Try
                ' For a key with no header row this is Nothing, so callers must check for it
                ' before use.
                Return recuperation
            Catch ex As OleDbException
                ' エラーログの出力
                LogUtil.WriteLog(ex, sqlStr, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage(), ex)

            End Try

        End Function

#Region "[請求書]区分B城郭の登録生成SQLを返す"


        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の詳細情報の挿入生成SQLを返す
        ''' </summary>
        ''' <returns>[請求書]区分B城郭の詳細挿入生成SQL</returns>
        ''' -----------------------------------------------------------------------------
        Private Function CreateInsertRecuperationDetailSql() As String
            Dim sql As StringBuilder = New StringBuilder
            ' Lists 37 columns. These are the six key columns shared with T3KIN01, the sequence
            ' number DB_MSIRECJUN_BAN, three KKYSAW and three KKYMETST columns, four house-call
            ' and hospital columns, and twenty DB_SUMnnX_MEM columns.
            sql.Append("INSERT INTO T3KIN02 (")
            sql.Append("    DB_JGS_BAN, ")
            'DB_SVSTKY_YMM
            sql.Append("    DB_SVSTKY_YMM, ")
            'DB_SKYYMMJUN_BAN
            sql.Append("    DB_SKYYMMJUN_BAN, ")
            'DB_YSK_BAN
            sql.Append("    DB_YSK_BAN, ")
            'DB_HHS_BAN
            sql.Append("    DB_HHS_BAN, ")
            'DB_PWI_BAN
            sql.Append("    DB_PWI_BAN, ")
            'DB_MSIRECJUN_BAN
            sql.Append("    DB_MSIRECJUN_BAN, ")
            'DB_KKYSAW1XX_KNJ
            sql.Append("    DB_KKYSAW1XX_KNJ, ")
            'DB_KKYSAW2XX_KNJ
            sql.Append("    DB_KKYSAW2XX_KNJ, ")
            'DB_KKYSAW3XX_KNJ
            sql.Append("    DB_KKYSAW3XX_KNJ, ")
            'DB_KKYMETST1_YMD
            sql.Append("    DB_KKYMETST1_YMD, ")
            'DB_KKYMETST2_YMD
            sql.Append("    DB_KKYMETST2_YMD, ")
            'DB_KKYMETST3_YMD
            sql.Append("    DB_KKYMETST3_YMD, ")
            'DB_OSNDAY_SUU
            sql.Append("    DB_OSNDAY_SUU, ")
            'DB_OSNMEDNAM_KNJ
            sql.Append("    DB_OSNMEDNAM_KNJ, ")
            'DB_TINDAY_SUU
            sql.Append("    DB_TINDAY_SUU, ")
            'DB_TINMEDNAM_KNJ
            sql.Append("    DB_TINMEDNAM_KNJ, ")
            'DB_SUM01X_MEM	
            sql.Append("    DB_SUM01X_MEM, ")
            'DB_SUM02X_MEM
            sql.Append("    DB_SUM02X_MEM, ")
            'DB_SUM03X_MEM
            sql.Append("    DB_SUM03X_MEM, ")
            'DB_SUM04X_MEM
            sql.Append("    DB_SUM04X_MEM, ")
            'DB_SUM05X_MEM
            sql.Append("    DB_SUM05X_MEM, ")
            'DB_SUM06X_MEM
            sql.Append("    DB_SUM06X_MEM, ")
            'DB_SUM07X_MEM
            sql.Append("    DB_SUM07X_MEM, ")
            'DB_SUM08X_MEM
            sql.Append("    DB_SUM08X_MEM, ")
            'DB_SUM09X_MEM
            sql.Append("    DB_SUM09X_MEM, ")
            'DB_SUM10X_MEM
            sql.Append("    DB_SUM10X_MEM, ")
            'DB_SUM11X_MEM
            sql.Append("    DB_SUM11X_MEM, ")
            'DB_SUM12X_MEM
            sql.Append("    DB_SUM12X_MEM, ")
            'DB_SUM13X_MEM
            sql.Append("    DB_SUM13X_MEM, ")
            'DB_SUM14X_MEM
            sql.Append("    DB_SUM14X_MEM, ")
            'DB_SUM15X_MEM
            sql.Append("    DB_SUM15X_MEM, ")
            'DB_SUM16X_MEM
            sql.Append("    DB_SUM16X_MEM, ")
            'DB_SUM17X_MEM
            sql.Append("    DB_SUM17X_MEM, ")
            'DB_SUM18X_MEM
            sql.Append("    DB_SUM18X_MEM, ")
            'DB_SUM19X_MEM
            sql.Append("    DB_SUM19X_MEM, ")
            'DB_SUM20X_MEM
            sql.Append("    DB_SUM20X_MEM ) ")
            ' There is one ? per column. OleDb binds ? markers by position, not by the names given
            ' in SetInsertRecuperationDetailParameters. Adding, removing or reordering a column
            ' here therefore needs the same change there, so both stay at 37 entries in the same
            ' order.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")
            Return sql.ToString()

        End Function

#End Region

#Region "[請求書]区分B城郭の削除生成SQLを返す"

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の詳細情報の削除生成SQLを返す
        ''' </summary>
        ''' <returns>[請求書]区分B城郭の詳細削除生成SQL</returns>
        ''' -----------------------------------------------------------------------------
        Private Function CreateDeleteRecuperationDetailSql() As String
            Dim sql As StringBuilder = New StringBuilder
            ' Removes every detail row for the key whatever its DB_MSIRECJUN_BAN. This is what
            ' lets a re-insert with fewer details leave no stale rows behind.
            sql.Append("DELETE FROM T3KIN02 ")
            sql.Append("WHERE ")
            ' The six markers follow the order in which SetDeleteRecuperationParameters adds its
            ' values. The header delete uses the same order, which is why one setter serves both
            ' statements.
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")
            Return sql.ToString()
        End Function


#End Region

#Region "[請求書]区分B城郭の検索生成SQLを返す"

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の詳細情報の検索生成SQLを返す
        ''' </summary>
        ''' <returns>[請求書]区分B城郭の詳細検索生成SQL</returns>
        ''' -----------------------------------------------------------------------------
        Private Function CreateFindRecuperationDetailSql() As String
            Dim sql As StringBuilder = New StringBuilder
            ' Only non-key detail columns are selected, since the caller already holds the key in
            ' BasicInfo. AssembleRecuperationDetailInfo reads these columns by name, so their
            ' order here does not matter to it, but every name it reads must appear in this list.
            sql.Append("SELECT ")
            'DB_MSIRECJUN_BAN
            sql.Append("    DB_MSIRECJUN_BAN, ")
            'DB_KKYSAW1XX_KNJ
            sql.Append("    DB_KKYSAW1XX_KNJ, ")
            'DB_KKYSAW2XX_KNJ
            sql.Append("    DB_KKYSAW2XX_KNJ, ")
            'DB_KKYSAW3XX_KNJ
            sql.Append("    DB_KKYSAW3XX_KNJ, ")
            'DB_KKYMETST1_YMD
            sql.Append("    DB_KKYMETST1_YMD, ")
            'DB_KKYMETST2_YMD
            sql.Append("    DB_KKYMETST2_YMD, ")
            'DB_KKYMETST3_YMD
            sql.Append("    DB_KKYMETST3_YMD, ")
            'DB_OSNDAY_SUU
            sql.Append("    DB_OSNDAY_SUU, ")
            'DB_OSNMEDNAM_KNJ
            sql.Append("    DB_OSNMEDNAM_KNJ, ")
            'DB_TINDAY_SUU
            sql.Append("    DB_TINDAY_SUU, ")
            'DB_TINMEDNAM_KNJ
            sql.Append("    DB_TINMEDNAM_KNJ, ")
            'DB_SUM01X_MEM	
            sql.Append("    DB_SUM01X_MEM, ")
            'DB_SUM02X_MEM
            sql.Append("    DB_SUM02X_MEM, ")
            'DB_SUM03X_MEM
            sql.Append("    DB_SUM03X_MEM, ")
            'DB_SUM04X_MEM
            sql.Append("    DB_SUM04X_MEM, ")
            'DB_SUM05X_MEM
            sql.Append("    DB_SUM05X_MEM, ")
            'DB_SUM06X_MEM
            sql.Append("    DB_SUM06X_MEM, ")
            'DB_SUM07X_MEM
            sql.Append("    DB_SUM07X_MEM, ")
            'DB_SUM08X_MEM
            sql.Append("    DB_SUM08X_MEM, ")
            'DB_SUM09X_MEM
            sql.Append("    DB_SUM09X_MEM, ")
            'DB_SUM10X_MEM
            sql.Append("    DB_SUM10X_MEM, ")
            'DB_SUM11X_MEM
            sql.Append("    DB_SUM11X_MEM, ")
            'DB_SUM12X_MEM
            sql.Append("    DB_SUM12X_MEM, ")
            'DB_SUM13X_MEM
            sql.Append("    DB_SUM13X_MEM, ")
            'DB_SUM14X_MEM
            sql.Append("    DB_SUM14X_MEM, ")
            'DB_SUM15X_MEM
            sql.Append("    DB_SUM15X_MEM, ")
            'DB_SUM16X_MEM
            sql.Append("    DB_SUM16X_MEM, ")
            'DB_SUM17X_MEM
            sql.Append("    DB_SUM17X_MEM, ")
            'DB_SUM18X_MEM
            sql.Append("    DB_SUM18X_MEM, ")
            'DB_SUM19X_MEM
            sql.Append("    DB_SUM19X_MEM, ")
            'DB_SUM20X_MEM
            sql.Append("    DB_SUM20X_MEM ")
            sql.Append("FROM T3KIN02 ")
            sql.Append("WHERE ")
            ' Filters on the same six key columns, in the same order in which
            ' SetFindRecuperationParameters adds them. The header query uses an identical WHERE
            ' clause, so that setter serves both finds.
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")
            ' Sorting by sequence number gives the detail list a defined order. Without ORDER BY,
            ' SQL leaves the row order up to the database.
            sql.Append(" ORDER BY ")
            sql.Append("    DB_MSIRECJUN_BAN")
            Return sql.ToString()
        End Function


#End Region


#Region "[請求書]区分B城郭の登録生成SQLを返す"

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の挿入生成SQLを返す
        ''' </summary>
        ''' <returns>[請求書]区分B城郭の挿入生成SQL</returns>
        ''' -----------------------------------------------------------------------------
        Private Function CreateInsertRecuperationConsolidatingSql() As String
            Dim sql As StringBuilder = New StringBuilder
            ' The header insert has 21 columns: the six key columns, then fifteen value columns.
            ' The placeholder list below must keep that count and the order used by
            ' SetInsertRecuperationConsolidatingParameters.
            sql.Append("INSERT INTO T3KIN01 (")
            sql.Append("    DB_JGS_BAN, ")
            'DB_SVSTKY_YMM
            sql.Append("    DB_SVSTKY_YMM, ")
            'DB_SKYYMMJUN_BAN
            sql.Append("    DB_SKYYMMJUN_BAN, ")
            'DB_YSK_BAN
            sql.Append("    DB_YSK_BAN, ")
            'DB_HHS_BAN
            sql.Append("    DB_HHS_BAN, ")
            'DB_PWI_BAN
            sql.Append("    DB_PWI_BAN, ")
            'DB_RECSYB_COD
            sql.Append("    DB_RECSYB_COD, ")
            'DB_OSNGKIDAY_SUU
            sql.Append("    DB_OSNGKIDAY_SUU, ")
            'DB_TINGKIDAY_SUU
            sql.Append("    DB_TINGKIDAY_SUU, ")
            'DB_KKYMTM_TNI
            sql.Append("    DB_KKYMTM_TNI, ")
            'DB_KKYMTMDAY_SUU
            sql.Append("    DB_KKYMTMDAY_SUU, ")
            '   DB_KKYMTMSYK_SUU
            sql.Append("    DB_KKYMTMSYK_SUU, ")
            'DB_RIH_TNI
            sql.Append("    DB_RIH_TNI, ")
            'DB_SYT_TNI
            sql.Append("    DB_SYT_TNI, ")
            'DB_OPE_TNI
            sql.Append("    DB_OPE_TNI, ")
            'DB_ANE_TNI
            sql.Append("    DB_ANE_TNI, ")
            'DB_RAD_TNI
            sql.Append("    DB_RAD_TNI, ")
            'DB_KKYIMTGKI_TNI
            sql.Append("    DB_KKYIMTGKI_TNI, ")
            'DB_KH1GKI_TNI
            sql.Append("    DB_KH1GKI_TNI, ")
            'DB_KH2GKI_TNI
            sql.Append("    DB_KH2GKI_TNI, ")
            'DB_KH3GKI_TNI
            sql.Append("    DB_KH3GKI_TNI ) ")
            ' Binding is positional. For example, the seventh ? receives DB_RECSYB_COD because
            ' that is the seventh parameter added by SetInsertRecuperationConsolidatingParameters,
            ' after the six key values.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")
            Return sql.ToString()

        End Function

#End Region


#Region "[請求書]区分B城郭の削除生成SQLを返す"

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の削除生成SQLを返す
        ''' </summary>
        ''' <returns>[請求書]区分B城郭の削除生成SQL</returns>
        ''' -----------------------------------------------------------------------------
        Private Function CreateDeleteRecuperationConsolidatingSql() As String
            Dim sql As StringBuilder = New StringBuilder
            ' Header rows are deleted with the same six-column key filter as the detail delete.
            ' DeleteRecuperationInvoice runs this statement before the detail delete.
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

#End Region

#Region "[請求書]区分B城郭の検索生成SQLを返す"

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の検索生成SQLを返す
        ''' </summary>
        ''' <returns>[請求書]区分B城郭の検索生成SQL</returns>
        ''' -----------------------------------------------------------------------------
        Private Function CreateFindRecuperationConsolidatingSql() As String
            Dim sql As StringBuilder = New StringBuilder
            ' Fourteen value columns are selected by name for
            ' AssembleRecuperationConsolidatingInfo. DB_RECSYB_COD, which the header insert
            ' writes, is not among them.
            sql.Append("SELECT ")
            'DB_OSNGKIDAY_SUU
            sql.Append("    DB_OSNGKIDAY_SUU, ")
            'DB_TINGKIDAY_SUU
            sql.Append("    DB_TINGKIDAY_SUU, ")
            'DB_KKYMTM_TNI
            sql.Append("    DB_KKYMTM_TNI, ")
            'DB_KKYMTMDAY_SUU
            sql.Append("    DB_KKYMTMDAY_SUU, ")
            ' DB_KKYMTMSYK_SUU
            sql.Append("    DB_KKYMTMSYK_SUU, ")
            'DB_RIH_TNI
            sql.Append("    DB_RIH_TNI, ")
            'DB_SYT_TNI
            sql.Append("    DB_SYT_TNI, ")
            'DB_OPE_TNI
            sql.Append("    DB_OPE_TNI, ")
            'DB_ANE_TNI
            sql.Append("    DB_ANE_TNI, ")
            'DB_RAD_TNI
            sql.Append("    DB_RAD_TNI, ")
            'DB_KKYIMTGKI_TNI
            sql.Append("    DB_KKYIMTGKI_TNI, ")
            'DB_KH1GKI_TNI
            sql.Append("    DB_KH1GKI_TNI, ")
            'DB_KH2GKI_TNI
            sql.Append("    DB_KH2GKI_TNI, ")
            'DB_KH3GKI_TNI
            sql.Append("    DB_KH3GKI_TNI ")
            sql.Append("FROM T3KIN01 ")
            sql.Append("WHERE ")
            ' The WHERE clause matches the detail query column for column, so
            ' SetFindRecuperationParameters fills both.
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")
            Return sql.ToString()
        End Function


#End Region

#Region "パラメータをセットする"

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の詳細情報挿入用パラメータをコマンドオブジェクトにセットする
        ''' </summary>
        ''' <param name="command">コマンドオブジェクト</param>
        ''' <param name="recuperation">[請求書]区分B城郭の詳細情報TO</param>
        ''' <param name="basic">基本情報TO</param>
        ''' -----------------------------------------------------------------------------
        Private Sub SetInsertRecuperationDetailParameters(ByRef command As IDbCommand _
                                                          , ByVal recuperation As RecuperationEmergencyDetail _
                                                          , ByVal basic As BasicInfo)
            ' Clearing first is required because the same command is reused for the header and
            ' then for every detail row. Without it each call would append 37 more parameters
            ' after the existing ones, and the list would no longer line up one-to-one with the 37
            ' markers. The six key values come from BasicInfo and repeat on every row. The rest
            ' come from the detail object, and the 1-based indexes passed to GetWoundName,
            ' GetStartDate and GetRecapitulation match the digit in each column name.
            command.Parameters.Clear()

            'DB_JGS_BAN
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            'DB_SVSTKY_YMM
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            'DB_SKYYMMJUN_BAN
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            'DB_YSK_BAN
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            'DB_HHS_BAN
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            'DB_PWI_BAN
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
            'DB_MSIRECJUN_BAN
            command.Parameters.Add(New OleDbParameter("DB_MSIRECJUN_BAN", recuperation.GetSeqNo()))
            'DB_KKYSAW1XX_KNJ
            command.Parameters.Add(New OleDbParameter("DB_KKYSAW1XX_KNJ", recuperation.GetWoundName(1)))
            'DB_KKYSAW2XX_KNJ
            command.Parameters.Add(New OleDbParameter("DB_KKYSAW2XX_KNJ", recuperation.GetWoundName(2)))
            'DB_KKYSAW3XX_KNJ
            command.Parameters.Add(New OleDbParameter("DB_KKYSAW3XX_KNJ", recuperation.GetWoundName(3)))
            'DB_KKYMETST1_YMD
            command.Parameters.Add(New OleDbParameter("DB_KKYMETST1_YMD", recuperation.GetStartDate(1)))
            'DB_KKYMETST2_YMD
            command.Parameters.Add(New OleDbParameter("DB_KKYMETST2_YMD", recuperation.GetStartDate(2)))
            'DB_KKYMETST3_YMD
            command.Parameters.Add(New OleDbParameter("DB_KKYMETST3_YMD", recuperation.GetStartDate(3)))
            'DB_OSNDAY_SUU
            command.Parameters.Add(New OleDbParameter("DB_OSNDAY_SUU", recuperation.GetHouseCallDays()))
            'DB_OSNMEDNAM_KNJ
            command.Parameters.Add(New OleDbParameter("DB_OSNMEDNAM_KNJ", recuperation.GetHouseCallMedicalInstitutionName()))
            'DB_TINDAY_SUU
            command.Parameters.Add(New OleDbParameter("DB_TINDAY_SUU", recuperation.GetHospitalDays()))
            'DB_TINMEDNAM_KNJ
            command.Parameters.Add(New OleDbParameter("DB_TINMEDNAM_KNJ", recuperation.GetMedicalInstitutionHospitalName()))

            'DB_SUM01X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM01X_MEM", recuperation.GetRecapitulation(1)))
            'DB_SUM02X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM02X_MEM", recuperation.GetRecapitulation(2)))
            'DB_SUM03X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM03X_MEM", recuperation.GetRecapitulation(3)))
            'DB_SUM04X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM04X_MEM", recuperation.GetRecapitulation(4)))
            'DB_SUM05X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM05X_MEM", recuperation.GetRecapitulation(5)))
            'DB_SUM06X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM06X_MEM", recuperation.GetRecapitulation(6)))
            'DB_SUM07X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM07X_MEM", recuperation.GetRecapitulation(7)))
            'DB_SUM08X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM08X_MEM", recuperation.GetRecapitulation(8)))
            'DB_SUM09X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM09X_MEM", recuperation.GetRecapitulation(9)))
            'DB_SUM10X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM10X_MEM", recuperation.GetRecapitulation(10)))
            'DB_SUM11X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM11X_MEM", recuperation.GetRecapitulation(11)))
            'DB_SUM12X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM12X_MEM", recuperation.GetRecapitulation(12)))
            'DB_SUM13X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM13X_MEM", recuperation.GetRecapitulation(13)))
            'DB_SUM14X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM14X_MEM", recuperation.GetRecapitulation(14)))
            'DB_SUM15X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM15X_MEM", recuperation.GetRecapitulation(15)))
            'DB_SUM16X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM16X_MEM", recuperation.GetRecapitulation(16)))
            'DB_SUM17X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM17X_MEM", recuperation.GetRecapitulation(17)))
            'DB_SUM18X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM18X_MEM", recuperation.GetRecapitulation(18)))
            'DB_SUM19X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM19X_MEM", recuperation.GetRecapitulation(19)))
            'DB_SUM20X_MEM	
            command.Parameters.Add(New OleDbParameter("DB_SUM20X_MEM", recuperation.GetRecapitulation(20)))

        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の登録用パラメータをコマンドオブジェクトにセットする
        ''' </summary>
        ''' <param name="command">コマンドオブジェクト</param>
        ''' <param name="recuperation">[請求書]区分B城郭TO</param>
        ''' <param name="basic">基本情報TO</param>
        ''' -----------------------------------------------------------------------------
        Private Sub SetInsertRecuperationConsolidatingParameters(ByRef command As IDbCommand _
                                  , ByVal recuperation As IRecuperationEmergencyInvoice _
                                  , ByVal basic As BasicInfo)
            ' The command is emptied before anything is added, so this setter works the same on a
            ' fresh command or on one that already holds parameters.
            command.Parameters.Clear()
            ' Header values come from two sources. The two total-day columns are read from the
            ' invoice object itself through GetTotalHouseCallDays and GetTotalHospitalDays, and
            ' all other value columns from the RecuperationEmergency it returns. If this returns
            ' Nothing, the first recupeEmer call raises NullReferenceException before any
            ' parameter past the key is added.
            Dim recupeEmer As RecuperationEmergency = recuperation.GetRecuperationEmergency()
            'DB_JGS_BAN
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            'DB_SVSTKY_YMM
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            'DB_SKYYMMJUN_BAN
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            'DB_YSK_BAN
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            'DB_HHS_BAN
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            'DB_PWI_BAN
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
            'DB_RECSYB_COD
            command.Parameters.Add(New OleDbParameter("DB_RECSYB_COD", recupeEmer.GetRecordKindCode()))
            'DB_OSNGKIDAY_SUU
            command.Parameters.Add(New OleDbParameter("DB_OSNGKIDAY_SUU", recuperation.GetTotalHouseCallDays()))
            'DB_TINGKIDAY_SUU
            command.Parameters.Add(New OleDbParameter("DB_TINGKIDAY_SUU", recuperation.GetTotalHospitalDays()))
            'DB_KKYMTM_TNI
            command.Parameters.Add(New OleDbParameter("DB_KKYMTM_TNI", recupeEmer.GetTreatMentEmergencyUnits()))
            'DB_KKYMTMDAY_SUU
            command.Parameters.Add(New OleDbParameter("DB_KKYMTMDAY_SUU", recupeEmer.GetTreatmentEmergencyDays()))
            '   DB_KKYMTMSYK_SUU
            command.Parameters.Add(New OleDbParameter("DB_KKYMTMSYK_SUU", recupeEmer.GetTreatmentEmergencySubTotal()))
            'DB_RIH_TNI
            command.Parameters.Add(New OleDbParameter("DB_RIH_TNI", recupeEmer.GetRehabilitationUnits()))
            'DB_SYT_TNI
            command.Parameters.Add(New OleDbParameter("DB_SYT_TNI", recupeEmer.GetTreatmentUnits()))
            'DB_OPE_TNI
            command.Parameters.Add(New OleDbParameter("DB_OPE_TNI", recupeEmer.GetOperationUnits()))
            'DB_ANE_TNI
            command.Parameters.Add(New OleDbParameter("DB_ANE_TNI", recupeEmer.GetAnesthetizingUnits()))
            'DB_RAD_TNI
            command.Parameters.Add(New OleDbParameter("DB_RAD_TNI", recupeEmer.GetRadiationTherapyUnits()))
            'DB_KKYIMTGKI_TNI
            command.Parameters.Add(New OleDbParameter("DB_KKYIMTGKI_TNI", recupeEmer.GetTreatmentEmergencyTotal()))
            'DB_KH1GKI_TNI
            command.Parameters.Add(New OleDbParameter("DB_KH1GKI_TNI", recupeEmer.GetPublicExpenseServiceUnits(1)))
            'DB_KH2GKI_TNI
            command.Parameters.Add(New OleDbParameter("DB_KH2GKI_TNI", recupeEmer.GetPublicExpenseServiceUnits(2)))
            'DB_KH3GKI_TNI
            command.Parameters.Add(New OleDbParameter("DB_KH3GKI_TNI", recupeEmer.GetPublicExpenseServiceUnits(3)))


        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の削除用パラメータをコマンドオブジェクトにセットする
        ''' </summary>
        ''' <param name="command">コマンドオブジェクト</param>
        ''' <param name="basic">基本情報TO</param>
        ''' -----------------------------------------------------------------------------
        Private Sub SetDeleteRecuperationParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            ' Adds the six key values in WHERE-clause order. DeleteRecuperationInvoice calls this
            ' once per DELETE, and the Clear keeps the second call from doubling the list to
            ' twelve.
            command.Parameters.Clear()
            'DB_JGS_BAN
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            'DB_SVSTKY_YMM
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            'DB_SKYYMMJUN_BAN
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            'DB_YSK_BAN
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            'DB_HHS_BAN
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            'DB_PWI_BAN
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭の検索用パラメータをコマンドオブジェクトにセットする
        ''' </summary>
        ''' <param name="command">コマンドオブジェクト</param>
        ''' <param name="basic">基本情報TO</param>
        ''' -----------------------------------------------------------------------------
        Private Sub SetFindRecuperationParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            ' Builds the same six key values as the delete setter. Both find methods call it
            ' because their WHERE clauses list the key columns identically.
            command.Parameters.Clear()
            'DB_JGS_BAN
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            'DB_SVSTKY_YMM
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            'DB_SKYYMMJUN_BAN
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            'DB_YSK_BAN
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            'DB_HHS_BAN
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            'DB_PWI_BAN
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
        End Sub

#End Region

#Region "業務データを組み立てる"

        ''' -----------------------------------------------------------------------------
        ''' <summary> 
        ''' [請求書]区分B城郭の詳細情報を組み立てる
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>[請求書]区分B城郭の詳細TO</returns>
        ''' -----------------------------------------------------------------------------
        Private Function AssembleRecuperationDetailInfo(ByVal dataReader As IDataReader) As RecuperationEmergencyDetail
            ' Copies the reader's current row into a new detail object by column name, so it
            ' depends only on the names in CreateFindRecuperationDetailSql, not their positions.
            ' The second argument to SetWoundName, SetStartDate and SetRecapitulation is a 1-based
            ' slot matching the digit in the column name. These are the same slots the insert
            ' setter reads back through the matching getters.
            Dim recuperationEmer As RecuperationEmergencyDetail = New RecuperationEmergencyDetail
            ' The sequence number and the two day counts go through DBUtil.ToShort. Names, dates
            ' and the twenty SUM columns go through DBUtil.ToStr.
            recuperationEmer.SetSeqNo(DBUtil.ToShort(dataReader("DB_MSIRECJUN_BAN")))
            recuperationEmer.SetWoundName(DBUtil.ToStr(dataReader("DB_KKYSAW1XX_KNJ")), 1)
            recuperationEmer.SetWoundName(DBUtil.ToStr(dataReader("DB_KKYSAW2XX_KNJ")), 2)
            recuperationEmer.SetWoundName(DBUtil.ToStr(dataReader("DB_KKYSAW3XX_KNJ")), 3)
            ' Start dates stay strings, exactly as DBUtil.ToStr returns them, and are not parsed
            ' into dates here.
            recuperationEmer.SetStartDate(DBUtil.ToStr(dataReader("DB_KKYMETST1_YMD")), 1)
            recuperationEmer.SetStartDate(DBUtil.ToStr(dataReader("DB_KKYMETST2_YMD")), 2)
            recuperationEmer.SetStartDate(DBUtil.ToStr(dataReader("DB_KKYMETST3_YMD")), 3)
            recuperationEmer.SetHouseCallDays(DBUtil.ToShort(dataReader("DB_OSNDAY_SUU")))
            recuperationEmer.SetHouseCallMedicalInstitutionName(DBUtil.ToStr(dataReader("DB_OSNMEDNAM_KNJ")))
            recuperationEmer.SetHospitalDays(DBUtil.ToShort(dataReader("DB_TINDAY_SUU")))
            recuperationEmer.SetMedicalInstitutionHospitalName(DBUtil.ToStr(dataReader("DB_TINMEDNAM_KNJ")))

            'DB_SUM01X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM01X_MEM")), 1)
            'DB_SUM02X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM02X_MEM")), 2)
            'DB_SUM03X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM03X_MEM")), 3)
            'DB_SUM04X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM04X_MEM")), 4)
            'DB_SUM05X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM05X_MEM")), 5)
            'DB_SUM06X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM06X_MEM")), 6)
            'DB_SUM07X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM07X_MEM")), 7)
            'DB_SUM08X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM08X_MEM")), 8)
            'DB_SUM09X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM09X_MEM")), 9)
            'DB_SUM10X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM10X_MEM")), 10)
            'DB_SUM11X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM11X_MEM")), 11)
            'DB_SUM12X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM12X_MEM")), 12)
            'DB_SUM13X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM13X_MEM")), 13)
            'DB_SUM14X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM14X_MEM")), 14)
            'DB_SUM15X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM15X_MEM")), 15)
            'DB_SUM16X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM16X_MEM")), 16)
            'DB_SUM17X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM17X_MEM")), 17)
            'DB_SUM18X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM18X_MEM")), 18)
            'DB_SUM19X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM19X_MEM")), 19)
            'DB_SUM20X_MEM	
            recuperationEmer.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM20X_MEM")), 20)
            ' Each call builds a new object, so the entries in FindRecuperationDetailInvoice's
            ' list never share state.
            Return recuperationEmer

        End Function

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' [請求書]区分B城郭を組み立てる
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>[請求書]区分B城郭TO</returns>
        ''' -----------------------------------------------------------------------------
        Private Function AssembleRecuperationConsolidatingInfo(ByVal dataReader As IDataReader) As RecuperationEmergency
            ' Copies the current header row by column name into a new object. The
            ' emergency-treatment units and day count go through DBUtil.ToShort, and every other
            ' value through DBUtil.ToLng.
            Dim recuperationEmer As RecuperationEmergency = New RecuperationEmergency
            recuperationEmer.SetTreatmentEmergencyUnits(DBUtil.ToShort(dataReader("DB_KKYMTM_TNI")))
            recuperationEmer.SetTreatmentEmergencyDays(DBUtil.ToShort(dataReader("DB_KKYMTMDAY_SUU")))
            recuperationEmer.SetTreatmentEmergencySubTotal(DBUtil.ToLng(dataReader("DB_KKYMTMSYK_SUU")))
            recuperationEmer.SetRehabilitationUnits(DBUtil.ToLng(dataReader("DB_RIH_TNI")))
            recuperationEmer.SetTreatmentUnits(DBUtil.ToLng(dataReader("DB_SYT_TNI")))
            recuperationEmer.SetOperationUnits(DBUtil.ToLng(dataReader("DB_OPE_TNI")))
            recuperationEmer.SetAnesthetizingUnits(DBUtil.ToLng(dataReader("DB_ANE_TNI")))
            recuperationEmer.SetRadiationTherapyUnits(DBUtil.ToLng(dataReader("DB_RAD_TNI")))
            recuperationEmer.SetTreatmentEmergencyTotal(DBUtil.ToLng(dataReader("DB_KKYIMTGKI_TNI")))
            ' The second argument selects public-expense slot 1, 2 or 3. These match the KH1, KH2
            ' and KH3 columns and the indexes GetPublicExpenseServiceUnits is called with on
            ' insert.
            recuperationEmer.SetPublicExpenseServiceUnits(DBUtil.ToLng(dataReader("DB_KH1GKI_TNI")), 1)
            recuperationEmer.SetPublicExpenseServiceUnits(DBUtil.ToLng(dataReader("DB_KH2GKI_TNI")), 2)
            recuperationEmer.SetPublicExpenseServiceUnits(DBUtil.ToLng(dataReader("DB_KH3GKI_TNI")), 3)
            Return recuperationEmer
        End Function

#End Region

    End Class
End Namespace
