' Numbers the service categories 1, 2, 3, 4, 6 and 8 and gives each several alias names; 5 and 7
' have no member. Aliases share a value, so comparisons treat names such as Kaigo, Seiki and
' CareService as one value, and converting the value to text yields only one of the names.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO
    '**********************************************************
    ' サービス区分
    '**********************************************************
    Public Enum ServiceType
        CareService = 1
        PreservationService = 2
        CommunityService = 3
        MedicalCareService = 4
        EnterpriseService = 6
        MunicipalityService = 8

        ' The names below are the ones the callers use for these values.
        ' サービス種類区分コード(T0CTR01/T2JGY02 DB_SVSSYUKBN_COD) 1:介護 2:予防 3:地域 4:総合(事業対象者)
        CARE_PREVENTION = CareService
        NATIONAL_SUPPORT = PreservationService
        CARE_PREVENTION_OFFICE = CommunityService
        SPECIALIST_ORGANIZATION = EnterpriseService
        Attendance = CareService
        OverNight = PreservationService
        Visit = CommunityService
        group_home = EnterpriseService
        Office = EnterpriseService
        Kaigo = CareService
        Yobou = PreservationService
        Community = CommunityService
        EnterpriseLimited = EnterpriseService
        CODE_SERVICE_TYPE_KAIGO_KYOTAKU = CareService
        CASUAL_NURSING = CareService
        COMMON_SUPPORT = PreservationService
        OLD = CommunityService
        ' マスタ種別区分(T1MST01 DB_MSTSBT_KBN, 単位数マスタCSVの区分) 1:介護 2:予防 3:地域(手入力可)
        Seiki = CareService
        ''' <summary>
        ''' [Try] is bracketed because Try is a keyword; its value is 2.
        ''' </summary>
        [Try] = PreservationService
        Master = CommunityService
        DayService = CareService
        DayCare = PreservationService
        ShortStay = CommunityService
        BENEFIT_SERVICE = CommunityService
        ' 特定診療費
        MEDICAL = MedicalCareService
        MEDICALCARE = MedicalCareService
        ' 市町村特別給付(自治体保健事業)
        MUNICIPALITY_BENEFIT = MunicipalityService
        ''' <summary>
        ''' Care equals 8, not the 1 of CareService.
        ''' </summary>
        Care = MunicipalityService
    End Enum

End Namespace
