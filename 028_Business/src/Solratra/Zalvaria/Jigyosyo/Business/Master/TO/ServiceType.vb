Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO
    '**********************************************************
    ' サービス区分
    '**********************************************************
    Public Enum ServiceType
        ''' <summary>
        ''' Values are explicit and skip 5 and 7. ServiceKind.ToString prints these numbers, and the
        ''' default value 0 matches no member.
        ''' </summary>
        CareService = 1
        PreservationService = 2
        CommunityService = 3
        MedicalCareService = 4
        EnterpriseService = 6
        MunicipalityService = 8
    End Enum

End Namespace
