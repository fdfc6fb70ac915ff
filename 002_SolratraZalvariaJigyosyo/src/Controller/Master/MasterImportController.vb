' Forwards master-import requests to the business-layer master objects, fetching each one through
' its GetInstance call on every request, so the controller keeps no state of its own and returns
' each business result unchanged. ServiceMaster and MedicalCareMaster take whole-file loads.
' EnterpriseServiceMaster takes loads keyed by a hokenNo string, removal per hokenNo and a
' separate load-result query. Database optimization is handed to MaintenanceManager. Exceptions
' from the business layer pass through, since nothing here catches them.
Namespace Controller.Master

    ''' <summary>
    ''' マスタインポートコントローラー(1枚)
    ''' </summary>
    ''' <remarks>
    ''' 2013.07.19 hokenno対応
    ''' </remarks>
    Public Class MasterImportController

        ''' <summary>
        ''' サービスマスターのインポート
        ''' </summary>
        ''' <returns>更新行数</returns>
        Public Function ImportServiceMaster(ByVal path As String) As Integer
            ' The path is not checked here, so an empty or missing path is left for
            ' LoadCareServiceMaster to deal with, and its count comes back unchanged.
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.ServiceMaster.GetInstance.LoadCareServiceMaster(path)
        End Function

        ''' <summary>
        ''' 医療区分マスターのインポート
        ''' </summary>
        ''' <returns>更新行数</returns>
        Public Function ImportMedicalCareMaster(ByVal path As String) As Integer
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.MedicalCareMaster.GetInstance.LoadMedicalCareMaster(path)
        End Function

        ''' <summary>
        ''' MDBの最適化
        ''' </summary>
        ''' <remarks>
        ''' マスタの更新後に行う
        ''' </remarks>
        Public Sub OptimizeMDB()
            Dim manager As Business.Maintenance.MaintenanceManager

            ' The manager is fetched on each call rather than held in a field, matching the other
            ' methods of this controller.
            manager = Business.Maintenance.MaintenanceManager.GetInstance()
            manager.OptimizeMDB()
        End Sub

        ''' <summary>
        ''' すでにデータがインポートされているかを判定
        ''' </summary>
        ''' <returns>インポートされていればtrue</returns>
        Public Function IsImported() As Boolean
            ' This reports only the ServiceMaster load state; the enterprise master's state is
            ' read through EnterpriseIsImported instead.
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.ServiceMaster.GetInstance.IsLoaded
        End Function

        ''' <summary>
        ''' 取り込みしたマスターを削除する
        ''' </summary>
        Public Sub RemoveMaster()
            ' Only ServiceMaster data is removed here; enterprise data is removed per hokenNo
            ' through RemoveHokenNoEnterpriseService.
            Solratra.Zalvaria.Jigyosyo.Business.Master.ServiceMaster.GetInstance.RemoveMaster()
        End Sub

#Region "事業所"

        ''' <summary>
        ''' サービスマスターのインポート
        ''' </summary>
        ''' <returns>更新行数</returns>
        Public Function ImportEnterpriseServiceMaster(ByVal path As String) As Integer
            ' This runs the same load as ImportUnitsServiceMaster, but passes the fixed string
            ' "000000" where that method passes a caller-supplied hokenNo.
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.EnterpriseServiceMaster.GetInstance.LoadEnterpriseServiceMaster(path, "000000")
        End Function

        ''' <summary>
        ''' 制度に紐付くサービスマスターを削除する
        ''' </summary>
        ''' <param name="hokenNo"></param>
        ''' <remarks></remarks>
        Public Sub RemoveHokenNoEnterpriseService(ByVal hokenNo As String)
            Solratra.Zalvaria.Jigyosyo.Business.Master.EnterpriseServiceMaster.GetInstance.RemoveHokenNoEnterpriseService(hokenNo)
        End Sub

        ''' <summary>
        ''' すでにデータがインポートされているかを判定
        ''' </summary>
        ''' <returns>インポートされていればtrue</returns>
        Public Function IsImportedForTry() As Boolean
            ' Although it sits with the enterprise methods, this reads its state from
            ' ServiceMaster, not from EnterpriseServiceMaster.
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.ServiceMaster.GetInstance.IsLoadedForTry()
        End Function

        ''' <summary>
        ''' インポートファイル内の保険者番号を返す
        ''' </summary>
        ''' <param name="path">インポートファイルパス</param>
        ''' <returns>重複のない保険者番号リスト</returns>
        Public Function GetImportHokenNo(ByVal path As String) As IList
            ' The result is an untyped IList, so callers cast each element themselves.
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.EnterpriseServiceMaster.GetInstance.GetImportHokenNo(path)
        End Function

        ''' <summary>
        ''' サービスマスターのインポート
        ''' </summary>
        ''' <returns>更新行数</returns>
        Public Function ImportUnitsServiceMaster(ByVal path As String, ByVal hokenNo As String) As Integer
            ' After this load, the enterprise load result can be read through
            ' GetUnitsServiceMasterLoadResult.
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.EnterpriseServiceMaster.GetInstance.LoadEnterpriseServiceMaster(path, hokenNo)
        End Function

        Public Function GetUnitsServiceMasterLoadResult() As Solratra.Zalvaria.Jigyosyo.Business.Master.TO.ServiceLoadResult
            ' This returns the same EnterpriseServiceMaster result that
            ' GetEnterpriseServiceMasterLoadResult in MasterImportDataController returns.
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.EnterpriseServiceMaster.GetInstance.GetServiceLoadResult
        End Function

        Public Function EnterpriseIsImported() As Boolean
            ' This is the EnterpriseServiceMaster counterpart of IsImported.
            Return Solratra.Zalvaria.Jigyosyo.Business.Master.EnterpriseServiceMaster.GetInstance.IsLoaded
        End Function

        Public Sub ChangeShikyuFlag()
            ' The call takes no arguments, so EnterpriseServiceMaster alone decides which records
            ' are affected.
            Solratra.Zalvaria.Jigyosyo.Business.Master.EnterpriseServiceMaster.GetInstance.ChangeShikyuFlag()
        End Sub

#End Region


    End Class

End Namespace
