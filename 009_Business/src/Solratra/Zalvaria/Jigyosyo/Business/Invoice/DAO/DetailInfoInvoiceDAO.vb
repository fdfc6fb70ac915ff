' Reads, replaces and writes the detail rows of table T3MEI01 for one invoice, identified by six
' key columns whose values come from a BasicInfo (and partly from a CreationInfo when copying).
' InsertDetailInvoice first deletes every row for the key and then inserts the rows of the given
' list, both on the caller's transaction, so the caller decides whether a failure rolls back the
' delete too. The find methods run on a plain connection and turn each row into a DetailInfo, in
' detail sequence order. Every OleDbException is logged with the SQL and rethrown as a
' DAOException carrying message DAO002. All SQL uses positional ? markers, so the order in which
' parameters are added must match the order of the columns.
Imports System.Collections
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports System.Data.OleDb

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
	''' <summary>
	''' <p>
	''' 明細情報テーブル(T3MEI01)にアクセスするクラス.
	''' </p>
	''' </summary>
	''' 
	Public Class DetailInfoInvoiceDAO
		Implements IDetailInfoInvoiceDAO

		''' 唯一のインスタンス
		Private Shared singleton As DetailInfoInvoiceDAO = New DetailInfoInvoiceDAO()
		''' <summary>
		''' このクラスの唯一のインスタンスを返します.
		''' </summary>
		''' <returns>
		''' このクラスの唯一のインスタンス
		''' </returns>
		Public Shared Function GetInstance() As DetailInfoInvoiceDAO
			' The instance is created once by the shared field initializer and has no instance
			' fields, so every caller shares it.
			Return singleton
		End Function
		''' <summary>
		''' 明細情報テーブルを操作するインスタンスを取得する.
		''' </summary>
		Private Sub New()
		End Sub

		''' <summary>
		''' 明細情報一覧を新規作成する.
		''' </summary>
		'''
		''' <param name="tx">現在のトランザクション</param>
		''' <param name="detail">明細情報一覧</param>
		''' <param name="basic">検索キー情報</param>
		''' 
		Public Sub InsertDetailInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo) Implements IDetailInfoInvoiceDAO.InsertDetailInvoice

			' The delete comes first so that the inserted list replaces the rows for this key
			' instead of adding to them; both steps use the same tx.
			Try
				'明細削除
				DeleteDetailInvoice(tx, basic)
				'明細登録
				InsertOnlyDetailInvoice(tx, detail, basic)
			Catch dae As DAOException
				' A DAOException from either step reaches the caller; other exception types are
				' not caught here.
				Throw dae
			End Try

		End Sub

		''' 
		''' <summary>
		''' 明細情報をDBに新規登録する.
		''' </summary>
		'''
		''' <param name="tx">現在のトランザクション</param>
		''' <param name="detail">明細情報</param>
		''' <param name="basic">検索キー情報</param>
		''' 
		Public Sub InsertOnlyDetailInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo) Implements IDetailInfoInvoiceDAO.InsertOnlyDetailInvoice

			' The SQL text is built once and reused for every row; only the parameters change from
			' row to row.
			Dim sql As String = CreateInsertDetailSql()

			Try
				' Using disposes the command after the loop, including when an insert throws part
				' way through.
				Using command As IDbCommand = tx.Connection.CreateCommand()
				command.CommandText = sql
				command.Transaction = tx

				' Each element must be a DetailInfo or a subclass of it; the CType casts below
				' would throw an InvalidCastException otherwise, and the OleDbException handler
				' does not catch that.
				Dim detailList As IList = detail.GetDetailList()
				Dim i As Integer
				' An empty list inserts nothing, so after InsertDetailInvoice the key is left with
				' no rows at all.
				For i = 0 To detailList.Count - 1
					'0単位の行は登録しない
					If (CType(detailList(i), DetailInfo).GetCareService.GetSearchConfiguration.GetSyoguksn = "2" _
					  Or CType(detailList(i), DetailInfo).GetCareService.GetSearchConfiguration.GetSyoguksn = "3" _
					  Or CType(detailList(i), DetailInfo).GetCareService.GetSearchConfiguration.GetSyoguksn = "4" _
					  Or CType(detailList(i), DetailInfo).GetCareService.GetSearchConfiguration.GetSyoguksn = "5") And (CType(detailList(i), DetailInfo).GetServiceUnitage <= 0) Then
						' A row is skipped only when its Syoguksn code is 2 to 5 and its service
						' unitage is zero or below. For example, code "3" with unitage 0 is
						' skipped, but code "1" with unitage 0 is still inserted.
						Continue For
					End If

					' Besides binding values, this call rewrites the unitage and counts on the
					' detail object itself when the code is 2 to 5, so the caller's list objects
					' are changed as well.
					SetInsertDetailParameters(command, CType(detailList(i), DetailInfo), basic)
					' Each row is a separate execution inside tx, so a failure leaves the earlier
					' rows of the loop inserted until the caller rolls back.
					command.ExecuteNonQuery()
				Next
				End Using
			Catch oodbe As OleDbException
				' The search key is logged together with the SQL, and the original exception is
				' kept as the inner exception.
				LogUtil.WriteLog(oodbe, sql, basic)
				Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oodbe)
			End Try

		End Sub

		''' <summary>
		''' 明細情報を削除する.
		''' </summary>
		'''
		''' <param name="tx">現在のトランザクション</param>
		''' <param name="basic">検索キー情報</param>
		''' 
		Public Sub DeleteDetailInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo) Implements IDetailInfoInvoiceDAO.DeleteDetailInvoice

			' The WHERE clause has no detail sequence condition, so every detail row of the
			' invoice is removed.
			Dim sql As String = CreateDeleteDetailSql()

			Try
				Using command As IDbCommand = tx.Connection.CreateCommand()
				command.CommandText = sql
				command.Transaction = tx
				' The six key values are bound in the same order as the ? markers of the DELETE.
				SetDeleteDetailParameters(command, basic)
				'削除実行
				command.ExecuteNonQuery()
				End Using
			Catch oodbe As OleDbException
				' Same handling as the insert: log with the key, then wrap in a DAOException.
				LogUtil.WriteLog(oodbe, sql, basic)
				Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oodbe)
			End Try

		End Sub

		''' <summary>
		''' 明細情報一覧を請求保険別に検索条件にしたがって検索する.
		''' </summary>
		''' 
		''' <param name="con">現在のコネクション</param>
		''' <param name="basic">検索キー情報</param>
		''' <returns>明細情報リスト</returns>
		''' 
		Public Function FindDetailInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList Implements IDetailInfoInvoiceDAO.FindDetailInvoice

			' The command is not in a Using block here; the Finally below closes the reader and
			' disposes the command.
			Dim sql As String = CreateFindDetailSql()

			Try
				Dim command As IDbCommand = con.CreateCommand()
				command.CommandText = sql
				command.Connection = con
				' All six keys come from basic, in the order of the WHERE clause.
				SetFindDetailParameters(command, basic)
				Dim dataReader As IDataReader
				Dim list As IList = New ArrayList()
				dataReader = command.ExecuteReader()
				Try
					' The rows arrive sorted by DB_MSIJHOJUN_BAN. No matching rows gives an empty
					' list, not Nothing.
					Do While dataReader.Read
						' Each row becomes an InvoiceSevenDetailInfoSOConsult, including the
						' public expense columns and the summary memo.
						Dim detail As DetailInfo = AssembleDetailInfo(dataReader)
						list.Add(detail)
					Loop
				Finally
					dataReader.Close()
					command.Dispose()
				End Try

				Return list
			Catch oodbe As OleDbException
				' No search key is passed to the logger for finds, only the SQL.
				LogUtil.WriteLog(oodbe, sql, Nothing)
				Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oodbe)
			End Try

		End Function

		''' <summary>
		''' 明細情報コピー用の一覧を取得する.
		''' </summary>
		''' 
		''' <param name="con">現在のコネクション</param>
		''' <param name="basic">検索キー情報</param>
		''' <returns>明細情報リスト</returns>
		''' 
		Public Function FindCopyDetailInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo, ByVal info As CreationInfo) As IList Implements IDetailInfoInvoiceDAO.FindCopyDetailInvoice

			' Reuses the same SELECT as FindDetailInvoice; only the parameter binding and the row
			' assembly differ.
			Dim sql As String = CreateFindDetailSql()

			Try
				Dim command As IDbCommand = con.CreateCommand()
				command.CommandText = sql
				command.Connection = con
				' The service month, claim sequence number and style number come from info, and
				' the office, insured and insurance numbers come from basic. The query therefore
				' reads the rows of a different invoice for the same office, insured person and
				' insurance.
				SetFindCopyDetailParameters(command, basic, info)
				Dim dataReader As IDataReader
				Dim list As ArrayList = New ArrayList()
				dataReader = command.ExecuteReader()
				Try
					Do While dataReader.Read
						' The copy builds plain DetailInfo objects without the public expense
						' columns or the summary memo.
						Dim detail As DetailInfo = AssembleCopyDetailInfo(dataReader)
						list.Add(detail)
					Loop
				Finally
					dataReader.Close()
					command.Dispose()
				End Try

				Return list
			Catch oodbe As OleDbException
				LogUtil.WriteLog(oodbe, sql, Nothing)
				Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oodbe)
			End Try

		End Function

		''' <summary>
		''' 明細情報をDBに新規登録するSQL文を生成する.
		''' </summary>
		'''
		''' <returns>明細情報をDBに新規登録するSQL文(パラメータ付き)</returns>
		''' 
		Private Function CreateInsertDetailSql() As String

			'SQL文を構成
			Dim sql As StringBuilder = New StringBuilder()

			' There are 30 columns, with one ? marker in VALUES for each. OleDb binds by position,
			' so SetInsertDetailParameters must add its 30 parameters in exactly this column
			' order.
			sql.Append("INSERT INTO T3MEI01 (")
			sql.Append("    DB_JGS_BAN, ")
			sql.Append("    DB_SVSTKY_YMM, ")
			sql.Append("    DB_SKYYMMJUN_BAN, ")
			sql.Append("    DB_YSK_BAN, ")
			sql.Append("    DB_HHS_BAN, ")
			sql.Append("    DB_PWI_BAN, ")
			sql.Append("    DB_MSIJHOJUN_BAN, ")
			sql.Append("    DB_SVSSYU_COD, ")
			sql.Append("    DB_SVSKMK_COD, ")
			sql.Append("    DB_RECSYB_COD, ")
			sql.Append("    DB_TNI_TNI, ")
			sql.Append("    DB_DAYKAI_SUU, ")
			sql.Append("    DB_KH1DAYKAI_SUU, ")
			sql.Append("    DB_KH2DAYKAI_SUU, ")
			sql.Append("    DB_KH3DAYKAI_SUU, ")
			sql.Append("    DB_SVS_TNI, ")
			sql.Append("    DB_KH1SVS_TNI, ")
			sql.Append("    DB_KH2SVS_TNI, ")
			sql.Append("    DB_KH3SVS_TNI, ")
			sql.Append("    DB_SUM_MEM, ")
			sql.Append("    DB_TKY1SYOXX_MEM, ")
			sql.Append("    DB_TKY2DAYSXX_DAY, ")
			sql.Append("    DB_TKY3WETXX_COD, ")
			sql.Append("    DB_TKY4SATXX_FLG, ")
			sql.Append("    DB_TKY5WBKXX_PER, ")
			sql.Append("    DB_TKY6REMXX_PER,  ")
			sql.Append("    DB_KYF_PER, ")
			sql.Append("    DB_TNI_TNK, ")
			sql.Append("    DB_USRHTN_SUU,  ")
			sql.Append("    DB_SSPWI_BAN )")
			sql.Append("VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

			Return sql.ToString()

		End Function

		''' <summary>
		''' 明細情報を削除するSQL文を生成する.
		''' </summary>
		'''
		''' <returns>明細情報を削除するSQL文(パラメータ付き)</returns>
		''' 
		Private Function CreateDeleteDetailSql() As String

			'SQL文を構成
			Dim sql As StringBuilder = New StringBuilder()

			' Removes all rows matching the six key columns, with no condition on the detail
			' sequence.
			sql.Append("DELETE FROM T3MEI01 ")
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
		''' 検索条件に対する明細情報一覧を取得するSQL文を生成する.
		''' </summary>
		''' 
		''' <returns>該当する明細情報一覧を取得するSQL文(パラメータ付き)</returns>
		''' 
		Private Function CreateFindDetailSql() As String

			Dim sql As StringBuilder = New StringBuilder()

			' The key columns and DB_RECSYB_COD are not selected, so neither assemble method
			' restores the record kind code.
			sql.Append("SELECT ")
			sql.Append("    DB_MSIJHOJUN_BAN, ")
			sql.Append("    DB_SVSSYU_COD, ")
			sql.Append("    DB_SVSKMK_COD, ")
			sql.Append("    DB_TNI_TNI, ")
			sql.Append("    DB_DAYKAI_SUU, ")
			sql.Append("    DB_KH1DAYKAI_SUU, ")
			sql.Append("    DB_KH2DAYKAI_SUU, ")
			sql.Append("    DB_KH3DAYKAI_SUU, ")
			sql.Append("    DB_SVS_TNI, ")
			sql.Append("    DB_KH1SVS_TNI, ")
			sql.Append("    DB_KH2SVS_TNI, ")
			sql.Append("    DB_KH3SVS_TNI, ")
			sql.Append("    DB_SUM_MEM, ")
			sql.Append("    DB_TKY1SYOXX_MEM, ")
			sql.Append("    DB_TKY2DAYSXX_DAY, ")
			sql.Append("    DB_TKY3WETXX_COD, ")
			sql.Append("    DB_TKY4SATXX_FLG, ")
			sql.Append("    DB_TKY5WBKXX_PER, ")
			sql.Append("    DB_TKY6REMXX_PER, ")
			sql.Append("    DB_KYF_PER, ")
			sql.Append("    DB_TNI_TNK, ")
			sql.Append("    DB_USRHTN_SUU, ")
			sql.Append("    DB_SSPWI_BAN ")
			sql.Append("FROM T3MEI01 ")
			sql.Append("WHERE ")
			' These six markers are bound by SetFindDetailParameters and
			' SetFindCopyDetailParameters in this same order.
			sql.Append("    DB_JGS_BAN = ? ")
			sql.Append("    AND DB_SVSTKY_YMM = ? ")
			sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
			sql.Append("    AND DB_YSK_BAN = ? ")
			sql.Append("    AND DB_HHS_BAN = ? ")
			sql.Append("    AND DB_PWI_BAN = ? ")
			' This ordering is what gives both find methods their list order.
			sql.Append("ORDER BY DB_MSIJHOJUN_BAN")

			Return sql.ToString()

		End Function

		''' <summary>
		''' command内のパラメータについて、明細情報をDBに新規登録するためのパラメータを設定する.
		''' </summary>
		''' 
		''' <param name="command">現在のコマンド</param>
		''' <param name="detail">明細情報</param>
		''' <param name="basic">検索キー情報</param>
		''' 
		Private Sub SetInsertDetailParameters(ByRef command As IDbCommand, ByVal detail As DetailInfo, ByVal basic As BasicInfo)

			' The same command is reused for every row, so the parameters of the previous row must
			' be removed first; otherwise they would pile up and shift the positional binding.
			command.Parameters.Clear()

			' For codes 2 to 5 the detail is normalised before binding. The total unitage is set
			' to the service unitage, the service count to 1, and each public expense count to 1
			' if that slot's unitage is positive and to 0 otherwise. Example: service unitage 500
			' with public expense unitages 300, 0, 0 gives unitage 500, count 1 and public expense
			' counts 1, 0, 0.
			If detail.GetCareService.GetSearchConfiguration.GetSyoguksn = "2" _
				Or detail.GetCareService.GetSearchConfiguration.GetSyoguksn = "3" _
				Or detail.GetCareService.GetSearchConfiguration.GetSyoguksn = "4" _
				Or detail.GetCareService.GetSearchConfiguration.GetSyoguksn = "5" Then '消費税適用している契約の場合
				detail.SetUnitage(detail.GetServiceUnitage) '合計単位 ← サービス単位
				detail.SetServiceCount(1) 'サービス回数 ← 1（2回ではない）
				If detail.GetPublicExpenseServiceUnitage(1) > 0 Then '第1併用サービス:消費税なしの場合
					detail.SetPublicExpenseCount(1, 1) '第1併用サービス回数 ← 1（2回ではない）
				Else
					detail.SetPublicExpenseCount(0, 1) '第1併用サービス回数 ← 0
				End If
				If detail.GetPublicExpenseServiceUnitage(2) > 0 Then '第2併用サービス:消費税なしの場合
					detail.SetPublicExpenseCount(1, 2) '第2併用サービス回数 ← 1（2回ではない）
				Else
					detail.SetPublicExpenseCount(0, 2) '第2併用サービス回数 ← 0
				End If
				If detail.GetPublicExpenseServiceUnitage(3) > 0 Then '第3併用サービス:消費税なしの場合
					detail.SetPublicExpenseCount(1, 3) '第3併用サービス回数 ← 1（2回ではない）
				Else
					detail.SetPublicExpenseCount(0, 3) '第3併用サービス回数 ← 0
				End If
			End If

			' The parameter names are for readability only; binding follows the order of the Add
			' calls.
			command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
			command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
			command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
			command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
			command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
			command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
			command.Parameters.Add(New OleDbParameter("DB_MSIJHOJUN_BAN", detail.GetDetailSeq()))
			command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", detail.GetServiceKindCode()))
			command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", detail.GetServiceItemCode()))
			' Record kind code "14" is used when the user address is non-empty and does not end in
			' "000000"; otherwise the detail's own code is used. Example: "123456" gives "14",
			' while "" or "000000" keeps the detail's code.
			If detail.GetUserAddress.EndsWith("000000") = False AndAlso detail.GetUserAddress.Equals(String.Empty) = False Then
				command.Parameters.Add(New OleDbParameter("DB_RECSYB_COD", "14")) 'レコード種別コード
			Else
				command.Parameters.Add(New OleDbParameter("DB_RECSYB_COD", detail.GetRecordKindCode()))
			End If
			command.Parameters.Add(New OleDbParameter("DB_TNI_TNI", detail.GetUnitage()))
			command.Parameters.Add(New OleDbParameter("DB_DAYKAI_SUU", detail.GetServiceCount()))
			command.Parameters.Add(New OleDbParameter("DB_KH1DAYKAI_SUU", detail.GetPublicExpenseCount(1)))
			command.Parameters.Add(New OleDbParameter("DB_KH2DAYKAI_SUU", detail.GetPublicExpenseCount(2)))
			command.Parameters.Add(New OleDbParameter("DB_KH3DAYKAI_SUU", detail.GetPublicExpenseCount(3)))
			command.Parameters.Add(New OleDbParameter("DB_SVS_TNI", detail.GetServiceUnitage()))
			command.Parameters.Add(New OleDbParameter("DB_KH1SVS_TNI", detail.GetPublicExpenseServiceUnitage(1)))
			command.Parameters.Add(New OleDbParameter("DB_KH2SVS_TNI", detail.GetPublicExpenseServiceUnitage(2)))
			command.Parameters.Add(New OleDbParameter("DB_KH3SVS_TNI", detail.GetPublicExpenseServiceUnitage(3)))

			' The check compares the exact simple class name, so a subclass of
			' InvoiceSevenDetailInfoSOConsult takes the Else branch. The cast only changes which
			' GetRecapitulation is called if that type hides, rather than overrides, the base
			' member.
			If detail.GetType().Name.Equals("InvoiceSevenDetailInfoSOConsult") Then
				command.Parameters.Add(New OleDbParameter("DB_SUM_MEM", CType(detail, Benefit.TO.InvoiceSevenDetailInfoSOConsult).GetRecapitulation()))
			Else
				command.Parameters.Add(New OleDbParameter("DB_SUM_MEM", detail.GetRecapitulation))
			End If

			command.Parameters.Add(New OleDbParameter("DB_TKY1SYOXX_MEM", detail.GetRecapitulationTime()))
			command.Parameters.Add(New OleDbParameter("DB_TKY2DAYSXX_DAY", detail.GetRecapitulationDate()))
			command.Parameters.Add(New OleDbParameter("DB_TKY3WETXX_COD", detail.GetRecapitulationWelfareTools()))
			command.Parameters.Add(New OleDbParameter("DB_TKY4SATXX_FLG", detail.GetRecapitulationSatellite()))
			command.Parameters.Add(New OleDbParameter("DB_TKY5WBKXX_PER", detail.GetRecapitulationDiscountRate()))
			command.Parameters.Add(New OleDbParameter("DB_TKY6REMXX_PER", detail.GetRecapitulationMultiFloorRoom()))
			command.Parameters.Add(New OleDbParameter("DB_KYF_PER", detail.GetBenefitRate()))
			command.Parameters.Add(New OleDbParameter("DB_TNI_TNK", detail.GetUnitPrice()))
			command.Parameters.Add(New OleDbParameter("DB_USRHTN_SUU", detail.GetUserCost()))
			command.Parameters.Add(New OleDbParameter("DB_SSPWI_BAN", detail.GetUserAddress()))

		End Sub

		''' <summary>
		''' command内のパラメータについて、明細情報を削除するためのパラメータを設定する.
		''' </summary>
		'''
		''' <param name="command">現在のコマンド</param>
		''' <param name="basic">検索キー情報</param>
		''' 
		Private Sub SetDeleteDetailParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)

			' The command is cleared first so that only the six key values remain, in WHERE clause
			' order.
			command.Parameters.Clear()
			command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
			command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
			command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
			command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
			command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
			command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))

		End Sub

		''' <summary>
		''' command内のパラメータについて、検索条件に対する明細情報を検索するためのパラメータを設定する.
		''' </summary>
		''' 
		''' <param name="command">現在のコマンド</param>
		''' <param name="basic">検索キー情報</param>
		''' 
		Private Sub SetFindDetailParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)

			' Same six keys and order as the delete, all taken from basic.
			command.Parameters.Clear()
			command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
			command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
			command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
			command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
			command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
			command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))

		End Sub
		''' 
		''' <summary>
		''' command内のパラメータについて、検索条件に対する明細情報を検索するためのパラメータを設定する.
		''' </summary>
		''' 
		''' <param name="command">現在のコマンド</param>
		''' <param name="basic">検索キー情報</param>
		Private Sub SetFindCopyDetailParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo, ByVal info As CreationInfo)

			' The mix of sources here is what lets a copy read another invoice's rows.
			command.Parameters.Clear()
			command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
			' Taken from info rather than basic, like the next two values.
			command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", info.GetServiceYmm()))
			command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", info.GetClaimYmmSeqNo()))
			command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", info.GetStyleNo()))
			command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
			command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))

		End Sub

		''' <summary>
		''' データリーダ内の明細情報を、明細情報インスタンスに組み込みます.
		''' </summary>
		''' 
		''' <param name="dataReader">データリーダ</param>
		''' <returns>明細情報インスタンス</returns>
		''' 
		Private Function AssembleDetailInfo(ByVal dataReader As IDataReader) As DetailInfo


			' The subclass is created so that SetRecapitulation can be called through it at the
			' end of this method.
			Dim detail As DetailInfo = New Benefit.TO.InvoiceSevenDetailInfoSOConsult()
			detail.SetDetailSeq(DBUtil.ToInt(dataReader("DB_MSIJHOJUN_BAN")))
			detail.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
			detail.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
			detail.SetUnitage(DBUtil.ToInt(dataReader("DB_TNI_TNI")))
			' Counts are converted with ToShort and unitages and amounts with ToInt, matching the
			' setters.
			detail.SetServiceCount(DBUtil.ToShort(dataReader("DB_DAYKAI_SUU")))
			detail.SetPublicExpenseCount(DBUtil.ToShort(dataReader("DB_KH1DAYKAI_SUU")), 1)
			detail.SetPublicExpenseCount(DBUtil.ToShort(dataReader("DB_KH2DAYKAI_SUU")), 2)
			detail.SetPublicExpenseCount(DBUtil.ToShort(dataReader("DB_KH3DAYKAI_SUU")), 3)
			detail.SetServiceUnitage(DBUtil.ToInt(dataReader("DB_SVS_TNI")))
			detail.SetPublicExpenseServiceUnitage(DBUtil.ToInt(dataReader("DB_KH1SVS_TNI")), 1)
			detail.SetPublicExpenseServiceUnitage(DBUtil.ToInt(dataReader("DB_KH2SVS_TNI")), 2)
			detail.SetPublicExpenseServiceUnitage(DBUtil.ToInt(dataReader("DB_KH3SVS_TNI")), 3)
			detail.SetRecapitulationTime(DBUtil.ToStr(dataReader("DB_TKY1SYOXX_MEM")))
			detail.SetRecapitulationDate(DBUtil.ToStr(dataReader("DB_TKY2DAYSXX_DAY")))
			detail.SetRecapitulationWelfareTools(DBUtil.ToStr(dataReader("DB_TKY3WETXX_COD")))
			detail.SetRecapitulationSatellite(DBUtil.ToStr(dataReader("DB_TKY4SATXX_FLG")))
			detail.SetRecapitulationDiscountRate(DBUtil.ToStr(dataReader("DB_TKY5WBKXX_PER")))
			detail.SetrecapitulationMultiFloorRoom(DBUtil.ToStr(dataReader("DB_TKY6REMXX_PER")))
			detail.SetBenefitRate(DBUtil.ToInt(dataReader("DB_KYF_PER")))
			detail.SetUnitPrice(DBUtil.ToInt(dataReader("DB_TNI_TNK")))
			detail.SetUserCost(DBUtil.ToInt(dataReader("DB_USRHTN_SUU")))
			Dim fileName As String = DBUtil.ToStr(dataReader("DB_SSPWI_BAN"))
			If fileName.Equals("") Then
				detail.SetUserAddress("000000")
			Else
				detail.SetUserAddress(fileName)
			End If
			' The summary memo is read only in this method; the copy assembly never reads
			' DB_SUM_MEM.
			CType(detail, Benefit.TO.InvoiceSevenDetailInfoSOConsult).SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM_MEM")))

			Return detail

		End Function
		''' <summary>
		''' データリーダ内の明細情報を、明細情報インスタンスに組み込みます.
		''' </summary>
		''' 
		''' <param name="dataReader">データリーダ</param>
		''' <returns>明細情報インスタンス</returns>
		Private Function AssembleCopyDetailInfo(ByVal dataReader As IDataReader) As DetailInfo

			' Only the base fields are filled. The public expense counts and unitages and the
			' summary memo stay at whatever a new DetailInfo holds.
			Dim detail As DetailInfo = New DetailInfo()
			detail.SetDetailSeq(DBUtil.ToInt(dataReader("DB_MSIJHOJUN_BAN")))
			detail.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
			detail.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
			detail.SetUnitage(DBUtil.ToInt(dataReader("DB_TNI_TNI")))
			detail.SetServiceCount(DBUtil.ToShort(dataReader("DB_DAYKAI_SUU")))
			detail.SetServiceUnitage(DBUtil.ToInt(dataReader("DB_SVS_TNI")))
			detail.SetRecapitulationTime(DBUtil.ToStr(dataReader("DB_TKY1SYOXX_MEM")))
			detail.SetRecapitulationDate(DBUtil.ToStr(dataReader("DB_TKY2DAYSXX_DAY")))
			detail.SetRecapitulationWelfareTools(DBUtil.ToStr(dataReader("DB_TKY3WETXX_COD")))
			detail.SetRecapitulationSatellite(DBUtil.ToStr(dataReader("DB_TKY4SATXX_FLG")))
			detail.SetRecapitulationDiscountRate(DBUtil.ToStr(dataReader("DB_TKY5WBKXX_PER")))
			detail.SetrecapitulationMultiFloorRoom(DBUtil.ToStr(dataReader("DB_TKY6REMXX_PER")))
			detail.SetBenefitRate(DBUtil.ToInt(dataReader("DB_KYF_PER")))
			detail.SetUnitPrice(DBUtil.ToInt(dataReader("DB_TNI_TNK")))
			detail.SetUserCost(DBUtil.ToInt(dataReader("DB_USRHTN_SUU")))
			Dim fileName As String = DBUtil.ToStr(dataReader("DB_SSPWI_BAN"))
			' Same rule as the non-copy assembly: an empty user address is stored as "000000".
			If fileName.Equals("") Then
				detail.SetUserAddress("000000")
			Else
				detail.SetUserAddress(fileName)
			End If
			Return detail

		End Function

	End Class
End Namespace
