' Thin UI-side facade over the ServiceMaster, InsuranceLedger and EnterpriseServiceMaster
' singletons. Almost every method calls GetInstance and forwards its arguments, returning the
' result unchanged, so master data and flags such as the update result live in those singletons
' and are shared by every caller. The only state kept here is the per-instance allSampleService
' cache. The import checks combine IsLoaded with IsLoadedForTry. isUseSampleService copies kind
' code, item code and start date into a new condition and asks FindSampleService whether a sample
' with a service kind code exists.
Imports Business.Master
Imports Business.Master.TO
Imports Business.Ledger.MInsurance
Imports Business.ControlMaster.TO

Public Class ServiceMasterControllerHlp

    ''' <summary>
    ''' Filled on the first getAllSampleServiceList call and reused afterwards; each helper instance
    ''' keeps its own copy and nothing here refreshes it.
    ''' </summary>
    Private allSampleService As IList
    ''' <summary>
    ''' The result comes from the enterprise service master lookup filtered by enterpriseCondition.
    ''' </summary>
    Public Function GetCareServices(ByVal serviceType As EnterpriseServiceType, ByVal enterpriseCondition As EnterpriseService) As IList
        Return ServiceMaster.GetInstance.GetEnterpriseServiceMaster(enterpriseCondition)
    End Function

    Public Function GetCareServices(ByVal serviceType As ServiceType) As IList
        Return ServiceMaster.GetInstance.GetCareServiceMaster(serviceType)
    End Function


    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As CareService
        Return ServiceMaster.GetInstance.GetCareService(serviceKindCode, serviceItemCode, startDate)
    End Function

    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal input As Boolean) As CareService
        ' Year-month overload: forwards the input flag and always passes False as the final
        ' argument.
        Return ServiceMaster.GetInstance.GetCareService(serviceKindCode, serviceItemCode, yyyymm, input, False)
    End Function

    Public Sub RegistCareService(ByVal careService As CareService)
        ServiceMaster.GetInstance.RegistCareService(careService)
    End Sub

    Public Sub ModifyCareService(ByVal careService As CareService)
        ServiceMaster.GetInstance.ModifyCareService(careService)
    End Sub

    Public Sub RemoveCareService(ByVal careService As CareService)
        ServiceMaster.GetInstance.RemoveCareService(careService)
    End Sub

    Public Function IsImported(Optional ByVal importFlag As Boolean = False) As Boolean
        ' True checks only the standard master; the default False also counts a loaded trial
        ' master, e.g. trial only gives False here but True below.
        If importFlag Then
            Return ServiceMaster.GetInstance.IsLoaded
        Else
            ' OrElse short-circuits, so IsLoadedForTry is called only when IsLoaded is False; same
            ' result as IsImportedOrTry.
            Return ServiceMaster.GetInstance.IsLoaded OrElse ServiceMaster.GetInstance.IsLoadedForTry()
        End If
    End Function

    Public Function GetImportedCommunityServices(ByVal serviceType As ServiceType, ByVal serviceKindCode As String) As IList
        ' Always passes False as the third argument of GetCareServiceMaster.
        Return ServiceMaster.GetInstance.GetCareServiceMaster(serviceType, serviceKindCode, False)
    End Function

    Public Function IsExistsServiceMaster(ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Boolean
        Return ServiceMaster.GetInstance.IsExistsServiceMaster(serviceKindCode, serviceItemCode)
    End Function

    Public Sub RegistEnterpriseService(ByVal enterpriseService As EnterpriseService)
        ServiceMaster.GetInstance.RegistEnterpriseService(enterpriseService)
    End Sub

    Public Sub ModifyEnterpriseService(ByVal enterpriseService As EnterpriseService)
        ServiceMaster.GetInstance.ModifyEnterpriseService(enterpriseService)
    End Sub

    Public Sub RemoveEnterpriseService(ByVal enterpriseService As EnterpriseService)
        ServiceMaster.GetInstance.RemoveEnterpriseService(enterpriseService)
    End Sub

    Public Function GetOneEnterpriseServiceMaster(ByVal enterpriseService As EnterpriseService) As EnterpriseService
        Return ServiceMaster.GetInstance().GetOneEnterpriseServiceMaster(enterpriseService)
    End Function
#Region "サービス種類変更前チェックをこのメソッドで行う"
    Public Function GetEnterpriseServiceForChangeType(ByVal enterpriseService As EnterpriseService) As EnterpriseService
        Return ServiceMaster.GetInstance().GetEnterpriseServiceForChangeType(enterpriseService)
    End Function

    Public Function GetSingleInsurances() As IList
        ' The only method here that reads InsuranceLedger instead of ServiceMaster.
        Return InsuranceLedger.GetInstance().GetRecentSingleInsurances()
    End Function
#End Region


    Public Function GetEnterpriseServiceByTypeAndItem(ByVal condition As EnterpriseService) As EnterpriseService
        Return ServiceMaster.GetInstance().GetEnterpriseServiceByTypeAndItem(condition)
    End Function

    Public Function GetEnterpriseServiceByType(ByVal condition As EnterpriseService) As IList
        Return ServiceMaster.GetInstance().GetEnterpriseServiceByType(condition)
    End Function

    '*************************************************************************
    '   機能　　：サンプルサービスの情報を検索し、取得する
    '   引数　　：condition 検索条件PGのインスタンス      　　　　　　　　　　
    '   返り値　：サンプルサービス情報　　　　　　　　　　　　　
    '*************************************************************************

    Public Function FindSampleService(ByVal condition As CareService) As EnterpriseService
        Return ServiceMaster.GetInstance().FindSampleService(condition)
    End Function

    '-----------------------------------------------------------------------------------
    '   機能　　:試用版を取り込んでいるかを返すメソッド
    '   戻り値　:共通マスタに試用版を読み込んだことを判断するフラグを返す
    '-----------------------------------------------------------------------------------
    Public Function IsImportedForTry() As Boolean
        Return ServiceMaster.GetInstance().IsLoadedForTry()
    End Function

    '-----------------------------------------------------------------------------------
    '   機能　　:東京用試用版を取り込んでいるかを返すメソッド
    '   戻り値　:共通マスタに試用版を読み込んだことを判断するフラグを返す
    '-----------------------------------------------------------------------------------
    Public Function IsImportedForTry2() As Boolean
        Return ServiceMaster.GetInstance().IsLoadedForTry2()
    End Function

    '-----------------------------------------------------------------------------------
    '   機能　　:介護サービスを取り込んでいる日付を返すメソッド
    '   戻り値　:介護サービスの読み込み日付を返す
    '-----------------------------------------------------------------------------------
    Public Function GetImportedDateOfCareService() As String
        Return ServiceMaster.GetInstance().GetLoadedDate()
    End Function

#Region "正規マスタ・引き継ぎマスタの移動"


    '-----------------------------------------------------------------------------------
    '   機能　　:正規マスタ・引き継ぎマスタの移動
    '-----------------------------------------------------------------------------------
    Public Sub MoveSeikiMasterIntoHikae()
        ' Pairs with MoveHikaeMasterIntoSeiki, which moves the data in the opposite direction;
        ' both act on the shared ServiceMaster instance.
        ServiceMaster.GetInstance.MoveSeikiMasterIntoHikae()
    End Sub

    Public Sub MoveHikaeMasterIntoSeiki()
        ServiceMaster.GetInstance.MoveHikaeMasterIntoSeiki()
    End Sub

    Public Function IsSeikiMasterTorigomi() As Boolean
        Return ServiceMaster.GetInstance.IsSeikiMasterTorigomi()
    End Function


    '-----------------------------------------------------------------------------------
    '   機能　　:取込しているかと返却するメソッド
    '   戻り値　:単位数マスタor試用版を取り込んでいるかを返すフラグを返す
    '-----------------------------------------------------------------------------------
    Public Function IsImportedOrTry() As Boolean
        Return ServiceMaster.GetInstance().IsLoaded OrElse ServiceMaster.GetInstance().IsLoadedForTry()
    End Function


#End Region

#Region "サービス種類変更時の使用判断"
    ''' <summary>
    ''' すべてのサンプルサービスを取得し返却する（取得済みの場合は保持している一覧を返す）
    ''' </summary>
    ''' <returns>サンプルサービスの一覧</returns>
    Public Function getAllSampleServiceList() As IList
        ' Queries only while the cache is Nothing; if FindAllSampleService itself returns Nothing,
        ' the next call queries again.
        If allSampleService Is Nothing Then
            allSampleService = EnterpriseServiceMaster.GetInstance().FindAllSampleService()
        End If
        Return allSampleService
    End Function

    ''' <summary>
    ''' サービス種類変更時にサービス内容のデータがサンプルサービスを使うかを判断し返却する
    ''' </summary>
    ''' <returns>サービス内容のデータがサンプルサービスを使うかを表すブール値</returns>
    ''' <remarks></remarks>
    Public Function isUseSampleService(ByVal condition As CareService) As Boolean
        ' Starts as True and becomes False only when the found sample's service kind code is an
        ' empty string; any non-empty code keeps True.
        Dim flag As Boolean = True
        'サービス種類、サービス項目、開始年月でサンプルサービスを検索
        Dim sample As CareService = GetSampleService(condition)
        If sample.GetServiceKindCode().ToString().Equals(String.Empty) Then
            flag = False
        End If
        Return flag
    End Function

    Private Function GetSampleService(ByVal paraCondition As CareService) _
             As CareService
        ' A fresh condition carries only kind code, item code and start date, so other fields on
        ' the caller's object do not affect the search and that object is not modified.
        Dim condition As CareService = New CareService
        condition.SetServiceKindCode(paraCondition.GetServiceKindCode())
        condition.SetServiceItemCode(paraCondition.GetServiceItemCode())
        condition.SetStartDate(paraCondition.GetStartDate())
        ' FindSampleService uses no instance state, so a new helper gives the same result as
        ' calling it on Me.
        Dim tmpCtrl As New UI.Hlp.ServiceMasterControllerHlp
        Return tmpCtrl.FindSampleService(condition)
    End Function
#End Region

#Region "更新結果の取得"
    Public Function GetUpdateResult() As Integer
        ' Reads the value held in the ServiceMaster singleton, so it reflects the last
        ' SetUpdateResult from any caller.
        Return ServiceMaster.GetInstance().GetUpdateResult()
    End Function
    
    Public Sub SetUpdateResult(ByVal updateResult As Integer)
        ServiceMaster.GetInstance().SetUpdateResult(updateResult)
    End Sub

#End Region
End Class
