Namespace DAO

    ''' <summary>
    ''' 市町村助成費のDAOのインスタンスを生成する
    ''' </summary>
    Public Class PromotionDAOFactory

        ''' <summary>
        ''' 市町村助成費のDAOを取得する
        ''' </summary>
        Public Shared Function GetMunicipalityPromotionDAO() As IMunicipalityPromotionDAO
            ' Every query and every save transaction in MunicipalityPromotion gets its DAO through
            ' this method and does not keep it afterwards.
            Return MunicipalityPromotionDAO.GetInstance()
        End Function

    End Class

End Namespace
