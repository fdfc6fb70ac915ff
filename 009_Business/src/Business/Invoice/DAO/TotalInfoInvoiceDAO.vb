' Stores and reads back the total rows of table T3SYU01 for one invoice, which is identified by
' six key values taken from a BasicInfo. GetInstance hands out a single shared instance. That
' works because the class holds no state besides that reference, and each call receives its
' connection or transaction as an argument. InsertTotalInvoice first deletes the rows for the key
' and then inserts one row per TotalInfo in the detail's total list, both on the caller's
' transaction, so the caller decides whether the replacement is committed. FindTotalInvoice runs
' the matching SELECT and turns each row into a TotalInfo through AssembleTotalInfo. Each SQL text
' comes from a private builder and is filled by a matching parameter method whose order must
' follow the placeholders, and OleDb errors are logged and rethrown as DAOException.
Imports System.Text
Imports DAO
Imports Business.Invoice.TO
Imports System.Data.OleDb

Namespace Business.Invoice.DAO
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 合計情報DAOになります。
    ''' 合計情報テーブルに接続し、入出力処理を行います.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Class TotalInfoInvoiceDAO
        Implements ITotalInfoInvoiceDAO

#Region "インスタンス生成について"

        '/*------------------------------------------------------ 
        '   Singletonパターンのため、生成はできません.
        ' -----------------------------------------------------*/
        Private Shared singleton As TotalInfoInvoiceDAO = New TotalInfoInvoiceDAO()

        '/*------------------------------------------------------
        '   TotalInfoInvoiceDAOを返します.
        ' 
        '   @return TotalInfoInvoiceDAO TotalInfoInvoiceDAO.
        ' -----------------------------------------------------*/
        Public Shared Function GetInstance() As TotalInfoInvoiceDAO
            ' Returns the instance created by the shared field initializer, so every caller shares
            ' one object; this is workable because all database state arrives through method
            ' arguments.
            Return singleton
        End Function

        '/*------------------------------------------------------
        '   インスタンス生成を抑止するため、private宣言されています。
        ' -----------------------------------------------------*/
        Private Sub New()
            ' Private, so the shared field is the only place an instance is created and callers
            ' must go through GetInstance.
            MyBase.New()
        End Sub

#End Region

        ''' <summary>
        ''' 合計情報データインサートを行います.
        ''' </summary>
        ''' <param name="tx">  IDbTransaction </param>
        ''' <param name="detail">  IDetailInfoInvoiceオブジェクト </param>
        ''' <param name="basic">  BasicInfoオブジェクト </param>
        Public Sub InsertTotalInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo) Implements ITotalInfoInvoiceDAO.InsertTotalInvoice
            ' Both steps use the same transaction and neither commits, so if the insert fails the
            ' caller can roll back and the deleted rows are restored.
            Try
                ' Deleting first makes this a replace: rows already stored for the six key values
                ' of basic are removed, so calling this twice for the same invoice leaves only the
                ' second set of totals instead of duplicates. If no row matches, the delete
                ' affects nothing and the insert still runs.
                Me.DeleteTotalInvoice(tx, basic)
                ' Inserts one row per entry of the detail's total list, under the same key values
                ' the delete has just cleared.
                Me.InsertOnlyTotalInvoice(tx, detail, basic)


            Catch daoException As DAOException
                ' Both called methods already turn OleDbException into DAOException, so this catch
                ' only passes a DAOException on to the caller; exceptions of other types are not
                ' caught here and propagate as they are.
                Throw daoException
                '</end>
            End Try

            '</method>
        End Sub

        ''' <summary>
        ''' 合計情報データインサートを行います.
        ''' </summary>
        ''' <param name="tx">  IDbTransaction </param>
        ''' <param name="detail">  IDetailInfoInvoiceオブジェクト </param>
        ''' <param name="basic">  BasicInfoオブジェクト </param>
        Public Sub InsertOnlyTotalInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo) Implements ITotalInfoInvoiceDAO.InsertOnlyTotalInvoice
            ' The SQL text is built once and reused for every row; only the parameter values
            ' change between executions.
            Dim sql As String = Me.CreateInsertTotalSql()
            ' Only OleDbException is caught; any other failure, such as an invalid cast of a list
            ' item or a null argument, leaves the method without being logged or wrapped.
            Try
                'コマンドの生成
                Dim command As IDbCommand = tx.Connection.CreateCommand
                ' Disposes the command when the loop ends or an exception leaves it; the
                ' transaction and its connection stay open and remain the caller's to commit or
                ' roll back.
                Using command
                command.CommandText = sql
                ' A command on a connection with a pending OleDb transaction must carry that
                ' transaction to execute, and attaching it puts these inserts in the same unit of
                ' work as the preceding delete.
                command.Transaction = tx
                '値のセット
                Dim totalList As IList = detail.GetTotalList
                Dim i As Integer
                ' Runs once per list item. With an empty list the body never runs, so after
                ' InsertTotalInvoice the key has no total rows at all. Every item must be a
                ' TotalInfo, or the CType cast below throws InvalidCastException.
                For i = 0 To totalList.Count - 1
                    ' The parameter method clears the previous row's values before adding new
                    ' ones, so each execution carries exactly 50 values. For a list of three
                    ' totals the INSERT runs three times; the three rows share the six key values
                    ' and differ only in their TotalInfo fields.
                    Me.SetInsertTotalParameters(command, CType(totalList.Item(i), TotalInfo), basic)
                    'インサートSQLの実行
                    command.ExecuteNonQuery()
                Next
                End Using
            Catch oleDbException As OleDbException
                ' Logs the failing SQL text together with basic, so the log shows both the
                ' statement and the invoice key it was run for.
                Util.Logger.LogUtil.WriteLog(oleDbException, sql, basic)
                ' The OleDbException becomes the inner exception of a DAOException whose message
                ' is looked up under resource key EKD002, so callers only need to catch
                ' DAOException for database failures.
                Throw New DAOException( _
                  Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, _
                  oleDbException)
            End Try

        End Sub


        ''' <summary>
        ''' 合計情報データデリートを行います.
        ''' </summary>
        ''' <param name="tx">  IDbTransaction </param>
        ''' <param name="basic">  BasicInfoオブジェクト </param>
        Public Sub DeleteTotalInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo) Implements ITotalInfoInvoiceDAO.DeleteTotalInvoice

            ' The DELETE matches on all six key columns and nothing else, so every total row for
            ' that key is removed, whatever its service kind or record kind code.
            Dim sql As String = Me.CreateDeleteTotalSql()
            ' Zero affected rows is not treated as an error; the count returned by ExecuteNonQuery
            ' is ignored.
            Try
                'コマンドの生成
                Dim command As IDbCommand = tx.Connection.CreateCommand
                ' Disposes the command on exit; the transaction is neither committed nor rolled
                ' back here.
                Using command
                command.CommandText = sql
                ' With the transaction attached, the delete becomes permanent only when the caller
                ' commits.
                command.Transaction = tx
                '値のセット
                Me.SetDeleteTotalParameters(command, basic)
                'デリートSQLの実行
                command.ExecuteNonQuery()
                End Using
            Catch oleDbException As OleDbException
                ' Same logging and wrapping as the insert, including the same EKD002 message, so a
                ' DAOException message alone does not tell a delete failure from an insert
                ' failure.
                Util.Logger.LogUtil.WriteLog(oleDbException, sql, basic)
                Throw New DAOException( _
                  Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, _
                  oleDbException)
            End Try


            '</method>
        End Sub

        ''' <summary>
        ''' 合計情報データセレクトを行います.
        ''' </summary>
        ''' <param name="con">  IDbConnection </param>
        ''' <param name="basic">  BasicInfoオブジェクト </param>
        ''' <returns> 引数パラメータに紐付く合計情報データ(IList) </returns>
        Public Function FindTotalInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList Implements ITotalInfoInvoiceDAO.FindTotalInvoice

            ' Uses the same WHERE clause and parameter order as the delete, so the rows read here
            ' are exactly the ones InsertTotalInvoice would replace for this basic.
            Dim sql As String = Me.CreateFindTotalSql()
            ' Only OleDbException is wrapped; an exception thrown while converting a row in
            ' AssembleTotalInfo propagates unchanged.
            Try
                'コマンドの生成
                Dim command As IDbCommand = con.CreateCommand
                Using command
                command.CommandText = sql
                ' The command runs on con with no transaction object assigned.
                command.Connection = con
                '値のセット
                Me.SetFindTotalParameters(command, basic)
                'レコードリスト
                Dim recordList As IList = New ArrayList
                Dim totalData As TotalInfo
                'SELECTの実行
                Dim dataReader As IDataReader = command.ExecuteReader
                ' The reader is disposed by this Using block even if AssembleTotalInfo throws
                ' partway through the rows.
                Using dataReader
                ' Read returns False after the last row, so the list gets one TotalInfo per row in
                ' the order the provider returns them; the SELECT has no ORDER BY, so the query
                ' itself does not fix that order.
                While dataReader.Read
                    ' AssembleTotalInfo reads from the reader's current row, so it must run before
                    ' the next Read moves on.
                    totalData = Me.AssembleTotalInfo(dataReader)
                    recordList.Add(totalData)
                End While
                ' The reader is closed and the command disposed explicitly before returning; the
                ' enclosing Using blocks dispose them again as the Return leaves them.
                dataReader.Close()
                command.Dispose()
                ' Returning from inside both Using blocks still runs their disposal before control
                ' reaches the caller.
                Return recordList
                End Using
                End Using

            Catch oleDbException As OleDbException
                ' Unlike insert and delete, no BasicInfo is passed to the log, so the entry
                ' records only the exception and the SQL text, not which key was being read.
                Util.Logger.LogUtil.WriteLog(oleDbException, sql, Nothing)
                Throw New DAOException( _
                  Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, _
                  oleDbException)
            End Try

        End Function

        ''' <summary>
        ''' 合計テーブル挿入用SQL生成処理を行います.
        ''' </summary>
        ''' <returns> 合計テーブル挿入用SQL文字列 </returns>
        Private Function CreateInsertTotalSql() As String
            ' The column list and the VALUES placeholders are matched by position, and
            ' SetInsertTotalParameters must add its values in the same order. OleDb binds ?
            ' placeholders positionally, so a parameter's name does not link its value to a
            ' column.
            Dim sqlbf As New StringBuilder
            ' The 50 columns written by this insert begin with the six key columns that the delete
            ' and the select filter on.
            sqlbf.Append("INSERT INTO T3SYU01 (")
            sqlbf.Append("    DB_JGS_BAN, ")
            sqlbf.Append("    DB_SVSTKY_YMM, ")
            sqlbf.Append("    DB_SKYYMMJUN_BAN, ")
            sqlbf.Append("    DB_YSK_BAN, ")
            sqlbf.Append("    DB_HHS_BAN, ")
            sqlbf.Append("    DB_PWI_BAN, ")
            sqlbf.Append("    DB_SVSSYU_COD, ")
            ' DB_RECSYB_COD is written here but is neither selected nor read back by
            ' FindTotalInvoice.
            sqlbf.Append("    DB_RECSYB_COD, ")
            sqlbf.Append("    DB_SVSJITDAY_SUU, ")
            sqlbf.Append("    DB_KKKTNI_SUU, ")
            sqlbf.Append("    DB_LMTKNRTSY_TNI, ")
            sqlbf.Append("    DB_LMTKNROUT_TNI, ")

            sqlbf.Append("    DB_HKNTNIGKI_SUU, ")
            sqlbf.Append("    DB_TNI_TNK, ")
            sqlbf.Append("    DB_HKNSKY_GAK, ")
            sqlbf.Append("    DB_HKNRIYFTN_GAK, ")

            ' Three groups of five columns follow, one per public-expense slot; the KH1, KH2 and
            ' KH3 prefixes match the index 1, 2 or 3 passed to the TotalInfo getters.
            sqlbf.Append("    DB_KH1TNIGKI_GAK, ")
            sqlbf.Append("    DB_KH1TSYGKI_GAK, ")
            sqlbf.Append("    DB_KH1GNTKYF_GAK, ")
            sqlbf.Append("    DB_KH1SKY_GAK, ")
            sqlbf.Append("    DB_KH1HNNFTN_GAK, ")

            sqlbf.Append("    DB_KH2TNIGKI_GAK, ")
            sqlbf.Append("    DB_KH2TSYGKI_GAK, ")
            sqlbf.Append("    DB_KH2GNTKYF_GAK, ")
            sqlbf.Append("    DB_KH2SKY_GAK, ")
            sqlbf.Append("    DB_KH2HNNFTN_GAK, ")

            sqlbf.Append("    DB_KH3TNIGKI_GAK, ")
            sqlbf.Append("    DB_KH3TSYGKI_GAK, ")
            sqlbf.Append("    DB_KH3GNTKYF_GAK, ")
            sqlbf.Append("    DB_KH3SKY_GAK, ")
            sqlbf.Append("    DB_KH3HNNFTN_GAK, ")

            ' Trading-volume columns: one insurance group of three, then one group of three per
            ' public-expense slot.
            sqlbf.Append("    DB_HKNPRMGKI_GAK, ")
            sqlbf.Append("    DB_HKNPRMSKY_GAK, ")
            sqlbf.Append("    DB_HKNPRMRIY_GAK, ")

            sqlbf.Append("    DB_KH1PRMGKI_GAK, ")
            sqlbf.Append("    DB_KH1PRMSKY_GAK, ")
            sqlbf.Append("    DB_KH1PRMHNN_GAK, ")

            sqlbf.Append("    DB_KH2PRMGKI_GAK, ")
            sqlbf.Append("    DB_KH2PRMSKY_GAK, ")
            sqlbf.Append("    DB_KH2PRMHNN_GAK, ")

            sqlbf.Append("    DB_KH3PRMGKI_GAK, ")
            sqlbf.Append("    DB_KH3PRMSKY_GAK, ")
            sqlbf.Append("    DB_KH3PRMHNN_GAK, ")

            ' Two limit columns per public-expense slot, for slots 1 to 3.
            sqlbf.Append("    DB_KH1LMTKNRTSY_TNI, ")
            sqlbf.Append("    DB_KH1LMTKNROUT_TNI, ")
            sqlbf.Append("    DB_KH2LMTKNRTSY_TNI, ")
            sqlbf.Append("    DB_KH2LMTKNROUT_TNI, ")
            sqlbf.Append("    DB_KH3LMTKNRTSY_TNI, ")
            sqlbf.Append("    DB_KH3LMTKNROUT_TNI, ")
            ' Adding a column means adding it here, adding a placeholder below and adding a
            ' parameter at the same position in SetInsertTotalParameters.
            sqlbf.Append("    DB_EATFTN_GAK ) ")
            ' Each ? is filled in order by the parameters of SetInsertTotalParameters; the number
            ' of placeholders, columns and parameters must stay equal.
            sqlbf.Append("VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")
            Return sqlbf.ToString
        End Function

        ''' <summary>
        ''' 合計テーブルデリート用SQL生成処理を行います.
        ''' </summary>
        ''' <returns> 合計テーブルデリート用SQL文字列 </returns>
        Private Function CreateDeleteTotalSql() As String
            ' Removes every row whose six key columns equal the given values, with no further
            ' condition.
            Dim sqlbf As New StringBuilder
            sqlbf.Append("DELETE FROM T3SYU01 ")
            sqlbf.Append("WHERE ")
            sqlbf.Append("    DB_JGS_BAN = ? ")
            sqlbf.Append("    AND DB_SVSTKY_YMM = ? ")
            sqlbf.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sqlbf.Append("    AND DB_YSK_BAN = ? ")
            sqlbf.Append("    AND DB_HHS_BAN = ? ")
            ' The six placeholders are bound in this order by SetDeleteTotalParameters.
            sqlbf.Append("    AND DB_PWI_BAN = ?")
            Return sqlbf.ToString
        End Function

        ''' <summary>
        ''' 合計セレクト用SQL生成処理を行います.
        ''' </summary>
        ''' <returns> 合計セレクト用SQL文字列 </returns>
        Private Function CreateFindTotalSql() As String
            ' AssembleTotalInfo reads these columns by name, so unlike in the insert their order
            ' does not matter, but every name it reads must be selected here.
            Dim sqlbf As New StringBuilder
            sqlbf.Append("SELECT ")
            ' The list starts after the key columns and skips DB_RECSYB_COD; the key columns
            ' appear only in the WHERE clause.
            sqlbf.Append("    DB_SVSSYU_COD, ")
            sqlbf.Append("    DB_SVSJITDAY_SUU, ")
            sqlbf.Append("    DB_KKKTNI_SUU, ")
            sqlbf.Append("    DB_LMTKNRTSY_TNI, ")
            sqlbf.Append("    DB_LMTKNROUT_TNI, ")

            sqlbf.Append("    DB_HKNTNIGKI_SUU, ")
            sqlbf.Append("    DB_TNI_TNK, ")
            sqlbf.Append("    DB_HKNSKY_GAK, ")
            sqlbf.Append("    DB_HKNRIYFTN_GAK, ")

            sqlbf.Append("    DB_KH1TNIGKI_GAK, ")
            sqlbf.Append("    DB_KH1TSYGKI_GAK, ")
            sqlbf.Append("    DB_KH1GNTKYF_GAK, ")
            sqlbf.Append("    DB_KH1SKY_GAK, ")
            sqlbf.Append("    DB_KH1HNNFTN_GAK, ")

            sqlbf.Append("    DB_KH2TNIGKI_GAK, ")
            sqlbf.Append("    DB_KH2TSYGKI_GAK, ")
            sqlbf.Append("    DB_KH2GNTKYF_GAK, ")
            sqlbf.Append("    DB_KH2SKY_GAK, ")
            sqlbf.Append("    DB_KH2HNNFTN_GAK, ")

            sqlbf.Append("    DB_KH3TNIGKI_GAK, ")
            sqlbf.Append("    DB_KH3TSYGKI_GAK, ")
            sqlbf.Append("    DB_KH3GNTKYF_GAK, ")
            sqlbf.Append("    DB_KH3SKY_GAK, ")
            sqlbf.Append("    DB_KH3HNNFTN_GAK, ")

            sqlbf.Append("    DB_HKNPRMGKI_GAK, ")
            sqlbf.Append("    DB_HKNPRMSKY_GAK, ")
            sqlbf.Append("    DB_HKNPRMRIY_GAK, ")

            sqlbf.Append("    DB_KH1PRMGKI_GAK, ")
            sqlbf.Append("    DB_KH1PRMSKY_GAK, ")
            sqlbf.Append("    DB_KH1PRMHNN_GAK, ")

            sqlbf.Append("    DB_KH2PRMGKI_GAK, ")
            sqlbf.Append("    DB_KH2PRMSKY_GAK, ")
            sqlbf.Append("    DB_KH2PRMHNN_GAK, ")

            sqlbf.Append("    DB_KH3PRMGKI_GAK, ")
            sqlbf.Append("    DB_KH3PRMSKY_GAK, ")
            sqlbf.Append("    DB_KH3PRMHNN_GAK, ")

            sqlbf.Append("    DB_KH1LMTKNRTSY_TNI, ")
            sqlbf.Append("    DB_KH1LMTKNROUT_TNI, ")
            sqlbf.Append("    DB_KH2LMTKNRTSY_TNI, ")
            sqlbf.Append("    DB_KH2LMTKNROUT_TNI, ")
            sqlbf.Append("    DB_KH3LMTKNRTSY_TNI, ")
            sqlbf.Append("    DB_KH3LMTKNROUT_TNI, ")
            sqlbf.Append("    DB_EATFTN_GAK ")

            sqlbf.Append("FROM T3SYU01 ")
            sqlbf.Append("WHERE ")
            ' The WHERE clause is the same as the delete's, so a find returns exactly the rows a
            ' following InsertTotalInvoice would replace.
            sqlbf.Append("    DB_JGS_BAN = ? ")
            sqlbf.Append("    AND DB_SVSTKY_YMM = ? ")
            sqlbf.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sqlbf.Append("    AND DB_YSK_BAN = ? ")
            sqlbf.Append("    AND DB_HHS_BAN = ? ")
            sqlbf.Append("    AND DB_PWI_BAN = ?")
            Return sqlbf.ToString
        End Function

        ''' <summary>
        ''' 合計パラメータ生成処理を行います.
        ''' </summary>
        ''' <param name="command">  IDbCommand </param>
        ''' <param name="total">  TotalInfoオブジェクト </param>
        ''' <param name="basic">  BasicInfoオブジェクト </param>
        Private Sub SetInsertTotalParameters(ByRef command As IDbCommand, ByVal total As TotalInfo, ByVal basic As BasicInfo)
            ' Clearing first lets the insert loop reuse one command; without it each row would add
            ' 50 more parameters after the previous row's, so the second execution would carry 100
            ' values. Values are then added in the exact order of the insert column list, six key
            ' values from basic followed by the TotalInfo values. Public-expense getters take slot
            ' 1, 2 or 3, which maps to the KH1, KH2 and KH3 columns.
            command.Parameters.Clear()

            ' 事業所番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            ' サービス提供年月
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            ' 請求年月順番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            ' 様式番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            ' 被保番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            ' 保険番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))
            ' サービス種類コード
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_SVSSYU_COD", total.GetServiceKindCode))
            ' レコード種別コード
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_RECSYB_COD", total.GetRecordKindCode))
            ' サービス実地日数
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_SVSJITDAY_SUU", total.GetServiceDays))
            ' 計画単位数
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KKKTNI_SUU", total.GetPlanUnits))
            ' 単位数制限額数量
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_LMTKNRTSY_TNI", total.GetUnitsLimitAmountManagement))
            ' 単位数制限額単価
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_LMTKNROUT_TNI", total.GetUnitsLimitAmountManagementOff))
            ' 保険単位数
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_HKNTNIGKI_SUU", total.GetTotalUnitage))
            ' 単位単価
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_TNI_TNK", total.GetUnitPrice))
            ' 保険請求額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_HKNSKY_GAK", total.GetInsuranceAmountClaimed))
            ' 保険利用者負担額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_HKNRIYFTN_GAK", total.GetInsuranceUserWeightedAmount))
            ' 公費１単位数
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH1TNIGKI_GAK", total.GetPublicExpenseUnitPrice(1)))
            ' 公費１対象額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH1TSYGKI_GAK", total.GetPublicExpenseTotalAmount(1)))
            ' 公費１給付率
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH1GNTKYF_GAK", total.GetPublicExpenseLimitBenefitRate(1)))
            ' 公費１請求額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH1SKY_GAK", total.GetPublicExpenseAmountClaimed(1)))
            ' 公費１利用者負担額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH1HNNFTN_GAK", total.GetPublicExpenseUserWeightedAmount(1)))
            ' 公費２単位数
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH2TNIGKI_GAK", total.GetPublicExpenseUnitPrice(2)))
            ' 公費２対象額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH2TSYGKI_GAK", total.GetPublicExpenseTotalAmount(2)))
            ' 公費２給付率
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH2GNTKYF_GAK", total.GetPublicExpenseLimitBenefitRate(2)))
            ' 公費２請求額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH2SKY_GAK", total.GetPublicExpenseAmountClaimed(2)))
            ' 公費２利用者負担額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH2HNNFTN_GAK", total.GetPublicExpenseUserWeightedAmount(2)))
            ' 公費３単位数
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH3TNIGKI_GAK", total.GetPublicExpenseUnitPrice(3)))
            ' 公費３対象額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH3TSYGKI_GAK", total.GetPublicExpenseTotalAmount(3)))
            ' 公費３給付率
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH3GNTKYF_GAK", total.GetPublicExpenseLimitBenefitRate(3)))
            ' 公費３請求額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH3SKY_GAK", total.GetPublicExpenseAmountClaimed(3)))
            ' 公費３利用者負担額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH3HNNFTN_GAK", total.GetPublicExpenseUserWeightedAmount(3)))
            ' 保険取引高単価
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_HKNPRMGKI_GAK", total.GetInsuranceTradingVolumeUnitPrice))
            ' 保険取引高請求額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_HKNPRMSKY_GAK", total.GetInsuranceTradingVolumeAmountClaimed))
            ' 保険取引高利用者負担額 
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_HKNPRMRIY_GAK", total.GetInsuranceTradingVolumeUserWeightedAmount))
            ' 公費１取引高単価
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH1PRMGKI_GAK", total.GetPublicExpenseTradingVolumeUnitPrice(1)))
            ' 公費１取引高請求額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH1PRMSKY_GAK", total.GetPublicExpenseTradingVolumeAmountClaimed(1)))
            ' 公費１取引高利用者負担額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH1PRMHNN_GAK", total.GetPublicExpenseTradingVolumeUserWeightedAmount(1)))
            ' 公費２取引高単価
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH2PRMGKI_GAK", total.GetPublicExpenseTradingVolumeUnitPrice(2)))
            ' 公費２取引高請求額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH2PRMSKY_GAK", total.GetPublicExpenseTradingVolumeAmountClaimed(2)))
            ' 公費２取引高利用者負担額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH2PRMHNN_GAK", total.GetPublicExpenseTradingVolumeUserWeightedAmount(2)))
            ' 公費３取引高単価
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH3PRMGKI_GAK", total.GetPublicExpenseTradingVolumeUnitPrice(3)))
            ' 公費３取引高請求額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH3PRMSKY_GAK", total.GetPublicExpenseTradingVolumeAmountClaimed(3)))
            ' 公費３取引高利用者負担額
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH3PRMHNN_GAK", total.GetPublicExpenseTradingVolumeUserWeightedAmount(3)))
            ' 公費１単位数制限額数量
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH1LMTKNRTSY_TNI", total.GetPublicExpenseUnitsLimitAmountManagement(1)))
            ' 公費１単位数制限額単価
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH1LMTKNROUT_TNI", total.GetPublicExpenseUnitsLimitAmountManagementOff(1)))
            ' 公費２単位数制限額数量
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH2LMTKNRTSY_TNI", total.GetPublicExpenseUnitsLimitAmountManagement(2)))
            ' 公費２単位数制限額単価
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH2LMTKNROUT_TNI", total.GetPublicExpenseUnitsLimitAmountManagementOff(2)))
            ' 公費３単位数制限額数量
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH3LMTKNRTSY_TNI", total.GetPublicExpenseUnitsLimitAmountManagement(3)))
            ' 公費３単位数制限額単価
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_KH3LMTKNROUT_TNI", total.GetPublicExpenseUnitsLimitAmountManagementOff(3)))
            ' 食事療養費利用者負担額計
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_EATFTN_GAK", total.GetFoodCostUserWeightedTotal))

        End Sub

        ''' <summary>
        ''' デリート時パラメータ生成.
        ''' </summary>
        ''' <param name="command"> DBコマンド</param>
        ''' <param name="basic"> 基本情報連動</param>
        Private Sub SetDeleteTotalParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            ' Adds the six key values in the order of the DELETE's WHERE clause; the command was
            ' just created by DeleteTotalInvoice, so the clear only guards against parameters
            ' already present on it.
            command.Parameters.Clear()

            '/* 基本情報連動 */
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            ' サービス提供年月
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            ' 請求年月順番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            ' 様式番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            ' 被保番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            ' 保険番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))

        End Sub

        ''' <summary>
        ''' 合計セレクト時パラメータ生成.
        ''' </summary>
        ''' <param name="command"> DBコマンド</param>
        ''' <param name="basic"> 基本情報連動</param>
        Private Sub SetFindTotalParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            ' Same six key values in the same order as SetDeleteTotalParameters, bound to the
            ' SELECT's WHERE placeholders, so a change to the key columns must be made in both
            ' methods and both SQL builders.
            command.Parameters.Clear()

            '/* 基本情報連動 */
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            ' サービス提供年月
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            ' 請求年月順番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            ' 様式番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            ' 被保番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            ' 保険番号
            command.Parameters.Add( _
              New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))

        End Sub

        ''' <summary>
        ''' 合計情報アセンブラを行います.
        ''' </summary>
        ''' <param name="dataReader">  IDataReader </param>
        ''' <returns> TotalInfoオブジェクト </returns>
        Private Function AssembleTotalInfo(ByVal dataReader As IDataReader) As TotalInfo
            ' Reads one row by column name and converts each value with a DBUtil helper that
            ' matches the setter's type: ToStr for the service kind code, ToShort for service days
            ' and benefit rates, ToInt for the unit price, and ToLng for the rest. DB_RECSYB_COD
            ' is not selected, so the result's record kind code keeps whatever value a new
            ' TotalInfo has.
            Dim total As TotalInfo = New TotalInfo()
            '' サービス種類コードのセット
            total.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            '' サービス実地日数のセット
            total.SetServiceDays(DBUtil.ToShort(dataReader("DB_SVSJITDAY_SUU")))
            '' 計画単位数のセット
            total.SetPlanUnits(DBUtil.ToLng(dataReader("DB_KKKTNI_SUU")))
            '' 単位数制限額数量のセット
            total.SetUnitsLimitAmountManagement(DBUtil.ToLng(dataReader("DB_LMTKNRTSY_TNI")))
            '' 単位数制限額単価のセット
            total.SetUnitsLimitAmountManagementOff(DBUtil.ToLng(dataReader("DB_LMTKNROUT_TNI")))

            '' 保険単位数のセット
            total.SetTotalUnitage(DBUtil.ToLng(dataReader("DB_HKNTNIGKI_SUU")))
            '' 単位単価のセット
            total.SetUnitPrice(DBUtil.ToInt(dataReader("DB_TNI_TNK")))
            '' 保険請求額のセット
            total.SetInsuranceAmountClaimed(DBUtil.ToLng(dataReader("DB_HKNSKY_GAK")))
            '' 保険利用者負担額のセット
            total.SetInsuranceUserWeightedAmount(DBUtil.ToLng(dataReader("DB_HKNRIYFTN_GAK")))

            '' 公費１単位数セット
            total.SetPublicExpenseUnitPrice(DBUtil.ToLng(dataReader("DB_KH1TNIGKI_GAK")), 1)
            ' 公費１対象額
            total.SetPublicExpenseTotalAmount(DBUtil.ToLng(dataReader("DB_KH1TSYGKI_GAK")), 1)
            '' 公費１給付率
            total.SetPublicExpenseLimitBenefitRate(DBUtil.ToShort(dataReader("DB_KH1GNTKYF_GAK")), 1)
            '' 公費１請求額
            total.SetPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader("DB_KH1SKY_GAK")), 1)
            '' 公費１利用者負担額
            total.SetPublicExpenseUserWeightedAmount(DBUtil.ToLng(dataReader("DB_KH1HNNFTN_GAK")), 1)

            '' 公費２単位数
            total.SetPublicExpenseUnitPrice(DBUtil.ToLng(dataReader("DB_KH2TNIGKI_GAK")), 2)
            '' 公費２対象額
            total.SetPublicExpenseTotalAmount(DBUtil.ToLng(dataReader("DB_KH2TSYGKI_GAK")), 2)
            '' 公費２給付率
            total.SetPublicExpenseLimitBenefitRate(DBUtil.ToShort(dataReader("DB_KH2GNTKYF_GAK")), 2)
            '' 公費２請求額
            total.SetPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader("DB_KH2SKY_GAK")), 2)
            '' 公費２利用者負担額
            total.SetPublicExpenseUserWeightedAmount(DBUtil.ToLng(dataReader("DB_KH2HNNFTN_GAK")), 2)

            '' 公費３単位数
            total.SetPublicExpenseUnitPrice(DBUtil.ToLng(dataReader("DB_KH3TNIGKI_GAK")), 3)
            '' 公費３対象額
            total.SetPublicExpenseTotalAmount(DBUtil.ToLng(dataReader("DB_KH3TSYGKI_GAK")), 3)
            '' 公費３給付率
            total.SetPublicExpenseLimitBenefitRate(DBUtil.ToShort(dataReader("DB_KH3GNTKYF_GAK")), 3)
            '' 公費３請求額
            total.SetPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader("DB_KH3SKY_GAK")), 3)
            '' 公費３利用者負担額
            total.SetPublicExpenseUserWeightedAmount(DBUtil.ToLng(dataReader("DB_KH3HNNFTN_GAK")), 3)

            '' 保険取引高単価
            total.SetInsuranceTradingVolumeUnitPrice(DBUtil.ToLng(dataReader("DB_HKNPRMGKI_GAK")))
            '' 保険取引高請求額
            total.SetInsuranceTradingVolumeAmountClaimed(DBUtil.ToLng(dataReader("DB_HKNPRMSKY_GAK")))
            '' 保険取引高利用者負担額
            total.SetInsuranceTradingVolumeUserWeightedAmount(DBUtil.ToLng(dataReader("DB_HKNPRMRIY_GAK")))

            '' 公費１取引高単価
            total.SetPublicExpenseTradingVolumeUnitPrice(DBUtil.ToLng(dataReader("DB_KH1PRMGKI_GAK")), 1)
            '' 公費１取引高請求額
            total.SetPublicExpenseTradingVolumeAmountClaimed(DBUtil.ToLng(dataReader("DB_KH1PRMSKY_GAK")), 1)
            '' 公費１取引高利用者負担額
            total.SetPublicExpenseTradingVolumeUserWeightedAmount(DBUtil.ToLng(dataReader("DB_KH1PRMHNN_GAK")), 1)

            '' 公費２取引高単価
            total.SetPublicExpenseTradingVolumeUnitPrice(DBUtil.ToLng(dataReader("DB_KH2PRMGKI_GAK")), 2)
            '' 公費２取引高請求額
            total.SetPublicExpenseTradingVolumeAmountClaimed(DBUtil.ToLng(dataReader("DB_KH2PRMSKY_GAK")), 2)
            '' 公費２取引高利用者負担額
            total.SetPublicExpenseTradingVolumeUserWeightedAmount(DBUtil.ToLng(dataReader("DB_KH2PRMHNN_GAK")), 2)

            '' 公費３取引高単価
            total.SetPublicExpenseTradingVolumeUnitPrice(DBUtil.ToLng(dataReader("DB_KH3PRMGKI_GAK")), 3)
            '' 公費３取引高請求額
            total.SetPublicExpenseTradingVolumeAmountClaimed(DBUtil.ToLng(dataReader("DB_KH3PRMSKY_GAK")), 3)
            '' 公費３取引高利用者負担額
            total.SetPublicExpenseTradingVolumeUserWeightedAmount(DBUtil.ToLng(dataReader("DB_KH3PRMHNN_GAK")), 3)

            '' 公費１単位数制限額数量
            total.SetPublicExpenseUnitsLimitAmountManagement(DBUtil.ToLng(dataReader("DB_KH1LMTKNRTSY_TNI")), 1)
            '' 公費１単位数制限額単価
            total.SetPublicExpenseUnitsLimitAmountManagementOff(DBUtil.ToLng(dataReader("DB_KH1LMTKNROUT_TNI")), 1)
            '' 公費２単位数制限額数量
            total.SetPublicExpenseUnitsLimitAmountManagement(DBUtil.ToLng(dataReader("DB_KH2LMTKNRTSY_TNI")), 2)
            '' 公費２単位数制限額単価
            total.SetPublicExpenseUnitsLimitAmountManagementOff(DBUtil.ToLng(dataReader("DB_KH2LMTKNROUT_TNI")), 2)
            '' 公費３単位数制限額数量
            total.SetPublicExpenseUnitsLimitAmountManagement(DBUtil.ToLng(dataReader("DB_KH3LMTKNRTSY_TNI")), 3)
            '' 公費３単位数制限額単価
            total.SetPublicExpenseUnitsLimitAmountManagementOff(DBUtil.ToLng(dataReader("DB_KH3LMTKNROUT_TNI")), 3)

            '' 食事療養費利用者負担額計
            total.SetFoodCostUserWeightedTotal(DBUtil.ToLng(dataReader("DB_EATFTN_GAK")))

            ' 公費１単位数の登録（新用法）
            total.SetNewPublicExpenseUnitPrice(DBUtil.ToLng(dataReader("DB_KH1TNIGKI_GAK")), 1)
            ' 公費１対象額の登録（新用法）
            total.SetNewPublicExpenseTotalAmount(DBUtil.ToLng(dataReader("DB_KH1TSYGKI_GAK")), 1)
            ' 公費１給付率の登録（新用法）
            total.SetPublicExpenseLimitBenefitRate(DBUtil.ToShort(dataReader("DB_KH1GNTKYF_GAK")), 1)
            ' 公費１請求額の登録（新用法）
            total.SetNewPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader("DB_KH1SKY_GAK")), 1)
            ' 公費１利用者負担額の登録（新用法）
            total.SetNewPublicExpenseUserWeightedAmount(DBUtil.ToLng(dataReader("DB_KH1HNNFTN_GAK")), 1)

            ' 公費２単位数の登録（新用法）
            total.SetNewPublicExpenseUnitPrice(DBUtil.ToLng(dataReader("DB_KH2TNIGKI_GAK")), 2)
            ' 公費２対象額の登録（新用法）
            total.SetNewPublicExpenseTotalAmount(DBUtil.ToLng(dataReader("DB_KH2TSYGKI_GAK")), 2)
            ' 公費２給付率の登録（新用法）
            total.SetPublicExpenseLimitBenefitRate(DBUtil.ToShort(dataReader("DB_KH2GNTKYF_GAK")), 2)
            ' 公費２請求額の登録（新用法）
            total.SetNewPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader("DB_KH2SKY_GAK")), 2)
            ' 公費２利用者負担額の登録（新用法）
            total.SetNewPublicExpenseUserWeightedAmount(DBUtil.ToLng(dataReader("DB_KH2HNNFTN_GAK")), 2)

            ' 公費３単位数の登録（新用法）
            total.SetNewPublicExpenseUnitPrice(DBUtil.ToLng(dataReader("DB_KH3TNIGKI_GAK")), 3)
            ' 公費３対象額の登録（新用法）
            total.SetNewPublicExpenseTotalAmount(DBUtil.ToLng(dataReader("DB_KH3TSYGKI_GAK")), 3)
            ' 公費３給付率の登録（新用法）
            total.SetPublicExpenseLimitBenefitRate(DBUtil.ToShort(dataReader("DB_KH3GNTKYF_GAK")), 3)
            ' 公費３請求額の登録（新用法）
            total.SetNewPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader("DB_KH3SKY_GAK")), 3)
            ' 公費３利用者負担額の登録（新用法）
            total.SetNewPublicExpenseUserWeightedAmount(DBUtil.ToLng(dataReader("DB_KH3HNNFTN_GAK")), 3)

            ' By this point each public-expense column for slots 1 to 3 has been read twice, once
            ' into the original setters and once into the SetNew setters, so both forms in the
            ' TotalInfo hold the same values. The benefit rate has no SetNew variant in the second
            ' pass, so SetPublicExpenseLimitBenefitRate is called again with the same value.
            Return total
        End Function

    End Class

End Namespace
