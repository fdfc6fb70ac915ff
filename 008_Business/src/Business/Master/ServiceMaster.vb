Imports Util
Imports Util.Logger
Imports Business.Master.TO
Imports Business.Master.Loader
Imports Util.Resource
Imports Business.ControlMaster.TO
Imports Business.Master.DAO
Imports Business.ControlMaster.DAO
Imports Business.ControlMaster

Namespace Business.Master
    ''' <summary>
    ''' サービスマスタロジック
    ''' </summary>
    Public Class ServiceMaster

        ''' <summary>
        ''' The single instance handed to every caller of GetInstance. Because there is only this
        ''' one object, the fields loaded, loadedForTry, loadResult and updateResult hold state that
        ''' all callers share, not per-caller state.
        ''' </summary>
        Private Shared singleton As ServiceMaster = New ServiceMaster()

        ''' <summary>
        ''' Returns the same object on every call. State that one caller changes, such as the loaded
        ''' flag set after LoadCareServiceMaster or the updateResult set by a move method, is what
        ''' the next caller sees.
        ''' </summary>
        Public Shared Function GetInstance() As ServiceMaster
            Return singleton
        End Function

        ''' <summary>
        ''' The constructor is Private, so code outside the class cannot create a second instance
        ''' with New and must go through GetInstance.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' サービスマスタの読込済みのフラグ
        ''' </summary>
        Private loaded As Boolean = False
        ''' <summary>
        ''' サービスマスタの読込済みのフラグ
        ''' </summary>
        Private loadedForTry As Boolean = False

        ''' <summary>
        ''' サービスマスタを読込む時に使用するTOオブジェクト
        ''' </summary>
        Private loadResult As New ServiceLoadResult()

        ''' <summary>
        ''' 市町村特別給付のサービス種類コード
        ''' </summary>
        Const MunicipalityCode As String = "81"

        ''' <summary>
        ''' サービスマスターセット処理結果
        ''' </summary>
        Private updateResult As Integer = 0

        ''' <summary>
        ''' 居宅サービスを登録する。
        ''' </summary>
        ''' <param name="careService">登録するサービス</param>
        Public Sub RegistCareService(ByVal careService As CareService)

            ' This connection is used only for the transaction below. UpdateExistingCareService
            ' reads the older rows on a second connection of its own, then writes its end-date
            ' changes through this transaction.
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            ' Declared before Try so the Catch blocks can reach it. It stays Nothing until
            ' BeginTransaction returns.
            Dim tx As IDbTransaction = Nothing

            Try

                ' The end-date change on the older row and the insert of the new row both go
                ' through this one transaction, so the single Commit below stores them together.
                tx = con.BeginTransaction()

                ' 更新(既存データの有効終了年月日を有効開始年月の前月にする)
                UpdateExistingCareService(tx, careService)

                ' The service type chooses the table. A municipality special benefit goes to the
                ' municipality benefit DAO and any other type to the care service master DAO.
                ' ModifyCareService and RemoveCareService use the same split.
                Select Case careService.GetServiceType
                    Case ServiceType.MunicipalityBenefit
                        Dim dao = MasterDAOFactory.GetMunicipalityBenefitMasterDAO
                        dao.InsertMunicipalityBenefit(tx, careService)

                    Case Else
                        Dim dao = MasterDAOFactory.GetCareServiceMasterDAO
                        dao.InsertCareService(tx, careService)

                End Select
                ' Reached only when both the end-date update and the insert returned without
                ' throwing.
                tx.Commit()

            Catch ex As Global.DAO.DAOException
                ' A data-layer failure undoes both writes, and the same DAOException is rethrown,
                ' so callers see the data-layer type rather than a BusinessException.
                tx.Rollback()
                Throw ex

            Catch ex As Exception
                ' Other failures are logged together with the service object, then rethrown as a
                ' BusinessException that carries message EKB001 and keeps the original exception
                ' as its inner exception.
                LogUtil.WriteLog(ex, careService)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally

                ' Runs on success and on failure alike, so the connection opened at the top of the
                ' method is closed before control leaves it.
                If con IsNot Nothing Then
                    con.Close()
                End If

            End Try

        End Sub

        ''' <summary>
        ''' 居宅サービスを更新する。
        ''' </summary>
        ''' <param name="careService">登録するサービス</param>
        Public Sub ModifyCareService(ByVal careService As CareService)

            ' Unlike RegistCareService, no older row gets a new end date here; the given row is
            ' written as it stands.
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Dim tx As IDbTransaction = Nothing

            Try

                tx = con.BeginTransaction()

                ' Same table split by service type as registration. The care service DAO receives
                ' True as its third argument, as DeleteCareService does in RemoveCareService.
                Select Case careService.GetServiceType
                    Case ServiceType.MunicipalityBenefit
                        Dim dao = MasterDAOFactory.GetMunicipalityBenefitMasterDAO
                        dao.UpdateMunicipalityBenefit(tx, careService)

                    Case Else
                        Dim dao = MasterDAOFactory.GetCareServiceMasterDAO
                        dao.UpdateCareService(tx, careService, True)

                End Select

                ' Commits the single update. With the municipality table or the care service
                ' table, only one DAO call is made inside this transaction.
                tx.Commit()

            Catch ex As Global.DAO.DAOException
                ' A data-layer error is rolled back and passed up without wrapping.
                tx.Rollback()
                Throw ex

            Catch ex As Exception

                ' On this path the rollback comes before logging, so the transaction is undone for
                ' non-data-layer failures as well, and the error is then reported as EKB001.
                tx.Rollback()
                LogUtil.WriteLog(ex, careService)

                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If

            End Try

        End Sub


        ''' <summary>
        ''' 既存のサービスの有効終了年月日を、登録するサービスの有効開始年月の前月にする。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="careService">登録するサービス</param>
        Public Sub UpdateExistingCareService(ByRef tx As System.Data.IDbTransaction, ByVal careService As CareService)

            ' The older rows are read through conRead, not through tx. Changed end dates are
            ' written through the caller's transaction, which this method neither commits nor
            ' rolls back.
            Dim conRead = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The service type decides which table holds the older rows. The new service's
                ' kind code and item code select the candidates.
                Select Case careService.GetServiceType
                    Case ServiceType.MunicipalityBenefit
                        '市町村特別給付の場合
                        Dim existingServices As IList = Nothing
                        Dim dao = MasterDAOFactory.GetMunicipalityBenefitMasterDAO
                        ' The municipality DAO is asked directly for rows with the same kind and
                        ' item codes, without the two-step search used for other types.
                        existingServices = dao.FindExistingByServiceKind(conRead, careService.GetServiceKindCode, _
                                                                careService.GetServiceItemCode)

                        ' With no older rows there is nothing to shorten, and the caller inserts
                        ' the new row with no change to existing data.
                        If existingServices.Count > 0 Then
                            ' Every row in the list is tested. In this branch the loop does not
                            ' stop after a match, so several overlapping rows can all be
                            ' shortened.
                            For Each existing As CareService In existingServices
                                ' A row is cut only when its period strictly contains the new
                                ' start date: it began before that date and ends after it. Example
                                ' with new start 20240401: a row from 20230401 to 20250331 is cut,
                                ' while a row starting on 20240401 or ending on 20240331 is left
                                ' alone. Dates are compared as strings, which orders same-length
                                ' yyyyMMdd values correctly.
                                If existing.GetEndDate.CompareTo(careService.GetStartDate) > 0 AndAlso existing.GetStartDate.CompareTo(careService.GetStartDate) < 0 AndAlso _
                                    existing.GetEndDate >= careService.GetStartDate Then
                                    ' The start date string is converted to a Date so that a month
                                    ' can be subtracted.
                                    Dim date1 As Date = DateUtil.ToDate(careService.GetStartDate)
                                    ' AddMonths keeps the day where it can and clamps it
                                    ' otherwise. Example: 20240415 gives 20240315, and 20240331
                                    ' gives 20240229 because February 2024 has 29 days.
                                    Dim date2 As Date = date1.AddMonths(-1)
                                    ' In this branch the end date keeps that day of the previous
                                    ' month and is not moved to month end. Example: a new start of
                                    ' 20240415 sets the old row's end to 20240315.
                                    existing.SetEndDate(date2.ToString("yyyyMMdd"))
                                    ' Written through the caller's transaction, so
                                    ' RegistCareService commits it together with the insert of the
                                    ' new row.
                                    dao.UpdateMunicipalityBenefit(tx, existing)
                                End If
                            Next
                        End If


                    Case Else
                        '市町村特別給付以外の場合
                        Dim existingServices As IList = Nothing
                        Dim dao = MasterDAOFactory.GetCareServiceMasterDAO
                        ' Goes through GetExistingCareServiceForKindCode, which searches normal
                        ' services first and falls back to community services only when the first
                        ' search is empty.
                        existingServices = GetExistingCareServiceForKindCode(conRead, careService.GetServiceKindCode, _
                                                                careService.GetServiceItemCode)

                        If existingServices.Count > 0 Then
                            For Each existing As CareService In existingServices
                                ' Same containment test as the municipality branch: the old row
                                ' must have started before the new start date and end after it.
                                If existing.GetEndDate.CompareTo(careService.GetStartDate) > 0 AndAlso existing.GetStartDate.CompareTo(careService.GetStartDate) < 0 AndAlso _
                                    existing.GetEndDate >= careService.GetStartDate Then
                                    Dim date1 As Date = DateUtil.ToDate(careService.GetStartDate)
                                    Dim date2 As Date = date1.AddMonths(-1)
                                    ' The previous month is formatted as an eight-digit yyyyMMdd
                                    ' string, so the first six characters are the year and month.
                                    Dim endDate As String = date2.ToString("yyyyMMdd")

                                    ' The day is replaced with the last day of that month.
                                    ' Example: start 20240415 gives 20240315, then 202403 plus
                                    ' DaysInMonth(2024, 3) = 31 gives 20240331. DaysInMonth is
                                    ' always between 28 and 31, so the result keeps eight digits.
                                    endDate = endDate.Substring(0, 6) + Date.DaysInMonth(date2.Year, date2.Month).ToString

                                    existing.SetEndDate(endDate)
                                    ' The care service DAO receives True as its third argument
                                    ' here as well, as in ModifyCareService.
                                    dao.UpdateCareService(tx, existing, True)
                                    ' Only the first matching row is shortened in this branch,
                                    ' unlike the municipality branch, which updates every match in
                                    ' the list.
                                    Exit For
                                End If
                            Next
                        End If

                End Select
            Catch ex As Global.DAO.DAOException
                ' DAOException passes through unchanged, so the caller's DAOException handler can
                ' roll back its transaction.
                Throw ex
            Catch ex As Exception
                ' Other errors are logged with the new service and wrapped as EKB001 before they
                ' reach the caller.
                LogUtil.WriteLog(ex, careService)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                ' Only the read connection is closed here; the transaction and its connection
                ' belong to the caller.
                If conRead IsNot Nothing Then
                    conRead.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' サービス種類コード、サービス項目コードに該当する既存のサービスを返す。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <returns>既存のサービスのリスト</returns>
        Public Function GetExistingCareServiceForKindCode(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, _
        ByVal serviceItemCode As String) As IList
            Try
                Dim searchResult As IList = Nothing
                ' A kind code equal to MunicipalityCode goes to the municipality benefit DAO. Any
                ' other code goes to the care service master DAO with the two-step search below.
                If serviceKindCode.Equals(MunicipalityCode) Then

                    ' For municipality codes there is a single search and no fallback.
                    Dim dao = MasterDAOFactory.GetMunicipalityBenefitMasterDAO
                    searchResult = dao.FindExistingByServiceKind(con, serviceKindCode, serviceItemCode)

                Else
                    ' The care service DAO's FindExistingCareServiceForServiceKind takes two
                    ' Boolean flags. The first search passes False for both.
                    Dim dao = MasterDAOFactory.GetCareServiceMasterDAO
                    ' 通常サービスを検索
                    searchResult = dao.FindExistingCareServiceForServiceKind(con, serviceKindCode, serviceItemCode, False, False)

                    ' The second search, with True as the fourth argument, runs only when the
                    ' first returned no rows. A non-empty first result is returned without looking
                    ' at the second set.
                    If searchResult.Count = 0 Then
                        ' 地域密着サービスを検索
                        searchResult = dao.FindExistingCareServiceForServiceKind(con, serviceKindCode, _
                                                                   serviceItemCode, True, False)
                    End If
                End If
                ' The list can be empty when neither search finds anything.
                ' UpdateExistingCareService checks Count before using it.
                Return searchResult
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Global.DAO.EntityNotFoundException
                ' A not-found exception from the DAO is reported as message EKB002 rather than the
                ' generic EKB001.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB002").GetMessage, ex)
            Catch ex As Exception

                ' Both codes are written into the log text, so a failure can be traced to the
                ' service that was searched for.
                LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode + ", サービス項目コード:" + serviceItemCode)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' 居宅サービスを削除する。
        ''' </summary>
        ''' <param name="careService">削除するサービス</param>
        Public Sub RemoveCareService(ByVal careService As CareService)

            ' The connection and transaction follow the same pattern as RegistCareService and
            ' ModifyCareService.
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Dim tx As IDbTransaction = Nothing

            Try

                tx = con.BeginTransaction()

                ' The deletion goes to the same table that registration used for this service
                ' type.
                Select Case careService.GetServiceType
                    Case ServiceType.MunicipalityBenefit
                        Dim dao = MasterDAOFactory.GetMunicipalityBenefitMasterDAO
                        dao.DeleteMunicipalityBenefit(tx, careService)

                    Case Else
                        Dim dao = MasterDAOFactory.GetCareServiceMasterDAO
                        ' The care service DAO receives True as its third argument, matching
                        ' ModifyCareService.
                        dao.DeleteCareService(tx, careService, True)
                End Select

                ' Commits the single delete.
                tx.Commit()

            Catch ex As Global.DAO.DAOException
                ' A data-layer error is rolled back and rethrown as it is.
                tx.Rollback()
                Throw ex

            Catch ex As Exception
                ' Logged with the service that was to be removed, then wrapped as EKB001.
                LogUtil.WriteLog(ex, careService)

                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If

            End Try

        End Sub

        ''' <summary>
        ''' サービスマスタを返す。
        ''' サービスマスタが読込済みであれば、読込んだサービスマスタに入力されたサービスを追加する。
        ''' </summary>
        ''' <returns>サービスのリスト</returns>
        Public Function GetCareServiceMaster(ByVal serviceType As ServiceType) As IList
            ' One connection serves both the load-state check and the search.
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                ' Municipality benefit requests are answered whatever the load state. Other types
                ' depend on the loaded flag.
                Select Case serviceType

                    Case ServiceType.MunicipalityBenefit

                        ' The one-argument GetMunicipalityBenefits returns the municipality list
                        ' with no date filter.
                        Return GetMunicipalityBenefits(con)

                    Case Else

                        ' Care services are returned when the master has not been loaded yet, or
                        ' when it has been loaded and the type is UserSetting. Example: once
                        ' loaded, any type other than UserSetting skips this block and the method
                        ' returns Nothing. IsLoaded(con) can be called twice here, but once it has
                        ' returned True the cached flag answers the second call without a query.
                        If Me.IsLoaded(con) = False OrElse _
                           (Me.IsLoaded(con) AndAlso serviceType = ServiceType.UserSetting) Then

                            ' Goes to the private two-argument GetCareServices, which passes only
                            ' the type to the DAO.
                            Return GetCareServices(con, serviceType)
                        End If
                End Select

            Catch ex As BusinessException
                ' A BusinessException raised by IsLoaded, for example EKB007 when the version row
                ' is missing, passes through unchanged.
                Throw ex

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception

                ' serviceType is joined with &, so its enum value appears in the log text.
                LogUtil.WriteLog(ex, "サービス区分:" & serviceType)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
            ' Reached only for non-municipality types that fail the load-state test above, so
            ' callers must be ready for Nothing.
            Return Nothing
        End Function

        ''' <summary>
        ''' サービスマスタを返す。
        ''' サービスマスタが読込済みであれば、読込んだサービスマスタに入力されたサービスを追加する。
        ''' </summary>
        ''' <returns>サービスのリスト</returns>
        Public Function GetCareServiceMaster(ByVal serviceType As ServiceType, _
                                             ByVal serviceKindCode As String, _
                                             ByVal input As Boolean) As IList
            ' This overload makes no load-state check and no municipality split.
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The care service DAO receives the type, kind code and input flag directly.
                Return MasterDAOFactory.GetCareServiceMasterDAO.FindCareServices(con, serviceType, serviceKindCode, input)

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                ' The log records the kind code and the input flag, the two values this overload
                ' adds.
                LogUtil.WriteLog(ex, String.Format("サービス種類コード:{0}, 手入力区分:{1}", serviceKindCode, input))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 指定された年月以前に適用開始されたサービスマスタをサービス種類コード単位で返す。
        ''' </summary>
        ''' <param name="yyyymm">国保年月</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>該当するサービスマスタのリスト</returns>
        Public Function GetCareServiceMaster(ByVal yyyymm As String, ByVal serviceKindCode As String) As IList
            ' The empty ArrayList is replaced by one of the two search results below.
            Dim resultList As IList = New ArrayList()
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)
                ' MunicipalityCode selects the municipality table. Other kind codes get the merged
                ' normal and community list from GetCareServicesByServiceKind.
                If serviceKindCode.Equals(MunicipalityCode) Then
                    resultList = GetMunicipalityBenefits(con, dominicalDate)
                Else
                    resultList = GetCareServicesByServiceKind(con, dominicalDate, serviceKindCode)
                End If
                ' Whichever list was chosen is returned as it is, possibly empty.
                Return resultList

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, String.Format("年月:{0} サービス種類コード:{1}", yyyymm, serviceKindCode))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 指定された条件で該当するサービスのリストを返す。
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <param name="serviceKind">サービス種類</param>
        ''' <param name="officeSearchCondition">事業所検索条件オプション</param>
        ''' <returns>該当するサービスのリスト</returns>
        Public Function GetCareServiceMaster(ByVal yyyymm As String, _
                                             ByVal serviceKind As ServiceKind, _
                                             ByVal officeSearchCondition As ServiceMasterSearchCondition, _
                                             ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList

            ' The result stays Nothing only if an exception is thrown, and in that case nothing is
            ' returned.
            Dim resultList As IList = Nothing
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' Before the first load, the office condition is dropped, so the search runs on
                ' date, kind and options only. Only this local parameter is cleared; the caller's
                ' variable is not changed.
                If Me.IsLoaded(con) = False Then
                    '初期ロード前
                    officeSearchCondition = Nothing
                End If
                ' The same yyyymm conversion as the other list methods gives the date key.
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)
                ' Here the ServiceKind object, not a kind code string, decides the table.
                If serviceKind.IsMunicipalityBenefit Then
                    ' The municipality search receives both conditions, and the office one may
                    ' already be Nothing.
                    resultList = GetMunicipalityBenefits(con, dominicalDate, officeSearchCondition, optionSearchCondition)
                Else
                    ' Goes to the private five-argument GetCareServices, which builds two search
                    ' commands and merges their result lists.
                    resultList = GetCareServices(con, dominicalDate, serviceKind, officeSearchCondition, optionSearchCondition)
                End If
                Return resultList

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                ' The log shows the kind code taken from the ServiceKind object together with the
                ' year-month as given.
                LogUtil.WriteLog(ex, String.Format("提供年月:{0}, サービス種類コード:{1}", yyyymm, serviceKind.GetServiceKindCode))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 指定された年月以前に適用開始されたサービスマスタをサービス種類コード単位で返す。
        ''' </summary>
        ''' <param name="yyyymm">国保年月</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>該当するサービスマスタのリスト</returns>
        Public Function GetCareServiceMasterForSyoguksn(ByVal yyyymm As String, ByVal serviceKindCode As String) As IList
            ' The connection is passed to the private helper, which uses it for both of its
            ' searches.
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The date key is built from yyyymm the same way as in GetCareServiceMaster.
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)

                ' No municipality split is made here, so every kind code goes to the care service
                ' DAO's Syoguksn searches, run twice and merged.
                Dim resultList As IList = GetCareServicesByServiceKindForSyoguksn(con, dominicalDate, serviceKindCode)
                Return resultList

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception

                LogUtil.WriteLog(ex, String.Format("年月:{0} サービス種類コード:{1}", yyyymm, serviceKindCode))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try


        End Function

        ''' <summary>
        ''' 指定された年月以前に適用開始されたサービスマスタをサービス種類コード単位で返す。
        ''' </summary>
        ''' <param name="yyyymm">国保年月</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>該当するサービスマスタのリスト</returns>
        Public Function GetCareServiceMasterForTokuteiSyoguksn(ByVal yyyymm As String, ByVal serviceKindCode As String) As IList
            ' Tokutei counterpart of GetCareServiceMasterForSyoguksn, with the same connection,
            ' date conversion and error handling.
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)

                ' The helper runs the Tokutei search with False and then True, and merges the two
                ' lists.
                Dim resultList As IList = GetCareServicesByServiceKindForTokuteiSyoguksn(con, dominicalDate, serviceKindCode)
                Return resultList

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception

                LogUtil.WriteLog(ex, String.Format("年月:{0} サービス種類コード:{1}", yyyymm, serviceKindCode))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try


        End Function

        ''' <summary>
        ''' 指定された年月以前に適用開始されたサービスマスタをサービス種類コード単位で返す。
        ''' </summary>
        ''' <param name="yyyymm">国保年月</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>該当するサービスマスタのリスト</returns>
        Public Function GetCareServiceMasterForTokuteiSyoguksn(ByVal yyyymm As String, ByVal serviceKindCode As String, _
        ByVal facilityType As String) As IList
            ' Same as the two-argument Tokutei overload, with facilityType added.
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)

                ' facilityType is passed to both of the helper's searches.
                Dim resultList As IList = GetCareServicesByServiceKindForTokuteiSyoguksn(con, dominicalDate, serviceKindCode, facilityType)
                Return resultList

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception

                ' The log adds the facility type to the year-month and kind code.
                LogUtil.WriteLog(ex, String.Format("年月:{0} サービス種類コード:{1} 施設類型:{2}", yyyymm, serviceKindCode, facilityType))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try


        End Function

        ''' <summary>
        ''' 指定された年月以前に適用開始されたサービスマスタをサービス種類コード単位で返す。
        ''' </summary>
        ''' <param name="yyyymm">国保年月</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>該当するサービスマスタのリスト</returns>
        Public Function GetCareServiceMasterForBaseupSienksn(ByVal yyyymm As String, ByVal serviceKindCode As String) As IList
            ' Baseup counterpart of the Syoguksn and Tokutei lookups.
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)

                ' The helper runs the Baseup search twice, with False and then True, and merges
                ' the results.
                Dim resultList As IList = GetCareServicesByServiceKindForBaseupSienksn(con, dominicalDate, serviceKindCode)
                Return resultList

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception

                LogUtil.WriteLog(ex, String.Format("年月:{0} サービス種類コード:{1}", yyyymm, serviceKindCode))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try


        End Function

        ''' <summary>
        ''' 指定された年月以前に適用開始されたサービスマスタをサービス種類コード単位で返す。
        ''' </summary>
        ''' <param name="yyyymm">国保年月</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>該当するサービスマスタのリスト</returns>
        Public Function GetCareServiceMasterForBaseupSienksn(ByVal yyyymm As String, ByVal serviceKindCode As String, _
         ByVal facilityType As String) As IList
            ' Same as the two-argument Baseup overload, with facilityType added.
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)

                ' facilityType goes to both Baseup searches before the merge.
                Dim resultList As IList = GetCareServicesByServiceKindForBaseupSienksn(con, dominicalDate, serviceKindCode, facilityType)
                Return resultList

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception

                LogUtil.WriteLog(ex, String.Format("年月:{0} サービス種類コード:{1} 施設類型:{2}", yyyymm, serviceKindCode, facilityType))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try


        End Function

        ''' <summary>
        ''' 指定された年月以前に適用開始されたサービスマスタをサービス種類コード単位で返す。
        ''' </summary>
        ''' <param name="yyyymm">国保年月</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>該当するサービスマスタのリスト</returns>
        Public Function GetCareServiceMasterForSyoguksn(ByVal yyyymm As String, ByVal serviceKindCode As String, _
        ByVal facilityType As String) As IList
            ' Syoguksn lookup with a facility type; the merge and the error handling match the
            ' two-argument form.
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)

                ' Both searches in the helper receive facilityType before their results are
                ' merged.
                Dim resultList As IList = GetCareServicesByServiceKindForSyoguksn(con, dominicalDate, serviceKindCode, facilityType)
                Return resultList

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception

                LogUtil.WriteLog(ex, String.Format("年月:{0} サービス種類コード:{1} 施設類型:{2}", yyyymm, serviceKindCode, facilityType))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try


        End Function
        ''' <summary>
        ''' サービスマスタを読み込む。
        ''' </summary>
        ''' <param name="path">読み込みファイル名</param>
        ''' <returns>件数</returns>
        Public Function LoadCareServiceMaster(ByVal path As String, ByVal selectedYMD As String) As Integer
            ' Resets the existing ServiceLoadResult object instead of creating a new one, so a
            ' reference taken earlier from GetServiceLoadResult shows this run.
            loadResult.Initialize()
            ' The state moves from LOADING to UPDATING to SUCCESSED on success, and becomes FAILED
            ' from whichever stage fails.
            loadResult.SetLoadState(ServiceLoadState.LOADING)    ' 実行中

            ' LoadServices runs before the Try below. A file error, mapped there to EKB004,
            ' EKB005, EKB006 or EKB001, sets the state to FAILED and opens no
            ' connection.
            Dim servies As IList = Nothing
            Try
                servies = LoadServices(path)
            Catch
                loadResult.SetLoadState(ServiceLoadState.FAILED)
                ' Throw with no argument rethrows the BusinessException from LoadServices with its
                ' stack trace kept.
                Throw
            End Try
            ' The number of records read from the file is recorded before any database work. An
            ' empty file gives 0 and still goes on to delete the existing master.
            loadResult.SetLoadedCount(servies.Count)        ' 登録数

            ' Opened only after the file has been read successfully.
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Dim tx As IDbTransaction = Nothing

            Try
                ' Set before BeginTransaction, so a failure to start the transaction also ends in
                ' FAILED through the catch blocks below.
                loadResult.SetLoadState(ServiceLoadState.UPDATING)   ' 更新中

                ' The deletion, the insertion and the version update share this transaction. On
                ' the rollback paths below, the previous master stays in place.
                tx = con.BeginTransaction()

                ' DeleteAllCareServices empties the care service master before InsertCareServices
                ' adds the file's rows. InsertCareServices also receives loadResult and
                ' selectedYMD, and its return value becomes this method's result.
                Dim careServiceDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                '居宅サービスマスタを全件削除
                careServiceDao.DeleteAllCareServices(tx)
                '居宅サービスを登録
                Dim result As Integer = careServiceDao.InsertCareServices(tx, servies, loadResult, selectedYMD)

                Dim versionManageMasterDao As IVersionManageMasterDAO = Business.ControlMaster.DAO.ControlMasterDAOFactory.GetVersionManageMasterDAO()
                ' The version row keyed "MST01","T1" is read for update inside the same
                ' transaction. IsLoaded, GetLoadedDate and IsSeikiMasterTorigomi all read its data
                ' date.
                Dim version As Version = versionManageMasterDao.FindByPrimaryKeyForUpdate(tx, "MST01", "T1")
                ' The data date comes from the file name through GetFileDate, not from the current
                ' date. Example: a file named AB230401.csv gives 20230401.
                version.SetDataDate(Me.GetFileDate(path))
                versionManageMasterDao.UpdateVersionManage(tx, version)

                ' Commit is the last database step. After it, the new master and its version date
                ' become visible together.
                tx.Commit()
                ' The cached flag is set only after Commit, so a failed load does not mark the
                ' master as loaded.
                loaded = True

                ' SUCCESSED is set only here, after the flag.
                loadResult.SetLoadState(ServiceLoadState.SUCCESSED)  ' 正常終了
                Return result

            Catch ex As Global.DAO.EntityNotFoundException
                loadResult.SetLoadState(ServiceLoadState.FAILED)  ' DB異常
                tx.Rollback()
                ' A missing version row is reported as EKB007. The state was set to FAILED before
                ' the rollback.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB007").GetMessage, ex)

            Catch ex As Global.DAO.DAOException
                loadResult.SetLoadState(ServiceLoadState.FAILED)  ' DB異常
                tx.Rollback()
                ' A data-layer error is rolled back and rethrown unchanged, with the state FAILED.
                Throw ex

            Catch ex As Exception
                loadResult.SetLoadState(ServiceLoadState.FAILED)  ' 業務AP異常
                ' Logged without a context object, then wrapped as EKB001. Every catch path in
                ' this method leaves the state at FAILED.
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタの読み込み状況を返す。
        ''' </summary>
        ''' <returns>読み込み状況</returns>
        Public Function GetServiceLoadResult() As ServiceLoadResult
            ' Returns the object itself, not a snapshot, so its state keeps changing with later
            ' calls to LoadCareServiceMaster.
            Return loadResult
        End Function

        ''' <summary>
        ''' サービスマスタを読込済みであればTrueを返す。
        ''' </summary>
        Public Function IsLoaded() As Boolean

            ' A cached True answers without opening a connection. False is not cached as an
            ' answer, so while the master is unloaded each call queries the version row again.
            If loaded Then
                Return loaded
            End If

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' Delegates to the private overload, which may set loaded to True.
                Return IsLoaded(con)

            Catch ex As BusinessException
                Throw ex

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception

                ' The log names the version row that was being read.
                LogUtil.WriteLog(ex, "オブジェクトID:MST01, オブジェクト区分:T1")
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' サービスをロードした日付を返す。
        ''' </summary>
        ''' <returns>サービスをロードした日</returns>
        Public Function GetLoadedDate() As String
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try

                ' Reads the data date straight from the version row on each call, ignoring the
                ' cached flag. After RemoveMaster with "99999999" it is String.Empty.
                Return ControlMasterDAOFactory.GetVersionManageMasterDAO. _
                FindByPrimaryKey(con, "MST01", "T1").GetDataDate

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタ件数を返す。 
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービスマスタ件数</returns>
        ''' <remarks>サービスマスタから件数を取得する</remarks>
        Public Function GetCountOfService(ByVal yyyymm As String, ByVal serviceKindCode As String) As Integer
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The date key is built from yyyymm as in the list methods.
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)
                ' The kind code picks one of three tables: MunicipalityCode counts the
                ' municipality table, the listed codes count the enterprise service table, and any
                ' other code counts the care service master.
                Select Case serviceKindCode
                    Case MunicipalityCode
                        '市町村特別給付マスタの件数を返す
                        Return MasterDAOFactory.GetMunicipalityBenefitMasterDAO.GetCount(con, dominicalDate)

                    ' Only these fourteen codes go to the enterprise DAO. Any other code, even one
                    ' starting with A, falls through to the care service master count.
                    Case "A1", "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE"
                        '業務共通マスタの件数を返す
                        Return MasterDAOFactory.GetEnterpriseServiceDAO.GetCountOfService(con, dominicalDate, serviceKindCode)

                    Case Else
                        ' The care service count is filtered by the date key and the kind code.
                        Return MasterDAOFactory.GetCareServiceMasterDAO.GetCountOfService(con, dominicalDate, serviceKindCode)
                End Select

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)

            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 居宅サービスマスタ件数を返す。 
        ''' </summary>
        ''' <returns>居宅サービスマスタ件数</returns>
        ''' <remarks>サービスマスタから件数を取得する</remarks>
        Public Function GetCountOfCareService() As Integer
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' Only the connection is passed, so the count has no date or kind filter here.
                Return MasterDAOFactory.GetCareServiceMasterDAO.GetCountOfCareService(con)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)

            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 介護予防サービスマスタの件数を返す。 
        ''' </summary>
        ''' <returns>介護予防サービスマスタの件数</returns>
        Public Function GetCountOfCommunityService(ByVal input As Boolean) As Integer
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try

                ' The input flag is passed straight through. IsExistsServiceMaster uses a
                ' three-argument form of the same DAO method.
                Return MasterDAOFactory.GetCareServiceMasterDAO.GetCountOfCommunityService(con, input)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)

            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If

            End Try

        End Function

        ''' <summary>
        ''' 市町村特別給付マスタ件数を返す。 
        ''' </summary>
        ''' <returns>市町村特別給付マスタ件数</returns>
        ''' <remarks>市町村特別給付マスタから件数を取得する</remarks>
        Public Function GetCountOfMunicipalityBenefit() As Integer
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The municipality count without a date; GetCountOfService uses the dated form.
                Return MasterDAOFactory.GetMunicipalityBenefitMasterDAO.GetCount(con)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)

            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If

            End Try
        End Function

        ''' <summary>
        ''' サービスを返す。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="yyyymm">年月</param>
        ''' <param name="input">手入力可、不可</param>
        ''' <param name="invoiceSevenMode">レセプト・介護券共通モード</param>
        ''' <returns>サービス</returns>
        Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal input As Boolean, Optional invoiceSevenMode As Boolean = False) As CareService

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                Dim resultService As CareService = Nothing
                ' invoiceSevenMode skips the municipality split, so even MunicipalityCode goes to
                ' the care service DAO, with True as the last argument.
                If invoiceSevenMode Then

                    ' yyyymm is passed to the DAO as given, without the date conversion the list
                    ' methods apply.
                    resultService = MasterDAOFactory.GetCareServiceMasterDAO.FindCareService(con, yyyymm, serviceKindCode, serviceItemCode, input, True)
                Else
                    If serviceKindCode.Equals(MunicipalityCode) Then
                        ' For municipality codes the input flag plays no part.
                        resultService = MasterDAOFactory.GetMunicipalityBenefitMasterDAO.FindMunicipalityBenefit(con, yyyymm, serviceKindCode, serviceItemCode)
                    Else
                        ' Care services are looked up with the caller's input flag and False as
                        ' the last argument.
                        resultService = MasterDAOFactory.GetCareServiceMasterDAO.FindCareService(con, yyyymm, serviceKindCode, serviceItemCode, input, False)
                    End If

                End If

                Return resultService

            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Global.DAO.EntityNotFoundException
                ' If the DAO signals a miss with EntityNotFoundException, the caller receives a
                ' BusinessException with message EKB002.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB002").GetMessage, ex)
            Catch ex As Exception
                LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode + ", サービス項目コード:" + serviceItemCode + ", 年月:" + yyyymm)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' サービスを返す。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="startDate">適用開始年月日</param>
        ''' <returns>サービス</returns>
        Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As CareService

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                Dim resultService As CareService = Nothing
                ' Looks up a single row by its kind code, item code and start date.
                If serviceKindCode.Equals(MunicipalityCode) Then

                    resultService = MasterDAOFactory.GetMunicipalityBenefitMasterDAO.FindByPrimaryKey(con, serviceKindCode, serviceItemCode, startDate)
                Else
                    ' The care service DAO receives True as an extra argument that the
                    ' municipality DAO does not take.
                    resultService = MasterDAOFactory.GetCareServiceMasterDAO.FindByPrimaryKey(con, serviceKindCode, serviceItemCode, startDate, True)
                End If
                Return resultService
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Global.DAO.EntityNotFoundException
                ' A missing row becomes EKB002, as in the other single-row lookups.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB002").GetMessage, ex)
            Catch ex As Exception
                LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode + ", サービス項目コード:" + serviceItemCode + ", 適用開始年月日:" + startDate)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 【請求】サービスを返す。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <returns>サービス</returns>
        Public Function GetInvoiceCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal serviceYmm As String) As CareService

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                Dim resultService As CareService = Nothing
                If serviceKindCode.Equals(MunicipalityCode) Then
                    ' 市町村特別給付の場合

                    resultService = MasterDAOFactory.GetMunicipalityBenefitMasterDAO.FindMunicipalityBenefit(con, serviceYmm, serviceKindCode, serviceItemCode)
                Else
                    ' Both lookups below use this one DAO and the same connection.
                    Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                    ' 通常サービスを検索
                    resultService = careServiceMasterDao.FindCareService(con, serviceYmm, serviceKindCode, serviceItemCode, True, False)

                    ' The second lookup, with False as the input flag, runs only when the first
                    ' returned Nothing. Its result is returned even if that is Nothing too.
                    If resultService Is Nothing Then
                        ' 地域密着サービスを検索
                        resultService = careServiceMasterDao.FindCareService(con, serviceYmm, serviceKindCode, serviceItemCode, False, False)
                    End If

                End If
                ' May be Nothing when neither lookup finds a row and the DAO does not throw.
                Return resultService
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Global.DAO.EntityNotFoundException
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB002").GetMessage, ex)
            Catch ex As Exception
                LogUtil.WriteLog(ex, String.Format("サービス種類コード:{0}, サービス項目コード:{1}, サービス提供年月:{2}", serviceKindCode, serviceItemCode, serviceYmm))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 該当する食費負担上限額情報をリストで返す。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="startDate">提供月</param>        
        ''' <returns>サービスリスト</returns>
        ''' <remarks>該当する食費負担上限額リストを返す</remarks>
        Public Function GetFoodResidentCosts(ByVal serviceKindCode As String, ByVal startDate As String) As IList

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' startDate is passed to the DAO as given, with no conversion.
                Return MasterDAOFactory.GetCareServiceMasterDAO.
                FindFoodResidentCosts(con, serviceKindCode, startDate)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception

                ' The log records the kind code and the start date that were searched.
                LogUtil.WriteLog(ex, String.Format("サービス種類コード:{0}, 適用開始年月日:{1}",
                                                       serviceKindCode, startDate))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If

            End Try

        End Function

        ''' <summary>
        ''' 該当する介護予防支援情報を返す。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="supportSearchCondition">検索条件</param>
        Public Function GetCareSupportService(ByVal serviceKindCode As String, ByVal serviceMonth As String, _
                                              ByVal supportSearchCondition As CareSupportSearchCondition) As CareService

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try

                Dim dao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO

                ' The kind code, month and condition are wrapped in one command object and passed
                ' to FindCareSupportService as a single argument.
                Dim cmd As ISearchConditionCommand = New CareSupportSearchConditionCommand( _
                                        serviceKindCode, serviceMonth, supportSearchCondition)

                ' Returns whatever the DAO returns. Unlike the list overloads, there is no
                ' empty-result check here.
                Return dao.FindCareSupportService(con, cmd)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception

                LogUtil.WriteLog(ex, String.Format("サービス種類コード:{0}, サービス提供年月:{1}",
                                                       serviceKindCode, serviceMonth))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try


        End Function


        ''' <summary>
        ''' 該当する居宅療養管理指導費情報をリストで返す。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="supportSearchCondition">検索条件</param>
        Public Function GetCareSupportService(ByVal serviceKindCode As String, ByVal serviceMonth As String, _
                                              ByVal supportSearchCondition As CareSupportSearchConditionNursing2) As IList

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try

                Dim dao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO


                ' CareSupportSearchConditionNursingCommand2 is built from the same three inputs
                ' and passed to the generic FindCareServices(con, cmd).
                Dim cmd As ISearchConditionCommand = New CareSupportSearchConditionNursingCommand2( _
                                        serviceKindCode, serviceMonth, supportSearchCondition)
                Dim serviceList As IList = dao.FindCareServices(con, cmd)

                ' An empty list is turned into an EntityNotFoundException with message EKD004, so
                ' this method does not return an empty list to its caller.
                If serviceList.Count = 0 Then
                    Throw New Global.DAO.EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD004").GetMessage)
                End If
                Return serviceList

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, String.Format("サービス種類コード:{0}, サービス提供年月:{1}",
                                                       serviceKindCode, serviceMonth))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 該当する居宅療養管理指導費複数ヵ月マスタをリストで返す。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="supportSearchCondition">検索条件</param>
        Public Function GetCareSupportService2(ByVal serviceKindCode As String, ByVal serviceMonth As String, _
                                              ByVal supportSearchCondition As CareSupportSearchConditionNursing2) As IList

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try

                Dim dao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO

                ' Same input type as the previous overload, but a different command class,
                ' Command3.
                Dim cmd As ISearchConditionCommand = New CareSupportSearchConditionNursingCommand3( _
                                        serviceKindCode, serviceMonth, supportSearchCondition)
                Dim serviceList As IList = dao.FindCareServices(con, cmd)

                ' Same rule as the previous overload: no rows means an exception with EKD004
                ' instead of an empty list.
                If serviceList.Count = 0 Then
                    Throw New Global.DAO.EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD004").GetMessage)
                End If
                Return serviceList

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, String.Format("サービス種類コード:{0}, サービス提供年月:{1}",
                                                       serviceKindCode, serviceMonth))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 該当する介護予防居宅療養管理指導費複数ヶ月マスタをリストで返す。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="supportSearchCondition">検索条件</param>
        Public Function GetCareSupportService(ByVal serviceKindCode As String, ByVal serviceMonth As String, _
                                              ByVal supportSearchCondition As CareSupportSearchConditionPrevention2) As IList

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try

                Dim dao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO

                ' The prevention condition type selects
                ' CareSupportSearchConditionPreventionCommand2 for the generic search.
                Dim cmd As ISearchConditionCommand = New CareSupportSearchConditionPreventionCommand2( _
                                        serviceKindCode, serviceMonth, supportSearchCondition)
                Dim serviceList As IList = dao.FindCareServices(con, cmd)

                ' An empty list is raised as EKD004 here too.
                If serviceList.Count = 0 Then
                    Throw New Global.DAO.EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD004").GetMessage)
                End If
                Return serviceList

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, String.Format("サービス種類コード:{0}, サービス提供年月:{1}",
                                                       serviceKindCode, serviceMonth))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタ（回数・日数制限サービスマスタ含む）が登録されている場合、Trueを返す。
        ''' 登録されていない場合、Falseを返す。
        ''' </summary>
        ''' <returns>
        ''' True：サービスマスタを１件以上含んでいる
        ''' False：サービスマスタがない
        ''' </returns>
        Public Function IsRegisteredServiceMaster() As Boolean

            Dim ret As Boolean
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try

                ' 居宅サービスマスタ件数取得
                Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO
                ' The care service master is counted with GetCountExcludeDefault rather than a
                ' plain count.
                Dim careServiceMasterNum As Integer = careServiceMasterDao.GetCountExcludeDefault(con)

                ' 市町村給付マスタ件数取得
                Dim munipulityBenefitDao As IMunicipalityBenefitMasterDAO = Business.Master.DAO.MasterDAOFactory.GetMunicipalityBenefitMasterDAO
                ' Counted without a date.
                Dim munipulityBenefitNum As Integer = munipulityBenefitDao.GetCount(con)

                ' 事業サービスマスタ件数取得
                Dim enterpriseServiceDao As IEnterpriseServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetEnterpriseServiceDAO
                ' GetEnterpriseCount is a separate method from the GetCountOfService used in
                ' GetCountOfService.
                Dim enterpriseServiceMasterNum As Integer = enterpriseServiceDao.GetEnterpriseCount(con)

                ' True when any of the three tables has at least one counted row. Example: counts
                ' 0, 0 and 3 add up to 3 and give True.
                If careServiceMasterNum + munipulityBenefitNum + enterpriseServiceMasterNum > 0 Then
                    ret = True
                Else
                    ret = False
                End If

                Return ret

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 該当するサービスが存在する場合、Trueを返す。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <returns>
        ''' 該当するサービスが存在する場合、True
        ''' 該当するサービスがない場合、False
        ''' </returns>
        Public Function IsExistsServiceMaster(ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Boolean

            Dim ret As Boolean
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' 介護予防サービスマスタ件数取得
                Dim Dao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO
                ' The three-argument GetCountOfCommunityService takes kind and item codes, so no
                ' date is part of the test.
                Dim num As Integer = Dao.GetCountOfCommunityService(con, serviceKindCode, serviceItemCode)

                ' Any positive count means the service exists.
                ret = num > 0

                Return ret

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception

                LogUtil.WriteLog(ex, String.Format("サービス種類コード:{0}, サービス項目コード:{1}",
                                                   serviceKindCode, serviceItemCode))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 該当する加算マスタが存在する場合、加算を返す。        
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>該当する加算マスタが存在する場合、加算を返す。
        ''' </returns>
        Public Function GetKaSanService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As Boolean

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try

                Dim Dao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO
                ' The DAO's Boolean is returned as it is. A not-found exception becomes EKB002.
                Return Dao.GetKaSanService(con, serviceKindCode, serviceItemCode, yyyymm)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Global.DAO.EntityNotFoundException
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB002").GetMessage, ex)

            Catch ex As Exception
                LogUtil.WriteLog(ex, String.Format("サービス種類コード:{0}, サービス項目コード:{1}, 年月:{2}",
                                                   serviceKindCode, serviceItemCode, yyyymm))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 該当する加算源泉マスタが存在する場合、加算を返す。        
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>該当する加算源泉マスタが存在する場合、加算を返す。
        ''' </returns>
        Public Function GetKaSanGenSanService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As KaSanGenSanKaHi

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try

                Dim Dao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO
                ' Returns the DAO's KaSanGenSanKaHi object. A missing entry becomes EKB002.
                Return Dao.GetKaSanGenSanService(con, serviceKindCode, serviceItemCode, yyyymm)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Global.DAO.EntityNotFoundException
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB002").GetMessage, ex)

            Catch ex As Exception
                LogUtil.WriteLog(ex, String.Format("サービス種類コード:{0}, サービス項目コード:{1}, 年月:{2}",
                                                   serviceKindCode, serviceItemCode, yyyymm))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function
        ''' <summary>
        ''' 該当する介護感染症対策未実施減算マスタが存在する場合、加算を返す。        
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <returns>該当する介護感染症対策未実施減算が存在する場合、加算を返す。
        ''' </returns>
        Public Function GetKaigoKansenTokureiService(ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Integer

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try

                Dim Dao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO
                ' Returns the DAO's Integer for the two codes, with no date argument. A missing
                ' entry becomes EKB002.
                Return Dao.GetKaigoKansenTokureiService(con, serviceKindCode, serviceItemCode)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Global.DAO.EntityNotFoundException
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB002").GetMessage, ex)

            Catch ex As Exception
                LogUtil.WriteLog(ex, String.Format("サービス種類コード:{0}, サービス項目コード:{1}",
                                                   serviceKindCode, serviceItemCode))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function


        ''' <summary>
        ''' サービスマスタの削除を行う.
        ''' </summary>
        ''' <param name="selectedYMD">サービスマスタ適用開始年月、「すべてのサービスマスタ」の場合は、"99999999"</param>
        Public Sub RemoveMaster(ByVal selectedYMD As String, ByVal removeFlag As Boolean)

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Dim tx As IDbTransaction = Nothing

            Try
                ' Every deletion and version update below shares this one transaction, and they
                ' are committed together at the end.
                tx = con.BeginTransaction()

                'サービスマスタの削除
                Dim careServiceDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()
                ' Care service rows are deleted according to selectedYMD. The summary gives
                ' "99999999" as the value meaning all service masters.
                careServiceDao.DeleteCareServices(tx, selectedYMD)

                Dim versionManageMasterDao As IVersionManageMasterDAO = Business.ControlMaster.DAO.ControlMasterDAOFactory.GetVersionManageMasterDAO()
                ' The MST01 version row is read for update even for a single date, although only
                ' the all-masters case writes it back.
                Dim version As Version = versionManageMasterDao.FindByPrimaryKeyForUpdate(tx, "MST01", "T1")

                'すべてのサービスマスタの場合
                If selectedYMD.Equals("99999999") Then
                    ' 特殊サービスマスタ更新状況マスタ削除	
                    careServiceDao.UpdateCareServices(tx)

                    ' Clearing the data date makes IsLoaded(con) return False on its next query,
                    ' in step with the reset of the cached flag in Finally.
                    version.SetDataDate(String.Empty)
                    versionManageMasterDao.UpdateVersionManage(tx, version)
                End If

                ' 医療マスタ削除（医療マスタには、適用開始年月がない）
                If selectedYMD.Equals("99999999") Then

                    ' Medical care rows have no start date, so they are deleted only in the
                    ' all-masters case.
                    Business.Master.DAO.MasterDAOFactory.GetMedicalCareMasterDAO.
                        DeleteAllMedicalCares(tx)

                    version = Nothing
                    ' The MST02 version row has its data date cleared in the same transaction.
                    version = versionManageMasterDao.FindByPrimaryKeyForUpdate(tx, "MST02", "T1")

                    version.SetDataDate(String.Empty)
                    versionManageMasterDao.UpdateVersionManage(tx, version)
                End If

                '業務共通マスタ削除
                Dim enterpriseDao As IEnterpriseServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetEnterpriseServiceDAO
                ' The enterprise deletion is called with the fixed registration code "000000",
                ' selectedYMD and removeFlag, both for a single date and for all masters.
                Dim masterTorokuKbn As String = "000000"
                enterpriseDao.DeleteAllEnterpriseServices(tx, masterTorokuKbn, selectedYMD, removeFlag)

                ' すべてのサービスマスタの場合、業務共通マスタ更新状況マスタ更新
                If selectedYMD.Equals("99999999") Then

                    version = Nothing
                    ' The MST05 version row is cleared only in the all-masters case.
                    version = versionManageMasterDao.FindByPrimaryKeyForUpdate(tx, "MST05", "T1")

                    version.SetDataDate(String.Empty)
                    versionManageMasterDao.UpdateVersionManage(tx, version)

                    ' UpdateRyoJyotai on the master use status runs last, after the three version
                    ' rows.
                    ControlMasterDAOFactory.GetMasterUseStatusDAO.UpdateRyoJyotai(tx)

                End If

                ' One Commit makes every deletion and version change visible together.
                tx.Commit()

            Catch ex As Global.DAO.EntityNotFoundException
                ' ロールバック（処理中状態なので、制御マスタは更新必要ない）
                tx.Rollback()
                ' A missing version row is rolled back and reported as EKB007.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB007").GetMessage, ex)
            Catch ex As Global.DAO.DAOException
                ' ロールバック（処理中状態なので、制御マスタは更新必要ない）
                tx.Rollback()
                Throw ex
            Catch ex As Exception
                ' Logged without context and wrapped as EKB001.
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                ' Finally closes the connection and then clears the cached flag for this class and
                ' for EnterpriseServiceMaster, on success and on failure alike, so the next
                ' IsLoaded call reads the version row again.
                If con IsNot Nothing Then
                    con.Close()
                End If

                ' サービスマスタを未読み込みにする
                loaded = False
                ' 総合事業サービスマスタを未読み込みにする
                EnterpriseServiceMaster.GetInstance.SetLoaded(Me.loaded)

            End Try

        End Sub

        ''' <summary>   
        '''  サービスマスタ試行日を守るの取得
        ''' </summary>
        Public Function IsLoadedForTry() As Boolean

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The new object is replaced at once by the result of GetMasterUseStatusInfo.
                Dim masterUseStatus As MasterUseStatus = New MasterUseStatus
                masterUseStatus = GetMasterUseStatusInfo(con)
                Dim currentDate As String = DateUtil.ToDominicalDate(DateTime.Now)

                ' True only when the status code is "9", TsdYmd is present, and today's string is
                ' not after it. Example: code "9" with today equal to TsdYmd gives True, while
                ' code "1" gives False whatever the date. And does not short-circuit, so every
                ' operand is evaluated; "9".Equals and String.CompareTo accept Nothing without
                ' throwing.
                If Not String.IsNullOrEmpty(masterUseStatus.GetRyoJyotaiCd) And "9".Equals(masterUseStatus.GetRyoJyotaiCd) And _
                        Not String.IsNullOrEmpty(masterUseStatus.GetTsdYmd) And _
                             currentDate.CompareTo(masterUseStatus.GetTsdYmd) <= 0 Then
                    ' The result is also stored in loadedForTry, which IsLoadedForTry2 overwrites
                    ' as well.
                    loadedForTry = True
                Else
                    loadedForTry = False
                End If

                Return loadedForTry

            Catch ex As BusinessException
                Throw ex

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                ' On this path the error is wrapped as EKB001 without being logged.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function
        ''' <summary>   
        '''  サービスマスタ試行中の場合、True返還します。試行中でない場合、Falseを返す
        ''' </summary>
        ''' <param name="ttkymd">試行中の場合、適用開始年月日</param>
        Public Function IsLoadedForTry2(ByRef ttkymd As String) As Boolean

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                Dim masterUseStatus As MasterUseStatus = New MasterUseStatus

                masterUseStatus = GetMasterUseStatusInfo(con)

                ' Unlike IsLoadedForTry there is no date check: code "9" alone gives True.
                If Not String.IsNullOrEmpty(masterUseStatus.GetRyoJyotaiCd) And "9".Equals(masterUseStatus.GetRyoJyotaiCd) Then
                    loadedForTry = True
                    ' ttkymd is set only on the True path. On False, the caller's variable keeps
                    ' its previous value.
                    ttkymd = masterUseStatus.GetTtkYmd
                Else
                    loadedForTry = False
                End If

                ' The returned value is also kept in loadedForTry.
                Return loadedForTry

            Catch ex As BusinessException
                Throw ex

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 地域区分金額マスタの取得
        ''' </summary>
        ''' <returns>実行条件に合致した金額マスタリスト</returns>
        Public Function GetMaxAreaPriceMaster(ByVal areaTypes As String) As IList
            Dim resultList As IList = New ArrayList()
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                ' areaTypes is passed straight to the area price DAO.
                resultList = MasterDAOFactory.GetAreaPriceMaster.GetMaxUnitPriceMaster(con, areaTypes)
            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
            ' Returned after Finally has closed the connection.
            Return resultList
        End Function

        ''' <summary>
        ''' 地域区分金額マスタの取得
        ''' </summary>
        ''' <returns>実行条件に合致した金額マスタリスト</returns>
        Public Function GetAllAreaPriceMaster(ByVal areaTypes As String, ByVal startYM As String, ByVal code As String) As IList
            Dim resultList As IList = New ArrayList()
            Dim resultInstance = New AreaPriceMaster()
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                ' The area types, start year-month and code are passed to the DAO unchanged.
                resultList = MasterDAOFactory.GetAreaPriceMaster.GetAllAreaPriceMaster(con, areaTypes, startYM, code)
            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
            Return resultList
        End Function

#Region "Private Method"

        ''' <summary>
        ''' サービスマスタ（居宅サービス）を返す。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="serviceType">サービス区分</param>
        ''' <returns>サービスマスタ（居宅サービス）</returns>
        Private Function GetCareServices(ByVal con As System.Data.IDbConnection, ByVal serviceType As ServiceType) As IList
            Try
                Dim dao = MasterDAOFactory.GetCareServiceMasterDAO

                ' Called only from GetCareServiceMaster(serviceType), when the master is unloaded
                ' or the type is UserSetting. The DAO receives only the type.
                Return dao.FindCareServices(con, serviceType)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                ' The enum value is joined into the log text with &.
                LogUtil.WriteLog(ex, "サービス区分:" & serviceType)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタ（居宅サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービスマスタ（居宅サービス）のリスト</returns>
        Private Function GetCareServicesByServiceKind(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String) As IList
            Try
                ' Both searches use the same DAO and connection. MargeCareServices gives an
                ' ordered result only if both lists are sorted by kind code plus item code.
                Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                ' 通常サービスを検索
                Dim list1 As IList = careServiceMasterDao.FindCareServices(con, yyyymmdd, serviceKindCode, False)
                ' 地域密着サービスを検索
                Dim list2 As IList = careServiceMasterDao.FindCareServices(con, yyyymmdd, serviceKindCode, True)

                ' The False search goes in as the loaded side and the True search as the input
                ' side.
                Return MargeCareServices(list1, list2)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "年月日:" + yyyymmdd)
                ' Only the date key is logged here.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタ（居宅サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービスマスタ（居宅サービス）のリスト</returns>
        Private Function GetCareServicesByServiceKindForSyoguksn(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String) As IList
            Try
                ' Syoguksn form of GetCareServicesByServiceKind: two searches, with False and with
                ' True, on the same connection.
                Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                ' 通常サービスを検索
                Dim list1 As IList = careServiceMasterDao.FindCareServicesForSyoguksn(con, yyyymmdd, serviceKindCode, False)
                ' 地域密着サービスを検索
                Dim list2 As IList = careServiceMasterDao.FindCareServicesForSyoguksn(con, yyyymmdd, serviceKindCode, True)

                ' The False list is merged as the loaded side and the True list as the input side;
                ' on equal keys the True row wins.
                Return MargeCareServices(list1, list2)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "年月日:" + yyyymmdd)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタ（居宅サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービスマスタ（居宅サービス）のリスト</returns>
        Private Function GetCareServicesByServiceKindForTokuteiSyoguksn(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String) As IList
            Try
                ' Tokutei form of the same two-search pattern.
                Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                ' 通常サービスを検索
                Dim list1 As IList = careServiceMasterDao.FindCareServicesForTokuteiSyoguksn(con, yyyymmdd, serviceKindCode, False)
                ' 地域密着サービスを検索
                Dim list2 As IList = careServiceMasterDao.FindCareServicesForTokuteiSyoguksn(con, yyyymmdd, serviceKindCode, True)

                ' The Tokutei lists are merged with the same key rule as the other helpers.
                Return MargeCareServices(list1, list2)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "年月日:" + yyyymmdd)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタ（居宅サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービスマスタ（居宅サービス）のリスト</returns>
        Private Function GetCareServicesByServiceKindForTokuteiSyoguksn(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, _
        ByVal facilityType As String) As IList
            Try
                ' facilityType is added to both Tokutei searches.
                Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                ' 通常サービスを検索
                Dim list1 As IList = careServiceMasterDao.FindCareServicesForTokuteiSyoguksn(con, yyyymmdd, serviceKindCode, facilityType, False)
                ' 地域密着サービスを検索
                Dim list2 As IList = careServiceMasterDao.FindCareServicesForTokuteiSyoguksn(con, yyyymmdd, serviceKindCode, facilityType, True)

                ' Merge of the two facility-filtered lists.
                Return MargeCareServices(list1, list2)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "年月日:" + yyyymmdd)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタ（居宅サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービスマスタ（居宅サービス）のリスト</returns>
        Private Function GetCareServicesByServiceKindForBaseupSienksn(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String) As IList
            Try
                ' Baseup form of the two-search pattern.
                Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                ' 通常サービスを検索
                Dim list1 As IList = careServiceMasterDao.FindCareServicesForBaseupSienksn(con, yyyymmdd, serviceKindCode, False)
                ' 地域密着サービスを検索
                Dim list2 As IList = careServiceMasterDao.FindCareServicesForBaseupSienksn(con, yyyymmdd, serviceKindCode, True)

                ' The Baseup lists are merged on kind code plus item code.
                Return MargeCareServices(list1, list2)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "年月日:" + yyyymmdd)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタ（居宅サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービスマスタ（居宅サービス）のリスト</returns>
        Private Function GetCareServicesByServiceKindForBaseupSienksn(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, _
        ByVal facilityType As String) As IList
            Try
                ' facilityType is added to both Baseup searches.
                Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                ' 通常サービスを検索
                Dim list1 As IList = careServiceMasterDao.FindCareServicesForBaseupSienksn(con, yyyymmdd, serviceKindCode, facilityType, False)
                ' 地域密着サービスを検索
                Dim list2 As IList = careServiceMasterDao.FindCareServicesForBaseupSienksn(con, yyyymmdd, serviceKindCode, facilityType, True)

                ' Merge of the two facility-filtered Baseup lists.
                Return MargeCareServices(list1, list2)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "年月日:" + yyyymmdd)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタ（居宅サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービスマスタ（居宅サービス）のリスト</returns>
        Private Function GetCareServicesByServiceKindForSyoguksn(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, _
        ByVal facilityType As String) As IList
            Try
                ' Syoguksn searches with facilityType, False and then True.
                Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                ' 通常サービスを検索
                Dim list1 As IList = careServiceMasterDao.FindCareServicesForSyoguksn(con, yyyymmdd, serviceKindCode, facilityType, False)
                ' 地域密着サービスを検索
                Dim list2 As IList = careServiceMasterDao.FindCareServicesForSyoguksn(con, yyyymmdd, serviceKindCode, facilityType, True)

                ' The facility-filtered Syoguksn lists are merged like the others.
                Return MargeCareServices(list1, list2)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "年月日:" + yyyymmdd)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function
        ''' <summary>
        ''' サービスマスタ（居宅サービス）を返す。（サービス種類、事業所一致するもの）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKind">サービス種類</param>
        ''' <param name="searchCondition">検索条件（挿入位置の限定）</param>
        ''' <returns>サービスマスタ（居宅サービス）のリスト</returns>
        Private Function GetCareServices(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String, _
         ByVal serviceKind As ServiceKind, _
         ByVal searchCondition As ServiceMasterSearchCondition, _
         ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList
            Try

                ' One DAO serves both command-based searches.
                Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                ' 通常サービスを検索
                Dim loadedCareServiceList As IList = Nothing
                ' 地域密着サービスを検索
                Dim inputCareServiceList As IList = Nothing

                ' Kind code "33" switches to SpecificFacilityServiceSearchConditionCommand, which
                ' does not receive serviceKind. Any other code uses
                ' DefaultServiceSearchConditionCommand, which does.
                If serviceKind.GetServiceKindCode.Equals("33") Then
                    ' サービス種類コードが"33"の場合、検索パターンを切り替える。
                    Dim condLoadedCommand As ISearchConditionCommand = _
                        New SpecificFacilityServiceSearchConditionCommand( _
                        yyyymmdd, searchCondition, optionSearchCondition, False)
                    ' The command built with False fills the loaded side of the merge.
                    loadedCareServiceList = careServiceMasterDao.FindCareServices(con, condLoadedCommand)
                    Dim condInputtedCommand As ISearchConditionCommand = _
                        New SpecificFacilityServiceSearchConditionCommand( _
                        yyyymmdd, searchCondition, optionSearchCondition, True)
                    ' The command built with True fills the input side of the merge.
                    inputCareServiceList = careServiceMasterDao.FindCareServices(con, condInputtedCommand)
                Else
                    ' それ以外の場合はデフォルト検索
                    Dim condLoadedCommand As ISearchConditionCommand = _
                        New DefaultServiceSearchConditionCommand( _
                        yyyymmdd, serviceKind, searchCondition, optionSearchCondition, False)
                    ' The default command built with False gives the loaded side.
                    loadedCareServiceList = careServiceMasterDao.FindCareServices(con, condLoadedCommand)
                    Dim condInputtedCommand As ISearchConditionCommand = _
                        New DefaultServiceSearchConditionCommand( _
                        yyyymmdd, serviceKind, searchCondition, optionSearchCondition, True)
                    ' The default command built with True gives the input side.
                    inputCareServiceList = careServiceMasterDao.FindCareServices(con, condInputtedCommand)
                End If

                ' When both lists have items, the merged result holds the entries of both lists.
                Return MargeCareServices(loadedCareServiceList, inputCareServiceList)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                ' The log records the date key and the kind code from the ServiceKind object.
                LogUtil.WriteLog(ex, String.Format("提供年月:{0}, サービス種類コード:{1}", _
                                                   yyyymmdd, serviceKind.GetServiceKindCode))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function
        ''' <summary>
        ''' リストのマージを行う。
        ''' </summary>
        ''' <param name="loadedServices">ロードした側のリスト</param>
        ''' <param name="inputedServices">入力した側のリスト</param>
        ''' <returns>マージ後のリスト</returns>
        Private Function MargeCareServices(ByVal loadedServices As IList, ByVal inputedServices As IList) As IList
            ' An empty loaded list returns the input list object itself, not a copy, and the next
            ' check does the same the other way round. Both arguments must be non-Nothing, because
            ' Count is read at once.
            If loadedServices.Count = 0 Then
                Return inputedServices
            End If

            ' With only loaded entries, that list is returned unchanged.
            If inputedServices.Count = 0 Then
                Return loadedServices
            End If

            ' Once both lists have items, every loaded and input entry is added once, except that
            ' an input entry with the same key as a loaded entry takes that entry's place.
            Dim result As ArrayList = New ArrayList()
            ' i is the cursor into the input list. It only moves forward, so each input entry is
            ' added at most once.
            Dim i As Integer = 0
            ' Walks the loaded list in order. For each loaded entry, input entries with smaller
            ' keys go in first, then either the equal input entry or the loaded entry is added.
            For Each loadedService As CareService In loadedServices

                ' Once the input cursor is past the end, the remaining loaded entries are copied
                ' in their order.
                If i >= inputedServices.Count Then
                    ' inputeが終わっている場合、loadedをそのままつめる
                    result.Add(loadedService)
                Else
                    ' input側の比較
                    Dim inputedService As CareService = inputedServices.Item(i)

                    ' ロード済み側のサービス種類コード + サービスコード
                    Dim str1 As String = loadedService.GetServiceKindCode & loadedService.GetServiceItemCode
                    ' 入力済み側のサービス種類コード + サービスコード
                    Dim str2 As String = inputedService.GetServiceKindCode & inputedService.GetServiceItemCode

                    ' Input entries with a smaller key are added first and the input cursor moves
                    ' on. With equal keys this puts the input row in place of
                    ' the loaded row. Example: loaded keys 111111 and 111112 with input key 111111
                    ' give the input 111111 followed by the loaded 111112.
                    Do While str1.CompareTo(str2) > 0
                        ' Each input entry added here has a key smaller than the current loaded
                        ' key.
                        result.Add(inputedService)
                        i = i + 1
                        ' Stops when the input list runs out. The check after the loop then sees i
                        ' at the end and adds the loaded entry.
                        If i >= inputedServices.Count Then
                            Exit Do
                        End If
                        ' Moves to the next input entry and rebuilds its key for the next
                        ' comparison.
                        inputedService = inputedServices.Item(i)
                        str2 = inputedService.GetServiceKindCode & inputedService.GetServiceItemCode
                    Loop
                    ' On equal keys the input entry is added and the loaded one is dropped.
                    ' Example: loaded keys 111111 and 111113 with input keys 111112 and 111113
                    ' give 111111 (loaded), 111112 (input), 111113 (input).
                    If i < inputedServices.Count AndAlso str1.CompareTo(str2) = 0 Then
                        result.Add(inputedService)
                        i = i + 1
                    Else
                        ' No input entry has this key, so the loaded entry is kept.
                        result.Add(loadedService)
                    End If
                End If
            Next
            ' 残りのinput側をつめる
            For j As Integer = i To inputedServices.Count - 1
                ' Input entries with keys above the last loaded key are appended here. Example:
                ' loaded 111111 with input 111112 and 111114 gives 111111 and then both input
                ' entries.
                result.Add(inputedServices.Item(j))
            Next
            Return result
        End Function

        ''' <summary>
        ''' 市町村特別給付マスタのリストを返す。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <returns>市町村特別給付マスタのリスト</returns>
        Private Function GetMunicipalityBenefits(ByVal con As System.Data.IDbConnection) As IList
            Try
                ' The municipality list with no date, used by GetCareServiceMaster(serviceType).
                Return MasterDAOFactory.GetMunicipalityBenefitMasterDAO.FindMunicipalityBenefits(con)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' 市町村特別給付マスタのリストを返す。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <returns>市町村特別給付マスタのリスト</returns>
        Private Function GetMunicipalityBenefits(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String) As IList
            Try
                ' The municipality list for a date key, used by GetCareServiceMaster(yyyymm,
                ' serviceKindCode).
                Return MasterDAOFactory.GetMunicipalityBenefitMasterDAO.FindMunicipalityBenefits(con, yyyymmdd)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "年月日:" + yyyymmdd)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' 市町村特別給付マスタのリストを返す。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <returns>市町村特別給付マスタのリスト</returns>
        Private Function GetMunicipalityBenefits(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal searchCondition As ServiceMasterSearchCondition, ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList
            Try
                ' searchCondition may be Nothing here, because the four-argument
                ' GetCareServiceMaster clears it before the first load.
                Return MasterDAOFactory.GetMunicipalityBenefitMasterDAO.FindMunicipalityBenefits(con, yyyymmdd, searchCondition, optionSearchCondition)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "提供年月:" + yyyymmdd)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタがロード済みかどうか返す。
        ''' </summary>
        ''' <returns>すでにロード済みであればTrueを返す。</returns>
        Private Function IsLoaded(ByVal con As System.Data.IDbConnection) As Boolean

            ' A cached True skips the query. Inside this class, only RemoveMaster sets loaded back
            ' to False.
            If loaded Then
                Return loaded
            End If

            Try
                Dim dao = ControlMasterDAOFactory.GetVersionManageMasterDAO
                ' A non-empty data date in the MST01/T1 version row means the master is loaded.
                ' LoadCareServiceMaster writes that date, and RemoveMaster clears it for
                ' "99999999". If GetDataDate returned Nothing, the Equals call would throw and the
                ' error would be reported as EKB001.
                If dao.FindByPrimaryKey(con, "MST01", "T1").GetDataDate.Equals("") = False Then
                    loaded = True
                End If

                ' Returns False without caching it, so the next call queries again.
                Return loaded

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Global.DAO.EntityNotFoundException
                ' A missing version row is reported as EKB007.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB007").GetMessage, ex)

            Catch ex As Exception

                LogUtil.WriteLog(ex, "オブジェクトID:MST01, オブジェクト区分:T1")
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

#End Region

#Region "総合事業サービス"

        ''' <summary>
        ''' 総合事業サービスを返す。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="serviceYmm">年月</param>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <returns>総合事業サービス</returns>
        Public Function GetEnterpriseService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal serviceYmm As String, ByVal insuranceNo As String) As EnterpriseService

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' serviceYmm and insuranceNo are passed to the DAO without conversion.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.FindEnterpriseService(con, serviceKindCode, serviceItemCode, serviceYmm, insuranceNo)

            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode + ", サービス項目コード:" + serviceItemCode + ", 年月:" + serviceYmm)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 指定された条件で該当する総合事業サービスのリストを返す。
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <param name="serviceKind">サービス種類</param>
        ''' <param name="officeSearchCondition">事業所検索条件オプション</param>
        ''' <returns>該当するサービスのリスト</returns>
        Public Function GetEnterpriseServiceMaster(ByVal yyyymm As String, _
                                                   ByVal serviceKind As ServiceKind, _
                                                   ByVal officeSearchCondition As ServiceMasterSearchCondition, _
                                                   ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                Dim dao = MasterDAOFactory.GetEnterpriseServiceDAO
                ' Before the first load the office condition is dropped, as in the care service
                ' form of this search.
                If Me.IsLoaded(con) = False Then
                    '初期ロード前
                    officeSearchCondition = Nothing
                End If
                ' The date key is built from yyyymm as in the other list methods.
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)
                ' No municipality or kind split here: every request goes to the enterprise DAO.
                Return dao.FindEnterpriseServiceMaster(con, dominicalDate, serviceKind, officeSearchCondition, optionSearchCondition)

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, String.Format("提供年月:{0}, サービス種類コード:{1}", yyyymm, serviceKind.GetServiceKindCode))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 指定された条件で該当する総合事業サービスのリストを返す。
        ''' </summary>
        ''' <param name="enterpriseCondition">検索条件</param>
        ''' <returns>該当するサービスのリスト</returns>
        Public Function GetEnterpriseServiceMaster(ByVal enterpriseCondition As EnterpriseService) As IList

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The condition object is passed whole to the enterprise DAO.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.FindEnterpriseServiceMaster(con, enterpriseCondition)

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, " 総合事業サービス取得失敗")
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 総合事業サービスを登録する。
        ''' </summary>
        ''' <param name="enterpriseService">登録するサービス</param>
        Public Sub RegistEnterpriseService(ByVal enterpriseService As EnterpriseService)

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Dim tx As IDbTransaction = Nothing

            Try

                ' The end-date change goes through tx, so it commits or rolls back together with
                ' the insert below.
                tx = con.BeginTransaction()

                ' 更新(既存データの有効終了年月日を有効開始年月の前月末にする)
                UpdateExistingEnterpriseServices(tx, enterpriseService, _
                    GetExistingEnterpriseServiceForKindCode(enterpriseService.GetServiceKindCode, _
                                                            enterpriseService.GetServiceItemCode, _
                                                            enterpriseService.GetInsuranceNo))

                ' The new row is inserted after any older row has its new end date. The single
                ' Commit below covers both.
                Dim dao = MasterDAOFactory.GetEnterpriseServiceDAO
                dao.InsertEnterpriseService(tx, enterpriseService)

                ' Reached only if the end-date update and the insert both succeeded.
                tx.Commit()

            Catch ex As Global.DAO.DAOException
                tx.Rollback()
                Throw ex

            Catch ex As Exception
                ' Logged with the enterprise service and wrapped as EKB001.
                LogUtil.WriteLog(ex, enterpriseService)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If

            End Try

        End Sub

        ''' <summary>
        ''' 既存の総合事業サービスの有効終了年月日を、登録するサービスの有効開始年月の前月末にする。
        ''' </summary>
        ''' <param name="enterpriseService">登録するサービス</param>
        Public Sub UpdateExistingEnterpriseService(ByVal enterpriseService As EnterpriseService)

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Dim tx As IDbTransaction = Nothing

            Try
                tx = con.BeginTransaction()

                ' The empty ArrayList is replaced by the lookup result.
                Dim existingServices As IList = New ArrayList()
                Dim dao = MasterDAOFactory.GetEnterpriseServiceDAO
                ' The lookup runs on its own connection opened by
                ' GetExistingEnterpriseServiceForKindCode, not through tx.
                existingServices = GetExistingEnterpriseServiceForKindCode(enterpriseService.GetServiceKindCode, _
                                                                           enterpriseService.GetServiceItemCode, _
                                                                           enterpriseService.GetInsuranceNo)

                ' Commit happens only when older rows exist. With none, nothing is written through
                ' tx and the method closes the connection.
                If existingServices.Count > 0 Then
                    UpdateExistingEnterpriseServices(tx, enterpriseService, existingServices)

                    tx.Commit()
                End If

            Catch ex As Global.DAO.DAOException
                tx.Rollback()
                Throw ex

            Catch ex As Exception
                ' Non-data-layer failures are rolled back too, then logged and wrapped as EKB001.
                tx.Rollback()
                LogUtil.WriteLog(ex, enterpriseService)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If

            End Try

        End Sub

        ''' <summary>
        ''' 既存の総合事業サービスの有効終了年月日を、指定されたトランザクションで前月末にする。
        ''' </summary>
        Private Sub UpdateExistingEnterpriseServices(ByVal tx As IDbTransaction, ByVal enterpriseService As EnterpriseService, ByVal existingServices As IList)
            ' Shared by RegistEnterpriseService and UpdateExistingEnterpriseService, so both set
            ' the end date the same way inside the caller's transaction.
            Dim dao = MasterDAOFactory.GetEnterpriseServiceDAO
            For Each existing As EnterpriseService In existingServices
                ' A row is cut only if it began before the new start date and ends after it.
                ' Example with new start 20240501: a row from 20230401 to 20250331 qualifies.
                If existing.GetEndDate.CompareTo(enterpriseService.GetStartDate) > 0 AndAlso existing.GetStartDate.CompareTo(enterpriseService.GetStartDate) < 0 Then
                    ' One month is taken off the new start date. Example: 20240501 gives 20240401.
                    Dim date2 As Date = DateUtil.ToDate(enterpriseService.GetStartDate).AddMonths(-1)
                    Dim endDate As String = date2.ToString("yyyyMMdd")

                    ' The day is replaced with that month's last day. Example: 202404 plus
                    ' DaysInMonth(2024, 4) = 30 gives 20240430.
                    endDate = endDate.Substring(0, 6) + Date.DaysInMonth(date2.Year, date2.Month).ToString

                    existing.SetEndDate(endDate)
                    ' Written through the caller's transaction, which commits or rolls it back.
                    dao.UpdateEnterpriseService(tx, existing)
                    ' Stops after the first changed row. Later matches in the list keep their end
                    ' dates.
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>
        ''' サービス種類コード、サービス項目コード、保険者番号に該当する既存の総合事業サービスを返す。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <returns>既存のサービスのリスト</returns>
        Public Function GetExistingEnterpriseServiceForKindCode(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal insuranceNo As String) As IList

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' Opens and closes its own connection, so callers holding a transaction read
                ' outside it.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.FindExistingEnterpriseService(con, serviceKindCode, serviceItemCode, insuranceNo)

            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                ' The log records both codes but not the insurer number.
                LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode + ", サービス項目コード:" + serviceItemCode)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 総合事業サービスを更新する。
        ''' </summary>
        ''' <param name="enterpriseService">更新するサービス</param>
        Public Sub ModifyEnterpriseService(ByVal enterpriseService As EnterpriseService)

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Dim tx As IDbTransaction = Nothing

            Try

                tx = con.BeginTransaction()

                Dim dao = MasterDAOFactory.GetEnterpriseServiceDAO
                ' Updates the row as given. No other row's end date is adjusted.
                dao.UpdateEnterpriseService(tx, enterpriseService)

                tx.Commit()

            Catch ex As Global.DAO.DAOException
                tx.Rollback()
                Throw ex

            Catch ex As Exception

                ' Rolled back before logging, so failures outside the data layer also undo the
                ' update.
                tx.Rollback()
                LogUtil.WriteLog(ex, enterpriseService)

                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If

            End Try

        End Sub

        ''' <summary>
        ''' 総合事業サービスを削除する。
        ''' </summary>
        ''' <param name="enterpriseService">削除するサービス</param>
        Public Sub RemoveEnterpriseService(ByVal enterpriseService As EnterpriseService)

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Dim tx As IDbTransaction = Nothing

            Try

                tx = con.BeginTransaction()

                Dim dao = MasterDAOFactory.GetEnterpriseServiceDAO
                ' Deletes the given row in its own transaction.
                dao.DeleteEnterpriseService(tx, enterpriseService)

                tx.Commit()

            Catch ex As Global.DAO.DAOException
                tx.Rollback()
                Throw ex

            Catch ex As Exception
                ' Logged with the service that was to be removed, then wrapped as EKB001.
                LogUtil.WriteLog(ex, enterpriseService)

                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If

            End Try

        End Sub

        ''' <summary>
        ''' 請求明細書の送付ファイル未作成データを検索する。
        ''' </summary>
        ''' <param name="ServiceCondition">検索条件</param>
        ''' <returns>該当するデータのリスト</returns>
        Public Function SeyikyuuMeyisayisyo(ByVal ServiceCondition As ServiceCondition) As IList

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The whole ServiceCondition goes to SelectService on the enterprise DAO.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.SelectService(con, ServiceCondition)

            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, " 請求明細書の送付ファイル未作成データの検索失敗")
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 指定された条件で該当する総合事業サービスを１件返す。
        ''' </summary>
        ''' <param name="enterpriseCondition">検索条件</param>
        ''' <returns>総合事業サービス</returns>
        Public Function GetOneEnterpriseServiceMaster(ByVal enterpriseCondition As EnterpriseService) As EnterpriseService

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' Returns the single row that the DAO selects for the condition.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.SelectOneEnterpriseService(con, enterpriseCondition)

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, " 総合事業サービス取得失敗")
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 類型変更用の総合事業サービスを返す。
        ''' </summary>
        ''' <param name="enterpriseCondition">検索条件</param>
        ''' <returns>総合事業サービス</returns>
        Public Function GetEnterpriseServiceForChangeType(ByVal enterpriseCondition As EnterpriseService) As EnterpriseService

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The condition is handed to the DAO's change-type lookup unchanged.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.FindEnterpriseServiceForChangeType(con, enterpriseCondition)

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, " 総合事業サービス取得失敗")
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' サービス種類、サービス項目に該当する総合事業サービスを返す。
        ''' </summary>
        ''' <param name="condition">検索条件</param>
        ''' <returns>総合事業サービス</returns>
        Public Function GetEnterpriseServiceByTypeAndItem(ByVal condition As EnterpriseService) As EnterpriseService

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' Returns one enterprise service matching the condition's type and item.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.FindEnterpriseServiceByTypeAndItem(con, condition)

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, condition)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' サービス種類に該当する総合事業サービスのリストを返す。
        ''' </summary>
        ''' <param name="condition">検索条件</param>
        ''' <returns>総合事業サービスのリスト</returns>
        Public Function GetEnterpriseServiceByType(ByVal condition As EnterpriseService) As IList

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The log entry uses fixed text, not values taken from condition.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.FindEnterpriseServiceByType(con, condition)

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, "保険者番号:000000")
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 総合事業サービスのリストを返す。
        ''' </summary>
        ''' <returns>総合事業サービスのリスト</returns>
        Public Function GetEnterpriseServices() As IList

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The enterprise service list is read with no condition.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.GetEnterpriseServices(con)

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                ' On this path the error is wrapped as EKB001 without being logged.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 条件に該当するサンプルの総合事業サービスを返す。
        ''' </summary>
        ''' <param name="condition">検索条件</param>
        ''' <returns>総合事業サービス</returns>
        Public Function FindSampleService(ByVal condition As CareService) As EnterpriseService

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The sample search takes a CareService as its condition but returns an
                ' EnterpriseService.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.FindSampleService(con, condition)

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, condition)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

#End Region

#Region " インポート処理 "

        ''' <summary>
        ''' サービスマスタファイルをロードする。
        ''' </summary>
        ''' <param name="path">パス</param>
        ''' <returns>サービスマスタリスト</returns>
        Private Function LoadServices(ByVal path As String) As IList

            Try
                ' The loader's exceptions are mapped to distinct messages: a missing file gives
                ' EKB004, an invalid file EKB005 and invalid CSV data EKB006. Anything else is
                ' logged with the path and becomes EKB001.
                Return FileLoaderFactory.GetCareServiceMasterFileLoader.Load(path)

            Catch ex As System.IO.FileNotFoundException
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB004").GetMessage, ex)
            Catch ex As Business.Master.Loader.InvalidFileException
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB005").GetMessage, ex)
            Catch ex As InvalidCsvDataException
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB006").GetMessage, ex)
            Catch ex As Exception
                LogUtil.WriteLog(ex, "ファイルパス:" + path)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try

        End Function

        ''' <summary>
        ''' ファイルパスから日付を取得する
        ''' </summary>
        ''' <param name="filePath">ファイルパス</param>
        Private Function GetFileDate(ByVal filePath As String) As String

            ' Only the file name is used, so the directory part of the path does not affect the
            ' date.
            Dim strFileName As String = System.IO.Path.GetFileName(filePath)

            ' Characters three to eight of the name are read as a six-digit date and prefixed with
            ' "20". Example: AB230401.csv gives 20230401. A name shorter than eight characters
            ' makes Substring throw, which LoadCareServiceMaster reports as EKB001.
            Return "20" & strFileName.Substring(2, 6)

        End Function


#End Region

        '=========================================================================

#Region "異動処理"

        ''' <summary>
        ''' 指定された年月に該当する総合事業サービスマスタのリストを返す。
        ''' </summary>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <param name="serviceYmm">年月</param>
        ''' <returns>該当するサービスのリスト</returns>
        Public Function GetEnterpriseServiceList(ByVal insuranceNo As String, ByVal officeNo As String, ByVal serviceKind As String, _
                                                 ByVal optionSearchCondition As ServiceMasterOptionSearchCondition, _
                                                 ByVal serviceYmm As String) As IList

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try

                Dim dao = MasterDAOFactory.GetEnterpriseServiceDAO
                ' serviceYmm becomes the date key in the same way as in the other list methods,
                ' then goes to the DAO with the office, kind and option conditions.
                Dim yyyymm As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(serviceYmm), True)
                Return dao.GetEnterpriseServiceList(con, insuranceNo, officeNo, serviceKind, optionSearchCondition, yyyymm)
            Catch ex As BusinessException
                Throw ex

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception

                ' On this path the error is wrapped as EKB001 without being logged.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 地域区分番号に該当し、有効な金額マスタ（総合事業単価単価マスタ）を返す。
        ''' </summary>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <param name="sSHokensyaCD">保険者番号</param>
        ''' <param name="serviceKindCode">サービス項目コード</param>
        ''' <param name="serviceDate">サービス提供年月</param>
        ''' <returns>金額マスタ</returns>
        ''' <remarks>該当する金額マスタを返す</remarks>
        Public Function GetAreaPriceMaster(ByVal insuranceNo As String, ByVal sSHokensyaCD As String, ByVal serviceKindCode As String, ByVal serviceDate As String) As AreaPriceMaster

            Dim areaPriceMaster As New AreaPriceMaster
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The four arguments are passed to the area price DAO unchanged.
                Return MasterDAOFactory.GetAreaPriceMaster.GetAreaPriceMaster(con, insuranceNo, sSHokensyaCD, serviceKindCode, serviceDate)

            Catch ex As BusinessException
                Throw ex

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception

                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 単位数（総合事業単位数マスタ）を取得する※異動時用
        ''' </summary>
        ''' <param name="serviceKindCode">サービス項目コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="insuranceNo">登録区分（保険者番号）</param>
        ''' <param name="sSHokensyaCD">施設所在保険者コード</param>        
        ''' <returns>総合事業単位数マスタの指定条件に該当するデータが存在する場合、データ</returns>
        Public Function GetEnterpriseServiceUnitage(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal insuranceNo As String, ByVal sSHokensyaCD As String) As EnterpriseService

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The insurer number and the facility-location insurer code are passed with both
                ' service codes.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.FindEnterpriseServiceUnitage( _
                        con, serviceKindCode, serviceItemCode, insuranceNo, sSHokensyaCD)
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode + _
                                        ", サービス項目コード:" + serviceItemCode)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタ（総合事業サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="yyyymm">年月日[yyyymm]</param>
        ''' <param name="serviceKindCode">サービス種類コード[serviceKindCode]</param>
        ''' <param name="sSHokensyaCD">提供事業所保険者コード[officeHokensyaCD]</param>
        ''' <param name="insuranceNo">部局コード[rougouKyoku]</param>
        ''' <param name="syogukaizen">処遇改善加算の対象[syogukaizen]</param>
        ''' <returns>サービスマスタ（総合事業所サービス）のリスト</returns>
        Public Function GetEnterpriseMasterForSyoguksn(ByVal yyyymm As String, ByVal serviceKindCode As String, ByVal sSHokensyaCD As String, ByVal insuranceNo As String, ByVal syogukaizen As String) As IList
            Dim resultList As IList = New ArrayList()
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                ' The date key is built from yyyymm before the fallback search.
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)

                ' The private helper searches by sSHokensyaCD or insuranceNo and falls back to
                ' "000000" when no row matches syogukaizen.
                resultList = GetEnterpriseByServiceKindForSyoguksn(con, dominicalDate, serviceKindCode, sSHokensyaCD, insuranceNo, syogukaizen)

                Return resultList

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, String.Format("年月:{0} サービス種類コード:{1}", yyyymm, serviceKindCode))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタ（総合事業サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="yyyymm">年月日[yyyymm]</param>
        ''' <param name="serviceKindCode">サービス種類コード[serviceKindCode]</param>
        ''' <param name="sSHokensyaCD">提供事業所保険者コード[officeHokensyaCD]</param>
        ''' <param name="insuranceNo">部局コード[rougouKyoku]</param>
        ''' <returns>サービスマスタ（総合事業所サービス）のリスト</returns>
        Public Function GetEnterpriseMasterForTokuSyoguksn(ByVal yyyymm As String, ByVal serviceKindCode As String, ByVal sSHokensyaCD As String, ByVal insuranceNo As String, ByVal tokuteiSyogukaizen As String) As IList
            Dim resultList As IList = New ArrayList()
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                ' Same conversion of yyyymm as in the Syoguksn form.
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)

                ' The Tokutei helper applies the same fallback rule, with tokuteiSyogukaizen as
                ' the value to match.
                resultList = GetEnterpriseByServiceKindForTokuSyoguksn(con, dominicalDate, serviceKindCode, sSHokensyaCD, insuranceNo, tokuteiSyogukaizen)

                Return resultList

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, String.Format("年月:{0} サービス種類コード:{1}", yyyymm, serviceKindCode))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタ（総合事業サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="sSHokensyaCD">所在地保険者コード</param>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <returns>サービスマスタ（総合事業サービス）のリスト</returns>
        Private Function GetEnterpriseByServiceKindForTokuSyoguksn(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, _
        ByVal sSHokensyaCD As String, ByVal insuranceNo As String, ByVal tokuteiSyogukaizen As String) As IList
            Try

                Dim findEnterpriseServices As IList = New ArrayList()
                Dim enterpriseServiceMasterDao As IEnterpriseServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetEnterpriseServiceDAO()
                ' flag ends True only when the first search returned rows and none of them matches
                ' tokuteiSyogukaizen.
                Dim flag As Boolean = False
                ' 区分000000検索
                If sSHokensyaCD <> "000000" Then

                    ' When sSHokensyaCD is a specific code, the first search uses it. When it is
                    ' "000000", the other branch searches with insuranceNo instead.
                    findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForTokuteiSyoguksn(con, yyyymmdd, serviceKindCode, _
                        sSHokensyaCD)
                    ' The loop stops at the first row whose value matches, leaving flag False. If
                    ' no row matches, the last comparison leaves it True. Example: values "1" and
                    ' "2" with target "2" keep this list; with target "3" the fallback runs.
                    For Each careService As EnterpriseService In findEnterpriseServices
                        If careService.GetSearchConfiguration.GetTokuteiSyoguksn <> tokuteiSyogukaizen Then
                            flag = True
                        Else
                            flag = False
                            Exit For
                        End If
                    Next

                    ' Falls back to the rows registered under "000000" when the first search found
                    ' nothing or nothing matched. The fallback list is returned without checking
                    ' the value.
                    If findEnterpriseServices.Count = 0 OrElse flag Then
                        findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForTokuteiSyoguksn(con, yyyymmdd, serviceKindCode, "000000")
                    End If
                Else
                    ' The same test as the other branch, but the first search is keyed by
                    ' insuranceNo.
                    findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForTokuteiSyoguksn(con, _
                        yyyymmdd, serviceKindCode, insuranceNo)
                    ' Same early exit on the first row that matches.
                    For Each careService As EnterpriseService In findEnterpriseServices
                        If careService.GetSearchConfiguration.GetTokuteiSyoguksn <> tokuteiSyogukaizen Then
                            flag = True
                        Else
                            flag = False
                            Exit For
                        End If
                    Next
                    ' Same fallback to "000000" for an empty or unmatched first result.
                    If findEnterpriseServices.Count = 0 OrElse flag Then
                        findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForTokuteiSyoguksn(con, yyyymmdd, serviceKindCode, "000000")
                    End If
                End If
                ' The returned list holds every row of the chosen search, not only the row that
                ' matched.
                Return findEnterpriseServices


            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "年月日:" + yyyymmdd)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタ（総合事業サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="yyyymm">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="sSHokensyaCD">所在地保険者コード</param>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <returns>サービスマスタ（総合事業サービス）のリスト</returns>
        Public Function GetEnterpriseMasterForBaseupSienksn(ByVal yyyymm As String, ByVal serviceKindCode As String, ByVal sSHokensyaCD As String, ByVal insuranceNo As String, ByVal baseupSienCode As String) As IList
            Dim resultList As IList = New ArrayList()
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                Dim dominicalDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(yyyymm), True)

                ' The Baseup helper applies the same first-search and fallback rule, using
                ' baseupSienCode.
                resultList = GetEnterpriseByServiceKindForBaseupSienksn(con, dominicalDate, serviceKindCode, sSHokensyaCD, insuranceNo, baseupSienCode)

                Return resultList

            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, String.Format("年月:{0} サービス種類コード:{1}", yyyymm, serviceKindCode))
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタ（総合事業サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="sSHokensyaCD">所在地保険者コード</param>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <returns>サービスマスタ（総合事業サービス）のリスト</returns>
        Private Function GetEnterpriseByServiceKindForBaseupSienksn(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, _
        ByVal sSHokensyaCD As String, ByVal insuranceNo As String, ByVal baseUpkaizen As String) As IList
            Try

                Dim findEnterpriseServices As IList = New ArrayList()
                Dim enterpriseServiceMasterDao As IEnterpriseServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetEnterpriseServiceDAO()
                ' flag becomes True only if the first Baseup search has rows and none equals
                ' baseUpkaizen.
                Dim flag As Boolean = False
                ' 区分000000検索
                If sSHokensyaCD <> "000000" Then

                    ' A specific sSHokensyaCD is searched first; "000000" sends the search to the
                    ' other branch.
                    findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForBaseupksn(con, yyyymmdd, serviceKindCode, _
                        sSHokensyaCD)

                    ' Stops at the first row that matches baseUpkaizen. Otherwise flag is left
                    ' True by the last row.
                    For Each careService As EnterpriseService In findEnterpriseServices
                        If careService.GetSearchConfiguration.GetBaseupSienKsn <> baseUpkaizen Then
                            flag = True
                        Else
                            flag = False
                            Exit For
                        End If
                    Next
                    ' An empty or unmatched result is replaced by the "000000" rows, which are not
                    ' checked again.
                    If findEnterpriseServices.Count = 0 OrElse flag Then
                        findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForBaseupksn(con, yyyymmdd, serviceKindCode, "000000")
                    End If

                Else
                    ' When sSHokensyaCD is "000000", the first search is keyed by insuranceNo.
                    findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForBaseupksn(con, _
                        yyyymmdd, serviceKindCode, insuranceNo)
                    ' The same match test on GetBaseupSienKsn.
                    For Each careService As EnterpriseService In findEnterpriseServices
                        If careService.GetSearchConfiguration.GetBaseupSienKsn <> baseUpkaizen Then
                            flag = True
                        Else
                            flag = False
                            Exit For
                        End If
                    Next
                    If findEnterpriseServices.Count = 0 OrElse flag Then


                        ' Fallback to the "000000" rows for this branch as well.
                        findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForBaseupksn(con, yyyymmdd, serviceKindCode, "000000")
                    End If
                End If
                ' The whole list from the chosen search is returned.
                Return findEnterpriseServices


            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "年月日:" + yyyymmdd)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタ（総合事業サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="sSHokensyaCD">所在地保険者コード</param>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <param name="syogukaizen">事業所台帳の処遇改善加算．対象区分</param>
        ''' <returns>サービスマスタ（総合事業サービス）のリスト</returns>
        Private Function GetEnterpriseByServiceKindForSyoguksn(ByVal con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, _
        ByVal sSHokensyaCD As String, ByVal insuranceNo As String, ByVal syogukaizen As String) As IList
            Try

                Dim findEnterpriseServices As IList = New ArrayList()
                Dim enterpriseServiceMasterDao As IEnterpriseServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetEnterpriseServiceDAO()
                ' flag is True only for a non-empty first result in which no row matches
                ' syogukaizen.
                Dim flag As Boolean = False
                ' 区分000000検索
                If sSHokensyaCD <> "000000" Then

                    ' The first search uses sSHokensyaCD when it is not "000000".
                    findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForSyoguksn(con, yyyymmdd, serviceKindCode, _
                        sSHokensyaCD)

                    ' Exits on the first row whose GetSyoguksn equals syogukaizen, keeping the
                    ' list.
                    For Each careService As EnterpriseService In findEnterpriseServices
                        If careService.GetSearchConfiguration.GetSyoguksn <> syogukaizen Then
                            flag = True
                        Else
                            flag = False
                            Exit For
                        End If
                    Next
                    ' Otherwise the "000000" rows are fetched and returned without checking the
                    ' value.
                    If findEnterpriseServices.Count = 0 OrElse flag Then
                        findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForSyoguksn(con, yyyymmdd, serviceKindCode, "000000")
                    End If

                Else
                    ' When sSHokensyaCD is "000000", the search uses insuranceNo.
                    findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForSyoguksn(con, _
                        yyyymmdd, serviceKindCode, insuranceNo)
                    ' The same match loop for this branch.
                    For Each careService As EnterpriseService In findEnterpriseServices
                        If careService.GetSearchConfiguration.GetSyoguksn <> syogukaizen Then
                            flag = True
                        Else
                            flag = False
                            Exit For
                        End If
                    Next

                    ' The same fallback for an empty or unmatched list.
                    If findEnterpriseServices.Count = 0 OrElse flag Then
                        findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForSyoguksn(con, yyyymmdd, serviceKindCode, "000000")
                    End If
                End If
                ' All rows of the chosen search are returned.
                Return findEnterpriseServices


            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "年月日:" + yyyymmdd)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

#End Region

        ''' <summary>
        ''' 0 until a move method runs. MoveSeikiMasterIntoHikae and MoveHikaeMasterIntoSeiki set 1
        ''' after Commit and 2 on failure.
        ''' </summary>
        Public Function GetUpdateResult() As Integer
            Return Me.updateResult
        End Function

        ''' <summary>
        ''' Overwrites the value the move methods set. Inside this class, only GetUpdateResult reads
        ''' it.
        ''' </summary>
        Public Sub SetUpdateResult(ByVal updateResult As Integer)
            Me.updateResult = updateResult
        End Sub
        ''' <summary>
        ''' 地域区分金額マスタの取得
        ''' </summary>
        ''' <returns>実行条件に合致した金額マスタリスト</returns>
        Public Function GetAreaPriceMasterList(ByVal codeId As String, ByVal serviceDate As String) As IList
            Dim resultList As IList = New ArrayList()
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The code id and service date go to the DAO unchanged.
                resultList = MasterDAOFactory.GetAreaPriceMaster.GetAreaPriceMasterList(con, codeId, serviceDate)
            Catch ex As BusinessException
                Throw ex
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

            Return resultList
        End Function

        ''' <summary>
        ''' 地域区分番号に該当し、有効な金額マスタ（総合事業単価単価マスタ）を返す。
        ''' </summary>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <param name="sSHokensyaCD">保険者番号</param>
        ''' <param name="serviceKindCode">サービス項目コード</param>
        ''' <param name="serviceDate">サービス提供年月</param>
        ''' <returns>金額マスタ</returns>
        ''' <remarks>該当する金額マスタを返す</remarks>
        Public Function GetAFAreaPriceMaster(ByVal insuranceNo As String, ByVal sSHokensyaCD As String, ByVal serviceKindCode As String, ByVal serviceDate As String, ByVal areaType As String) As AreaPriceMaster

            Dim areaPriceMaster As New AreaPriceMaster
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' Adds areaType to the four arguments that GetAreaPriceMaster passes.
                Return MasterDAOFactory.GetAreaPriceMaster.GetAFAreaPriceMaster(con, insuranceNo, sSHokensyaCD, serviceKindCode, serviceDate, areaType)

            Catch ex As BusinessException
                Throw ex

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception

                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function
        ''' <summary>
        ''' サービスマスタ（総合事業サービス）を返す。（サービス種類コードに一致するもの）
        ''' </summary>
        ''' <param name="yyyymmdd">対象年月</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="sSHokensyaCD">所在保険者コード</param>
        ''' <param name="syogukaizen">事業所台帳の処遇改善加算</param>
        ''' <returns>サービスマスタ（総合事業サービス）のリスト</returns>
        Public Function GetEnterpriseSyoGuForSyoguksn(ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal sSHokensyaCD As String, ByVal syogukaizen As String) As IList
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                Dim findEnterpriseForBaseupServices As IList = New ArrayList()
                Dim findEnterpriseServices As IList = New ArrayList()
                Dim enterpriseServiceMasterDao As IEnterpriseServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetEnterpriseServiceDAO()
                Dim enterpriseService As EnterpriseService = New EnterpriseService()

                ' yyyymmdd is passed as given, without the date conversion the public list methods
                ' apply. Only sSHokensyaCD is searched, with no "000000" fallback.
                findEnterpriseServices = enterpriseServiceMasterDao.FindEnterpriseServicesForSyoguksn(con, yyyymmdd, serviceKindCode, sSHokensyaCD)
                ' Only the first row whose value equals syogukaizen is kept, so the result has
                ' zero or one element.
                For i As Integer = 0 To findEnterpriseServices.Count - 1
                    enterpriseService = CType(findEnterpriseServices(i), EnterpriseService)
                    If syogukaizen = CType(enterpriseService, CareService).GetSearchConfiguration.GetSyoguksn Then
                        findEnterpriseForBaseupServices.Add(enterpriseService)
                        Exit For
                    End If
                Next

                Return findEnterpriseForBaseupServices

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                ' Four log entries, one for each input value, are written for the same exception.
                LogUtil.WriteLog(ex, "年月日:" + yyyymmdd)
                LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode)
                LogUtil.WriteLog(ex, "施設所在保険者:" + sSHokensyaCD)
                LogUtil.WriteLog(ex, "事業所台帳の処遇改善加算:" + syogukaizen)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

#Region "レセプト／介護券情報取得処理"
        ''' <summary>
        ''' 請求用の居宅サービス情報を取得する。
        ''' </summary>
        ''' <param name="searchCondition">検索条件</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        Public Function GetInvoiceCareServiceInfos(ByVal searchCondition As ServiceMasterOptionSearchCondition, ByVal serviceYmm As String) As IList
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                Dim resultService As IList = Nothing
                ' The kind code is taken from the search condition. MunicipalityCode selects the
                ' municipality DAO.
                If searchCondition.GetServiceKindCode.Equals(MunicipalityCode) Then

                    resultService = MasterDAOFactory.GetMunicipalityBenefitMasterDAO.FindMunicipalityBenefitInfos(con, searchCondition, serviceYmm)
                Else

                    Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                    ' 通常サービスを検索
                    resultService = careServiceMasterDao.FindCareServiceInfos(con, searchCondition, serviceYmm, True)

                    ' The second search, with False, runs when the first, with True, returned
                    ' Nothing or an empty list. Its result is returned even if it is empty too.
                    If resultService Is Nothing OrElse resultService.Count = 0 Then
                        ' 地域密着サービスを検索
                        resultService = careServiceMasterDao.FindCareServiceInfos(con, searchCondition, serviceYmm, False)
                    End If

                End If
                Return resultService
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Global.DAO.EntityNotFoundException
                ' A not-found exception from either search becomes EKB002.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB002").GetMessage, ex)
            Catch ex As Exception
                LogUtil.WriteLog(ex, "サービス種類コード:" + searchCondition.GetServiceKindCode + ", サービス項目コード:" + searchCondition.GetServiceItemCode + ", サービス提供年月:" + serviceYmm)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 請求用の総合事業サービス情報を取得する。
        ''' </summary>
        ''' <param name="searchCondition">検索条件</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        Public Function GetInvoiceEnterpriseServicee(ByVal searchCondition As ServiceMasterOptionSearchCondition, ByVal serviceYmm As String) As IList
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' No municipality or fallback logic here: the enterprise DAO is asked once.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.FindEnterpriseServiceInfos(con, searchCondition, serviceYmm)

            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Global.DAO.EntityNotFoundException
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB002").GetMessage, ex)
            Catch ex As Exception
                LogUtil.WriteLog(ex, "サービス種類コード:" + searchCondition.GetServiceKindCode + ", サービス項目コード:" + searchCondition.GetServiceItemCode + ", サービス提供年月:" + serviceYmm)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function
#End Region

        ''' <summary>
        ''' サービス種類コード、サービス項目コードより業務共通マスタ情報を取得する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        Public Function GetEnterpriseServiceForKindCode(ByVal serviceKindCode As String, ByVal serviceItemCode As String) As EnterpriseService
            Dim enterpriseService As EnterpriseService
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                ' Only the kind and item codes are used, with no date or insurer number.
                enterpriseService = Business.Master.DAO.MasterDAOFactory.GetEnterpriseServiceDAO.FindEnterpriseServiceForKindCode(con, serviceKindCode, serviceItemCode)

                Return enterpriseService

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode + ", サービス項目コード:" + serviceItemCode)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally

                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function


        ''' <summary>
        ''' サービス種類コード、サービス項目コードより居宅サービス情報を取得する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        Public Function GetCareServiceForKindCode(ByVal serviceKindCode As String, ByVal serviceItemCode As String, Optional ByVal invoiceSevenMode As Boolean = False) As CareService
            Dim careService As CareService
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try

                careService = Nothing
                ' invoiceSevenMode skips the municipality check. Both searches receive True as
                ' their last argument, and the method returns from this block.
                If invoiceSevenMode Then

                    Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                    ' 通常サービスを検索
                    careService = careServiceMasterDao.FindCareServiceForServiceKind(con, serviceKindCode, serviceItemCode, False, invoiceSevenMode)

                    ' 通常サービスで検索できなかったものは地域密着サービスを検索
                    If IsNothing(careService) Then
                        ' The second search, with True as the third argument, runs only when the
                        ' first returned Nothing.
                        careService = careServiceMasterDao.FindCareServiceForServiceKind(con, serviceKindCode, serviceItemCode, True, invoiceSevenMode)
                    End If

                    Return careService
                End If

                ' Outside that mode, MunicipalityCode goes to the municipality DAO's
                ' FindByServiceKind.
                If serviceKindCode.Equals(MunicipalityCode) Then
                    ' 市町村特別給付の場合

                    careService = MasterDAOFactory.GetMunicipalityBenefitMasterDAO.FindByServiceKind(con, serviceKindCode, serviceItemCode)
                Else
                    Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                    ' 通常サービスを検索
                    careService = careServiceMasterDao.FindCareServiceForServiceKind(con, serviceKindCode, serviceItemCode, False, invoiceSevenMode)
                    ' 通常サービスで検索できなかったものは地域密着サービスを検索
                    If IsNothing(careService) Then
                        ' Same fallback to the second search, here with False as the last
                        ' argument.
                        careService = careServiceMasterDao.FindCareServiceForServiceKind(con, serviceKindCode, serviceItemCode, True, invoiceSevenMode)
                    End If
                End If

                Return careService

            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Global.DAO.EntityNotFoundException
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB002").GetMessage, ex)
            Catch ex As Exception
                LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode + ", サービス項目コード:" + serviceItemCode)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' DBに利用状態コードが存在していない場合、取り込んだデータを利用状態コードとして登録する
        ''' 存在している場合、存在している値で更新する。
        ''' </summary>
        Public Sub UpdateOrInsertRyoJyotaiCode()

            Dim tx As IDbTransaction = Nothing

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection

            Try
                ' The transaction is opened before GetMasterUseStatus, which reads on a separate
                ' connection of its own.
                tx = con.BeginTransaction()

                Dim masterUseStatus As New MasterUseStatus

                masterUseStatus = GetMasterUseStatus()

                Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO

                ' An empty status code means no value is stored yet. The object read is given code
                ' "1" and passed with False. Otherwise code "1" is passed with True and no object.
                If String.IsNullOrEmpty(masterUseStatus.GetRyoJyotaiCd) Then

                    masterUseStatus.SetRyoJyotaiCd("1")
                    careServiceMasterDao.UpdateMasterUseStatusInfo(tx, "1", False, masterUseStatus)

                Else
                    careServiceMasterDao.UpdateMasterUseStatusInfo(tx, "1", True, Nothing)
                End If

                ' Commits the one status update.
                tx.Commit()

            Catch ex As Exception
                ' Errors are rethrown without logging or wrapping.
                Throw ex

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Sub
        ''' <summary>
        ''' 介護感染症未実施減算、経過措置用のサンプルサービスを検索する。
        ''' </summary>
        ''' <param name="careServiceInfo">検索条件のサービス</param>
        Public Function GetSampleServiceByKaigoKansenTokurei(ByVal careServiceInfo As CareService) As IList

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                ' The whole service is the condition. The log below uses its kind code and
                ' facility type.
                Return MasterDAOFactory.GetCareServiceMasterDAO.FindSampleServiceByKaigoKansenTokurei(con, careServiceInfo)

            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                LogUtil.WriteLog(ex, "サービス種類コード:" + careServiceInfo.GetServiceKindCode + _
                ", 施設類型区分:" + careServiceInfo.GetSearchConfiguration.GetFacilityType)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try


        End Function
        ''' <summary>
        ''' 処遇改善加算（取得区分）の値を元にサンプルのサンプルサービスを返す。
        ''' </summary>
        ''' <param name="enterpriseServiceInfo">検索条件のサービス</param>
        Public Function FindSampleServiceBySyoguksnKbn(ByVal enterpriseServiceInfo As EnterpriseService) As EnterpriseService

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                ' The enterprise DAO's sample lookup is keyed on the condition's values.
                Return MasterDAOFactory.GetEnterpriseServiceDAO.FindSampleServiceBySyoguksnKbn(con, enterpriseServiceInfo)

            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, "サービス種類コード:" + enterpriseServiceInfo.GetServiceKindCode + _
                ", サービス項目コード:" + enterpriseServiceInfo.GetServiceItemCode + ", 介護職員処遇改善加算:" + enterpriseServiceInfo.GetSearchConfiguration.GetSyoguksn)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function
        ''' <summary>
        ''' 処遇改善加算（取得区分）の値を元にサンプルのサンプルサービスを返す。
        ''' </summary>
        ''' <param name="careServiceInfo">検索条件のサービス</param>
        Public Function FindSampleServiceBySyoguksnKbn(ByVal careServiceInfo As CareService) As CareService

            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                ' The same sample lookup for a care service, through the care service DAO.
                Return MasterDAOFactory.GetCareServiceMasterDAO.FindSampleServiceBySyoguksnKbn(con, careServiceInfo)

            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, "サービス種類コード:" + careServiceInfo.GetServiceKindCode + _
                ", サービス項目コード:" + careServiceInfo.GetServiceItemCode + ", 介護職員処遇改善加算:" + careServiceInfo.GetSearchConfiguration.GetSyoguksn)
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function
        ''' <summary>
        ''' 処遇改善加算（取得区分）の値を元にサンプルのすべてサービスを返す。
        ''' </summary>
        Public Function FindSyoguksnServiceAll() As IList
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                ' Returns the DAO's full Syoguksn list with no condition.
                Return MasterDAOFactory.GetCareServiceMasterDAO.FindCareServicesForSyoguksnAll(con)

            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, "エラーが発生しました。メソッド名FindSyoguksnServiceAll")
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Function

#Region "サービスマスタ移動関連"
        ''' <summary>
        ''' サービスマスタ移動
        ''' </summary>
        Public Sub MoveSeikiMasterIntoHikae()

            Dim tx As IDbTransaction = Nothing
            ' The try-side data set is read before the main connection is opened, on its own try
            ' connection. A failure there leaves updateResult unchanged.
            Dim ds As DataSet = GetMasterDataTry()
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                Dim masterUseStatusTry As New MasterUseStatus
                Dim masterUseStatus As New MasterUseStatus

                ' The try-side status row is read on a try connection and passed to the status
                ' updates below.
                masterUseStatusTry = GetMasterUseStatusTry()

                ' The main status row decides which form of UpdateMasterUseStatusInfo is used.
                Dim masterUseStatus1 As MasterUseStatus = GetMasterUseStatus()
                ' Every write below shares this transaction. On failure, both catch blocks roll it
                ' back and set updateResult to 2.
                tx = con.BeginTransaction()

                ' Order: MoveMasterInfo with 0, then DeleteMasterInfo, then MoveMasterInfoFromTry
                ' with the data set read earlier.
                careServiceMasterDao.MoveMasterInfo(tx, 0)
                careServiceMasterDao.DeleteMasterInfo(tx)
                careServiceMasterDao.MoveMasterInfoFromTry(tx, ds)
                ' With an empty main status code, code "9" is written with the try-side status
                ' object and False. Otherwise "9" is written with True and no object.
                If String.IsNullOrEmpty(masterUseStatus1.GetRyoJyotaiCd) Then
                    careServiceMasterDao.UpdateMasterUseStatusInfo(tx, "9", False, masterUseStatusTry)
                Else
                    careServiceMasterDao.UpdateMasterUseStatusInfo(tx, "9", True, Nothing)
                End If

                ' The service master flag is set to "0" in the same transaction.
                careServiceMasterDao.UpdateServiceMasterMsttnuKbn(tx, "0")
                ' UpdateMasterUseStatusInfo2 receives 0 and the try-side status, where
                ' MoveHikaeMasterIntoSeiki passes 1 and Nothing.
                careServiceMasterDao.UpdateMasterUseStatusInfo2(tx, 0, masterUseStatusTry)

                tx.Commit()
                ' Set only after Commit.
                updateResult = 1

            Catch ex As Global.DAO.DAOException
                updateResult = 2
                ' tx is still Nothing when GetMasterUseStatusTry or GetMasterUseStatus failed, so
                ' Rollback is called only for a started transaction.
                If tx IsNot Nothing Then
                    tx.Rollback()
                End If
                Throw ex

            Catch ex As Exception
                updateResult = 2
                If tx IsNot Nothing Then
                    tx.Rollback()
                End If
                ' Non-data-layer failures end as EKB001 without being logged.
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Sub
        ''' <summary>
        ''' 試行用の制御マスタから利用状態管理テーブルの情報を取得する。
        ''' </summary>
        Private Function GetMasterUseStatusTry() As MasterUseStatus
            Dim masterUseStatus As MasterUseStatus = New MasterUseStatus
            ' Reads through the try connection, not the main one, using
            ' FindMasterUseStatusManageTable on MasterUseStatusDAO.
            Dim con = Global.DAO.ConnectionFactory.getTryOpenConnection

            Try
                masterUseStatus = MasterUseStatusDAO.GetInstance.FindMasterUseStatusManageTable(con)
                Return masterUseStatus
            Catch ex As Exception
                Throw ex
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function
        ''' <summary>
        ''' 制御マスタから利用状態マスタテーブルの先頭の一行を取得する。
        ''' </summary>
        Public Function GetMasterUseStatus() As MasterUseStatus
            Dim masterUseStatus As MasterUseStatus = New MasterUseStatus
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Try
                ' Reads the main status table on its own connection, so callers that hold a
                ' transaction read outside it.
                masterUseStatus = MasterUseStatusDAO.GetInstance.FindMasterUseStatusTable(con)
                Return masterUseStatus
            Catch ex As Exception
                Throw ex
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 試行用のサービスマスタに取り込んだデータを返す。
        ''' </summary>
        Private Function GetMasterDataTry() As DataSet
            Dim con = Global.DAO.ConnectionFactory.getTryOpenConnection

            Try
                ' The try-side care service master is returned as a DataSet for
                ' MoveMasterInfoFromTry.
                Return MasterDAOFactory.GetCareServiceMasterDAO.FindCareServiceMasterTry(con)
            Catch ex As Exception
                Throw ex
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function
        ''' <summary>
        ''' 比較用マスタの情報をサービスマスタに移動する。
        ''' </summary>
        Public Sub MoveHikaeMasterIntoSeiki()
            Dim tx As IDbTransaction = Nothing
            Dim con = Global.DAO.ConnectionFactory.getOpenConnection
            Dim masterUseStatus As New MasterUseStatus
            Try
                Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()

                masterUseStatus = GetMasterUseStatus()

                ' The three master steps and the status updates below share this transaction.
                tx = con.BeginTransaction()

                ' Order: DeleteMasterInfo, then MoveMasterInfo with 1, then DeleteHikaeMasterInfo.
                careServiceMasterDao.DeleteMasterInfo(tx)
                careServiceMasterDao.MoveMasterInfo(tx, 1)
                careServiceMasterDao.DeleteHikaeMasterInfo(tx)
                Dim versionDao = Business.ControlMaster.DAO.ControlMasterDAOFactory.GetVersionManageMasterDAO
                ' The MST01 version row is read for update, and its data date picks the status
                ' values.
                Dim version As Version = versionDao.FindByPrimaryKeyForUpdate(tx, "MST01", "T1")

                ' A non-empty data date gives status "1" and flag "0". An empty one gives status
                ' "0" and flag "1".
                If Not String.IsNullOrEmpty(version.GetDataDate) Then
                    careServiceMasterDao.UpdateMasterUseStatusInfo(tx, "1", True, Nothing)
                    careServiceMasterDao.UpdateServiceMasterMsttnuKbn(tx, "0")
                Else
                    careServiceMasterDao.UpdateMasterUseStatusInfo(tx, "0", True, Nothing)
                    careServiceMasterDao.UpdateServiceMasterMsttnuKbn(tx, "1")
                End If

                ' Passes 1 and no status object, where the opposite move passes 0 and the try-side
                ' status.
                careServiceMasterDao.UpdateMasterUseStatusInfo2(tx, 1, Nothing)
                tx.Commit()
                ' Set only after Commit. The catch blocks set 2.
                updateResult = 1

            Catch ex As Global.DAO.DAOException
                updateResult = 2
                If tx IsNot Nothing Then
                    tx.Rollback()
                End If
                Throw ex

            Catch ex As Exception
                updateResult = 2
                If tx IsNot Nothing Then
                    tx.Rollback()
                End If
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try

        End Sub
        ''' <summary>
        ''' サービスマスタ取込中かどうかを判断する
        ''' 制御マスタのサービスマスタの取込年月＞サービスマスタの取込年月．
        ''' </summary>
        Public Function IsSeikiMasterTorigomi() As Boolean

            ' Two phases with two connections: first the try-side manage row, then the main status
            ' and version rows.
            Dim con = Global.DAO.ConnectionFactory.getTryOpenConnection
            Dim masterUseStatusInfo As New MasterUseStatus
            Try
                ' The manage row supplies the TtkYmd used in the date test.
                masterUseStatusInfo = GetMasterUseStatusManageInfo(con)
            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
            ' Opened after the try connection has been closed.
            Dim con1 = Global.DAO.ConnectionFactory.getOpenConnection
            Dim masterUseStatus As New MasterUseStatus

            Try
                masterUseStatus = GetMasterUseStatusInfo(con1)
                ' Only status code "1" leads to the date test. Any other code returns False.
                If "1".Equals(masterUseStatus.GetRyoJyotaiCd) Then
                    Dim careServiceMasterDao As ICareServiceMasterDAO = Business.Master.DAO.MasterDAOFactory.GetCareServiceMasterDAO()
                    Dim versionDao = Business.ControlMaster.DAO.ControlMasterDAOFactory.GetVersionManageMasterDAO
                    Dim version As Version = versionDao.FindByPrimaryKey(con1, "MST01", "T1")
                    ' True when the MST01 data date is non-empty and not earlier than the try-side
                    ' TtkYmd. Example: data date 20240401 with TtkYmd 20240401 gives True, and
                    ' with 20240501 gives False. And evaluates both sides, so CompareTo runs even
                    ' when the date is empty.
                    If Not String.IsNullOrEmpty(version.GetDataDate) And version.GetDataDate.CompareTo(masterUseStatusInfo.GetTtkYmd) >= 0 Then
                        Return True
                    End If
                End If
                Return False
            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Exception
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            Finally
                If con1 IsNot Nothing Then
                    con1.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 制御マスタから利用状態マスタテーブルの情報を取得する。
        ''' </summary>
        ''' <param name="con">コネクション</param>
        Private Function GetMasterUseStatusInfo(ByVal con As System.Data.IDbConnection) As MasterUseStatus
            Try
                ' Uses the status DAO from ControlMasterDAOFactory, whereas GetMasterUseStatus
                ' calls MasterUseStatusDAO.GetInstance. A missing row becomes EKB007.
                Return ControlMasterDAOFactory.GetMasterUseStatusDAO.FindMasterUseStatusTable(con)
            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Global.DAO.EntityNotFoundException
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB007").GetMessage, ex)

            Catch ex As Exception
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

        ''' <summary>
        ''' Reads the manage table through the given connection; IsSeikiMasterTorigomi passes a try
        ''' connection. A missing row becomes EKB007 and other errors become EKB001.
        ''' </summary>
        Private Function GetMasterUseStatusManageInfo(ByVal con As System.Data.IDbConnection) As MasterUseStatus
            Try
                Return MasterUseStatusDAO.GetInstance.FindMasterUseStatusManageTable(con)
            Catch ex As Global.DAO.DAOException
                Throw ex

            Catch ex As Global.DAO.EntityNotFoundException
                Throw New BusinessException(UIMessageResource.GetInstance().
                GetUIMessage("EKB007").GetMessage, ex)

            Catch ex As Exception
                Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage, ex)
            End Try
        End Function

#End Region
    End Class

End Namespace
