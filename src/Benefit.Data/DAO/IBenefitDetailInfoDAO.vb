Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 給付管理票明細情報DAOインターフェース
    ''' </summary>
    Public Interface IBenefitDetailInfoDAO

        ''' <summary>
        ''' 明細情報を登録する（同じキーの明細情報は全て置き換える）
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="detail">明細情報リスト</param>
        ''' <param name="basic">基本情報（キー）</param>
        Sub InsertDetailBenefit(ByRef tx As IDbTransaction, ByVal detail As BenefitDetailInfoList, ByVal basic As BenefitBasicInfo)

        ''' <summary>
        ''' 明細情報を削除する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="basic">基本情報（キー）</param>
        Sub DeleteDetailBenefit(ByRef tx As IDbTransaction, ByVal basic As BenefitBasicInfo)

        ''' <summary>
        ''' 明細情報を取得する（更新用）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">基本情報（キー）</param>
        ''' <returns>明細情報(BenefitDetailInfo)のリスト</returns>
        Function FindDetailBenefit(ByRef con As IDbConnection, ByVal basic As BenefitBasicInfo) As IList

        ''' <summary>
        ''' 明細情報を取得する（参照用）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">基本情報（キー）</param>
        ''' <returns>明細情報(BenefitDetailInfo)のリスト</returns>
        Function FindReferenceDetailBenefit(ByRef con As IDbConnection, ByVal basic As BenefitBasicInfo) As IList

        ''' <summary>
        ''' 複写元の明細情報を取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">基本情報（事業所・利用者）</param>
        ''' <param name="copySource">複写元作成情報</param>
        ''' <returns>明細情報(BenefitDetailInfo)のリスト</returns>
        Function FindCopyDetailBenefit(ByRef con As IDbConnection, ByVal basic As BenefitBasicInfo, _
                                       ByVal copySource As BenefitCreationInfo) As IList

    End Interface

End Namespace
