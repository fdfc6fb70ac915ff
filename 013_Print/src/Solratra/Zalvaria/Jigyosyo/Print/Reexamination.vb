' Gives screens one entry point for re-examination payment requests by forwarding each call to the
' ReexaminationManager or CodeNameMaster singletons. The class keeps no state. Each method fetches
' the singleton and either returns its result or performs its update, with no checks or conversion
' here.
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' -----------------------------------------------------------------
    ''' <summary>
    ''' 再審査支払依頼コントローラークラス
    ''' </summary>
    ''' -----------------------------------------------------------------
    Public Class Reexamination

        ''' -----------------------------------------------------------------
        ''' <summary>
        ''' 単位数通知書（訂正）ヘッダーリストを設定年月で取得する
        ''' </summary>
        ''' <param name="examinationYM">年月</param>
        ''' <returns>単位数通知書（訂正）ヘッダーリスト</returns>
        ''' <remarks>単位数通知書（訂正）ヘッダーリストを設定年月毎に返します</remarks>
        ''' -----------------------------------------------------------------
        Public Function GetUnitageNotifications(ByVal examinationYM As String) As IList
            ' The headers come from the manager's GetUnitageNotificationHeaders. The manager
            ' method named GetUnitageNotifications is the one used by
            ' GetUnitageNotificationDetails below.
            Dim uMgr As ReexaminationManager = ReexaminationManager.GetInstance
            Return uMgr.GetUnitageNotificationHeaders(examinationYM)
        End Function

        ''' -----------------------------------------------------------------
        ''' <summary>
        ''' 単位数通知書（訂正）リストをCSVファイル名で取得する
        ''' </summary>
        ''' <param name="targetYM">対象年月</param>
        ''' <param name="fileName">CSVファイル名</param>
        ''' <returns>単位数通知書（訂正）リスト</returns>
        ''' <remarks>単位数通知書（訂正）リストをCSVファイル名毎に返します</remarks>
        ''' -----------------------------------------------------------------
        Public Function GetUnitageNotificationDetails(ByVal targetYM As String, _
                                                      ByVal fileName As String) As IList
            Dim uMgr As ReexaminationManager = ReexaminationManager.GetInstance
            ' Details are selected by target month and CSV file name, while headers are selected
            ' by examination month alone.
            Return uMgr.GetUnitageNotifications(targetYM, fileName)
        End Function

        ''' -----------------------------------------------------------------
        ''' <summary>
        ''' 再審査支払依頼書を取得する
        ''' </summary>
        ''' <returns>再審査支払依頼書</returns>
        ''' <remarks>再審査支払依頼書を返します</remarks>
        ''' -----------------------------------------------------------------
        Public Function GetReexaminations() As IList
            Dim uMgr As ReexaminationManager = ReexaminationManager.GetInstance
            ' The manager's list is returned as is, with no month filter.
            Return uMgr.GetReexaminations
        End Function

        ''' -----------------------------------------------------------------
        ''' <summary>
        ''' 審査月リストを取得する
        ''' </summary>
        ''' <returns>審査月リスト</returns>
        ''' <remarks>審査月リストを返します</remarks>
        ''' -----------------------------------------------------------------
        Public Function GetExaminationYMs() As IList
            Dim uMgr As ReexaminationManager = ReexaminationManager.GetInstance
            Return uMgr.GetExaminationYMs
        End Function

        ''' -----------------------------------------------------------------
        ''' <summary>
        ''' 依頼対象項目一覧を取得する　
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード　</param>
        ''' <param name="serviceYM">サービス年月</param>
        ''' <returns>依頼対象項目一覧</returns>
        ''' <remarks>依頼対象項目一覧を返します</remarks>
        ''' -----------------------------------------------------------------
        Public Function GetRequestTargetItems(ByVal serviceKindCode As String, ByVal serviceYM As String) As IList
            ' Request target items depend on both service kind and service month, and they come
            ' from the code-name master rather than from the re-examination manager.
            Return CodeNameMaster.GetInstance.GetMotionTargets(serviceKindCode, serviceYM)
        End Function

        ''' -----------------------------------------------------------------
        ''' <summary>
        ''' 依頼理由項目一覧を取得する
        ''' </summary>
        ''' <returns>依頼理由項目一覧</returns>
        ''' <remarks>依頼理由項目一覧を返します</remarks>
        ''' -----------------------------------------------------------------
        Public Function GetRequestReasons() As IList
            ' Reasons take no arguments, so the same list serves every service kind and month.
            Return CodeNameMaster.GetInstance.GetMotionResons
        End Function

        ''' -----------------------------------------------------------------
        ''' <summary>
        ''' 再審査支払依頼書の編集を登録する
        ''' </summary>
        ''' <param name="reexamination">再審査支払依頼書のTO</param>
        ''' <remarks>再審査支払依頼書の編集を登録します</remarks>
        ''' -----------------------------------------------------------------
        Public Sub RegistReexamination(ByVal reexamination As Business.Reexamination.TO.ReexaminationRequest)
            Dim rMgr As ReexaminationManager = ReexaminationManager.GetInstance
            ' The request object is passed on unchanged, with no checks here.
            rMgr.RegistReexamination(reexamination)
        End Sub

        ''' -----------------------------------------------------------------
        ''' <summary>
        ''' 再審査支払依頼書の編集を削除する
        ''' </summary>
        ''' <param name="reexamination">再審査支払依頼書のTO</param>
        ''' <remarks>再審査支払依頼書の編集を削除します</remarks>
        ''' -----------------------------------------------------------------
        Public Sub RemoveReexamination(ByVal reexamination As Business.Reexamination.TO.ReexaminationRequest)
            Dim rMgr As ReexaminationManager = ReexaminationManager.GetInstance
            ' Removal takes the same request object as registration, so callers pass the edited
            ' request itself rather than a key.
            rMgr.RemoveReexamination(reexamination)
        End Sub

    End Class

End Namespace
