' Loads the enterprise service master from a CSV file into the database, answers whether it has
' been loaded, and reads it back as lists, counts or single entries. One shared instance holds two
' pieces of state for every caller: a cached loaded flag, and a load-result object that reports
' progress while a load runs. A load works in a fixed order. It parses the file, then deletes and
' reinserts the rows for one insurer number inside a transaction. For a non-national load it first
' overwrites fields from the national sample rows. For the national load it stamps the version
' record MST05/T1. Each method opens its own connection and closes it in Finally. DAOException
' passes through unchanged, and other failures are logged and wrapped as BusinessException BSN001.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.DAO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports System.IO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master
''' <summary>
''' 事業所サービスマスタ操作関連ビジネスロジックを定義する
''' </summary>
Public Class EnterpriseServiceMaster

#Region "メンバー変数"
	''' <summary>事業所サービスマスタがすでにロードされていればTRUE、
	''' 未ロードであればFALSE</summary>
	Private loaded As Boolean = False
	''' <summary>ロード結果</summary>
	Private loadResult As ServiceLoadResult = New ServiceLoadResult
#End Region

#Region "単一インスタンス"
	''' <summary>単一インスタンス</summary>
	Private Shared singleton As New EnterpriseServiceMaster

	''' <summary>
	''' 単一インスタンスを取得する
	''' </summary>
	''' <returns>単一インスタンス</returns>
	Public Shared Function GetInstance() As EnterpriseServiceMaster
		' Every caller gets this same object, so the loaded flag and the load result it holds are
		' shared across the whole process.
		Return singleton
	End Function

	''' <summary>
	''' コンストラクタ
	''' </summary>
	Private Sub New()
	End Sub
#End Region

#Region "事業所サービスマスタを全権取得する"
	''' <summary>
	''' 事業所サービスマスタを全権取得する。
	''' </summary>
	''' <returns>事業所サービスマスタのリスト</returns>
	''' <remarks>
	''' </remarks>
	Public Function GetUnitsMaster() As IList
		' Connection opened here is always closed in Finally, whether the query succeeds or
		' throws.
		Dim con As IDbConnection = ConnectionFactory.GetOpenConnection

		Try

			Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
			Dim services As IList = dao.GetUnitsMaster(con)

			' Each row is copied into a new ArrayList through a cast to EnterpriseService. A row
			' of any other type raises InvalidCastException, which is logged and surfaces as
			' BSN001.
			Dim returnServices As IList = New ArrayList(services.Count)
			For i As Integer = 0 To services.Count - 1
				returnServices.Add(CType(services.Item(i), EnterpriseService))
			Next

			Return returnServices

		Catch e As DAOException
			Throw e
		Catch e As Exception
			LogUtil.WriteLog(e)
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		Finally
			If Not con Is Nothing Then
				con.Close()
			End If
		End Try

	End Function
#End Region

#Region "事業所サービスマスタのロード関連処理"
	''' <summary>
	''' 事業所サービスマスタをロードする
	''' </summary>
	''' <param name="path">CSVファイルパス</param>
	''' <param name="hokenNo">保険者番号</param>
	''' <returns>挿入件数</returns>
	Public Function LoadEnterpriseServiceMaster(ByVal path As String, ByVal hokenNo As String) As Integer

		' Resetting the shared result first matters because a caller polling GetServiceLoadResult
		' would otherwise see counts and state left over from the previous load.
		loadResult.Initialize()

		'事業所サービスマスタをロードする
		loadResult.SetLoadState(ServiceLoadState.LOADING)
		Dim services As IList = Nothing
		Try
			' File parsing happens before any connection or transaction is opened, so a bad file
			' never touches the database; the only visible effect is the ERROR state.
			services = LoadEnterpriseServices(path, hokenNo)
		Catch e As BusinessException
			loadResult.SetLoadState(ServiceLoadState.ERROR)
			Throw
		End Try
		' The loaded count records how many rows were parsed from the file. The inserted count
		' returned at the end comes separately from InsertEnterpriseServices.
		loadResult.SetLoadedCount(services.Count)

		Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
		Dim tran As IDbTransaction = Nothing
		Try
			loadResult.SetLoadState(ServiceLoadState.UPDATE_DATABASE)
			tran = con.BeginTransaction

			Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO
			'事業所サービスマスタの内容を全て削除する
			dao.DeleteAllEnterpriseServices(tran, hokenNo)

			If Not hokenNo.Equals("000000") Then
				' Runs only for non-national loads and before the insert, so the inserted rows
				' already carry the copied national values. It reads the sample rows through its
				' own connection, outside this transaction.
				Call Me.UpdatePartEnterpriseService(services)
			End If

			'事業所サービスマスタを挿入する
			Dim serviceCounter As Integer = dao.InsertEnterpriseServices(tran, services, loadResult)

			' バージョン管理の更新（全国版の場合のみ）
			If hokenNo.Equals("000000") Then
				Dim versionDao As IVersionManageMasterDAO
				versionDao = ControlMasterDAOFactory.GetVersionManageMasterDAO()
				' Row is read with a for-update lookup inside the transaction. If it is missing,
				' EntityNotFoundException rolls back the delete and insert and is reported as
				' BSN007.
				Dim ver As Version = versionDao.FindByPrimaryKeyForUpdate(tran, "MST05", "T1")
				' The data date comes from the file name, not from the file contents or the clock;
				' see GetFileDate.
				ver.SetDataDate(GetFileDate(path))
				versionDao.UpdateVersionManage(tran, ver)

			End If

			' For the national load the flag is set after the commit.
			tran.Commit()
			' Only a national load marks the master as loaded, and only after Commit has
			' succeeded, so a rollback can never leave the flag set.
			If hokenNo.Equals("000000") Then
				'ロード状態フラグをtureとする
				loaded = True
			End If

			loadResult.SetLoadState(ServiceLoadState.FINISHED)
			Return serviceCounter

		Catch e As EntityNotFoundException
			loadResult.SetLoadState(ServiceLoadState.ERROR)
			tran.Rollback()
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN007"), e)
		Catch e As DAOException
			loadResult.SetLoadState(ServiceLoadState.ERROR)
			tran.Rollback()
			Throw e
		Catch e As Loader.InvalidShikyuDataException
			' Rethrown as the same exception type carrying the original message and inner
			' exception, so callers can tell it apart from BusinessException.
			Throw New Loader.InvalidShikyuDataException(e.Message, e)
		Catch e As Exception
			loadResult.SetLoadState(ServiceLoadState.ERROR)
			tran.Rollback()
			LogUtil.WriteLog(e)
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		Finally
			If Not con Is Nothing Then
				con.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' ロード結果を取得する
	''' </summary>
	''' <returns>ロード結果</returns>
	Public Function GetServiceLoadResult() As ServiceLoadResult
		' The same mutable instance is returned on every call. Callers observe its state changing
		' while LoadEnterpriseServiceMaster runs rather than a snapshot.
		Return loadResult
	End Function
#End Region

#Region "事業所サービスマスタのロード状態を取得する"
	''' <summary>
	''' 事業所サービスマスタがすでにロードされていればtrue、
	''' ロードされていなければfalseを返す。
	''' </summary>
	''' <returns>事業所サービスマスタがすでにロードされていればtrue、
	''' ロードされていなければfalse</returns>
	Public Function IsLoaded() As Boolean
		'メンバー変数がtrueであればそのまま返す
		If loaded = True Then
			' Only a true value is cached. A false answer is checked against the database again on
			' every call.
			Return loaded
		End If

		Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
		Try
			' Delegates to the overload taking a connection. This method only adds opening and
			' closing the connection around it.
			Return IsLoaded(con)
		Catch e As BusinessException
			Throw e
		Catch e As DAOException
			Throw e
		Catch e As Exception
			LogUtil.WriteLog(e, "オブジェクトID:MST05, オブジェクト区分:T1")
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		Finally
			If Not con Is Nothing Then
				con.Close()
			End If
		End Try

	End Function

	''' <summary>
	''' 事業所サービスマスタがすでにロードされていればtrue、
	''' ロードされていなければfalseを返す。
	''' </summary>
	''' <param name="con">コネクション</param>
	''' <returns>事業所サービスマスタがすでにロードされていればtrue、
	''' ロードされていなければfalse</returns>
	Public Function IsLoaded(ByVal con As IDbConnection) As Boolean
		'メンバー変数がtrueであればそのまま返す
		If loaded = True Then
			Return loaded
		End If

		Try
			'事業所サービスマスタ
			Dim dao As IVersionManageMasterDAO
			dao = ControlMasterDAOFactory.GetVersionManageMasterDAO()
			Dim ver As Version = dao.FindByPrimaryKey(con, "MST05", "T1")
			' A non-empty data date on the MST05/T1 version record is what counts as loaded. The
			' national load writes that date, so the flag can become true after a restart without
			' reloading.
			If Not ver.GetDataDate.Equals("") Then
				loaded = True
			End If

			Return loaded

		Catch e As DAOException
			Throw e
		Catch e As EntityNotFoundException
			' A missing version record is reported as BSN007, the same message the load uses when
			' that record is absent.
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN007"), e)
		Catch e As Exception
			LogUtil.WriteLog(e, "オブジェクトID:MST05, オブジェクト区分:T1")
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		End Try

	End Function
#End Region

#Region "事業所サービスマスタのロード日付を返す"
	''' <summary>
	''' 事業所サービスマスタをロードした日付を返す
	''' </summary>
	''' <returns>ロードされた日付</returns>
	Public Function GetLoadedDate() As String

		Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
		Try
			'事業所サービスマスタ
			Dim dao As IVersionManageMasterDAO
			dao = ControlMasterDAOFactory.GetVersionManageMasterDAO()
			Dim ver As Version = dao.FindByPrimaryKey(con, "MST05", "T1")

			' The value returned is the date string stored by the national load, for example
			' "20240401" for a file named "XX240401.csv".
			Return ver.GetDataDate()

		Catch e As DAOException
			Throw e
		Catch e As EntityNotFoundException
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN007"), e)
		Catch e As Exception
			LogUtil.WriteLog(e, "オブジェクトID:MST05, オブジェクト区分:T1")
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		Finally
			If Not con Is Nothing Then
				con.Close()
			End If
		End Try

	End Function
#End Region

#Region "A1の事業所サービスの件数を取得する"
	''' <summary>
	''' A1の事業所サービスの件数を取得する。
	''' </summary>
	''' <returns>A1の事業所サービスの件数</returns>
	''' <remarks>
	''' </remarks>
	Public Function GetCountOfA1EnterpriseService() As Integer

		Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
		Try
			'事業所サービスマスタからA1の件数を検索する
			Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
			' Count query is left entirely to the DAO. This method only manages the connection and
			' maps exceptions.
			Dim returnValue As Integer = dao.GetA1Count(con)

			Return returnValue

		Catch e As DAOException
			Throw e
		Catch e As Exception
			LogUtil.WriteLog(e)
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		Finally
			If Not con Is Nothing Then
				con.Close()
			End If
		End Try

	End Function
#End Region

#Region "AFの事業所サービスの件数を取得する"
	''' <summary>
	''' AFの事業所サービスの件数を取得する。
	''' </summary>
	''' <returns>AFの事業所サービスの件数</returns>
	''' <remarks>
	''' </remarks>
	Public Function GetCountOfAFEnterpriseService() As Integer

		Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
		Try
			'事業所サービスマスタからAFの件数を検索する
			Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
			Dim returnValue As Integer = dao.GetAFCount(con)

			Return returnValue

		Catch e As DAOException
			Throw e
		Catch e As Exception
			LogUtil.WriteLog(e)
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		Finally
			If Not con Is Nothing Then
				con.Close()
			End If
		End Try

	End Function
#End Region

#Region "事業所サービスマスタの件数を取得する"
	''' <summary>
	''' 事業所サービスマスタの件数を取得する。
	''' </summary>
	''' <param name="hokenNo">保険者番号</param>
	''' <returns>事業所サービスマスタの件数</returns>
	''' <remarks>
	''' </remarks>
	Public Function GetCountOfEnterpriseService(ByVal hokenNo As String) As Integer

		Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
		Try
			'事業所サービスマスタから件数を検索する
			Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
			' The count is limited to the given insurer number, so passing "000000" counts the
			' national rows.
			Dim returnValue As Integer = dao.GetCount(con, hokenNo)

			Return returnValue

		Catch e As DAOException
			Throw e
		Catch e As Exception
			LogUtil.WriteLog(e)
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		Finally
			If Not con Is Nothing Then
				con.Close()
			End If
		End Try

	End Function
#End Region

#Region "事業所サービスマスタを全権取得する"
	''' <summary>
	''' 事業所サービスマスタを全権取得する。
	''' </summary>
	''' <returns>サービス項目コードのリスト</returns>
	''' <remarks>
	''' </remarks>
	Public Function FindAllSampleService() As IList
		Dim con As IDbConnection = ConnectionFactory.GetOpenConnection

		Try
			Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
			Dim services As IList = dao.FindAllSampleService(con)

			' Same copy-and-cast pattern as GetUnitsMaster. UpdatePartEnterpriseService relies on
			' these rows being EnterpriseService so it can read their codes and dates.
			Dim returnServices As IList = New ArrayList(services.Count)
			For i As Integer = 0 To services.Count - 1
				returnServices.Add(CType(services.Item(i), EnterpriseService))
			Next

			Return returnServices

		Catch e As BusinessException
			Throw e
		Catch e As DAOException
			Throw e
		Catch e As Exception
			LogUtil.WriteLog(e)
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		Finally
			If Not con Is Nothing Then
				con.Close()
			End If
		End Try
	End Function
#End Region

#Region "全国版サンプルマスタの値で必要項目を上書き"
	''' <summary>
	''' The list's elements are changed in place, and the list reference itself is never reassigned.
	''' It fetches the national sample rows and the service kind master once, then matches every
	''' service against them.
	''' </summary>
	Public Sub UpdatePartEnterpriseService(ByRef services As IList)
		Dim sampleServiceList As IList = Me.FindAllSampleService
		Dim serviceKindMst As IList = ServiceKindMaster.GetInstance.FindSOServiceKinds

		For Each service As EnterpriseService In services
			Dim config As ServiceSearchConfiguration = CType(service, CareService).GetSearchConfiguration()
			Dim sampleService As EnterpriseService
			Dim sampleServiceConfig As ServiceSearchConfiguration

			For Each sampleService In sampleServiceList
				' A sample matches on equal kind and item codes with the service start date inside
				' the sample's start and end dates, both ends included. The dates are compared as
				' strings, so they must share one fixed-width format. When several samples match,
				' the last one in the list wins.
				If service.GetServiceKindCode.Equals(sampleService.GetServiceKindCode) And _
				   service.GetServiceItemCode.Equals(sampleService.GetServiceItemCode) And _
				   service.GetStartDate.CompareTo(sampleService.GetStartDate) >= 0 And _
				   service.GetStartDate.CompareTo(sampleService.GetEndDate) <= 0 Then

					sampleServiceConfig = CType(sampleService, CareService).GetSearchConfiguration()

					' The unit type is copied from the sample only when the service's calculation
					' unit is not "03". The area, office, scale, adder and treatment fields are
					' copied on every match.
					If Not service.GetCalcUnit.Equals("03") Then
						service.SetUnitageType(sampleService.GetUnitageType)
					End If

					config.SetSpecialAreaAdder(sampleServiceConfig.GetSpecialAreaAdder)
					config.SetOfficedivision(sampleServiceConfig.GetOfficedivision)
					config.SetScaledivision(sampleServiceConfig.GetScaledivision)
					config.SetAreadivision(sampleServiceConfig.GetAreaivision)
					config.SetSyoguksn(sampleServiceConfig.GetSyoguksn)

					service.SetUnitageSyoguksn(sampleService.GetUnitageSyoguksn)
				End If
			Next

			' This classification runs after the sample overwrite, so it sees the unit type
			' possibly just copied from the sample. For example, A6 with unit type "07" and item
			' "8100" gets "2", because only 8110 and 8111 give "1" under A6. Kind codes not listed
			' keep whatever change type they already had.
			Select Case service.GetServiceKindCode
				Case "A2"
					Select Case service.GetUnitageType
						Case "03", "07", "08", "09", "13"
							Select Case service.GetServiceItemCode
								Case "8001", "8100", "8110", "8111"
									CType(service, EnterpriseService).SetSogoServiceChangeType("1")
								Case Else
									CType(service, EnterpriseService).SetSogoServiceChangeType("2")
							End Select
						Case Else
							CType(service, EnterpriseService).SetSogoServiceChangeType("2")
					End Select
				Case "A6"
					Select Case service.GetUnitageType
						Case "03", "07", "08", "09", "13"
							Select Case service.GetServiceItemCode
								Case "8110", "8111"
									CType(service, EnterpriseService).SetSogoServiceChangeType("1")
								Case Else
									CType(service, EnterpriseService).SetSogoServiceChangeType("2")
							End Select
						Case Else
							CType(service, EnterpriseService).SetSogoServiceChangeType("2")
					End Select
				Case "AF"
					CType(service, EnterpriseService).SetSogoServiceChangeType("2")
				Case "A3", "A4", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE"
					CType(service, EnterpriseService).SetSogoServiceChangeType("3")
				Case Else
			End Select

			Dim kind As ServiceKind
			For Each kind In serviceKindMst
				' The match compares the first six characters of the start date, for example
				' "202404" from "20240401", against the kind's start and end months, both ends
				' included. As with the samples, the last matching kind wins.
				If service.GetServiceKindCode.Equals(kind.GetServiceKindCode) And _
				   service.GetStartDate.Substring(0, 6).CompareTo(kind.GetStartMonth) >= 0 And _
				   service.GetStartDate.Substring(0, 6).CompareTo(kind.GetEndMonth) <= 0 Then

					CType(service, EnterpriseService).SetSogoRateGakuType(kind.GetSogoRateGakuType)

				End If
			Next

		Next
	End Sub
#End Region

#Region "事業所サービスマスタの内容を削除する"
	''' <summary>
	''' 事業所サービスマスタの内容を全て削除する。
	''' </summary>
	Public Sub RemoveHokenNoEnterpriseService(ByVal hokenNo As String)
		' Delete runs in its own transaction, so it commits or rolls back as a single step.
		Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
		Dim tran As IDbTransaction = Nothing
		Try
			tran = con.BeginTransaction()
			Dim serviceDAO As IEnterpriseServiceMasterDAO
			serviceDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
			serviceDAO.DeleteAllEnterpriseServices(tran, hokenNo)

			tran.Commit()

		Catch e As DAOException
			tran.Rollback()
			Throw e
		Catch e As Exception
			LogUtil.WriteLog(e, hokenNo)
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		Finally
			If Not con Is Nothing Then
				con.Close()
			End If
			' Set in Finally, so the cached flag is cleared for any insurer number and even when
			' the delete fails. The next IsLoaded call then goes back to the version record.
			loaded = False
		End Try
	End Sub
#End Region

#Region "事業所サービスマスタがロード済みかを設定する"
	''' <summary>
	''' 事業所サービスマスタがロード済みかを設定する。
	''' </summary>
	''' <param name="flag">未ロードの場合false、ロード済みの場合true</param>
	Public Sub SetLoaded(ByVal flag As Boolean)
		' Overrides the cache directly without consulting the database. IsLoaded returns this
		' value until something clears it, as long as it is true.
		Me.loaded = flag
	End Sub
#End Region

#Region "事業所サービスを取得する"
	''' <summary>
	''' サービス種類コード、サービス項目コード、年月、保険者番号をキーに
	''' 事業所サービスを取得する。
	''' </summary>
	''' <param name="serviceKindCode">サービス種類コード</param>
	''' <param name="serviceItemCode">サービス項目コード</param>
	''' <param name="serviceYmm">年月</param>
	''' <param name="insuranceNo">保険者番号</param>
	''' <returns>サービス項目コード</returns>
	Public Function GetEnterpriseService( _
			ByVal serviceKindCode As String, _
			ByVal serviceItemCode As String, _
			ByVal serviceYmm As String, _
			ByVal insuranceNo As String) As EnterpriseService

		Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
		Try

			Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()

			' The insurer's own entry is preferred. Only when none is found is the national
			' "000000" entry used, and Nothing is returned if neither exists.
			Dim returnService As EnterpriseService = dao.FindEnterpriseService(con, serviceKindCode, serviceItemCode, serviceYmm, insuranceNo)

			'該当項目が見つからなかった場合、全国版から取得する
			If returnService Is Nothing Then
				returnService = dao.FindEnterpriseService(con, serviceKindCode, serviceItemCode, serviceYmm, "000000")
			End If

			Return returnService

		Catch e As DAOException
			Throw e
		Catch e As Exception
			LogUtil.WriteLog(e, "サービス種類コード:" & serviceKindCode & ", サービス項目コード:" & serviceItemCode & ", 年月:" & serviceYmm)
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		Finally
			If Not con Is Nothing Then
				con.Close()
			End If
		End Try

	End Function
#End Region


#Region "LoadEnterpriseServices"
	''' <summary>
	''' 事業所サービスマスタをロードする
	''' </summary>
	''' <param name="path">CSVファイルパス</param>
	''' <param name="hokenNo">保険者番号</param>
	''' <returns>サービス項目コードリスト</returns>
	''' <exception cref="BusinessException">
	''' ビジネスロジックで例外が発生した場合
	''' </exception>
	Private Function LoadEnterpriseServices(ByVal path As String, ByVal hokenNo As String) As IList
		Try
			Dim fileLoader As Loader.IServiceMasterFileLoader
			' The national file and insurer files use different loaders. The hokenNo value
			' therefore decides both how the CSV is parsed and which rows the later delete and
			' insert touch.
			If hokenNo.Equals("000000") Then
				fileLoader = Loader.FileLoaderFactory.GetEnterpriseServiceMasterFileLoader()
			Else
				fileLoader = Loader.FileLoaderFactory.GetServiceMasterFileLoader()
			End If
			Dim services As IList = fileLoader.Load(path)
			Return services
		Catch e As FileNotFoundException
			' Loader failures are translated to distinct messages: BSN004 for a missing file,
			' BSN005 for an invalid file and BSN006 for bad CSV data. Anything unexpected is
			' logged with the path and reported as BSN001.
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN004"), e)
		Catch e As Loader.InvalidFileException
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN005"), e)
		Catch e As Loader.InvalidCsvDataException
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN006"), e)
		Catch e As Loader.InvalidShikyuDataException
			Throw New Loader.InvalidShikyuDataException(e.Message, e)
		Catch e As Exception
			LogUtil.WriteLog(e, "ファイルパス:" & path)
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		End Try
	End Function

	''' <summary>
	''' バージョン管理マスタに設定するデータ更新日付を取得する
	''' </summary>
	''' <param name="filePath">更新対象ファイルパス</param>
	Private Function GetFileDate(ByVal filePath As String) As String

		Dim fileName As String = Path.GetFileName(filePath)
		' Takes six characters starting at index 2 of the file name and prefixes them with "20".
		' For example, "XX240401.csv" gives "20240401". A name shorter than eight characters makes
		' Substring throw.
		Return "20" & fileName.Substring(2, 6)

	End Function

#End Region

#Region "GetImportHokenNoList"
	''' <summary>
	''' インポート対象ファイルの保険者番号リスト
	''' </summary>
	''' <param name="path">インポート対象ファイル(フルパス指定)</param>
	''' <returns>保険者番号リスト</returns>
	''' <remarks>保険者番号リスト</remarks>
	''' <exception cref="BusinessException">
	''' ビジネスロジックで例外が発生した場合
	''' </exception>

	Public Function GetImportHokenNo(ByVal path As String) As IList
		Try
			Dim fileLoader As Loader.IServiceMasterFileLoader
			' Always uses the non-national loader, so this lists the insurer numbers found in an
			' insurer file before each one is loaded.
			fileLoader = Loader.FileLoaderFactory.GetServiceMasterFileLoader()
			Dim Hokens As IList = fileLoader.GetImportHokenNo(path)
			Return Hokens
		Catch e As FileNotFoundException
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN004"), e)
		Catch e As Loader.InvalidFileException
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN005"), e)
		Catch e As Loader.InvalidCsvDataException
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN006"), e)
		Catch e As Exception
			LogUtil.WriteLog(e, "ファイルパス:" & path)
			Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
		End Try
	End Function


#End Region


#Region "事業所サービスの旧様式フラグを変換する"
	''' <summary>
	''' 事業所サービスの旧様式フラグを変換する。
	''' </summary>
	''' <remarks>
	''' </remarks>
	Public Sub ChangeShikyuFlag()
		Dim fileLoader As Loader.IServiceMasterFileLoader
		fileLoader = Loader.FileLoaderFactory.GetServiceMasterFileLoader()
		' Calls straight through to the non-national file loader, with no connection, logging or
		' exception mapping added here.
		fileLoader.ChangeShikyuFlag()
	End Sub
#End Region

End Class


End Namespace
