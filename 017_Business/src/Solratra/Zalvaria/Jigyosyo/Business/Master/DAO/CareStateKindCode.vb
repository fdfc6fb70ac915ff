Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    ''' <summary>
    ''' 要介護状態区分の位置(CareSupportSearchConditionNursing/Nursing2.GetCareStateKindCode の引数)
    ''' </summary>
    Public Enum CareStateKindCode As Short
        ''' <summary>経過的要介護</summary>
        Kei = 0
        ''' <summary>要介護１</summary>
        KaigoOne = 1
        ''' <summary>要介護２</summary>
        KaigoTwo = 2
        ''' <summary>要介護３</summary>
        KaigoThree = 3
        ''' <summary>要介護４</summary>
        KaigoFour = 4
        ''' <summary>要介護５</summary>
        KaigoFive = 5
    End Enum

End Namespace
