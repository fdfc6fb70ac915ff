' Declares the data-access contract for the service item master: adding, changing and removing
' CareService records, lookups by date, service kind code, item code or a search command, record
' counts, and copying and clearing master data along with master use status updates. Every member
' named Insert, Update, Delete or Move takes an IDbTransaction, and every Find or Get member takes
' an IDbConnection. Writes therefore run inside a transaction the caller owns and commits, while
' reads need only a connection. Many lookups take an input Boolean that their doc comments
' describe as selecting hand-entered rows rather than imported ones. Connections and transactions
' are passed ByRef, so an implementation may replace the caller's variable, not just use it.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    ''' 
    ''' <summary>
    ''' サービスマスタのDAOインタフェースクラス
    ''' </summary>
    ''' 
    Public Interface ICareServiceMasterDAO

        ''' 
        ''' <summary>
        ''' サービスを挿入する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="careService">サービス</param>
        ''' 
        Sub InsertCareService(ByRef tx As System.Data.IDbTransaction, ByVal careService As CareService)

        ''' 
        ''' <summary>
        ''' サービスを挿入する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="careServices">サービスの一覧</param>
        ''' <returns>挿入の件数</returns>
        ''' 
        Function InsertCareServices(ByRef tx As System.Data.IDbTransaction, ByVal careServices As System.Collections.IList, ByVal loadResult As ServiceLoadResult) As Integer

        ''' 
        ''' <summary>
        ''' サービスを更新する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="careService">サービス</param>
        ''' <param name="input">手入力データの更新かどうか</param>
        ''' 
        Sub UpdateCareService(ByRef tx As System.Data.IDbTransaction, ByVal careService As CareService, ByVal input As Boolean)

        ''' 
        ''' <summary>
        ''' サービスを削除する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="careService">サービス</param>
        ''' <param name="input">手入力データの削除かどうか</param>
        ''' 
        Sub DeleteCareService(ByRef tx As System.Data.IDbTransaction, ByVal careService As CareService, ByVal input As Boolean)

        ''' 
        ''' <summary>
        ''' サービスマスタの全データを削除する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <returns>削除の件数</returns>
        '''
        Function DeleteCareServices(ByRef tx As System.Data.IDbTransaction) As Integer

        ''' 
        ''' <summary>
        ''' サービスマスタデータを更新する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        '''
        Sub UpdateCareServices(ByRef tx As System.Data.IDbTransaction)

        '''--------------------------------------------------------------------------
        ''' <summary>
        ''' すべてのサービスマスタデータを削除する
        ''' </summary>
        ''' <param name="tx">TXオブジェクト</param>
        ''' <remarks></remarks>
        '''--------------------------------------------------------------------------
        Sub DeleteAllCareServices(ByRef tx As System.Data.IDbTransaction)

        ''' 
        ''' <summary>
        ''' 全てのサービスを取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="serviceType">サービス種別</param>
        ''' <returns>全てのサービス</returns>
        ''' 
        Function FindCareServices(ByRef con As System.Data.IDbConnection, ByVal serviceType As ServiceType) As System.Collections.IList

        ''' 
        ''' <summary>
        ''' 全てのサービスを取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="serviceType">サービス種別</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="input">手入力の場合、True</param>
        ''' <returns>全てのサービス</returns>
        ''' 
        Function FindCareServices(ByRef con As System.Data.IDbConnection, ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal input As Boolean) As System.Collections.IList

        ''' <summary>
        ''' サービス項目マスタの情報を返す
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="input"></param>
        ''' <returns>ServiceItem</returns>
        Function FindCareServices(ByRef con As System.Data.IDbConnection, _
                                  ByVal yyyymmdd As String, _
                                  ByVal serviceKindCode As String, _
                                  ByVal input As Boolean) As IList

        ''' <summary>
        ''' Takes the same parameters as the date-based FindCareServices overload (date as yyyymmdd,
        ''' service kind code, input flag) but has its own name. Callers can therefore pick it
        ''' without relying on overload resolution between the String and ServiceType second
        ''' parameters.
        ''' </summary>
        Function FindCareServicesForSyoguksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal input As Boolean) As System.Collections.IList

        ''' <summary>
        ''' Overload of the previous member with an added facilityType string placed before the
        ''' input flag. Positional callers must pass facilityType fourth and input fifth, because
        ''' swapping a String and a Boolean may still compile under loose type conversion.
        ''' </summary>
        Function FindCareServicesForSyoguksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String,
                                             ByVal facilityType As String, ByVal input As Boolean) As System.Collections.IList

        ''' 
        ''' <summary>
        ''' サービス項目マスタの情報を返す
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="conditionCommand">検索条件</param>
        ''' <returns>サービス項目マスタに登録されているデータ</returns>
        ''' 
        Function FindCareServices(ByRef con As System.Data.IDbConnection, ByVal conditionCommand As ISearchConditionCommand) As System.Collections.IList

        ''' <summary>
        ''' サービス項目マスタに登録されているデータをキー条件で返す
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="conditionCommand">検索条件</param>
        ''' <returns>サービス項目マスタに登録されているデータ</returns>
        Function FindCareSupportService(ByRef con As System.Data.IDbConnection, ByVal conditionCommand As ISearchConditionCommand) As CareService

        ''' <summary>
        '''  介護支援サービスのデータ取得
        ''' </summary>
        Function FindCareService(ByRef con As System.Data.IDbConnection, ByVal yyyymm As String, _
                                 ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal input As Boolean, Optional ByVal invoiceSevenMode As Boolean = False) As CareService

        ''' 
        ''' <summary>
        ''' サービス項目マスタに登録されているデータを主キー条件で返す
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="startDate">有効期間開始日</param>
        ''' <param name="input">手入力データのとき、True</param>
        ''' <returns>サービス項目マスタに登録されているデータ</returns>
        ''' 
        Function FindByPrimaryKey(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String, ByVal input As Boolean) As CareService

        ''' 
        ''' <summary>
        ''' サービス項目マスタに登録されているデータの件数を返す
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <returns>サービス項目マスタに登録されているデータの件数</returns>
        ''' 
        Function GetCountOfCareService(ByRef con As System.Data.IDbConnection) As Integer

        ''' 
        ''' <summary>
        ''' サービス項目マスタに登録されているデータの件数を返す
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービス項目マスタに登録されているデータの件数</returns>
        ''' 
        Function GetCountOfService(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String) As Integer

        ''' <summary>
        ''' Count that takes only the input flag, so hand-entered and imported rows are counted
        ''' separately. There is no date or kind filter in the signature.
        ''' </summary>
        Function GetCountOfCommunityService(ByRef con As System.Data.IDbConnection, ByVal input As Boolean) As Integer

        ''' <summary>
        ''' Overload keyed by a service kind code and service item code pair instead of the input
        ''' flag. A result of zero means no row for that pair as the implementation counts it.
        ''' </summary>
        Function GetCountOfCommunityService(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Integer

        ''' <summary>
        ''' Count with no filter parameter at all. What "default" rows are left out is decided
        ''' entirely inside the implementation.
        ''' </summary>
        Function GetCountExcludeDefault(ByRef con As System.Data.IDbConnection) As Integer

        ''' <summary>
        ''' 食費・居住費のデータを取得する
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="startDate"></param>
        ''' <returns></returns>
        Function FindFoodResidentCosts(ByRef con As System.Data.IDbConnection, _
                                 ByVal serviceKindCode As String, _
                                 ByVal startDate As String) As System.Collections.IList

        ''' 
        ''' <summary>
        ''' 加算の情報を取得(被保険者台帳(確認・保存用)で使用するため)
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns>報酬開始年月にコードが存在する場合、Trueを返す</returns>
        ''' 
        Function GetKaSanService(ByRef con As System.Data.IDbConnection, _
                                 ByVal serviceKindCode As String, _
                                 ByVal serviceItemCode As String, _
                                 ByVal yyyymm As String) As Boolean

        ''' <summary>
        ''' マスタデータのコピー
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="flg">ＨＩＫＡＥ判定フラグ</param>
        ''' <remarks></remarks>
        Sub MoveMasterInfo(ByRef tx As System.Data.IDbTransaction, ByVal flg As Integer)

        ''' <summary>
        ''' ＨＩＫＡＥ判断後、登録対象データのコピー
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="dataSet"></param>
        ''' <remarks></remarks>
        Sub MoveMasterInfoFromTry(ByRef tx As System.Data.IDbTransaction, ByRef dataSet As DataSet)

        ''' <summary>
        ''' Hikae以前データ削除(T1MST01_HIKAE)
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Sub DeleteHikaeMasterInfo(ByRef tx As System.Data.IDbTransaction)


        ''' <summary>
        ''' マスタデータの削除(T1MST01_TRY,T1MST01)
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Sub DeleteMasterInfo(ByRef tx As System.Data.IDbTransaction)


        ''' <summary>
        ''' Both trailing parameters are Optional: a caller that omits them passes importFlag as
        ''' True and masterUseStatusTry as Nothing. An implementation must therefore handle a
        ''' Nothing status object whenever only the code is supplied.
        ''' </summary>
        Sub UpdateMasterUseStatusInfo(ByRef tx As System.Data.IDbTransaction, _
                                      ByVal code As String, _
                                      Optional ByVal importFlag As Boolean = True, Optional ByVal masterUseStatusTry As MasterUseStatus = Nothing)

        ''' <summary>
        ''' The MasterUseStatus argument is ByRef, unlike the ByVal status in
        ''' UpdateMasterUseStatusInfo. The implementation can replace the object the caller's
        ''' variable points to, so callers should not keep a separate reference and expect it to
        ''' stay current.
        ''' </summary>
        Sub UpdateMasterUseStatusInfo2(ByRef tx As System.Data.IDbTransaction, _
                                       ByVal flg As Integer, ByRef masterUseStatus As MasterUseStatus)

        ''' <summary>
        ''' The only reader here that returns a DataSet rather than an IList or a single TO. Its
        ''' return type matches the ByRef DataSet parameter of MoveMasterInfoFromTry.
        ''' </summary>
        Function FindCareServiceMasterTry(ByRef con As System.Data.IDbConnection) As DataSet

        '22.12.05 当月一括適用対応 ADD BGN
        Sub UpdateServiceMasterMsttnuKbn(ByRef tx As System.Data.IDbTransaction, ByVal msttnuKbn As String)

    End Interface
End Namespace
