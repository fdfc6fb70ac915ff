' Gives the menu screens a single entry point to the business layer. Each method obtains a
' manager, ledger or master through its GetInstance, forwards the call and returns the result
' unchanged. Most calls go to MaintenanceManager: conversion, optimization, backup, update checks
' and results, free-period checks, provided dates and usage limits. Office login, user count,
' service master and care-plan state come from their own objects. The class holds no fields, so it
' enforces no order between calls; for example, UpdateMDB runs whether or not CanUpdateMDB was
' asked first.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Converter
Imports Solratra.Zalvaria.Jigyosyo.Business.Maintenance
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.CarePlan
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace Solratra.Zalvaria.Jigyosyo.Controller.Menu
Public Class MenuController

    ''' <summary>
    ''' Mdbコンバートを実行
    ''' </summary>
    ''' <returns>コンバート結果</returns>
    ''' <remarks></remarks>
    Public Function ConvertMDB() As ConvertResult
        ' The ConvertResult from the manager is handed back as is, so the caller must read success
        ' or failure from it.
        Dim convertManager As ConvertManager = ConvertManager.GetInstance

        Return convertManager.ConvertMDB()

    End Function

    ''' <summary>
    ''' Mdb最適化処理を実行
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OptimizeMDB()
        'メンテナンスマネージャを生成
        Dim maintenanceManager As MaintenanceManager
        ' The manager is fetched on each call rather than kept in a field, which is why this
        ' controller carries no state between calls.
        maintenanceManager = MaintenanceManager.GetInstance()

        'Mdbを最適化
        maintenanceManager.OptimizeMDB()
    End Sub

    ''' <summary>
    ''' Mdbを自動バックアップする
    ''' </summary>
    ''' <remarks>AutoBackupFormから呼ばれ、バックアップフォルダにバックアップする（リストア画面が一覧する）</remarks>
    Public Sub AutoBackup()
        'メンテナンスマネージャを生成
        Dim maintenanceManager As MaintenanceManager
        ' The backup folder is read from ApplicationInfo at call time rather than cached here, so
        ' the current setting is used for each backup.
        maintenanceManager = MaintenanceManager.GetInstance()

        'Mdbをバックアップ
        maintenanceManager.BackupMDB(ApplicationInfo.GetInstance().GetBackupDirectory())
    End Sub

    ''' <summary>
    ''' Mdbがアップデート可能かを返す
    ''' </summary>
    ''' <returns>Mdbがアップデートの必要があればTrue</returns>
    ''' <remarks></remarks>
    Public Function CanUpdateMDB() As Boolean
        'メンテナンスマネージャを生成
        Dim maintenanceManager As MaintenanceManager
        maintenanceManager = MaintenanceManager.GetInstance()

        ' True means an update is needed. Asking does not change anything here, and UpdateMDB does
        ' not consult this check itself.
        Return maintenanceManager.CanUpdateMDB()

    End Function

    ''' <summary>
    ''' Mdbをアップデート
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateMDB()
        'メンテナンスマネージャを生成
        Dim maintenanceManager As MaintenanceManager
        ' This Sub reports nothing back. GetMDBUpdateResult is the method in this class that
        ' returns an update result object.
        maintenanceManager = MaintenanceManager.GetInstance()

        'Mdbをアップデート
        maintenanceManager.UpdateMDB()

    End Sub

    ''' <summary>
    ''' Mdbアップデート結果を返す
    ''' </summary>
    ''' <returns>Mdbアップデート結果オブジェクト</returns>
    ''' <remarks></remarks>
    Public Function GetMDBUpdateResult() As Business.Maintenance.TO.MDBUpdateResult
        'メンテナンスマネージャを生成
        Dim maintenanceManager As MaintenanceManager
        maintenanceManager = MaintenanceManager.GetInstance()

        'Mdbアップデート結果を返す
        Return maintenanceManager.GetMDBUpdateResult()
    End Function

    ''' <summary>
    ''' ログイン可能な事業所一覧を返す
    ''' </summary>
    ''' <returns>事業所一覧</returns>
    ''' <remarks></remarks>
    Public Function GetCanLoginOffices() As IList

        ' The list is an untyped IList, so callers must cast the items to the type OfficeLedger
        ' puts in it.
        Return OfficeLedger.GetInstance().GetOwnOffices()
    End Function

    ''' <summary>
    ''' ログイン中事業所を返す
    ''' </summary>
    ''' <returns>事業所TO</returns>
    ''' <remarks></remarks>
    Public Function GetCurrentLoginOffice() As Business.Ledger.MOffice.TO.Office
        ' Both this method and SetLoginOffice go through OfficeLedger.GetInstance(). Whatever
        ' login office is kept is held by that ledger, not by this controller.
        Return OfficeLedger.GetInstance().GetLoginOffice()
    End Function

    ''' <summary>
    ''' ログイン事業所を設定
    ''' </summary>
    ''' <param name="officeNo">事業所番号</param>
    ''' <remarks></remarks>
    Public Sub SetLoginOffice(ByVal officeNo As String)
        ' officeNo is passed on without any check here. An empty or unknown number is left for
        ' OfficeLedger to handle.
        OfficeLedger.GetInstance().SetLoginOffice(officeNo)
    End Sub

    ''' <summary>
    ''' ユーザーの登録件数を取得する
    ''' </summary>
    ''' <returns>ユーザー登録件数</returns>
    ''' <remarks></remarks>
    Public Function GetUserCount() As Integer
        ' The raw count is returned; deciding what zero means is left to the caller.
        Return UserLedger.GetInstance().GetUserCount()
    End Function

    ''' <summary>
    ''' サービスマスタの登録状況を返す
    ''' </summary>
    ''' <returns>登録済みの場合True</returns>
    ''' <remarks></remarks>
    Public Function IsRegisteredServiceMaster() As Boolean
        Return ServiceMaster.GetInstance().IsRegisteredServiceMaster()
    End Function

    ''' <summary>
    ''' ケアプランの読み込み状況を返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLoadedCarePlan() As Boolean
        ' A care plan counts as loaded when at least one target month exists. Two months gives
        ' Count 2 and True; an empty collection gives 0 and False.
        Return CarePlanManager.GetInstance().GetTargetMonths().Count > 0
    End Function

    ''' <summary>
    ''' 無料期間チェックを行う
    ''' </summary>
    ''' <returns>チェック結果</returns>
    ''' <remarks></remarks>
    Public Function DoTimeLimitCheck() As Integer

        Dim maintenanceManager As MaintenanceManager
        maintenanceManager = MaintenanceManager.GetInstance()

        ' The Integer code is passed through untouched, and its meaning is set by
        ' MaintenanceManager, not here.
        Return maintenanceManager.DoTimeLimitCheck()

    End Function

    ''' <summary>
    ''' 無料期間チェックを行う(2)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DoTimeLimitCheck2()

        Dim maintenanceManager As MaintenanceManager
        maintenanceManager = MaintenanceManager.GetInstance()
        ' Unlike DoTimeLimitCheck, this variant returns nothing, so any outcome of the check stays
        ' inside the manager.
        maintenanceManager.DoTimeLimitCheck2()

    End Sub

    ''' <summary>
    ''' システム提供日を返す
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetTsdYmd() As String

        Dim maintenanceManager As MaintenanceManager
        maintenanceManager = MaintenanceManager.GetInstance()

        ' The date comes back as the String the manager supplies, with no parsing or formatting
        ' applied here.
        Return maintenanceManager.GetTsdYmd()

    End Function
    ''' <summary>
    ''' ユーザー管理システム提供日を返す
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetManageTsdYmd() As String

        Dim maintenanceManager As MaintenanceManager
        maintenanceManager = MaintenanceManager.GetInstance()

        ' This is the same pass-through as GetTsdYmd, for the user-management date.
        Return maintenanceManager.GetManageTsdYmd()

    End Function

    ''' <summary>
    ''' Mdbのファイル存在チェックを行う
    ''' </summary>
    Public Function IsMdbFileExist() As Boolean

        Dim maintenanceManager As MaintenanceManager
        maintenanceManager = MaintenanceManager.GetInstance()

        ' Lets the menu test for the database file first. None of the other Mdb methods in this
        ' class check for it themselves.
        Return maintenanceManager.IsMdbFileExist()

    End Function

    ''' <summary>
    '''  事業所台帳利用制限を返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLimitOfficeLedgerUse() As String

        'メンテナンスマネージャを生成
        Dim maintenanceManager As MaintenanceManager
        maintenanceManager = MaintenanceManager.GetInstance()

        ' Usage limits travel as Strings in both directions. This read and the Update methods
        ' below pass them through without validation.
        Return maintenanceManager.GetLimitOfficeLedgerUse

    End Function

    ''' <summary>
    '''  マスタ利用制限を返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLimitMasterUse() As String

        'メンテナンスマネージャを生成
        Dim maintenanceManager As MaintenanceManager
        maintenanceManager = MaintenanceManager.GetInstance()

        Return maintenanceManager.GetLimitMasterUse

    End Function

    ''' <summary>
    '''  事業所台帳利用制限を更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdatetOfficeLedgerUse(ByVal limit As String)

        'メンテナンスマネージャを生成
        Dim maintenanceManager As MaintenanceManager
        maintenanceManager = MaintenanceManager.GetInstance()

        ' Only the office ledger limit is set here; UpdateOfficeLedgerUseAndMasterUse applies one
        ' value to both limits.
        maintenanceManager.UpdateOfficeLedgerUse(limit)

    End Sub

    ''' <summary>
    '''  マスタ利用制限を更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateMasterUse(ByVal limit As String)

        'メンテナンスマネージャを生成
        Dim maintenanceManager As MaintenanceManager
        maintenanceManager = MaintenanceManager.GetInstance()

        ' Only the master limit changes here; the office ledger limit is left as it is.
        maintenanceManager.UpdateMasterUse(limit)

    End Sub

    ''' <summary>
    '''  事業所台帳利用制限、マスタ利用制限を更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateOfficeLedgerUseAndMasterUse(ByVal limit As String)

        'メンテナンスマネージャを生成
        Dim maintenanceManager As MaintenanceManager
        maintenanceManager = MaintenanceManager.GetInstance()

        ' A single limit string is passed for both settings, so this method cannot give them
        ' different values. Use the two separate Update methods for that.
        maintenanceManager.UpdateOfficeLedgerUseAndMasterUse(limit)

    End Sub

End Class
End Namespace
