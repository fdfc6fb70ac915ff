' Stores and reads the deduction detail rows of an invoice in table T3RED01 through OleDb commands
' with positional parameters. Every statement is keyed by the same six values taken from
' BasicInfo, from GetOfficeNo through GetInsuranceNo. InsertReductionInvoice replaces an invoice's
' rows by deleting them and then inserting one row per deduction, all in the caller's transaction.
' FindReductionInvoice reads the rows back on a bare connection and maps each one to a
' ReductionInfo. OleDb errors are logged with the failing SQL and rethrown wrapped in a
' DAOException carrying the DAO002 message.
Imports System.Data
Imports System.Text

Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO

    ''' <summary>
    ''' INVOICE DAO(控除明細)のクラス
    ''' </summary>
    Public Class ReductionInfoInvoiceDAO
        Implements IReductionInfoInvoiceDAO

        ''' <summary>
        ''' The only shared instance, created when the class is first used. The class keeps no other
        ''' fields, so all callers can share it through GetInstance.
        ''' </summary>
        Private Shared singleton As New ReductionInfoInvoiceDAO

        ''' <summary>
        ''' インスタンスの取得処理
        ''' </summary>
        ''' <returns>INVOICE DAO(控除明細)のクラス</returns>
        Public Shared Function GetInstance() As ReductionInfoInvoiceDAO
            Return singleton
        End Function

        ''' <summary>
        ''' The constructor is private, so GetInstance is the only way to obtain an instance.
        ''' </summary>
        Private Sub New()
        End Sub

#Region "内部メソッド"


        ''' <summary>
        ''' 控除明細データの挿入処理
        ''' </summary>
        ''' <param name="tx">トランザクションオブジェクト</param>
        ''' <param name="detail">INVOICE明細情報TO</param>
        ''' <param name="basic">INVOICE基本情報TO</param>
        Public Sub InsertReductionInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo) Implements IReductionInfoInvoiceDAO.InsertReductionInvoice
            ' The delete runs before the insert on the same transaction, so saving an invoice
            ' again replaces its deduction rows instead of adding duplicates. If the insert then
            ' fails, the delete is undone only when the caller rolls the transaction back.
            Try
                ' 既存の明細データを削除する
                DeleteReductionInvoice(tx, basic)
                ' 明細データの挿入処理
                InsertOnlyReductionInvoice(tx, detail, basic)

            Catch ex As DAOException
                ' Both helpers turn OleDb errors into DAOException, and that is the only type
                ' caught here. Any other exception passes up unchanged.
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' 控除明細の挿入処理
        ''' </summary>
        Public Sub InsertOnlyReductionInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo) Implements IReductionInfoInvoiceDAO.InsertOnlyReductionInvoice

            ' 登録SQLの作成
            Dim sql As String = CreateInsertReductionSql()

            ' パラメータ設定とSQL実行
            Try
                ' One command is reused for every deduction row, and only its parameter values
                ' change between executions.
                Dim command As IDbCommand
                command = tx.Connection.CreateCommand()
                Using command
                command.CommandText = sql
                command.Transaction = tx

                Dim reductions As IList
                reductions = detail.GetReductionInfoInvoice.GetReductionList()

                ' The bound is Count - 1, so an empty deduction list runs no iterations and
                ' inserts nothing. For example, three deductions give three ExecuteNonQuery calls
                ' of 18 parameters each.
                For i As Integer = 0 To (reductions.Count - 1)
                    ' The list is untyped, so each element is cast to ReductionInfo. An element of
                    ' another type raises InvalidCastException, which the Catch below does not
                    ' wrap.
                    SetInsertReductionParameters(command, CType(reductions(i), ReductionInfo), basic)
                    command.ExecuteNonQuery()
                Next
                End Using

            Catch ex As OleDb.OleDbException
                ' The SQL text and the basic information are logged before wrapping, so the log
                ' shows which invoice failed. The caller only sees the DAO002 message, with the
                ' OleDb exception as the inner exception.
                LogUtil.WriteLog(ex, sql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)

            End Try
        End Sub

        ''' <summary>
        ''' 控除明細データの削除処理
        ''' </summary>
        ''' <param name="tx">トランザクションオブジェクト</param>
        ''' <param name="basic">INVOICE基本情報TO</param>
        Public Sub DeleteReductionInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo) Implements IReductionInfoInvoiceDAO.DeleteReductionInvoice

            ' 削除SQLの作成
            Dim sql As String = CreateDeleteReductionSql()

            ' パラメータ設定とSQL実行
            Try
                ' Removes every row that matches the six key values. Finding no matching rows is
                ' not an error, which lets a first save go through the same delete-then-insert
                ' path.
                Dim command As IDbCommand
                command = tx.Connection.CreateCommand()
                Using command
                command.CommandText = sql
                command.Transaction = tx

                SetDeleteReductionParameters(command, basic)

                command.ExecuteNonQuery()
                End Using

            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, sql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)

            End Try
        End Sub

        ''' <summary>
        ''' INVOICEの控除明細情報のリストを取得
        ''' </summary>
        ''' <param name="con">コネクションオブジェクト</param>
        ''' <param name="basic">INVOICE基本情報TO</param>
        ''' <returns>INVOICEの控除明細情報のリスト</returns>
        Public Function FindReductionInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList Implements IReductionInfoInvoiceDAO.FindReductionInvoice

            ' 検索SQLの作成
            Dim sql As String = CreateFindReductionSql()

            ' パラメータ設定とSQL実行
            Try
                ' The command is given the connection but no transaction, so it reads whatever
                ' that connection can see outside any transaction the caller may hold.
                Dim command As IDbCommand
                command = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con

                SetFindReductionParameters(command, basic)

                ' SQLの実行
                Dim dataReader As IDataReader
                Dim reduction As ReductionInfo
                Dim list As IList = New ArrayList
                dataReader = command.ExecuteReader()
                Using dataReader
                ' Each row becomes a new ReductionInfo, added in the order the reader returns it.
                ' The query has no ORDER BY, so that order is left to the database. With no
                ' matching rows the result is an empty list, not Nothing.
                While dataReader.Read()
                    ' 設定情報TOに値を設定
                    reduction = AssembleReductionInfo(dataReader)
                    list.Add(reduction)
                End While
                dataReader.Close()
                End Using
                command.Dispose()

                ' The list holds ReductionInfo objects typed as Object, so callers must cast them,
                ' as the insert path does.
                Return list

            Catch ex As OleDb.OleDbException
                ' Nothing is passed instead of basic, so this log entry carries the SQL but not
                ' the invoice key values.
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)

            End Try
        End Function

#Region "SQL生成処理"

        ''' <summary>
        ''' 控除明細を挿入するSQLの生成
        ''' </summary>
        ''' <returns>挿入するSQL</returns>
        Private Function CreateInsertReductionSql() As String

            Dim sql As New StringBuilder

            ' This column order must match the order in which SetInsertReductionParameters adds
            ' its 18 parameters. OleDb binds ? placeholders by position, not by the parameter
            ' names.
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
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 控除明細を削除するSQLの生成
        ''' </summary>
        ''' <returns>削除するSQL</returns>
        Private Function CreateDeleteReductionSql() As String

            Dim sql As New StringBuilder

            ' Deletes by the six-column invoice key. Parameters must be added in the same order as
            ' this WHERE clause.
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
        ''' 控除明細の検索SQLの生成
        ''' </summary>
        ''' <returns>検索SQL</returns>
        Private Function CreateFindReductionSql() As String

            Dim sql As New StringBuilder

            sql.Append("SELECT ")
            ' Reads 11 detail columns. The key columns and DB_RECSYB_COD are not selected, so
            ' AssembleReductionInfo sets neither of them on the objects it builds.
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

#End Region

#Region "SQLパラメータ設定"

        ''' <summary>
        ''' 控除明細挿入用パラメータの設定
        ''' </summary>
        ''' <param name="command">コマンドオブジェクト</param>
        ''' <param name="reduction">控除明細TO</param>
        ''' <param name="basic">INVOICE基本情報TO</param>
        Private Sub SetInsertReductionParameters(ByRef command As IDbCommand, ByVal reduction As ReductionInfo, ByVal basic As BasicInfo)

            ' パラメータの設定
            command.Parameters.Clear()

            ' INVOICE基本情報
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            ' The Clear above matters because InsertOnlyReductionInvoice calls this method on the
            ' same command for every row. Without it, a second row would carry 36 parameters
            ' against 18 placeholders. These first six values fill the key columns in INSERT
            ' order.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))

            ' 控除明細
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", reduction.GetServiceKindCode()))
            ' The 12 deduction values follow, in the same order as the INSERT column list after
            ' the six key columns.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RECSYB_COD", reduction.GetRecordKindCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYHKN_COD", reduction.GetClaimInsuranceNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RED_PER", reduction.GetReductionRate()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_ALLFTN_GAK", reduction.GetUserWeightedTotal()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RED_GAK", reduction.GetAmountReduction()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_REDFTN_GAK", reduction.GetUserWeightedAmountAfterReduces()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_BIK_KNJ", reduction.GetRemarks()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_EATFTN_GAK", reduction.GetFoodCostUserWeightedTotal()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SIPFTN_GAK", reduction.GetSpecificUserWeightedTotal()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_EATRED_GAK", reduction.GetFoodCostAmountReduction()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SIPRED_GAK", reduction.GetSpecificAmountReduction()))

        End Sub


        ''' <summary>
        ''' 控除明細削除用のパラメータ設定
        ''' </summary>
        ''' <param name="command">コマンドオブジェクト</param>
        ''' <param name="basic">INVOICE基本情報TO</param>
        Private Sub SetDeleteReductionParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)

            ' パラメータの設定
            command.Parameters.Clear()

            ' INVOICE基本情報
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            ' Same six key values, in the same order as the delete WHERE clause. The names given
            ' to the parameters are not used for binding.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))

        End Sub

        ''' <summary>
        ''' 控除明細検索用のパラメータ設定
        ''' </summary>
        ''' <param name="command">コマンドオブジェクト</param>
        ''' <param name="basic">INVOICE基本情報TO</param>
        Private Sub SetFindReductionParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)

            ' パラメータの設定
            command.Parameters.Clear()

            ' INVOICE基本情報
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            ' Built the same way as the delete parameters, because the find SQL uses the same
            ' WHERE clause in the same order.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))

        End Sub


#End Region

#Region "データリーダのマッピング"

        ''' <summary>
        ''' データリーダの結果からINVOICE控除明細TOへの設定
        ''' </summary>
        ''' <param name="dataReader">データリーダオブジェクト</param>
        ''' <returns>INVOICE控除明細TO</returns>
        Private Function AssembleReductionInfo(ByVal dataReader As IDataReader) As ReductionInfo

            ' Reads columns by name, so it does not depend on the SELECT's column order. The rate
            ' is converted with ToInt, the amounts with ToLng, and the codes and remarks with
            ' ToStr.
            Dim reduction As New ReductionInfo

            reduction.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            reduction.SetClaimInsuranceNo(DBUtil.ToStr(dataReader("DB_SKYHKN_COD")))
            reduction.SetReductionRate(DBUtil.ToInt(dataReader("DB_RED_PER")))
            reduction.SetUserWeightedTotal(DBUtil.ToLng(dataReader("DB_ALLFTN_GAK")))
            reduction.SetAmountReduction(DBUtil.ToLng(dataReader("DB_RED_GAK")))
            reduction.SetUserWeightedAmountAfterReduces(DBUtil.ToLng(dataReader("DB_REDFTN_GAK")))
            reduction.SetRemarks(DBUtil.ToStr(dataReader("DB_BIK_KNJ")))
            reduction.SetFoodCostUserWeightedTotal(DBUtil.ToLng(dataReader("DB_EATFTN_GAK")))
            reduction.SetSpecificUserWeightedTotal(DBUtil.ToLng(dataReader("DB_SIPFTN_GAK")))
            reduction.SetFoodCostAmountReduction(DBUtil.ToLng(dataReader("DB_EATRED_GAK")))
            reduction.SetSpecificAmountReduction(DBUtil.ToLng(dataReader("DB_SIPRED_GAK")))

            Return reduction

        End Function

#End Region

#End Region

    End Class
End Namespace
