' Reads and writes office ledger rows through OLE DB: the office table T2JGY01, its per-office
' service rows in T2JGY02 and care manager rows in T2JGY03, plus style lookups that join T0CTR01
' with T0SKB01 and an end-month lookup in T0SET02. Each data method takes a connection or
' transaction from the caller and never commits, rolls back or closes it, so several calls can
' share one unit of work. A method gets its SQL from a private Create...Sql builder and binds
' values through a matching Set...Parameters helper in placeholder order. It then runs the command
' and turns rows into objects through the Assemble... helpers. Writes to an office carry through
' to its child rows: insert adds them, update deletes and re-adds them, and delete removes them.
' An OleDbException is logged and wrapped in a DAOException carrying the EKD002 message, except on
' service inserts, where an error whose SQLState equals DAO_ERROR_OVERLAP becomes DAOException
' WKW081.
Imports System.Text
Imports System.Data.OleDb
Imports Business.Ledger.MOffice.TO
Imports Business.Master.TO
Imports Business.Ledger.TO
Imports Util
Imports Util.Resource
Imports Util.Logger
Imports DAO

Namespace Business.Ledger.MOffice.DAO
''' <summary>
''' 事業所台帳のデータにアクセスするクラス
''' </summary>
''' <remarks></remarks>
Public Class OfficeLedgerDAO
	Implements IOfficeLedgerDAO

	''' <summary>
	''' InsertOfficeServices compares this value with the SQLState of each error in a failed insert.
	''' A match turns the failure into DAOException WKW081 instead of the generic EKD002 message.
	''' </summary>
	Private Const DAO_ERROR_OVERLAP As String = "3022"

	'==============================================================================
	' シングルトンパターン
	'==============================================================================
	Private Shared singleton As New OfficeLedgerDAO()

	''' <summary>
	''' シングルトンインスタンスを返します
	''' </summary>
	''' <returns>シングルトンインスタンス</returns>
	''' <remarks></remarks>
	Public Shared Function GetInstance() As OfficeLedgerDAO

		' The instance is created when the type is initialized and the constructor is private, so
		' every caller shares this one object. Sharing works because the class holds no per-call
		' state, only this field and the constant above.
		Return singleton

	End Function

	''' <summary>
	''' コンストラクタ
	''' </summary>
	''' <remarks></remarks>
	Private Sub New()
		' 空実装
	End Sub

	''' <summary>
	''' 事業所を更新（追加）します
	''' </summary>
	''' <param name="tx">トランザクション</param>
	''' <param name="offices">更新(新規)する事業所リスト</param>
	''' <remarks></remarks>
	Public Sub InsertOffices(ByRef tx As System.Data.IDbTransaction, ByVal offices As IList) Implements IOfficeLedgerDAO.InsertOffices

		' 全件削除後、現在のリストを元に再登録する
		DeleteAllOffices(tx)
		' After these three deletes all three tables are empty within the caller's transaction.
		' Each insert below therefore starts from nothing, and an office missing from the list
		' leaves no rows behind in any of the tables.
		DeleteAllOfficeServices(tx)
		DeleteAllCareManagers(tx)

		' Each item must be an Office or the loop raises an InvalidCastException, which no handler
		' here catches. Every row is written with a DBNull DB_MENU_HYJ, so a full reload clears
		' menu display values set earlier through UpdateOfficeMenuHyouji. An empty list leaves all
		' three tables empty.
		For Each office As Office In offices
			InsertOffice(tx, office)
		Next

	End Sub

	''' <summary>
	''' 事業所を追加します
	''' </summary>
	''' <param name="tx">トランザクション</param>
	''' <param name="office">更新(新規)する事業所</param>
	''' <remarks></remarks>
	Public Sub InsertOffice(ByRef tx As System.Data.IDbTransaction, ByVal office As Office) Implements IOfficeLedgerDAO.InsertOffice

		'SQL取得
		Dim sql As String = CreateInsertOfficeSql()

		' The office row is written first, then its services and care managers on the same
		' transaction. The child rows use the value of office.GetOfficeNo() as their key, the same
		' value that is bound as DB_JGS_BAN for the office row.
		Try
			' The command is bound to tx because an OLE DB command on a connection with a pending
			' local transaction must carry that transaction, or execution fails.
			Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
			command.CommandText = sql
			command.Transaction = tx

			'パラメータ設定
			SetInsertOfficeParameters(command, office)

			'更新
			command.ExecuteNonQuery()

			command.Dispose()

			'事業所所属サービス
			InsertOfficeServices(tx, office.GetOfficeNo(), office.GetOfficeServices())

			'担当ＣＭ
			InsertCareManagers(tx, office.GetOfficeNo(), office.GetCareManagers())

		Catch oleEx As OleDbException
			' The child inserts wrap their own database errors in DAOException, which is not an
			' OleDbException. That exception passes through this handler unchanged, so the WKW081
			' case reaches the caller. Only errors from the office INSERT itself are logged here
			' with the office SQL.
			LogUtil.WriteLog(oleEx, sql, office)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Sub

	''' <summary>
	''' 事業所を更新します
	''' </summary>
	''' <param name="tx">トランザクション</param>
	''' <param name="office">更新する事業所</param>
	''' <remarks></remarks>
	Public Sub UpdateOffice(ByRef tx As System.Data.IDbTransaction, ByVal office As Office) Implements IOfficeLedgerDAO.UpdateOffice

		'SQL取得
		Dim sql As String = CreateUpdateOfficeSql()

		' Only the ten descriptive office columns are set, keyed by office number. DB_MENU_HYJ is
		' not in the statement, so the menu display value survives an update.
		Try
			Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
			command.CommandText = sql
			command.Transaction = tx

			'パラメータ設定
			SetUpdateOfficeParameters(command, office)

			'更新
			command.ExecuteNonQuery()

			command.Dispose()

			'事業所所属サービス・担当ＣＭ
			'一度削除して登録しなおし
			DeleteOfficeServices(tx, office.GetOfficeNo())
			' Child rows are replaced as a whole rather than compared: both child tables lose
			' every row for this office number, then receive the lists the office object carries.
			' An item dropped from either list therefore disappears, and an empty list leaves the
			' office with none. The affected-row count of the UPDATE is not checked, so this
			' rewrite still runs when no office row matched the number.
			DeleteCareManagers(tx, office.GetOfficeNo())
			'insert
			InsertOfficeServices(tx, office.GetOfficeNo(), office.GetOfficeServices())
			InsertCareManagers(tx, office.GetOfficeNo(), office.GetCareManagers())

		Catch oleEx As OleDbException
			' Failures in the delete and insert steps above arrive already wrapped as DAOException
			' and skip this handler. Only the office UPDATE's own OleDbException is logged and
			' wrapped here.
			LogUtil.WriteLog(oleEx, sql, office)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Sub

	''' <summary>
	''' 事業所を削除します
	''' </summary>
	''' <param name="tx">トランザクション</param>
	''' <param name="office">削除する事業所</param>
	''' <remarks></remarks>
	Public Sub DeleteOffice(ByRef tx As System.Data.IDbTransaction, ByVal office As Office) Implements IOfficeLedgerDAO.DeleteOffice

		'SQL取得
		Dim sql As String = CreateDeleteOfficeSql()

		' Only the office number is taken from the office. The office row is removed before its
		' child rows, and all three statements share tx, so the caller's commit or rollback
		' decides whether all three take effect.
		Try
			Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
			command.CommandText = sql
			command.Transaction = tx

			'パラメータ設定
			SetDeleteOfficeParameters(command, office)

			'削除
			command.ExecuteNonQuery()

			command.Dispose()

			'所属サービス削除
			DeleteOfficeServices(tx, office.GetOfficeNo())

			'担当ＣＭ削除
			DeleteCareManagers(tx, office.GetOfficeNo())

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql, office)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Sub

	''' <summary>
	''' 事業所のリストを返します
	''' </summary>
	''' <returns>事業所のリスト</returns>
	''' <remarks></remarks>
	Public Function FindAllOffices(ByRef con As System.Data.IDbConnection) As IList Implements IOfficeLedgerDAO.FindAllOffices

		'SQL取得
		Dim sql As String = CreateFindAllOfficesSql()

		' No transaction is set on the command, so this must run on a connection with no pending
		' local transaction. Each row becomes an Office holding only the T2JGY01 columns. A caller
		' that needs services or care managers calls FindOfficeServices and FindCareManagers for
		' each office number.
		Try
			Dim command As System.Data.IDbCommand = con.CreateCommand()
			command.CommandText = sql
			command.Connection = con

			' Rows come back ordered by DB_JGS_BAN, so the list is in office-number order. An
			' empty table gives an empty list rather than Nothing.
			Dim offices As IList = New ArrayList()
			Dim dataReader As IDataReader = command.ExecuteReader()
			While dataReader.Read()
				Dim office As Office = AssembleOffice(dataReader)
				offices.Add(office)
			End While
			dataReader.Close()

			command.Dispose()

			Return offices

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Function

	''' <summary>
	''' 事業所所属サービスのリストを返します
	''' </summary>
	''' <param name="officeNo">事業所番号</param>
	''' <returns>所属サービスのリスト</returns>
	''' <remarks></remarks>
	Public Function FindOfficeServices(ByRef con As System.Data.IDbConnection, ByVal officeNo As String) As IList Implements IOfficeLedgerDAO.FindOfficeServices
		'SQL取得
		Dim sql As String = CreateFindOfficeServicesSql()

		' The query has a single positional placeholder, filled with the office number. OLE DB
		' binds by order, so the name given to OleDbParameter is only a label.
		Try
			Dim command As System.Data.IDbCommand = con.CreateCommand()
			command.CommandText = sql
			command.Connection = con
			'パラメータ設定
			command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))

			' Rows are grouped by service kind code, and within each group the latest start month
			' comes first. A later-starting period of a kind therefore precedes an earlier one of
			' the same kind.
			Dim services As IList = New ArrayList()
			Dim dataReader As IDataReader = command.ExecuteReader()
			While dataReader.Read()
				Dim service As OfficeService = AssembleOfficeService(dataReader)
				services.Add(service)
			End While
			dataReader.Close()

			command.Dispose()

			Return services

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql, officeNo)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Function

	''' <summary>
	''' 事業所担当ＣＭのリストを返します
	''' </summary>
	''' <param name="officeNo">事業所番号</param>
	''' <returns>担当ＣＭのリスト</returns>
	''' <remarks></remarks>
	Public Function FindCareManagers(ByRef con As System.Data.IDbConnection, ByVal officeNo As String) As IList Implements IOfficeLedgerDAO.FindCareManagers
		'SQL取得
		Dim sql As String = CreateFindCareManagersSql()

		' Same pattern as FindOfficeServices. Rows are ordered by DB_CAREMANE_BAN, and an office
		' with no care managers gives an empty list.
		Try
			Dim command As System.Data.IDbCommand = con.CreateCommand()
			command.CommandText = sql
			command.Connection = con
			'パラメータ設定
			command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))

			Dim careManagers As IList = New ArrayList()
			Dim dataReader As IDataReader = command.ExecuteReader()
			While dataReader.Read()
				'ＣＭの取得
				Dim careManager As CareManager = AssembleCareManager(dataReader)
				careManagers.Add(careManager)
			End While
			dataReader.Close()

			command.Dispose()

			Return careManagers

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql, officeNo)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Function

	''' <summary>
	''' 主キーで事業所を返します
	''' </summary>
	''' <param name="officeNo">事業所番号</param>
	''' <returns>事業所</returns>
	''' <remarks></remarks>
	Public Function FindByPrimaryKey(ByRef con As System.Data.IDbConnection, ByVal officeNo As String) As Office Implements IOfficeLedgerDAO.FindByPrimaryKey

		'SQL取得
		Dim sql As String = CreateFindByPrimaryKeySql()

		' Only T2JGY01 columns are loaded, as in FindAllOffices. A missing office is reported by
		' EntityNotFoundException rather than by a Nothing result.
		Try
			Dim command As System.Data.IDbCommand = con.CreateCommand()
			command.CommandText = sql
			command.Connection = con
			'パラメータ設定
			command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))

			' SingleResult limits the reader to the first result set, not to one row. Only the
			' first row read is assembled, so any later row with the same number would be ignored.
			Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
			If dataReader.Read() Then
				'事業所情報の取得
				Dim office As Office = AssembleOffice(dataReader)

				dataReader.Close()
				command.Dispose()

				Return office
			End If
			dataReader.Close()

			command.Dispose()

			' Reaching this line means the query returned no row. The exception is raised inside
			' the Try, so the first Catch below logs it before rethrowing it.
			Throw New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD008").GetMessage())

		Catch oleEx As EntityNotFoundException
			' The office number is logged instead of the SQL because the query itself succeeded.
			LogUtil.WriteLog(oleEx, "事業所番号:" & officeNo)
			Throw oleEx
		Catch oleEx As OleDbException
			' Only database errors are wrapped as EKD002. A missing office keeps its own
			' EntityNotFoundException type through the handler above, so callers can tell the two
			' cases apart.
			LogUtil.WriteLog(oleEx, sql, officeNo)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Function

	''' <summary>
	''' 自社事業所のリストを返します
	''' </summary>
	''' <returns>事業所のリスト</returns>
	''' <remarks></remarks>
	Public Function FindOwnOffices(ByRef con As System.Data.IDbConnection) As IList Implements IOfficeLedgerDAO.FindOwnOffices

		'SQL取得
		Dim sql As String = CreateFindOwnOfficesSql()

		' Same row handling as FindAllOffices, narrowed by the WHERE clause in
		' CreateFindOwnOfficesSql. An office whose DB_MYJGS_FLG holds any other value, including
		' NULL, is left out.
		Try
			Dim command As System.Data.IDbCommand = con.CreateCommand()
			command.CommandText = sql
			command.Connection = con

			Dim offices As IList = New ArrayList()
			Dim dataReader As IDataReader = command.ExecuteReader()
			While dataReader.Read()
				Dim office As Office = AssembleOffice(dataReader)
				offices.Add(office)
			End While
			dataReader.Close()

			command.Dispose()

			Return offices

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Function

	''' <summary>
	''' 事業所の数を返します
	''' </summary>
	''' <returns>事業所の数</returns>
	''' <remarks></remarks>
	Public Function GetOfficeCount(ByRef con As System.Data.IDbConnection) As Integer Implements IOfficeLedgerDAO.GetOfficeCount

		'SQL取得
		Dim sql As String = CreateGetOfficeCountSql()

		Try
			Dim command As System.Data.IDbCommand = con.CreateCommand()
			command.CommandText = sql
			command.Connection = con

			' COUNT(*) returns one row even on an empty table. recordCount therefore stays 0 only
			' if no row comes back, and an empty table yields 0 from COUNT itself.
			Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
			Dim recordCount As Integer = 0
			If dataReader.Read() Then
				' The reader value is converted implicitly to Integer. A count too large for
				' Integer would raise an OverflowException, which this handler does not catch.
				recordCount = dataReader("CNT")
			End If
			dataReader.Close()

			command.Dispose()

			Return recordCount

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Function

	''' <summary>
	''' 商品改善の事業所の数を返します
	''' </summary>
	''' <returns>商品改善の事業所数</returns>
	''' <remarks></remarks>
	Public Function GetOfficeServiceSyoguksnCount(ByRef con As System.Data.IDbConnection) As Integer Implements IOfficeLedgerDAO.GetOfficeServiceSyoguksnCount

		'SQL取得
		Dim sql As String = CreateOfficeServiceSyoguksnCountSql()

		Try
			Dim command As System.Data.IDbCommand = con.CreateCommand()
			command.CommandText = sql
			command.Connection = con

			' This counts T2JGY02 service rows, not distinct offices. An office with two matching
			' service rows adds 2 to the result, and one with a matching and a non-matching row
			' adds 1.
			Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
			Dim recordCount As Integer = 0
			If dataReader.Read() Then
				recordCount = dataReader("CNT")
			End If
			dataReader.Close()

			command.Dispose()

			Return recordCount

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Function

	''' <summary>
	''' サービス様式取得
	''' </summary>
	''' <param name="con">コネクション</param>
	''' <param name="officeService">所属サービス</param>
	''' <returns>サービス様式リスト</returns>
	''' <remarks></remarks>
	Public Function GetOfficeServicestyle(ByRef con As System.Data.IDbConnection, ByVal officeService As OfficeService) As IList Implements IOfficeLedgerDAO.GetOfficeServicestyle

		'SQL取得
		Dim sql As String = CreateOfficeServicestyleSql()
		' An unmatched service gives an empty list rather than Nothing.
		Dim estList As IList = New ArrayList()
		Try
			Dim command As System.Data.IDbCommand = con.CreateCommand()
			command.CommandText = sql
			command.Connection = con

			' Six positional values are bound in the order their placeholders appear in
			' CreateOfficeServicestyleSql: two for the subquery's kind filters, two for its
			' period, then two for the SKB01 period.
			SetOfficeServicestyleParameters(command, officeService)
			Dim dataReader As IDataReader = command.ExecuteReader()
			While dataReader.Read()
				Dim estdto As New OfficeServiceStyle()
				' Only the two aliased columns that the query selects are read, one for the style
				' number and one for its first name.
				estdto.SetYoushikiNo(DBUtil.ToStr((dataReader("DB_YSK_BAN"))))
				estdto.SetYoushikiName1(DBUtil.ToStr(dataReader("DB_YSKNAM1XX_KNJ")))
				estList.Add(estdto)
			End While
			dataReader.Close()

			command.Dispose()

			Return estList

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Function

	''' <summary>
	''' 事業所のメニュー表示を更新します
	''' </summary>
	''' <param name="tx">トランザクション</param>
	''' <param name="office">更新する事業所</param>
	''' <remarks></remarks>
	Public Sub UpdateOfficeMenuHyouji(ByRef tx As System.Data.IDbTransaction, ByVal office As Office) Implements IOfficeLedgerDAO.UpdateOfficeMenuHyouji

		'SQL取得
		Dim sql As String = CreateUpdateOfficeMenuHyoujiSql()

		' Only DB_MENU_HYJ changes, for one office number. The new value comes from
		' GetMenuShowType, and AssembleOffice reads it back when offices are loaded.
		Try
			Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
			command.CommandText = sql
			command.Transaction = tx

			'パラメータ設定
			SetUpdateOfficeMenuHyoujiParameters(command, office)

			'更新
			command.ExecuteNonQuery()

			command.Dispose()

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql, office)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Sub

	''' <summary>
	''' 全事業所のメニュー表示を更新します
	''' </summary>
	''' <param name="tx">トランザクション</param>
	''' <remarks></remarks>
	Public Sub UpdateAllOfficeMenuHyouji(ByRef tx As System.Data.IDbTransaction) Implements IOfficeLedgerDAO.UpdateAllOfficeMenuHyouji

		'SQL取得
		Dim sql As String = CreateUpdateAllOfficeMenuHyoujiSql()

		' The statement has no WHERE clause, so every office row receives the value bound in
		' SetUpdateAllOfficeMenuHyoujiParameters. With three offices in the table, all three are
		' updated by the one ExecuteNonQuery.
		Try
			Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
			command.CommandText = sql
			command.Transaction = tx

			'パラメータ設定
			SetUpdateAllOfficeMenuHyoujiParameters(command)

			'更新
			command.ExecuteNonQuery()

			command.Dispose()

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, CObj(sql))
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Sub

	''' <summary>
	''' 事業所を全件削除します
	''' </summary>
	''' <remarks></remarks>
	Private Sub DeleteAllOffices(ByRef tx As System.Data.IDbTransaction)

		'SQL取得
		Dim sql As String = CreateDeleteAllOfficesSql()

		' Private; only InsertOffices calls it, and it follows this call with the two child-table
		' deletes below.
		Try
			Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
			command.CommandText = sql
			command.Transaction = tx

			'削除
			command.ExecuteNonQuery()

			command.Dispose()

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Sub

	''' <summary>
	''' 所属サービスを全件削除します
	''' </summary>
	''' <remarks></remarks>
	Private Sub DeleteAllOfficeServices(ByRef tx As System.Data.IDbTransaction)

		'SQL取得
		Dim sql As String = CreateDeleteAllOfficeServicesSql()

		' Empties T2JGY02 for every office. Only InsertOffices calls it, before reinserting the
		' services each office carries.
		Try
			Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
			command.CommandText = sql
			command.Transaction = tx

			'削除
			command.ExecuteNonQuery()

			command.Dispose()

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Sub

	''' <summary>
	''' 担当ＣＭを全件削除します
	''' </summary>
	''' <remarks></remarks>
	Private Sub DeleteAllCareManagers(ByRef tx As System.Data.IDbTransaction)

		'SQL取得
		Dim sql As String = CreateDeleteAllCareManagersSql()

		' Empties T2JGY03 for every office. Only InsertOffices calls it, as the last of its three
		' deletes.
		Try
			Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
			command.CommandText = sql
			command.Transaction = tx

			'削除
			command.ExecuteNonQuery()

			command.Dispose()

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Sub

	''' <summary>
	''' 事業所の所属サービスを登録します
	''' </summary>
	''' <param name="officeNo">事業所番号</param>
	''' <param name="officeServices">登録するする所属サービスのリスト</param>
	''' <returns>登録件数</returns>
	''' <remarks></remarks>
	Private Function InsertOfficeServices(ByRef tx As System.Data.IDbTransaction, ByVal officeNo As String, ByVal officeServices As IList) As Integer

		' Declared before the Try so the Catch can log the row being written when the error
		' occurred. It is still Nothing if the failure happened before the first row was taken.
		Dim service As OfficeService = Nothing

		'SQL取得
		Dim sql As String = CreateInsertOfficeServicesSql()

		Try

			' One command is reused for every row. SetInsertOfficeServiceParameters clears the
			' previous row's values before binding, so each execution carries only the current
			' row's 22 values.
			Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
			command.CommandText = sql
			command.Transaction = tx

			Dim inertCount As Integer = 0

			For i As Integer = 0 To officeServices.Count - 1
				service = DirectCast(officeServices.Item(i), Business.Ledger.MOffice.TO.OfficeService)

				'パラメータ設定
				SetInsertOfficeServiceParameters(command, officeNo, service)

				'登録
				command.ExecuteNonQuery()
				' Counts executed inserts. An empty list returns 0 without running any statement.
				' InsertOffice and UpdateOffice discard this count.
				inertCount += 1
			Next

			command.Dispose()

			Return inertCount

			'同時刻のデータがすでに存在する場合
		Catch oleEx As OleDbException
			'期間重複はエラーメッセージを変える
			For index As Integer = 0 To oleEx.Errors.Count - 1
				' Every error in the collection is checked, so the overlap mapping applies even
				' when the matching error is not the first one. This path rethrows without a log
				' entry and passes the key WKW081 itself as the message text.
				If oleEx.Errors(index).SQLState = DAO_ERROR_OVERLAP Then
					Throw New DAOException("WKW081", oleEx)
				End If
			Next

			'上記以外はDB統一エラーメッセージとする
			LogUtil.WriteLog(oleEx, sql, service)
			' service identifies which entry of the list the database rejected, so the log names
			' the failing row and not just the SQL.
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Function

	''' <summary>
	''' 事業所の担当ＣＭを登録します
	''' </summary>
	''' <param name="officeNo">事業所番号</param>
	''' <param name="careManagers">登録するする担当ＣＭのリスト</param>
	''' <returns>登録件数</returns>
	''' <remarks></remarks>
	Private Function InsertCareManagers(ByRef tx As System.Data.IDbTransaction, ByVal officeNo As String, ByVal careManagers As IList) As Integer

		' Kept outside the Try for the same reason as in InsertOfficeServices: the Catch logs the
		' care manager being written when the error occurred.
		Dim careManager As CareManager = Nothing

		'SQL取得
		Dim sql As String = CreateInsertCareManagersSql()

		Try
			' Same reuse pattern as InsertOfficeServices: one command, with
			' SetInsertCareManagerParameters clearing the values before each row.
			Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
			command.CommandText = sql
			command.Transaction = tx

			Dim inertCount As Integer = 0

			For i As Integer = 0 To careManagers.Count - 1
				careManager = DirectCast(careManagers.Item(i), Business.Ledger.MOffice.TO.CareManager)

				'パラメータ設定
				SetInsertCareManagerParameters(command, officeNo, careManager)

				'登録
				command.ExecuteNonQuery()
				inertCount += 1
			Next

			command.Dispose()

			Return inertCount

		Catch oleEx As OleDbException
			' No SQLState is inspected here, so every database error from a care manager insert
			' becomes EKD002.
			LogUtil.WriteLog(oleEx, sql, careManager)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Function

	''' <summary>
	''' 所属サービスを削除します
	''' </summary>
	''' <param name="tx">トランザクション</param>
	''' <param name="officeNo">削除するサービスの事業所</param>
	''' <returns>削除件数</returns>
	''' <remarks></remarks>
	Private Function DeleteOfficeServices(ByRef tx As System.Data.IDbTransaction, ByVal officeNo As String) As Integer

		'SQL取得
		Dim sql As String = CreateDeleteOfficeServicesSql()

		' Returns the row count that ExecuteNonQuery reports. An office with no service rows gives
		' 0, which is not an error. UpdateOffice and DeleteOffice ignore the count.
		Try
			Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
			command.CommandText = sql
			command.Transaction = tx

			'パラメータ設定
			SetDeleteOfficeServicesParameters(command, officeNo)

			'削除
			Dim deleteCount As Integer = command.ExecuteNonQuery()

			command.Dispose()

			Return deleteCount

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql, officeNo)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Function

	''' <summary>
	''' 担当ＣＭを削除します
	''' </summary>
	''' <param name="tx">トランザクション</param>
	''' <param name="officeNo">削除する担当ＣＭの事業所</param>
	''' <returns>削除件数</returns>
	''' <remarks></remarks>
	Private Function DeleteCareManagers(ByRef tx As System.Data.IDbTransaction, ByVal officeNo As String) As Integer

		'SQL取得
		Dim sql As String = CreateDeleteCareManagersSql()

		' Same as DeleteOfficeServices, but for T2JGY03. An office with no care managers gives 0.
		Try
			Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
			command.CommandText = sql
			command.Transaction = tx

			'パラメータ設定
			SetDeleteCareManagersParameters(command, officeNo)

			'削除
			Dim deleteCount As Integer = command.ExecuteNonQuery()

			command.Dispose()

			Return deleteCount

		Catch oleEx As OleDbException
			LogUtil.WriteLog(oleEx, sql, officeNo)
			Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), oleEx)
		End Try

	End Function

	''' <summary>
	''' 事業所を追加するSQLを返します
	''' </summary>
	''' <returns>事業所を追加するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateInsertOfficeSql() As String

		' Twelve columns. SetInsertOfficeParameters must add twelve values in this same order,
		' because OLE DB fills "?" placeholders by position.
		Dim sql As New StringBuilder()
		sql.Append("INSERT INTO T2JGY01 (")
		sql.Append("    DB_JGS_BAN, ")
		sql.Append("    DB_JGSNAM_KNJ, ")
		sql.Append("    DB_HJNSYU_COD, ")
		sql.Append("    DB_SITKJNJGS_KBN, ")
		sql.Append("    DB_SICHOSONX_COD, ")
		sql.Append("    DB_TEL_BAN, ")
		sql.Append("    DB_FAX_BAN, ")
		sql.Append("    DB_PCN_COD, ")
		sql.Append("    DB_ADD1XX_KNJ, ")
		sql.Append("    DB_ADD2XX_KNJ, ")
		sql.Append("    DB_MYJGS_FLG, ")
		sql.Append("    DB_MENU_HYJ) ")
		sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
		Return sql.ToString()

	End Function

	''' <summary>
	''' 事業所所属サービスを追加するSQLを返します
	''' </summary>
	''' <returns>事業所所属サービスを追加するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateInsertOfficeServicesSql() As String

		' The column order here sets the binding order in SetInsertOfficeServiceParameters.
		' Adding, removing or moving a column means changing both places together.
		Dim sql As New StringBuilder()
		sql.Append("INSERT INTO T2JGY02 (")
		sql.Append("    DB_JGS_BAN, ")
		sql.Append("    DB_SVSSYU_COD, ")
		sql.Append("    DB_TKYSTA_YMM, ")
		sql.Append("    DB_TKYEND_YMM, ")
		sql.Append("    DB_SVSSYUKBN_COD, ")
		sql.Append("    DB_WBK_PER, ")
		sql.Append("    DB_TIK_KBN, ")
		sql.Append("    DB_TBTIKKSNX_FLG, ")
		sql.Append("    DB_SKHKJNHIY_GAK, ")
		sql.Append("    DB_REUKJNHIY_GAK, ")
		sql.Append("    DB_RESKJNHIY_GAK, ")
		sql.Append("    DB_REPKJNHIY_GAK, ")
		sql.Append("    DB_REMKJNHIY_GAK, ")
		sql.Append("    DB_REMKJNHIY_DEDUCTIONS_GAK, ")
		sql.Append("    DB_SJGSARAKSN_KBN, ")
		sql.Append("    DB_SJGSSCLKSN_KBN, ")
		sql.Append("    DB_TKTJGSKSN_KBN, ")
		sql.Append("    DB_SWC_KBN, ")
		sql.Append("    DB_SYOGUKSN_KBN, ")
		sql.Append("    DB_TKTSYOGUKSN_KBN, ")
		sql.Append("    DB_BASEUPKSN_KBN, ")
		sql.Append("    DB_RIYOUTEIIN_KBN)")
		sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?,?)")
		Return sql.ToString()

	End Function

	''' <summary>
	''' 事業所の担当ＣＭを追加するSQLを返します
	''' </summary>
	''' <returns>事業所担当ＣＭを追加するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateInsertCareManagersSql() As String

		Dim sql As New StringBuilder()
		' Four columns, matching the four values SetInsertCareManagerParameters adds per row.
		sql.Append("INSERT INTO T2JGY03 (")
		sql.Append("    DB_JGS_BAN, ")
		sql.Append("    DB_CAREMANE_BAN, ")
		sql.Append("    DB_CAREMANE_NAM, ")
		sql.Append("    DB_ITKJGS_BAN) ")
		sql.Append("VALUES (?, ?, ?, ?)")
		Return sql.ToString()

	End Function

	''' <summary>
	''' 事業所を更新するSQLを返します
	''' </summary>
	''' <returns>事業所を更新するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateUpdateOfficeSql() As String

		' Ten SET columns come before the key in the WHERE clause. That is why
		' SetUpdateOfficeParameters adds DB_JGS_BAN last.
		Dim sql As New StringBuilder()
		sql.Append("UPDATE T2JGY01 SET ")
		sql.Append("    DB_JGSNAM_KNJ = ?, ")
		sql.Append("    DB_HJNSYU_COD = ?, ")
		sql.Append("    DB_SITKJNJGS_KBN = ?, ")
		sql.Append("    DB_SICHOSONX_COD = ?, ")
		sql.Append("    DB_TEL_BAN = ?, ")
		sql.Append("    DB_FAX_BAN = ?, ")
		sql.Append("    DB_PCN_COD = ?, ")
		sql.Append("    DB_ADD1XX_KNJ = ?, ")
		sql.Append("    DB_ADD2XX_KNJ = ?, ")
		sql.Append("    DB_MYJGS_FLG = ? ")
		sql.Append("WHERE ")
		sql.Append("    DB_JGS_BAN = ?")

		Return sql.ToString()

	End Function

	''' <summary>
	''' 事業所のメニュー表示を更新するSQLを返します
	''' </summary>
	''' <returns>事業所のメニュー表示を更新するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateUpdateOfficeMenuHyoujiSql() As String

		' Value placeholder first, then key placeholder; SetUpdateOfficeMenuHyoujiParameters binds
		' in that order.
		Dim sql As New StringBuilder()
		sql.Append("UPDATE T2JGY01 SET ")
		sql.Append("    DB_MENU_HYJ = ? ")
		sql.Append("WHERE ")
		sql.Append("    DB_JGS_BAN = ?")

		Return sql.ToString()

	End Function

	''' <summary>
	''' 全事業所のメニュー表示を更新するSQLを返します
	''' </summary>
	''' <returns>全事業所のメニュー表示を更新するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateUpdateAllOfficeMenuHyoujiSql() As String

		' No WHERE clause, so the statement reaches every row in T2JGY01.
		Dim sql As New StringBuilder()
		sql.Append("UPDATE T2JGY01 SET ")
		sql.Append("    DB_MENU_HYJ = ? ")

		Return sql.ToString()

	End Function

	''' <summary>
	''' 全事業所を削除するSQLを返します
	''' </summary>
	''' <returns>全事業所を削除するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateDeleteAllOfficesSql() As String

		' Unconditional delete of every office row; only InsertOffices reaches it.
		Return "DELETE FROM T2JGY01"

	End Function

	''' <summary>
	''' 全事業所所属サービスを削除するSQLを返します
	''' </summary>
	''' <returns>事業所所属サービスを削除するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateDeleteAllOfficeServicesSql() As String

		Return "DELETE FROM T2JGY02"

	End Function

	''' <summary>
	''' 全事業所所担当CMを削除するSQLを返します
	''' </summary>
	''' <returns>事業所所担当CMを削除するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateDeleteAllCareManagersSql() As String

		Return "DELETE FROM T2JGY03"

	End Function

	''' <summary>
	''' 事業所を削除するSQLを返します
	''' </summary>
	''' <returns>事業所を削除するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateDeleteOfficeSql() As String

		' Removes at most the rows for one office number; the child tables are cleared by separate
		' statements.
		Dim sql As New StringBuilder()
		sql.Append("DELETE FROM T2JGY01 ")
		sql.Append("WHERE DB_JGS_BAN = ?")

		Return sql.ToString()

	End Function

	''' <summary>
	''' 事業所所属サービスを削除するSQLを返します
	''' </summary>
	''' <returns>事業所所属サービスを削除するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateDeleteOfficeServicesSql() As String

		' Clears every service row of one office, whatever its period.
		Dim sql As New StringBuilder()
		sql.Append("DELETE FROM T2JGY02 ")
		sql.Append("WHERE DB_JGS_BAN = ? ")

		Return sql.ToString()

	End Function

	''' <summary>
	''' 事業所担当ＣＭを削除するSQLを返します
	''' </summary>
	''' <returns>事業所担当ＣＭを削除するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateDeleteCareManagersSql() As String

		' Clears every care manager row of one office.
		Dim sql As New StringBuilder()
		sql.Append("DELETE FROM T2JGY03 ")
		sql.Append("WHERE DB_JGS_BAN = ?")

		Return sql.ToString()

	End Function

	''' <summary>
	''' 事業所のリストを返すSQLを返します
	''' </summary>
	''' <returns>事業所のリストを返すSQL</returns>
	''' <remarks></remarks>
	Private Function CreateFindAllOfficesSql() As String

		' SELECT * works with AssembleOffice because the reader looks columns up by name. Extra
		' columns are harmless, but a renamed or dropped column makes the name lookup throw.
		Dim sql As New StringBuilder()
		sql.Append("SELECT * FROM T2JGY01 ")
		sql.Append("ORDER BY DB_JGS_BAN")

		Return sql.ToString()

	End Function

	''' <summary>
	''' 主キーで事業所を返すSQLを返します
	''' </summary>
	''' <returns>主キーで事業所を返すSQL</returns>
	''' <remarks></remarks>
	Private Function CreateFindByPrimaryKeySql() As String

		' One placeholder for the office number. FindByPrimaryKey uses only the first row
		' returned.
		Dim sql As New StringBuilder()
		sql.Append("SELECT * FROM T2JGY01 ")
		sql.Append("WHERE DB_JGS_BAN = ?")

		Return sql.ToString()

	End Function

	''' <summary>
	''' 事業所所属サービスのリストを返すSQLを返します
	''' </summary>
	''' <returns>事業所所属サービスのリストを返すSQL</returns>
	''' <remarks></remarks>
	Private Function CreateFindOfficeServicesSql() As String

		Dim sql As New StringBuilder()
		' The descending start month puts the newest period first within each service kind code.
		sql.Append("SELECT * FROM T2JGY02 ")
		sql.Append("WHERE DB_JGS_BAN = ? ")
		sql.Append("ORDER BY DB_SVSSYU_COD, DB_TKYSTA_YMM DESC ")

		Return sql.ToString()

	End Function

	''' <summary>
	''' 事業所担当ＣＭのリストを返すSQLを返します
	''' </summary>
	''' <returns>事業所担当ＣＭのリストを返すSQL</returns>
	''' <remarks></remarks>
	Private Function CreateFindCareManagersSql() As String

		Dim sql As New StringBuilder()
		sql.Append("SELECT * FROM T2JGY03 ")
		sql.Append("WHERE DB_JGS_BAN = ? ")
		' Ordering by care manager number gives FindCareManagers a stable list order.
		sql.Append("ORDER BY DB_CAREMANE_BAN")

		Return sql.ToString()

	End Function

	''' <summary>
	''' 自社事業所のリストを返すSQLを返します
	''' </summary>
	''' <returns>事業所のリストを返すSQL</returns>
	''' <remarks></remarks>
	Private Function CreateFindOwnOfficesSql() As String

		Dim sql As New StringBuilder()
		sql.Append("SELECT * FROM T2JGY01 ")
		sql.Append("WHERE DB_MYJGS_FLG IN ('1','2') ")	'DB_MYJGS_FLGが1:自社or2:自社外で取得
		sql.Append("ORDER BY DB_JGS_BAN")

		Return sql.ToString()

	End Function

	''' <summary>
	''' 所属数を取得するSQLを返します
	''' </summary>
	''' <returns>所属数を取得するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateGetOfficeCountSql() As String

		' The alias CNT is the name GetOfficeCount reads the result by.
		Dim sql As New StringBuilder()
		sql.Append("SELECT COUNT(*) AS CNT ")
		sql.Append("FROM T2JGY01")

		Return sql.ToString()

	End Function

	''' <summary>
	''' 商品改善の所属数を取得するSQLを返します
	''' </summary>
	''' <returns>商品改善の所属数を取得するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateOfficeServiceSyoguksnCountSql() As String

		Dim sql As New StringBuilder()
		sql.Append("SELECT COUNT(*) AS CNT ")
		sql.Append("FROM T2JGY02 ")
		sql.Append("WHERE ")
		' Only rows whose DB_SYOGUKSN_KBN holds one of the listed values are counted. A row with
		' any other value or NULL is left out.
		sql.Append("DB_SYOGUKSN_KBN IN ('2','3','4','5','6') ")

		Return sql.ToString()

	End Function

	''' <summary>
	''' CM定型帳票区分を取得するSQLを返します
	''' </summary>
	''' <returns>CM定型帳票区分を取得するSQL</returns>
	''' <remarks></remarks>
	Private Function CreateOfficeServicestyleSql() As String
		' The derived table CTR01 takes DB_KKNJHOSKB_BAN from T0CTR01 rows whose two kind codes
		' match and whose period covers the service's start and end months. Those numbers are
		' joined to T0SKB01.DB_SKB_BAN, keeping only SKB01 rows whose own period includes the
		' bound month, and the result is sorted by style name.
		Dim sql As New StringBuilder()
		sql.Append("SELECT ")
		sql.Append("	SKB01.DB_YSK_BAN	AS DB_YSK_BAN , ")
		sql.Append("	SKB01.DB_YSKNAM1XX_KNJ	AS DB_YSKNAM1XX_KNJ  ")
		sql.Append("FROM ")
		sql.Append("	T0SKB01 AS SKB01, ")
		sql.Append("    (SELECT  DB_KKNJHOSKB_BAN ")
		sql.Append("     FROM T0CTR01  ")
		sql.Append("          WHERE  ")
		sql.Append("              DB_SVSSYU_COD = ? ")
		sql.Append("              AND DB_SVSSYUKBN_COD = ?  ")
		' This pair needs the T0CTR01 period to start no later than the first bound month and end
		' no later than... no: to end no earlier than the second bound month, so the period spans
		' both.
		sql.Append("              AND DB_TKYSTA_YMM <= ? ")
		sql.Append("              AND DB_TKYEND_YMM >= ?  ")
		sql.Append("      ) AS CTR01 ")
		sql.Append("WHERE ")
		sql.Append("    SKB01.DB_SKB_BAN = CTR01.DB_KKNJHOSKB_BAN ")
		' SetOfficeServicestyleParameters binds the service end month to both of these
		' placeholders, so an SKB01 row qualifies when its period contains that month.
		sql.Append("    AND SKB01.DB_TKYSTA_YMM <= ?  ")
		sql.Append("    AND SKB01.DB_TKYEND_YMM >= ? ")
		sql.Append("    ORDER BY DB_YSKNAM1XX_KNJ ")
		Return sql.ToString()
	End Function

    ''' <summary>
    ''' Returns DB_TKYEND_YMM from T0SET02 for the given code within the category fixed in
    ''' FindTkyEndYmSql. The While loop keeps the value from the last row read, so with several
    ''' matches the last one wins, and with none the result is String.Empty.
    ''' </summary>
    Public Function FindTkyEndYm(ByRef con As System.Data.IDbConnection,  _
                                 ByVal code As String) As String Implements IOfficeLedgerDAO.FindTkyEndYm
        Dim sql As String = FindTkyEndYmSql()
        Try
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_SET02_COD", code))
            Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            Dim ymmStr As String = String.Empty
            While reader.Read()
                ymmStr = DBUtil.ToStr(reader("DB_TKYEND_YMM"))
            End While
            reader.Close()
            command.Dispose()
            Return ymmStr
        Catch ex As OleDbException 'SQL実行時エラー
            LogUtil.WriteLog(ex, CObj(sql))
            Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
        End Try

    End Function
	''' <summary>
	''' The DB_SET02_KBN category is a literal in the SQL text; only DB_SET02_COD is a placeholder.
	''' </summary>
	Private Function FindTkyEndYmSql() As String
		Dim sql As New StringBuilder()
		sql.Append(" SELECT DB_TKYEND_YMM FROM T0SET02 ")
		sql.Append(" WHERE DB_SET02_KBN = 'N001' ")
		sql.Append(" AND DB_SET02_COD = ? ")
		Return sql.ToString()
	End Function


	''' <summary>
	''' 事業所を追加するSQLにパラメータを設定します
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <param name="office">事業所</param>
	''' <remarks></remarks>
	Private Sub SetInsertOfficeParameters(ByRef command As System.Data.IDbCommand, ByVal office As Office)

		' Values are added in the order of CreateInsertOfficeSql's twelve columns. Most go through
		' DBUtil.ToObj; the office number, the office kind and the three DBNull columns are bound
		' directly.
		command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", office.GetOfficeNo()))
		command.Parameters.Add(New OleDbParameter("DB_JGSNAM_KNJ", DBUtil.ToObj(office.GetOfficeName())))
		' DB_HJNSYU_COD and DB_SICHOSONX_COD are always written as DBNull. The update path does
		' the same, and AssembleOffice does not read either column back.
		command.Parameters.Add(New OleDbParameter("DB_HJNSYU_COD", DBNull.Value))
		command.Parameters.Add(New OleDbParameter("DB_SITKJNJGS_KBN", DBUtil.ToObj(office.GetBusinessOfficeType())))
		command.Parameters.Add(New OleDbParameter("DB_SICHOSONX_COD", DBNull.Value))

		' The five contact columns come from this address object, so GetOfficeAddress must return
		' an object here.
		Dim address As OfficeAddress = office.GetOfficeAddress()

		command.Parameters.Add(New OleDbParameter("DB_TEL_BAN", DBUtil.ToObj(address.GetPhoneNumber())))
		command.Parameters.Add(New OleDbParameter("DB_FAX_BAN", DBUtil.ToObj(address.GetFaxNumber())))
		command.Parameters.Add(New OleDbParameter("DB_PCN_COD", DBUtil.ToObj(address.GetZipCode())))
		command.Parameters.Add(New OleDbParameter("DB_ADD1XX_KNJ", DBUtil.ToObj(address.GetAddress1())))
		command.Parameters.Add(New OleDbParameter("DB_ADD2XX_KNJ", DBUtil.ToObj(address.GetAddress2())))
		command.Parameters.Add(New OleDbParameter("DB_MYJGS_FLG", office.GetOfficeKind()))
		' Every inserted office starts with a DBNull menu display value. Only
		' UpdateOfficeMenuHyouji and UpdateAllOfficeMenuHyouji set it later.
		command.Parameters.Add(New OleDbParameter("DB_MENU_HYJ", DBNull.Value))


	End Sub

	''' <summary>
	''' 所属サービスを追加するSQLにパラメータを設定します
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <param name="officeNo">事業所番号</param>
	''' <param name="officeService">所属サービス</param>
	''' <remarks></remarks>
	Private Sub SetInsertOfficeServiceParameters(ByRef command As System.Data.IDbCommand, ByVal officeNo As String, ByVal officeService As OfficeService)

		' Clearing first is what lets InsertOfficeServices reuse one command across rows. Without
		' it, the second row would carry 44 parameters, its own 22 after the first row's 22.
		command.Parameters.Clear()
		command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
		command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", officeService.GetServiceKindCode()))
		command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", DBUtil.ToObj(officeService.GetStartMonth())))
		command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(officeService.GetEndMonth())))
		' ShoguSien is stored as code "4", which AssembleOfficeService maps back to ShoguSien.
		' Other types are stored through CStr of the type value. Since AssembleOfficeService
		' recognises only "1" to "4", those values decide whether the other types map back on
		' reading.
		If officeService.GetServiceKind().GetServiceType() = ServiceType.ShoguSien Then
			command.Parameters.Add(New OleDbParameter("DB_SVSSYUKBN_COD", "4"))
		Else
			command.Parameters.Add(New OleDbParameter("DB_SVSSYUKBN_COD", CStr(officeService.GetServiceKind().GetServiceType())))

		End If

		' The discount rate and the six cost values are bound as they come, without DBUtil.ToObj.
		command.Parameters.Add(New OleDbParameter("DB_WBK_PER", officeService.GetDiscountRate()))
		command.Parameters.Add(New OleDbParameter("DB_TIK_KBN", DBUtil.ToObj(officeService.GetAreaType())))

		' DB_TBTIKKSNX_FLG is derived, not taken from the service: area type "6" stores "1" and
		' anything else stores "0". A service read back with flag "1" but then given area type "5"
		' is written with "0". Equals is called on the area type, so it must not be Nothing.
		If officeService.GetAreaType().Equals("6") Then
			command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_FLG", "1"))
		Else
			command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_FLG", "0"))
		End If


		' The six cost columns all come from the one cost object the service holds, in the column
		' order of the INSERT.
		Dim cost As OfficeServiceFoodResidentBaseCost = officeService.GetFoodResidentCost()
		command.Parameters.Add(New OleDbParameter("DB_SKHKJNHIY_GAK", cost.GetFoodCost()))
		command.Parameters.Add(New OleDbParameter("DB_REUKJNHIY_GAK", cost.GetUnitPrivateRoomCost()))
		command.Parameters.Add(New OleDbParameter("DB_RESKJNHIY_GAK", cost.GetUnitSemiPrivateRoomCost()))
		command.Parameters.Add(New OleDbParameter("DB_REPKJNHIY_GAK", cost.GetPrivateRoomCost()))
		command.Parameters.Add(New OleDbParameter("DB_REMKJNHIY_GAK", cost.GetLargeRoomCost()))
		command.Parameters.Add(New OleDbParameter("DB_REMKJNHIY_DEDUCTIONS_GAK", cost.GetLargeRoomDeductCost()))
		command.Parameters.Add(New OleDbParameter("DB_SJGSARAKSN_KBN", officeService.GetAreaStatus()))
		command.Parameters.Add(New OleDbParameter("DB_SJGSSCLKSN_KBN", officeService.GetScaleStatus()))
		command.Parameters.Add(New OleDbParameter("DB_TKTJGSKSN_KBN", DBUtil.ToObj(officeService.GetTokuteiJigyousyo())))

        ' The Boolean is stored as "1" or "0", the pair AssembleOfficeService tests when it reads
        ' DB_SWC_KBN back.
        If officeService.IsSocialWelfareReduction() Then
            command.Parameters.Add(New OleDbParameter("DB_SWC_KBN", "1"))
        Else
			command.Parameters.Add(New OleDbParameter("DB_SWC_KBN", "0"))
		End If
		' The three improvement codes and the capacity code are stored as given, and
		' AssembleOfficeService reads each one back into its matching setter.
		command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_KBN", DBUtil.ToObj(officeService.GetSyogukaizen())))
		command.Parameters.Add(New OleDbParameter("DB_TKTSYOGUKSN_KBN", DBUtil.ToObj(officeService.GetTokuteiSyogukaizen())))
		command.Parameters.Add(New OleDbParameter("DB_BASEUPKSN_KBN", DBUtil.ToObj(officeService.GetBaseupSien())))
		command.Parameters.Add(New OleDbParameter("DB_RIYOUTEIIN_KBN", DBUtil.ToObj(officeService.GetRiyouTeiinKbn())))

	End Sub

	''' <summary>
	''' 担当ＣＭを追加するSQLにパラメータを設定します
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <param name="officeNo">事業所番号</param>
	''' <param name="careManager">担当ＣＭ</param>
	''' <remarks></remarks>
	Private Sub SetInsertCareManagerParameters(ByRef command As System.Data.IDbCommand, ByVal officeNo As String, ByVal careManager As CareManager)

		' Cleared for the same reuse reason as the service rows. Four values fill the four
		' placeholders by position, so the names given here are only labels.
		command.Parameters.Clear()
		command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
		command.Parameters.Add(New OleDbParameter("DB_CAREMANE_BANO", careManager.GetCareManagerNo()))
		command.Parameters.Add(New OleDbParameter("DB_CAREMANE_NAM", careManager.GetCareManagerName()))
		command.Parameters.Add(New OleDbParameter("DB_ITKJGS_BAN", careManager.GetCommitmentOfficeNo()))

	End Sub


	''' <summary>
	''' 事業所を更新するSQLにパラメータを設定します
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <param name="office">更新する事業所</param>
	''' <remarks></remarks>
	Private Sub SetUpdateOfficeParameters(ByRef command As System.Data.IDbCommand, ByVal office As Office)

		' Ten SET values in column order, then the key last for the WHERE clause.
		command.Parameters.Add(New OleDbParameter("DB_JGSNAM_KNJ", DBUtil.ToObj(office.GetOfficeName())))
		command.Parameters.Add(New OleDbParameter("DB_HJNSYU_COD", DBNull.Value))
        command.Parameters.Add(New OleDbParameter("DB_SITKJNJGS_KBN", DBUtil.ToObj(office.GetBusinessOfficeType())))
		command.Parameters.Add(New OleDbParameter("DB_SICHOSONX_COD", DBNull.Value))

        Dim address As OfficeAddress = office.GetOfficeAddress()

		command.Parameters.Add(New OleDbParameter("DB_TEL_BAN", DBUtil.ToObj(address.GetPhoneNumber())))
		command.Parameters.Add(New OleDbParameter("DB_FAX_BAN", DBUtil.ToObj(address.GetFaxNumber())))
		command.Parameters.Add(New OleDbParameter("DB_PCN_COD", DBUtil.ToObj(address.GetZipCode())))
		command.Parameters.Add(New OleDbParameter("DB_ADD1XX_KNJ", DBUtil.ToObj(address.GetAddress1())))
		command.Parameters.Add(New OleDbParameter("DB_ADD2XX_KNJ", DBUtil.ToObj(address.GetAddress2())))
		command.Parameters.Add(New OleDbParameter("DB_MYJGS_FLG", office.GetOfficeKind()))

		command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", DBUtil.ToObj(office.GetOfficeNo())))

	End Sub

	''' <summary>
	''' 事業所のメニュー表示を更新するSQLにパラメータを設定します
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <param name="office">更新する事業所</param>
	''' <remarks></remarks>
	Private Sub SetUpdateOfficeMenuHyoujiParameters(ByRef command As System.Data.IDbCommand, ByVal office As Office)
		' The value comes first and the key second, matching the SET-then-WHERE order of the
		' statement.
		command.Parameters.Add(New OleDbParameter("DB_MENU_HYJ", office.GetMenuShowType()))
		command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", DBUtil.ToObj(office.GetOfficeNo())))
	End Sub

	''' <summary>
	''' 全事業所のメニュー表示を更新するSQLにパラメータを設定します
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <remarks></remarks>
	Private Sub SetUpdateAllOfficeMenuHyoujiParameters(ByRef command As System.Data.IDbCommand)
		' The single placeholder is bound to "1", so UpdateAllOfficeMenuHyouji always writes that
		' value to every office.
		command.Parameters.Add(New OleDbParameter("DB_MENU_HYJ", "1"))
	End Sub

	''' <summary>
	''' 事業所を削除するSQLにパラメータを設定します
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <param name="office">削除する事業所</param>
	''' <remarks></remarks>
	Private Sub SetDeleteOfficeParameters(ByVal command As System.Data.IDbCommand, ByVal office As Office)

		' One value for the single WHERE placeholder of CreateDeleteOfficeSql.
		command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", office.GetOfficeNo()))

	End Sub

	''' <summary>
	''' 事業所所属サービスを削除するSQLにパラメータを設定します
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <param name="officeNo">削除する事業所</param>
	''' <remarks></remarks>
	Private Sub SetDeleteOfficeServicesParameters(ByVal command As System.Data.IDbCommand, ByVal officeNo As String)

		' Binds the office number to the one placeholder of CreateDeleteOfficeServicesSql.
		command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))

	End Sub

	''' <summary>
	''' 事業所担当ＣＭを削除するSQLにパラメータを設定します
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <param name="officeNo">削除する事業所</param>
	''' <remarks></remarks>
	Private Sub SetDeleteCareManagersParameters(ByVal command As System.Data.IDbCommand, ByVal officeNo As String)

		' Binds the office number to the one placeholder of CreateDeleteCareManagersSql.
		command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))

	End Sub

	''' <summary>
	''' 事業所を事業所に組み立てます
	''' </summary>
	''' <param name="dataReader">データリーダー</param>
	''' <returns>事業所</returns>
	''' <remarks></remarks>
	Private Function AssembleOffice(ByVal dataReader As IDataReader) As Office

		' Columns are read by name, so this works for any SELECT * over T2JGY01. A missing column
		' makes the reader indexer throw an IndexOutOfRangeException, which the OleDbException
		' handlers do not catch.
		Dim office As New Office()
		office.SetOfficeNo(DBUtil.ToStr(dataReader("DB_JGS_BAN")))		'事業所番号
		office.SetOfficeName(DBUtil.ToStr(dataReader("DB_JGSNAM_KNJ")))		'事業所名称
		office.SetBusinessOfficeType(DBUtil.ToStr(dataReader("DB_SITKJNJGS_KBN")))	'支給管理対象事業所区分
		office.SetOfficeKind(DBUtil.ToStr(dataReader("DB_MYJGS_FLG")))	   '自社区分
		office.SetMenuShowType(DBUtil.ToStr(dataReader("DB_MENU_HYJ"))) 'メニュー表示


		' The contact fields are set on the address object the office returns. Services and care
		' managers are not filled here.
		Dim address As OfficeAddress = office.GetOfficeAddress()
		address.SetPhoneNumber(DBUtil.ToStr(dataReader("DB_TEL_BAN")))	  '電話番号
		address.SetFaxNumber(DBUtil.ToStr(dataReader("DB_FAX_BAN")))		  'FAX番号
		address.SetZipCode(DBUtil.ToStr(dataReader("DB_PCN_COD")))         '郵便番号
		address.SetAddress1(DBUtil.ToStr(dataReader("DB_ADD1XX_KNJ")))	  '住所１
		address.SetAddress2(DBUtil.ToStr(dataReader("DB_ADD2XX_KNJ")))	  '住所２

		Return office

	End Function

	''' <summary>
	''' 事業所所属サービスを所属サービスに組み立てます
	''' </summary>
	''' <param name="dataReader">データリーダー</param>
	''' <returns>所属サービス</returns>
	''' <remarks></remarks>
	Private Function AssembleOfficeService(ByVal dataReader As IDataReader) As OfficeService

		' A code outside "1" to "4" matches no Case and leaves serviceType at Nothing, the default
		' of its type, which is then passed to the OfficeService constructor.
		Dim serviceType As ServiceType = Nothing
		Select Case DBUtil.ToStr(dataReader("DB_SVSSYUKBN_COD"))
			Case "1"
				serviceType = ServiceType.ShusyouKaigo
			Case "2"
				serviceType = ServiceType.KeikakuSakusei
			Case "3"
				serviceType = ServiceType.Sonota
			Case "4"
				serviceType = ServiceType.ShoguSien
		End Select
		' Type, service kind code and start month go through the constructor; the other columns
		' are set afterwards.
		Dim service As OfficeService = New OfficeService(serviceType, DBUtil.ToStr(dataReader("DB_SVSSYU_COD")), DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
		service.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
		' The discount rate and the six cost columns are passed as raw reader values, without
		' DBUtil.ToStr, so a NULL arrives as DBNull.
		service.SetDiscountRate(dataReader("DB_WBK_PER"))
		service.SetAreaType(DBUtil.ToStr(dataReader("DB_TIK_KBN")))	'地域区分　追加

		' The stored flag is read back as it is, even though the insert path recomputes it from
		' the area type.
		service.SetSpecialAdder(DBUtil.ToStr(dataReader("DB_TBTIKKSNX_FLG")))

        If DBUtil.ToStr(dataReader("DB_SWC_KBN")).Equals("1") Then
            service.SetSocialWelfareReduction(True)
        Else
            service.SetSocialWelfareReduction(False)
        End If

		service.SetAreaStatus(DBUtil.ToStr(dataReader("DB_SJGSARAKSN_KBN")))
		service.SetScaleStatus(DBUtil.ToStr(dataReader("DB_SJGSSCLKSN_KBN")))
		service.SetTokuteiJigyousyo(DBUtil.ToStr(dataReader("DB_TKTJGSKSN_KBN")))

		service.SetSyogukaizen(DBUtil.ToStr(dataReader("DB_SYOGUKSN_KBN")))
		service.SetTokuteiSyogukaizen(DBUtil.ToStr(dataReader("DB_TKTSYOGUKSN_KBN")))
		service.SetBaseupSien(DBUtil.ToStr(dataReader("DB_BASEUPKSN_KBN")))

		' A fresh cost object is built and attached. It mirrors the single cost object that
		' SetInsertOfficeServiceParameters reads from.
		Dim cost As OfficeServiceFoodResidentBaseCost = New OfficeServiceFoodResidentBaseCost()
		cost.SetFoodCost(dataReader("DB_SKHKJNHIY_GAK"))
		cost.SetUnitPrivateRoomCost(dataReader("DB_REUKJNHIY_GAK"))
		cost.SetUnitSemiPrivateRoomCost(dataReader("DB_RESKJNHIY_GAK"))
		cost.SetPrivateRoomCost(dataReader("DB_REPKJNHIY_GAK"))
		cost.SetLargeRoomCost(dataReader("DB_REMKJNHIY_GAK"))
		cost.SetLargeRoomDeductCost(dataReader("DB_REMKJNHIY_DEDUCTIONS_GAK"))
		service.SetFoodResidentCost(cost)

		service.SetRiyouTeiinKbn(DBUtil.ToStr(dataReader("DB_RIYOUTEIIN_KBN")))

		Return service

	End Function

	''' <summary>
	''' 事業所担当ＣＭをＣＭに組み立てます
	''' </summary>
	''' <param name="dataReader">データリーダー</param>
	''' <returns>ＣＭ</returns>
	''' <remarks></remarks>
	Private Function AssembleCareManager(ByVal dataReader As IDataReader) As CareManager

		' The care manager number goes through the constructor; the name and commitment office
		' number follow. These are the same three values SetInsertCareManagerParameters writes.
		Dim careManager As CareManager = New CareManager(DBUtil.ToStr(dataReader("DB_CAREMANE_BAN")))
		careManager.SetCareManagerName(DBUtil.ToStr(dataReader("DB_CAREMANE_NAM")))
		careManager.SetCommitmentOfficeNo(DBUtil.ToStr(dataReader("DB_ITKJGS_BAN")))
		Return careManager

	End Function

	''' <summary>
	''' 顧客所属サービス取得するSQLにパラメータを設定します
	''' </summary>
	''' <param name="command">コマンド</param>
	''' <param name="officeService">所属サービス</param>
	''' <remarks></remarks>
	Private Sub SetOfficeServicestyleParameters(ByRef command As System.Data.IDbCommand, ByVal officeService As OfficeService)
		' Clearing means the method always starts from an empty parameter set, even on a reused
		' command.
		command.Parameters.Clear()
		command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", officeService.GetServiceKindCode()))
		' The service type's hash code text is compared with "6": on a match "4" is bound,
		' otherwise that text itself is bound.
		If "6".Equals(officeService.GetServiceKind().GetServiceType().GetHashCode().ToString()) Then
			command.Parameters.Add(New OleDbParameter("DB_SVSSYUKBN_COD", "4"))
		Else
			command.Parameters.Add(New OleDbParameter("DB_SVSSYUKBN_COD", officeService.GetServiceKind().GetServiceType().GetHashCode().ToString()))
		End If

        ' The service's start and end months fill the subquery's two period placeholders in order.
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", officeService.GetStartMonth()))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", officeService.GetEndMonth()))

        ' Both SKB01 period placeholders take the end month. The names given to these parameters
        ' are labels only, since binding is by position.
        command.Parameters.Add(New OleDbParameter("SKB01.DB_TKYSTA_YMM ", officeService.GetEndMonth()))
		command.Parameters.Add(New OleDbParameter("SKB01.DB_TKYEND_YMM", officeService.GetEndMonth()))
	End Sub

End Class
End Namespace
