' Hands out master-data access objects through shared functions, so callers see only interface
' types and never name the concrete classes. Each function forwards to the matching concrete
' class's GetInstance and returns that result unchanged, so whether it is shared or new is decided
' by GetInstance, not here.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    ''' <summary>
    ''' Holds no state and is never instantiated for use, since every member is Shared, so the
    ''' functions can be called in any order.
    ''' </summary>
    Public Class MasterDAOFactory

        ''' <summary>
        ''' ケアサービスマスタにアクセスするためのDAOを生成する
        ''' </summary>
        ''' <returns>ケアサービスマスタにアクセスするためのDAOを生成する</returns>
        Public Shared Function GetCareServiceMasterDAO() As ICareServiceMasterDAO
            ' Changing the concrete class here changes what every caller receives, provided the
            ' replacement still implements the same interface.
            Return CareServiceMasterDAO.GetInstance()
        End Function

        ''' <summary>
        ''' 医療費控除機関マスタにアクセスするためのDAOを生成する
        ''' </summary>
        ''' <returns>医療費控除機関マスタにアクセスするためのDAOを生成する</returns>
        Public Shared Function GetMedicalCareMasterDAO() As IMedicalCareMasterDAO
            Return MedicalCareMasterDAO.GetInstance()
        End Function

        ''' <summary>
        ''' 自治体助成マスタにアクセスするためのDAOを生成する
        ''' </summary>
        ''' <returns>自治体助成マスタにアクセスするためのDAOを生成する</returns>
        Public Shared Function GetMunicipalityBenefitMasterDAO() As IMunicipalityBenefitMasterDAO
            Return MunicipalityBenefitMasterDAO.GetInstance()
        End Function

        ''' <summary>
        ''' 公費マスタにアクセスするためのDAOを生成する
        ''' </summary>
        ''' <returns>Instance</returns>
        ''' <remarks>公費マスタにアクセスするためのDAOを生成する</remarks>
        Public Shared Function GetPublicExpenseMasterDAO() As IPublicExpenseMasterDAO
            Return PublicExpenseMasterDAO.GetInstance()
        End Function

        ''' <summary>
        ''' サービス項目メンテにアクセスするためのDAOを生成する
        ''' </summary>
        ''' <returns>サービス項目メンテにアクセスするためのDAOを生成する</returns>
        Public Shared Function GetServiceKindControlMasterDAO() As IServiceKindMasterDAO
            ' The function name says ServiceKindControl, but the returned object comes from
            ' ServiceKindMasterDAO.
            Return ServiceKindMasterDAO.GetInstance()
        End Function

        ''' <summary>
        ''' 介護パートナーにアクセスするためのDAOを生成する
        ''' </summary>
        ''' <returns>介護パートナーにアクセスするためのDAOを生成する</returns>
        Public Shared Function GetEnterpriseServiceDAO() As IEnterpriseServiceMasterDAO
            Return EnterpriseServiceDAO.GetInstance()
        End Function

        ''' <summary>
        ''' 請求単価マスタにアクセスするためのDAOを生成する
        ''' </summary>
        ''' <returns>請求単価マスタにアクセスするためのDAOを生成する</returns>
        Public Shared Function GetAreaPriceMaster() As IAreaPriceMasterDAO
            ' This name lacks the DAO suffix the others carry, though it returns a DAO interface
            ' just like them.
            Return AreaPriceMasterDAO.GetInstance()
        End Function

    End Class
End Namespace
