Imports System.IO
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Controller.Master
Imports Solratra.Zalvaria.Jigyosyo.DAO

Namespace Master

    ''' <summary>
    ''' マスタ > 試用版単位数マスタ 有効/無効 as MasterMenuForm drives it through
    ''' ServiceMasterController: the toggle is offered while no standard master newer than the trial
    ''' is imported; 有効 keeps the standard master aside (T9MST*) and brings in the trial rows of
    ''' Db\ebisu_T.mdb, 無効 brings the standard master back. The support information reads
    ''' the same state (IsImportedForTry2).
    ''' </summary>
    <Collection("Database")>
    Public Class TrialMasterSwitchTests

        <Fact>
        Public Sub SwitchesTheTrialUnitMasterOnAndOff()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Using New TrialDatabase()
                    Dim controller As New ServiceMasterController()
                    Dim dataController As New MasterImportDataController()
                    Assert.False(controller.IsSeikiMasterTorigomi())
                    Dim countBefore As Integer = dataController.GetCountOfCareService()

                    controller.SetUpdateResult(0)
                    controller.MoveSeikiMasterIntoHikae()

                    Assert.Equal(1, controller.GetUpdateResult())
                    Assert.True(controller.IsImportedForTry())
                    Assert.True(controller.IsImportedForTry2())
                    ' The standard services are kept aside; only the trial service is in use.
                    Assert.Equal(1, dataController.GetCountOfCareService())

                    controller.SetUpdateResult(0)
                    controller.MoveHikaeMasterIntoSeiki()

                    Assert.Equal(1, controller.GetUpdateResult())
                    Assert.False(controller.IsImportedForTry2())
                    Assert.Equal(countBefore, dataController.GetCountOfCareService())
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' A trial database Db\ebisu_T.mdb made for the test (it does not ship: release data, see the
        ''' README): db/schema_try.sql with one trial service and the trial's management dates; removed on Dispose.
        ''' </summary>
        Private NotInheritable Class TrialDatabase
            Implements IDisposable

            Private ReadOnly path As String = ConnectionFactory.GetDBForTryPath().Replace("\"c, System.IO.Path.DirectorySeparatorChar)

            Public Sub New()
                Dim schema As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, _
                    "..", "..", "db", "schema_try.sql"))
                File.Delete(path)
                Dim info As New ProcessStartInfo("sqlite3", """" & path & """ "".read '" & schema & "'""")
                info.UseShellExecute = False
                Using sqlite As Process = Process.Start(info)
                    sqlite.WaitForExit()
                    Assert.Equal(0, sqlite.ExitCode)
                End Using
                Dim con As IDbConnection = ConnectionFactory.GetTryOpenConnection()
                Try
                    Business.SavedDatabase.Command(con, "INSERT INTO TTMST01 (DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_MSTTNU_KBN, DB_SVSRYK_KNJ, DB_GSI_TNI, DB_MSTSBT_KBN) " & _
                        "VALUES (?, ?, ?, ?, ?, ?, ?, ?)", "11", "1111", "20240401", "99999999", "0", "身体介護１", 163, "1").ExecuteNonQuery()
                    Business.SavedDatabase.Command(con, "INSERT INTO TTKNR01 VALUES (?, ?, ?)", "9", "20240401", "20991231").ExecuteNonQuery()
                Finally
                    con.Close()
                End Try
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                File.Delete(path)
            End Sub
        End Class

    End Class

End Namespace
