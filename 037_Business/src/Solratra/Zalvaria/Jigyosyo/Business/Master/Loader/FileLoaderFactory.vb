' Hands out the shared instance of each master file loader, typed as the interface it implements,
' so callers depend on the interface rather than the concrete class. Each method forwards to that
' class's GetInstance, so repeated calls return the same object.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.Loader
    ''' <summary>
    ''' ファイルローダーのファクトリーを定義するクラスです。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FileLoaderFactory

        ''' <summary>
        ''' 居宅サービスマスター読込クラスを取得します
        ''' </summary>
        ''' <returns>居宅サービスマスター読込クラス</returns>
        ''' <remarks></remarks>
        Public Shared Function GetCareServiceMasterFileLoader() As ICareServiceMasterFileLoader
            Return CareServiceMasterFileLoader.GetInstance()
        End Function

        ''' <summary>
        ''' 医療マスター読込クラスを取得します
        ''' </summary>
        ''' <returns>医療マスター読込クラス</returns>
        ''' <remarks></remarks>
        Public Shared Function GetMedicalCareMasterFileLoader() As IMedicalCareMasterFileLoader
            ' Returns the loader whose CheckMasterFile accepts only "TM"-prefixed file names.
            Return MedicalCareMasterFileLoader.GetInstance()
        End Function

        ''' <summary>
        ''' 地域密着型サービスマスター読込クラスを取得します
        ''' </summary>
        ''' <returns>地域密着型サービスマスター読込クラス</returns>
        ''' <remarks></remarks>
        Public Shared Function GetEnterpriseServiceMasterFileLoader() As IServiceMasterFileLoader
            ' Returns the loader whose CheckMasterFile accepts only "SM"-prefixed file names.
            Return EnterpriseServiceMasterFileLoader.GetInstance()
        End Function

        ''' <summary>
        ''' 介護サービスマスター読込クラスを取得します
        ''' </summary>
        ''' <returns>介護サービスマスター読込クラス</returns>
        ''' <remarks></remarks>
        Public Shared Function GetServiceMasterFileLoader() As IServiceMasterFileLoader
            Return ServiceMasterFileLoader.GetInstance()
        End Function
    End Class
End Namespace
