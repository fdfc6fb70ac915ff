' Reads and writes rows of table T3SYU01 through OLE DB, keyed by six values taken from a
' BasicInfo. The write methods run on a caller-supplied transaction. InsertTotalInvoice first
' clears the rows for that key with DeleteTotalInvoice, then adds one row per TotalInfo from the
' detail through InsertOnlyTotalInvoice, so a repeated save replaces rows rather than adding to
' them. FindTotalInvoice reads the same key on a connection and turns each row into a TotalInfo
' with AssembleTotalInfo. Each operation pairs a SQL builder with a parameter setter whose Add
' order must match the "?" placeholders, and each OleDbException is logged and rethrown as a
' DAOException with message DAO002.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports System.Data.OleDb
Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
''' <summary>
''' T3SYU01(給付費明細・請求内訳情報)へのアクセスを担うDAO
''' </summary>
Public Class TotalInfoInvoiceDAO
    Implements ITotalInfoInvoiceDAO

#Region " シングルトンパターン対応 "

    ''' <summary>
    ''' The single instance is created when the type is first used. The class has no other fields,
    ''' so every caller shares this object and each method works only from its arguments.
    ''' </summary>
    Private Shared singleton As New TotalInfoInvoiceDAO

    ''' <summary>
    ''' Private, so GetInstance is the only way to obtain an instance.
    ''' </summary>
    Private Sub New()
        ' Do nothing
    End Sub

    ''' <summary>
    ''' インスタンスを取得します。
    ''' </summary>
    Public Shared Function GetInstance() As TotalInfoInvoiceDAO
        Return singleton
    End Function

#End Region

#Region " C(Create)処理 "

    ''' <summary>
    ''' 請求内訳情報を登録します。（登録前に引数の基本情報で削除を行います）
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="detail">請求内訳情報パラメタ</param>
    ''' <param name="basic">基本情報パラメタ</param>
    Public Sub InsertTotalInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo) Implements ITotalInfoInvoiceDAO.InsertTotalInvoice
        ' Both steps use the same transaction, so neither is permanent until the caller commits.
        ' If the insert fails after the delete, the old rows stay deleted inside the transaction
        ' unless the caller rolls back. Example: a key with 2 existing rows and a detail holding 3
        ' totals ends with exactly 3 rows.
        Try
            ' The delete must come first: the inserted rows carry the same six key values, so
            ' reversing the order would remove the rows just inserted.
            DeleteTotalInvoice(tx, basic)
            InsertOnlyTotalInvoice(tx, detail, basic)
        Catch ex As DAOException
            ' Both callees have already logged and wrapped OleDbException as DAOException, so
            ' nothing is logged again here. Exceptions of other types do not match this Catch and
            ' pass through unchanged.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 請求内訳情報を登録します。（登録のみ行います）
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="detail">請求内訳情報パラメタ</param>
    ''' <param name="basic">基本情報パラメタ</param>
    Public Sub InsertOnlyTotalInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo) Implements ITotalInfoInvoiceDAO.InsertOnlyTotalInvoice
        ' The SQL is built before the Try so the Catch block can log it.
        Dim sql As String = CreateInsertTotalSql()

        Try
            ' One command is created and reused for every row. Using disposes it at End Using,
            ' including when ExecuteNonQuery throws.
            Using dbCommand As IDbCommand = tx.Connection.CreateCommand()
            dbCommand.CommandText = sql
            ' A command on a connection with an open OleDb transaction must be enlisted in that
            ' transaction, or executing it raises an error.
            dbCommand.Transaction = tx

            ' Each element is cast to TotalInfo. An element of another type throws
            ' InvalidCastException, which is not an OleDbException, so it leaves this method
            ' without being logged or wrapped. An empty list executes no statement.
            Dim totalList As IList = detail.GetTotalList()
            For i As Integer = 0 To totalList.Count - 1
                ' Parameters are rebuilt for each row. The six key values are the same on every
                ' row; only the total's fields differ. Example: 3 totals give 3 executions, each
                ' bound with 50 parameters.
                SetInsertTotalParameters(dbCommand, CType(totalList(i), TotalInfo), basic)
                ' If a later row fails, the rows already executed remain inserted within the
                ' transaction.
                dbCommand.ExecuteNonQuery()
            Next
            End Using
        Catch ex As OleDbException
            ' The log gets the failing SQL and the key values from basic before the exception is
            ' wrapped.
            LogUtil.WriteLog(ex, sql, basic)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Sub

    ''' <summary>
    ''' 請求内訳情報を削除します。
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="basic">基本情報パラメタ</param>
    Public Sub DeleteTotalInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo) Implements ITotalInfoInvoiceDAO.DeleteTotalInvoice
        ' Removes every row matching all six key values. A key with no rows is not an error;
        ' ExecuteNonQuery simply affects zero rows.
        Dim sql As String = CreateDeleteTotalSql()

        Try
            Using dbCommand As IDbCommand = tx.Connection.CreateCommand()
            dbCommand.CommandText = sql
            dbCommand.Transaction = tx

            SetDeleteTotalParameters(dbCommand, basic)
            dbCommand.ExecuteNonQuery()
            End Using
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql, basic)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Sub

    ''' <summary>
    ''' 請求内訳情報を取得します
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="basic">基本情報パラメタ</param>
    Public Function FindTotalInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList Implements ITotalInfoInvoiceDAO.FindTotalInvoice
        Dim sql As String = CreateFindTotalSql()

        Try
            ' Unlike the write methods, this takes a connection rather than a transaction, and no
            ' Transaction is assigned to the command.
            Dim dbCommand As IDbCommand = con.CreateCommand()
            dbCommand.CommandText = sql
            dbCommand.Connection = con

            SetFindTotalParameters(dbCommand, basic)
            ' The list starts empty, so a key with no rows returns an empty list rather than
            ' Nothing.
            Dim totals As IList = New ArrayList()
            Using dataReader As IDataReader = dbCommand.ExecuteReader()
            While dataReader.Read()
                ' Rows are converted in reader order. The SELECT has no ORDER BY, so the list
                ' follows whatever order the database returns.
                Dim total As TotalInfo = AssembleTotalInfo(dataReader)
                totals.Add(total)
            End While
            dataReader.Close()
            End Using
            dbCommand.Dispose()

            ' Assigning to the function name sets the return value: a list whose elements are all
            ' TotalInfo.
            FindTotalInvoice = totals

        Catch ex As OleDbException
            ' Nothing is passed instead of basic, so the log for a failed read has the SQL but not
            ' the key values.
            LogUtil.WriteLog(ex, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance(). _
                    GetMessage("DAO002"), ex)
        End Try

    End Function

#End Region

#Region " プライベート!"
#Region " SQL生成 "

    ''' <summary>
    ''' 請求内訳情報登録SQLを作成します。
    ''' </summary>
    ''' <returns>請求内訳情報登録SQL</returns>
    Private Function CreateInsertTotalSql() As String
        ' The column list, the VALUES placeholders and the Add order in SetInsertTotalParameters
        ' must stay in step. OleDb binds "?" by position, not by parameter name. A column added
        ' here without an Add at the same position would shift every later value into the wrong
        ' column. The statement lists 50 columns.
        Dim sql As StringBuilder = New StringBuilder()
        sql.Append("INSERT INTO T3SYU01 (")
        ' The first six columns form the key that the delete and find WHERE clauses use.
        sql.Append("    DB_JGS_BAN, ")
        sql.Append("    DB_SVSTKY_YMM, ")
        sql.Append("    DB_SKYYMMJUN_BAN, ")
        sql.Append("    DB_YSK_BAN, ")
        sql.Append("    DB_HHS_BAN, ")
        sql.Append("    DB_PWI_BAN, ")
        sql.Append("    DB_SVSSYU_COD, ")
        sql.Append("    DB_RECSYB_COD, ")
        sql.Append("    DB_SVSJITDAY_SUU, ")
        sql.Append("    DB_KKKTNI_SUU, ")
        sql.Append("    DB_LMTKNRTSY_TNI, ")
        sql.Append("    DB_LMTKNROUT_TNI, ")
        sql.Append("    DB_HKNTNIGKI_SUU, ")
        sql.Append("    DB_TNI_TNK, ")
        sql.Append("    DB_HKNSKY_GAK, ")
        sql.Append("    DB_HKNRIYFTN_GAK, ")
        sql.Append("    DB_KH1TNIGKI_GAK, ")
        sql.Append("    DB_KH1TSYGKI_GAK, ")
        sql.Append("    DB_KH1GNTKYF_GAK, ")
        sql.Append("    DB_KH1SKY_GAK, ")
        sql.Append("    DB_KH1HNNFTN_GAK, ")
        sql.Append("    DB_KH2TNIGKI_GAK, ")
        sql.Append("    DB_KH2TSYGKI_GAK, ")
        sql.Append("    DB_KH2GNTKYF_GAK, ")
        sql.Append("    DB_KH2SKY_GAK, ")
        sql.Append("    DB_KH2HNNFTN_GAK, ")
        sql.Append("    DB_KH3TNIGKI_GAK, ")
        sql.Append("    DB_KH3TSYGKI_GAK, ")
        sql.Append("    DB_KH3GNTKYF_GAK, ")
        sql.Append("    DB_KH3SKY_GAK, ")
        sql.Append("    DB_KH3HNNFTN_GAK, ")
        sql.Append("    DB_HKNPRMGKI_GAK, ")
        sql.Append("    DB_HKNPRMSKY_GAK, ")
        sql.Append("    DB_HKNPRMRIY_GAK, ")
        sql.Append("    DB_KH1PRMGKI_GAK, ")
        sql.Append("    DB_KH1PRMSKY_GAK, ")
        sql.Append("    DB_KH1PRMHNN_GAK, ")
        sql.Append("    DB_KH2PRMGKI_GAK, ")
        sql.Append("    DB_KH2PRMSKY_GAK, ")
        sql.Append("    DB_KH2PRMHNN_GAK, ")
        sql.Append("    DB_KH3PRMGKI_GAK, ")
        sql.Append("    DB_KH3PRMSKY_GAK, ")
        sql.Append("    DB_KH3PRMHNN_GAK, ")
        sql.Append("    DB_KH1LMTKNRTSY_TNI, ")
        sql.Append("    DB_KH1LMTKNROUT_TNI, ")
        sql.Append("    DB_KH2LMTKNRTSY_TNI, ")
        sql.Append("    DB_KH2LMTKNROUT_TNI, ")
        sql.Append("    DB_KH3LMTKNRTSY_TNI, ")
        sql.Append("    DB_KH3LMTKNROUT_TNI, ")
        sql.Append("    DB_EATFTN_GAK ) ")
        sql.Append("VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

        CreateInsertTotalSql = sql.ToString()
    End Function

    ''' <summary>
    ''' 請求内訳情報削除SQLを作成します。
    ''' </summary>
    ''' <returns>請求内訳情報削除SQL</returns>
    Private Function CreateDeleteTotalSql() As String
        ' These six conditions are the same key, in the same order, as the WHERE in
        ' CreateFindTotalSql. SetDeleteTotalParameters supplies the values in this order.
        Dim sql As StringBuilder = New StringBuilder()
        sql.Append("DELETE FROM T3SYU01 ")
        sql.Append("WHERE ")
        sql.Append("    DB_JGS_BAN = ? ")
        sql.Append("    AND DB_SVSTKY_YMM = ? ")
        sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
        sql.Append("    AND DB_YSK_BAN = ? ")
        sql.Append("    AND DB_HHS_BAN = ? ")
        sql.Append("    AND DB_PWI_BAN = ?")

        CreateDeleteTotalSql = sql.ToString()
    End Function

    ''' <summary>
    ''' 請求内訳情報取得SQLを作成します。
    ''' </summary>
    ''' <returns>請求内訳情報取得SQL</returns>
    Private Function CreateFindTotalSql() As String
        ' Selects 43 columns and leaves out the six key columns and DB_RECSYB_COD, so the
        ' TotalInfo objects built from these rows get nothing from those columns. Every name that
        ' AssembleTotalInfo reads must appear in this list, or reading it by name fails.
        Dim sql As StringBuilder = New StringBuilder()
        sql.Append("SELECT ")
        sql.Append("    DB_SVSSYU_COD, ")
        sql.Append("    DB_SVSJITDAY_SUU, ")
        sql.Append("    DB_KKKTNI_SUU, ")
        sql.Append("    DB_LMTKNRTSY_TNI, ")
        sql.Append("    DB_LMTKNROUT_TNI, ")
        sql.Append("    DB_HKNTNIGKI_SUU, ")
        sql.Append("    DB_TNI_TNK, ")
        sql.Append("    DB_HKNSKY_GAK, ")
        sql.Append("    DB_HKNRIYFTN_GAK, ")
        sql.Append("    DB_KH1TNIGKI_GAK, ")
        sql.Append("    DB_KH1TSYGKI_GAK, ")
        sql.Append("    DB_KH1GNTKYF_GAK, ")
        sql.Append("    DB_KH1SKY_GAK, ")
        sql.Append("    DB_KH1HNNFTN_GAK, ")
        sql.Append("    DB_KH2TNIGKI_GAK, ")
        sql.Append("    DB_KH2TSYGKI_GAK, ")
        sql.Append("    DB_KH2GNTKYF_GAK, ")
        sql.Append("    DB_KH2SKY_GAK, ")
        sql.Append("    DB_KH2HNNFTN_GAK, ")
        sql.Append("    DB_KH3TNIGKI_GAK, ")
        sql.Append("    DB_KH3TSYGKI_GAK, ")
        sql.Append("    DB_KH3GNTKYF_GAK, ")
        sql.Append("    DB_KH3SKY_GAK, ")
        sql.Append("    DB_KH3HNNFTN_GAK, ")
        sql.Append("    DB_HKNPRMGKI_GAK, ")
        sql.Append("    DB_HKNPRMSKY_GAK, ")
        sql.Append("    DB_HKNPRMRIY_GAK, ")
        sql.Append("    DB_KH1PRMGKI_GAK, ")
        sql.Append("    DB_KH1PRMSKY_GAK, ")
        sql.Append("    DB_KH1PRMHNN_GAK, ")
        sql.Append("    DB_KH2PRMGKI_GAK, ")
        sql.Append("    DB_KH2PRMSKY_GAK, ")
        sql.Append("    DB_KH2PRMHNN_GAK, ")
        sql.Append("    DB_KH3PRMGKI_GAK, ")
        sql.Append("    DB_KH3PRMSKY_GAK, ")
        sql.Append("    DB_KH3PRMHNN_GAK, ")
        sql.Append("    DB_KH1LMTKNRTSY_TNI, ")
        sql.Append("    DB_KH1LMTKNROUT_TNI, ")
        sql.Append("    DB_KH2LMTKNRTSY_TNI, ")
        sql.Append("    DB_KH2LMTKNROUT_TNI, ")
        sql.Append("    DB_KH3LMTKNRTSY_TNI, ")
        sql.Append("    DB_KH3LMTKNROUT_TNI, ")
        sql.Append("    DB_EATFTN_GAK ")
        sql.Append("FROM T3SYU01 ")
        sql.Append("WHERE ")
        ' The placeholder order here must match the Add order in SetFindTotalParameters.
        sql.Append("    DB_JGS_BAN = ? ")
        sql.Append("    AND DB_SVSTKY_YMM = ? ")
        sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
        sql.Append("    AND DB_YSK_BAN = ? ")
        sql.Append("    AND DB_HHS_BAN = ? ")
        sql.Append("    AND DB_PWI_BAN = ?")

        CreateFindTotalSql = sql.ToString()
    End Function

#End Region

	''' <summary>
	''' 請求内訳情報登録パラメタを設定します。
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <param name="total">請求内訳情報</param>
	''' <param name="basic">基本情報パラメタ</param>
	Private Sub SetInsertTotalParameters(ByRef command As IDbCommand, ByVal total As TotalInfo, ByVal basic As BasicInfo)
		' Clear is needed because InsertOnlyTotalInvoice reuses one command across rows. Without
		' it, the second row would carry 100 parameters, and positional binding would still read
		' the first 50, which belong to the previous row.
		command.Parameters.Clear()
		' The names are labels only; with positional binding, what matters is that the Add order
		' follows the column list of CreateInsertTotalSql.
		command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
		command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
		command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
		command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
		command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
		command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
		command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", total.GetServiceKindCode()))
		command.Parameters.Add(New OleDbParameter("DB_RECSYB_COD", total.GetRecordKindCode()))
		command.Parameters.Add(New OleDbParameter("DB_SVSJITDAY_SUU", total.GetServiceDays()))
		command.Parameters.Add(New OleDbParameter("DB_KKKTNI_SUU", total.GetPlanUnits()))
		command.Parameters.Add(New OleDbParameter("DB_LMTKNRTSY_TNI", total.GetUnitsLimitAmountManagement()))
		command.Parameters.Add(New OleDbParameter("DB_LMTKNROUT_TNI", total.GetUnitsLimitAmountManagementOff()))
		command.Parameters.Add(New OleDbParameter("DB_HKNTNIGKI_SUU", total.GetTotalUnitage()))
		command.Parameters.Add(New OleDbParameter("DB_TNI_TNK", total.GetUnitPrice()))
		command.Parameters.Add(New OleDbParameter("DB_HKNSKY_GAK", total.GetInsuranceAmountClaimed()))
		command.Parameters.Add(New OleDbParameter("DB_HKNRIYFTN_GAK", total.GetInsuranceUserWeightedAmount()))
		' The integer argument selects the public-expense slot and matches the digit after KH in
		' the column name. Slots 1 to 3 are each written with the same five getters, and later
		' with the trading-volume and limit-management getters.
		command.Parameters.Add(New OleDbParameter("DB_KH1TNIGKI_GAK", total.GetPublicExpenseUnitPrice(1)))
		command.Parameters.Add(New OleDbParameter("DB_KH1TSYGKI_GAK", total.GetPublicExpenseTotalAmount(1)))
		command.Parameters.Add(New OleDbParameter("DB_KH1GNTKYF_GAK", total.GetPublicExpenseLimitBenefitRate(1)))
		command.Parameters.Add(New OleDbParameter("DB_KH1SKY_GAK", total.GetPublicExpenseAmountClaimed(1)))
		command.Parameters.Add(New OleDbParameter("DB_KH1HNNFTN_GAK", total.GetPublicExpenseUserWeightedAmount(1)))
		command.Parameters.Add(New OleDbParameter("DB_KH2TNIGKI_GAK", total.GetPublicExpenseUnitPrice(2)))
		command.Parameters.Add(New OleDbParameter("DB_KH2TSYGKI_GAK", total.GetPublicExpenseTotalAmount(2)))
		command.Parameters.Add(New OleDbParameter("DB_KH2GNTKYF_GAK", total.GetPublicExpenseLimitBenefitRate(2)))
		command.Parameters.Add(New OleDbParameter("DB_KH2SKY_GAK", total.GetPublicExpenseAmountClaimed(2)))
		command.Parameters.Add(New OleDbParameter("DB_KH2HNNFTN_GAK", total.GetPublicExpenseUserWeightedAmount(2)))
		command.Parameters.Add(New OleDbParameter("DB_KH3TNIGKI_GAK", total.GetPublicExpenseUnitPrice(3)))
		command.Parameters.Add(New OleDbParameter("DB_KH3TSYGKI_GAK", total.GetPublicExpenseTotalAmount(3)))
		command.Parameters.Add(New OleDbParameter("DB_KH3GNTKYF_GAK", total.GetPublicExpenseLimitBenefitRate(3)))
		command.Parameters.Add(New OleDbParameter("DB_KH3SKY_GAK", total.GetPublicExpenseAmountClaimed(3)))
		command.Parameters.Add(New OleDbParameter("DB_KH3HNNFTN_GAK", total.GetPublicExpenseUserWeightedAmount(3)))
		' These getters are called without parentheses, which Visual Basic still treats as calls.
		command.Parameters.Add(New OleDbParameter("DB_HKNPRMGKI_GAK", total.GetInsuranceTradingVolumeUnitPrice))
		command.Parameters.Add(New OleDbParameter("DB_HKNPRMSKY_GAK", total.GetInsuranceTradingVolumeAmountClaimed))
		command.Parameters.Add(New OleDbParameter("DB_HKNPRMRIY_GAK", total.GetInsuranceTradingVolumeUserWeightedAmount))
		command.Parameters.Add(New OleDbParameter("DB_KH1PRMGKI_GAK", total.GetPublicExpenseTradingVolumeUnitPrice(1)))
		command.Parameters.Add(New OleDbParameter("DB_KH1PRMSKY_GAK", total.GetPublicExpenseTradingVolumeAmountClaimed(1)))
		command.Parameters.Add(New OleDbParameter("DB_KH1PRMHNN_GAK", total.GetPublicExpenseTradingVolumeUserWeightedAmount(1)))
		command.Parameters.Add(New OleDbParameter("DB_KH2PRMGKI_GAK", total.GetPublicExpenseTradingVolumeUnitPrice(2)))
		command.Parameters.Add(New OleDbParameter("DB_KH2PRMSKY_GAK", total.GetPublicExpenseTradingVolumeAmountClaimed(2)))
		command.Parameters.Add(New OleDbParameter("DB_KH2PRMHNN_GAK", total.GetPublicExpenseTradingVolumeUserWeightedAmount(2)))
		command.Parameters.Add(New OleDbParameter("DB_KH3PRMGKI_GAK", total.GetPublicExpenseTradingVolumeUnitPrice(3)))
		command.Parameters.Add(New OleDbParameter("DB_KH3PRMSKY_GAK", total.GetPublicExpenseTradingVolumeAmountClaimed(3)))
		command.Parameters.Add(New OleDbParameter("DB_KH3PRMHNN_GAK", total.GetPublicExpenseTradingVolumeUserWeightedAmount(3)))
		command.Parameters.Add(New OleDbParameter("DB_KH1LMTKNRTSY_TNI", total.GetPublicExpenseUnitsLimitAmountManagement(1)))
		command.Parameters.Add(New OleDbParameter("DB_KH1LMTKNROUT_TNI", total.GetPublicExpenseUnitsLimitAmountManagementOff(1)))
		command.Parameters.Add(New OleDbParameter("DB_KH2LMTKNRTSY_TNI", total.GetPublicExpenseUnitsLimitAmountManagement(2)))
		command.Parameters.Add(New OleDbParameter("DB_KH2LMTKNROUT_TNI", total.GetPublicExpenseUnitsLimitAmountManagementOff(2)))
		command.Parameters.Add(New OleDbParameter("DB_KH3LMTKNRTSY_TNI", total.GetPublicExpenseUnitsLimitAmountManagement(3)))
		command.Parameters.Add(New OleDbParameter("DB_KH3LMTKNROUT_TNI", total.GetPublicExpenseUnitsLimitAmountManagementOff(3)))
		command.Parameters.Add(New OleDbParameter("DB_EATFTN_GAK", total.GetFoodCostUserWeightedTotal))
	End Sub

	''' <summary>
	''' 請求内訳情報削除パラメタを設定します。
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <param name="basic">基本情報パラメタ</param>
	Private Sub SetDeleteTotalParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
		' These are the six key values in the same order as the first six insert parameters, so a
		' delete with a given BasicInfo removes exactly the rows an insert with that BasicInfo
		' writes.
		command.Parameters.Clear()
		command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
		command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
		command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
		command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
		command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
		command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
	End Sub

	''' <summary>
	''' 請求内訳情報取得パラメタを設定します。
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <param name="basic">基本情報パラメタ</param>
	Private Sub SetFindTotalParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
		' Identical to SetDeleteTotalParameters because the two WHERE clauses are identical;
		' change them together.
		command.Parameters.Clear()
		command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
		command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
		command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
		command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
		command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
		command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
	End Sub

    ''' <summary>
    ''' 請求内訳情報を生成します。
    ''' </summary>
    ''' <param name="dataReader">IDataReader</param>
    Private Function AssembleTotalInfo(ByVal dataReader As IDataReader) As TotalInfo
        ' Columns are read by name, so the order here need not follow the SELECT list, but every
        ' name must be in it. Service days and limit benefit rates use ToShort, unit price uses
        ' ToInt and the rest use ToLng. Changing a column's type needs a matching conversion here
        ' and a matching getter in SetInsertTotalParameters.
        Dim total As TotalInfo = New TotalInfo()
        total.SetServiceKindCode(DBUtil.ToStr(dataReader.Item("DB_SVSSYU_COD")))
        total.SetServiceDays(DBUtil.ToShort(dataReader.Item("DB_SVSJITDAY_SUU")))
        total.SetPlanUnits(DBUtil.ToLng(dataReader.Item("DB_KKKTNI_SUU")))
        total.SetUnitsLimitAmountManagement(DBUtil.ToLng(dataReader.Item("DB_LMTKNRTSY_TNI")))
        total.SetUnitsLimitAmountManagementOff(DBUtil.ToLng(dataReader.Item("DB_LMTKNROUT_TNI")))
        total.SetTotalUnitage(DBUtil.ToLng(dataReader.Item("DB_HKNTNIGKI_SUU")))
        total.SetUnitPrice(DBUtil.ToInt(dataReader.Item("DB_TNI_TNK")))
        total.SetInsuranceAmountClaimed(DBUtil.ToLng(dataReader.Item("DB_HKNSKY_GAK")))
        total.SetInsuranceUserWeightedAmount(DBUtil.ToLng(dataReader.Item("DB_HKNRIYFTN_GAK")))
        ' The trailing 1, 2 or 3 is the slot number and matches the digit after KH in the column
        ' read.
        total.SetPublicExpenseUnitPrice(DBUtil.ToLng(dataReader.Item("DB_KH1TNIGKI_GAK")), 1)
        total.SetPublicExpenseTotalAmount(DBUtil.ToLng(dataReader.Item("DB_KH1TSYGKI_GAK")), 1)
        total.SetPublicExpenseLimitBenefitRate(DBUtil.ToShort(dataReader.Item("DB_KH1GNTKYF_GAK")), 1)
        total.SetPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader.Item("DB_KH1SKY_GAK")), 1)
        total.SetPublicExpenseUserWeightedAmount(DBUtil.ToLng(dataReader.Item("DB_KH1HNNFTN_GAK")), 1)
        total.SetPublicExpenseUnitPrice(DBUtil.ToLng(dataReader.Item("DB_KH2TNIGKI_GAK")), 2)
        total.SetPublicExpenseTotalAmount(DBUtil.ToLng(dataReader.Item("DB_KH2TSYGKI_GAK")), 2)
        total.SetPublicExpenseLimitBenefitRate(DBUtil.ToShort(dataReader.Item("DB_KH2GNTKYF_GAK")), 2)
        total.SetPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader.Item("DB_KH2SKY_GAK")), 2)
        total.SetPublicExpenseUserWeightedAmount(DBUtil.ToLng(dataReader.Item("DB_KH2HNNFTN_GAK")), 2)
        total.SetPublicExpenseUnitPrice(DBUtil.ToLng(dataReader.Item("DB_KH3TNIGKI_GAK")), 3)
        total.SetPublicExpenseTotalAmount(DBUtil.ToLng(dataReader.Item("DB_KH3TSYGKI_GAK")), 3)
        total.SetPublicExpenseLimitBenefitRate(DBUtil.ToShort(dataReader.Item("DB_KH3GNTKYF_GAK")), 3)
        total.SetPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader.Item("DB_KH3SKY_GAK")), 3)
        total.SetPublicExpenseUserWeightedAmount(DBUtil.ToLng(dataReader.Item("DB_KH3HNNFTN_GAK")), 3)
        total.SetInsuranceTradingVolumeUnitPrice(DBUtil.ToLng(dataReader.Item("DB_HKNPRMGKI_GAK")))
        total.SetInsuranceTradingVolumeAmountClaimed(DBUtil.ToLng(dataReader.Item("DB_HKNPRMSKY_GAK")))
        total.SetInsuranceTradingVolumeUserWeightedAmount(DBUtil.ToLng(dataReader.Item("DB_HKNPRMRIY_GAK")))
        total.SetPublicExpenseTradingVolumeUnitPrice(DBUtil.ToLng(dataReader.Item("DB_KH1PRMGKI_GAK")), 1)
        total.SetPublicExpenseTradingVolumeAmountClaimed(DBUtil.ToLng(dataReader.Item("DB_KH1PRMSKY_GAK")), 1)
        total.SetPublicExpenseTradingVolumeUserWeightedAmount(DBUtil.ToLng(dataReader.Item("DB_KH1PRMHNN_GAK")), 1)
        total.SetPublicExpenseTradingVolumeUnitPrice(DBUtil.ToLng(dataReader.Item("DB_KH2PRMGKI_GAK")), 2)
        total.SetPublicExpenseTradingVolumeAmountClaimed(DBUtil.ToLng(dataReader.Item("DB_KH2PRMSKY_GAK")), 2)
        total.SetPublicExpenseTradingVolumeUserWeightedAmount(DBUtil.ToLng(dataReader.Item("DB_KH2PRMHNN_GAK")), 2)
        total.SetPublicExpenseTradingVolumeUnitPrice(DBUtil.ToLng(dataReader.Item("DB_KH3PRMGKI_GAK")), 3)
        total.SetPublicExpenseTradingVolumeAmountClaimed(DBUtil.ToLng(dataReader.Item("DB_KH3PRMSKY_GAK")), 3)
        total.SetPublicExpenseTradingVolumeUserWeightedAmount(DBUtil.ToLng(dataReader.Item("DB_KH3PRMHNN_GAK")), 3)
        total.SetPublicExpenseUnitsLimitAmountManagement(DBUtil.ToLng(dataReader.Item("DB_KH1LMTKNRTSY_TNI")), 1)
        total.SetPublicExpenseUnitsLimitAmountManagementOff(DBUtil.ToLng(dataReader.Item("DB_KH1LMTKNROUT_TNI")), 1)
        total.SetPublicExpenseUnitsLimitAmountManagement(DBUtil.ToLng(dataReader.Item("DB_KH2LMTKNRTSY_TNI")), 2)
        total.SetPublicExpenseUnitsLimitAmountManagementOff(DBUtil.ToLng(dataReader.Item("DB_KH2LMTKNROUT_TNI")), 2)
        total.SetPublicExpenseUnitsLimitAmountManagement(DBUtil.ToLng(dataReader.Item("DB_KH3LMTKNRTSY_TNI")), 3)
        total.SetPublicExpenseUnitsLimitAmountManagementOff(DBUtil.ToLng(dataReader.Item("DB_KH3LMTKNROUT_TNI")), 3)
        total.SetFoodCostUserWeightedTotal(DBUtil.ToLng(dataReader.Item("DB_EATFTN_GAK")))

        ' The three public-expense slots are read a second time into the New setters, so each New
        ' value starts equal to the value loaded above for the same slot. Example: DB_KH2SKY_GAK
        ' goes to both SetPublicExpenseAmountClaimed and SetNewPublicExpenseAmountClaimed with
        ' slot 2. The SetPublicExpenseLimitBenefitRate calls in these blocks write the same value
        ' again.
        total.SetNewPublicExpenseUnitPrice(DBUtil.ToLng(dataReader.Item("DB_KH1TNIGKI_GAK")), 1)
        total.SetNewPublicExpenseTotalAmount(DBUtil.ToLng(dataReader.Item("DB_KH1TSYGKI_GAK")), 1)
        total.SetPublicExpenseLimitBenefitRate(DBUtil.ToShort(dataReader.Item("DB_KH1GNTKYF_GAK")), 1)
        total.SetNewPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader.Item("DB_KH1SKY_GAK")), 1)
        total.SetNewPublicExpenseUserWeightedAmount(DBUtil.ToLng(dataReader.Item("DB_KH1HNNFTN_GAK")), 1)

        total.SetNewPublicExpenseUnitPrice(DBUtil.ToLng(dataReader.Item("DB_KH2TNIGKI_GAK")), 2)
        total.SetNewPublicExpenseTotalAmount(DBUtil.ToLng(dataReader.Item("DB_KH2TSYGKI_GAK")), 2)
        total.SetPublicExpenseLimitBenefitRate(DBUtil.ToShort(dataReader.Item("DB_KH2GNTKYF_GAK")), 2)
        total.SetNewPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader.Item("DB_KH2SKY_GAK")), 2)
        total.SetNewPublicExpenseUserWeightedAmount(DBUtil.ToLng(dataReader.Item("DB_KH2HNNFTN_GAK")), 2)

        total.SetNewPublicExpenseUnitPrice(DBUtil.ToLng(dataReader.Item("DB_KH3TNIGKI_GAK")), 3)
        total.SetNewPublicExpenseTotalAmount(DBUtil.ToLng(dataReader.Item("DB_KH3TSYGKI_GAK")), 3)
        total.SetPublicExpenseLimitBenefitRate(DBUtil.ToShort(dataReader.Item("DB_KH3GNTKYF_GAK")), 3)
        total.SetNewPublicExpenseAmountClaimed(DBUtil.ToLng(dataReader.Item("DB_KH3SKY_GAK")), 3)
        total.SetNewPublicExpenseUserWeightedAmount(DBUtil.ToLng(dataReader.Item("DB_KH3HNNFTN_GAK")), 3)

        ' A new TotalInfo is created for each row, so the returned list shares no objects between
        ' rows.
        Return total
    End Function

#End Region


End Class
End Namespace
