Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Kaigo.Tests.Business
Imports Kaigo.Tests.Menu
Imports Kaigo.Tests.PromotionUI
Imports Solratra.Zalvaria.Jigyosyo.Controller.Menu
Imports Solratra.Zalvaria.Jigyosyo.UI.Menu
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace Maintenance

    ''' <summary>
    ''' The MDB update of the Tool menu (027 MDBUpdateForm) when the update's SQL fails: the
    ''' update is rolled back, so the login office stays.
    ''' </summary>
    <Collection("Database")>
    Public Class MdbUpdateFormTests

        <Fact>
        Public Sub AFailedUpdateKeepsTheLoginOffice()
            Dim updateDir As String = ApplicationInfo.GetInstance().GetUpdateDirectory()
            Dim source As String = Path.GetFullPath(Path.Combine(Application.StartupPath, "..", "..", "tests", "Kaigo.Tests", "Maintenance", "Data"))
            Dim copied As New List(Of String)
            ' Recorded so that cleanup deletes the SQL folder only when this test created it.
            Dim hadSqlDir As Boolean = Directory.Exists(updateDir & "SQL")
            Using login As New MenuOffice(), menu As New MenuForm()
                Try
                    For Each file As String In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
                        Dim target As String = updateDir & file.Substring(source.Length + 1).Replace("/"c, "\"c)
                        Directory.CreateDirectory(Path.GetDirectoryName(target))
                        ' Files are copied with overwrite on, and each target is recorded for
                        ' deletion in the Finally block.
                        System.IO.File.Copy(file, target, True)
                        copied.Add(target)
                    Next
                    ' A last statement on a table the database lacks fails the update.
                    System.IO.File.AppendAllText(updateDir & "SQL\Update_T0UPD01.sql", "INSERT INTO T0NONE01 (DB_KEY) VALUES ('KEY1');")
                    menu.Show()
                    menu.UpdateMenu()

                    Dim shown As List(Of String) = Answering(Of MDBUpdateForm)(
                        Sub() MenuItemOf(menu, "mnu_MDBUpdate").PerformClick(),
                        Sub(dialog)
                            FindControl(Of Button)(dialog, "btn_Update").PerformClick()
                            Dim close As Button = FindControl(Of Button)(dialog, "btn_Close")
                            ' The update finishes while the dialog is open, and btn_Close is
                            ' enabled once it has finished. This loop polls every 50 ms for up to
                            ' 30 seconds, pumping the message loop with DoEvents, and then clicks
                            ' Close anyway.
                            Dim clock As Stopwatch = Stopwatch.StartNew()
                            While Not close.Enabled AndAlso clock.Elapsed < TimeSpan.FromSeconds(30)
                                Application.DoEvents()
                                Threading.Thread.Sleep(50)
                            End While
                            close.PerformClick()
                        End Sub)

                    ' Exactly one message appears, the error for a failed SQL statement.
                    Assert.Equal(New String() {"エラー:MDB更新SQLの実行時にエラーが発生しました。"}, shown.ToArray())
                    ' T0UPD01 comes from the same update's earlier statements. Its absence from
                    ' sqlite_master shows those statements were undone with the failure.
                    Assert.Equal(0L, CLng(SavedDatabase.Scalar("SELECT COUNT(*) FROM sqlite_master WHERE name = ?", "T0UPD01")))
                    ' Both the stored last login and the controller's current office still point
                    ' to the logged-in office.
                    Assert.Equal(MenuOffice.OfficeNo, ApplicationInfo.GetInstance().GetLastLoginNo())
                    Assert.Equal(MenuOffice.OfficeNo, New MenuController().GetCurrentLoginOffice().GetOfficeNo())
                Finally
                    For Each target As String In copied
                        System.IO.File.Delete(target)
                    Next
                    ' The non-recursive delete works because the loop above emptied the folder of
                    ' the copied files.
                    If Not hadSqlDir AndAlso Directory.Exists(updateDir & "SQL") Then
                        Directory.Delete(updateDir & "SQL")
                    End If
                End Try
            End Using
        End Sub

    End Class

End Namespace
