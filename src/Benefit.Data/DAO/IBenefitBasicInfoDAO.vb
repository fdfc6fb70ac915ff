Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 給付管理票基本情報DAOインターフェース
    ''' </summary>
    Public Interface IBenefitBasicInfoDAO

        ''' <summary>
        ''' 基本情報を登録する（同じキーの基本情報があれば置き換える）
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="basic">基本情報</param>
        Sub InsertBasicBenefit(ByRef tx As IDbTransaction, ByVal basic As BenefitBasicInfo)

        ''' <summary>
        ''' 基本情報を削除する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="basic">基本情報（キー）</param>
        Sub DeleteBasicBenefit(ByRef tx As IDbTransaction, ByVal basic As BenefitBasicInfo)

        ''' <summary>
        ''' 基本情報を取得する（ない場合はNothing）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">基本情報（キー）</param>
        ''' <returns>基本情報</returns>
        Function FindBasicBenefit(ByRef con As IDbConnection, ByVal basic As BenefitBasicInfo) As BenefitBasicInfo

        ''' <summary>
        ''' 複写元の基本情報を取得する（ない場合はNothing）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">基本情報（事業所・利用者）</param>
        ''' <param name="copySource">複写元作成情報（提供年月・請求年月順番号・様式番号）</param>
        ''' <returns>複写元の基本情報</returns>
        Function FindCopyBasicBenefit(ByRef con As IDbConnection, ByVal basic As BenefitBasicInfo, _
                                      ByVal copySource As BenefitCreationInfo) As BenefitBasicInfo

    End Interface

End Namespace
