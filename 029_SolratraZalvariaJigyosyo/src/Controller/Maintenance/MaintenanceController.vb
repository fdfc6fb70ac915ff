' Forwards backup and restore requests to the MaintenanceManager instance from GetInstance,
' passing paths through unchanged. Neither method checks its arguments or catches errors, so
' validation and failures are left to the manager or the caller.
Imports Solratra.Zalvaria.Jigyosyo.Business.Maintenance

Namespace Controller.Maintenance

    ''' -------------------------------------------------------------------------------------
    ''' <summary>
    '''     メンテナンスControllerクラス
    ''' </summary>
    ''' -------------------------------------------------------------------------------------
    Public Class MaintenanceController

        ''' --------------------------------------------------
        '''<summary>
        '''バックアップ機能
        '''</summary>
        ''' <param name="backupPath">バックアップ先パス</param>
        Public Sub Backup(ByVal backupPath As String)
            ' The instance is fetched on each call rather than stored, so the controller holds no
            ' state.
            Dim mainte As MaintenanceManager = MaintenanceManager.GetInstance
            mainte.BackupMDB(backupPath)
        End Sub

        ''' --------------------------------------------------
        '''<summary>
        '''リストア機能
        '''</summary>
        ''' <param name="restorePath">バックアップ先パス</param>
        ''' <param name="restoreFileName">リストア元ファイル名</param>
        Public Sub Restore(ByVal restorePath As String, ByVal restoreFileName As String)
            Dim mainte As MaintenanceManager = MaintenanceManager.GetInstance
            ' The folder and the file name are passed separately.
            mainte.RestoreMDB(restorePath, restoreFileName)
        End Sub

    End Class
End Namespace
