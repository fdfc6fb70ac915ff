' Declares data access for the per-enterprise service rate master, whose rows are
' EnterpriseService objects. As in the care-service contract, changes run on a caller-owned
' IDbTransaction and lookups run on an IDbConnection. Several finders take an EnterpriseService
' itself as the search argument, so one type serves as both record and filter, and they return
' either one row or an IList. Bulk replacement pairs DeleteAllEnterpriseServices, scoped by a
' hokenNo string, with InsertEnterpriseServices, and both can share one transaction.
Imports Business.Common


Namespace Business.Master.DAO
    ''' <summary>
    ''' 事業者サービス料金マスタのインターフェース
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IEnterpriseServiceMasterDAO

        ''' <summary>
        ''' Takes the same four keys as FindEnterpriseServiceUnitage (kind, item, month and
        ''' insuranceNo) and returns the same EnterpriseService type.
        ''' </summary>
        Function FindEnterpriseService(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, _
                                      ByVal insuranceNo As String) As Business.Master.TO.EnterpriseService

        ''' <summary>
        ''' 事業者サービスマスタの候補のリストを取得する。
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <param name="serviceKind"></param>
        ''' <param name="officeSearchCondition"></param>
        ''' <param name="optionSearchCondition"></param>
        ''' <returns></returns>
        Function FindEnterpriseServiceMaster(ByRef con As System.Data.IDbConnection, ByVal yyyymm As String, ByVal serviceKind As Business.Master.TO.ServiceKind, _
                                    ByVal officeSearchCondition As Business.Master.TO.ServiceMasterSearchCondition, ByVal optionSearchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition) As IList

        ''' <summary>
        ''' 事業者サービス料金マスタ情報を取得する。
        ''' </summary>
        ''' <returns></returns>
        Function FindEnterpriseServiceMaster(ByRef con As System.Data.IDbConnection, ByVal enterpriseCondition As Business.Master.TO.EnterpriseService) As System.Collections.IList

        ''' <summary>
        ''' Insert, update and delete each take the transaction and one EnterpriseService, so the
        ''' instance itself must carry whatever key values the implementation matches on.
        ''' </summary>
        Sub InsertEnterpriseService(ByRef tx As System.Data.IDbTransaction, ByVal enterpriseCondition As Business.Master.TO.EnterpriseService)


        Sub UpdateEnterpriseService(ByRef tx As System.Data.IDbTransaction, ByVal enterpriseCondition As Business.Master.TO.EnterpriseService)

        Sub DeleteEnterpriseService(ByRef tx As System.Data.IDbTransaction, ByVal enterpriseCondition As Business.Master.TO.EnterpriseService)

        ''' <summary>
        ''' Filters with a ServiceCondition rather than an EnterpriseService, unlike the
        ''' neighbouring finders.
        ''' </summary>
        Function SelectService(ByRef con As System.Data.IDbConnection, ByVal ServiceCondition As Business.Master.TO.ServiceCondition) As System.Collections.IList

        ''' <summary>
        ''' Takes the same argument type as the list-returning FindEnterpriseServiceMaster overload,
        ''' but yields a single EnterpriseService.
        ''' </summary>
        Function SelectOneEnterpriseService(ByRef con As System.Data.IDbConnection, ByVal enterpriseCondition As Business.Master.TO.EnterpriseService) As Business.Master.TO.EnterpriseService


        Function FindEnterpriseServiceForChangeType(ByRef con As System.Data.IDbConnection, ByVal enterpriseCondition As Business.Master.TO.EnterpriseService) As Business.Master.TO.EnterpriseService


        ''' <summary>
        ''' ByType returns an IList and ByTypeAndItem returns a single row; both use an
        ''' EnterpriseService as the filter.
        ''' </summary>
        Function FindEnterpriseServiceByType(ByRef con As System.Data.IDbConnection, ByVal condition As Business.Master.TO.EnterpriseService) As System.Collections.IList

        Function FindEnterpriseServiceByTypeAndItem(ByRef con As System.Data.IDbConnection, ByVal condition As Business.Master.TO.EnterpriseService) As Business.Master.TO.EnterpriseService


        Function GetEnterpriseServices(ByRef con As System.Data.IDbConnection) As IList

        ''' <summary>
        ''' A CareService goes in and an EnterpriseService comes out, so this call links the two
        ''' masters.
        ''' </summary>
        Function FindSampleService(ByRef con As System.Data.IDbConnection, ByVal service As Business.Master.TO.CareService) As Business.Master.TO.EnterpriseService

        Function GetCountOfService(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String) As Integer


        ''' <summary>
        ''' 事業者サービスマスタ情報を取得する。
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="serviceYmm"></param>
        ''' <returns></returns>
        Function GetEnterpriseServiceList(ByRef con As System.Data.IDbConnection, ByVal insuranceNo As String, ByVal officeNo As String, ByVal serviceKind As String, ByVal optionSearchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition, ByVal serviceYmm As String) As System.Collections.IList


        ''' <summary>
        ''' 特定の事業者サービスマスタから、単位数を取り出す
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <param name="insuranceNo"></param>
        ''' <returns></returns>
        Function FindEnterpriseServiceUnitage(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal insuranceNo As String) As Business.Master.TO.EnterpriseService

        ''' <summary>
        ''' GetA1Count, GetAFCount and GetEnterpriseCount take only the connection, so any filter
        ''' they apply is fixed in the implementing class.
        ''' </summary>
        Function GetA1Count(ByRef con As System.Data.IDbConnection) As Integer

        Function GetAFCount(ByRef con As System.Data.IDbConnection) As Integer

        ''' <summary>
        ''' Scoped by hokenNo, the same key that DeleteAllEnterpriseServices takes.
        ''' </summary>
        Function GetCount(ByRef con As System.Data.IDbConnection, ByVal hokenNo As String) As Integer

        Function GetUnitsMaster(ByRef con As System.Data.IDbConnection) As IList

        ''' <summary>
        ''' selectedYMD defaults to Nothing and removeFlag to False. VB compiles these defaults into
        ''' each call site.
        ''' </summary>
        Sub DeleteAllEnterpriseServices(ByRef tx As System.Data.IDbTransaction, ByVal hokenNo As String, Optional ByVal selectedYMD As String = Nothing, Optional ByVal removeFlag As Boolean = False)
        ''' <summary>
        ''' Unlike InsertCareServices, it takes no date string. The list is a non-generic IList
        ''' whose element type is not checked at compile time.
        ''' </summary>
        Function InsertEnterpriseServices(ByRef tx As System.Data.IDbTransaction, ByVal enterpriseServices As System.Collections.IList, _
                                    ByVal loadResult As Business.Master.TO.ServiceLoadResult) As Integer
        Function FindAllSampleService(ByRef con As System.Data.IDbConnection) As System.Collections.IList

        Function FindSampleServiceBySyoguksnKbn(ByRef con As System.Data.IDbConnection, ByVal enterpriseServiceInfo As Business.Master.TO.EnterpriseService) As Business.Master.TO.EnterpriseService

        ''' <summary>
        ''' These three finders share one all-string signature (date, kind code, sSHokensyaCD), so
        ''' arguments in the wrong order still compile. None of them has the facilityType overload
        ''' that the care-service finders offer.
        ''' </summary>
        Function FindEnterpriseServicesForSyoguksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal sSHokensyaCD As String) As System.Collections.IList
        Function FindEnterpriseServicesForTokuteiSyoguksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal sSHokensyaCD As String) As System.Collections.IList
        Function FindEnterpriseServicesForBaseupksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal sSHokensyaCD As String) As System.Collections.IList

        Function GetEnterpriseCount(ByRef con As System.Data.IDbConnection) As Integer
        ''' <summary>
        ''' Same shape as FindCareServiceInfos, but without the input flag.
        ''' </summary>
        Function FindEnterpriseServiceInfos(ByRef con As System.Data.IDbConnection, ByVal searchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition, ByVal serviceYmm As String) As System.Collections.IList
        ''' <summary>
        ''' Returns one row from kind and item codes. FindExistingEnterpriseService adds insuranceNo
        ''' and returns an IList.
        ''' </summary>
        Function FindEnterpriseServiceForKindCode(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Master.TO.EnterpriseService
        Function FindExistingEnterpriseService(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal insuranceNo As String) As System.Collections.IList
    End Interface
End Namespace
