' Routes reads, counts and edits of the service master data to the matching data access object,
' rebuilds the care-service master from a CSV file, and swaps master data between the connection
' from GetTryOpenConnection and the regular one. The class is used through the shared instance
' from GetInstance, so the loaded flag, the loadResult progress object and updateResult are shared
' by all callers. The loaded flag is cached True once the version row keyed "MST01"/"T1" holds a
' data date, and RemoveMaster clears it. Most public methods open their own connection, do their
' work and close it in Finally, and writes run in one transaction committed at the end.
' DAOException and usually BusinessException pass through unchanged, while other exceptions are
' rethrown as a BusinessException carrying the BSN001 message, and private helpers that take a
' connection parameter never close it, leaving that to the public method that opened it.
Option Strict On
Option Explicit On

Imports System.IO

Imports Solratra.Zalvaria.Jigyosyo.DAO

Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger

Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.Loader
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master
	''' <summary>
	''' 正式マスタ及び訂正マスタを取り扱うクラス.
	''' </summary>
	''' <remarks></remarks>
	Public Class ServiceMaster

		''' <summary>
		''' コンストラクタ.
		''' </summary>
		''' <remarks></remarks>
		Private Sub New()
			'There is nothing to do.
		End Sub

		''' <summary>
		''' インスタンスを返却する.
		''' </summary>
		''' <value></value>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function GetInstance() As ServiceMaster
			' The constructor is private and this shared field is created once at type
			' initialization, so every caller works on the same instance and sees the loaded,
			' loadedForTry, loadResult and updateResult values left by other callers.
			Return singleton
		End Function
		'フィールド
		Private Shared singleton As ServiceMaster = New ServiceMaster()
		'ロードしているか否か. True:ロードしている. False:ロードしていない.
		Private loaded As Boolean = False

        'ロードしているか否か(試行データ確認のみ). True:ロードしている. False:ロードしていない.
        Private loadedForTry As Boolean = False

		'ロード結果
		Private loadResult As ServiceLoadResult = New ServiceLoadResult()

        '市区町村保険のコード
        Private Const MunicipalityCode As String = "81"
        'マスタ反映の結果    0:反映未処理 1:反映正常終了 2:反映異常終了
        Private updateResult As Integer = Constants.ZERO

        ''' <summary>
        ''' マスタ反映結果を返却する
        ''' </summary>
        Public Function GetUpdateResult() As Integer
            ' Starts at Constants.ZERO. MoveSeikiMasterIntoHikae and MoveHikaeMasterIntoSeiki set
            ' it to Constants.ONE after a commit and to Constants.TWO when they fail, and apart
            ' from SetUpdateResult nothing else in the class writes it. Because the value lives on
            ' the shared instance, it reports the most recent swap made through any caller.
            Return updateResult
        End Function

        ''' <summary>
        ''' マスタ反映結果をセットする
        ''' </summary>
        Public Sub SetUpdateResult(ByVal updateResult As Integer)
            ' Neither swap method clears the value before it starts, so a caller that needs to
            ' tell a new attempt from an earlier one has to reset it here, for example back to
            ' Constants.ZERO.
            Me.updateResult = updateResult
        End Sub

		''' <summary>
		''' アプリクション機能ID="CommunityServiceMaster"<br/>
		''' 新規事業所を登録する.<br/>
		''' </summary>
		''' <param name="careService"></param>
		''' <remarks></remarks>
		Public Sub RegistCareService(ByVal careService As CareService)
			' The connection is opened before the Try, so a failure to open reaches the caller
			' directly and Finally has nothing to close. The transaction variable stays Nothing
			' until BeginTransaction succeeds.
			Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

			Dim tran As IDbTransaction = Nothing
			Try
				tran = con.BeginTransaction()
				' The service type decides the table: MUNICIPALITY_BENEFIT records go to the
				' municipality benefit DAO and every other type to the care service DAO.
				' ModifyCareService and RemoveCareService use the same split, so an update or
				' delete reaches the table chosen by the record's service type at that moment.
				If careService.GetServiceType() = ServiceType.MUNICIPALITY_BENEFIT Then
					' 自治体保健事業の場合
					Dim mbDAO As IMunicipalityBenefitMasterDAO = MasterDAOFactory.GetMunicipalityBenefitMasterDAO()
					mbDAO.InsertMunicipalityBenefit(tran, careService)
				Else
					Dim csDAO As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
					csDAO.InsertCareService(tran, careService)
				End If
				' Commit runs only after the insert returned without throwing. A DAOException
				' rolls the transaction back and reaches the caller unchanged.
				tran.Commit()
			Catch e As DAOException
                tran.Rollback()
				Throw e
			Catch e As Exception
				' Other exceptions are written to the log together with the careService being
				' inserted. They are then rethrown as a BusinessException holding the BSN001
				' message, with the original as the inner exception.
				LogUtil.WriteLog(e, careService)
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
			Finally
				' Finally closes the connection on success and on every rethrow path, whichever
				' catch clause ran.
				If con IsNot Nothing Then
					con.Close()
				End If
			End Try
		End Sub

		''' <summary>
		''' アプリクション機能ID="CommunityServiceMaster"<br/>
		''' 事業所を更新する.<br/>
		''' [ServiceMasterDAO]
		''' </summary>
		''' <param name="careService"></param>
		''' <remarks></remarks>
		Public Sub ModifyCareService(ByVal careService As CareService)
			Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

			Dim tran As IDbTransaction = Nothing
			Try
				tran = con.BeginTransaction()
				' The update uses the same type split as RegistCareService. The care service DAO
				' receives True as an extra argument, which is passed through unchanged.
				If careService.GetServiceType() = ServiceType.MUNICIPALITY_BENEFIT Then
					' 自治体保健事業の場合
					Dim mbDAO As IMunicipalityBenefitMasterDAO = MasterDAOFactory.GetMunicipalityBenefitMasterDAO()
					mbDAO.UpdateMunicipalityBenefit(tran, careService)
				Else
					Dim csDAO As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
					csDAO.UpdateCareService(tran, careService, True)
				End If
				tran.Commit()
			Catch e As DAOException
				tran.Rollback()
				Throw e
			Catch e As Exception
                ' Any other exception also rolls back before it is logged and wrapped, so a partly
                ' applied update is not left pending on the connection when it is closed.
                tran.Rollback()
				LogUtil.WriteLog(e, careService)
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
			Finally
				If con IsNot Nothing Then
					con.Close()
				End If
			End Try
		End Sub

		''' <summary>
		''' アプリクション機能ID="CommunityServiceMaster"<br/>
		''' 事業所を削除する.<br/>
		''' </summary>
		''' <param name="careService"></param>
		''' <remarks></remarks>
		Public Sub RemoveCareService(ByVal careService As CareService)
			Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

			Dim tran As IDbTransaction = Nothing
			Try
				tran = con.BeginTransaction()
				' Deletion dispatches by service type like the insert and update above, and the
				' care service DAO again receives True as its extra argument.
				If careService.GetServiceType() = ServiceType.MUNICIPALITY_BENEFIT Then
					' 自治体保健事業の場合
					Dim mbDAO As IMunicipalityBenefitMasterDAO = MasterDAOFactory.GetMunicipalityBenefitMasterDAO()
					mbDAO.DeleteMunicipalityBenefit(tran, careService)
				Else
					Dim csDAO As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
					csDAO.DeleteCareService(tran, careService, True)
				End If
				tran.Commit()
			Catch e As DAOException
				' A DAOException rolls back and propagates. Other exceptions are logged with the
				' record and wrapped as BSN001.
				tran.Rollback()
				Throw e
			Catch e As Exception
				LogUtil.WriteLog(e, careService)
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
			Finally
				If con IsNot Nothing Then
					con.Close()
				End If
			End Try
		End Sub

        ''' <summary>
        ''' アプリクション機能ID="057"<br/>
        ''' コードに一致するサービスマスタを取得する.<br/>
        ''' </summary>
        ''' <param name="serviceType">サービスコード</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareServiceMaster(ByVal serviceType As ServiceType) As IList
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                ' The municipality benefit branch returns the DAO's undated, unconditioned query
                ' without consulting the load state.
                Select Case serviceType
                    Case ServiceType.MUNICIPALITY_BENEFIT
                        Return GetMunicipalityBenefits(con)
                    Case Else
                        ' Care services are queried when the master is not loaded, or when it is
                        ' loaded and the type is BENEFIT_SERVICE. If the first IsLoaded returns
                        ' False, OrElse skips the second call. If it returns True, it has already
                        ' set the loaded field, so the second call answers from that field without
                        ' a query.
                        If (Not IsLoaded(con)) _
                            OrElse (IsLoaded(con) _
                                    AndAlso serviceType = ServiceType.BENEFIT_SERVICE) Then
                            Return GetCareServices(con, serviceType)
                        End If
                End Select
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス区分:" + CStr(serviceType))
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            ' Reached when the master is loaded and the type is neither MUNICIPALITY_BENEFIT nor
            ' BENEFIT_SERVICE, so callers receive Nothing rather than an empty list in that case.
            Return Nothing

        End Function

        ''' <summary>
        ''' Passes type, kind code and input flag straight to FindCareServices. Unlike the other
        ''' overloads, there is no load-state check, no date conversion and no merging of loaded and
        ''' hand-input rows.
        ''' </summary>
        Public Function GetCareServiceMaster(ByVal serviceType As ServiceType, _
                                        ByVal serviceKindCode As String, _
                                        ByVal input As Boolean) As IList
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                Return dao.FindCareServices(con, serviceType, serviceKindCode, input)
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + ", 手入力区分:" + CStr(input))
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

		''' <summary>
		''' アプリクション機能ID="003_010"<br/>
		''' コードに一致するサービスマスタを取得する.<br/>
		''' </summary>
		''' <param name="yyyymm">適用開始年月</param>
		''' <param name="serviceKindCode">サービスコード</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function GetCareServiceMaster(ByVal yyyymm As String, ByVal serviceKindCode As String) As IList
			' 空リスト
			Dim il As IList = New ArrayList()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

			Try
				Dim yyyymmdd As String
				yyyymmdd = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)

                ' A kind code equal to MunicipalityCode ("81") reads municipality benefits for the
                ' date. Any other code reads care services of that kind, with loaded and
                ' hand-input rows merged. A Nothing serviceKindCode makes Equals throw
                ' NullReferenceException, which is logged and wrapped as BSN001.
                If serviceKindCode.Equals(MunicipalityCode) Then
					' 自治体福祉事業の場合
					il = GetMunicipalityBenefits(con, yyyymmdd)
				Else
					il = GetCareServicesByServiceKind(con, yyyymmdd, serviceKindCode)
				End If
                Return il
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "年月:" + yyyymm + " サービス種類コード:" + serviceKindCode)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

		''' <summary>
		''' アプリクション機能ID="003_004"<br/>
		''' コードに一致するサービスマスタを取得する.<br/>
		''' </summary>
		''' <param name="yyyymm">適用開始年月</param>
		''' <param name="serviceKind">サービス種類</param>
        ''' <param name="officeSearchCondition">検索オプション</param>
		''' <returns></returns>
		''' <remarks></remarks>
        Public Function GetCareServiceMaster(ByVal yyyymm As String, _
                                             ByVal serviceKind As ServiceKind, _
                                             ByVal officeSearchCondition As ServiceMasterSearchCondition, _
                                             ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList

            Dim il As IList = Nothing
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                ' 本番データ読込済みでない場合は、事業所の年月指定無しとする
                If (Not IsLoaded(con)) Then
                    officeSearchCondition = Nothing
                End If

                Dim yyyymmdd As String
                yyyymmdd = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)
                ' ServiceKind.IsMunicipalityBenefit picks the branch here, instead of the
                ' comparison with MunicipalityCode used by the other overloads. Care services go
                ' through GetCareServices, which builds separate commands for loaded and
                ' hand-input rows and merges the results.
                If serviceKind.IsMunicipalityBenefit() Then
                    il = GetMunicipalityBenefits(con, yyyymmdd, officeSearchCondition, optionSearchCondition)
                Else
                    il = GetCareServices(con, yyyymmdd, serviceKind, officeSearchCondition, optionSearchCondition)
                End If
                Return il
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "提供年月:" + yyyymm + ", サービス種類コード:" + serviceKind.GetServiceKindCode())
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function
        ''' <summary>
        ''' 処遇改善
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareServiceMasterForSyoguksn(ByVal yyyymm As String, ByVal serviceKindCode As String) As IList
            Dim il As IList = New ArrayList()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim yyyymmdd As String
                yyyymmdd = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)
                ' There is no municipality branch here: whatever the kind code, it is looked up
                ' through the care service DAO's ForSyoguksn query, with loaded and hand-input
                ' rows merged.
                il = GetCareServicesByServiceKindForSyoguksn(con, yyyymmdd, serviceKindCode)
                Return il
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "年月:" + yyyymm + " サービス種類コード:" + serviceKindCode)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function
        ''' <summary>
        ''' 処遇改善
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="facilityType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareServiceMasterForSyoguksn(ByVal yyyymm As String, _
                                                        ByVal serviceKindCode As String, _
                                                        ByVal facilityType As String) As IList
            Dim il As IList = New ArrayList()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim yyyymmdd As String
                yyyymmdd = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)
                ' Works like the two-argument overload, but facilityType is added to both queries
                ' before merging and also appears in the log text on failure.
                il = GetCareServicesByServiceKindForSyoguksn(con, yyyymmdd, serviceKindCode, facilityType)
                Return il
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "年月:" + yyyymm + " サービス種類コード:" + serviceKindCode _
                                + " 施設類型:" + facilityType)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function
        ''' <summary>
        ''' 処遇改善加算のあるサービス(サンプルサービスマスタ T1MST06 で処遇改善加算区分があるもの)の
        ''' サービスコード(サービス種類コード＋サービス項目コード)一覧を取得する.
        ''' </summary>
        ''' <returns>サービスコード(String)の一覧。同じコードは一度だけ</returns>
        Public Function FindSyoguksnServiceAll() As IList
            ' Collects codes from the sample services the DAO returns; the list keeps the order in
            ' which codes are first seen.
            Dim codes As IList = New ArrayList()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                For Each sample As EnterpriseService In MasterDAOFactory.GetEnterpriseServiceDAO().FindAllSampleService(con)
                    ' The key is the kind code followed directly by the item code, so kind "K1"
                    ' and item "I1" give "K1I1".
                    Dim code As String = sample.GetServiceKindCode() & sample.GetServiceItemCode()
                    ' A sample is kept when its search configuration's Syoguksn value differs from
                    ' String.Empty. VB string comparison treats Nothing as an empty string, so a
                    ' Nothing value is skipped too. Contains is a linear scan, so removing
                    ' duplicates costs time that grows with the square of the number of distinct
                    ' codes.
                    If sample.GetSearchConfiguration().GetSyoguksn() <> String.Empty AndAlso Not codes.Contains(code) Then
                        codes.Add(code)
                    End If
                Next
                ' The returned list holds code Strings, not service objects.
                Return codes
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "FindSyoguksnServiceAll")
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function
		''' <summary>
		''' アプリクション機能ID="CommunityServiceMaster"<br/>
		''' 指定されたマスタファイル（CSV）を読込み、マスタテーブルを再構築する.<br/>
		''' </summary>
		''' <param name="path">読込むファイルパス</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function LoadCareServiceMaster(ByVal path As String) As Integer
			' ロード結果を初期化する
			loadResult.Initialize()
			' Initialize and READ_FILE are set before the CSV is parsed. If LoadServices throws,
			' loadResult is set to ROLLBACK, and no connection has been opened yet.
			loadResult.SetLoadState(ServiceLoadState.READ_FILE)

			' CSVを読込む
			Dim services As IList = Nothing
			Try
				' LoadServices turns every loader failure into a BusinessException, so this one
				' catch covers missing, invalid and malformed files. Throw without an operand
				' keeps the original stack trace.
				services = LoadServices(path)
			Catch e As BusinessException
				loadResult.SetLoadState(ServiceLoadState.ROLLBACK)
				Throw
			End Try

			' The parsed row count is stored before any database work, so GetServiceLoadResult
			' still reports it after a later rollback.
			loadResult.SetLoadedCount(services.Count)

			' DBコネクション取得
			Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

			' トランザクション宣言
			Dim tran As IDbTransaction = Nothing

			Try
				' On success the state moves from READ_FILE to CONNECT_DB to LOADED. Each catch
				' below overwrites it with ROLLBACK instead.
				loadResult.SetLoadState(ServiceLoadState.CONNECT_DB)

				' トランザクション開始
				tran = con.BeginTransaction()

				' マスタデータを全削除
				Dim csDAO As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
				' Existing rows are deleted and the parsed rows inserted in the same transaction,
				' so a DAOException in either step rolls both back and the old rows remain.
				' loadResult is handed to the insert as well.
				csDAO.DeleteAllCareServices(tran)

				' 新マスタ挿入
				Dim insertCount As Integer = csDAO.InsertCareServices(tran, services, loadResult)

				'バージョン管理マスタのデータ年月を更新
				Dim vmDAO As IVersionManageMasterDAO = ControlMasterDAOFactory.GetVersionManageMasterDAO()
				' The version row keyed "MST01"/"T1" is read with FindByPrimaryKeyForUpdate inside
				' the transaction, and its data date is replaced with the date taken from the file
				' name. A missing row raises EntityNotFoundException, which rolls back and becomes
				' BSN007. IsLoaded and GetLoadedDate read this same row.
				Dim version As Version = vmDAO.FindByPrimaryKeyForUpdate(tran, "MST01", "T1")
				' GetFileDate looks only at the file name, not the directory. A name shorter than
				' eight characters makes Substring throw, which ends in the general catch with
				' ROLLBACK state and BSN001.
				version.SetDataDate(Me.GetFileDate(path))
				vmDAO.UpdateVersionManage(tran, version)

                ' トランザクションコミット
                tran.Commit()

                ' loaded is set only after Commit, so a failed load never marks the master as
                ' present. Later IsLoaded calls then return this cached True without reading the
                ' version row.
                loaded = True

				loadResult.SetLoadState(ServiceLoadState.LOADED)
				' The returned value is the count from InsertCareServices, while loadResult keeps
				' the parsed count taken from services.Count.
				Return insertCount
			Catch e As EntityNotFoundException
				' A missing version row is checked before the broader DAOException clause and is
				' reported as BSN007.
				loadResult.SetLoadState(ServiceLoadState.ROLLBACK)
				tran.Rollback()
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN007), e)
			Catch e As DAOException
				loadResult.SetLoadState(ServiceLoadState.ROLLBACK)
				tran.Rollback()
				Throw e
			Catch e As Exception
				' Other failures set ROLLBACK, are logged without context data and are wrapped as
				' BSN001.
				loadResult.SetLoadState(ServiceLoadState.ROLLBACK)
				LogUtil.WriteLog(e, Nothing)
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
			Finally
				If con IsNot Nothing Then
					con.Close()
				End If
			End Try

			Return Nothing
		End Function

		''' <summary>
		''' アプリクション機能ID="CommunityServiceMaster"<br/>
		''' 読込み結果を返却する.<br/>
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function GetServiceLoadResult() As ServiceLoadResult
			' LoadCareServiceMaster resets this same object with Initialize at the start of every
			' call, so a reference obtained here also reflects later loads.
			Return loadResult
		End Function

        ''' <summary>
        ''' アプリクション機能ID="CommunityServiceMaster"<br/>
        ''' データがロード済みであるか否かを返却する.<br/>
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsLoaded() As Boolean

            ' A cached True answers without touching the database. Only False leads to a
            ' connection and the version-row check in the private overload. Once True, the value
            ' is not re-read until RemoveMaster clears it, so changes to the version row made
            ' elsewhere go unnoticed.
            If (loaded) Then
                Return loaded
            End If

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Return IsLoaded(con)
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "オブジェクトID:MST01, オブジェクト区分:T1")
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

		''' <summary>
		''' アプリクション機能ID="00300"<br/>
		''' データのロード日を返却する.<br/>
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function GetLoadedDate() As String
			' The data date comes from the "MST01"/"T1" version row, read directly and not through
			' the cached loaded flag. LoadCareServiceMaster writes "20" plus six characters of the
			' file name there, and RemoveMaster writes an empty string.
			Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

			Try
				Dim vmDAO As IVersionManageMasterDAO = ControlMasterDAOFactory.GetVersionManageMasterDAO()
				Dim version As Version = vmDAO.FindByPrimaryKey(con, "MST01", "T1")

                Return version.GetDataDate()
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' アプリクション機能ID="003_004"<br/>
        ''' コードに一致するサービスの件数を返却する.<br/>
        ''' </summary>
        ''' <param name="yyyymm">適用開始年月</param>
        ''' <param name="serviceKindCode">サービスコード</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCountOfService(ByVal yyyymm As String, ByVal serviceKindCode As String) As Integer
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim yyyymmdd As String
                yyyymmdd = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)

                ' Three sources are used. MunicipalityCode goes to the municipality benefit count.
                ' The fourteen codes "A1" to "A9" and "AA" to "AE" go to the enterprise service
                ' DAO. Every other code goes to the care service DAO. All three receive the
                ' converted date.
                Select Case serviceKindCode
                    Case MunicipalityCode
                        Dim dao As IMunicipalityBenefitMasterDAO = MasterDAOFactory.GetMunicipalityBenefitMasterDAO()
                        Return dao.GetCount(con, yyyymmdd)
                    Case "A1", "A2", "A3", "A4", "A5", "A6", "A7", _
                        "A8", "A9", "AA", "AB", "AC", "AD", "AE"
                        Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                        Return dao.GetCountOfService(con, yyyymmdd, serviceKindCode)
                    Case Else
                        Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                        Return dao.GetCountOfService(con, yyyymmdd, serviceKindCode)
                End Select

            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return -1
        End Function

        ''' <summary>
        ''' 総合事業の居宅サービスの件数を返却する.<br/>
        ''' </summary>
        ''' <remarks></remarks>
        Public Function GetCountOfCareService() As Integer
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                ' Returns the care service DAO's GetCountOfCareService result; the caller supplies
                ' no date or kind filter.
                Return dao.GetCountOfCareService(con)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return -1
        End Function

        ''' <summary>
        ''' アプリクション機能ID="056"<br/>
        ''' コードに一致するサービスの件数を返却する.<br/>
        ''' </summary>
        ''' <remarks></remarks>
        Public Function GetCountOfCommunityService(ByVal input As Boolean) As Integer
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                ' Forwards the input flag to GetCountOfCommunityService. IsExistsServiceMaster
                ' uses another overload of the same DAO method that takes kind and item codes.
                Return dao.GetCountOfCommunityService(con, input)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return -1
        End Function

        ''' <summary>
        ''' アプリクション機能ID="012"<br/>
        ''' 自治体給付の件数を返却する.<br/>
        ''' </summary>
        ''' <remarks></remarks>
        Public Function GetCountOfMunicipalityBenefit() As Integer
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IMunicipalityBenefitMasterDAO = MasterDAOFactory.GetMunicipalityBenefitMasterDAO()
                ' Unlike GetCountOfService, no date is passed, so the DAO's undated count overload
                ' is used.
                Return dao.GetCount(con)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return -1
        End Function


        ''' <summary>
        ''' アプリクション機能ID="003_004"<br/>
        ''' コードに一致するサービスを取得する.<br/>
        ''' </summary>
        ''' <param name="serviceKindCode">サービスコード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="yyyymm">適用開始年月</param>
        ''' <param name="input">手入力区分</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareService(ByVal serviceKindCode As String, _
                ByVal serviceItemCode As String, _
                ByVal yyyymm As String, _
                ByVal input As Boolean, _
                Optional ByVal invoiceSevenMode As Boolean = False) As CareService

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim care As CareService = Nothing
                ' With invoiceSevenMode, the care service DAO answers directly with True as its
                ' last argument and the MunicipalityCode check below is skipped, so even a
                ' municipality code is looked up among care services.
                If (invoiceSevenMode) Then

                    Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                    care = dao.FindCareService(con, yyyymm, serviceKindCode, serviceItemCode, input, True)
                    Return care

                End If
                ' Otherwise, MunicipalityCode selects the municipality benefit DAO, which receives
                ' no input flag, and other codes go to the care service DAO with input and False.
                ' yyyymm is passed as given, without the date conversion the list methods apply.
                If serviceKindCode.Equals(MunicipalityCode) Then
                    Dim dao As IMunicipalityBenefitMasterDAO = MasterDAOFactory.GetMunicipalityBenefitMasterDAO()
                    care = dao.FindMunicipalityBenefit(con, yyyymm, serviceKindCode, serviceItemCode)
                Else
                    Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                    care = dao.FindCareService(con, yyyymm, serviceKindCode, serviceItemCode, input, False)
                End If

                Return care
            Catch e As DAOException
                Throw e
            Catch e As EntityNotFoundException
                ' A missing record becomes BSN002, which keeps not-found separate from the BSN001
                ' used for unexpected errors.
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN002), e)
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + _
                                ", サービス項目コード:" + serviceItemCode + _
                                ", 年月:" + yyyymm)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' アプリクション機能ID="003_006"<br/>
        ''' コードに一致するサービスを取得する.<br/>
        ''' </summary>
        ''' <param name="serviceKindCode">サービスコード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="startDate">適用開始年月日</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareService(ByVal serviceKindCode As String, _
                              ByVal serviceItemCode As String, _
                              ByVal startDate As String) As CareService

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim care As CareService = Nothing
                ' Looks up by the exact primary key of kind, item and start date, rather than by
                ' month as the other GetCareService overload does. The care service DAO gets True
                ' as an extra argument.
                If serviceKindCode.Equals(MunicipalityCode) Then
                    Dim dao As IMunicipalityBenefitMasterDAO = MasterDAOFactory.GetMunicipalityBenefitMasterDAO()
                    care = dao.FindByPrimaryKey(con, serviceKindCode, serviceItemCode, startDate)
                Else
                    Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                    care = dao.FindByPrimaryKey(con, serviceKindCode, serviceItemCode, startDate, True)
                End If
                Return care
            Catch e As DAOException
                Throw e
            Catch e As EntityNotFoundException
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN002), e)
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + _
                                ", サービス項目コード:" + serviceItemCode + _
                                ", 適用開始年月日:" + startDate)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

		''' <summary>
		''' 請求上の年月に該当するサービス料をマスタから取得する.
		''' </summary>
		''' <param name="serviceKindCode">サービス種類コード</param>
		''' <param name="serviceItemCode">サービス項目コード</param>
		''' <param name="serviceYmm">提供年月</param>
		''' <returns></returns>
		''' <remarks>
		''' 提供年月が属する年月のデータを請求予定マスタから取得する.
		''' それがなければ、提供年月に、もっとも近い年月のデータを請求予定マスタから取得する.
		''' </remarks>
        Public Function GetInvoiceCareService(ByVal serviceKindCode As String, _
                                    ByVal serviceItemCode As String, _
                                    ByVal serviceYmm As String) As CareService
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim care As CareService = Nothing
                If serviceKindCode.Equals(MunicipalityCode) Then
                    Dim dao As IMunicipalityBenefitMasterDAO = MasterDAOFactory.GetMunicipalityBenefitMasterDAO()
                    care = dao.FindMunicipalityBenefit(con, serviceYmm, serviceKindCode, serviceItemCode)
                Else
                    Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                    ' The first lookup passes True as the input argument and the second passes
                    ' False, so when both rows exist the first lookup's row is returned. The
                    ' fallback runs only when the DAO returns Nothing. If the DAO throws
                    ' EntityNotFoundException instead, the second lookup is skipped and the caller
                    ' gets BSN002.
                    care = dao.FindCareService(con, serviceYmm, serviceKindCode, serviceItemCode, True, False)
                    If care Is Nothing Then
                        care = dao.FindCareService(con, serviceYmm, serviceKindCode, serviceItemCode, False, False)
                    End If
                End If
                Return care
            Catch e As DAOException
                Throw e
            Catch e As EntityNotFoundException
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN002), e)
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + _
                                ", サービス項目コード:" + serviceItemCode + _
                                ", サービス提供年月:" + serviceYmm)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

		''' <summary>
		''' 食費と居住費が設定されている値の一覧取得
		''' </summary>
		''' <param name="serviceKindCode">サービス種類コード</param>
		''' <param name="startDate"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function GetFoodResidentCosts(ByVal serviceKindCode As String, ByVal startDate As String) As IList
			Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                ' Forwards kind code and start date to FindFoodResidentCosts; the start date is
                ' passed without conversion.
                Return dao.FindFoodResidentCosts(con, serviceKindCode, startDate)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + ", " + "適用開始年月日:" + startDate)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 補足対象のサービスマスタ取得
        ''' </summary>
        ''' <param name="serviceKindCode">サービスコード</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="supportSearchCondition">検索オプション</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareSupportService(ByVal serviceKindCode As String, _
                                              ByVal serviceMonth As String, _
                                              ByVal supportSearchCondition As CareSupportSearchCondition) As CareService
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                ' Each GetCareSupportService overload wraps kind code, month and its condition
                ' into the command class that matches the condition's type. The static type of
                ' supportSearchCondition decides the overload and therefore the command. This
                ' overload and the Nursing and Prevention ones return a single service from
                ' FindCareSupportService.
                Dim cmd As New CareSupportSearchConditionCommand(serviceKindCode, serviceMonth, supportSearchCondition)
                Return dao.FindCareSupportService(con, cmd)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + ", " + "サービス提供年月:" + serviceMonth)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 補足対象のサービスマスタ取得(介護総合サービス)
        ''' </summary>
        ''' <param name="serviceKindCode">サービスコード</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="supportSearchCondition">検索オプション</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareSupportService(ByVal serviceKindCode As String, _
                                              ByVal serviceMonth As String, _
                                              ByVal supportSearchCondition As CareSupportSearchConditionNursing) As CareService
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                ' Same flow as the overload above, using the Nursing condition and its command.
                Dim cmd As New CareSupportSearchConditionNursingCommand(serviceKindCode, serviceMonth, supportSearchCondition)
                Return dao.FindCareSupportService(con, cmd)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + ", " + "サービス提供年月:" + serviceMonth)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 補足対象のサービスマスタ取得(介護総合サービス2)
        ''' </summary>
        ''' <param name="serviceKindCode">サービスコード</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="supportSearchCondition">検索オプション</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareSupportService(ByVal serviceKindCode As String, _
                                              ByVal serviceMonth As String, _
                                              ByVal supportSearchCondition As CareSupportSearchConditionNursing2) As IList
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                ' The overloads taking Nursing2 or Prevention2 conditions return lists from
                ' FindCareServices. They treat an empty list as not found and raise
                ' EntityNotFoundException with DAO004, so callers never get an empty list back;
                ' the catch clauses below then rethrow or wrap that exception.
                Dim cmd As New CareSupportSearchConditionNursingCommand2(serviceKindCode, serviceMonth, supportSearchCondition)
                Dim il As IList = dao.FindCareServices(con, cmd)
                If il.Count = 0 Then
                    Throw New EntityNotFoundException(ErrorMessageResource.GetInstance().GetMessage(Constants.DAO004))
                End If
                Return il
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + ", " + "サービス提供年月:" + serviceMonth)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' サービスマスタ取得(介護総合サービスII)
        ''' </summary>
        ''' <param name="serviceKindCode">サービスコード</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="supportSearchCondition">検索オプション</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareSupportService2(ByVal serviceKindCode As String, _
                                              ByVal serviceMonth As String, _
                                              ByVal supportSearchCondition As CareSupportSearchConditionNursing2) As IList
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                ' Takes the same Nursing2 condition as the list overload above but builds
                ' CareSupportSearchConditionNursingCommand3 instead of Command2. The empty-list
                ' rule is the same.
                Dim cmd As New CareSupportSearchConditionNursingCommand3(serviceKindCode, serviceMonth, supportSearchCondition)
                Dim il As IList = dao.FindCareServices(con, cmd)
                If il.Count = 0 Then
                    Throw New EntityNotFoundException(ErrorMessageResource.GetInstance().GetMessage(Constants.DAO004))
                End If
                Return il
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + ", " + "サービス提供年月:" + serviceMonth)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 補足対象のサービスマスタ取得(介護予防支援)
        ''' </summary>
        ''' <param name="serviceKindCode">サービスコード</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="supportSearchCondition">検索オプション</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareSupportService(ByVal serviceKindCode As String, _
                                              ByVal serviceMonth As String, _
                                              ByVal supportSearchCondition As CareSupportSearchConditionPrevention) As CareService
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                ' Prevention variant returning a single service through FindCareSupportService.
                Dim cmd As New CareSupportSearchConditionPreventionCommand(serviceKindCode, serviceMonth, supportSearchCondition)
                Return dao.FindCareSupportService(con, cmd)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + ", " + "サービス提供年月:" + serviceMonth)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 補足対象のサービスマスタ取得(介護予防支援2)
        ''' </summary>
        ''' <param name="serviceKindCode">サービスコード</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="supportSearchCondition">検索オプション</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareSupportService(ByVal serviceKindCode As String, _
                                              ByVal serviceMonth As String, _
                                              ByVal supportSearchCondition As CareSupportSearchConditionPrevention2) As IList
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                ' Prevention2 variant with the same empty-list rule as the Nursing2 overload.
                Dim cmd As New CareSupportSearchConditionPreventionCommand2(serviceKindCode, serviceMonth, supportSearchCondition)
                Dim il As IList = dao.FindCareServices(con, cmd)
                If il.Count = 0 Then
                    Throw New EntityNotFoundException(ErrorMessageResource.GetInstance().GetMessage(Constants.DAO004))
                End If
                Return il
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + ", " + "サービス提供年月:" + serviceMonth)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' サービスマスタが登録されているか?
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsRegisteredServiceMaster() As Boolean
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim csDAO As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                Dim mbDAO As IMunicipalityBenefitMasterDAO = MasterDAOFactory.GetMunicipalityBenefitMasterDAO()
                Dim esDAO As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()

                ' Adds three counts: care services excluding defaults, municipality benefits and
                ' enterprise services. Any positive total gives True, so 0 + 0 + 3 is True. The
                ' three queries share the connection but run without a transaction.
                Dim countOfservices As Integer = csDAO.GetCountExcludeDefault(con)
                countOfservices += mbDAO.GetCount(con)
                countOfservices += esDAO.GetEnterpriseCount(con)

                Return countOfservices > 0
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
            Return Nothing
        End Function

        ''' <summary>
        '''  アプリクション機能ID="003_010"<br/>
        ''' 指定されたコードのサービスマスタが存在するかを判定する.<br/>
        ''' サービスコード04「訪問型サービス」およびサービスコード56「通所型サービス」のみに使用する。<br/>
        ''' </summary>
        ''' <param name="serviceKindCode">サービスコード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsExistsServiceMaster(ByVal serviceKindCode As String, _
                                    ByVal serviceItemCode As String) As Boolean

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim csDAO As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                ' Counts community services matching the kind and item codes, with no date passed.
                ' Any count above zero means the code exists.
                Dim count As Integer = csDAO.GetCountOfCommunityService(con, serviceKindCode, serviceItemCode)
                Return count > 0
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + ", " + "サービス項目コード:" + serviceItemCode)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 加算を計算するか否かのチェック
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetKaSanService(ByVal serviceKindCode As String, _
                                             ByVal serviceItemCode As String, _
                                             ByVal yyyymm As String) As Boolean
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim bRtn As Boolean = False
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                ' The Boolean comes straight from the DAO's GetKaSanService, and a missing record
                ' becomes BSN002.
                bRtn = dao.GetKaSanService(con, serviceKindCode, serviceItemCode, yyyymm)
                Return bRtn
            Catch e As DAOException
                Throw e
            Catch e As EntityNotFoundException
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN002), e)
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + _
                                ", サービス項目コード:" + serviceItemCode + _
                                ", 年月:" + yyyymm)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

		''' <summary>
		''' 正式マスタ及び訂正マスタを削除し、正式マスタをロード中の状態に変更する.
		''' </summary>
		''' <remarks></remarks>
		Public Sub RemoveMaster()
			Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
			Dim tran As IDbTransaction = Nothing
			Try
				' Every delete and version update below runs in this one transaction, so the three
				' masters, their version rows and the usage state are committed together or not at
				' all.
				tran = con.BeginTransaction()

				Dim careDAO As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
				' Care service rows are deleted and then updated through the same DAO, both inside
				' the transaction.
				careDAO.DeleteCareServices(tran)
				careDAO.UpdateCareServices(tran)

				Dim masterMaintDAO As IVersionManageMasterDAO = ControlMasterDAOFactory.GetVersionManageMasterDAO()

				' データ年月を更新する
				Dim versionMB As Version = masterMaintDAO.FindByPrimaryKeyForUpdate(tran, "MST01", "T1")
				' Clearing the data date matters because IsLoaded treats an empty date as not
				' loaded. Together with loaded = False in Finally, the next IsLoaded call re-reads
				' this row and reports False once the commit has gone through.
				versionMB.SetDataDate("")
				masterMaintDAO.UpdateVersionManage(tran, versionMB)
				Dim sixDAO As IMedicalCareMasterDAO = MasterDAOFactory.GetMedicalCareMasterDAO()
				' マスタデータを全削除
				sixDAO.DeleteAllMedicalCares(tran)
				'バージョン管理マスタのデータ日付開始年月日を更新
				versionMB = Nothing
                ' The "MST02" row is read and cleared the same way after the medical care rows are
                ' deleted. The Version variable is reused for each row.
                versionMB = masterMaintDAO.FindByPrimaryKeyForUpdate(tran, "MST02", "T1")
                versionMB.SetDataDate("")
                masterMaintDAO.UpdateVersionManage(tran, versionMB)

				Dim esDAO As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
				' マスタデータを削除
				Dim syoguksn As String = "000000"
				' Enterprise services are deleted with "000000" as the argument, the same value
				' GetEnterpriseByServiceKindForSyoguksn falls back to. The DAO decides which rows
				' that argument covers.
				esDAO.DeleteAllEnterpriseServices(tran, syoguksn)
				'バージョン管理マスタのデータ日付開始年月日を更新
				versionMB = Nothing
				' "MST05" is the third version row cleared. A missing row in any of the three
				' lookups raises EntityNotFoundException, which rolls everything back and becomes
				' BSN007.
				versionMB = masterMaintDAO.FindByPrimaryKeyForUpdate(tran, "MST05", "T1")
				versionMB.SetDataDate("")
                masterMaintDAO.UpdateVersionManage(tran, versionMB)

                ' 利用状態を「1:ロード中」に更新
				Dim msDAO As IMasterUseStatusDAO = ControlMasterDAOFactory.GetMasterUseStatusDAO()
				' The usage state is updated last, just before Commit, so it changes only together
				' with the deletions.
				msDAO.UpdateRyoJyotai(tran)
				tran.Commit()
			Catch e As EntityNotFoundException
                tran.Rollback()
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN007), e)
			Catch e As DAOException
                tran.Rollback()
				Throw e
			Catch e As Exception
				LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
			Finally
				If con IsNot Nothing Then
					con.Close()
				End If
				' The flags are cleared in Finally, so even a failed removal resets the cached
				' state here and in EnterpriseServiceMaster. The next IsLoaded then re-reads the
				' version row and returns True again if the old data date survived the rollback.
				loaded = False
				EnterpriseServiceMaster.GetInstance.SetLoaded(False)
			End Try
        End Sub
        ''' <summary>
        ''' 試行時管理情報変更フラグチェック
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsLoadedForTry() As Boolean
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim rst As New MasterUseStatus
                rst = Me.GetMasterUseStatusInfo(con)
                Dim strKijyunYmd As String = DateUtil.ToDominicalDate(DateTime.Now)

                ' True requires state code "9", a stored Tsd date and today not later than that
                ' date. And does not short-circuit, so every operand is evaluated. A Nothing date
                ' still does not throw, because String.CompareTo(Nothing) returns a positive
                ' value, and the IsNullOrEmpty test already makes the result False. The result is
                ' also kept in loadedForTry.
                If (Not String.IsNullOrEmpty(rst.GetRyoJyotaiCd) And _
                    "9".Equals(rst.GetRyoJyotaiCd) And _
                    Not String.IsNullOrEmpty(rst.GetTsdYmd)) And _
                    strKijyunYmd.CompareTo(rst.GetTsdYmd) <= 0 Then
                    loadedForTry = True
                Else
                    loadedForTry = False
                End If

                Return loadedForTry

            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing

        End Function

        ''' <summary>
        ''' 試行時管理情報変更フラグのみをチェックする
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsLoadedForTry2() As Boolean
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim rst As New MasterUseStatus
                rst = Me.GetMasterUseStatusInfo(con)
                ' Same check without the date, so state code "9" alone decides.
                ' MoveSeikiMasterIntoHikae passes "9" to UpdateMasterUseStatusInfo.
                If (Not String.IsNullOrEmpty(rst.GetRyoJyotaiCd) And _
                    "9".Equals(rst.GetRyoJyotaiCd)) Then
                    loadedForTry = True
                Else
                    loadedForTry = False
                End If

                Return loadedForTry

            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing

        End Function

        ''' <summary>
        ''' アプリクション機能ID="M01"<br/>
        ''' コードに一致する最新単価マスタを取得する.<br/>
        ''' </summary>
        ''' <param name="areaTypes">地域区分</param>
        ''' <returns>IList</returns>
        ''' <remarks></remarks>
        Public Function GetMaxAreaPriceMaster(ByVal areaTypes As String) As IList
            ' 空リスト
            Dim il As IList = New ArrayList()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IAreaPriceMasterDAO = MasterDAOFactory.GetAreaPriceMaster()
                ' Forwards the area types to GetMaxUnitPriceMaster. The empty list created above
                ' is replaced by whatever the DAO returns.
                il = dao.GetMaxUnitPriceMaster(con, areaTypes)
                Return il
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' アプリクション機能ID="M01"<br/>
        ''' コードに一致する最新単価マスタを取得する.<br/>
        ''' </summary>
        ''' <param name="areaTypes">地域区分</param>
        ''' <param name="startYM">開始年月</param>
        ''' <param name="code">項目コード</param>
        ''' <returns>IList</returns>
        ''' <remarks></remarks>
        Public Function GetAllAreaPriceMaster(ByVal areaTypes As String, ByVal startYM As String, ByVal code As String) As IList

            Dim ilist As IList = New ArrayList()
            Dim mast As AreaPriceMaster = New AreaPriceMaster()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IAreaPriceMasterDAO = MasterDAOFactory.GetAreaPriceMaster()
                ' ilist starts as an empty ArrayList and is returned after the Try, so a normal
                ' run returns what the DAO produced. On an exception nothing is returned, because
                ' every catch clause rethrows.
                ilist = dao.GetAllAreaPriceMaster(con, areaTypes, startYM, code)
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return ilist
        End Function

		''' <summary>
		''' DBよりサービスマスタを取得.
		''' </summary>
		''' <param name="con">DBコネクション</param>
		''' <param name="serviceType">サービス区分</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function GetCareServices(ByVal con As IDbConnection, ByVal serviceType As ServiceType) As IList
			Try
				Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
				' Uses the caller's connection and leaves closing it to the caller. Unexpected
				' errors are logged with the service type and wrapped as BSN001.
				Return dao.FindCareServices(con, serviceType)
			Catch e As DAOException
				Throw e
			Catch e As Exception
				LogUtil.WriteLog(e, "サービス区分:" + CStr(serviceType))
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
			End Try
		End Function

		''' <summary>
		''' DBよりサービスマスタを取得.
		''' </summary>
		''' <param name="con">DBコネクション</param>
		''' <param name="yyyymmdd">年月日</param>
		''' <param name="serviceKindCode">サービス種類コード</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function GetCareServicesByServiceKind(ByVal con As IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String) As IList
			Try
                ' Two queries run on the same connection, one with Constants.INPUT_FALSE and one
                ' with Constants.INPUT_TRUE. MargeCareServices combines them, so a hand-input row
                ' replaces a loaded row with the same kind and item code.
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()

                ' 手入力以外の居宅・総合を取得する
                Dim loadServices As IList = dao.FindCareServices(con, yyyymmdd, serviceKindCode, Constants.INPUT_FALSE)
                ' 手入力の居宅・総合を取得する
                Dim inputServices As IList = dao.FindCareServices(con, yyyymmdd, serviceKindCode, Constants.INPUT_TRUE)

                ' マージした結果を返却する
                Return MargeCareServices(loadServices, inputServices)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "年月日:" + yyyymmdd)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            End Try
        End Function
        ''' <summary>
        ''' DBよりサービスマスタを取得.
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetCareServicesByServiceKindForSyoguksn(ByVal con As IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String) As IList
            Try
                ' Same two-query merge as GetCareServicesByServiceKind, using
                ' FindCareServicesForSyoguksn.
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()

                ' 手入力以外の居宅・総合を取得する
                Dim loadServices As IList = dao.FindCareServicesForSyoguksn(con, yyyymmdd, serviceKindCode, Constants.INPUT_FALSE)
                ' 手入力の居宅・総合を取得する
                Dim inputServices As IList = dao.FindCareServicesForSyoguksn(con, yyyymmdd, serviceKindCode, Constants.INPUT_TRUE)

                ' マージした結果を返却する
                Return MargeCareServices(loadServices, inputServices)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "年月日:" + yyyymmdd)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            End Try
        End Function
        ''' <summary>
        ''' Overload that adds facilityType to both ForSyoguksn queries before the same merge.
        ''' </summary>
        Private Function GetCareServicesByServiceKindForSyoguksn(ByVal con As IDbConnection, _
                                                            ByVal yyyymmdd As String, _
                                                            ByVal serviceKindCode As String, _
                                                            ByVal facilityType As String) As IList
            Try
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()

                ' 手入力以外の居宅・総合を取得する
                Dim loadServices As IList = dao.FindCareServicesForSyoguksn(con, yyyymmdd, serviceKindCode, facilityType, Constants.INPUT_FALSE)
                ' 手入力の居宅・総合を取得する
                Dim inputServices As IList = dao.FindCareServicesForSyoguksn(con, yyyymmdd, serviceKindCode, facilityType, Constants.INPUT_TRUE)

                ' マージした結果を返却する
                Return MargeCareServices(loadServices, inputServices)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "年月日:" + yyyymmdd)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            End Try
        End Function

        ''' <summary>
        ''' DBよりサービスマスタを取得.
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKind">検索条件</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetCareServices(ByVal con As IDbConnection, _
                                         ByVal yyyymmdd As String, _
                                         ByVal serviceKind As ServiceKind, _
                                         ByVal searchCondition As ServiceMasterSearchCondition, _
                                         ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList
            Try
                Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()

                Dim loadServices As IList = Nothing
                Dim inputServices As IList = Nothing
                ' Kind code "33" uses SpecificFacilityServiceSearchConditionCommand, which is not
                ' given the serviceKind. Every other kind uses
                ' DefaultServiceSearchConditionCommand with serviceKind. In both branches, the
                ' second command differs from the first only in the input flag.
                If serviceKind.GetServiceKindCode().Equals("33") Then
                    '特定施設サービスの場合

                    ' 手入力以外の居宅・総合を取得する
                    Dim cmd As New SpecificFacilityServiceSearchConditionCommand(yyyymmdd, searchCondition, optionSearchCondition, Constants.INPUT_FALSE)
                    loadServices = dao.FindCareServices(con, cmd)

                    ' 手入力の居宅・総合を取得する
                    cmd = New SpecificFacilityServiceSearchConditionCommand(yyyymmdd, searchCondition, optionSearchCondition, Constants.INPUT_TRUE)
                    inputServices = dao.FindCareServices(con, cmd)

                Else
                    ' 手入力以外の居宅・総合を取得する
                    Dim cmd As New DefaultServiceSearchConditionCommand(yyyymmdd, serviceKind, searchCondition, optionSearchCondition, Constants.INPUT_FALSE)
                    loadServices = dao.FindCareServices(con, cmd)

                    ' 手入力の居宅・総合を取得する
                    cmd = New DefaultServiceSearchConditionCommand(yyyymmdd, serviceKind, searchCondition, optionSearchCondition, Constants.INPUT_TRUE)
                    inputServices = dao.FindCareServices(con, cmd)

                End If

                ' マージした結果を返却する
                Return MargeCareServices(loadServices, inputServices)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "提供年月:" + yyyymmdd + ", サービス種類コード:" + serviceKind.GetServiceKindCode())
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            End Try
        End Function

		''' <summary>
		''' ロードしたサービスマスタとユーザの手入力によるサービスマスタをマージする.
		''' </summary>
		''' <param name="loadedServices"></param>
		''' <param name="inputedServices"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function MargeCareServices(ByVal loadedServices As IList, ByVal inputedServices As IList) As IList
			' If either list is empty, the other list object itself is returned rather than a
			' copy, so the caller receives the DAO's list directly.
			If loadedServices.Count = 0 Then
				Return inputedServices
			End If

			If inputedServices.Count = 0 Then
				Return loadedServices
			End If

			' The merge assumes both lists are sorted ascending by kind code plus item code under
			' String.CompareTo. index walks the hand-input list while For Each walks the loaded
			' list. For example, loaded keys A, C, D and input keys B, C, E give A, B, the input
			' C, D, and then E appended after the loop.
			Dim margedList As New ArrayList()
			Dim index As Integer = 0

			Dim loadedService As CareService
			Dim inputedService As CareService
			Dim loadedKey As String
			Dim inputedKey As String
			For Each loadedService In loadedServices

				' Once every input row has been used, the remaining loaded rows are copied in
				' their order.
				If index >= inputedServices.Count Then
					' 手入力の情報を最後まで取得し終わったら、その他情報を追加する
					margedList.Add(loadedService)
				Else
					' 手入力情報を取得
					inputedService = CType(inputedServices(index), CareService)

					loadedKey = (loadedService.GetServiceKindCode() + loadedService.GetServiceItemCode())
					inputedKey = (inputedService.GetServiceKindCode() + inputedService.GetServiceItemCode())
					' While the loaded key sorts after the current input key, that input row has
					' no loaded partner, so it is emitted first and the output stays in key order.
					Do While loadedKey.CompareTo(inputedKey) > 0
						' 手入力のみのキーは、その位置で手入力を採用する
						margedList.Add(inputedService)
						index += 1
						If index >= inputedServices.Count Then
							Exit Do
						End If
						inputedService = CType(inputedServices(index), CareService)
						inputedKey = (inputedService.GetServiceKindCode() + inputedService.GetServiceItemCode())
					Loop
					' The index test stops the last input row from being reused after the loop has
					' consumed them all. An equal key makes the input row replace the loaded one
					' and advances the input index.
					If (index < inputedServices.Count AndAlso loadedKey.CompareTo(inputedKey) = 0) Then
						' キーが同じ場合は、手入力を採用する
						margedList.Add(inputedService)
						index += 1
					Else
						' キーが違う場合は、その他情報を採用する
						margedList.Add(loadedService)
					End If
				End If
			Next

			' 残りの手入力情報を追加する
			While index < inputedServices.Count
				' Input rows whose keys sort after the last loaded key are appended here.
				margedList.Add(inputedServices(index))
				index += 1
			End While

			Return margedList

		End Function

		''' <summary>
		''' DBより自治体福祉事業マスタを取得.
		''' </summary>
		''' <param name="con">DBコネクション</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function GetMunicipalityBenefits(ByVal con As IDbConnection) As IList
			Try
				Dim dao As IMunicipalityBenefitMasterDAO = MasterDAOFactory.GetMunicipalityBenefitMasterDAO()
				' Undated municipality benefit query, used by GetCareServiceMaster(ServiceType).
				Return dao.FindMunicipalityBenefits(con)
			Catch e As DAOException
				Throw e
			Catch e As Exception
				LogUtil.WriteLog(e, Nothing)
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
			End Try
		End Function

		''' <summary>
		''' DBより自治体福祉事業マスタを取得.
		''' </summary>
		''' <param name="con">DBコネクション</param>
		''' <param name="yyyymmdd">年月日</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function GetMunicipalityBenefits(ByVal con As IDbConnection, ByVal yyyymmdd As String) As IList
			Try
				Dim dao As IMunicipalityBenefitMasterDAO = MasterDAOFactory.GetMunicipalityBenefitMasterDAO()
				' Dated query, used by the kind-code overload of GetCareServiceMaster.
				Return dao.FindMunicipalityBenefits(con, yyyymmdd)
			Catch e As DAOException
				Throw e
			Catch e As Exception
				LogUtil.WriteLog(e, "年月日:" + yyyymmdd)
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
			End Try
		End Function

        ''' <summary>
        ''' DBより自治体福祉事業マスタを取得.
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="searchCondition">検索オプション</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetMunicipalityBenefits(ByVal con As IDbConnection, _
                                                 ByVal yyyymmdd As String, _
                                                 ByVal searchCondition As ServiceMasterSearchCondition, _
                                                 ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList
            Try
                Dim dao As IMunicipalityBenefitMasterDAO = MasterDAOFactory.GetMunicipalityBenefitMasterDAO()
                ' Conditioned query. searchCondition arrives as Nothing when the master is not
                ' loaded.
                Return dao.FindMunicipalityBenefits(con, yyyymmdd, searchCondition, optionSearchCondition)
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "提供年月:" + yyyymmdd)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            End Try
        End Function

        ''' <summary>
        ''' 指定された年月でのサービスマスタがロード済みであるか否かを返却する.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function IsLoaded(ByVal con As IDbConnection) As Boolean

            ' Shares the loaded field with the public overload. It sets loaded to True when the
            ' "MST01"/"T1" version row has a non-empty data date and never sets it back to False,
            ' so only RemoveMaster clears it.
            If (loaded) Then
                Return loaded
            End If

            Try
                Dim vmDAO As IVersionManageMasterDAO = ControlMasterDAOFactory.GetVersionManageMasterDAO()
                Dim version As Version = vmDAO.FindByPrimaryKey(con, "MST01", "T1")

                If (Not version.GetDataDate().Equals("")) Then
                    loaded = True
                End If

                Return loaded
            Catch e As DAOException
                Throw e
            Catch e As EntityNotFoundException
                ' A missing version row is reported as BSN007, the same message
                ' LoadCareServiceMaster and RemoveMaster use for it.
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN007), e)
            Catch e As Exception
                LogUtil.WriteLog(e, "オブジェクトID:MST01, オブジェクト区分:T1")
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            End Try
        End Function

        ''' <summary>
        ''' 総合事業のサービスを１件取得する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseService(ByVal serviceKindCode As String, _
                                        ByVal serviceItemCode As String, _
                                        ByVal serviceYmm As String, _
                                        ByVal insuranceNo As String) As EnterpriseService
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' Forwards the four keys to FindEnterpriseService. The insurance number is not
                ' included in the log text on failure.
                Dim care As EnterpriseService = dao.FindEnterpriseService(con, serviceKindCode, serviceItemCode, serviceYmm, insuranceNo)
                Return care
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + _
                                ", サービス項目コード:" + serviceItemCode + _
                                ", 年月:" + serviceYmm)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 総合事業サービスマスタを取得する
        ''' </summary>
        ''' <param name="yyyymm">提供年月</param>
        ''' <param name="serviceKind">サービス種類</param>
        ''' <param name="officeSearchCondition">検索オプション</param>
        ''' <param name="optionSearchCondition">検索オプション</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseServiceMaster(ByVal yyyymm As String, _
                                                   ByVal serviceKind As ServiceKind, _
                                                   ByVal officeSearchCondition As ServiceMasterSearchCondition, _
                                                   ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList
            Dim il As IList = Nothing
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' 本番データ読込済みでない場合は、事業所の年月指定無しとする
                If (Not IsLoaded(con)) Then
                    officeSearchCondition = Nothing
                End If

                Dim yyyymmdd As String
                yyyymmdd = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)
                il = dao.FindEnterpriseServiceMaster(con, yyyymmdd, serviceKind, officeSearchCondition, optionSearchCondition)
                Return il
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "提供年月:" + yyyymm + ", サービス種類コード:" + serviceKind.GetServiceKindCode())
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 条件に一致する総合事業サービスマスタを取得する
        ''' </summary>
        ''' <param name="enterpriseCondition">検索条件</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseServiceMaster(ByVal enterpriseCondition As EnterpriseService) As IList
            Dim il As IList = Nothing
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' Passes the condition object through to FindEnterpriseServiceMaster unchanged.
                il = dao.FindEnterpriseServiceMaster(con, enterpriseCondition)
                Return il
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, " 総合事業サービス取得失敗")
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 総合事業サービスを登録する
        ''' </summary>
        ''' <param name="enterpriseService"></param>
        ''' <remarks></remarks>
        Public Sub RegistEnterpriseService(ByVal enterpriseService As EnterpriseService)
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Dim tran As IDbTransaction = Nothing
            Try
                tran = con.BeginTransaction()
                Dim esDAO As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' A single insert committed at once; a DAOException rolls it back.
                esDAO.InsertEnterpriseService(tran, enterpriseService)
                tran.Commit()
            Catch e As DAOException
                tran.Rollback()
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, enterpriseService)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' 総合事業サービスを更新する
        ''' </summary>
        ''' <param name="enterpriseService"></param>
        ''' <remarks></remarks>
        Public Sub ModifyEnterpriseService(ByVal enterpriseService As EnterpriseService)
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Dim tran As IDbTransaction = Nothing
            Try
                tran = con.BeginTransaction()
                Dim esDAO As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' Update; both catch clauses roll back before rethrowing.
                esDAO.UpdateEnterpriseService(tran, enterpriseService)
                tran.Commit()
            Catch e As DAOException
                tran.Rollback()
                Throw e
            Catch e As Exception
                tran.Rollback()
                LogUtil.WriteLog(e, enterpriseService)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' 総合事業サービスを削除する
        ''' </summary>
        ''' <param name="enterpriseService"></param>
        ''' <remarks></remarks>
        Public Sub RemoveEnterpriseService(ByVal enterpriseService As EnterpriseService)
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Dim tran As IDbTransaction = Nothing
            Try
                tran = con.BeginTransaction()
                Dim esDAO As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' Delete of one enterprise service, committed at once.
                esDAO.DeleteEnterpriseService(tran, enterpriseService)
                tran.Commit()
            Catch e As DAOException
                tran.Rollback()
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, enterpriseService)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' 条件に一致する総合事業サービスを１件取得する
        ''' </summary>
        ''' <param name="enterpriseCondition">検索条件</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetOneEnterpriseServiceMaster(ByVal enterpriseCondition As EnterpriseService) As EnterpriseService
            Dim es As New EnterpriseService()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' The EnterpriseService created above is replaced by the DAO result, so a Nothing
                ' from the DAO reaches the caller as Nothing.
                es = dao.SelectOneEnterpriseService(con, enterpriseCondition)
                Return es
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, " 総合事業サービス取得失敗")
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 種類変更用の総合事業サービスを取得する
        ''' </summary>
        ''' <param name="enterpriseCondition">検索条件</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseServiceForChangeType(ByVal enterpriseCondition As EnterpriseService) As EnterpriseService
            Dim es As New EnterpriseService()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' Same pattern as GetOneEnterpriseServiceMaster, using the DAO's change-type
                ' lookup.
                es = dao.FindEnterpriseServiceForChangeType(con, enterpriseCondition)
                Return es
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, " 総合事業サービス取得失敗")
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' サービス種類と項目に一致する総合事業サービスを取得する
        ''' </summary>
        ''' <param name="condition">検索条件</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseServiceByTypeAndItem(ByVal condition As EnterpriseService) As EnterpriseService
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' Forwards the condition, and logs it on an unexpected failure.
                Dim es As EnterpriseService = dao.FindEnterpriseServiceByTypeAndItem(con, condition)
                Return es
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, condition)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' サービス種類に一致する総合事業サービスを取得する
        ''' </summary>
        ''' <param name="condition">検索条件</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseServiceByType(ByVal condition As EnterpriseService) As IList
            Dim il As IList = Nothing
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' Forwards the condition to FindEnterpriseServiceByType; the log text is fixed.
                il = dao.FindEnterpriseServiceByType(con, condition)
                Return il
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "保険者番号:000000")
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 総合事業サービスの一覧を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseServices() As IList
            Dim il As IList = Nothing
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' Returns the DAO's full enterprise service list; unexpected errors are wrapped
                ' without logging.
                il = dao.GetEnterpriseServices(con)
                Return il
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 見本となる総合事業サービスを取得する
        ''' </summary>
        ''' <param name="condition">検索条件</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindSampleService(ByVal condition As CareService) As EnterpriseService
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' Looks up the sample enterprise service that matches a CareService condition.
                Dim es As EnterpriseService = dao.FindSampleService(con, condition)
                Return es
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, condition)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' 総合事業のサービスを１件取得する(保険者番号変わり時)
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseServiceUnitage(ByVal serviceKindCode As String, _
                                        ByVal serviceItemCode As String, _
                                        ByVal insuranceNo As String, ByVal sSHokensyaCD As String) As EnterpriseService
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' Forwards both the insurance number and sSHokensyaCD to
                ' FindEnterpriseServiceUnitage.
                Dim care As EnterpriseService = dao.FindEnterpriseServiceUnitage(con, serviceKindCode, serviceItemCode, insuranceNo, sSHokensyaCD)
                Return care
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "サービス種類コード:" + serviceKindCode + _
                                ", サービス項目コード:" + serviceItemCode)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function
        ''' <summary>
        ''' 総合事業
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="sSHokensyaCD"></param>
        ''' <param name="insuranceNo"></param>
        ''' <param name="syogukaizen"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseMasterForSyoguksn(ByVal yyyymm As String, _
            ByVal serviceKindCode As String, ByVal sSHokensyaCD As String, _
            ByVal insuranceNo As String, ByVal syogukaizen As String) As IList
            Dim il As IList = New ArrayList()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim yyyymmdd As String
                yyyymmdd = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)
                ' The converted date and all codes go to the private helper, which may replace the
                ' first query's result with a fallback query.
                il = GetEnterpriseByServiceKindForSyoguksn(con, yyyymmdd, serviceKindCode, sSHokensyaCD, insuranceNo, syogukaizen)
                Return il
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "年月:" + yyyymm + " サービス種類コード:" + serviceKindCode)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function
        Private Function GetEnterpriseByServiceKindForSyoguksn(ByVal con As IDbConnection, _
                                                   ByVal yyyymmdd As String, _
                                                   ByVal serviceKindCode As String, _
                                                   ByVal sSHokensyaCD As String, _
                                                   ByVal insuranceNo As String, _
                                                   ByVal syogukaizen As String) As IList
            Try
                Dim margedList As IList = New ArrayList()
                Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                Dim loadSyogukaizen As Boolean = False
                ' The branches differ only in the key of the first query: sSHokensyaCD when it is
                ' not "000000", otherwise insuranceNo.
                If (Not sSHokensyaCD = "000000") Then
                    margedList = dao.FindEnterpriseServicesForSyoguksn(con, yyyymmdd, serviceKindCode, sSHokensyaCD)
                    For Each es As EnterpriseService In margedList
                        ' The scan stops at the first row whose Syoguksn equals syogukaizen and
                        ' leaves the flag False. It ends True only when the list is non-empty and
                        ' no row matches. Values x and y with syogukaizen y keep the first list,
                        ' while x and x trigger the fallback.
                        If es.GetSearchConfiguration().GetSyoguksn() <> syogukaizen Then
                            loadSyogukaizen = True
                        Else
                            loadSyogukaizen = False
                            Exit For
                        End If
                    Next
                    ' An empty first result, or one with no matching value, is replaced by the
                    ' query keyed "000000". That result is returned without checking it for a
                    ' match.
                    If margedList.Count = 0 OrElse loadSyogukaizen Then
                        margedList = dao.FindEnterpriseServicesForSyoguksn(con, yyyymmdd, serviceKindCode, "000000")
                    End If

                Else
                    ' Same scan and fallback as the branch above, with insuranceNo as the first
                    ' key.
                    margedList = dao.FindEnterpriseServicesForSyoguksn(con, yyyymmdd, serviceKindCode, insuranceNo)
                    For Each es As EnterpriseService In margedList
                        If es.GetSearchConfiguration().GetSyoguksn() <> syogukaizen Then
                            loadSyogukaizen = True
                        Else
                            loadSyogukaizen = False
                            Exit For
                        End If
                    Next
                    If margedList.Count = 0 OrElse loadSyogukaizen Then
                        margedList = dao.FindEnterpriseServicesForSyoguksn(con, yyyymmdd, serviceKindCode, "000000")
                    End If
                End If
                Return margedList
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, "年月日:" + yyyymmdd)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            End Try
        End Function

		''' <summary>
		''' 指定されたコードと適用開始年月の単価マスタが存在するかを判定する.
		''' </summary>
		''' <param name="codeId">単価種別コード</param>
		''' <param name="serviceDate"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function GetAreaPriceMasterList(ByVal codeId As String,
											   ByVal serviceDate As String) As IList
			Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
			Try
				Dim dao As IAreaPriceMasterDAO = MasterDAOFactory.GetAreaPriceMaster()
				' Forwards the code and service date to GetAreaPriceMasterList.
				Return dao.GetAreaPriceMasterList(con, codeId, serviceDate)
			Catch e As BusinessException
				Throw e
			Catch e As DAOException
				Throw e
			Catch e As Exception
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
			Finally
				If con IsNot Nothing Then
					con.Close()
				End If
			End Try

			Return Nothing
		End Function
		''' <summary>
		''' AreaPriceMasterを１件取得する
		''' </summary>
		''' <param name="insuranceNo">保険者番号</param>
		''' <param name="sSHokensyaCD">市区町村</param>
		''' <param name="serviceKindCode">サービス種類コード</param>
		''' <param name="serviceDate">サービス提供年月日</param>
		''' <returns></returns>
		''' <remarks></remarks>
        Public Function GetAreaPriceMaster(ByVal insuranceNo As String, ByVal sSHokensyaCD As String, ByVal serviceKindCode As String, ByVal serviceDate As String) As AreaPriceMaster
            Dim care As New AreaPriceMaster()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IAreaPriceMasterDAO = MasterDAOFactory.GetAreaPriceMaster()
                ' The new AreaPriceMaster above is replaced by the DAO result.
                care = dao.GetAreaPriceMaster(con, insuranceNo, sSHokensyaCD, serviceKindCode, serviceDate)
                Return care
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function
		''' <summary>
		''' 訂正時の最新情報を取得
		''' </summary>
		''' <param name="con">DBコネクション</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function GetMasterUseStatusInfo(ByVal con As IDbConnection) As MasterUseStatus
			Try
				Dim dao As IMasterUseStatusDAO =
					ControlMasterDAOFactory.GetMasterUseStatusDAO()
				' Reads the usage status through the connection the caller passes. IsLoadedForTry,
				' IsLoadedForTry2 and IsSeikiMasterTorigomi call it with the regular connection.
				Dim rtn As MasterUseStatus = dao.FindMasterUseStatusTable(con)
				Return rtn
			Catch e As DAOException
				Throw e
			Catch e As EntityNotFoundException
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN007), e)
			Catch e As Exception
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
			End Try
		End Function
        ''' <summary>
        ''' 管理テーブル管理情報変更フラグを取得する
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetMasterUseStatusManageInfo(ByVal con As IDbConnection) As MasterUseStatus
            Try
                Dim dao As IMasterUseStatusDAO =
                    ControlMasterDAOFactory.GetMasterUseStatusDAO()
                ' Reads from FindMasterUseStatusManageTable. IsSeikiMasterTorigomi calls it with
                ' the try connection.
                Dim rtn As MasterUseStatus = dao.FindMasterUseStatusManageTable(con)
                Return rtn
            Catch e As DAOException
                Throw e
            Catch e As EntityNotFoundException
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN007), e)
            Catch e As Exception
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            End Try
        End Function
		''' <summary>
		''' マスタ入替（登録済マスタをつぎこみ待ちマスタへ）
		''' </summary>
		''' <remarks></remarks>
        Public Sub MoveSeikiMasterIntoHikae()
            Dim tran As IDbTransaction = Nothing

            ' The try data set is read first, through its own try connection, which is closed
            ' before the regular connection opens. A DataSet keeps its rows after its connection
            ' closes, so dsMae carries them into the transaction below. A failure here happens
            ' before the Try, so updateResult is left unchanged.
            Dim dsMae As DataSet = GetMasterDataTry()

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim dao As ICareServiceMasterDAO

            Try
                dao = MasterDAOFactory.GetCareServiceMasterDAO()

                Dim rtnTry As New MasterUseStatus
                Dim rtnNow As New MasterUseStatus

                ' Both status reads open and close their own connections, try and regular, outside
                ' the transaction that starts next.
                rtnTry = Me.GetMasterUseStatusTry
                rtnNow = Me.GetMasterUseStatus

                ' From here everything runs in one transaction: MoveMasterInfo with 0, then
                ' DeleteMasterInfo, then the dsMae rows via MoveMasterInfoFromTry.
                tran = con.BeginTransaction

                '元々ある待ちマスタを消す
                dao.MoveMasterInfo(tran, 0)
                dao.DeleteMasterInfo(tran)

                'dsMaeのデータを新規に入れる
                dao.MoveMasterInfoFromTry(tran, dsMae)

                ' When the regular status has no state code, "9" is passed with False and the try
                ' status. Otherwise "9" is passed with True and no status. IsLoadedForTry and
                ' IsLoadedForTry2 test the state code against "9".
                If String.IsNullOrEmpty(rtnNow.GetRyoJyotaiCd) Then
                    dao.UpdateMasterUseStatusInfo(tran, "9", False, rtnTry)
                Else
                    dao.UpdateMasterUseStatusInfo(tran, "9", True)
                End If

                dao.UpdateServiceMasterMsttnuKbn(tran, "0")

                ' UpdateMasterUseStatusInfo2 gets 0 and the try status here, where
                ' MoveHikaeMasterIntoSeiki passes 1 and Nothing.
                dao.UpdateMasterUseStatusInfo2(tran, 0, rtnTry)

                tran.Commit()
                ' updateResult becomes Constants.ONE only after Commit. Both catch clauses set
                ' Constants.TWO and roll back only if a transaction was begun, since a failure
                ' before BeginTransaction leaves tran as Nothing.
                updateResult = Constants.ONE
                Return
            Catch de As DAOException
                updateResult = Constants.TWO
                If tran IsNot Nothing Then
                    tran.Rollback()
                End If
                Throw de
            Catch e As Exception
                updateResult = Constants.TWO
                If tran IsNot Nothing Then
                    tran.Rollback()
                End If
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If (con IsNot Nothing) Then
                    con.Close()
                End If
            End Try
        End Sub
		''' <summary>
		''' マスタの状態を取得する
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function GetMasterUseStatusTry() As MasterUseStatus
			Dim rt As New MasterUseStatus

			' Uses GetTryOpenConnection and the MasterUseStatusDAO singleton directly, rather than
			' ControlMasterDAOFactory, and returns the manage-table status from that connection.
			Dim con As IDbConnection = ConnectionFactory.GetTryOpenConnection
			Try
				Dim dao As MasterUseStatusDAO = MasterUseStatusDAO.GetInstance()
                rt = dao.FindMasterUseStatusManageTable(con)

			Catch ex As Exception
				Throw ex
			Finally
				If Not con Is Nothing Then
					con.Close()
				End If
			End Try

			Return rt
		End Function
		Private Function GetMasterUseStatus() As MasterUseStatus
			Dim rt As New MasterUseStatus

			' Same shape on the regular connection, reading FindMasterUseStatusTable.
			Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
			Try
				Dim dao As MasterUseStatusDAO = MasterUseStatusDAO.GetInstance()
                rt = dao.FindMasterUseStatusTable(con)

			Catch ex As Exception
				Throw ex
			Finally
				If Not con Is Nothing Then
					con.Close()
				End If
			End Try

			Return rt
		End Function
        ''' <summary>
        ''' マスタの取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetMasterDataTry() As DataSet
            Dim con As IDbConnection = ConnectionFactory.GetTryOpenConnection
            Dim dao As ICareServiceMasterDAO
            Try
                dao = MasterDAOFactory.GetCareServiceMasterDAO()
                Dim ds As DataSet = Nothing

                ' FindCareServiceMasterTry returns a DataSet, which holds its rows in memory, so
                ' closing the try connection in Finally does not invalidate it.
                ds = dao.FindCareServiceMasterTry(con)
                Return ds

            Catch ex As Exception
                Throw ex
            Finally
                If Not con Is Nothing Then
                    con.Close()
                End If
            End Try
            Return Nothing

        End Function

		''' <summary>
		''' マスタ入替（待ちマスタをつぎこみ済みマスタへ）
		''' </summary>
		''' <remarks></remarks>
        Public Sub MoveHikaeMasterIntoSeiki()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim dao As ICareServiceMasterDAO
            Dim tran As IDbTransaction = Nothing

            Try
                dao = MasterDAOFactory.GetCareServiceMasterDAO()

                Dim rtnNow As New MasterUseStatus
                rtnNow = Me.GetMasterUseStatus

                ' In one transaction the steps run in order: DeleteMasterInfo, MoveMasterInfo with
                ' 1, then DeleteHikaeMasterInfo. Each step sees the changes of the steps before
                ' it.
                tran = con.BeginTransaction
                '初めてに正常マスタを消す
                dao.DeleteMasterInfo(tran)
                '次に待ちマスタを正常マスタへ移行する
                dao.MoveMasterInfo(tran, 1)

                '次に待ちマスタを消す
                dao.DeleteHikaeMasterInfo(tran)

                Dim versionMaint As IVersionManageMasterDAO = ControlMasterDAOFactory.GetVersionManageMasterDAO()

                ' The "MST01"/"T1" version row is read with FindByPrimaryKeyForUpdate. A non-empty
                ' data date sets state "1" with flag "0", and an empty one sets state "0" with
                ' flag "1". IsSeikiMasterTorigomi checks for state "1".
                Dim versionTRY As Version = versionMaint.FindByPrimaryKeyForUpdate(tran, "MST01", "T1")

                If Not String.IsNullOrEmpty(versionTRY.GetDataDate) Then
                    dao.UpdateMasterUseStatusInfo(tran, "1", True)
                    dao.UpdateServiceMasterMsttnuKbn(tran, "0")
                Else
                    dao.UpdateMasterUseStatusInfo(tran, "0", True)
                    dao.UpdateServiceMasterMsttnuKbn(tran, "1")
                End If

                dao.UpdateMasterUseStatusInfo2(tran, 1, Nothing)
                tran.Commit()
                ' Same result convention as MoveSeikiMasterIntoHikae: Constants.ONE after Commit,
                ' Constants.TWO with rollback on failure.
                updateResult = Constants.ONE
                Return
            Catch de As DAOException
                updateResult = Constants.TWO
                If tran IsNot Nothing Then
                    tran.Rollback()
                End If
                Throw de
            Catch e As Exception
                updateResult = Constants.TWO
                If tran IsNot Nothing Then
                    tran.Rollback()
                End If
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If (con IsNot Nothing) Then
                    con.Close()
                End If
            End Try
        End Sub
		''' <summary>
		''' ロード時の管理情報とトライ時の管理情報が一致しているかどうか
		''' </summary>
		''' <returns>trueなら一致</returns>
		''' <remarks></remarks>
		Public Function IsSeikiMasterTorigomi() As Boolean
            ' Works in two phases on two connections. First the manage-table status is read
            ' through the try connection, which is then closed. Then the regular connection is
            ' used for the comparison.
            Dim con As IDbConnection = ConnectionFactory.GetTryOpenConnection
            Dim rt As New MasterUseStatus

            Try
                rt = Me.GetMasterUseStatusManageInfo(con)
            Catch de As DAOException
                Throw de
            Catch en As Exception
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), en)
            Finally
                If (con IsNot Nothing) Then
                    con.Close()
                End If
            End Try

            Dim currentConnection As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim rtn As New MasterUseStatus
            Try
                rtn = Me.GetMasterUseStatusInfo(currentConnection)
                ' True requires regular state code "1", a non-empty MST01 data date, and that date
                ' sorting at or after the try side's Ttk date as strings; any other combination
                ' returns False. A data date that sorts before the Ttk date gives False even with
                ' state "1".
                If ("1".Equals(rtn.GetRyoJyotaiCd)) Then
                    Dim dao As ICareServiceMasterDAO = MasterDAOFactory.GetCareServiceMasterDAO()
                    Dim masterVersionDAO As IVersionManageMasterDAO = ControlMasterDAOFactory.GetVersionManageMasterDAO()
                    Dim masterVersion As Version = masterVersionDAO.FindByPrimaryKey(currentConnection, "MST01", "T1")
                    If Not String.IsNullOrEmpty(masterVersion.GetDataDate) And masterVersion.GetDataDate.CompareTo(rt.GetTtkYmd) >= 0 Then
                        Return True
                    End If
                End If
                Return False
            Catch de As DAOException
                Throw de
            Catch en As Exception
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), en)
            Finally
                If (currentConnection IsNot Nothing) Then
                    currentConnection.Close()
                End If
            End Try
            Return False
        End Function

		''' <summary>
		''' 指定されたマスタファイル（CSV）を読込む.
		''' </summary>
		''' <param name="path">読込むファイルパス</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function LoadServices(ByVal path As String) As IList
			Try
				' Each known loader exception gets its own message: FileNotFoundException becomes
				' BSN004, InvalidFileException BSN005 and InvalidCsvDataException BSN006. Anything
				' else is logged with the path and becomes BSN001. Because every clause wraps,
				' LoadCareServiceMaster only needs to catch BusinessException.
				Dim loader As ICareServiceMasterFileLoader = FileLoaderFactory.GetCareServiceMasterFileLoader()
				Return loader.Load(path)
			Catch e As FileNotFoundException
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN004), e)
			Catch e As InvalidFileException
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN005), e)
			Catch e As InvalidCsvDataException
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN006), e)
			Catch e As Exception
				LogUtil.WriteLog(e, "ファイルパス:" + path)
				Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
			End Try
		End Function

		''' <summary>
		''' ファイル名よりデータ年月日を取得する. ファイル名は yymmdda.csv とする.
		''' </summary>
		''' <param name="filePath">読込むファイルパス</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function GetFileDate(ByVal filePath As String) As String
			' Path.GetFileName drops the directory. Substring(2, 6) then takes the six characters
			' starting at index 2, and "20" is prefixed, so "AB123456X.csv" gives "20123456". The
			' characters are not validated, and a name shorter than eight characters makes
			' Substring throw ArgumentOutOfRangeException.
			Dim fileName As String = Path.GetFileName(filePath)
			Dim yymmdda As String = fileName.Substring(2, 6)
			Return "20" + yymmdda
		End Function

        ''' <summary>
        ''' 指定された保険者番号に該当する総合事業所設定を取得する
        ''' </summary>
        ''' <param name="insuranceNo"></param>
        ''' <param name="officeNo"></param>
        ''' <param name="serviceKind"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseServiceList(ByVal insuranceNo As String, _
                                                 ByVal officeNo As String, _
                                                 ByVal serviceKind As String, _
                                                 ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList
            Dim il As IList = Nothing
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
                ' Forwards insurance number, office number, kind text and option condition to
                ' GetEnterpriseServiceList.
                il = dao.GetEnterpriseServiceList(con, insuranceNo, officeNo, serviceKind, optionSearchCondition)
                Return il
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
            Return Nothing
        End Function
        Public Function GetAFAreaPriceMaster(ByVal insuranceNo As String, _
                                           ByVal sSHokensyaCD As String, _
                                           ByVal serviceKindCode As String, _
                                           ByVal serviceDate As String, _
                                           ByVal areaType As String) As AreaPriceMaster
            Dim care As New AreaPriceMaster()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IAreaPriceMasterDAO = MasterDAOFactory.GetAreaPriceMaster()
                ' Same as GetAreaPriceMaster, with areaType added, through GetAFAreaPriceMaster.
                care = dao.GetAFAreaPriceMaster(con, insuranceNo, sSHokensyaCD, serviceKindCode, serviceDate, areaType)
                Return care
            Catch e As BusinessException
                Throw e
            Catch e As DAOException
                Throw e
            Catch e As Exception
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage(Constants.BSN001), e)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return Nothing
        End Function

	End Class
End Namespace
