Namespace Business.Master.TO

    ''' <summary>
    ''' サービスタイプを表す列挙値
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ServiceType As Integer

        ''' <summary>介護給付</summary>
        CareService = 1

        ''' <summary>予防給付</summary>
        PreservationService = 2

        ''' <summary>地域支援事業</summary>
        CommunityService = 3

        ''' <summary>医療</summary>
        MedicalCareService = 4

        ''' <summary>事業対象者サービス</summary>
        EnterpriseService = 6

        ''' <summary> 自費２２～２４にも対応</summary>
        MunicipalityService = 8
    End Enum

End Namespace
