' Backs up, restores, optimizes and applies versioned SQL updates to the application's database
' file, and checks and changes the usage limits kept in it and in a separate trial database file.
' One shared instance, reached through GetInstance, holds an MDBUpdateResult that UpdateMDB fills
' and GetMDBUpdateResult hands back, so the result reflects the most recent update run. Backups
' are LZH archives written in the work directory and then moved to a backup directory. Restore
' reverses this, keeping a work copy of the live file so it can be put back if extraction fails.
' The trial checks read start dates from the trial and main databases, delete the trial file once
' its date has passed, and may run a trial-specific update on the main database.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.IO
Imports Solratra.Zalvaria.Jigyosyo.Util.Archiver
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Maintenance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Maintenance.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports System.IO

Public Class MaintenanceManager

    ''' <summary>
    ''' Name of the live database file inside the DB directory; backup and restore both work on this
    ''' file.
    ''' </summary>
    Private Const MDBFileName As String = "ebisu.mdb"
    ''' <summary>
    ''' Trial database file. Its presence alone decides whether DoTriedTimeCheck does anything and
    ''' what IsMdbFileExist returns.
    ''' </summary>
    Private Const MDBFileNameForTry As String = "ebisu_T.mdb"
    ''' <summary>
    ''' The .kaigo names carry the version after the timestamp, so RestoreMDB's check can read it.
    ''' The .back names carry only the timestamp.
    ''' </summary>
    Private Const EXTENTION_KAIGO As String = ".kaigo"
    Private Const EXTENTION_BACK As String = ".back"
    ''' <summary>
    ''' Shared by every caller of the singleton and reset by Initialize at the start of each
    ''' UpdateMDB.
    ''' </summary>
    Private updateResult As MDBUpdateResult

    ''' <summary>
    ''' Created when the class is first used. The private constructor leaves GetInstance as the only
    ''' way to obtain an instance.
    ''' </summary>
    Private Shared singleton As New MaintenanceManager()


    Public Shared Function GetInstance() As MaintenanceManager
        Return singleton
    End Function

    Private Sub New()
        updateResult = New MDBUpdateResult
    End Sub

    ''' <summary>
    ''' ＭＤＢを最適化する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OptimizeMDB()

        ' Takes a timestamped .back snapshot before optimizing, so a copy of the file as it was
        ' remains in the backup directory.
        BackupMDB(ApplicationInfo.GetInstance.GetBackupDirectory, CreateBackupFileName())

        Dim optimizer As MDBOptimizer = New MDBOptimizer
        optimizer.Optimize()

    End Sub

    ''' <summary>
    ''' ＭＤＢをバックアップする
    ''' </summary>
    ''' <param name="backupDir">バックアップフォルダ</param>
    ''' <remarks></remarks>
    Public Sub BackupMDB(ByVal backupDir As String)

        ' Uses the versioned .kaigo name so the archive can later pass RestoreMDB's version check.
        BackupMDB(backupDir, CreateBackupKaigoFileName())

    End Sub

    ''' <summary>
    ''' ＭＤＢをリストアする
    ''' </summary>
    ''' <param name="restorePath">バックアップファイルパス</param>
    ''' <param name="restoreFileName">バックアップファイル名</param>
    ''' <remarks></remarks>
    Public Sub RestoreMDB(ByVal restorePath As String, ByVal restoreFileName As String)

        'バックアップファイル名チェック（年月日時分秒-のあとに書かれている頭５桁がチェックVer）
        Dim restoreFileNameVer As String = restoreFileName.Substring(15, 5)
        Dim zalvariaVer As String = ApplicationInfo.GetInstance.GetZalvariaVersion
        ' CreateBackupKaigoFileName puts 14 timestamp digits at indexes 0 to 13 and a hyphen at
        ' 14, so Substring(15, 5) reads the first five version characters. A name shorter than 20
        ' characters makes Substring throw before any file is touched. The comparison succeeds
        ' only when the full current version is exactly those five characters.
        If (Not restoreFileNameVer.Equals(zalvariaVer)) Then
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN021"))
        End If

        Dim dbDir As String = ApplicationInfo.GetInstance().GetDBDirectory()
        Dim dbFile As String = dbDir & MDBFileName

        Dim workDir As String = ApplicationInfo.GetInstance().GetWorkDirectory()
        Dim workFile As String = workDir & MDBFileName

        ' The live file is copied to the work directory before it is deleted, so the Catch block
        ' can move it back if extraction fails. Reversing these two steps would leave no copy
        ' after a bad archive.
        FileManipulator.CopyFiles({dbFile}, workDir, True)
        FileManipulator.DeleteFile(dbFile)

        Try
            '解凍（ワークからＤＢへ）
            Dim archiveFile As String = restorePath & restoreFileName
            ' Extracts straight into the DB directory, which now holds no live file, so the
            ' archive's content takes its place.
            ArchiverFactory.GetLzhArchiver.ExtractArchive(archiveFile, dbDir)
            'ワーク削除
            FileManipulator.DeleteFile(workFile)
        Catch ex As Exception
            ' Moves the saved copy back into the DB directory, undoing the delete. It then logs
            ' the archive path and rethrows as a BusinessException wrapping the original error.
            FileManipulator.MoveFiles({workFile}, dbDir, True)
            LogUtil.WriteLog(ex, "リストアファイル名：" & restorePath & restoreFileName)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN011"), ex)
        End Try
    End Sub

    ''' <summary>
    ''' ＭＤＢ更新実行可能かを返す
    ''' </summary>
    ''' <returns>True:実行可能、False:実行不可能</returns>
    ''' <remarks></remarks>
    Public Function CanUpdateMDB() As Boolean
        ' Without an update file there is nothing to apply. Otherwise the file is read for the
        ' running version, and the update can run if any target table list is present.
        If (Not (MDBUpdateFile.IsExists)) Then
            Return False
        End If
        Dim updateVersion As String = ApplicationInfo.GetInstance.GetZalvariaVersion
        Dim updateFile As MDBUpdateFile = MDBUpdateFile.GetInstance()
        updateFile.ReadFile(updateVersion)
        Return 0 < updateFile.GetTargetTableListFiles.Count
    End Function

    ''' <summary>
    ''' ＭＤＢの更新結果を返す
    ''' </summary>
    ''' <returns>更新結果</returns>
    ''' <remarks></remarks>
    Public Function GetMDBUpdateResult() As MDBUpdateResult
        Return updateResult
    End Function

    ''' <summary>
    ''' ＭＤＢを更新する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateMDB()

        ' Clears the shared result from a previous run before any state is recorded.
        updateResult.Initialize()

        Dim appInfo As ApplicationInfo = ApplicationInfo.GetInstance()
        Dim version As String = appInfo.GetZalvariaIniVersion
        Dim updateVersion As String = appInfo.GetZalvariaVersion
        Dim targetTableListFiles As IList = GetMDBUpdateTargetTableListFiles(updateVersion)
        ' With no target lists the run ends as UPDATE_NO. No backup is taken and the update date
        ' is left unchanged.
        If (0 = targetTableListFiles.Count) Then
            updateResult.SetUpdateState(MDBUpdateState.UPDATE_NO)
            Return
        End If
        ' The backup is taken before any SQL runs, so a failed update still leaves a .back archive
        ' of the pre-update file.
        BackupMDB(ApplicationInfo.GetInstance.GetBackupDirectory, CreateBackupFileName)
        UpdateMDB(targetTableListFiles)
        ' Reached only if the private UpdateMDB returns without throwing, so the date is recorded
        ' only after all lists have been committed.
        ApplicationInfo.GetInstance.SetUpdateDate(DateUtil.ToDominicalDate(DateTime.Now))
    End Sub

    ''' <summary>
    ''' ＭＤＢを更新する
    ''' </summary>
    ''' <param name="targetTableListFiles">対象テーブルリスト</param>
    ''' <remarks></remarks>
    Private Sub UpdateMDB(ByVal targetTableListFiles As IList)

        ' State moves from UPDATED to UPDATE_COMPLETE on success, or to ROLLBACKED on failure. The
        ' total SQL count is stored before any statement runs; the DAO receives updateResult along
        ' with each list's SQL.
        updateResult.SetUpdateState(MDBUpdateState.UPDATED)
        updateResult.SetExecutableSqlCount(GetExecutableSqlCount(targetTableListFiles))

        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
        Dim targetTableListFile As MDBUpdateTargetTableListFile = Nothing
        Dim tx As IDbTransaction = Nothing
        Try

            Dim updateDAO As MDBUpdateDAO = MDBUpdateDAO.GetInstance

            ' Each list file gets its own transaction. If the third of five files fails, the first
            ' two stay committed, the third is rolled back, and the fourth and fifth never run.
            For Each targetTableListFile In targetTableListFiles
                tx = con.BeginTransaction
                updateDAO.UpdateMDB(tx, targetTableListFile.GetSqlList(), updateResult)
                tx.Commit()
            Next

            updateResult.SetUpdateState(MDBUpdateState.UPDATE_COMPLETE)
        Catch ex As MDBUpdateException
            tx.Rollback()
            updateResult.SetUpdateState(MDBUpdateState.ROLLBACKED)
            updateResult.SetException(ex)
            Throw ex
        Catch ex As Exception
            tx.Rollback()
            updateResult.SetUpdateState(MDBUpdateState.ROLLBACKED)
            updateResult.SetException(ex)
            LogUtil.WriteLog(ex, targetTableListFile)
            Throw ex
        Finally
            ' Closing in Finally releases the connection on success and on both failure paths.
            If (Not (con Is Nothing)) Then
                con.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' ＭＤＢを最適化する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OptimizeMDBNonBackup()

        Dim optimizer As MDBOptimizer = New MDBOptimizer
        optimizer.Optimize()
    End Sub

    ''' <summary>
    ''' ＭＤＢをバックアップする
    ''' </summary>
    ''' <param name="backupDir">バックアップフォルダ</param>
    ''' <param name="backupFileName">バックアップファイル名</param>
    ''' <remarks></remarks>
    Private Sub BackupMDB(ByVal backupDir As String, ByVal backupFileName As String)

        ' The archive is written in the work directory first and moved to backupDir only once it
        ' is complete.
        Dim workDir As String = ApplicationInfo.GetInstance.GetWorkDirectory
        Dim dbDir As String = ApplicationInfo.GetInstance.GetDBDirectory

        Try
            ArchiverFactory.GetLzhArchiver.Archive(dbDir & MDBFileName, workDir & backupFileName)
            FileManipulator.MoveFiles({workDir & backupFileName}, backupDir, True)
        Catch ex As ArchiveException
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ex.Message, ex)
        Finally
            FileManipulator.DeleteFile(workDir & backupFileName)
        End Try
    End Sub

    ''' <summary>
    ''' まにコンからコピーされたＭＤＢを更新するための情報を返す
    ''' </summary>
    ''' <param name="version">バージョン番号</param>
    ''' <returns>対象テーブルリスト情報リスト</returns>
    ''' <remarks></remarks>
    Private Function GetMDBUpdateTargetTableListFiles(ByVal version As String) As IList
        ' Reads the update file for the given version and returns its target table lists, which
        ' may be empty.
        Dim updateFile As MDBUpdateFile = MDBUpdateFile.GetInstance()
        updateFile.ReadFile(version)
        Return updateFile.GetTargetTableListFiles()
    End Function

    ''' <summary>
    ''' 実行するSQL数を返す
    ''' </summary>
    ''' <param name="targetTableListFiles">対象テーブルリスト情報リスト</param>
    ''' <returns>実行するSQL数</returns>
    ''' <remarks></remarks>
    Private Function GetExecutableSqlCount(ByVal targetTableListFiles As IList) As Integer
        Dim count As Integer = 0
        Dim targetTableListFile As MDBUpdateTargetTableListFile

        ' Adds up each list file's own count; for example, lists with 3, 0 and 5 statements give
        ' 8.
        For Each targetTableListFile In targetTableListFiles
            count += targetTableListFile.GetExecutableSqlCount
        Next

        Return count
    End Function

    ''' <summary>
    ''' バックアップ開護ファイル名を作成する
    ''' </summary>
    ''' <returns>バックアップ開護ファイル名</returns>
    ''' <remarks></remarks>
    Private Function CreateBackupKaigoFileName() As String

        ' The layout is a 14-digit timestamp, a hyphen, the version and ".kaigo". RestoreMDB
        ' relies on the hyphen being at index 14.
        Return DateTime.Now.ToString("yyyyMMddHHmmss") & "-" & ApplicationInfo.GetInstance.GetZalvariaVersion & EXTENTION_KAIGO

    End Function

    ''' <summary>
    ''' バックアップファイル名を作成する
    ''' </summary>
    ''' <returns>バックアップファイル名</returns>
    ''' <remarks></remarks>
    Private Function CreateBackupFileName() As String

        Return DateTime.Now.ToString("yyyyMMddHHmmss") & EXTENTION_BACK

    End Function

    ''' <summary>
    ''' マスタ使用開始年月日判定チェック（トライアルある時のみ）
    ''' </summary>
    ''' <param name="tx">DBトランザクション</param>
    ''' <param name="con">DB接続オブジェクト</param>
    ''' <param name="sysDateTime">現在の日付</param>
    ''' <returns>判定結果</returns>
    ''' <remarks></remarks>
    Private Function DoTriedTimeLimitCheck( _
        ByVal tx As IDbTransaction, _
        ByVal con As IDbConnection, _
        ByVal sysDateTime As String) As Integer

        ' Returns -1 when neither branch applies and -2 when today sorts on or before the start
        ' date. Otherwise it returns the value from UpdateMDBForTry.
        Dim returnValue As Integer = -1

        Try
            Dim maintenanceDAO As MDBUpdateDAO = MDBUpdateDAO.GetInstance

            Dim useStatusDAO As IMasterUseStatusDAO = MasterUseStatusDAO.GetInstance
            Dim useStatus As MasterUseStatus = New MasterUseStatus
            useStatus = useStatusDAO.FindMasterUseStatusTable(con)

            '開始年月日がある場合　且つ　利用状態区分が9（利用中）の場合　且つ　今日の日付と開始日が同じ場合
            If (Not String.IsNullOrEmpty(useStatus.GetTsdYmd)) And _
            (Not String.IsNullOrEmpty(useStatus.GetRyoJyotaiCd)) And _
            ("9".Equals(useStatus.GetRyoJyotaiCd)) And _
            (sysDateTime.CompareTo(useStatus.GetTsdYmd) > 0) Then

                ' Runs when a start date is set, the status code is "9", and sysDateTime sorts
                ' after the start date. The test compares strings, so it relies on both dates
                ' sharing one format whose sort order is chronological.
                tx = con.BeginTransaction()
                returnValue = maintenanceDAO.UpdateMDBForTry(tx, con)
                tx.Commit()

                '開始年月日がある場合　且つ　利用状態区分が9（利用中）の場合　且つ　現在の日付が開始日より前の場合
            ElseIf (Not String.IsNullOrEmpty(useStatus.GetTsdYmd)) And _
            (Not String.IsNullOrEmpty(useStatus.GetRyoJyotaiCd)) And _
            ("9".Equals(useStatus.GetRyoJyotaiCd)) And _
            (sysDateTime.CompareTo(useStatus.GetTsdYmd)) <= 0 Then

                ' Same conditions, but today sorts on or before the start date. No update runs and
                ' the caller gets -2.
                returnValue = -2
            End If

        Catch ex As Exception
            ' tx is Nothing unless the first branch began a transaction, so a rollback happens
            ' only there. Any error leaves as a DAOException.
            If (Not (tx Is Nothing)) Then
                tx.Rollback()
            End If
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        Finally
            ' Closes the connection the caller passed in, so con is no longer usable once this
            ' function returns.
            If (Not (con Is Nothing)) Then
                con.Close()
            End If
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' トライアル事業所の時のみ、ログインした時に期間が過ぎていないか判定する
    ''' </summary>
    ''' <param name="sysDateTime">現在の日付</param>
    ''' <remarks></remarks>
    Public Sub DoTriedTimeCheck(ByVal sysDateTime As String)

        Dim useStatus As MasterUseStatus = New MasterUseStatus
        Dim useStatusDAO As IMasterUseStatusDAO = MasterUseStatusDAO.GetInstance
        Dim dbDir As String = ApplicationInfo.GetInstance().GetDBDirectory()
        Dim dbTryFilePath As String = dbDir & MDBFileNameForTry

        ' Without the trial file the method does nothing and returns normally.
        If (File.Exists(dbTryFilePath)) Then
            Dim master_Con As IDbConnection = ConnectionFactory.GetTryOpenConnection()

            Try
                useStatus = useStatusDAO.FindMasterUseStatusManageTable(master_Con)

                ' The start date comes from the trial database's manage table. Once today sorts
                ' after it, the trial file is removed.
                If sysDateTime.CompareTo(useStatus.GetTsdYmd) > 0 Then
                    ' The connection to the trial file is closed before the file is deleted; the
                    ' Finally block closes it again.
                    If (Not (master_Con Is Nothing)) Then
                        master_Con.Close()
                    End If
                    ' Resets attributes such as read-only so that File.Delete is not refused
                    ' because of them.
                    File.SetAttributes(dbTryFilePath, FileAttributes.Normal)
                    File.Delete(dbTryFilePath)
                End If

            Catch ex As DAOException
                'ここで、ファイル削除されている場合（まにコンで取り消しボタンが押された場合の遷移）
                Dim daoExce As DAOException = New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
                ' Any DAO failure, including the case the comment above describes, is rewrapped
                ' with the DAO002 message.
                Throw daoExce

            Catch ex As Exception
                ' Other failures, including errors while deleting the file, are logged and
                ' rethrown as BusinessException.
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(ex.Message, ex)

            Finally
                If (Not (master_Con Is Nothing)) Then
                    master_Con.Close()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' トライアル事業所の時のみ、ログインした時に期間が過ぎていないか判定する
    ''' </summary>
    ''' <returns>判定結果</returns>
    ''' <remarks></remarks>
    Public Function DoTimeLimitCheck() As Integer

        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
        Dim tx As IDbTransaction = Nothing

        Try
            ' One timestamp feeds both checks, so they agree on today's date even when the call
            ' happens around midnight.
            Dim sysDateTime As String = DateUtil.ToDominicalDate(DateTime.Now)
            ' The trial file check runs first. DoTriedTimeLimitCheck then reads the main
            ' database's master use status and may run the trial update.
            DoTriedTimeCheck(sysDateTime)

            ' con is closed by the callee and again in this method's Finally block.
            Dim returnValue As Integer = DoTriedTimeLimitCheck(tx, con, sysDateTime)

            Return returnValue

        Catch ex As InvalidDataException
            tx.Rollback()
            Throw ex

        Finally
            If (Not (con Is Nothing)) Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' マスタ使用に切り替わった後にログインする時に使用
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DoTimeLimitCheck2()

        ' Runs only the trial file check, without the main database check or the trial update that
        ' DoTimeLimitCheck adds.
        Try
            Dim sysDateTime As String = DateUtil.ToDominicalDate(DateTime.Now)
            DoTriedTimeCheck(sysDateTime)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub


    Public Function GetTsdYmd() As String

        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
        Dim returnValue As String

        Dim useStatus As MasterUseStatus = New MasterUseStatus

        Try
            Dim useStatusDAO As MasterUseStatusDAO = MasterUseStatusDAO.GetInstance
            ' Reads the start date from the main database's master use status table.
            ' GetManageTsdYmd reads the trial database instead.
            useStatus = useStatusDAO.FindMasterUseStatusTable(con)

            returnValue = useStatus.GetTsdYmd
            Return returnValue

        Catch ex As Exception
            Throw ex

        Finally
            con.Close()
        End Try
    End Function

    ''' <summary>
    ''' トライアル情報テーブルに登録された開始日を取得 
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function GetManageTsdYmd() As String

        ' Reads from the trial database, the same manage table whose start date DoTriedTimeCheck
        ' compares against.
        Dim con As IDbConnection = ConnectionFactory.GetTryOpenConnection
        Dim returnValue As String

        Dim useStatus As MasterUseStatus = New MasterUseStatus

        Try
            Dim useStatusDAO As MasterUseStatusDAO = MasterUseStatusDAO.GetInstance
            useStatus = useStatusDAO.FindMasterUseStatusManageTable(con)

            returnValue = useStatus.GetTsdYmd
            Return returnValue

        Catch ex As Exception
            Throw ex

        Finally
            If (Not (con Is Nothing)) Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Determine whether trial data file are exist or not in file system 
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function IsMdbFileExist() As Boolean

        ' Checks only that the trial file exists; it does not open the file or look at its dates.
        Dim dbDir As String = ApplicationInfo.GetInstance().GetDBDirectory()
        Dim dbTryFilePath As String = dbDir & MDBFileNameForTry

        If (File.Exists(dbTryFilePath)) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' 事業所台帳利用制限を返す
    ''' </summary>
    ''' <returns>事業所台帳利用制限</returns>
    ''' <remarks></remarks>
    Public Function GetLimitOfficeLedgerUse() As String
        ' Reads one setting through a connection of its own, closed in Finally whether or not the
        ' read succeeds.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection

        Dim returnValue As String = String.Empty
        Try
            Dim setDAO As IAllSetDAO = AllSetDAO.GetInstance

            returnValue = setDAO.FindLimitOfficeLedgerUse(con)
            Return returnValue

        Catch ex As Exception
            Throw ex

        Finally
            If (Not (con Is Nothing)) Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' ワンオペ利用制限を返す
    ''' </summary>
    ''' <returns>ワンオペ利用制限</returns>
    ''' <remarks></remarks>
    Public Function GetLimitMasterUse() As String
        ' Same pattern as GetLimitOfficeLedgerUse, but reads the master-use limit.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection

        Dim returnValue As String = String.Empty
        Try
            Dim setDAO As IAllSetDAO = AllSetDAO.GetInstance

            returnValue = setDAO.FindLimitMasterUse(con)
            Return returnValue

        Catch ex As Exception
            Throw ex

        Finally
            If (Not (con Is Nothing)) Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 利用制限解除区分を元にOFFICE_LEDGER_PK_TABLEの利用制限を解除する。
    ''' </summary>
    ''' <param name="limitFlg">解除する区分</param>
    ''' <remarks></remarks>
    Public Sub UpdateOfficeLedgerUse(ByVal limitFlg As String)
        ' Runs without an explicit transaction, unlike UpdateOfficeLedgerUseAndMasterUse.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection

        Try
            Dim setDAO As IAllSetDAO = AllSetDAO.GetInstance

            setDAO.UpdateOfficeLedgerUse(con, limitFlg)

        Catch ex As Exception
            Throw ex

        Finally
            If (Not (con Is Nothing)) Then
                con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 利用制限解除区分を元にMASTER_USE_TABLEの利用制限を解除する。
    ''' </summary>
    ''' <param name="limitFlg">解除する区分</param>
    ''' <remarks></remarks>
    Public Sub UpdateMasterUse(ByVal limitFlg As String)
        ' Same pattern as UpdateOfficeLedgerUse, applied to the master-use limit.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection

        Try
            Dim setDAO As IAllSetDAO = AllSetDAO.GetInstance

            setDAO.UpdateMasterUse(con, limitFlg)

        Catch ex As Exception
            Throw ex

        Finally
            If (Not (con Is Nothing)) Then
                con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 利用制限解除区分を元にOFFICE_LEDGER_PK_TABLEとMASTER_USE_TABLEの利用制限を解除する。
    ''' </summary>
    ''' <param name="limitFlg">解除する区分</param>
    ''' <remarks></remarks>
    Public Sub UpdateOfficeLedgerUseAndMasterUse(ByVal limitFlg As String)
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection
        Dim tx As IDbTransaction = Nothing

        Try
            Dim setDAO As IAllSetDAO = AllSetDAO.GetInstance

            ' The DAO call runs inside one transaction that commits once, so an exception rolls
            ' back everything that call did.
            tx = con.BeginTransaction()
            setDAO.UpdateOfficeLedgerUseAndMasterUse(tx, limitFlg)
            tx.Commit()

        Catch ex As Exception
            tx.Rollback()
            Throw ex

        Finally
            If (Not (con Is Nothing)) Then
                con.Close()
            End If
        End Try
    End Sub

End Class
