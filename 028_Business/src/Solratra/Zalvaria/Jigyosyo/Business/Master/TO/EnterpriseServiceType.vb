' Numbers the three enterprise service kinds 1 to 3, so the enum's default value of 0 matches none
' of them.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO
    '**********************************************************
    ' 総合事業サービス区分
    '**********************************************************
    Public Enum EnterpriseServiceType
        SogojigyoServiceMinashi = 1
        SogojigyoServiceAlone = 2
        SogojigyoServiceFixed = 3
    End Enum

End Namespace
