' Reads and writes reduction rows in the T3RED01 table, keyed by six values from a BasicInfo:
' office number, service year-month, invoice sequence, style number, insured number and insurance
' number. InsertReductionInvoice replaces the rows for a key by deleting them and then inserting
' one row per item in the detail's reduction list. FindReductionInvoice reads the rows back as
' ReductionInfo objects. Each public method gets its SQL from a private builder and binds values
' through a matching Set...Parameters helper, so the order of added parameters must follow the
' order of the question marks. An OleDbException is logged with the SQL and rethrown as a
' DAOException.
Imports System.Data.OleDb
Imports System.Text
Imports Business.Invoice.TO
Imports DAO
Imports Util
Imports Util.Resource

Namespace Business.Invoice.DAO
    ''' <summary>
    ''' 減免情報DAO。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReductionInfoInvoiceDAO
        Implements IReductionInfoInvoiceDAO

        ' The singleton.
        Private Shared Singleton As New ReductionInfoInvoiceDAO()

        ''' <summary>
        ''' インスタンスを提供します。
        ''' </summary>
        ''' <returns>インスタンス。</returns>
        Public Shared Function GetInstance() As ReductionInfoInvoiceDAO
            ' The one instance is created when the shared field is initialised. The class keeps no
            ' per-call fields, so every caller shares it.
            Return Singleton
        End Function

        ''' <summary>
        ''' コンストラクタ。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub New()
            ' The constructor is private, so only the shared field above can create an instance.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' 減免情報を登録します。
        ''' </summary>
        ''' <param name="tx">トランザクション。</param>
        ''' <param name="detail">詳細請求情報。</param>
        ''' <param name="basic">基本情報。</param>
        ''' <remarks></remarks>
        Public Sub InsertReductionInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo) _
            Implements IReductionInfoInvoiceDAO.InsertReductionInvoice
            ' Both steps run on the caller's transaction. The old rows come back only if the
            ' caller rolls back tx after a failure. Example: with three stored rows and two items
            ' in the detail, two rows remain after commit.
            Try
                ' The delete runs first so that calling this twice for the same key replaces the
                ' rows instead of duplicating them.
                DeleteReductionInvoice(tx, basic)
                InsertOnlyReductionInvoice(tx, detail, basic)
            Catch daoEx As DAOException
                ' A DAOException from either step reaches the caller. Other exception types are
                ' not caught here.
                Throw daoEx
            End Try
        End Sub

        ''' <summary>
        ''' 減免情報を登録します。
        ''' </summary>
        ''' <param name="tx">トランザクション。</param>
        ''' <param name="detail">詳細請求情報。</param>
        ''' <param name="basic">基本情報。</param>
        ''' <remarks></remarks>
        Public Sub InsertOnlyReductionInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo) _
            Implements IReductionInfoInvoiceDAO.InsertOnlyReductionInvoice

            ' The SQL is built before the Try so that the Catch block can log it.
            Dim sql As String = CreateInsertReductionSql()

            Try
                ' The command comes from the transaction's connection. OleDb refuses to run a
                ' command on a connection with a pending local transaction unless the command's
                ' Transaction is set, as on the next lines.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                Try
                    command.CommandText = sql
                    command.Transaction = tx

                    ' An empty list inserts nothing. After the delete in InsertReductionInvoice,
                    ' this leaves no rows for the key. An item that is not a ReductionInfo fails
                    ' the cast below, and that error is not turned into a DAOException.
                    Dim reductionInfoList As IList = detail.GetReductionInfoInvoice().GetReductionList()
                    Dim i As Integer
                    ' One command serves every row. Its parameters are rebuilt for each item, and
                    ' each row runs as its own statement. A failure partway through leaves the
                    ' earlier inserts in the transaction.
                    For i = 0 To reductionInfoList.Count - 1
                        ' パラメータのマッピング
                        SetInsertReductionParameters(command, CType(reductionInfoList.Item(i), ReductionInfo), basic)
                        ' SQLの実行
                        command.ExecuteNonQuery()
                    Next
                Finally
                    ' The command is disposed whether the loop finishes or throws.
                    command.Dispose()
                End Try
            Catch oleEx As OleDbException
                ' The log gets both the failing SQL text and the key values from basic before the
                ' exception is wrapped.
                Logger.LogUtil.WriteLog(oleEx, sql, basic)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
            End Try

        End Sub

        ''' <summary>
        ''' 事業所に紐付く減免情報を削除します。
        ''' </summary>
        ''' <param name="tx">データベース接続。</param>
        ''' <param name="basic">基本情報。</param>
        ''' <remarks></remarks>
        Public Sub DeleteReductionInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo) _
            Implements IReductionInfoInvoiceDAO.DeleteReductionInvoice

            ' Removes every row for the six-part key, whatever its service kind or record kind.
            Dim sql As String = CreateDeleteReductionSql()

            Try
                ' This runs on the same connection and transaction as the insert, so the delete
                ' and the inserts commit or roll back together.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                Try
                    command.CommandText = sql
                    command.Transaction = tx

                    ' パラメータのマッピング
                    SetDeleteReductionParameters(command, basic)
                    ' SQLの実行
                    command.ExecuteNonQuery()
                Finally
                    command.Dispose()
                End Try
            Catch oleEx As OleDbException
                ' Failures are logged and wrapped the same way as in InsertOnlyReductionInvoice.
                Logger.LogUtil.WriteLog(oleEx, sql, basic)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
            End Try
        End Sub

        ''' <summary>
        ''' 減免情報を取得します。
        ''' </summary>
        ''' <param name="con">データベース接続。</param>
        ''' <param name="basic">基本情報。</param>
        ''' <returns>減免情報Listオブジェクト。</returns>
        ''' <remarks></remarks>
        Public Function FindReductionInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList _
            Implements IReductionInfoInvoiceDAO.FindReductionInvoice

            ' Unlike the write methods, the read takes a plain connection and sets no transaction
            ' on its command.
            Dim sql As String = CreateFindReductionSql()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con

                ' パラメータのマッピング
                SetFindReductionParameters(command, basic)

                ' The list is created before the query runs, so a key with no rows gives an empty
                ' list, not Nothing.
                Dim reductionInfoList As IList = New ArrayList()
                ' SQLの実行
                Dim dataReader As IDataReader = command.ExecuteReader()
                ' The reader is closed before the command is disposed, and both happen even if
                ' assembling a row throws.
                Try
                    While dataReader.Read
                        ' アセンブルは一箇所へ
                        Dim reductionInfo As ReductionInfo = AssembleReductionInfo(dataReader)
                        reductionInfoList.Add(reductionInfo)
                    End While
                Finally
                    dataReader.Close()
                    command.Dispose()
                End Try

                Return reductionInfoList
            Catch oleEx As OleDbException
                ' Nothing is passed in place of basic here, so the log entry for a failed read
                ' carries only the exception and the SQL.
                Logger.LogUtil.WriteLog(oleEx, sql, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
            End Try
        End Function

        ''' <summary>
        ''' 減免情報を登録するSQL文を作成します。
        ''' </summary>
        ''' <returns>SQL文。</returns>
        ''' <remarks></remarks>
        Private Function CreateInsertReductionSql() As String
            Dim sql As StringBuilder = New StringBuilder()

            ' Eighteen columns are matched by eighteen placeholders. SetInsertReductionParameters
            ' must add its values in exactly this column order.
            sql.Append("INSERT INTO T3RED01 (")
            sql.Append("    DB_JGS_BAN, ")
            sql.Append("    DB_SVSTKY_YMM, ")
            sql.Append("    DB_SKYYMMJUN_BAN, ")
            sql.Append("    DB_YSK_BAN, ")
            sql.Append("    DB_HHS_BAN, ")
            sql.Append("    DB_PWI_BAN, ")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_RECSYB_COD, ")
            sql.Append("    DB_SKYHKN_COD, ")
            sql.Append("    DB_RED_PER, ")
            sql.Append("    DB_ALLFTN_GAK, ")
            sql.Append("    DB_RED_GAK, ")
            sql.Append("    DB_REDFTN_GAK, ")
            sql.Append("    DB_BIK_KNJ, ")
            sql.Append("    DB_EATFTN_GAK, ")
            sql.Append("    DB_SIPFTN_GAK, ")
            sql.Append("    DB_EATRED_GAK, ")
            sql.Append("    DB_SIPRED_GAK ) ")
            ' OleDb binds the question marks by position. The names given to the OleDbParameter
            ' objects do not control which value goes where.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 減免情報を削除するSQL文を作成します。
        ''' </summary>
        ''' <returns>SQL文。</returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteReductionSql() As String
            Dim sql As StringBuilder = New StringBuilder()

            ' The WHERE clause uses the same six key columns, in the same order, as the SELECT and
            ' as SetDeleteReductionParameters.
            sql.Append("DELETE FROM T3RED01 ")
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
        ''' 減免情報を取得するSQL文を作成します。
        ''' </summary>
        ''' <returns>SQL文。</returns>
        ''' <remarks></remarks>
        Private Function CreateFindReductionSql() As String
            Dim sql As StringBuilder = New StringBuilder()

            ' Only the eleven value columns are selected. The key columns and DB_RECSYB_COD are
            ' not read, and AssembleReductionInfo reads exactly these names, so a column added
            ' here must also be read there.
            sql.Append("SELECT ")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_SKYHKN_COD, ")
            sql.Append("    DB_RED_PER, ")
            sql.Append("    DB_ALLFTN_GAK, ")
            sql.Append("    DB_RED_GAK, ")
            sql.Append("    DB_REDFTN_GAK, ")
            sql.Append("    DB_BIK_KNJ, ")
            sql.Append("    DB_EATFTN_GAK, ")
            sql.Append("    DB_SIPFTN_GAK, ")
            sql.Append("    DB_EATRED_GAK, ")
            sql.Append("    DB_SIPRED_GAK ")
            sql.Append("FROM T3RED01 ")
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
        ''' 減免情報(INSERT)のためのDB値に変換します。
        ''' </summary>
        ''' <param name="command">コマンド。</param>
        ''' <param name="reduction">減免情報。</param>
        ''' <param name="basic">基本情報。</param>
        ''' <remarks></remarks>
        Private Sub SetInsertReductionParameters(ByRef command As IDbCommand, ByVal reduction As ReductionInfo, ByVal basic As BasicInfo)
            ' Clearing is needed because InsertOnlyReductionInvoice reuses one command for every
            ' row. Without it, the second row would carry 36 parameters against 18 placeholders.
            command.Parameters.Clear()
            ' 基本情報
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            ' The first six values fill the six key columns that the delete and select statements
            ' also filter on.
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
            ' 減免情報
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", reduction.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_RECSYB_COD", reduction.GetRecordKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SKYHKN_COD", reduction.GetClaimInsuranceNo()))
            command.Parameters.Add(New OleDbParameter("DB_RED_PER", reduction.GetReductionRate()))
            command.Parameters.Add(New OleDbParameter("DB_ALLFTN_GAK", reduction.GetUserWeightedTotal()))
            command.Parameters.Add(New OleDbParameter("DB_RED_GAK", reduction.GetAmountReduction()))
            command.Parameters.Add(New OleDbParameter("DB_REDFTN_GAK", reduction.GetUserWeightedAmountAfterReduces()))
            command.Parameters.Add(New OleDbParameter("DB_BIK_KNJ", reduction.GetRemarks()))
            command.Parameters.Add(New OleDbParameter("DB_EATFTN_GAK", reduction.GetFoodCostUserWeightedTotal()))
            command.Parameters.Add(New OleDbParameter("DB_SIPFTN_GAK", reduction.GetSpecificUserWeightedTotal()))
            command.Parameters.Add(New OleDbParameter("DB_EATRED_GAK", reduction.GetFoodCostAmountReduction()))
            command.Parameters.Add(New OleDbParameter("DB_SIPRED_GAK", reduction.GetSpecificAmountReduction()))
        End Sub

        ''' <summary>
        ''' 減免情報(DELETE)のためのDB値に変換します。
        ''' </summary>
        ''' <param name="command">コマンド。</param>
        ''' <param name="basic">基本情報。</param>
        ''' <remarks></remarks>
        Private Sub SetDeleteReductionParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            ' This command is new, so the Clear only matters if the helper is called again on the
            ' same command.
            command.Parameters.Clear()
            ' 基本情報
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            ' The order must match the WHERE clause of CreateDeleteReductionSql: office, service
            ' year-month, sequence, style, insured, insurance.
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
        End Sub

        ''' <summary>
        ''' 減免情報(SELECT)のためのDB値に変換します。
        ''' </summary>
        ''' <param name="command">コマンド。</param>
        ''' <param name="basic">基本情報。</param>
        ''' <remarks></remarks>
        Private Sub SetFindReductionParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            ' These are the same six values in the same order as the delete, so the select and the
            ' delete cover the same set of rows.
            command.Parameters.Clear()
            ' 基本情報
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
        End Sub

        ''' <summary>
        ''' 減免情報取得のためのDB値変換をします。
        ''' </summary>
        ''' <param name="dataReader">データリーダー。</param>
        ''' <returns>減免情報。</returns>
        ''' <remarks></remarks>
        Private Function AssembleReductionInfo(ByVal dataReader As IDataReader) As ReductionInfo
            ' Only the value fields are filled. The key fields and the record kind code are not
            ' set by this method, because the select does not return them.
            Dim reduction As ReductionInfo = New ReductionInfo()
            ' 基本情報は取得しない。
            reduction.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            reduction.SetClaimInsuranceNo(DBUtil.ToStr(dataReader("DB_SKYHKN_COD")))
            ' The rate is converted with ToInt, the amounts with ToLng and the code and remarks
            ' with ToStr. Each converter must suit the type that SetInsertReductionParameters
            ' stored in that column.
            reduction.SetReductionRate(DBUtil.ToInt(dataReader("DB_RED_PER")))
            reduction.SetUserWeightedTotal(DBUtil.ToLng(dataReader("DB_ALLFTN_GAK")))
            reduction.SetAmountReduction(DBUtil.ToLng(dataReader("DB_RED_GAK")))
            reduction.SetUserWeightedAmountAfterReduces(DBUtil.ToLng(dataReader("DB_REDFTN_GAK")))
            reduction.SetRemarks(DBUtil.ToStr(dataReader("DB_BIK_KNJ")))
            reduction.SetFoodCostUserWeightedTotal(DBUtil.ToLng(dataReader("DB_EATFTN_GAK")))
            reduction.SetSpecificUserWeightedTotal(DBUtil.ToLng(dataReader("DB_SIPFTN_GAK")))
            reduction.SetFoodCostAmountReduction(DBUtil.ToLng(dataReader("DB_EATRED_GAK")))
            reduction.SetSpecificAmountReduction(DBUtil.ToLng(dataReader("DB_SIPRED_GAK")))

            ' A new object is built for each reader row, so list entries never share state.
            Return reduction
        End Function
    End Class
End Namespace
