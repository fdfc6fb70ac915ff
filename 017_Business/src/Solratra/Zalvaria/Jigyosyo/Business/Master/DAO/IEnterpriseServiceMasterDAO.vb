' Declares the data-access contract for enterprise service master rows, which are looked up by
' service kind code, service item code, a month or day string and an insurance number. Reads take
' an IDbConnection and return either one EnterpriseService or a non-generic IList whose elements
' callers must cast. Writes take an IDbTransaction, so the caller opens the transaction and
' decides whether to commit. Connections and transactions are passed ByRef, so an implementation
' may replace the caller's reference. DeleteAllEnterpriseServices and InsertEnterpriseServices
' both run on a transaction, so a caller can remove rows by hokenNo and bulk insert as one unit.
Imports System.Data
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
    ''' <summary>
    '''Interface of DAO concerned enterprise service
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IEnterpriseServiceMasterDAO
        ''' <summary>
        ''' Single-row lookup by the full four-part key: kind code, item code, a yyyymm month string
        ''' and an insurance number.
        ''' </summary>
        Function FindEnterpriseService(ByRef con As IDbConnection, _
                            ByVal serviceKindCode As String, _
                            ByVal serviceItemCode As String, _
                            ByVal yyyymm As String, _
                            ByVal insuranceNo As String) As EnterpriseService

        ''' <summary>
        ''' This overload filters with a ServiceKind plus office and option condition objects, while
        ''' the next overload takes every criterion from an EnterpriseService used as a filter.
        ''' </summary>
        Function FindEnterpriseServiceMaster(ByRef con As IDbConnection, ByVal yyyymm As String, _
                                           ByVal serviceKind As ServiceKind, _
                                           ByVal officeSearchCondition As ServiceMasterSearchCondition, _
                                           ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList

        Function FindEnterpriseServiceMaster(ByRef con As IDbConnection, ByVal enterpriseCondition As EnterpriseService) As IList

        '一覧更新処理に伴う機能追加
        Sub InsertEnterpriseService(ByRef tx As IDbTransaction, ByVal enterpriseCondition As EnterpriseService)

        ''' <summary>
        ''' Update and delete, like InsertEnterpriseService, use one EnterpriseService as both the
        ''' data and the row identity.
        ''' </summary>
        Sub UpdateEnterpriseService(ByRef tx As IDbTransaction, ByVal enterpriseCondition As EnterpriseService)

        Sub DeleteEnterpriseService(ByRef tx As IDbTransaction, ByVal enterpriseCondition As EnterpriseService)

        Function SelectOneEnterpriseService(ByRef con As IDbConnection, ByVal enterpriseCondition As EnterpriseService) As EnterpriseService

        Function FindEnterpriseServiceForChangeType(ByRef con As IDbConnection, ByVal enterpriseCondition As EnterpriseService) As EnterpriseService

        ''' <summary>
        ''' The by-type search returns a list, while the type-and-item variant narrows the result to
        ''' one EnterpriseService; both take their criteria from an EnterpriseService condition.
        ''' </summary>
        Function FindEnterpriseServiceByType(ByRef con As IDbConnection, ByVal condition As EnterpriseService) As IList
        Function FindEnterpriseServiceByTypeAndItem(ByRef con As IDbConnection, ByVal condition As EnterpriseService) As EnterpriseService

        Function GetEnterpriseServices(ByRef con As IDbConnection) As IList

        Function FindSampleService(ByRef con As IDbConnection, ByVal service As CareService) As EnterpriseService

        ''' <summary>
        ''' Takes a full yyyymmdd day string rather than the yyyymm month strings used by the
        ''' lookups above.
        ''' </summary>
        Function GetCountOfService(ByRef con As IDbConnection, _
                             ByVal yyyymmdd As String, _
                             ByVal serviceKindCode As String) As Integer

        Function GetEnterpriseServiceList(ByRef con As IDbConnection, _
                                          ByVal insuranceNo As String, _
                                          ByVal officeNo As String, _
                                          ByVal serviceKind As String, _
                                          ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList

        ''' <summary>
        ''' Has the same four key parameters as FindEnterpriseService and also returns a single
        ''' EnterpriseService.
        ''' </summary>
        Function FindEnterpriseServiceUnitage(ByRef con As IDbConnection, _
                                                    ByVal serviceKindCode As String, _
                                                    ByVal serviceItemCode As String, _
                                                    ByVal yyyymm As String, _
                                                    ByVal insuranceNo As String) As EnterpriseService


        ''' <summary>
        ''' The counting methods take no filter, except GetCount, which narrows by hokenNo.
        ''' </summary>
        Function GetA1Count(ByRef con As IDbConnection) As Integer

        Function GetAFCount(ByRef con As IDbConnection) As Integer

        Function GetCount(ByRef con As IDbConnection, ByVal hokenNo As String) As Integer

        Function GetUnitsMaster(ByRef con As IDbConnection) As IList

        Sub DeleteAllEnterpriseServices(ByRef tx As IDbTransaction, ByVal hokenNo As String)

        ''' <summary>
        ''' Bulk insert takes the rows as an untyped IList plus a ServiceLoadResult from the caller,
        ''' returns an Integer, and runs on the caller's transaction like the single-row writes.
        ''' </summary>
        Function InsertEnterpriseServices(ByRef tx As IDbTransaction, _
                                          ByVal enterpriseServices As IList, _
                                          ByVal loadResult As ServiceLoadResult) As Integer

        Function FindAllSampleService(ByRef con As IDbConnection) As IList

        ''' <summary>
        ''' Day-keyed list query filtered by the day string, a service kind code and sSHokensyaCD.
        ''' </summary>
        Function FindEnterpriseServicesForSyoguksn(ByRef con As IDbConnection, _
                                                   ByVal yyyymmdd As String, _
                                                   ByVal serviceKindCode As String, _
                                                   ByVal sSHokensyaCD As String) As IList

        Function GetEnterpriseCount(ByRef con As IDbConnection) As Integer
    End Interface
End Namespace
