Namespace DAO

    ''' <summary>
    ''' 市町村助成費（負担額対象者 T3JSH01）のDAOインターフェース
    ''' </summary>
    Public Interface IMunicipalityPromotionDAO

        ''' <summary>事業所・サービス種類の請求月の範囲の負担額対象者を取得する</summary>
        Function FindUserPromotions(ByRef con As IDbConnection, ByVal officeNo As String, ByVal serviceKindCode As String, _
                                    ByVal startClaimMonth As String, ByVal endClaimMonth As String) As IList

        ''' <summary>事業所の請求月・様式の負担額対象者（全サービス種類）を取得する</summary>
        Function FindStyleUserPromotions(ByRef con As IDbConnection, ByVal officeNo As String, ByVal claimMonth As String, _
                                         ByVal styleNo As String) As IList

        ''' <summary>請求月に請求した請求情報の社会福祉法人軽減から負担額対象者を組み立てる</summary>
        Function FindReductionInvoiceUsers(ByRef con As IDbConnection, ByVal officeNo As String, ByVal serviceKindCode As String, _
                                           ByVal claimMonth As String) As IList

        ''' <summary>負担額対象者を登録する</summary>
        Sub InsertUserPromotion(ByRef tx As IDbTransaction, ByVal officeNo As String, ByVal user As [TO].UserPromotion)

        ''' <summary>事業所・サービス種類の請求月の負担額対象者を削除する</summary>
        Sub DeleteUserPromotions(ByRef tx As IDbTransaction, ByVal officeNo As String, ByVal serviceKindCode As String, _
                                 ByVal claimMonth As String)

    End Interface

End Namespace
