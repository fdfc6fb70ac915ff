' Imports an institution service master file and answers queries about the stored master. An
' import reads the file through a file loader, keeps rows by end date, and replaces the stored
' rows for one insurer number inside a single transaction. Other methods read counts, single
' services and sample rows through the DAO factories. One shared instance holds two pieces of
' state seen by every caller: the loaded flag, which caches whether version row MST05/T1 has a
' data date, and the load result, which each import resets and moves through Loading, Inserting
' and then LoadFinily or LoadFail. Insurer number "000000" marks the common master: only its
' import stamps the version row and sets the flag, while other insurers get fields copied from
' sample services before insert.
Imports Business.Master.DAO
Imports Business.Master.TO
Imports Business.Master.Loader
Imports Business.ControlMaster.DAO
Imports Business.ControlMaster.TO
Imports Business
Imports Util.Logger
Imports Util.Resource
Imports DAO
Namespace Business.Master
''' <summary>
''' Used only through GetInstance, so the loaded flag and the load result object are shared by every
''' caller in the process rather than held per caller.
''' </summary>
Public Class EnterpriseServiceMaster
    '''<summary>サービスマスタがDB登録されているかを表すフラグ</summary>
    Private loaded As Boolean = False
    ''' <summary>ロード状態のサービス種類トランザクション</summary>
    Private loadResult As ServiceLoadResult = New ServiceLoadResult()

    ''' <summary>
    ''' Created once when the class is first used; the private constructor below leaves GetInstance
    ''' as the only way to reach it.
    ''' </summary>
    Private Shared singleton As New EnterpriseServiceMaster()

    Public Shared Function GetInstance() As EnterpriseServiceMaster
        Return singleton
    End Function

    Private Sub New()
        'Do Nothing
    End Sub

    ''' <summary>
    ''' 機関サービスマスタのユニット型介護費の取得
    ''' </summary>
    ''' <returns>機関サービスマスタのユニット型介護費のリスト</returns>
    Public Function GetUnitsMaster() As IList
        ' The connection belongs to this call and is closed in Finally whether the read succeeds
        ' or throws.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim services As IList = MasterDAOFactory.GetEnterpriseServiceDAO().GetUnitsMaster(con)
            Dim result As IList = New ArrayList(services.Count)
            For i As Integer = 0 To services.Count - 1
                ' Each row is cast to EnterpriseService; a row of any other type raises an
                ' exception that the generic Catch turns into an EKB001 BusinessException.
                result.Add(CType(services.Item(i), EnterpriseService))
            Next
            Return result
        Catch daoEx As DAOException
            ' DAOException is passed up unchanged, so the caller sees the DAO's own error rather
            ' than the generic EKB001 message.
            Throw daoEx
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not (con Is Nothing) Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    '''指定パスにある機関サービスマスタファイルを取り込み、DBに登録する。
    ''' </summary>
    ''' <param name="path">機関サービスマスタファイル（フルパス）</param>
    ''' <returns>インサート件数</returns>
    Public Function LoadEnterpriseServiceMaster(ByVal path As String, ByVal hokenNo As String, ByRef errorMessagePara() As String, Optional selectedYMD As String = "") As Integer
        ' Clears the previous run's counts before the state is set, so anyone polling
        ' GetServiceLoadResult sees only this import's progress.
        loadResult.Initialize()
        loadResult.SetLoadState(ServiceLoadState.Loading)

        Dim enterpriseServices As IList = Nothing
        Try
            ' Reading the file needs no connection; any failure marks the load as failed and
            ' rethrows the already-wrapped exception before a connection is opened.
            enterpriseServices = LoadEnterpriseServices(path, hokenNo, errorMessagePara)
        Catch
            loadResult.SetLoadState(ServiceLoadState.LoadFail)
            Throw
        End Try
        Dim selectedEnterpriseServices As IList = New ArrayList

        For Each selectedEnterpriseService As EnterpriseService In enterpriseServices
            ' "99999999" keeps every row. Any other value keeps a row only if its end date is not
            ' earlier than selectedYMD. With the default empty string, every end date compares as
            ' not earlier, so all rows are kept.
            If selectedYMD.Equals("99999999") Then
                selectedEnterpriseServices.Add(selectedEnterpriseService)
            ElseIf selectedEnterpriseService.GetEndDate >= selectedYMD Then
                selectedEnterpriseServices.Add(selectedEnterpriseService)
            End If
        Next


        ' Records the number of rows kept after filtering, not the number read from the file; this
        ' is set even when the error check below stops the import.
        loadResult.SetLoadedCount(selectedEnterpriseServices.Count)


        ' Slot 3 of the loader's error array is filled when the file has a problem such as a
        ' sequence-number error. The import then stops and returns 0 before any row is deleted, so
        ' the stored master is left as it was.
        If Not String.IsNullOrEmpty(errorMessagePara(3)) Then
            loadResult.SetLoadState(ServiceLoadState.LoadFail)
            Return 0
        End If

        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tx As IDbTransaction = Nothing

        Try
            ' The state moves to Inserting only after the error check passes, so a poller never
            ' sees Inserting for a file that was rejected.
            loadResult.SetLoadState(ServiceLoadState.Inserting)

            ' The delete, the inserts and the version update share this transaction. A failure at
            ' any step rolls back all of them, and the old master stays in place.
            tx = con.BeginTransaction()
            Dim enterpriseServiceDAO As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()

            'マスタを削除
            enterpriseServiceDAO.DeleteAllEnterpriseServices(tx, hokenNo, selectedYMD, False)

            ' Insurer-specific rows take their unit type, search settings and rate types from the
            ' sample services. This step reads through its own connections, outside the
            ' transaction.
            If Not hokenNo.Equals("000000") Then
                UpdatePartEnterpriseService(selectedEnterpriseServices)
            End If

            '登録可能データはすべてInsert
            Dim insertResultCount As Integer = enterpriseServiceDAO.InsertEnterpriseServices(tx, selectedEnterpriseServices, loadResult)

            ' Only the common master stamps version row MST05/T1. The row is read FOR UPDATE
            ' inside the transaction, and its data date is taken from the file name through
            ' GetFileDate.
            If hokenNo.Equals("000000") Then
                Dim versionManageDAO As IVersionManageMasterDAO = ControlMasterDAOFactory.GetVersionManageMasterDAO()
                Dim versionData As Version = versionManageDAO.FindByPrimaryKeyForUpdate(tx, "MST05", "T1")
                versionData.SetDataDate(GetFileDate(path))
                versionManageDAO.UpdateVersionManage(tx, versionData)
                ' 取り込み処理成功
            End If

            tx.Commit()
            ' The loaded flag is set only after Commit succeeds, and only for the common master.
            ' Insurer-specific imports leave it unchanged.
            If hokenNo.Equals("000000") Then
                loaded = True
            End If

            loadResult.SetLoadState(ServiceLoadState.LoadFinily)

            Return insertResultCount

        Catch entNotFoundEx As EntityNotFoundException
            loadResult.SetLoadState(ServiceLoadState.LoadFail)
            tx.Rollback()
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB007").GetMessage(), entNotFoundEx)
        Catch daoEx As DAOException
            loadResult.SetLoadState(ServiceLoadState.LoadFail)
            tx.Rollback()
            Throw daoEx
            '支給フラグの値が不正である場合
        Catch invalidShikyuDataEx As InvalidShikyuDataException
            loadResult.SetLoadState(ServiceLoadState.LoadFail)
            tx.Rollback()
            Throw New InvalidShikyuDataException(invalidShikyuDataEx.Message, invalidShikyuDataEx)
        Catch ex As Exception
            ' システムエラー
            loadResult.SetLoadState(ServiceLoadState.LoadFail)
            tx.Rollback()
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not (con Is Nothing) Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 機関サービスマスタのロード状態を返却する
    ''' </summary>
    ''' <returns>ロード状態</returns>
    Public Function GetServiceLoadResult() As ServiceLoadResult
        ' Returns the shared object itself, so a caller holding it sees later state changes, and
        ' the next import resets it.
        Return loadResult
    End Function

    ''' <summary>
    ''' 機関サービスマスタがDB登録されているかを返します。
    ''' </summary>
    ''' <returns>True/False</returns>
    Public Function IsLoaded() As Boolean
        ' Once the flag is True it is returned without a database read. Only
        ' RemoveHokenNoEnterpriseService or SetLoaded(False) clears it again.
        If loaded Then Return loaded
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Return IsLoaded(con)
        Catch ex As BusinessException
            Throw ex
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, "オブジェクトID:MST05, オブジェクト区分:T1")
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not (con Is Nothing) Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Same check on a connection the caller owns; this overload never closes it.
    ''' </summary>
    Public Function IsLoaded(ByVal con As IDbConnection) As Boolean
        If loaded Then Return loaded
        Try
            '風管システムバージョン管理マスタから情報を取得
            Dim versionDate As String = ControlMasterDAOFactory.GetVersionManageMasterDAO().FindByPrimaryKey(con, "MST05", "T1").GetDataDate()
            ' A non-empty data date on version row MST05/T1 counts as loaded, and the result is
            ' cached in the flag. An empty date returns False and leaves the flag alone, so the
            ' next call queries again.
            If Not versionDate.Equals("") Then
                loaded = True
            End If
            Return loaded
        Catch daoEx As DAOException
            Throw daoEx
        Catch entNotFound As EntityNotFoundException
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB007").GetMessage(), entNotFound)
        Catch ex As Exception
            LogUtil.WriteLog(ex, "オブジェクトID:MST05, オブジェクト区分:T1")
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        End Try
    End Function


    ''' <summary>
    ''' Unlike IsLoaded, this always reads the version row, so it reflects the stored date even when
    ''' the cached flag is set.
    ''' </summary>
    Public Function GetLoadedDate() As String
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Return ControlMasterDAOFactory.GetVersionManageMasterDAO().FindByPrimaryKey(con, "MST05", "T1").GetDataDate()
        Catch daoEx As DAOException
            Throw daoEx
        Catch entNotFound As EntityNotFoundException
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB007").GetMessage(), entNotFound)
        Catch ex As Exception
            LogUtil.WriteLog(ex, "オブジェクトID:MST05, オブジェクト区分:T1")
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not (con Is Nothing) Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Thin wrapper; counting is done entirely by the DAO, and this method only adds connection
    ''' handling and error wrapping.
    ''' </summary>
    Public Function GetCountOfA1EnterpriseService() As Integer
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Return MasterDAOFactory.GetEnterpriseServiceDAO().GetA1Count(con)
        Catch daoEx As DAOException
            Throw daoEx
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not (con Is Nothing) Then
                con.Close()
            End If
        End Try
    End Function

    Public Function GetCountOfAFEnterpriseService() As Integer
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Return MasterDAOFactory.GetEnterpriseServiceDAO().GetAFCount(con)
        Catch daoEx As DAOException
            Throw daoEx
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not (con Is Nothing) Then
                con.Close()
            End If
        End Try
    End Function

    Public Function GetCountOfEnterpriseService(ByVal hokenNo As String) As Integer
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Return MasterDAOFactory.GetEnterpriseServiceDAO().GetCount(con, hokenNo)
        Catch daoEx As DAOException
            Throw daoEx
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not (con Is Nothing) Then
                con.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Loads the sample services that UpdatePartEnterpriseService uses as templates for
    ''' insurer-specific rows.
    ''' </summary>
    Public Function FindAllSampleService() As IList
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim services As IList = MasterDAOFactory.GetEnterpriseServiceDAO().FindAllSampleService(con)
            Dim result As IList = New ArrayList(services.Count)
            For i As Integer = 0 To services.Count - 1
                result.Add(CType(services.Item(i), EnterpriseService))
            Next
            Return result
        Catch businessEx As BusinessException
            Throw businessEx
        Catch daoEx As DAOException
            Throw daoEx
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not (con Is Nothing) Then
                con.Close()
            End If
        End Try
    End Function

    ' 特定入所者（介護）（IN_TOKTEIのデフォルト）項目をコピー
    Public Sub UpdatePartEnterpriseService(ByRef services As IList)
        ' Both lists are read once per call and then searched again for every service, so the cost
        ' grows with services times samples.
        Dim samples As IList = FindAllSampleService()
        Dim kinds As IList = ServiceKindMaster.GetInstance.FindSOServiceKinds()

        For Each service As EnterpriseService In services
            Dim searchService As ServiceSearchConfiguration = service.GetSearchConfiguration
            For Each sample As EnterpriseService In samples
                ' A sample matches when its kind code and item code equal the service's, and the
                ' service's start date falls within the sample's start and end dates, both ends
                ' included. Because And evaluates every operand, all four getters run even when
                ' the codes differ. If several samples match, the last one in the list wins.
                If service.GetServiceKindCode.Equals(sample.GetServiceKindCode) And service.GetServiceItemCode.Equals(sample.GetServiceItemCode) And service.GetStartDate.CompareTo(sample.GetStartDate) >= 0 And service.GetStartDate.CompareTo(sample.GetEndDate) <= 0 Then
                    Dim sampleService As ServiceSearchConfiguration = sample.GetSearchConfiguration
                    ' Only these fields are copied from the sample; every other field read from
                    ' the file keeps its own value.
                    service.SetUnitageType(sample.GetUnitageType)
                    searchService.SetSpecialAreaAdder(sampleService.GetSpecialAreaAdder)
                    searchService.SetOfficedivision(sampleService.GetOfficedivision)
                    searchService.SetScaledivision(sampleService.GetScaledivision)
                    searchService.SetAreadivision(sampleService.GetAreaivision)
                    searchService.SetSyoguksn(sampleService.GetSyoguksn)


                    service.SetUnitageSyoguksn(sample.GetUnitageSyoguksn)
                    searchService.SetTokuteiSyoguksn(sampleService.GetTokuteiSyoguksn)
                    searchService.SetKaigoKansenTokurei(sampleService.GetKaigoKansenTokurei)
                    searchService.SetSmbldgsn(sampleService.GetSmbldgsn)
                    searchService.SetBaseupSienKsn(sampleService.GetBaseupSienKsn)
                    searchService.SetRiyouTeiinType(sampleService.GetRiyouTeiinType)
                End If
            Next

            ' Runs after the copy above, so for A2 and A6 it tests the unit type just taken from a
            ' sample. For example, A2 with unit type "07" gets "1", A6 with "05" gets "2", AF
            ' always gets "2", and the listed A3 to AE kinds get "3". Any other kind keeps its
            ' current value.
            Select Case service.GetServiceKindCode
                Case "A2"
                    Select Case service.GetUnitageType
                        Case "03", "07", "08", "09", "13"
                            service.SetSogoServiceChangeType("1")
                        Case Else
                            service.SetSogoServiceChangeType("2")
                    End Select
                Case "A6"
                    Select Case service.GetUnitageType
                        Case "03", "07", "08", "09", "13"
                            service.SetSogoServiceChangeType("1")
                        Case Else
                            service.SetSogoServiceChangeType("2")
                    End Select
                Case "AF"
                    service.SetSogoServiceChangeType("2")
                Case "A3", "A4", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE"
                    service.SetSogoServiceChangeType("3")
                Case Else
            End Select

            'サービス合計単位数率給付率判定
            For Each kind As ServiceKind In kinds
                ' Compares the first six characters of the start date with the kind's start and
                ' end months, both ends included. A start date shorter than six characters makes
                ' Substring throw. If several kinds match, the last one sets the rate type.
                If service.GetServiceKindCode.Equals(kind.GetServiceKindCode) And service.GetStartDate.Substring(0, 6).CompareTo(kind.GetStartMonth) >= 0 And service.GetStartDate.Substring(0, 6).CompareTo(kind.GetEndMonth) <= 0 Then
                    service.SetSogoRateGakuType(kind.GetSogoRateGakuType)
                End If
            Next
        Next
    End Sub


    ''' <summary>
    ''' 指定保険者番号の機関サービスを機関サービスマスタから削除する
    ''' </summary>
    ''' <param name="hokenNo">保険者番号</param>
    Public Sub RemoveHokenNoEnterpriseService(ByVal hokenNo As String)
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tx As IDbTransaction = Nothing
        Try
            tx = con.BeginTransaction()
            ' Passing Nothing as the date removes every row for the insurer, with no end-date
            ' filter.
            MasterDAOFactory.GetEnterpriseServiceDAO().DeleteAllEnterpriseServices(tx, hokenNo, Nothing, False)
            tx.Commit()
        Catch daoEx As DAOException
            tx.Rollback()
            Throw daoEx
        Catch ex As Exception
            LogUtil.WriteLog(ex, hokenNo)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not (con Is Nothing) Then
                con.Close()
            End If
            ' Clears the cached flag even when the delete fails, so the next IsLoaded call queries
            ' the version row again.
            loaded = False
        End Try

    End Sub

    ''' <summary>
    ''' 機関サービスマスタのロード状態を変える
    ''' </summary>
    Public Sub SetLoaded(ByVal flag As Boolean)
        ' Overrides the cache directly without touching the database; the next IsLoaded call
        ' trusts whatever is set here.
        loaded = flag
    End Sub

    ''' <summary>
    ''' 機関サービスマスタから機関サービスを検索し結果返却する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="serviceYmm">提供年月</param>
    ''' <returns>機関サービス</returns>
    Public Function GetEnterpriseService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal serviceYmm As String, ByVal insuranceNo As String) As EnterpriseService
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

        Try
            Dim service As EnterpriseService
            Dim dao As IEnterpriseServiceMasterDAO = MasterDAOFactory.GetEnterpriseServiceDAO()
            ' Looks for an insurer-specific row first. If none is found, it falls back to the
            ' common master under "000000", and it returns Nothing only when both lookups find
            ' nothing.
            service = dao.FindEnterpriseService(con, serviceKindCode, serviceItemCode, serviceYmm, insuranceNo)
            If service Is Nothing Then
                service = dao.FindEnterpriseService(con, serviceKindCode, serviceItemCode, serviceYmm, "000000")
            End If
            Return service
        Catch daoEx As DAOException
            Throw daoEx
        Catch ex As Exception
            LogUtil.WriteLog(ex, "サービス種類コード:" & serviceKindCode & ", サービス項目コード:" & serviceItemCode & ", 年月:" & serviceYmm)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        Finally
            If Not (con Is Nothing) Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 機関サービスマスタファイルの読み込み処理をすべて行い、戻り値として結果を返す
    ''' </summary>
    ''' <param name="path">ファイルパス</param>
    ''' <returns>サービス項目リスト</returns>
    Private Function LoadEnterpriseServices(ByVal path As String, ByVal hokenNo As String, ByRef errorMessagePara() As String) As IList
        Try
            'データを読み込む
            Dim fileLoader As IServiceMasterFileLoader
            ' The common master is parsed by the enterprise file loader; every other insurer
            ' number uses the general service master loader.
            If hokenNo.Equals("000000") Then
                fileLoader = FileLoaderFactory.GetEnterpriseServiceMasterFileLoader()
            Else
                fileLoader = FileLoaderFactory.GetServiceMasterFileLoader()
            End If
            Dim services As IList = fileLoader.Load(path)
            '通番エラー等が発生した場合の項目をセット
            fileLoader = FileLoaderFactory.GetServiceMasterFileLoader()
            errorMessagePara = fileLoader.getErrorArray()

            Return services
        Catch fileNotFoundEx As System.IO.FileNotFoundException
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB004").GetMessage(), fileNotFoundEx)
        Catch invalidFileEx As InvalidFileException
            '初期処理のチェックにより不正ファイルが選択された場合
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB005").GetMessage(), invalidFileEx)
        Catch invalidCsvDataEx As InvalidCsvDataException
            '数値項目に数値以外の文字が含まれる、必須項目に値が入っていない等の場合
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB006").GetMessage(), invalidCsvDataEx)
            '支給フラグの値が不正である場合
        Catch invalidShikyuDataEx As InvalidShikyuDataException
            Throw New InvalidShikyuDataException(invalidShikyuDataEx.Message, invalidShikyuDataEx)
        Catch ex As Exception
            LogUtil.WriteLog(ex, "ファイルパス:" & path)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' ファイルのパスからファイル名を取り出し、ファイル名からデータ基準日付を導出し返す
    ''' </summary>
    ''' <param name="filePath">ファイルパス</param>
    ''' <returns>データ基準日付</returns>
    Private Function GetFileDate(ByVal filePath As String) As String
        Dim fileName As String = System.IO.Path.GetFileName(filePath)
        ' Builds the data date as "20" plus six characters starting at index 2 of the file name.
        ' For example, "ab123456.csv" gives "20123456". A name shorter than eight characters makes
        ' Substring throw, and during an import this becomes an EKB001 failure with rollback.
        Return "20" & fileName.Substring(2, 6)
    End Function


    ''' <summary>
    '''指定パスにある機関サービスマスタファイルから保険者番号リストを取得する。
    ''' </summary>
    ''' <param name="path">機関サービスマスタファイル（フルパス）</param>
    ''' <returns>保険者番号リスト</returns>
    Public Function GetImportHokenNo(ByVal path As String) As IList
        Try
            ' Reads only the insurer numbers from the file and writes nothing to the database;
            ' file errors map to the same messages as an import.
            Return FileLoaderFactory.GetServiceMasterFileLoader().GetImportHokenNo(path)
        Catch fileNotFoundEx As System.IO.FileNotFoundException
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB004").GetMessage(), fileNotFoundEx)
        Catch invalidFileEx As InvalidFileException
            '初期処理のチェックにより不正ファイルが選択された場合
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB005").GetMessage(), invalidFileEx)
        Catch invalidCsvDataEx As InvalidCsvDataException
            '数値項目に数値以外の文字が含まれる、必須項目に値が入っていない等の場合
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB006").GetMessage(), invalidCsvDataEx)
        Catch ex As Exception
            LogUtil.WriteLog(ex, "ファイルパス:" & path)
            Throw New BusinessException(UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
        End Try
    End Function

    ''' <summary>
    ''' 機関サービスコード提供年月から最新の支給フラグを取得し、過去レコードの支給フラグを変更するためのメソッド
    ''' </summary>
    Public Sub ChangeShikyuFlag()
        Dim fileLoader As IServiceMasterFileLoader
        fileLoader = FileLoaderFactory.GetServiceMasterFileLoader()
        ' Delegates entirely to the loader with no error wrapping, so any exception from the
        ' loader reaches the caller unchanged.
        fileLoader.ChangeShikyuFlag()
    End Sub
End Class
End Namespace
