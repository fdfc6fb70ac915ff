Imports System.IO
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Maintenance
Imports Solratra.Zalvaria.Jigyosyo.Business.Maintenance.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Archiver
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Maintenance

    ''' <summary>
    ''' The maintenance jobs as MenuController and MaintenanceController call them, through
    ''' MaintenanceManager (007), MDBUpdateDAO and MDBOptimizer (016), on the database file
    ''' Db\ebisu.mdb of the run-time root: optimise, update the MDB, a restore refused
    ''' (back up and restore themselves are in BackupRestoreFormTests) and the trial-period
    ''' check. Each test puts back the database file and the files and settings it changes.
    ''' </summary>
    <Collection("Database")>
    Public Class MaintenanceManagerTests

        <Fact>
        Public Sub OptimizeMDBBacksUpAndCompactsTheDatabase()
            Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
            Dim optimized As String = info.GetLastOptimizationDate()
            ' SavedDatabase copies the database file and lists the existing backups before
            ' anything runs. On leaving the Using block it copies the file back, so the fill table
            ' and the compaction do not outlast the test.
            Using saved As New SavedDatabase()
                Try
                    ' Rows written and dropped leave free pages that compaction gives back.
                    Execute("CREATE TABLE TFILL01 (DB_TEXT TEXT)")
                    ' Dropping a filled table leaves free pages in the file for compaction to give
                    ' back. Here that is 100 rows of 2000 characters, roughly 200,000 characters
                    ' in all.
                    For i As Integer = 1 To 100
                        ' New String("x"c, 2000) builds one 2000-character value, which is bound
                        ' to the single ? parameter.
                        Execute("INSERT INTO TFILL01 (DB_TEXT) VALUES (?)", New String("x"c, 2000))
                    Next
                    Execute("DROP TABLE TFILL01")
                    Dim sizeBefore As Long = New FileInfo(ConnectionFactory.GetDBPath()).Length

                    MaintenanceManager.GetInstance().OptimizeMDB()

                    ' The comparison is strict, so a file that compaction leaves at the same size
                    ' fails the test.
                    Assert.True(New FileInfo(ConnectionFactory.GetDBPath()).Length < sizeBefore)
                    ' Exactly one Limit_MasterUse row in T0SET01 shows that rows that were kept
                    ' come through compaction neither lost nor duplicated.
                    Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM T0SET01 WHERE DB_KEY_NAME = ?", "Limit_MasterUse")))
                    Assert.Equal(Date.Today.ToString("yyyyMMdd"), info.GetLastOptimizationDate())
                    ' The backup taken first is an LZH archive of the uncompacted file.
                    Dim backup As String = Assert.Single(saved.NewBackups("*.back"))
                    ' The archive is unpacked into the SavedDatabase temporary folder, which
                    ' Dispose deletes recursively.
                    Dim extracted As String = saved.ExtractToTemp(backup)
                    ' The extracted file has exactly the pre-compaction size, which shows the
                    ' backup was taken before compacting.
                    Assert.Equal(sizeBefore, New FileInfo(extracted).Length)
                Finally
                    ' This is in Finally so the setting comes back even when an assertion above
                    ' throws.
                    info.SetLastOptimizationDate(optimized)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub RestoreMDBRefusesABackupOfAnotherVersion()
            Dim backupDir As String = ApplicationInfo.GetInstance().GetBackupDirectory()
            Using saved As New SavedDatabase()
                ' RestoreMDB gets a backup name that, per the test's name, belongs to another
                ' version. The refusal must come as a BusinessException.
                Dim ex As BusinessException = Assert.Throws(Of BusinessException)(
                    Sub() MaintenanceManager.GetInstance().RestoreMDB(backupDir, "20240101120000-0.0.1.kaigo"))

                ' The message is looked up through ErrorMessageResource, so the test follows the
                ' text stored for BSN021 rather than a copy of it.
                Assert.Equal(ErrorMessageResource.GetInstance().GetMessage("BSN021"), ex.Message)
                ' The database file is still present, so the refusal left the current database in
                ' place.
                Assert.True(File.Exists(ConnectionFactory.GetDBPath()))
            End Using
        End Sub

        <Fact>
        Public Sub UpdateMDBAppliesTheUpdateFilesAndRecordsTheVersion()
            Dim manager As MaintenanceManager = MaintenanceManager.GetInstance()
            Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
            Dim updateDir As String = info.GetUpdateDirectory()
            Dim updated As String = info.GetLastUpdateDate()
            Dim copied As New List(Of String)
            ' Recorded so that cleanup removes the SQL folder only when this test created it.
            Dim hadSqlDir As Boolean = Directory.Exists(updateDir & "SQL")
            Using saved As New SavedDatabase()
                Try
                    ' Every file of the test data tree is copied into the update directory,
                    ' keeping its relative path.
                    For Each source As String In Directory.GetFiles(TestDataDirectory(), "*", SearchOption.AllDirectories)
                        ' Substring(Length + 1) drops the data folder and the separator after it,
                        ' and "/" becomes "\" to match paths built as updateDir & "SQL". For
                        ' example, Data/SQL/Update_T0UPD01.sql becomes updateDir &
                        ' "SQL\Update_T0UPD01.sql".
                        Dim target As String = updateDir & source.Substring(TestDataDirectory().Length + 1).Replace("/"c, "\"c)
                        Directory.CreateDirectory(Path.GetDirectoryName(target))
                        ' Overwrite is on so that files left by an earlier interrupted run do not
                        ' stop the copy.
                        File.Copy(source, target, True)
                        ' Each target is recorded here, so the Finally block deletes only what
                        ' this test put in place.
                        copied.Add(target)
                    Next
                    ' Precondition: once the definition files are in place, an update must be
                    ' offered.
                    Assert.True(manager.CanUpdateMDB())

                    manager.UpdateMDB()

                    Dim result As MDBUpdateResult = manager.GetMDBUpdateResult()
                    Assert.Equal(MDBUpdateState.UPDATE_COMPLETE, result.GetUpdateState())
                    ' The test data holds four statements to run, and all four must complete.
                    Assert.Equal(4, result.GetExecutableSqlCount())
                    Assert.Equal(4, result.GetCompleteSqlCount())
                    ' The second INSERT of an existing key is skipped, as MDBUpdateDAO says.
                    Assert.Equal("VALUE1", CStr(Scalar("SELECT DB_VALUE FROM T0UPD01 WHERE DB_KEY = ?", "KEY1")))
                    ' T0VER01 now records version 1 for object UPD01 of kind T0.
                    Assert.Equal("1", CStr(Scalar("SELECT DB_VER_BAN FROM T0VER01 WHERE DB_OBJ_IDX = ? AND DB_OBJ_KBN = ?", "UPD01", "T0")))
                    ' After a completed update the same update is no longer offered.
                    Assert.False(manager.CanUpdateMDB())
                    ' Exactly one new .back file, so the update takes one backup.
                    Assert.Single(saved.NewBackups("*.back"))
                    Assert.Equal(Date.Today.ToString("yyyyMMdd"), info.GetLastUpdateDate())
                Finally
                    For Each target As String In copied
                        File.Delete(target)
                    Next
                    ' Directory.Delete without recursion needs an empty folder, which holds
                    ' because the loop above deleted the copied files.
                    If Not hadSqlDir AndAlso Directory.Exists(updateDir & "SQL") Then
                        Directory.Delete(updateDir & "SQL")
                    End If
                    info.SetUpdateDate(updated)
                End Try
            End Using
        End Sub

        ''' <summary>A statement of the update's SQL file that is written over several lines is run as written.</summary>
        <Fact>
        Public Sub UpdateMDBRunsAStatementWrittenOverSeveralLines()
            Dim manager As MaintenanceManager = MaintenanceManager.GetInstance()
            Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
            Dim updateDir As String = info.GetUpdateDirectory()
            Dim updated As String = info.GetLastUpdateDate()
            Dim copied As New List(Of String)
            Dim hadSqlDir As Boolean = Directory.Exists(updateDir & "SQL")
            ' The object is not named because only its disposal, which restores the database, is
            ' needed.
            Using New SavedDatabase()
                Try
                    For Each source As String In Directory.GetFiles(TestDataDirectory(), "*", SearchOption.AllDirectories)
                        Dim target As String = updateDir & source.Substring(TestDataDirectory().Length + 1).Replace("/"c, "\"c)
                        Directory.CreateDirectory(Path.GetDirectoryName(target))
                        File.Copy(source, target, True)
                        copied.Add(target)
                    Next
                    File.AppendAllText(updateDir & "SQL\Update_T0UPD01.sql", vbCrLf & "UPDATE T0UPD01" & vbCrLf & "SET DB_VALUE = 'VALUE3'" & vbCrLf & "WHERE DB_KEY = 'KEY1';")

                    manager.UpdateMDB()

                    Assert.Equal(MDBUpdateState.UPDATE_COMPLETE, manager.GetMDBUpdateResult().GetUpdateState())
                    Assert.Equal("VALUE3", CStr(Scalar("SELECT DB_VALUE FROM T0UPD01 WHERE DB_KEY = ?", "KEY1")))
                Finally
                    For Each target As String In copied
                        File.Delete(target)
                    Next
                    If Not hadSqlDir AndAlso Directory.Exists(updateDir & "SQL") Then
                        Directory.Delete(updateDir & "SQL")
                    End If
                    info.SetUpdateDate(updated)
                End Try
            End Using
        End Sub

        ''' <summary>Version 1.10.0 is later than an update's target 1.9.0, though it sorts before it as text.</summary>
        <Fact>
        Public Sub CanUpdateMDBComparesVersionsByTheirNumbers()
            Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
            Dim updateDir As String = info.GetUpdateDirectory()
            ' The running version is saved so the Finally block can restore it before the files
            ' are removed.
            Dim version As String = info.GetZalvariaVersion()
            Dim copied As New List(Of String)
            Dim hadSqlDir As Boolean = Directory.Exists(updateDir & "SQL")
            Try
                For Each source As String In Directory.GetFiles(TestDataDirectory(), "*", SearchOption.AllDirectories)
                    Dim target As String = updateDir & source.Substring(TestDataDirectory().Length + 1).Replace("/"c, "\"c)
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    ' Files are rewritten as text instead of copied so the version elements can be
                    ' changed: the update version becomes 1.10.0 and the target 1.9.0. The "<" in
                    ' each search string limits the match to the element's whole value. Files
                    ' without those elements are written back unchanged.
                    File.WriteAllText(target, File.ReadAllText(source).Replace("<update-app-version>1.0.0<", "<update-app-version>1.10.0<").Replace("<target-app-version>1.0.0<", "<target-app-version>1.9.0<"))
                    copied.Add(target)
                Next
                ' As text, "1.10.0" sorts before "1.9.0" because "1" < "9" at the third character.
                ' Numerically 10 > 9, so the assertion below holds only with a numeric comparison.
                info.SetZalvariaVersion("1.10.0")

                Assert.True(MaintenanceManager.GetInstance().CanUpdateMDB())
            Finally
                info.SetZalvariaVersion(version)
                For Each target As String In copied
                    File.Delete(target)
                Next
                If Not hadSqlDir AndAlso Directory.Exists(updateDir & "SQL") Then
                    Directory.Delete(updateDir & "SQL")
                End If
            End Try
        End Sub

        <Fact>
        Public Sub TimeLimitCheckDeletesAnExpiredTrialAndPromotesTheTrialMaster()
            Using saved As New SavedDatabase()
                ' The trial database ends on 20000101, long past, so the check must treat the
                ' trial as expired.
                MakeTrialDatabase("20000101")
                Execute("DELETE FROM T9KNR01")
                Execute("INSERT INTO T9KNR01 (DB_RYO_JYOTAI_CD, DB_TTK_YMD, DB_TSD_YMD) VALUES (?, ?, ?)", "9", "19991201", "20000101")
                Execute("DELETE FROM T0VER01 WHERE DB_OBJ_IDX = ? AND DB_OBJ_KBN = ?", "MST01", "T1")
                ' The version row of MST01/T1 is reset to a known value before the check runs.
                Execute("INSERT INTO T0VER01 (DB_OBJ_IDX, DB_OBJ_KBN, DB_VER_BAN, DB_VER_YMD, DB_DAT_YMD) VALUES (?, ?, ?, ?, ?)", "MST01", "T1", "1", "20240401", "20240401")
                ' These seven master tables are emptied so that the counts and key lists asserted
                ' below are exact.
                For Each table As String In New String() {"T1MST01", "T1MST02", "T1MST04", "T1MST05", "T9MST01", "T9MST02", "T9MST05"}
                    Execute("DELETE FROM " & table)
                Next
                ' T1MST01 starts with 59-1111 and 11-1111, and T9MST01 holds 11-2222, so only kind
                ' 11 has a trial replacement.
                InsertService("T1MST01", "59", "1111", "1")
                InsertService("T1MST01", "11", "1111", "1")
                InsertService("T1MST04", "11", "1111", "1")
                InsertService("T9MST01", "11", "2222", "1")
                ' Passing Nothing omits DB_MSTTNU_KBN from the insert for these tables.
                InsertService("T1MST02", "11", "1111", Nothing)
                InsertService("T9MST02", "11", "2222", Nothing)
                Execute("INSERT INTO T1MST05 (DB_PWI_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD) VALUES (?, ?, ?, ?)", "000000", "11", "1111", "20240401")
                Execute("INSERT INTO T1MST05 (DB_PWI_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD) VALUES (?, ?, ?, ?)", "000001", "11", "1111", "20240401")
                Execute("INSERT INTO T9MST05 (DB_PWI_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD) VALUES (?, ?, ?, ?)", "000000", "11", "2222", "20240401")

                Dim moved As Integer = MaintenanceManager.GetInstance().DoTimeLimitCheck()

                ' 3 is the number of rows in T9MST01, T9MST02 and T9MST05, one each, which the
                ' check moves into the T1 tables.
                Assert.Equal(3, moved)
                Assert.False(File.Exists(ConnectionFactory.GetDBForTryPath()))
                ' 11-1111 is replaced by the trial's 11-2222, and 59-1111 stays because the trial
                ' has no kind 59. Ordinal sorting puts "11-2222" first.
                Assert.Equal("11-2222,59-1111", Keys("T1MST01", "DB_SVSSYU_COD", "DB_SVSKMK_COD"))
                Assert.Equal("11-2222", Keys("T1MST02", "DB_SVSSYU_COD", "DB_SVSKMK_COD"))
                ' Only office number 000000 has a trial row, so it takes item 2222 and 000001-1111
                ' is kept.
                Assert.Equal("000000-2222,000001-1111", Keys("T1MST05", "DB_PWI_BAN", "DB_SVSKMK_COD"))
                For Each table As String In New String() {"T9MST01", "T9MST02", "T9MST05"}
                    Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM " & table)))
                Next
                ' The state becomes "1" and both dates become NULL, which Keys writes as empty
                ' strings; that gives "1--".
                Assert.Equal("1--", Keys("T9KNR01", "DB_RYO_JYOTAI_CD", "DB_TTK_YMD", "DB_TSD_YMD"))
                ' The flag of the single T1MST04 row changes from 1 to 0.
                Assert.Equal("0", Keys("T1MST04", "DB_MSTTNU_KBN"))
            End Using
        End Sub

        <Fact>
        Public Sub TimeLimitCheckKeepsATrialThatHasNotExpired()
            Using saved As New SavedDatabase()
                ' An end date of 99991231 keeps the trial unexpired on any run date.
                MakeTrialDatabase("99991231")
                Execute("DELETE FROM T9KNR01")
                Execute("INSERT INTO T9KNR01 (DB_RYO_JYOTAI_CD, DB_TTK_YMD, DB_TSD_YMD) VALUES (?, ?, ?)", "9", "20000101", "99991231")

                ' -2 is the value the test expects for a trial that has not expired. The trial
                ' file and the state "9" stay.
                Assert.Equal(-2, MaintenanceManager.GetInstance().DoTimeLimitCheck())

                Assert.True(File.Exists(ConnectionFactory.GetDBForTryPath()))
                Assert.Equal("9", Keys("T9KNR01", "DB_RYO_JYOTAI_CD"))
            End Using
        End Sub

#Region "Helpers"

        ''' <summary>The update definition files of the test (tests/Kaigo.Tests/Maintenance/Data).</summary>
        Private Shared Function TestDataDirectory() As String
            ' The path climbs two levels from the startup folder, then goes down into the test's
            ' Data folder.
            Return Path.GetFullPath(Path.Combine(System.Windows.Forms.Application.StartupPath, _
                "..", "..", "tests", "Kaigo.Tests", "Maintenance", "Data"))
        End Function

        ''' <summary>
        ''' Db\ebisu_T.mdb, the trial database (a copy of the database with the table TTKNR01 of
        ''' db/schema_try.sql), whose TTKNR01 holds one row ending on tsdYmd.
        ''' </summary>
        Private Shared Sub MakeTrialDatabase(ByVal tsdYmd As String)
            ' The main database is copied over the trial path with overwrite on;
            ' SavedDatabase.Dispose deletes this copy.
            File.Copy(ConnectionFactory.GetDBPath(), ConnectionFactory.GetDBForTryPath(), True)
            Dim con As IDbConnection = ConnectionFactory.GetTryOpenConnection()
            Try
                ' The name is qualified with Business because inside this class SavedDatabase
                ' means the nested class below.
                Business.SavedDatabase.Command(con, "CREATE TABLE TTKNR01 (DB_RYO_JYOTAI_CD TEXT, DB_TTK_YMD TEXT, DB_TSD_YMD TEXT)").ExecuteNonQuery()
                Business.SavedDatabase.Command(con, "INSERT INTO TTKNR01 (DB_RYO_JYOTAI_CD, DB_TTK_YMD, DB_TSD_YMD) VALUES (?, ?, ?)", "9", "19991201", tsdYmd).ExecuteNonQuery()
            Finally
                ' Closed in Finally so that a failed CREATE or INSERT does not leave the trial
                ' file open.
                con.Close()
            End Try
        End Sub

        Private Shared Sub InsertService(ByVal table As String, ByVal kind As String, ByVal item As String, ByVal msttnuKbn As String)
            If msttnuKbn Is Nothing Then
                Execute("INSERT INTO " & table & " (DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD) VALUES (?, ?, ?)", kind, item, "20240401")
            Else
                Execute("INSERT INTO " & table & " (DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_MSTTNU_KBN) VALUES (?, ?, ?, ?)", kind, item, "20240401", msttnuKbn)
            End If
        End Sub

        ''' <summary>The rows of a table, each its columns joined by "-" (NULL as empty), sorted and joined by commas.</summary>
        Private Shared Function Keys(ByVal table As String, ByVal ParamArray columns() As String) As String
            Dim values As New List(Of String)
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                ' Table and column names are joined into the SQL text unescaped; callers here pass
                ' only fixed names.
                cmd.CommandText = "SELECT " & String.Join(", ", columns) & " FROM " & table
                Dim reader As IDataReader = cmd.ExecuteReader()
                While reader.Read()
                    Dim row As IDataRecord = reader
                    ' Convert.ToString turns DBNull into an empty string, so a NULL column becomes
                    ' an empty part between the dashes.
                    values.Add(String.Join("-", Enumerable.Range(0, columns.Length).Select(Function(i) Convert.ToString(row(i)))))
                End While
                reader.Close()
            Finally
                con.Close()
            End Try
            ' Sorting is ordinal so the joined result does not depend on row order or culture, and
            ' the expected strings stay fixed.
            values.Sort(StringComparer.Ordinal)
            Return String.Join(",", values)
        End Function

        Private Shared Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
            Business.SavedDatabase.Execute(sql, values)
        End Sub

        Private Shared Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Return Business.SavedDatabase.Scalar(sql, values)
        End Function

        ''' <summary>
        ''' Keeps a copy of Db\ebisu.mdb and the names of the backup files that exist; on Dispose puts
        ''' the database back and removes the trial database, new backups and extracted files.
        ''' </summary>
        Private NotInheritable Class SavedDatabase
            Implements IDisposable

            ''' <summary>
            ''' GetTempFileName creates an empty file, which the constructor overwrites because
            ''' File.Copy is called with overwrite on.
            ''' </summary>
            Private ReadOnly copy As String = Path.GetTempFileName()
            ''' <summary>
            ''' This folder is only named here; ExtractToTemp creates it and Dispose deletes it.
            ''' </summary>
            Private ReadOnly temp As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            ''' <summary>
            ''' The field initializer runs before the constructor body, so the backup listing is
            ''' taken before any job runs. NewBackups compares full paths from the same directory
            ''' call.
            ''' </summary>
            Private ReadOnly backupsBefore As New HashSet(Of String)(Directory.GetFiles(BackupDirectory()))

            Public Sub New()
                File.Copy(ConnectionFactory.GetDBPath(), copy, True)
            End Sub

            Private Shared Function BackupDirectory() As String
                Return ApplicationInfo.GetInstance().GetBackupDirectory()
            End Function

            ''' <summary>The backup files written since this object was made.</summary>
            Public Function NewBackups(ByVal pattern As String) As String()
                Return Directory.GetFiles(BackupDirectory(), pattern).Where(Function(f) Not backupsBefore.Contains(f)).ToArray()
            End Function

            ''' <summary>Extracts an archive into a temporary folder; returns the ebisu.mdb found there.</summary>
            Public Function ExtractToTemp(ByVal archive As String) As String
                Directory.CreateDirectory(temp)
                ' The target folder is given with a trailing separator.
                ArchiverFactory.GetLzhArchiver().ExtractArchive(archive, temp & Path.DirectorySeparatorChar)
                Return Path.Combine(temp, "ebisu.mdb")
            End Function

            Public Sub Dispose() Implements IDisposable.Dispose
                ' The saved copy goes back over the database before it is deleted.
                File.Copy(copy, ConnectionFactory.GetDBPath(), True)
                File.Delete(copy)
                If File.Exists(ConnectionFactory.GetDBForTryPath()) Then
                    File.Delete(ConnectionFactory.GetDBForTryPath())
                End If
                ' The pattern "*" removes every file added to the backup folder, not only .back
                ' files.
                For Each f As String In NewBackups("*")
                    File.Delete(f)
                Next
                If Directory.Exists(temp) Then
                    Directory.Delete(temp, True)
                End If
            End Sub
        End Class

#End Region

    End Class

End Namespace
