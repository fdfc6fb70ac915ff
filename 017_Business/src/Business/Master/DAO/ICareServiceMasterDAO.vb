' Declares the data-access operations for the care and other-service rate master, together with
' its food and residence costs and master-status bookkeeping. Each Sub and each bulk insert or
' delete takes an IDbTransaction, and each query takes an IDbConnection. Callers therefore own the
' transaction and can group several writes into one commit or rollback. Both objects are passed
' ByRef, so an implementation could replace the caller's reference. Many finders take an input
' Boolean beside their keys, and what that flag selects is decided by each implementing class.
' Most results are single CareService objects, Integer counts or non-generic IList values whose
' element type the compiler does not check.
Imports Business.Common
Imports Business.ControlMaster.TO


Namespace Business.Master.DAO

    ''' <summary>
    ''' 介護・その他サービス及び居住費（滞在費）・食費の料金額対応マスタのインターフェース
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface ICareServiceMasterDAO


        ''' <summary>
        ''' 介護・その他サービスの登録を行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="careService">挿入対象のインスタンス</param>
        ''' <remarks></remarks>
        Sub InsertCareService(ByRef tx As System.Data.IDbTransaction, ByVal careService As Business.Master.TO.CareService)
        ''' <summary>
        ''' Bulk counterpart of InsertCareService: the whole list arrives in one call on the
        ''' caller's transaction, so its rows can commit or roll back together. Because the list is
        ''' a non-generic IList, nothing at compile time ensures its elements are CareService
        ''' objects. selectedYMD is a plain string whose format the signature does not check.
        ''' </summary>
        Function InsertCareServices(ByRef tx As System.Data.IDbTransaction, ByVal careServices As System.Collections.IList, _
                                     ByVal loadResult As Business.Master.TO.ServiceLoadResult, ByVal selectedYMD As String) As Integer
        ''' <summary>
        ''' 介護・その他サービスの更新を行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="careService">更新対象のインスタンス</param>
        ''' <remarks></remarks>
        Sub UpdateCareService(ByRef tx As System.Data.IDbTransaction, ByVal careService As Business.Master.TO.CareService, ByVal input As Boolean)


        ''' <summary>
        ''' 介護・その他サービスの削除を行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="careService">削除対象のインスタンス</param>
        ''' <remarks></remarks>
        Sub DeleteCareService(ByRef tx As System.Data.IDbTransaction, ByVal careService As Business.Master.TO.CareService, ByVal input As Boolean)

        ''' <summary>
        ''' First of four FindCareServices overloads, which VB tells apart by argument types. This
        ''' one takes a ServiceType. The others take a ServiceType with a kind code and flag, a date
        ''' string with a kind code and flag, or an ISearchConditionCommand.
        ''' </summary>
        Function FindCareServices(ByRef con As System.Data.IDbConnection, ByVal serviceType As Business.Master.TO.ServiceType) As System.Collections.IList
        ''' <summary>
        ''' Takes the same selectedYMD string that InsertCareServices receives and returns an
        ''' Integer. DeleteAllCareServices, by contrast, takes only the transaction and returns
        ''' nothing.
        ''' </summary>
        Function DeleteCareServices(ByRef tx As System.Data.IDbTransaction, ByVal selectedYMD As String) As Integer

        ''' <summary>
        ''' 現在有効なサービスマスタの正式版への更新を行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <remarks></remarks>
        Sub UpdateCareServices(ByRef tx As System.Data.IDbTransaction)

        ''' <summary>
        ''' 介護・その他サービスの全削除を行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <remarks></remarks>
        Sub DeleteAllCareServices(ByRef tx As System.Data.IDbTransaction)
        ''' <summary>
        ''' 現在有効なサービスを検索する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <returns>介護・その他サービス情報（List)</returns>
        ''' <remarks>2010/02/05</remarks>
        Function FindCareServices(ByRef con As System.Data.IDbConnection, ByVal serviceType As Business.Master.TO.ServiceType, ByVal serviceKindCode As String, ByVal input As Boolean) As System.Collections.IList
        ''' <summary>
        ''' Differs from the preceding overload only in the type of its second argument, a String
        ''' instead of a ServiceType, so a date string and a ServiceType value bind to different
        ''' overloads.
        ''' </summary>
        Function FindCareServices(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal input As Boolean) As System.Collections.IList
        ''' <summary>
        ''' Shorter of two FindCareServicesForSyoguksn overloads. All of its keys are strings, so
        ''' the compiler cannot catch yyyymmdd and serviceKindCode passed in the wrong order.
        ''' </summary>
        Function FindCareServicesForSyoguksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal input As Boolean) As System.Collections.IList

        ''' <summary>
        ''' The two TokuteiSyoguksn overloads differ only by an extra facilityType string placed
        ''' before input. In the longer form, serviceKindCode and facilityType are adjacent strings,
        ''' so callers must keep them in order.
        ''' </summary>
        Function FindCareServicesForTokuteiSyoguksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal input As Boolean) As System.Collections.IList
        Function FindCareServicesForTokuteiSyoguksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal facilityType As String, ByVal input As Boolean) As System.Collections.IList

        ''' <summary>
        ''' Same two-overload pattern as the Syoguksn and TokuteiSyoguksn finders: date, kind code
        ''' and flag, with facilityType added in the longer form.
        ''' </summary>
        Function FindCareServicesForBaseupSienksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal input As Boolean) As System.Collections.IList
        Function FindCareServicesForBaseupSienksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal facilityType As String, ByVal input As Boolean) As System.Collections.IList
        ''' <summary>
        ''' Longer FindCareServicesForSyoguksn overload, declared apart from its shorter sibling.
        ''' Overload resolution depends only on argument count and types, not on where the
        ''' declarations sit.
        ''' </summary>
        Function FindCareServicesForSyoguksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal facilityType As String, ByVal input As Boolean) As System.Collections.IList
        ''' <summary>
        ''' 指定された条件をもとに、サービスマスタの抽出を行う
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="conditionCommand"></param>
        ''' <returns></returns>
        ''' <remarks>Added at 2011/02/08 Business,Common Module Arrangement </remarks>
        Function FindCareServices(ByRef con As System.Data.IDbConnection, ByVal conditionCommand As ISearchConditionCommand) As System.Collections.IList
        ''' <summary>
        ''' Takes the same ISearchConditionCommand as the FindCareServices overload above it, which
        ''' supplies both the SQL text and the parameter binding. This one returns a single
        ''' CareService instead of a list.
        ''' </summary>
        Function FindCareSupportService(ByRef con As System.Data.IDbConnection, ByVal conditionCommand As ISearchConditionCommand) As Business.Master.TO.CareService
        ''' <summary>
        ''' キー情報より、介護・その他サービスデータの抽出を行う
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <returns>単一データ（該当なしの場合、Nothingを返す）</returns>
        ''' <remarks></remarks>
        Function FindCareService(ByRef con As System.Data.IDbConnection, ByVal yyyymm As String, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal input As Boolean, Optional ByVal invoiceSevenMode As Boolean = False) As Business.Master.TO.CareService


        ''' <summary>
        ''' キー項目から、該当のデータを抽出する
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="startDate"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function FindByPrimaryKey(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String, ByVal input As Boolean) As Master.TO.CareService

        ''' <summary>
        ''' 全件数を返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetCountOfCareService(ByRef con As System.Data.IDbConnection) As Integer

        ''' <summary>
        ''' Same signature as IEnterpriseServiceMasterDAO.GetCountOfService, so callers can count
        ''' rows for a date and kind code in either master with the same arguments.
        ''' </summary>
        Function GetCountOfService(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String) As Integer


        ''' <summary>
        ''' The two GetCountOfCommunityService overloads are told apart by argument count. This one
        ''' takes only the input flag; the other takes a kind code and an item code with no flag.
        ''' </summary>
        Function GetCountOfCommunityService(ByRef con As System.Data.IDbConnection, ByVal input As Boolean) As Integer
        Function GetCountOfCommunityService(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Integer

        ''' <summary>
        ''' Like GetCountOfCareService, it takes only the connection, so which rows it leaves out is
        ''' fixed inside the implementing class.
        ''' </summary>
        Function GetCountExcludeDefault(ByRef con As System.Data.IDbConnection) As Integer

        ''' <summary>
        ''' キー情報より、居住費・食費のデータの抽出を行う
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <returns>Listデータ（該当なしの場合、Nothingを返す）</returns>
        ''' <remarks></remarks>
        Function FindFoodResidentCosts(ByRef con As System.Data.IDbConnection, _
                                                     ByVal serviceKindCode As String, _
                                                     ByVal startDate As String) As System.Collections.IList

        ''' <summary>
        ''' 介護・その他サービスマスタに指定された加算サービスが存在するかどうかを返す。
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetKaSanService(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As Boolean

        ''' <summary>
        ''' Same arguments as GetKaSanService, but returns a KaSanGenSanKaHi object rather than a
        ''' Boolean, for callers that need the row's contents and not only whether it exists.
        ''' </summary>
        Function GetKaSanGenSanService(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As Business.Master.TO.KaSanGenSanKaHi

        ''' <summary>
        ''' Unlike the two neighbouring lookups, it takes no yyyymm, so its Integer result cannot
        ''' vary by month through its arguments.
        ''' </summary>
        Function GetKaigoKansenTokureiService(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Integer

        ''' <summary>
        ''' サービスマスタTRYより、正式版へのコピーを行う
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="flg"></param>
        ''' <remarks>2010/02/03</remarks>
        Sub MoveMasterInfo(ByRef tx As System.Data.IDbTransaction, ByVal flg As Integer)

        ''' <summary>
        ''' サービスマスタTRYより正式版へのコピー時に使用
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="dataSet"></param>
        ''' <remarks></remarks>
        Sub MoveMasterInfoFromTry(ByRef tx As System.Data.IDbTransaction, ByRef dataSet As System.Data.DataSet)

        ''' <summary>
        ''' サービスマスタ比べ用を全件削除
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Sub DeleteHikaeMasterInfo(ByRef tx As System.Data.IDbTransaction)

        ''' <summary>
        ''' サービスマスタを全件削除
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Sub DeleteMasterInfo(ByRef tx As System.Data.IDbTransaction)

        ''' <summary>
        ''' マスタステータス更新
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="code"></param>
        ''' <param name="masterUseStatusTry">マスタ使用状況（介護'TRY'）インスタンス</param>
        ''' <remarks></remarks>
        Sub UpdateMasterUseStatusInfo(ByRef tx As System.Data.IDbTransaction, ByVal code As String, Optional ByVal importFlag As Boolean = True, Optional ByVal masterUseStatusTry As Business.ControlMaster.TO.MasterUseStatus = Nothing)

        ''' <summary>
        ''' マスタ使用状況を更新(一括利用者マスタ置き換え取込用)
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="flg"></param>
        ''' <param name="masterUseStatus"></param>
        ''' <remarks></remarks>
        Sub UpdateMasterUseStatusInfo2(ByRef tx As System.Data.IDbTransaction, ByVal flg As Integer, ByRef masterUseStatus As Business.ControlMaster.TO.MasterUseStatus)

        ''' <summary>
        ''' 介護・その他サービス台帳マスタより、介護・その他サービス料金マスタTRYへの取込を行う際に、トップサービスデータの抽出を行う
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <returns>データセット</returns>
        ''' <remarks></remarks>
        Function FindCareServiceMasterTry(ByRef con As System.Data.IDbConnection) As System.Data.DataSet

        ''' <summary>
        ''' 介護・その他サービステーブルに保持するサービス名称が異なるものの更新
        ''' </summary>
        ''' <param name="tx">トランザクションオブジェクト</param>
        ''' <param name="msttnuKbn">設定する国保連提供種類マスタコード</param>
        ''' <remarks></remarks>
        Sub UpdateServiceMasterMsttnuKbn(ByRef tx As System.Data.IDbTransaction, ByVal msttnuKbn As String)

        ''' <summary>
        ''' 介護・その他サービス料金マスタ情報のリストを保険者区分、事業所番号より取得する。
        ''' </summary>
        ''' <param name="searchCondition"></param>
        ''' <param name="serviceYmm"></param>
        ''' <returns></returns>
        Function FindCareServiceInfos(ByRef con As System.Data.IDbConnection, ByVal searchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition, ByVal serviceYmm As String, _
                                      ByVal input As Boolean) As System.Collections.IList

        ''' <summary>
        ''' The optional invoiceSevenMode defaults to False, as in FindCareService. VB compiles
        ''' optional defaults into each call site, so changing the default here only reaches callers
        ''' once they are rebuilt.
        ''' </summary>
        Function FindCareServiceForServiceKind(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal input As Boolean, Optional ByVal invoiceSevenMode As Boolean = False) As Master.TO.CareService
        ''' <summary>
        ''' Same arguments as FindCareServiceForServiceKind, but returns an IList rather than one
        ''' CareService.
        ''' </summary>
        Function FindExistingCareServiceForServiceKind(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal input As Boolean, Optional ByVal invoiceSevenMode As Boolean = False) As System.Collections.IList
        ''' <summary>
        ''' 介護看護特例に該当するレコードをすべて返す。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function FindSampleServiceByKaigoKansenTokurei(ByRef con As System.Data.IDbConnection, ByVal careServiceInfo As Business.Master.TO.CareService) As System.Collections.IList

        ''' <summary>
        ''' Takes only a connection, unlike FindSampleServiceByKaigoKansenTokurei and
        ''' FindSampleServiceBySyoguksnKbn, which narrow the search with a CareService.
        ''' </summary>
        Function FindSampleService(ByRef con As System.Data.IDbConnection) As System.Collections.IList

        ''' <summary>
        ''' Takes a CareService and returns a single CareService. It mirrors
        ''' IEnterpriseServiceMasterDAO.FindSampleServiceBySyoguksnKbn, which does the same with
        ''' EnterpriseService objects.
        ''' </summary>
        Function FindSampleServiceBySyoguksnKbn(ByRef con As System.Data.IDbConnection, ByVal careServiceInfo As Business.Master.TO.CareService) As Business.Master.TO.CareService

        ''' <summary>
        ''' Takes no date, kind code or flag, unlike the FindCareServicesForSyoguksn overloads, so
        ''' callers cannot narrow its list through arguments.
        ''' </summary>
        Function FindCareServicesForSyoguksnAll(ByRef con As System.Data.IDbConnection) As System.Collections.IList

    End Interface

End Namespace
