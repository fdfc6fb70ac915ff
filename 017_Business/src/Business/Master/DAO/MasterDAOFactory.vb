' Gives business code one place to obtain each master-table DAO. Each shared method returns the
' DAO through its interface, so callers depend only on the contract. The object itself comes from
' that DAO class's GetInstance.
Namespace Business.Master.DAO

    ''' <summary>
    ''' Holds no state and has only shared members; it is used without creating an instance.
    ''' </summary>
    Public Class MasterDAOFactory

        ''' <summary>
        ''' 介護サービスマスタ関連DAO取得
        ''' </summary>
        Public Shared Function GetCareServiceMasterDAO() As Business.Master.DAO.ICareServiceMasterDAO
            ' The return type is the interface, so a caller can use only the members that
            ' ICareServiceMasterDAO declares.
            Return CareServiceMasterDAO.GetInstance()
        End Function

        ''' <summary>
        ''' 医療マスタ関連DAO取得
        ''' </summary>
        Public Shared Function GetMedicalCareMasterDAO() As Business.Master.DAO.IMedicalCareMasterDAO
            Return MedicalCareMasterDAO.GetInstance()
        End Function

        ''' <summary>
        ''' 市区町村独自給付サービスマスタ関連DAO取得
        ''' </summary>
        Public Shared Function GetMunicipalityBenefitMasterDAO() As Business.Master.DAO.IMunicipalityBenefitMasterDAO
            Return MunicipalityBenefitMasterDAO.GetInstance()
        End Function

        ''' <summary>
        ''' 公費サービスマスタ関連DAO取得
        ''' </summary>
        ''' <returns>IPublicExpenseMasterDAO</returns>
        Public Shared Function GetPublicExpenseMasterDAO() As Business.Master.DAO.IPublicExpenseMasterDAO
            Return PublicExpenseMasterDAO.GetInstance()
        End Function

        ''' <summary>
        ''' サービス種類制御マスタ関連DAO取得
        ''' </summary>
        Public Shared Function GetServiceKindControlMasterDAO() As Business.Master.DAO.IServiceKindMasterDAO
            ' The namespace is written out in full here, while the other methods use the short
            ' name. Both resolve to the same class inside this namespace.
            Return Business.Master.DAO.ServiceKindMasterDAO.GetInstance()
        End Function

        ''' <summary>
        ''' 事業所サービスマスタ関連DAO取得
        ''' </summary>
        Public Shared Function GetEnterpriseServiceDAO() As IEnterpriseServiceMasterDAO
            ' This is how callers reach EnterpriseServiceDAO, whose private assemble methods turn
            ' query rows into EnterpriseService objects.
            Return EnterpriseServiceDAO.GetInstance()
        End Function

        ''' <summary>
        ''' 地域別単価マスタ関連DAO取得
        ''' </summary>
        Public Shared Function GetAreaPriceMaster() As IAreaPriceMasterDAO
            ' Unlike its neighbours, this method's name has no DAO suffix, but it still returns
            ' the area price DAO interface.
            Return AreaPriceMasterDAO.GetInstance()
        End Function

    End Class

End Namespace
