' Saves and loads one set of emergency-treatment invoice data. The data is a header row in T3KIN11
' plus any number of detail rows in T3KIN12, and both tables are keyed by the same six values
' taken from BasicInfo. Writes run on the caller's transaction: InsertRecuperationSyoteiInvoice
' first deletes the rows for the key and then inserts the header and each detail, so a second save
' replaces the data instead of adding to it. Reads run on a plain connection and return either the
' single header object or the ordered detail list. Each statement is built as text with positional
' ? markers, and a private binder fills its parameters in column order, so an SQL builder and its
' binder must always be changed together. Provider errors are logged with the statement text and
' rethrown as DAOException.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
    ''' <summary>
    ''' Holds no per-call state of its own. Each method creates its own command from the connection
    ''' or transaction passed in, so callers share only this instance and never a command or reader.
    ''' </summary>
    Public Class RecuperationEmergencySyoteiInvoiceDAO
        Implements IRecuperationEmergencySyoteiInvoiceDAO

        ''' <summary>
        ''' Created once when the type is first used. GetInstance always returns this object, and
        ''' the private constructor keeps other code from creating more.
        ''' </summary>
        Private Shared singleton As RecuperationEmergencySyoteiInvoiceDAO = New RecuperationEmergencySyoteiInvoiceDAO

        Public Shared Function GetInstance() As RecuperationEmergencySyoteiInvoiceDAO
            Return singleton
        End Function

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Gives replace semantics: the delete must run before the insert, or a second save for the
        ''' same six-part key would leave the old header and details next to the new ones. Both
        ''' steps run on tx, so if the insert fails the caller can roll back and the deleted rows
        ''' come back. Committing or rolling back is left to the caller, and a DAOException from
        ''' either step reaches the caller.
        ''' </summary>
        Public Sub InsertRecuperationSyoteiInvoice(ByRef tx As IDbTransaction, ByVal recuperation As IRecuperationEmergencySyoteiInvoice, ByVal basic As BasicInfo) Implements IRecuperationEmergencySyoteiInvoiceDAO.InsertRecuperationSyoteiInvoice

            Try
                'ñæç◊ì`ï[èÓïÒÇÃÉfÅ[É^ç÷âúÇÃçÌèúÇçsÇ§
                Me.DeleteRecuperationSyoteiInvoice(tx, basic)

                'ÇPåèÇÃÉåÉZÉvÉgÉå[Éhèëïiêøèëñæç◊ì`ï[èÓïÒÇë}ì¸
                Me.InsertOnlyRecuperationSyoteiInvoice(tx, recuperation, basic)

            Catch daoEx As DAOException
                Throw daoEx
            End Try
        End Sub

        ''' <summary>
        ''' Removes nothing first, so rows already stored for the key stay next to the new ones
        ''' unless the database refuses them. One header row goes to T3KIN11, then each element of
        ''' GetDetailList goes to T3KIN12, all on tx. An empty detail list leaves only the header
        ''' row.
        ''' </summary>
        Public Sub InsertOnlyRecuperationSyoteiInvoice(ByRef tx As IDbTransaction, ByVal recuperation As IRecuperationEmergencySyoteiInvoice, ByVal basic As BasicInfo) Implements IRecuperationEmergencySyoteiInvoiceDAO.InsertOnlyRecuperationSyoteiInvoice

            '1åèÇÃÉåÉZÉvÉgÉå[Éhèëïiêøèëñæç◊ì`ï[èÓïÒÇë}ì¸
            Dim Sql As String = Me.CreateInsertRecuperationConsolidatingSql
            ' logSql follows whichever statement is current, so a failure inside the detail loop
            ' logs the detail INSERT text, not the header one.
            Dim logSql As String = Sql
            Dim command As IDbCommand

            Try
                ' The command comes from the transaction's own connection and is then bound to tx.
                ' A provider refuses to run a command on a connection with a pending local
                ' transaction unless Transaction is set.
                command = tx.Connection.CreateCommand()
                command.CommandText = Sql
                command.Transaction = tx

                ' Clears the command and binds the 24 header values, reading the header object
                ' through recuperation.GetRecuperationEmergencySyotei.
                Me.SetInsertRecuperationConsolidatingParameters(command, recuperation, basic)
                ' The header is written before any detail, so a failure in the loop below leaves a
                ' header without its full detail set inside tx until the caller rolls back.
                command.ExecuteNonQuery()

                'åãä‘ÇÃÉåÉZÉvÉgÉå[Éhèëïiêøèëñæç◊ì`ï[èÓïÒÇë}ì¸
                Dim detailSql As String = Me.CreateInsertRecuperationDetailSql
                ' The same command object is reused for every detail insert. Only its text changes
                ' here, and each call to SetInsertRecuperationDetailParameters clears the previous
                ' parameters, so no header values are carried into a detail row.
                command.CommandText = detailSql
                logSql = detailSql

                ' Elements are cast with DirectCast, so every item must be a
                ' RecuperationEmergencySyoteiDetail. Any other type throws InvalidCastException,
                ' which is not an OleDbException, so it leaves this method without being logged or
                ' wrapped.
                Dim details As IList = recuperation.GetDetailList

                ' With 3 details, i runs 0, 1, 2 and three rows are inserted. With an empty list
                ' the range is 0 To -1 and the body never runs.
                For i As Integer = 0 To details.Count - 1
                    ' Every detail gets the same key from basic, so all detail rows written in one
                    ' call share the header's key and differ only in the values taken from the
                    ' detail object.
                    Me.SetInsertRecuperationDetailParameters(command, DirectCast(details(i), RecuperationEmergencySyoteiDetail), basic)
                    command.ExecuteNonQuery()
                Next

            Catch ex As OleDb.OleDbException
                ' Only provider errors are caught. The failing SQL text and basic are logged, then
                ' the error is wrapped with the DAO002 message and kept as the inner exception.
                LogUtil.WriteLog(ex, logSql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the header row and then the detail rows for the key in basic. Matching no rows
        ''' is not an error, because the row counts from ExecuteNonQuery are ignored. Both deletes
        ''' run on tx, so if the second fails, the first is undone only when the caller rolls back.
        ''' </summary>
        Public Sub DeleteRecuperationSyoteiInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo) Implements IRecuperationEmergencySyoteiInvoiceDAO.DeleteRecuperationSyoteiInvoice

            Dim Sql As String = Me.CreateDeleteRecuperationConsolidatingSql
            Dim detailSql As String = Me.CreateDeleteRecuperationDetailSql

            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = Sql
                command.Transaction = tx

                Me.SetDeleteRecuperationParameters(command, basic)
                command.ExecuteNonQuery()

                'åãä‘ÇÃÉåÉZÉvÉgÉå[Éhèëïiêøèëñæç◊ì`ï[èÓïÒÇçÌèú
                command.CommandText = detailSql
                ' The six key values are bound again for the detail DELETE, whose WHERE clause has
                ' the same six markers in the same order as the header DELETE.
                Me.SetDeleteRecuperationParameters(command, basic)
                command.ExecuteNonQuery()
            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, Sql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' Reads every detail row for the key through con, with no transaction attached. Returns a
        ''' new ArrayList of RecuperationEmergencySyoteiDetail ordered by DB_MSIRECJUN_BAN, and no
        ''' matching rows gives an empty list rather than Nothing.
        ''' </summary>
        Public Function FindRecuperationSyoteiDetailInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList Implements IRecuperationEmergencySyoteiInvoiceDAO.FindRecuperationSyoteiDetailInvoice

            Dim Sql As String = Me.CreateFindRecuperationDetailSql

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = Sql
                command.Connection = con

                ' Binds the same six key values in the same order that the deletes use.
                Me.SetFindRecuperationParameters(command, basic)
                Dim reader As IDataReader
                ' Created before reading, so a key with no detail rows yields an empty list.
                Dim result As IList = New ArrayList
                reader = command.ExecuteReader
                ' The Using block disposes the reader when it ends, including when an assembler
                ' call throws part way through the rows.
                Using reader

                While reader.Read()
                    ' Each row becomes a new detail object. The list follows the ORDER BY, which
                    ' sorts on the sequence number saved from GetSeqNo, not on the order the
                    ' details had in the list when they were inserted.
                    Dim recuperationSyoteiDetail As RecuperationEmergencySyoteiDetail = Me.AssembleRecuperationDetailInfo(reader)
                    result.Add(recuperationSyoteiDetail)
                End While

                reader.Close()
                End Using
                command.Dispose()

                Return result
            Catch ex As OleDb.OleDbException
                ' Nothing is passed in place of basic, so the log entry for a failed read carries
                ' the SQL text but no key values.
                LogUtil.WriteLog(ex, Sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' Returns the header for the key, built from the first row only, or Nothing when no row
        ''' matches, so callers must check for Nothing. Like the detail read, it runs on con with no
        ''' transaction.
        ''' </summary>
        Public Function FindRecuperationSyoteiInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As RecuperationEmergencySyotei Implements IRecuperationEmergencySyoteiInvoiceDAO.FindRecuperationSyoteiInvoice

            Dim Sql As String = Me.CreateFindRecuperationConsolidatingSql
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = Sql
                command.Connection = con

                Me.SetFindRecuperationParameters(command, basic)
                Dim reader As IDataReader

                ' Stays Nothing when the reader returns no row, and that Nothing is what the
                ' method returns.
                Dim result As RecuperationEmergencySyotei = Nothing
                reader = command.ExecuteReader
                Using reader
                ' Exit While stops after one row, so if the key matched several header rows, only
                ' the first would be used.
                While reader.Read()
                    result = Me.AssembleRecuperationConsolidatingInfo(reader)
                    Exit While
                End While
                reader.Close()
                End Using
                command.Dispose()

                Return result
            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, Sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' Detail insert: the six key columns followed by 37 detail columns, 43 in all. OleDb binds
        ''' ? markers by position, so SetInsertRecuperationDetailParameters must add exactly this
        ''' many parameters in exactly this order.
        ''' </summary>
        Private Function CreateInsertRecuperationDetailSql() As String
            Dim buf As StringBuilder = New StringBuilder

            buf.Append("INSERT INTO T3KIN12 (")
            buf.Append("    DB_JGS_BAN, ")
            buf.Append("    DB_SVSTKY_YMM, ")
            buf.Append("    DB_SKYYMMJUN_BAN, ")
            buf.Append("    DB_YSK_BAN, ")
            buf.Append("    DB_HHS_BAN, ")
            buf.Append("    DB_PWI_BAN, ")
            buf.Append("    DB_MSIRECJUN_BAN, ")
            buf.Append("    DB_KKYSAW1XX_KNJ, ")
            buf.Append("    DB_KKYSAW2XX_KNJ, ")
            buf.Append("    DB_KKYSAW3XX_KNJ, ")
            buf.Append("    DB_KKYMETST1_YMD, ")
            buf.Append("    DB_KKYMETST2_YMD, ")
            buf.Append("    DB_KKYMETST3_YMD, ")
            buf.Append("    DB_OSNDAY_SUU, ")
            buf.Append("    DB_OSNMEDNAM_KNJ, ")
            buf.Append("    DB_TINDAY_SUU, ")
            buf.Append("    DB_TINMEDNAM_KNJ, ")
            buf.Append("    DB_SUM01X_MEM, ")
            buf.Append("    DB_SUM02X_MEM, ")
            buf.Append("    DB_SUM03X_MEM, ")
            buf.Append("    DB_SUM04X_MEM, ")
            buf.Append("    DB_SUM05X_MEM, ")
            buf.Append("    DB_SUM06X_MEM, ")
            buf.Append("    DB_SUM07X_MEM, ")
            buf.Append("    DB_SUM08X_MEM, ")
            buf.Append("    DB_SUM09X_MEM, ")
            buf.Append("    DB_SUM10X_MEM, ")
            buf.Append("    DB_SUM11X_MEM, ")
            buf.Append("    DB_SUM12X_MEM, ")
            buf.Append("    DB_SUM13X_MEM, ")
            buf.Append("    DB_SUM14X_MEM, ")
            buf.Append("    DB_SUM15X_MEM, ")
            buf.Append("    DB_SUM16X_MEM, ")
            buf.Append("    DB_SUM17X_MEM, ")
            buf.Append("    DB_SUM18X_MEM, ")
            buf.Append("    DB_SUM19X_MEM, ")
            buf.Append("    DB_SUM20X_MEM, ")
            buf.Append("    DB_STSKSAW1XX_KNJ, ")
            buf.Append("    DB_STSKSAW2XX_KNJ, ")
            buf.Append("    DB_STSKSAW3XX_KNJ, ")
            buf.Append("    DB_STSKST1_YMD, ")
            buf.Append("    DB_STSKST2_YMD, ")
            buf.Append("    DB_STSKST3_YMD ) ")
            buf.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Return buf.ToString

        End Function

        ''' <summary>
        ''' The detail DELETE has the same six-column WHERE clause, in the same order, as the header
        ''' DELETE, which lets one binder serve both statements.
        ''' </summary>
        Private Function CreateDeleteRecuperationDetailSql() As String
            Dim buf As StringBuilder = New StringBuilder

            buf.Append("DELETE FROM T3KIN12 ")
            buf.Append("WHERE ")
            buf.Append("    DB_JGS_BAN = ? ")
            buf.Append("    AND DB_SVSTKY_YMM = ? ")
            buf.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            buf.Append("    AND DB_YSK_BAN = ? ")
            buf.Append("    AND DB_HHS_BAN = ? ")
            buf.Append("    AND DB_PWI_BAN = ?")

            Return buf.ToString()
        End Function

        ''' <summary>
        ''' Selects the 37 detail columns but not the six key columns, which the detail assembler
        ''' never reads. The ORDER BY on DB_MSIRECJUN_BAN fixes the order of the list returned to
        ''' callers.
        ''' </summary>
        Private Function CreateFindRecuperationDetailSql() As String

            Dim buf As StringBuilder = New StringBuilder()
            buf.Append("SELECT ")
            buf.Append("    DB_MSIRECJUN_BAN, ")
            buf.Append("    DB_KKYSAW1XX_KNJ, ")
            buf.Append("    DB_KKYSAW2XX_KNJ, ")
            buf.Append("    DB_KKYSAW3XX_KNJ, ")
            buf.Append("    DB_KKYMETST1_YMD, ")
            buf.Append("    DB_KKYMETST2_YMD, ")
            buf.Append("    DB_KKYMETST3_YMD, ")
            buf.Append("    DB_OSNDAY_SUU, ")
            buf.Append("    DB_OSNMEDNAM_KNJ, ")
            buf.Append("    DB_TINDAY_SUU, ")
            buf.Append("    DB_TINMEDNAM_KNJ, ")
            buf.Append("    DB_SUM01X_MEM, ")
            buf.Append("    DB_SUM02X_MEM, ")
            buf.Append("    DB_SUM03X_MEM, ")
            buf.Append("    DB_SUM04X_MEM, ")
            buf.Append("    DB_SUM05X_MEM, ")
            buf.Append("    DB_SUM06X_MEM, ")
            buf.Append("    DB_SUM07X_MEM, ")
            buf.Append("    DB_SUM08X_MEM, ")
            buf.Append("    DB_SUM09X_MEM, ")
            buf.Append("    DB_SUM10X_MEM, ")
            buf.Append("    DB_SUM11X_MEM, ")
            buf.Append("    DB_SUM12X_MEM, ")
            buf.Append("    DB_SUM13X_MEM, ")
            buf.Append("    DB_SUM14X_MEM, ")
            buf.Append("    DB_SUM15X_MEM, ")
            buf.Append("    DB_SUM16X_MEM, ")
            buf.Append("    DB_SUM17X_MEM, ")
            buf.Append("    DB_SUM18X_MEM, ")
            buf.Append("    DB_SUM19X_MEM, ")
            buf.Append("    DB_SUM20X_MEM, ")
            buf.Append("    DB_STSKSAW1XX_KNJ, ")
            buf.Append("    DB_STSKSAW2XX_KNJ, ")
            buf.Append("    DB_STSKSAW3XX_KNJ, ")
            buf.Append("    DB_STSKST1_YMD, ")
            buf.Append("    DB_STSKST2_YMD, ")
            buf.Append("    DB_STSKST3_YMD ")
            buf.Append("FROM T3KIN12 ")
            buf.Append("WHERE ")
            buf.Append("    DB_JGS_BAN = ? ")
            buf.Append("    AND DB_SVSTKY_YMM = ? ")
            buf.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            buf.Append("    AND DB_YSK_BAN = ? ")
            buf.Append("    AND DB_HHS_BAN = ? ")
            buf.Append("    AND DB_PWI_BAN = ? ")
            buf.Append("ORDER BY ")
            buf.Append("    DB_MSIRECJUN_BAN")

            Return buf.ToString
        End Function

        ''' <summary>
        ''' Header insert: six key columns and 18 data columns, 24 in all, bound by position in this
        ''' order by SetInsertRecuperationConsolidatingParameters.
        ''' </summary>
        Private Function CreateInsertRecuperationConsolidatingSql() As String
            Dim buf As StringBuilder = New StringBuilder

            buf.Append("INSERT INTO T3KIN11 (")
            buf.Append("    DB_JGS_BAN, ")
            buf.Append("    DB_SVSTKY_YMM, ")
            buf.Append("    DB_SKYYMMJUN_BAN, ")
            buf.Append("    DB_YSK_BAN, ")
            buf.Append("    DB_HHS_BAN, ")
            buf.Append("    DB_PWI_BAN, ")
            buf.Append("    DB_RECSYB_COD, ")
            buf.Append("    DB_OSNGKIDAY_SUU, ")
            buf.Append("    DB_TINGKIDAY_SUU, ")
            buf.Append("    DB_KKYMTM_TNI, ")
            buf.Append("    DB_KKYMTMDAY_SUU, ")
            buf.Append("    DB_KKYMTMSYK_SUU, ")
            buf.Append("    DB_RIH_TNI, ")
            buf.Append("    DB_SYT_TNI, ")
            buf.Append("    DB_OPE_TNI, ")
            buf.Append("    DB_ANE_TNI, ")
            buf.Append("    DB_RAD_TNI, ")
            buf.Append("    DB_KKYIMTGKI_TNI, ")
            buf.Append("    DB_KH1GKI_TNI, ")
            buf.Append("    DB_KH2GKI_TNI, ")
            buf.Append("    DB_KH3GKI_TNI, ")
            buf.Append("    DB_STSK_TNI, ")
            buf.Append("    DB_STSKDAY_SUU, ")
            buf.Append("    DB_STSKSYK_SUU ) ")
            buf.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")
            Return buf.ToString
        End Function

        ''' <summary>
        ''' Key-only DELETE on the header table. Its six markers take the same values in the same
        ''' order as the detail DELETE.
        ''' </summary>
        Private Function CreateDeleteRecuperationConsolidatingSql() As String
            Dim buf As StringBuilder = New StringBuilder

            buf.Append("DELETE FROM T3KIN11 ")
            buf.Append("WHERE ")
            buf.Append("    DB_JGS_BAN = ? ")
            buf.Append("    AND DB_SVSTKY_YMM = ? ")
            buf.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            buf.Append("    AND DB_YSK_BAN = ? ")
            buf.Append("    AND DB_HHS_BAN = ? ")
            buf.Append("    AND DB_PWI_BAN = ?")

            Return buf.ToString()
        End Function

        ''' <summary>
        ''' Selects 17 of the 18 header data columns. DB_RECSYB_COD is written by the insert but not
        ''' selected here, and AssembleRecuperationConsolidatingInfo sets no record kind code.
        ''' </summary>
        Private Function CreateFindRecuperationConsolidatingSql() As String
            Dim buf As StringBuilder = New StringBuilder()

            buf.Append("SELECT ")
            buf.Append("    DB_OSNGKIDAY_SUU, ")
            buf.Append("    DB_TINGKIDAY_SUU, ")
            buf.Append("    DB_KKYMTM_TNI, ")
            buf.Append("    DB_KKYMTMDAY_SUU, ")
            buf.Append("    DB_KKYMTMSYK_SUU, ")
            buf.Append("    DB_RIH_TNI, ")
            buf.Append("    DB_SYT_TNI, ")
            buf.Append("    DB_OPE_TNI, ")
            buf.Append("    DB_ANE_TNI, ")
            buf.Append("    DB_RAD_TNI, ")
            buf.Append("    DB_KKYIMTGKI_TNI, ")
            buf.Append("    DB_KH1GKI_TNI, ")
            buf.Append("    DB_KH2GKI_TNI, ")
            buf.Append("    DB_KH3GKI_TNI, ")
            buf.Append("    DB_STSK_TNI, ")
            buf.Append("    DB_STSKDAY_SUU, ")
            buf.Append("    DB_STSKSYK_SUU ")
            buf.Append("FROM T3KIN11 ")
            buf.Append("WHERE ")
            buf.Append("    DB_JGS_BAN = ? ")
            buf.Append("    AND DB_SVSTKY_YMM = ? ")
            buf.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            buf.Append("    AND DB_YSK_BAN = ? ")
            buf.Append("    AND DB_HHS_BAN = ? ")
            buf.Append("    AND DB_PWI_BAN = ?")

            Return buf.ToString()
        End Function

        ''' <summary>
        ''' Clears the parameters left by the previous loop pass or by the header insert, then adds
        ''' the six key values from basic and the 37 detail values in column order. The indexed
        ''' getters take positions 1 to 3 for wound names, start dates and the Syotei pairs, and 1
        ''' to 20 for recapitulations, matching the numbered column names. For example,
        ''' GetRecapitulation(7) feeds DB_SUM07X_MEM. The parameter names are only labels, because
        ''' OleDb binds ? markers by position.
        ''' </summary>
        Private Sub SetInsertRecuperationDetailParameters(ByRef command As IDbCommand, ByVal recuperation As RecuperationEmergencySyoteiDetail, ByVal basic As BasicInfo)
            command.Parameters.Clear()

            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            ' éñã∆èäî‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            ' ÉTÅ[ÉrÉXí998
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            ' ê…â’î‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            'ââë±î‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            ' âﬁå‰é“î‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))

            'ñæç◊ì`ï[ØCû¿¿
            command.Parameters.Add(New OleDb.OleDbParameter("DB_MSIRECJUN_BAN", recuperation.GetSeqNo))
            '«≤Ø¿ñº1
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKYSAW1XX_KNJ", recuperation.GetWoundName(1)))
            '«≤Ø¿ñº2
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKYSAW2XX_KNJ", recuperation.GetWoundName(2)))
            '«≤Ø¿ñº3
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKYSAW3XX_KNJ", recuperation.GetWoundName(3)))
            '«≤Ø¿äJénì˙1
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKYMETST1_YMD", recuperation.GetStartDate(1)))
            '«≤Ø¿äJénì˙2
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKYMETST2_YMD", recuperation.GetStartDate(2)))
            '«≤Ø¿äJénì˙3
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKYMETST3_YMD", recuperation.GetStartDate(3)))
            '▲∞¥ñ@ì˙êî
            command.Parameters.Add(New OleDb.OleDbParameter("DB_OSNDAY_SUU", recuperation.GetHouseCallDays))
            '▲∞¥ñ@√◊—{ä÷ñº
            command.Parameters.Add(New OleDb.OleDbParameter("DB_OSNMEDNAM_KNJ", recuperation.GetHouseCallMedicalInstitutionName))
            '┌Ω≤≥ñ@ì˙êî
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TINDAY_SUU", recuperation.GetHospitalDays))
            '┌Ω≤≥ñ@√◊—{ä÷ñº
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TINMEDNAM_KNJ", recuperation.GetMedicalInstitutionHospitalName))
            'åíéz1
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM01X_MEM", recuperation.GetRecapitulation(1)))
            'åíéz2
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM02X_MEM", recuperation.GetRecapitulation(2)))
            'åíéz3
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM03X_MEM", recuperation.GetRecapitulation(3)))
            'åíéz4
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM04X_MEM", recuperation.GetRecapitulation(4)))
            'åíéz5
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM05X_MEM", recuperation.GetRecapitulation(5)))
            'åíéz6
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM06X_MEM", recuperation.GetRecapitulation(6)))
            'åíéz7
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM07X_MEM", recuperation.GetRecapitulation(7)))
            'åíéz8
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM08X_MEM", recuperation.GetRecapitulation(8)))
            'åíéz9
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM09X_MEM", recuperation.GetRecapitulation(9)))
            'åíéz10
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM10X_MEM", recuperation.GetRecapitulation(10)))
            'åíéz11
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM11X_MEM", recuperation.GetRecapitulation(11)))
            'åíéz12
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM12X_MEM", recuperation.GetRecapitulation(12)))
            'åíéz13
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM13X_MEM", recuperation.GetRecapitulation(13)))
            'åíéz14
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM14X_MEM", recuperation.GetRecapitulation(14)))
            'åíéz15
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM15X_MEM", recuperation.GetRecapitulation(15)))
            'åíéz16
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM16X_MEM", recuperation.GetRecapitulation(16)))
            'åíéz17
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM17X_MEM", recuperation.GetRecapitulation(17)))
            'åíéz18
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM18X_MEM", recuperation.GetRecapitulation(18)))
            'åíéz19
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM19X_MEM", recuperation.GetRecapitulation(19)))
            'åíéz20
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM20X_MEM", recuperation.GetRecapitulation(20)))
            'ïKÉ`ÉçÅEãÎœî°≤ãÎœï◊◊1
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STSKSAW1XX_KNJ", recuperation.GetSyoteiWoundName(1)))
            'ïKÉ`ÉçÅEãÎœî°≤ãÎœï◊◊2
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STSKSAW2XX_KNJ", recuperation.GetSyoteiWoundName(2)))
            'ïKÉ`ÉçÅEãÎœî°≤ãÎœï◊◊3
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STSKSAW3XX_KNJ", recuperation.GetSyoteiWoundName(3)))
            'ïKÉ`ÉçÅEãÎœî°≤ãÎœäJénì˙1
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STSKST1_YMD", recuperation.GetSyoteiStartDate(1)))
            'ïKÉ`ÉçÅEãÎœî°≤ãÎœäJénì˙2
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STSKST2_YMD", recuperation.GetSyoteiStartDate(2)))
            'ïKÉ`ÉçÅEãÎœî°≤ãÎœäJénì˙3
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STSKST3_YMD", recuperation.GetSyoteiStartDate(3)))
        End Sub

        ''' <summary>
        ''' The header values come from two places. The record kind code, unit counts, day counts
        ''' and subtotals come from the header object, while the two day totals come straight from
        ''' the invoice object through GetTotalHouseCallDays and GetTotalHospitalDays.
        ''' </summary>
        Private Sub SetInsertRecuperationConsolidatingParameters(ByRef command As IDbCommand, ByVal recuperation As IRecuperationEmergencySyoteiInvoice, ByVal basic As BasicInfo)
            command.Parameters.Clear()

            ' The invoice must carry a header object. If this returns Nothing, the first call on
            ' rcp throws NullReferenceException, which the caller's OleDbException handler does
            ' not catch.
            Dim rcp As RecuperationEmergencySyotei = recuperation.GetRecuperationEmergencySyotei

            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            ' éñã∆èäî‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            ' ÉTÅ[ÉrÉXíù
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            ' ê…â’î‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            'ââë±î‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            ' âﬁå‰é“î‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))

            ' ÉåÉZÉvÉgÉå[ÉhéÌï 
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RECSYB_COD", rcp.GetRecordKindCode))
            ' ÇîŸâ»íœä÷åWì˙êî
            command.Parameters.Add(New OleDb.OleDbParameter("DB_OSNGKIDAY_SUU", recuperation.GetTotalHouseCallDays))
            ''┌Ω≤≥íœä÷åWì˙êî
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TINGKIDAY_SUU", recuperation.GetTotalHospitalDays))
            'ÅÑégâªãÎœíPà 
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKYMTM_TNI", rcp.GetTreatMentEmergencyUnits))
            ' ÅÑégâªãÎœì˙êî
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKYMTMDAY_SUU", rcp.GetTreatmentEmergencyDays))
            ' ÅÑégâªãÎœè¨åv
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKYMTMSYK_SUU", rcp.GetTreatmentEmergencySubTotal))
            'ÅÚ¿⁄¨ØãÎœíPà ä»åWÅEåÎë´ä≈ÉVÅ[ÉÉÉãï˙
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RIH_TNI", rcp.GetRehabilitationUnits))
            'ÅöêfçÜãÎœíPà 
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SYT_TNI", rcp.GetTreatmentUnits))
            'ÅõéËèpãÎœíPà 
            command.Parameters.Add(New OleDb.OleDbParameter("DB_OPE_TNI", rcp.GetOperationUnits))
            'Å˜¿≤õ∞—ŒÇÈÇ´âªÉTÇéËèpãÎœíPà 
            command.Parameters.Add(New OleDb.OleDbParameter("DB_ANE_TNI", rcp.GetAnesthetizingUnits))
            '┐ÃﬂØÃﬁãÎœíPà 
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RAD_TNI", rcp.GetRadiationTherapyUnits))
            'ÅÑégâªãÎœã‡äz
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKYIMTGKI_TNI", rcp.GetTreatmentEmergencyTotal))
            'ÅÑåˆï€çÏó“ëŒè€ãÎœã‡äzÇP
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH1GKI_TNI", rcp.GetPublicExpenseServiceUnits(1)))
            'ÅÑåˆï€çÏó“ëŒè€ãÎœã‡äzÇQ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH2GKI_TNI", rcp.GetPublicExpenseServiceUnits(2)))
            'ÅÑåˆï€çÏó“ëŒè€ãÎœã‡äzÇR
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KH3GKI_TNI", rcp.GetPublicExpenseServiceUnits(3)))
            'ÅÒégâªãÎœíPà 
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STSK_TNI", rcp.GetTreatMentEmergencySyoteiUnits))
            'ÅÒégâªãÎœì˙êî
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STSKDAY_SUU", rcp.GetTreatmentEmergencySyoteiDays))
            'ÅÒégâªãÎœè¨åv
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STSKSYK_SUU", rcp.GetTreatmentEmergencySyoteiSubTotal))
        End Sub

        ''' <summary>
        ''' Binds the six key values for either DELETE, in the order both delete builders list them
        ''' in their WHERE clauses.
        ''' </summary>
        Private Sub SetDeleteRecuperationParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            command.Parameters.Clear()

            ' ÉpÉâÉÅÅ[É^è‘í«
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            ' éñã∆èäî‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            ' ÉTÅ[ÉrÉXíù
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            ' ê…â’î‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            'ââë±î‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            ' âﬁå‰é“î‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))
        End Sub

        ''' <summary>
        ''' Binds the same values in the same order as SetDeleteRecuperationParameters. A change to
        ''' the key columns must be made in both binders and in all four key-filtered SQL builders.
        ''' </summary>
        Private Sub SetFindRecuperationParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            command.Parameters.Clear()

            ' ÉpÉâÉÅÅ[É^è‘í«
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            ' éñã∆èäî‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            ' ÉTÅ[ÉrÉXíù
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            ' ê…â’î‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            'ââë±î‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            ' âﬁå‰é“î‘çÜ
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))
        End Sub

        ''' <summary>
        ''' Reads columns by name, so their order in the SELECT does not matter, but every name read
        ''' must appear in CreateFindRecuperationDetailSql or the reader throws. Counts and the
        ''' sequence number go through DBUtil.ToShort, and names, dates and recapitulation text go
        ''' through DBUtil.ToStr. The numeric argument on each indexed setter matches the digit in
        ''' the column name, so DB_SUM12X_MEM lands in recapitulation position 12.
        ''' </summary>
        Private Function AssembleRecuperationDetailInfo(ByVal dataReader As IDataReader) As RecuperationEmergencySyoteiDetail
            Dim recuperationDetail As RecuperationEmergencySyoteiDetail = New RecuperationEmergencySyoteiDetail

            'ñæç◊ì`ï[ØCû¿¿
            recuperationDetail.SetSeqNo(DBUtil.ToShort(dataReader("DB_MSIRECJUN_BAN")))
            '«≤Ø¿ñº1
            recuperationDetail.SetWoundName(DBUtil.ToStr(dataReader("DB_KKYSAW1XX_KNJ")), 1)
            '«≤Ø¿ñº2
            recuperationDetail.SetWoundName(DBUtil.ToStr(dataReader("DB_KKYSAW2XX_KNJ")), 2)
            '«≤Ø¿ñº3
            recuperationDetail.SetWoundName(DBUtil.ToStr(dataReader("DB_KKYSAW3XX_KNJ")), 3)
            '«≤Ø¿äJénì˙1
            recuperationDetail.SetStartDate(DBUtil.ToStr(dataReader("DB_KKYMETST1_YMD")), 1)
            '«≤Ø¿äJénì˙2
            recuperationDetail.SetStartDate(DBUtil.ToStr(dataReader("DB_KKYMETST2_YMD")), 2)
            '«≤Ø¿äJénì˙3
            recuperationDetail.SetStartDate(DBUtil.ToStr(dataReader("DB_KKYMETST3_YMD")), 3)
            '▲∞¥ñ@ì˙êî
            recuperationDetail.SetHouseCallDays(DBUtil.ToShort(dataReader("DB_OSNDAY_SUU")))
            '▲∞¥ñ@√◊—{ä÷ñº
            recuperationDetail.SetHouseCallMedicalInstitutionName(DBUtil.ToStr(dataReader("DB_OSNMEDNAM_KNJ")))
            '┌Ω≤≥ñ@ì˙êî
            recuperationDetail.SetHospitalDays(DBUtil.ToShort(dataReader("DB_TINDAY_SUU")))
            '┌Ω≤≥ñ@√◊—{ä÷ñº
            recuperationDetail.SetMedicalInstitutionHospitalName(DBUtil.ToStr(dataReader("DB_TINMEDNAM_KNJ")))
            'åíéz1
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM01X_MEM")), 1)
            'åíéz2
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM02X_MEM")), 2)
            'åíéz3
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM03X_MEM")), 3)
            'åíéz4
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM04X_MEM")), 4)
            'åíéz5
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM05X_MEM")), 5)
            'åíéz6
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM06X_MEM")), 6)
            'åíéz7
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM07X_MEM")), 7)
            'åíéz8
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM08X_MEM")), 8)
            'åíéz9
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM09X_MEM")), 9)
            'åíéz10
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM10X_MEM")), 10)
            'åíéz11
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM11X_MEM")), 11)
            'åíéz12
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM12X_MEM")), 12)
            'åíéz13
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM13X_MEM")), 13)
            'åíéz14
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM14X_MEM")), 14)
            'åíéz15
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM15X_MEM")), 15)
            'åíéz16
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM16X_MEM")), 16)
            'åíéz17
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM17X_MEM")), 17)
            'åíéz18
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM18X_MEM")), 18)
            'åíéz19
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM19X_MEM")), 19)
            'åíéz20
            recuperationDetail.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM20X_MEM")), 20)
            'ïKÉ`ÉçÅEãÎœî°≤ãÎœï◊◊1
            recuperationDetail.SetSyoteiWoundName(DBUtil.ToStr(dataReader("DB_STSKSAW1XX_KNJ")), 1)
            'ïKÉ`ÉçÅEãÎœî°≤ãÎœï◊◊2
            recuperationDetail.SetSyoteiWoundName(DBUtil.ToStr(dataReader("DB_STSKSAW2XX_KNJ")), 2)
            'ïKÉ`ÉçÅEãÎœî°≤ãÎœï◊◊3
            recuperationDetail.SetSyoteiWoundName(DBUtil.ToStr(dataReader("DB_STSKSAW3XX_KNJ")), 3)
            'ïKÉ`ÉçÅEãÎœî°≤ãÎœäJénì˙1
            recuperationDetail.SetSyoteiStartDate(DBUtil.ToStr(dataReader("DB_STSKST1_YMD")), 1)
            'ïKÉ`ÉçÅEãÎœî°≤ãÎœäJénì˙2
            recuperationDetail.SetSyoteiStartDate(DBUtil.ToStr(dataReader("DB_STSKST2_YMD")), 2)
            'ïKÉ`ÉçÅEãÎœî°≤ãÎœäJénì˙3
            recuperationDetail.SetSyoteiStartDate(DBUtil.ToStr(dataReader("DB_STSKST3_YMD")), 3)

            Return recuperationDetail
        End Function

        ''' <summary>
        ''' Builds a new RecuperationEmergencySyotei from the current reader row by column name, so
        ''' each name read must appear in the header SELECT. The three public-expense amounts go to
        ''' positions 1 to 3, matching DB_KH1GKI_TNI through DB_KH3GKI_TNI. Units and days of the
        ''' two treatment groups use DBUtil.ToShort, while subtotals, totals and the other unit
        ''' fields use DBUtil.ToLng.
        ''' </summary>
        Private Function AssembleRecuperationConsolidatingInfo(ByVal dataReader As IDataReader) As RecuperationEmergencySyotei
            Dim rec As RecuperationEmergencySyotei = New RecuperationEmergencySyotei

            'ÅÑégâªãÎœíPà 
            rec.SetTreatmentEmergencyUnits(DBUtil.ToShort(dataReader("DB_KKYMTM_TNI")))
            '  ÅÑégâªãÎœì˙êî
            rec.SetTreatmentEmergencyDays(DBUtil.ToShort(dataReader("DB_KKYMTMDAY_SUU")))
            '  ÅÑégâªãÎœè¨åv
            rec.SetTreatmentEmergencySubTotal(DBUtil.ToLng(dataReader("DB_KKYMTMSYK_SUU")))
            'ÅÚ¿⁄¨ØãÎœíPà ä»åWÅEåÎë´ä≈ÉVÅ[ÉÉÉãï˙
            rec.SetRehabilitationUnits(DBUtil.ToLng(dataReader("DB_RIH_TNI")))
            'ÅöêfçÜãÎœíPà 
            rec.SetTreatmentUnits(DBUtil.ToLng(dataReader("DB_SYT_TNI")))
            'ÅõéËèpãÎœíPà 
            rec.SetOperationUnits(DBUtil.ToLng(dataReader("DB_OPE_TNI")))
            'Å˜¿≤õ∞—ŒÇÈÇ´âªÉTÇéËèpãÎœíPà 
            rec.SetAnesthetizingUnits(DBUtil.ToLng(dataReader("DB_ANE_TNI")))
            '┐ÃﬂØÃﬁãÎœíPà 
            rec.SetRadiationTherapyUnits(DBUtil.ToLng(dataReader("DB_RAD_TNI")))
            'ÅÑégâªãÎœã‡äz
            rec.SetTreatmentEmergencyTotal(DBUtil.ToLng(dataReader("DB_KKYIMTGKI_TNI")))
            'ÅÑåˆï€çÏó“ëŒè€ãÎœã‡äzÇP
            rec.SetPublicExpenseServiceUnits(DBUtil.ToLng(dataReader("DB_KH1GKI_TNI")), 1)
            'ÅÑåˆï€çÏó“ëŒè€ãÎœã‡äzÇQ
            rec.SetPublicExpenseServiceUnits(DBUtil.ToLng(dataReader("DB_KH2GKI_TNI")), 2)
            'ÅÑåˆï€çÏó“ëŒè€ãÎœã‡äzÇR
            rec.SetPublicExpenseServiceUnits(DBUtil.ToLng(dataReader("DB_KH3GKI_TNI")), 3)
            'ÅÒégâªãÎœíPà 
            rec.SetTreatmentEmergencySyoteiUnits(DBUtil.ToShort(dataReader("DB_STSK_TNI")))
            '  ÅÒégâªãÎœì˙êî
            rec.SetTreatmentEmergencySyoteiDays(DBUtil.ToShort(dataReader("DB_STSKDAY_SUU")))
            '  ÅÒégâªãÎœè¨åv
            rec.SetTreatmentEmergencySyoteiSubTotal(DBUtil.ToLng(dataReader("DB_STSKSYK_SUU")))

            Return rec
        End Function
    End Class
End Namespace
