Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 給付管理票作成情報DAOインターフェース
    ''' </summary>
    Public Interface IBenefitCreationInfoDAO

        ''' <summary>
        ''' 給付管理票作成対象の利用者一覧を取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <param name="sortType">並び順（0:ふりがな順 それ以外:被保険者番号順）</param>
        ''' <returns>作成対象利用者(Invoice.TO.CreationUser)のリスト</returns>
        Function FindCreationUser(ByRef con As IDbConnection, ByVal serviceYmm As String, ByVal sortType As Integer) As IList

        ''' <summary>
        ''' 利用者の提供年月の給付管理票作成情報一覧を取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="user">利用者</param>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <returns>作成情報(BenefitCreationInfo)のリスト（請求年月の新しい順）</returns>
        Function FindCreationInfo(ByRef con As IDbConnection, ByVal user As User, ByVal serviceYmm As String) As IList

        ''' <summary>
        ''' 複写元（提供年月以前の送信済みの給付管理票のうち最新のもの）を取得する（ない場合はNothing）
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="user">利用者</param>
        ''' <param name="identificationNo">識別番号</param>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <returns>作成情報</returns>
        Function FindCopySource(ByRef con As IDbConnection, ByVal user As User, _
                                ByVal identificationNo As String, ByVal serviceYmm As String) As BenefitCreationInfo

    End Interface

End Namespace
