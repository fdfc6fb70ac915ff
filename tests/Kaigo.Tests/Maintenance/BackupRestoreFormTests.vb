Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Kaigo.Tests.Business
Imports Solratra.Zalvaria.Jigyosyo.UI.Maintenance
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Maintenance

    ''' <summary>
    ''' Back up and restore through the screen BackupRestoreForm (029) as the menu opens it
    ''' (ShowBackupDialog / ShowRestoreDialog with the menu as owner). A timer acts as the person at the
    ''' modal dialog: picks the medium (外部媒体, the test's folder standing in for a drive), the file,
    ''' clicks the action button and the first button (はい / OK) of each message box that comes up.
    ''' </summary>
    <Collection("Database")>
    Public Class BackupRestoreFormTests

        <Fact>
        Public Sub BackupWritesAKaigoFileToTheChosenMedium()
            Dim medium As String = NewMedium()
            Try
                Dim captions As List(Of String) = Backup(medium)

                Dim name As String = Path.GetFileName(Assert.Single(Directory.GetFiles(medium, "*.kaigo")))
                Assert.Matches("^\d{14}-" & Text.RegularExpressions.Regex.Escape(ApplicationInfo.GetInstance().GetZalvariaVersion()) & "\.kaigo$", name)
                Assert.Equal(New String() {Title("C007"), Title("I003")}, captions.ToArray())
            Finally
                Directory.Delete(medium, True)
            End Try
        End Sub

        <Fact>
        Public Sub RestorePutsBackTheDatabaseOfTheBackup()
            Dim medium As String = NewMedium()
            Try
                Using New SavedDatabase()
                    Backup(medium)
                    SavedDatabase.Execute("CREATE TABLE TBAK01 (DB_TEXT TEXT)")

                    Dim menuClosed As Boolean = False
                    Dim captions As List(Of String) = RunDialog(
                        Sub(form, owner)
                            form.ShowRestoreDialog(owner)
                            menuClosed = owner.IsDisposed
                        End Sub,
                        Sub(form)
                            PickMedium(form, medium)
                            Dim files As GrapeCity.Win.Editors.GcComboBox = FindControl(Of GrapeCity.Win.Editors.GcComboBox)(form, "icmb_File")
                            Assert.Equal(1, files.Items.Count)
                            files.SelectedIndex = 0
                            form.btn_Action.PerformClick()
                        End Sub)

                    ' After a restore the program ends: Application.Exit closes the menu and its loop ends.
                    Assert.Equal(New String() {Title("C008"), Title("I004")}, captions.ToArray())
                    Assert.True(menuClosed)
                    Assert.Equal(0L, CLng(SavedDatabase.Scalar("SELECT COUNT(*) FROM sqlite_master WHERE name = ?", "TBAK01")))
                    Assert.False(File.Exists(ApplicationInfo.GetInstance().GetWorkDirectory() & "ebisu.mdb"))
                End Using
            Finally
                Directory.Delete(medium, True)
            End Try
        End Sub

        ''' <summary>The restore list gives the backups of the medium newest first, whatever order the folder holds them in.</summary>
        <Fact>
        Public Sub RestoreListsTheNewestBackupFirst()
            Dim medium As String = NewMedium()
            Dim version As String = ApplicationInfo.GetInstance().GetZalvariaVersion()
            Try
                For Each stamp As String In New String() {"20241201090000", "20241130090000", "20241215090000"}
                    File.WriteAllText(medium & stamp & "-" & version & ".kaigo", "")
                Next
                Dim listed As New List(Of String)

                RunDialog(
                    Sub(form, owner) form.ShowRestoreDialog(owner),
                    Sub(form)
                        PickMedium(form, medium)
                        Dim files As GrapeCity.Win.Editors.GcComboBox = FindControl(Of GrapeCity.Win.Editors.GcComboBox)(form, "icmb_File")
                        For i As Integer = 0 To files.Items.Count - 1
                            listed.Add(CStr(files.Items(i).SubItems(1).Value).Substring(0, 8))
                        Next
                        form.btn_Cancel.PerformClick()
                    End Sub)

                Assert.Equal(New String() {"20241215", "20241201", "20241130"}, listed.ToArray())
            Finally
                Directory.Delete(medium, True)
            End Try
        End Sub

#Region "Helpers"

        ''' <summary>An empty folder that stands in for a removable drive ("E:\"): its name ends with a separator.</summary>
        Private Shared Function NewMedium() As String
            Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            Directory.CreateDirectory(dir)
            Return dir & Path.DirectorySeparatorChar
        End Function

        ''' <summary>Backs up to the medium through the backup dialog, then closes it; returns the captions of the message boxes.</summary>
        Private Shared Function Backup(ByVal medium As String) As List(Of String)
            Return RunDialog(
                Sub(form, owner) form.ShowBackupDialog(owner),
                Sub(form)
                    PickMedium(form, medium)
                    form.btn_Action.PerformClick()
                    form.btn_Cancel.PerformClick()
                End Sub)
        End Function

        ''' <summary>外部媒体 is chosen and the medium picked from the drive list (where it is added as a drive would be).</summary>
        Private Shared Sub PickMedium(ByVal form As BackupRestoreForm, ByVal medium As String)
            FindControl(Of RadioButton)(form, "rdo_Drive").Checked = True
            Dim drives As GrapeCity.Win.Editors.GcComboBox = FindControl(Of GrapeCity.Win.Editors.GcComboBox)(form, "icmb_Drive")
            drives.SelectedIndex = drives.Items.Add(medium)
        End Sub

        Private Shared Function FindControl(Of T As Control)(ByVal form As Form, ByVal name As String) As T
            Return DirectCast(form.Controls.Find(name, True)(0), T)
        End Function

        Private Shared Function Title(ByVal code As String) As String
            Return UIMessageResource.GetInstance().GetUIMessage(code).GetTitle()
        End Function

        ''' <summary>
        ''' Opens the dialog modally over a menu window in the program's loop (Application.Run, as
        ''' MenuManager.Main runs it); once it shows, runs the person's steps. Every message box that
        ''' comes up meanwhile is answered with its first button (はい / OK) and its caption noted. The
        ''' menu is closed after the dialog unless the program ended. Steps that fail, or a dialog or
        ''' loop still running after a minute, fail the test.
        ''' </summary>
        Private Shared Function RunDialog(ByVal open As Action(Of BackupRestoreForm, Form),
                                          ByVal steps As Action(Of BackupRestoreForm)) As List(Of String)
            Dim captions As New List(Of String)
            Dim failure As Exception = Nothing
            Dim clock As Stopwatch = Stopwatch.StartNew()
            ' Two timers: a tick handler that waits in a message box is not entered again, so the
            ' message boxes that the steps bring up are answered by the other timer.
            Using owner As New Form(), form As New BackupRestoreForm(), person As New Timer(), answerer As New Timer(),
                  program As New ApplicationContext(owner)
                person.Interval = 100
                AddHandler person.Tick,
                    Sub()
                        If Not form.Visible Then Return
                        person.Stop()
                        Try
                            steps(form)
                        Catch ex As Exception
                            failure = ex
                            form.Close()
                        End Try
                    End Sub
                answerer.Interval = 100
                AddHandler answerer.Tick,
                    Sub()
                        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
                            captions.Add(box.Text)
                            box.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).First().PerformClick()
                        Next
                        If clock.Elapsed > TimeSpan.FromMinutes(1) AndAlso failure Is Nothing Then
                            failure = New TimeoutException("The dialog or the loop did not end; message boxes: " & String.Join(", ", captions))
                            form.Close()
                            program.MainForm = Nothing
                            Application.ExitThread()
                        End If
                    End Sub
                AddHandler owner.Shown,
                    Sub()
                        open(form, owner)
                        If Not owner.IsDisposed Then owner.Close()
                    End Sub
                person.Start()
                answerer.Start()
                Application.Run(program)
                person.Stop()
                answerer.Stop()
            End Using
            If failure IsNot Nothing Then
                Throw New Exception("Steps at the dialog failed", failure)
            End If
            Return captions
        End Function

#End Region

    End Class

End Namespace
