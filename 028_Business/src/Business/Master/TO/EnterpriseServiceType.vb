' Integer codes 1–3 classifying a comprehensive-program service as deemed, standalone, or combined
' with long-term care.
Namespace Business.Master.TO
    Public Enum EnterpriseServiceType As Integer

        ''' <summary>みなし</summary>
        SogojigyoServiceMinashi = 1

        ''' <summary>総合事業単独</summary>
        SogojigyoServiceAlone = 2

        ''' <summary>介護併用</summary>
        SogojigyoServiceFixed = 3

    End Enum
End Namespace
