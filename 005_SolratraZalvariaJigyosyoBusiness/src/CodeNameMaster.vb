' Serves lookup lists from the general-purpose code master, reading each list through a DAO on
' first request and keeping it in memory for the life of the process. One shared instance, reached
' through GetInstance, owns three Hashtables: one keyed by code type, and two keyed by service
' kind code that hold filtered subsets of the remarks-condition and special-handling lists. Each
' public getter checks its map and, on a miss, calls one of four private fetch helpers, stores the
' result and then returns the stored list. The helpers open a connection, pick the one-code or
' two-code DAO, and close the connection whether the read succeeds or fails. Motion targets and
' care states get one more step: the cached list is filtered by service kind and month, or
' searched by code and start date, after it is loaded.
Imports System.Collections

Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO

Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger

''' <summary>
''' コード汎用マスタに関する業務ロジックを処理するファサードクラスです。 
''' </summary>
''' <remarks></remarks>
Public Class CodeNameMaster

    'コード汎用マスタのコードを定数化
    '作成媒体
    Private Const MakingMediumCode As String = "A001"
    '性別
    Private Const GenderTypeCode As String = "A003"
    '作成区分
    Private Const CreationTypeCode As String = "A004"
    '事業所区分
    Private Const OfficeTypeCode As String = "A005"
    '中止事由(1803)
    Private Const CancelReason1803Code As String = "A007"
    '中止後の状況？(1803)
    Private Const AfterSituation1803Code As String = "A008"
    '情報区分
    Private Const InformationDivision As String = "A009"
    '地域区分
    Private Const AreaTypeCode As String = "A011"
    '保険種別
    Private Const InsuranceTypeCode As String = "A012"
    'ユーザーリストのソート順
    Private Const UserListSortCode As String = "A014"
    '在宅患者訪問看護指導費
    Private Const HomeNursingSupportExpense As String = "A015"
    '管理指導計画書
    Private Const ManagementStandard As String = "A016"
    '初回
    Private Const FirstTime As String = "A017"
    '加算
    Private Const Addition As String = "A018"
    '減算
    Private Const Subtraction As String = "A019"
    '要介護度の識別
    Private Const CareStateKaind As String = "A020"
    '介護予防
    Private Const NursingPrevention As String = "A021"
    '中止事由
    Private Const CancelReasonCode As String = "A022"
    '中止後の状況
    Private Const AfterSituationCode As String = "A023"
    '中止前の状況
    Private Const BeforeSituationCode As String = "A024"
    '在宅患者訪問看護指導費
    Private Const HomeNursingSupportExpense2 As String = "A025"
    '要介護度の識別
    Private Const CareStateKaind2 As String = "A026"
    '摘要条件１
    Private Const TainnCode As String = "A027"
    '摘要条件２
    Private Const TokuteiCode As String = "A028"
    '初期加算→削除
    Private Const SyogukaizenCode As String = "A029"
    '給与区分？
    Private Const PayrollTypeKubunA042 As String = "A042"
    ''' <summary>
    ''' Like A042, this and the next four constants each feed exactly one GetPayrollTypeKubunNames
    ''' method through the one-code DAO, and each is cached under its own key.
    ''' </summary>
    Private Const PayrollTypeKubunA043 As String = "A043"
    Private Const PayrollTypeKubunA044 As String = "A044"
    Private Const PayrollTypeKubunA045 As String = "A045"
    Private Const PayrollTypeKubunA046 As String = "A046"
    Private Const PayrollTypeKubunA047 As String = "A047"
    '初期加算種類
    Private Const SyogukaizenType As String = "A030"
    'サービス種類コード 23　種類区分="1"　の初期加算種類
    Private Const SyogukaizenType_23_1 As String = "A031"
    'サービス種類コード 23　種類区分="2"　の初期加算種類
    Private Const SyogukaizenType_23_2 As String = "A032"
    'サービス種類コード 23　種類区分="3"　の初期加算種類
    Private Const SyogukaizenType_23_3 As String = "A033"
    'サービス種類コード 26　種類区分="1"　の初期加算種類
    Private Const SyogukaizenType_26_1 As String = "A034"
    'サービス種類コード 26　種類区分="2"　の初期加算種類
    Private Const SyogukaizenType_26_2 As String = "A035"
    'サービス種類コード 26　種類区分="3"　の初期加算種類
    Private Const SyogukaizenType_26_3 As String = "A036"
    'サービス種類コード 53　種類区分="1"　の初期加算種類
    Private Const SyogukaizenType_53_1 As String = "A037"
    'サービス種類コード 53　種類区分="2"　の初期加算種類
    Private Const SyogukaizenType_53_2 As String = "A038"
    'サービス種類コード 53　種類区分="3"　の初期加算種類
    Private Const SyogukaizenType_53_3 As String = "A039"

    '要介護状態区分コード(1803)
    Private Const CareStateTo1803Code As String = "B001"
    '動作目標コード(1803)
    Private Const MotionTargetCode As String = "B002"
    '動作目標の理由(1803)
    Private Const MotionResonCode As String = "B003"
    '要介護状態区分コード(1804～2103)
    Private Const CareStateFrom1804Code As String = "B004"
    '特別な取り扱い
    Private Const SpecialSettingCode As String = "B005"
    '要介護状態区分コード(2104～)
    Private Const CareStateFrom2104Code As String = "B006"
    '単位数単位区分
    Private Const CalcUnitCode As String = "C003"
    '摘要条件
    Private Const RemarksConditionCode As String = "C019"
    '算定期間コード
    Private Const CalcPriodCode As String = "C021"
    '不足基準
    Private Const LackStandardCode As String = "C061"
    '所要時間
    Private Const RequiredTimeCode As String = "D001"
    '大部屋に入院理由
    Private Const LargeRoomReasonCode As String = "D002"
    'サービス種類
    Private Const ServiceKindTypeCode As String = "D003"
    '施設類型
    Private Const ShisetuRukeiCode As String = "C096"
    ''' <summary>
    ''' Read by GetChiikiKubun through GetCode1NamesId, not by GetAreaTypes, which reads A011.
    ''' </summary>
    Private Const jusyochiInfo As String = "A041"
    'サービス単位回数制限期間
    Private Const kaisuuLmtTrm As String = "S021"

    ''' <summary>
    ''' Read by GetHomeNursingSupportExpense3 through GetCode1Names; it is a separate cache key from
    ''' A015 and A025, so each of the three lists loads on its own.
    ''' </summary>
    Private Const HomeNursingSupportExpense3 As String = "A058"

    '初期加算種類
    Private Const newSyogukaizenType As String = "A048"
    'サービス種類コード 23　種類区分="1"　の初期加算種類
    Private Const newSyogukaizenType_23_1 As String = "A049"
    'サービス種類コード 23　種類区分="2"　の初期加算種類
    Private Const newSyogukaizenType_23_2 As String = "A050"
    'サービス種類コード 23　種類区分="3"　の初期加算種類
    Private Const newSyogukaizenType_23_3 As String = "A051"
    'サービス種類コード 26　種類区分="1"　の初期加算種類
    Private Const newSyogukaizenType_26_1 As String = "A052"
    'サービス種類コード 26　種類区分="2"　の初期加算種類
    Private Const newSyogukaizenType_26_2 As String = "A053"
    'サービス種類コード 26　種類区分="3"　の初期加算種類
    Private Const newSyogukaizenType_26_3 As String = "A054"
    'サービス種類コード 53　種類区分="1"　の初期加算種類
    Private Const newSyogukaizenType_53_1 As String = "A055"
    'サービス種類コード 53　種類区分="2"　の初期加算種類
    Private Const newSyogukaizenType_53_2 As String = "A056"
    'サービス種類コード 53　種類区分="3"　の初期加算種類
    Private Const newSyogukaizenType_53_3 As String = "A057"

    ''' <summary>
    ''' Read by GetNyuuinRenkeiKasan through GetCode1Names.
    ''' </summary>
    Private Const NyuuinRenkeiKasan As String = "A059"
    '給付率
    Private Const KyufuritsuCode As String = "A060"

    '単一のインスタンス
    Private Shared singleton As New CodeNameMaster()

    'コードをキー、コード名のリスト（Listオブジェクト）を値としたハッシュマップ
    Private codeNamesMap As Hashtable
    '摘要条件マップ（サービス種類コードをキー、摘要条件名Listオブジェクトを値としたハッシュマップ）
    Private remarksConditionsMap As Hashtable
    '特別な取り扱いマップ（サービス種類コードをキー、特別な取り扱いのコード名Listオブジェクトを値としたハッシュマップ）
    Private specialSettingsMap As Hashtable


    ''' <summary>
    ''' Returns the one instance built by the shared field initializer. Because the constructor is
    ''' private, every caller shares the same three caches, so a list loaded by one caller is served
    ''' from memory to every later caller in the process.
    ''' </summary>
    Public Shared Function GetInstance() As CodeNameMaster

        Return singleton

    End Function

    ''' <summary>
    ''' Private, so only the shared field can construct the class; it only creates empty maps and
    ''' touches no database, so building the singleton does not depend on a connection being
    ''' available.
    ''' </summary>
    Private Sub New()

        ' codeNamesMap is keyed by the code type constants above, while the other two maps are
        ' keyed by service kind codes; keeping three maps stops a service kind such as "11" from
        ' colliding with a code type key or with the other filter's result.
        codeNamesMap = New Hashtable()
        remarksConditionsMap = New Hashtable()
        specialSettingsMap = New Hashtable()

    End Sub

    ''' <summary>
    ''' 作成媒体名のリストを取得する
    ''' </summary>
    ''' <returns>作成媒体名のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetMakingMediums() As IList

        ' On a miss the list is fetched and stored; after the first successful load, later calls
        ' never reach the database for this code type, so changes made to the master table
        ' afterwards are not seen until the process restarts. The same check, add and return steps
        ' repeat in every getter below.
        If Not codeNamesMap.ContainsKey(MakingMediumCode) Then
            Dim makingMediums As IList = GetCode1Names(MakingMediumCode)
            ' Add runs only after the fetch returns, so if GetCode1Names throws, nothing is stored
            ' and the next call tries again. If the DAO returns Nothing, Nothing is stored,
            ' ContainsKey stays true, and Nothing is returned from then on.
            codeNamesMap.Add(MakingMediumCode, makingMediums)
        End If

        ' Returns the stored list itself, not a copy, so any change a caller makes to it is seen
        ' by every later caller of this getter. The Hashtable indexer yields Object, which is
        ' converted to IList on return.
        Return codeNamesMap(MakingMediumCode)

    End Function

    ''' <summary>
    ''' 性別のリストを取得する
    ''' </summary>
    ''' <returns>性別名のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetGenderTypes() As IList

        ' Same first-use pattern keyed by A003; the code type string doubles as the cache key, so
        ' two getters sharing a constant would share one list.
        If Not codeNamesMap.ContainsKey(GenderTypeCode) Then
            Dim genderTypes As IList = GetCode1Names(GenderTypeCode)
            codeNamesMap.Add(GenderTypeCode, genderTypes)
        End If

        Return codeNamesMap(GenderTypeCode)

    End Function

    ''' <summary>
    ''' 作成区分のリストを取得する
    ''' </summary>
    ''' <returns>作成区分のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetServicePlanCreationTypes() As IList

        If Not codeNamesMap.ContainsKey(CreationTypeCode) Then
            Dim creationTypes As IList = GetCode1Names(CreationTypeCode)
            codeNamesMap.Add(CreationTypeCode, creationTypes)
        End If

        Return codeNamesMap(CreationTypeCode)

    End Function

    ''' <summary>
    ''' 事業所区分のリストを取得する
    ''' </summary>
    ''' <returns>事業所区分のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeTypes() As IList

        If Not codeNamesMap.ContainsKey(OfficeTypeCode) Then
            Dim officeTypes As IList = GetCode1Names(OfficeTypeCode)
            codeNamesMap.Add(OfficeTypeCode, officeTypes)
        End If

        Return codeNamesMap(OfficeTypeCode)

    End Function

    ''' <summary>
    ''' 中止事由(1803)のリストを取得する
    ''' </summary>
    ''' <returns>中止事由(1803)のリスト</returns>
    ''' <remarks></remarks>
    Public Function Get1803CancelReasons() As IList

        If Not codeNamesMap.ContainsKey(CancelReason1803Code) Then
            Dim cancelReasons As IList = GetCode1Names(CancelReason1803Code)
            codeNamesMap.Add(CancelReason1803Code, cancelReasons)
        End If

        Return codeNamesMap(CancelReason1803Code)

    End Function

    ''' <summary>
    ''' 中止後の状況？(1803)のリストを取得する
    ''' </summary>
    ''' <returns>中止後の状況？(1803)のリスト</returns>
    ''' <remarks></remarks>
    Public Function Get1803AfterSituations() As IList

        If Not codeNamesMap.ContainsKey(AfterSituation1803Code) Then
            Dim afterSituations As IList = GetCode1Names(AfterSituation1803Code)
            codeNamesMap.Add(AfterSituation1803Code, afterSituations)
        End If

        Return codeNamesMap(AfterSituation1803Code)

    End Function

    ''' <summary>
    ''' 情報区分のリストを取得する
    ''' </summary>
    ''' <returns>情報区分リスト</returns>
    ''' <remarks></remarks>
    Public Function GetInformationDivisions() As IList

        If Not codeNamesMap.ContainsKey(InformationDivision) Then
            Dim informationDivisions As IList = GetCode1Names(InformationDivision)
            codeNamesMap.Add(InformationDivision, informationDivisions)
        End If

        Return codeNamesMap(InformationDivision)

    End Function

    ''' <summary>
    ''' 地域区分のリストを取得する
    ''' </summary>
    ''' <returns>地域区分のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetAreaTypes() As IList

        If Not codeNamesMap.ContainsKey(AreaTypeCode) Then
            ' Unlike the getters above, area types are read with GetCode1NamesId, which calls
            ' FindByTypeId instead of FindByType; the result is cached under A011 the same way.
            Dim areaTypes As IList = GetCode1NamesId(AreaTypeCode)
            codeNamesMap.Add(AreaTypeCode, areaTypes)
        End If

        Return codeNamesMap(AreaTypeCode)

    End Function

    ''' <summary>
    ''' 保険種別のリストを取得する
    ''' </summary>
    ''' <returns>保険種別のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetInsuranceTypes() As IList

        If Not codeNamesMap.ContainsKey(InsuranceTypeCode) Then
            Dim insuranceTypes As IList = GetCode1Names(InsuranceTypeCode)
            codeNamesMap.Add(InsuranceTypeCode, insuranceTypes)
        End If

        Return codeNamesMap(InsuranceTypeCode)

    End Function

    ''' <summary>
    ''' ユーザーリストのソート順のリストを取得する
    ''' </summary>
    ''' <returns>ユーザーリストのソート順リスト</returns>
    ''' <remarks></remarks>
    Public Function GetUserListSorts() As IList

        If Not codeNamesMap.ContainsKey(UserListSortCode) Then
            Dim userListSorts As IList = GetCode1Names(UserListSortCode)
            codeNamesMap.Add(UserListSortCode, userListSorts)
        End If

        Return codeNamesMap(UserListSortCode)

    End Function

    ''' <summary>
    ''' 在宅患者訪問看護指導費のリストを取得する
    ''' </summary>
    ''' <returns>在宅患者訪問看護指導費のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetHomeNursingSupportExpense() As IList

        If Not codeNamesMap.ContainsKey(HomeNursingSupportExpense) Then
            Dim supportExpenses As IList = GetCode1Names(HomeNursingSupportExpense)
            codeNamesMap.Add(HomeNursingSupportExpense, supportExpenses)
        End If

        Return codeNamesMap(HomeNursingSupportExpense)

    End Function

    ''' <summary>
    ''' 管理指導計画書のリストを取得する
    ''' </summary>
    ''' <returns>管理指導計画書のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetManagementStandard() As IList

        If Not codeNamesMap.ContainsKey(ManagementStandard) Then
            Dim managementStandards As IList = GetCode1Names(ManagementStandard)
            codeNamesMap.Add(ManagementStandard, managementStandards)
        End If

        Return codeNamesMap(ManagementStandard)

    End Function

    ''' <summary>
    ''' 初回のリストを取得する
    ''' </summary>
    ''' <returns>初回のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetFirstTime() As IList

        If Not codeNamesMap.ContainsKey(FirstTime) Then
            Dim firstTimes As IList = GetCode1Names(FirstTime)
            codeNamesMap.Add(FirstTime, firstTimes)
        End If

        Return codeNamesMap(FirstTime)

    End Function

    ''' <summary>
    ''' 加算のリストを取得する
    ''' </summary>
    ''' <returns>加算のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetAddition() As IList

        If Not codeNamesMap.ContainsKey(Addition) Then
            Dim additions As IList = GetCode1Names(Addition)
            codeNamesMap.Add(Addition, additions)
        End If

        Return codeNamesMap(Addition)

    End Function

    ''' <summary>
    ''' 減算のリストを取得する
    ''' </summary>
    ''' <returns>減算のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetSubtraction() As IList

        If Not codeNamesMap.ContainsKey(Subtraction) Then
            Dim subtractions As IList = GetCode1Names(Subtraction)
            codeNamesMap.Add(Subtraction, subtractions)
        End If

        Return codeNamesMap(Subtraction)

    End Function

    ''' <summary>
    ''' 要介護度の識別のリストを取得する
    ''' </summary>
    ''' <returns>要介護度の識別のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetCareStateKaind() As IList

        If Not codeNamesMap.ContainsKey(CareStateKaind) Then
            Dim careStateKainds As IList = GetCode1Names(CareStateKaind)
            codeNamesMap.Add(CareStateKaind, careStateKainds)
        End If

        Return codeNamesMap(CareStateKaind)

    End Function

    ''' <summary>
    ''' 要介護度の識別のリストを取得する
    ''' </summary>
    ''' <returns>要介護度の識別のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetNursingPrevention() As IList

        If Not codeNamesMap.ContainsKey(NursingPrevention) Then
            Dim nursingPreventions As IList = GetCode1Names(NursingPrevention)
            codeNamesMap.Add(NursingPrevention, nursingPreventions)
        End If

        Return codeNamesMap(NursingPrevention)

    End Function

    ''' <summary>
    ''' 中止事由のリストを取得する
    ''' </summary>
    ''' <returns>中止事由のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetCancelReasons() As IList

        ' A022 is cached apart from the A007 list served by Get1803CancelReasons; the two lists
        ' are never merged.
        If Not codeNamesMap.ContainsKey(CancelReasonCode) Then
            Dim getCancelReason As IList = GetCode1Names(CancelReasonCode)
            codeNamesMap.Add(CancelReasonCode, getCancelReason)
        End If

        Return codeNamesMap(CancelReasonCode)

    End Function

    ''' <summary>
    ''' Same first-use caching as the other getters, for code type A059 through the one-code DAO.
    ''' </summary>
    Public Function GetNyuuinRenkeiKasan() As IList

        If Not codeNamesMap.ContainsKey(NyuuinRenkeiKasan) Then
            Dim nyuuinRenkeiKasans As IList = GetCode1Names(NyuuinRenkeiKasan)
            codeNamesMap.Add(NyuuinRenkeiKasan, nyuuinRenkeiKasans)
        End If

        Return codeNamesMap(NyuuinRenkeiKasan)

    End Function


    ''' <summary>
    ''' 中止後の状況のリストを取得する
    ''' </summary>
    ''' <returns>中止後の状況のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetAfterSituations() As IList

        ' A023, cached apart from the A008 list served by Get1803AfterSituations.
        If Not codeNamesMap.ContainsKey(AfterSituationCode) Then
            Dim afterSituations As IList = GetCode1Names(AfterSituationCode)
            codeNamesMap.Add(AfterSituationCode, afterSituations)
        End If

        Return codeNamesMap(AfterSituationCode)

    End Function

    ''' <summary>
    ''' 中止前の状況？のリストを取得する
    ''' </summary>
    ''' <returns>中止前の状況のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetBeforeSituations() As IList

        If Not codeNamesMap.ContainsKey(BeforeSituationCode) Then
            Dim beforeSituations As IList = GetCode1Names(BeforeSituationCode)
            codeNamesMap.Add(BeforeSituationCode, beforeSituations)
        End If

        Return codeNamesMap(BeforeSituationCode)

    End Function

    ''' <summary>
    ''' 要介護状態区分コードのリストを取得する
    ''' </summary>
    ''' <returns>要介護状態区分コードのリスト</returns>
    ''' <remarks></remarks>
    Public Function GetTo1803CareStates() As IList

        If Not codeNamesMap.ContainsKey(CareStateTo1803Code) Then
            ' From B001 on, lists come from the two-code master through GetCode2Names, while every
            ' A-prefixed code in this class goes through the one-code DAO.
            Dim careStates As IList = GetCode2Names(CareStateTo1803Code)
            codeNamesMap.Add(CareStateTo1803Code, careStates)
        End If

        Return codeNamesMap(CareStateTo1803Code)

    End Function

    ''' <summary>
    ''' 動作目標のリストを取得する
    ''' </summary>
    ''' <returns>動作目標のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetMotionTargets(ByVal serviceKindCode As String, ByVal serviceYM As String) As IList

        ' Only the full B002 list is cached; the filtering by service kind and month runs on every
        ' call and builds a new list each time, so this cache is never split by service kind.
        If Not codeNamesMap.ContainsKey(MotionTargetCode) Then
            Dim motionTargets As IList = GetCode2Names(MotionTargetCode)
            codeNamesMap.Add(MotionTargetCode, motionTargets)
        End If

        ' The cached list goes straight to the filter; when it has no entries, the filter hands
        ' back this same cached instance rather than a new list.
        Return GetMothinTargetsByServiceKind(codeNamesMap(MotionTargetCode), serviceKindCode, serviceYM)

    End Function

    ''' <summary>
    ''' 動作目標の理由のリストを取得する
    ''' </summary>
    ''' <returns>動作目標の理由のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetMotionResons() As IList

        If Not codeNamesMap.ContainsKey(MotionResonCode) Then
            Dim motionResons As IList = GetCode2Names(MotionResonCode)
            codeNamesMap.Add(MotionResonCode, motionResons)
        End If

        Return codeNamesMap(MotionResonCode)

    End Function

    ''' <summary>
    ''' 要介護状態区分コードのリストを取得する
    ''' </summary>
    ''' <returns>要介護状態区分コードのリスト</returns>
    ''' <remarks></remarks>
    Public Function GetFrom1804CareStates() As IList

        ' B004 is the list GetCareState searches for start dates before 20090401.
        If Not codeNamesMap.ContainsKey(CareStateFrom1804Code) Then
            Dim careStates As IList = GetCode2Names(CareStateFrom1804Code)
            codeNamesMap.Add(CareStateFrom1804Code, careStates)
        End If

        Return codeNamesMap(CareStateFrom1804Code)

    End Function

    ''' <summary>
    ''' サービス種類並びにサービス提供年月で有効な特別な取り扱いのコードリストを取得します。 
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <remarks></remarks>
    Public Function GetSpecialSettings(ByVal serviceKindCode As String) As IList

        '特別な取り扱いのコードリストを取得する
        If Not specialSettingsMap.ContainsKey(serviceKindCode) Then

            '特別な取り扱いのコードリストを取得する
            Dim specialSettings As IList = GetCode2NamesId(SpecialSettingCode)

            '指定されたサービス種類毎の特別な取り扱いのコードリストを取得する
            specialSettingsMap.Add(serviceKindCode, GetServiceSpecialSettings(specialSettings, serviceKindCode))

        End If

        ' On a miss, B005 is read again through GetCode2NamesId for each new service kind, since
        ' the unfiltered list is never cached; only the filtered subset is stored under
        ' serviceKindCode, and the result depends on that code alone. Hashtable rejects a Nothing
        ' key, so a Nothing serviceKindCode raises ArgumentNullException at ContainsKey.
        Return specialSettingsMap(serviceKindCode)

    End Function

    ''' <summary>
    ''' 施設類型のコードリストを取得します。 
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetShisetuRukeis() As IList

        ' C096 is read through the two-code DAO and cached under its own key like the other
        ' unfiltered lists.
        If Not codeNamesMap.ContainsKey(ShisetuRukeiCode) Then
            Dim shisetuRukeis As IList = GetCode2Names(ShisetuRukeiCode)
            codeNamesMap.Add(ShisetuRukeiCode, shisetuRukeis)
        End If

        Return codeNamesMap(ShisetuRukeiCode)

    End Function


    ''' <summary>
    ''' 要介護状態区分コードのリストを取得する
    ''' </summary>
    ''' <returns>要介護状態区分コードのリスト</returns>
    ''' <remarks></remarks>
    Public Function GetFrom2104CareStates() As IList

        ' B006 is the list GetCareState searches for start dates from 20090401 on.
        If Not codeNamesMap.ContainsKey(CareStateFrom2104Code) Then
            Dim careStates As IList = GetCode2Names(CareStateFrom2104Code)
            codeNamesMap.Add(CareStateFrom2104Code, careStates)
        End If

        Return codeNamesMap(CareStateFrom2104Code)

    End Function

    ''' <summary>
    ''' 単位数単位区分コードのリストを取得する
    ''' </summary>
    ''' <returns>単位数単位区分コードのリスト</returns>
    ''' <remarks></remarks>
    Public Function GetCalcUnits() As IList

        If Not codeNamesMap.ContainsKey(CalcUnitCode) Then
            Dim calcUnits As IList = GetCode2Names(CalcUnitCode)
            codeNamesMap.Add(CalcUnitCode, calcUnits)
        End If

        Return codeNamesMap(CalcUnitCode)

    End Function

    ''' <summary>
    ''' サービス種類毎の摘要条件のコードリストを取得します。 
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRemarksConditions(ByVal serviceKindCode As String) As IList

        'サービス種類毎の摘要条件のコードリストを取得する
        If Not remarksConditionsMap.ContainsKey(serviceKindCode) Then

            '摘要条件のコードリストを取得する
            Dim remarksConditions As IList = GetCode2Names(RemarksConditionCode)

            '指定されたサービス種類毎の摘要条件のコードリストを求める
            remarksConditionsMap.Add(serviceKindCode, GetServiceRemarksConditions(remarksConditions, serviceKindCode))

        End If

        ' As in GetSpecialSettings, a miss rereads the whole C019 list through GetCode2Names and
        ' stores only the subset for this kind, so there is one database read per distinct service
        ' kind code. Callers asking for the same kind share the stored subset, and a Nothing
        ' serviceKindCode makes ContainsKey throw ArgumentNullException.
        Return remarksConditionsMap(serviceKindCode)

    End Function

    ''' <summary>
    ''' 算定期間のコードリストを取得する
    ''' </summary>
    ''' <returns>算定期間のコードリスト</returns>
    ''' <remarks></remarks>
    Public Function GetCalcPriods() As IList

        If Not codeNamesMap.ContainsKey(CalcPriodCode) Then
            Dim calcPriods As IList = GetCode2Names(CalcPriodCode)
            codeNamesMap.Add(CalcPriodCode, calcPriods)
        End If

        Return codeNamesMap(CalcPriodCode)

    End Function

    ''' <summary>
    ''' 不足基準のコードリストを取得する
    ''' </summary>
    ''' <returns>不足基準のコードリスト</returns>
    ''' <remarks></remarks>
    Public Function GetLackStandards() As IList

        If Not codeNamesMap.ContainsKey(LackStandardCode) Then
            Dim lackStandards As IList = GetCode2Names(LackStandardCode)
            codeNamesMap.Add(LackStandardCode, lackStandards)
        End If

        Return codeNamesMap(LackStandardCode)

    End Function

    ''' <summary>
    ''' 所要時間のコードリストを取得する
    ''' </summary>
    ''' <returns>所要時間のコードリスト</returns>
    ''' <remarks></remarks>
    Public Function GetRequiredTimes() As IList

        If Not codeNamesMap.ContainsKey(RequiredTimeCode) Then
            Dim requiredTimes As IList = GetCode2Names(RequiredTimeCode)
            codeNamesMap.Add(RequiredTimeCode, requiredTimes)
        End If

        Return codeNamesMap(RequiredTimeCode)

    End Function

    ''' <summary>
    ''' 大部屋に入院理由のコードリストを取得する
    ''' </summary>
    ''' <returns>大部屋に入院理由のコードリスト</returns>
    ''' <remarks></remarks>
    Public Function GetLargeRoomReasons() As IList

        If Not codeNamesMap.ContainsKey(LargeRoomReasonCode) Then
            Dim reasons As IList = GetCode2Names(LargeRoomReasonCode)
            codeNamesMap.Add(LargeRoomReasonCode, reasons)
        End If

        Return codeNamesMap(LargeRoomReasonCode)

    End Function

    ''' <summary>
    ''' サービス種類のコードリストを取得します。 
    ''' </summary>
    ''' <returns>サービス種類のコードリスト</returns>
    ''' <remarks></remarks>
    Public Function GetServiceKindTypes() As IList

        ' The D003 list is returned unfiltered; the service-kind filters in this class compare
        ' kind codes as literal strings and do not consult this list.
        If Not codeNamesMap.ContainsKey(ServiceKindTypeCode) Then
            Dim serviceKindTypes As IList = GetCode2Names(ServiceKindTypeCode)
            codeNamesMap.Add(ServiceKindTypeCode, serviceKindTypes)
        End If

        Return codeNamesMap(ServiceKindTypeCode)

    End Function

    ''' <summary>
    ''' Finds one care state by code, choosing which list to search by start date; it returns the
    ''' matching CodeName from the cached list, or Nothing. startDate is compared as text, so it
    ''' must be in YYYYMMDD form, and a Nothing startDate raises NullReferenceException at
    ''' CompareTo.
    ''' </summary>
    Public Function GetCareState(ByVal careStateCode As String, ByVal startDate As String) As CodeName

        Dim careStates As IList = Nothing
        ' Eight-digit date strings sort like the dates they hold: "20090331" is less than
        ' "20090401" and selects B004 through GetFrom1804CareStates, while "20090401" or any later
        ' date selects B006.
        If startDate.CompareTo("20090401") < 0 Then
            '判定対象開始日が2009/04/01より前の場合、旧要介護状態区分コードのリストを取得する
            careStates = GetFrom1804CareStates()
        Else
            '判定対象開始日が2009/04/01以降の場合、要介護状態区分コードのリストを取得する
            careStates = GetFrom2104CareStates()
        End If

        ' Linear scan of the cached list; the first entry whose code equals careStateCode wins.
        ' Equals is an exact, case-sensitive match, so a code with extra spaces or missing leading
        ' zeros finds nothing.
        For Each careState As CodeName In careStates

            If careState.GetCode.Equals(careStateCode) Then
                Return careState
            End If

        Next

        ' Reached when careStateCode is Nothing or absent from the chosen list; the caller gets
        ' Nothing rather than an exception.
        Return Nothing

    End Function

    ''' <summary>
    ''' 在宅患者訪問看護指導費のリストを取得する
    ''' </summary>
    ''' <returns>在宅患者訪問看護指導費のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetHomeNursingSupportExpense2() As IList

        If Not codeNamesMap.ContainsKey(HomeNursingSupportExpense2) Then
            Dim supportExpenses2 As IList = GetCode1Names(HomeNursingSupportExpense2)
            codeNamesMap.Add(HomeNursingSupportExpense2, supportExpenses2)
        End If

        Return codeNamesMap(HomeNursingSupportExpense2)

    End Function

    ''' <summary>
    ''' Caches code type A058 through the one-code DAO, separately from the A015 and A025 lists
    ''' served by the two getters with the same base name.
    ''' </summary>
    Public Function GetHomeNursingSupportExpense3() As IList

        If Not codeNamesMap.ContainsKey(HomeNursingSupportExpense3) Then
            Dim supportExpenses3 As IList = GetCode1Names(HomeNursingSupportExpense3)
            codeNamesMap.Add(HomeNursingSupportExpense3, supportExpenses3)
        End If

        Return codeNamesMap(HomeNursingSupportExpense3)

    End Function

    ''' <summary>
    ''' 要介護度の識別のリストを取得する
    ''' </summary>
    ''' <returns>要介護度の識別のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetCareStateKaind2() As IList

        ' A026 is cached apart from the A020 list used by GetCareStateKaind; loading one does not
        ' load the other.
        If Not codeNamesMap.ContainsKey(CareStateKaind2) Then
            Dim careStateKainds2 As IList = GetCode1Names(CareStateKaind2)
            codeNamesMap.Add(CareStateKaind2, careStateKainds2)
        End If

        Return codeNamesMap(CareStateKaind2)

    End Function

    ''' <summary>
    ''' 摘要条件１のコードリストを取得する
    ''' </summary>
    ''' <returns>摘要条件１のコードリスト</returns>
    ''' <remarks></remarks>
    Public Function GetTainnCode() As IList

        ' A027 here and A028 in the next getter are read through GetCode1Names; the C019
        ' conditions filtered by service kind come from the two-code master instead.
        If Not codeNamesMap.ContainsKey(TainnCode) Then
            Dim requiredTimes As IList = GetCode1Names(TainnCode)
            codeNamesMap.Add(TainnCode, requiredTimes)
        End If

        Return codeNamesMap(TainnCode)

    End Function

    ''' <summary>
    ''' 摘要条件２のコードリストを取得する
    ''' </summary>
    ''' <returns>摘要条件２のコードリスト</returns>
    ''' <remarks></remarks>
    Public Function GetTokuteiCode() As IList

        If Not codeNamesMap.ContainsKey(TokuteiCode) Then
            Dim requiredTimes As IList = GetCode1Names(TokuteiCode)
            codeNamesMap.Add(TokuteiCode, requiredTimes)
        End If

        Return codeNamesMap(TokuteiCode)

    End Function

    ''' <summary>
    ''' 初期加算のコードリストを取得する
    ''' </summary>
    ''' <returns>初期加算のコードリスト</returns>
    ''' <remarks></remarks>
    Public Function GetSyogukaizenCode() As IList

        If Not codeNamesMap.ContainsKey(SyogukaizenCode) Then
            ' Read through GetCode1NamesId, unlike the two neighbouring getters above, which use
            ' GetCode1Names.
            Dim requiredTimes As IList = GetCode1NamesId(SyogukaizenCode)
            codeNamesMap.Add(SyogukaizenCode, requiredTimes)
        End If

        Return codeNamesMap(SyogukaizenCode)

    End Function


    'ここから、給与区分
    Public Function GetPayrollTypeKubunNamesA042() As IList

        ' The six payroll getters from here follow the same first-use caching, each for its own
        ' code type from A042 to A047 and all through GetCode1Names.
        If Not codeNamesMap.ContainsKey(PayrollTypeKubunA042) Then
            Dim requiredTimeNames As IList = GetCode1Names(PayrollTypeKubunA042)
            codeNamesMap.Add(PayrollTypeKubunA042, requiredTimeNames)
        End If
        Return codeNamesMap(PayrollTypeKubunA042)

    End Function

    Public Function GetPayrollTypeKubunNamesA043() As IList

        If Not codeNamesMap.ContainsKey(PayrollTypeKubunA043) Then
            Dim requiredTimeNames As IList = GetCode1Names(PayrollTypeKubunA043)
            codeNamesMap.Add(PayrollTypeKubunA043, requiredTimeNames)
        End If

        Return codeNamesMap(PayrollTypeKubunA043)

    End Function
    Public Function GetPayrollTypeKubunNamesA044() As IList

        If Not codeNamesMap.ContainsKey(PayrollTypeKubunA044) Then
            Dim requiredTimeNames As IList = GetCode1Names(PayrollTypeKubunA044)
            codeNamesMap.Add(PayrollTypeKubunA044, requiredTimeNames)
        End If

        Return codeNamesMap(PayrollTypeKubunA044)

    End Function
    Public Function GetPayrollTypeKubunNamesA045() As IList

        If Not codeNamesMap.ContainsKey(PayrollTypeKubunA045) Then
            Dim requiredTimeNames As IList = GetCode1Names(PayrollTypeKubunA045)
            codeNamesMap.Add(PayrollTypeKubunA045, requiredTimeNames)
        End If

        Return codeNamesMap(PayrollTypeKubunA045)

    End Function
    Public Function GetPayrollTypeKubunNamesA046() As IList

        If Not codeNamesMap.ContainsKey(PayrollTypeKubunA046) Then
            Dim requiredTimeNames As IList = GetCode1Names(PayrollTypeKubunA046)
            codeNamesMap.Add(PayrollTypeKubunA046, requiredTimeNames)
        End If

        Return codeNamesMap(PayrollTypeKubunA046)

    End Function


    ''' <summary>
    ''' Last of the six; A047 is cached on its own, so loading one payroll list never loads the
    ''' others.
    ''' </summary>
    Public Function GetPayrollTypeKubunNamesA047() As IList

        If Not codeNamesMap.ContainsKey(PayrollTypeKubunA047) Then
            Dim requiredTimeNames As IList = GetCode1Names(PayrollTypeKubunA047)
            codeNamesMap.Add(PayrollTypeKubunA047, requiredTimeNames)
        End If

        Return codeNamesMap(PayrollTypeKubunA047)

    End Function



    ''' <summary>
    ''' 初期加算種類のコードリストを取得する
    ''' </summary>
    ''' <returns>初期加算種類のコードリスト</returns>
    ''' <remarks></remarks>
    Public Function GetSyogukaizenType() As IList

        ' A030 is read with the plain GetCode1Names, while the nine service-kind variants below
        ' and the A048 list use GetCode1NamesId.
        If Not codeNamesMap.ContainsKey(SyogukaizenType) Then
            Dim requiredTimes As IList = GetCode1Names(SyogukaizenType)
            codeNamesMap.Add(SyogukaizenType, requiredTimes)
        End If

        Return codeNamesMap(SyogukaizenType)

    End Function
    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=23・種類区分="1" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSyogukaizenType_23_1() As IList


        ' keyCode holds the constant so the check, add and lookup use one name; the nine getters
        ' for A031 to A039 differ only in this assignment.
        Dim keyCode As String = SyogukaizenType_23_1

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=23・種類区分="2" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSyogukaizenType_23_2() As IList


        Dim keyCode As String = SyogukaizenType_23_2

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=23・種類区分="3" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSyogukaizenType_23_3() As IList


        Dim keyCode As String = SyogukaizenType_23_3

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function
    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=26・種類区分="1" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSyogukaizenType_26_1() As IList


        Dim keyCode As String = SyogukaizenType_26_1

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=26・種類区分="2" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSyogukaizenType_26_2() As IList


        Dim keyCode As String = SyogukaizenType_26_2

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=26・種類区分="3" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSyogukaizenType_26_3() As IList


        Dim keyCode As String = SyogukaizenType_26_3

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=53・種類区分="1" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSyogukaizenType_53_1() As IList


        Dim keyCode As String = SyogukaizenType_53_1

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=53・種類区分="2" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSyogukaizenType_53_2() As IList


        Dim keyCode As String = SyogukaizenType_53_2

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=53・種類区分="3" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSyogukaizenType_53_3() As IList


        Dim keyCode As String = SyogukaizenType_53_3

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    '初期加算種類のコードリストを取得する
    ''' <summary>
    ''' 初期加算種類1のリストを取得する
    ''' </summary>
    ''' <returns>初期加算種類1のコードリスト</returns>
    ''' <remarks></remarks>
    Public Function GetNewSyogukaizenType() As IList

        ' A048 starts a second family, A048 to A057, with the same shape as A030 to A039, but
        ' every member, this first one included, is read through GetCode1NamesId.
        If Not codeNamesMap.ContainsKey(newSyogukaizenType) Then
            Dim requiredTimes As IList = GetCode1NamesId(newSyogukaizenType)
            codeNamesMap.Add(newSyogukaizenType, requiredTimes)
        End If

        Return codeNamesMap(newSyogukaizenType)

    End Function
    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=23・種類区分="1" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNewSyogukaizenType_23_1() As IList

        ' Same keyCode pattern as GetSyogukaizenType_23_1; the nine getters for A049 to A057
        ' differ only in this constant.
        Dim keyCode As String = newSyogukaizenType_23_1

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=23・種類区分="2" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNewSyogukaizenType_23_2() As IList

        Dim keyCode As String = newSyogukaizenType_23_2

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=23・種類区分="3" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNewSyogukaizenType_23_3() As IList


        Dim keyCode As String = newSyogukaizenType_23_3

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=26・種類区分="1" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNewSyogukaizenType_26_1() As IList

        Dim keyCode As String = newSyogukaizenType_26_1

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=26・種類区分="2" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNewSyogukaizenType_26_2() As IList

        Dim keyCode As String = newSyogukaizenType_26_2

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=26・種類区分="3" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNewSyogukaizenType_26_3() As IList


        Dim keyCode As String = newSyogukaizenType_26_3

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=53・種類区分="1" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNewSyogukaizenType_53_1() As IList

        Dim keyCode As String = newSyogukaizenType_53_1

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=53・種類区分="2" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNewSyogukaizenType_53_2() As IList

        Dim keyCode As String = newSyogukaizenType_53_2

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function

    ''' <summary>
    ''' 初期加算種類(初回・ｻｰﾋﾞｽ種類=53・種類区分="3" )のコードリストを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNewSyogukaizenType_53_3() As IList


        Dim keyCode As String = newSyogukaizenType_53_3

        If Not codeNamesMap.ContainsKey(keyCode) Then
            Dim requiredTimes As IList = GetCode1NamesId(keyCode)
            codeNamesMap.Add(keyCode, requiredTimes)
        End If

        Return codeNamesMap(keyCode)

    End Function
    ''' <summary>
    ''' Caches A041 under the jusyochiInfo key through GetCode1NamesId.
    ''' </summary>
    Public Function GetChiikiKubun() As IList

        If Not codeNamesMap.ContainsKey(jusyochiInfo) Then
            Dim purposes As IList = GetCode1NamesId(jusyochiInfo)
            codeNamesMap.Add(jusyochiInfo, purposes)
        End If

        Return codeNamesMap(jusyochiInfo)

    End Function

    ''' <summary>
    ''' 給付率のリストを取得する
    ''' </summary>
    ''' <returns>給付率のリスト（コード名が給付率）</returns>
    ''' <remarks></remarks>
    Public Function GetFromKyufuritsu() As IList

        ' A060 uses the plain one-code read, and the list is returned as the DAO builds it; no
        ' value in it is parsed or converted here.
        If Not codeNamesMap.ContainsKey(KyufuritsuCode) Then
            Dim kyufuritsus As IList = GetCode1Names(KyufuritsuCode)
            codeNamesMap.Add(KyufuritsuCode, kyufuritsus)
        End If

        Return codeNamesMap(KyufuritsuCode)

    End Function

    ''' <summary>
    ''' S021 is the only S-prefixed code here, and it is read through the two-code DAO.
    ''' </summary>
    Public Function GetKaisuuLmtTrms() As IList

        If Not codeNamesMap.ContainsKey(kaisuuLmtTrm) Then
            Dim katuyos As IList = GetCode2Names(kaisuuLmtTrm)
            codeNamesMap.Add(kaisuuLmtTrm, katuyos)
        End If

        Return codeNamesMap(kaisuuLmtTrm)

    End Function

    'ヘルパーメソッドです。

    ''' <summary>
    ''' 指定されたコード区分のコード名のリスト（１つのコードに対して１つのコード名を持つマスタ用）を取得します。 
    ''' </summary>
    ''' <param name="codeType">コード区分</param>
    ''' <returns>コード名リスト</returns>
    ''' <remarks></remarks>
    Private Function GetCode1Names(ByVal codeType As String) As IList

        ' The connection is opened before Try, so if GetOpenConnection itself throws, neither the
        ' catch blocks nor Finally run and the exception reaches the caller unchanged. Each fetch
        ' opens one connection, and the getters' caches hold that to one fetch per code type.
        Dim connection As System.Data.IDbConnection = ConnectionFactory.GetOpenConnection

        Try

            ' The one-code DAO is used here and in GetCode1NamesId; GetCode2Names and
            ' GetCode2NamesId use the two-code DAO instead.
            Dim dao As ICodeNameMasterDAO = ControlMasterDAOFactory.GetCode1NameMasterDAO()

            '１つのコードに対して１つのコード名を持つコード汎用マスタに対するOR Mapper（List Object）でコード名のリストを取得する
            Return dao.FindByType(connection, codeType)

        Catch ex As DAOException

            ' A DAOException goes to the caller without logging or wrapping, so the general
            ' handler below only sees other exception types; either way the getter's Add is
            ' skipped and nothing is cached.
            Throw ex

        Catch ex As Exception

            ' Any other failure is logged with the code type for context, then wrapped in a
            ' BusinessException whose message is read from ErrorMessageResource under key BSN001,
            ' with the first exception kept as the inner exception.
            LogUtil.WriteLog(ex, "コード区分:" + codeType)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

        Finally

            If connection IsNot Nothing Then
                ' This runs after the return value has been computed, so the list handed back must
                ' not need the open connection; it is cached and used long after this close.
                connection.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Works like GetCode1Names, with the same error handling and closing, but calls FindByTypeId
    ''' on the one-code DAO; A011, A029, A041 and both families A031 to A039 and A048 to A057 are
    ''' read here.
    ''' </summary>
    Private Function GetCode1NamesId(ByVal codeType As String) As IList

        Dim connection As System.Data.IDbConnection = ConnectionFactory.GetOpenConnection

        Try

            Dim dao As ICodeNameMasterDAO = ControlMasterDAOFactory.GetCode1NameMasterDAO()

            '１つのコードに対して１つのコード名を持つコード汎用マスタに対するOR Mapper（List Object）でコード名のリストを取得する
            Return dao.FindByTypeId(connection, codeType)

        Catch ex As DAOException

            Throw ex

        Catch ex As Exception

            LogUtil.WriteLog(ex, "コード区分:" + codeType)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

        Finally

            If connection IsNot Nothing Then
                connection.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' 指定されたコード区分の２つのコードに対して１つのコード名を持つ汎用マスタのコード名リストを取得します。 
    ''' </summary>
    ''' <param name="codeType">コード区分</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCode2Names(ByVal codeType As String) As IList

        Dim connection As System.Data.IDbConnection = ConnectionFactory.GetOpenConnection

        Try

            ' Two-code DAO; every B, C, D and S code type in this class except B005 is read
            ' through this method.
            Dim dao As ICodeNameMasterDAO = ControlMasterDAOFactory.GetCode2NameMasterDAO()

            '２つのコードに対して１つのコード名を持つコード汎用マスタに対するOR Mapper（List Object）でコード名のリストを取得する
            Return dao.FindByType(connection, codeType)

        Catch ex As DAOException

            Throw ex

        Catch ex As Exception

            LogUtil.WriteLog(ex, "コード区分:" + codeType)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

        Finally

            If connection IsNot Nothing Then
                connection.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Two-code counterpart of GetCode1NamesId that calls FindByTypeId; only GetSpecialSettings
    ''' uses it, for B005.
    ''' </summary>
    Private Function GetCode2NamesId(ByVal codeType As String) As IList

        Dim connection As System.Data.IDbConnection = ConnectionFactory.GetOpenConnection

        Try

            Dim dao As ICodeNameMasterDAO = ControlMasterDAOFactory.GetCode2NameMasterDAO()

            '２つのコードに対して１つのコード名を持つコード汎用マスタに対するOR Mapper（List Object）でコード名のリストを取得する
            Return dao.FindByTypeId(connection, codeType)

        Catch ex As DAOException

            Throw ex

        Catch ex As Exception

            LogUtil.WriteLog(ex, "コード区分:" + codeType)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

        Finally

            If connection IsNot Nothing Then
                connection.Close()
            End If

        End Try

    End Function


    ''' <summary>
    ''' サービス種類毎の摘要条件のコードリストを取得します。 
    ''' </summary>
    ''' <param name="remarksConditions">摘要条件のコードリスト</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetServiceRemarksConditions(ByVal remarksConditions As IList, ByVal serviceKindCode As String) As IList

        'list_cmbTekiyoJyoken
        'カスタマイズするソースは２か所
        '摘要条件のコードリストに対してループを回している

        Dim ConList As IList = New ArrayList()

        ' Two passes build the result. This first Select adds the kind-specific codes in
        ' master-list order, then the second Select appends code "99" for most kinds. VB Select
        ' Case never falls through, so a kind not listed here, such as "43", adds nothing in this
        ' pass. Example: kind "17", with a master list holding 03, 06 and 99, yields 03, 06, then
        ' 99.
        Select Case serviceKindCode
            'サービス種類コードにより摘要条件を作成する

            '社会福祉施設
            Case "11"

                ' Index loop over the full C019 list; each entry is cast to CodeName and kept only
                ' if its code is "01".
                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    If con.GetCode.Equals("01") Then
                        ConList.Add(con)
                    End If

                Next

                '通所リハビリテーション
            Case "13"

                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    If con.GetCode.Equals("05") Then
                        ConList.Add(con)
                    End If

                Next

                '訪問指導
            Case "14", "16"
                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    If con.GetCode.Equals("07") Then
                        ConList.Add(con)
                    End If

                Next
                '短期入所
            Case "17", "67"
                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    ' Two codes pass for kinds "17" and "67"; they are added in the order they
                    ' appear in the master list, not the order written in the condition.
                    If con.GetCode.Equals("03") OrElse con.GetCode.Equals("06") Then

                        ConList.Add(con)

                    End If

                Next

                '居宅療養  
            Case "21", "22", "23", "24", "25", "26"

                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    If con.GetCode.Equals("11") Then
                        ConList.Add(con)
                    End If

                Next

                '福祉用具
            Case "31", "34"
                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    If con.GetCode.Equals("02") Then
                        ConList.Add(con)
                    End If

                Next

                '入浴
            Case "32"
                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    If con.GetCode.Equals("05") Then
                        ConList.Add(con)
                    End If

                Next

                '食事/通所
            Case "33", "35"
                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    If con.GetCode.Equals("06") Then
                        ConList.Add(con)
                    End If

                Next

                '要支援２ 改訂 後
            Case "51", "54"   'f_サービス種類コードがVB.NET に移植 1141 = 「51」
                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    ' Kinds 51, 52 and 53 each have their own wider set. Changing one of these
                    ' OrElse chains affects only that kind, but lists already built stay in
                    ' remarksConditionsMap until the process restarts.
                    If con.GetCode.Equals("02") OrElse con.GetCode.Equals("05") OrElse con.GetCode.Equals("11") Then

                        ConList.Add(con)
                    End If

                Next

                '要支援２ 改訂 前
            Case "52"
                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    If con.GetCode.Equals("02") OrElse con.GetCode.Equals("04") OrElse con.GetCode.Equals("05") OrElse con.GetCode.Equals("11") OrElse con.GetCode.Equals("12") Then

                        ConList.Add(con)
                    End If

                Next

                '要介護１ 改訂 後
            Case "53"
                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    If con.GetCode.Equals("02") OrElse con.GetCode.Equals("04") OrElse con.GetCode.Equals("08") OrElse con.GetCode.Equals("11") OrElse con.GetCode.Equals("19") Then

                        ConList.Add(con)
                    End If

                Next

                '居宅介護住宅改修
            Case "64"
                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    If con.GetCode.Equals("07") Then

                        ConList.Add(con)
                    End If

                Next

                '施設入所者援助/認知症少人数共同/特定施設入居者
            Case "73",
            "75", "68", "69"
                ' Codes "13" and "14" pass for kinds 73, 75, 68 and 69; the Case list spans two
                ' lines but forms one case.
                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    If con.GetCode.Equals("13") OrElse con.GetCode.Equals("14") Then
                        '施設/認知症少人数共同
                        ConList.Add(con)

                    End If

                Next
                'ｹｱﾏﾈｼﾞﾒﾝﾄ
            Case "81"
                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    ' Inverted test: for kind "81", every code except "09" and "10" is kept, "99"
                    ' included if the master holds it, which is why the second Select leaves "81"
                    ' out and "99" is not added twice.
                    If con.GetCode.Equals("09") OrElse con.GetCode.Equals("10") Then
                    Else
                        ConList.Add(con)
                    End If

                Next

        End Select

        ' In the second pass, kinds 43, 46, 59 and 81 match empty cases and add nothing. Every
        ' other kind, including kinds unknown to the first pass, gets "99" appended after its
        ' first-pass entries. Example: kind "11" yields 01 then 99, kind "43" yields an empty
        ' list, and a kind listed in neither Select, such as "41", yields only 99.
        Select Case serviceKindCode
            '定期巡回
            Case "43"

                '旧訪問看護
            Case "46"

                '居宅療養管理指導
            Case "59"

                'ｹｱﾏﾈｼﾞﾒﾝﾄ
            Case "81"

            Case Else

                For i As Integer = 0 To remarksConditions.Count - 1

                    Dim con As CodeName = remarksConditions(i)
                    ' If C019 has no "99" entry, kinds absent from the first pass get an empty
                    ' list, and that empty list is what gets cached for them.
                    If con.GetCode.Equals("99") Then
                        '上記以外
                        ConList.Add(con)
                    End If

                Next

        End Select

        ' ConList is a new ArrayList, never the C019 list itself, so GetRemarksConditions stores
        ' and returns a non-Nothing list for each kind it has filtered.
        Return ConList

    End Function

    ''' <summary>
    ''' サービス種類に該当する特別な取り扱いのコードリストを返す
    ''' </summary>
    ''' <param name="specialSettings">特別な取り扱いのコードリスト</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <returns>特別な取り扱いのコードリスト</returns>
    ''' <remarks></remarks> 
    Private Function GetServiceSpecialSettings(ByVal specialSettings As IList, ByVal serviceKindCode As String) As IList

        ' Filters the B005 list for one service kind in a single Select. Unlike the remarks filter
        ' there is no catch-all entry, so a kind that matches an empty case or no case at all gets
        ' an empty list, and that list is still cached.
        Dim setList As IList = New ArrayList()

        Select Case serviceKindCode

            '通所介護
            Case "11"

            ' VB Select Case does not fall through, so kinds "12", "61" and "62", like "11" above,
            ' get an empty list; they do not share the code "12" filter under Case "76".
            Case "12", "61", "62"

            Case "76"

                'コード”12”のものを設定
                For i As Integer = 0 To specialSettings.Count - 1

                    Dim setting As CodeName = specialSettings(i)

                    If setting.GetCode.Equals("12") Then
                        setList.Add(setting)
                    End If
                Next

            ' Kinds 17, 43, 63 and 67 also end with an empty list.
            Case "17", "43", "63", "67"

            ' Kind "13" keeps code "12", the same filter used for "76" and "77".
            Case "13"

                'コード”12”のもののみ設定
                For i As Integer = 0 To specialSettings.Count - 1

                    Dim setting As CodeName = specialSettings(i)

                    If setting.GetCode.Equals("12") Then
                        setList.Add(setting)
                    End If
                Next

            Case "22", "25"

                'コード”04”のもののみ設定
                For i As Integer = 0 To specialSettings.Count - 1

                    Dim setting As CodeName = specialSettings(i)

                    If setting.GetCode.Equals("04") Then
                        setList.Add(setting)
                    End If
                Next

            ' Kind "51" keeps "05" and "08", in master-list order.
            Case "51"

                'コード”05”と”08”を設定
                For i As Integer = 0 To specialSettings.Count - 1

                    Dim setting As CodeName = specialSettings(i)

                    If setting.GetCode.Equals("05") OrElse setting.GetCode.Equals("08") Then
                        setList.Add(setting)
                    End If
                Next

            Case "52"

                'コード”04”,”13”,”05”,”07”,”12”のものを設定
                For i As Integer = 0 To specialSettings.Count - 1

                    Dim setting As CodeName = specialSettings(i)

                    ' Entries are added in the order they appear in B005, so the order of this
                    ' OrElse chain, 04, 13, 05, 07, 12, does not decide the order of the result.
                    If setting.GetCode.Equals("04") _
                        OrElse setting.GetCode.Equals("13") _
                        OrElse setting.GetCode.Equals("05") _
                        OrElse setting.GetCode.Equals("07") _
                        OrElse setting.GetCode.Equals("12") Then
                        setList.Add(setting)
                    End If

                Next

            Case "53"

                'コード”05”のもののみ設定
                For i As Integer = 0 To specialSettings.Count - 1

                    Dim setting As CodeName = specialSettings(i)

                    If setting.GetCode.Equals("05") Then
                        setList.Add(setting)
                    End If

                Next
            ' Kinds 32, 54, 33 and 36 keep only "08".
            Case "32", "54", "33", "36"

                'コード”08”のもののみ設定
                For i As Integer = 0 To specialSettings.Count - 1

                    Dim setting As CodeName = specialSettings(i)

                    If setting.GetCode.Equals("08") Then
                        setList.Add(setting)
                    End If
                Next

            ' These kinds get an empty list, the same result an unknown kind gets, since the
            ' Select has no Case Else.
            Case "14", "64", "15", "16", "65", "66", "21", "23", "27", "24", "26", "35", "71", "72", "38", "28", "74", "37", "39", "73", "75"

                '空

            Case "77"

                'コード”12”のものを設定
                For i As Integer = 0 To specialSettings.Count - 1

                    Dim setting As CodeName = specialSettings(i)

                    If setting.GetCode.Equals("12") Then
                        setList.Add(setting)
                    End If
                Next

            ' Fifteen kind codes from "A1" to "AF" share one seven-code filter; the Case list
            ' spans three lines.
            Case "A1",
                 "A2", "A3", "A4", "A5", "A6", "A7", "A8", "A9", "AA", "AB",
                 "AC", "AD", "AE", "AF"

                'コード”01”,”10”,”11”,”14”,”15”,"16","17"のものを設定

                For i As Integer = 0 To specialSettings.Count - 1

                    Dim setting As CodeName = specialSettings(i)

                    If setting.GetCode.Equals("01") _
                        OrElse setting.GetCode.Equals("10") _
                        OrElse setting.GetCode.Equals("11") _
                        OrElse setting.GetCode.Equals("14") _
                        OrElse setting.GetCode.Equals("15") _
                        OrElse setting.GetCode.Equals("16") _
                        OrElse setting.GetCode.Equals("17") Then

                        setList.Add(setting)

                    End If

                Next

        End Select

        ' setList is a new ArrayList, so the value cached in specialSettingsMap is never the B005
        ' list itself, and changes to it do not reach other kinds.
        Return setList

    End Function

    ''' <summary>
    ''' サービス種類及びサービス提供年月により、動作目標コードリストをフィルタリングして返す。
    ''' </summary>
    ''' <param name="motionTargets">動作目標のコードリスト</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceYM">サービス提供年月（YYYYMM形式）</param>
    ''' <returns>サービス種類及びサービス提供年月により、絞り込まれた動作目標コードリスト</returns>
    ''' <remarks></remarks>
    Private Function GetMothinTargetsByServiceKind(ByVal motionTargets As IList, ByVal serviceKindCode As String, ByVal serviceYM As String) As IList

        '動作目標コードリストがnullの場合、空リストを返す。
        If motionTargets Is Nothing Then
            ' A Nothing list, which GetMotionTargets passes if the DAO returned Nothing and that
            ' was cached, yields a new empty list.
            Return New ArrayList()
        End If

        '動作目標コードリストのカウントが0の場合、空リストを返す。
        If motionTargets.Count = 0 Then
            ' An empty input is returned as is, so the caller here receives the cached B002 list
            ' itself; in the other cases the result is a new list.
            Return motionTargets
        End If

        Dim targetsList As IList = New ArrayList()

        'サービス種類コード、サービス提供年月ごとにフィルタリング
        Select Case serviceKindCode
            ' Kinds 22, 25 and 52 share a filter that depends on the month. serviceYM is compared
            ' as text, so it must be six digits in YYYYMM form for the order to follow the
            ' calendar; VB string comparison treats a Nothing serviceYM as an empty string, which
            ' sorts below "200805".
            Case "22", "25", "52" '生活機能向上連携加算

                ' From "200805" on, codes 10 to 16 and 20 are kept; earlier months keep only 10 to
                ' 16. Example: kind "22" with "200804" gives 10 to 16, and with "200805" it also
                ' gives 20.
                If serviceYM >= "200805" Then
                    For Each goalDoing As CodeName In motionTargets
                        Dim goalCode As String = goalDoing.GetCode()

                        Select Case goalCode
                            Case "10", "11", "12", "13", "14", "15", "16", "20"
                                targetsList.Add(goalDoing)
                            Case Else
                                '追加：2012/03/30
                                '変更：分割対応.txt
                                'サービス提供年月が201204以降（継続的サービス提供体制の構築）
                                If serviceYM >= "201204" Then
                                    ' Code "17" passes only when the month is "201204" or later
                                    ' and the kind is "52", so kinds 22 and 25 drop it in every
                                    ' month. Example: kind "52" with "201204" returns 10 to 16, 17
                                    ' and 20 in master order, while "201203" returns 10 to 16 and
                                    ' 20.
                                    If goalCode.Equals("17") = True And serviceKindCode.Equals("52") = True Then
                                        targetsList.Add(goalDoing)
                                    End If
                                End If

                        End Select

                    Next
                Else
                    ' Before "200805" no month rule applies to code "17", so it is dropped even
                    ' for kind "52".
                    For Each goalDoing As CodeName In motionTargets
                        Dim goalCode As String = goalDoing.GetCode()

                        Select Case goalCode
                            Case "10", "11", "12", "13", "14", "15", "16"
                                targetsList.Add(goalDoing)
                        End Select

                    Next
                End If

            ' Kinds 23, 26 and 53 keep codes "10" and "20" whatever serviceYM holds.
            Case "23", "26", "53" '認知症加算

                For Each goalDoing As CodeName In motionTargets
                    Dim goalCode As String = goalDoing.GetCode()

                    Select Case goalCode
                        Case "10", "20"
                            targetsList.Add(goalDoing)
                    End Select

                Next

            ' Every other kind keeps only code "10"; a Nothing serviceKindCode compares as an
            ' empty string and also lands here.
            Case Else
                For Each goalDoing As CodeName In motionTargets
                    Dim goalCode As String = goalDoing.GetCode()

                    Select Case goalCode
                        Case "10"
                            targetsList.Add(goalDoing)
                    End Select

                Next
        End Select

        ' The filtered list is built on each call and is not cached, so a caller may change it
        ' without affecting others, though its entries are still the cached CodeName objects.
        Return targetsList

    End Function

End Class
