' Static entry points that return the master file loaders behind their interfaces, so callers
' depend only on ICareServiceMasterFileLoader, IMedicalCareMasterFileLoader or
' IServiceMasterFileLoader. Each method forwards to the matching class's GetInstance, and nothing
' is created here.
Namespace Business.Master.Loader
''' -----------------------------------------------------------------------------
''' Project	 : 各種インスタンス生成インターフェース定義
''' Class	 : Business.Master.Loader.FileLoaderFactory
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 各種インスタンス生成インターフェース定義
''' </summary>
''' <remarks>
''' 各種インスタンス生成インターフェース定義類のstaticメソッド定義を行う。
''' </remarks>
''' -----------------------------------------------------------------------------
Public Class FileLoaderFactory

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' ICareServiceMasterFileLoaderインスタンスを返す。
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetCareServiceMasterFileLoader() As ICareServiceMasterFileLoader
        Return CareServiceMasterFileLoader.GetInstance()
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' IMedicalCareMasterFileLoaderインスタンスを返す。
    ''' </summary>
    ''' <returns>IMedicalCareMasterFileLoader</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetMedicalCareMasterFileLoader() As IMedicalCareMasterFileLoader
        ' MedicalCareMasterFileLoader.GetInstance returns its one shared instance, so every call
        ' yields the same loader object.
        Return MedicalCareMasterFileLoader.GetInstance()
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 企業サービスマスタ用のIServiceMasterFileLoaderインスタンスを返す。
    ''' </summary>
    ''' <returns>IServiceMasterFileLoader</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetEnterpriseServiceMasterFileLoader() As IServiceMasterFileLoader
        ' Returns the enterprise loader's single shared instance. It implements the same interface
        ' as the object returned by GetServiceMasterFileLoader, so the method the caller picks
        ' decides which file format is parsed.
        Return EnterpriseServiceMasterFileLoader.GetInstance()
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' IServiceMasterFileLoaderインスタンスを返す。
    ''' </summary>
    ''' <returns>IServiceMasterFileLoader</returns>
    ''' -----------------------------------------------------------------------------
    Public Shared Overloads Function GetServiceMasterFileLoader() As IServiceMasterFileLoader
        Return ServiceMasterFileLoader.GetInstance()
    End Function

End Class
End Namespace
