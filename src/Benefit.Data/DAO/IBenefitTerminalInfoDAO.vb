Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 給付管理票合計情報DAOインターフェース
    ''' </summary>
    Public Interface IBenefitTerminalInfoDAO

        ''' <summary>
        ''' 合計情報（明細情報リストの合計行）を登録する（同じキーの合計情報があれば置き換える）
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="detail">明細情報リスト</param>
        ''' <param name="basic">基本情報（キー）</param>
        Sub InsertTerminalBenefit(ByRef tx As IDbTransaction, ByVal detail As BenefitDetailInfoList, ByVal basic As BenefitBasicInfo)

        ''' <summary>
        ''' 合計情報を削除する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="basic">基本情報（キー）</param>
        Sub DeleteTerminalBenefit(ByRef tx As IDbTransaction, ByVal basic As BenefitBasicInfo)

        ''' <summary>
        ''' 合計情報を取得する（ない場合はNothing）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">基本情報（キー）</param>
        ''' <returns>合計情報</returns>
        Function FindTerminalBenefit(ByRef con As IDbConnection, ByVal basic As BenefitBasicInfo) As BenefitTerminalInfo

    End Interface

End Namespace
