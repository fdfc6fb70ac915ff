''' <summary>
''' 管理マスタのDAOのファクトリ
''' </summary>
''' <remarks></remarks>
Public Class ControlMasterDAOFactory

    ''' <summary>
    ''' バージョン管理マスタDAOの実装クラスを生成します
    ''' </summary>
    ''' <returns>バージョン管理マスタDAO実装クラス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetVersionManageMasterDAO() As IVersionManageMasterDAO
        ' Returns whatever VersionManageMasterDAO.GetInstance gives, typed as the interface so
        ' callers depend only on IVersionManageMasterDAO.
        Return VersionManageMasterDAO.GetInstance()
    End Function

    ''' <summary>
    ''' コード₁名称マスタDAOの実装クラスを生成します
    ''' </summary>
    ''' <returns>コード₁名称マスタDAO実装クラス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetCode1NameMasterDAO() As ICodeNameMasterDAO
        ' Nothing is constructed here. It returns the single instance held in Code1NameMasterDAO's
        ' shared field, so every call yields the same object.
        Return Code1NameMasterDAO.GetInstance()
    End Function

    ''' <summary>
    ''' コード₂名称マスタDAOの実装クラスを生成します
    ''' </summary>
    ''' <returns>コード₂名称マスタDAO実装クラス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetCode2NameMasterDAO() As ICodeNameMasterDAO
        ' Returns the same interface type as GetCode1NameMasterDAO. Calling this method instead of
        ' that one is what switches the queries from T0COD01 to T0COD02, and repeated calls return
        ' the one shared instance.
        Return Code2NameMasterDAO.GetInstance()
    End Function

    ''' <summary>
    ''' サービスコード検索区分マスタDAOの実装クラスを生成します
    ''' </summary>
    ''' <returns>サービスコード検索区分マスタDAO実装クラス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetServiceCodeSearchTypeMasterDAO() As IServiceCodeSearchTypeMasterDAO
        ' Delegates to ServiceCodeSearchTypeMasterDAO.GetInstance and exposes the result only
        ' through its interface.
        Return ServiceCodeSearchTypeMasterDAO.GetInstance()
    End Function

    ''' <summary>
    ''' 給付制限マスタDAOの実装クラスを生成します
    ''' </summary>
    ''' <returns>給付制限マスタDAO実装クラス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDivisionPayLimitMasterDAO() As IDivisionPayLimitMasterDAO
        ' Returns the eagerly built DivisionPayLimitMasterDAO singleton, so repeated calls give
        ' the same object.
        Return DivisionPayLimitMasterDAO.GetInstance()
    End Function

    ''' <summary>
    ''' サービス分別種別支給上限金額マスタDAOの実装クラスを生成します
    ''' </summary>
    ''' <returns>サービス分別種別支給上限金額マスタDAO実装クラス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetExternalServiceKindPayLimitMasterDAO() As IExternalServiceKindPayLimitMasterDAO
        ' Delegates to ExternalServiceKindPayLimitMasterDAO.GetInstance and hands back only the
        ' interface.
        Return ExternalServiceKindPayLimitMasterDAO.GetInstance()
    End Function

    ''' <summary>
    ''' サービス単位数単価マスタDAOの実装クラスを生成します
    ''' </summary>
    ''' <returns>サービス単位数単価マスタDAO実装クラス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetServiceUnitPriceMasterDAO() As IServiceUnitPriceMasterDAO
        ' Delegates to ServiceUnitPriceMasterDAO.GetInstance, typed as IServiceUnitPriceMasterDAO.
        Return ServiceUnitPriceMasterDAO.GetInstance()
    End Function

    ''' <summary>
    ''' 障害支援区分認定番号マスタDAOの実装クラスを生成します
    ''' </summary>
    ''' <returns>障害支援区分認定番号マスタDAO実装クラス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetIdentificationNoMasterDAO() As IIdentificationNoMasterDAO
        ' Delegates to IdentificationNoMasterDAO.GetInstance, typed as its interface.
        Return IdentificationNoMasterDAO.GetInstance()
    End Function

    ''' <summary>
    ''' マスタ使用状況DAOの実装クラスを生成します
    ''' </summary>
    ''' <returns>マスタ使用状況DAO実装クラス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetMasterUseStatusDAO() As IMasterUseStatusDAO
        ' Delegates to MasterUseStatusDAO.GetInstance, typed as IMasterUseStatusDAO.
        Return MasterUseStatusDAO.GetInstance()
    End Function

End Class
