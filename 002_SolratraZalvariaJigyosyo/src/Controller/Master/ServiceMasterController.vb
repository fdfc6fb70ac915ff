Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Controller.Master

    ''' <summary>
    ''' 単位数マスタ(サービスマスタ)コントローラー
    ''' </summary>
    ''' <remarks>
    ''' マスタメニュー(取込状態・試用版マスタの有効/無効)、サポート情報、
    ''' 単位数マスタ登録画面から呼ばれる。
    ''' </remarks>
    Public Class ServiceMasterController

#Region "取込状態"

        ''' <summary>
        ''' 単位数マスタが取り込まれているかを判定
        ''' </summary>
        ''' <param name="importFlag">Trueの場合は標準マスタのみ、Falseの場合は試用版の取込みも含める</param>
        ''' <returns>取り込まれていればTrue</returns>
        Public Function IsImported(Optional ByVal importFlag As Boolean = False) As Boolean
            ' True checks only the standard master, while False, the default, also accepts a trial
            ' master. OrElse skips IsLoadedForTry when the standard master is already loaded. For
            ' example, with no standard master and a trial master loaded, True gives False and the
            ' default gives True.
            If importFlag Then
                Return ServiceMaster.GetInstance.IsLoaded
            Else
                Return ServiceMaster.GetInstance.IsLoaded OrElse ServiceMaster.GetInstance.IsLoadedForTry()
            End If
        End Function

        ''' <summary>
        ''' 試用版を取り込んでいるか(管理期限内)を判定
        ''' </summary>
        ''' <returns>試用版を取り込んでいればTrue</returns>
        Public Function IsImportedForTry() As Boolean
            ' This is the same IsLoadedForTry check that IsImported uses for its trial case,
            ' unlike IsImportedForTry2, which calls IsLoadedForTry2.
            Return ServiceMaster.GetInstance.IsLoadedForTry()
        End Function

        ''' <summary>
        ''' 試用版を取り込んでいるか(管理期限に関わらず)を判定
        ''' </summary>
        ''' <returns>試用版を取り込んでいればTrue</returns>
        Public Function IsImportedForTry2() As Boolean
            Return ServiceMaster.GetInstance.IsLoadedForTry2()
        End Function

#End Region

#Region "正規マスタ・控えマスタの移動"

        ''' <summary>
        ''' 試用版マスタを有効にする(正規マスタを控えマスタへ移し、試用版マスタを取り込む)
        ''' </summary>
        Public Sub MoveSeikiMasterIntoHikae()
            ' MoveHikaeMasterIntoSeiki is its reverse. No import state is checked here before the
            ' move, so any guard must come from the caller or from ServiceMaster.
            ServiceMaster.GetInstance.MoveSeikiMasterIntoHikae()
        End Sub

        ''' <summary>
        ''' 試用版マスタを無効にする(控えマスタを正規マスタへ戻す)
        ''' </summary>
        Public Sub MoveHikaeMasterIntoSeiki()
            ServiceMaster.GetInstance.MoveHikaeMasterIntoSeiki()
        End Sub

        ''' <summary>
        ''' 試用版の管理期限以降の標準マスタを取り込んでいるかを判定
        ''' </summary>
        ''' <returns>取り込んでいればTrue</returns>
        Public Function IsSeikiMasterTorigomi() As Boolean
            Return ServiceMaster.GetInstance.IsSeikiMasterTorigomi()
        End Function

#End Region

#Region "更新結果の取得"

        ''' <summary>
        ''' マスタ反映結果を返す(0:反映未処理 1:反映正常終了 2:反映異常終了)
        ''' </summary>
        Public Function GetUpdateResult() As Integer
            ' The integer is returned as ServiceMaster holds it, and values outside 0 to 2 are not
            ' filtered here.
            Return ServiceMaster.GetInstance.GetUpdateResult()
        End Function

        ''' <summary>
        ''' マスタ反映結果を設定する
        ''' </summary>
        Public Sub SetUpdateResult(ByVal updateResult As Integer)
            ' updateResult is stored without a range check, and GetUpdateResult reads back
            ' whatever was set.
            ServiceMaster.GetInstance.SetUpdateResult(updateResult)
        End Sub

#End Region

#Region "単位数マスタ登録"

        ''' <summary>
        ''' 手入力のサービス一覧を返す
        ''' </summary>
        ''' <param name="serviceType">サービス区分</param>
        ''' <returns>サービスの一覧(標準マスタ取込済みで手入力できない区分の場合はNothing)</returns>
        Public Function GetCareServices(ByVal serviceType As ServiceType) As IList
            ' Because the result can be Nothing, callers must test it before iterating or binding.
            Return ServiceMaster.GetInstance.GetCareServiceMaster(serviceType)
        End Function

        ''' <summary>
        ''' Register, modify and remove pass the whole CareService to ServiceMaster, and nothing is
        ''' caught here, so failures reach the caller.
        ''' </summary>
        Public Sub RegistCareService(ByVal careService As CareService)
            ServiceMaster.GetInstance.RegistCareService(careService)
        End Sub

        Public Sub ModifyCareService(ByVal careService As CareService)
            ServiceMaster.GetInstance.ModifyCareService(careService)
        End Sub

        Public Sub RemoveCareService(ByVal careService As CareService)
            ServiceMaster.GetInstance.RemoveCareService(careService)
        End Sub

        ''' <summary>
        ''' 条件(総合事業サービス分類)に一致する総合事業サービスの一覧を返す
        ''' </summary>
        Public Function GetEnterpriseServices(ByVal enterpriseCondition As EnterpriseService) As IList
            ' An EnterpriseService instance serves as the search condition here, which is the same
            ' type the register, modify and remove methods below take as a record.
            Return ServiceMaster.GetInstance.GetEnterpriseServiceMaster(enterpriseCondition)
        End Function

        ''' <summary>
        ''' Enterprise service updates follow the same pass-through pattern as care services, with
        ''' no validation and no exception handling in the controller.
        ''' </summary>
        Public Sub RegistEnterpriseService(ByVal enterpriseService As EnterpriseService)
            ServiceMaster.GetInstance.RegistEnterpriseService(enterpriseService)
        End Sub

        Public Sub ModifyEnterpriseService(ByVal enterpriseService As EnterpriseService)
            ServiceMaster.GetInstance.ModifyEnterpriseService(enterpriseService)
        End Sub

        Public Sub RemoveEnterpriseService(ByVal enterpriseService As EnterpriseService)
            ServiceMaster.GetInstance.RemoveEnterpriseService(enterpriseService)
        End Sub

#End Region

    End Class

End Namespace
