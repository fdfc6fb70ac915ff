Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Kaigo.Tests.PromotionUI
Imports Solratra.Zalvaria.Jigyosyo.Business.Auth
Imports Solratra.Zalvaria.Jigyosyo.Controller.Menu
Imports Solratra.Zalvaria.Jigyosyo.UI.Menu
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace Menu

    ''' <summary>
    ''' Start-up of the program (027) as MenuManager.Main hands on: the support-period screens,
    ''' the first password, the login, the notice and the password change, on
    ''' the password of kaigo_L.xml and the ini files of the Application folder, which are put back.
    ''' </summary>
    <Collection("Database")>
    Public Class StartupTests

        ''' <summary>
        ''' The warning after the support limit closes with 閉じる; the notice before it writes
        ''' kaigo_l.ini [ConfMsg] SupportLimitmsg=OFF when its check box is ticked, the value
        ''' MenuManager.Main skips the notice for, and ON when it is cleared.
        ''' </summary>
        <Fact>
        Public Sub SupportPeriodScreensShowAndTheNoticeCanBeTurnedOff()
            Using ini As New SavedFiles(ApplicationFile("kaigo_l.ini"))
                Using warning As New SupportLimitWarningForm()
                    warning.Show()
                    Assert.True(warning.Visible)
                    FindControl(Of Button)(warning, "btn_Close").PerformClick()
                    Assert.False(warning.Visible)
                End Using
                Using notice As New SupportLimitNoticeForm()
                    notice.Show()
                    Dim notShow As CheckBox = FindControl(Of CheckBox)(notice, "chk_NotShow")
                    notShow.Checked = True
                    Assert.Contains("SupportLimitmsg=OFF", File.ReadAllText(ApplicationFile("kaigo_l.ini")))
                    notShow.Checked = False
                    Assert.Contains("SupportLimitmsg=ON", File.ReadAllText(ApplicationFile("kaigo_l.ini")))
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' With no password LoginController.HasPassword is False (Main opens SetPassWordForm);
        ''' two different entries are refused with W006 and nothing is stored; the same 8 characters
        ''' twice are stored, and the menu opens with the notice.
        ''' </summary>
        <Fact>
        Public Sub FirstPasswordIsStoredAndOpensTheMenu()
            Using settings As New SavedSettings(), ini As New SavedFiles(ApplicationFile("kaigo_l_v.ini"))
                ApplicationInfo.GetInstance().SetLoginPassword("")
                ApplicationInfo.GetInstance().SetLastOptimizationDate(Date.Today.ToString("yyyyMMdd"))
                WriteNoticeSetting("0", "")
                Assert.False(New LoginController().HasPassword())

                Using form As New SetPassWordForm()
                    form.Show()
                    FindControl(Of Control)(form, "ied_Password1").Text = "abcd1234"
                    FindControl(Of Control)(form, "ied_Password2").Text = "abcd1235"
                    Assert.Equal(New String() {ShownMessage("W006")}, Answering(Sub() FindControl(Of Button)(form, "btn_Action").PerformClick()).ToArray())
                    Assert.False(New LoginController().HasPassword())

                    FindControl(Of Control)(form, "ied_Password2").Text = "abcd1234"
                    Dim noticeShown As Boolean = False
                    Answering(Of Global.NoticeForm)(Sub() FindControl(Of Button)(form, "btn_Action").PerformClick(),
                                                    Sub(notice)
                                                        noticeShown = True
                                                        notice.Close()
                                                    End Sub)
                    Try
                        Assert.True(New LoginController().HasPassword())
                        Call New LoginController().Authenticate("abcd1234")
                        Assert.True(noticeShown)
                        Assert.False(form.Visible)
                        Assert.Single(OpenWindows(Of MenuForm)())
                    Finally
                        CloseMenus()
                    End Try
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' A wrong password is refused with W004 (Authenticator throws AuthenticationException)
        ''' and the login screen stays; the right one opens the menu and hides the login screen.
        ''' </summary>
        <Fact>
        Public Sub LoginRefusesAWrongPasswordAndOpensTheMenuWithTheRightOne()
            Using settings As New SavedSettings(), ini As New SavedFiles(ApplicationFile("kaigo_l_v.ini"))
                Call New LoginController().SetPassword("abcd1234")
                ApplicationInfo.GetInstance().SetLastOptimizationDate(Date.Today.ToString("yyyyMMdd"))
                WriteNoticeSetting("1", Date.Today.ToString("yyyyMM"))
                Assert.Throws(Of AuthenticationException)(Sub() Call New LoginController().Authenticate("abcd1235"))

                Using form As New LoginForm()
                    form.Show()
                    FindControl(Of Control)(form, "ied_Password").Text = "abcd1235"
                    Assert.Equal(New String() {ShownMessage("W004")}, Answering(Sub() FindControl(Of Button)(form, "btn_Login").PerformClick()).ToArray())
                    Assert.True(form.Visible)
                    Assert.Empty(OpenWindows(Of MenuForm)())

                    FindControl(Of Control)(form, "ied_Password").Text = "abcd1234"
                    Try
                        Assert.Empty(Answering(Sub() FindControl(Of Button)(form, "btn_Login").PerformClick()))
                        Assert.False(form.Visible)
                        Assert.Single(OpenWindows(Of MenuForm)())
                    Finally
                        CloseMenus()
                    End Try
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' With NoticeFlag "0" the notice (Guide\Notice\Notice&lt;ID&gt;.txt) shows on login;
        ''' ticking 今月はこのメッセージを表示しない writes NoticeFlag 1 and this month, and the next
        ''' login shows no notice.
        ''' </summary>
        <Fact>
        Public Sub NoticeShowsOnLoginUntilItIsTurnedOffForTheMonth()
            Using settings As New SavedSettings(), ini As New SavedFiles(ApplicationFile("kaigo_l_v.ini"))
                Call New LoginController().SetPassword("abcd1234")
                ApplicationInfo.GetInstance().SetLastOptimizationDate(Date.Today.ToString("yyyyMMdd"))
                WriteNoticeSetting("0", "")
                Dim text As String = Nothing
                Try
                    LogIn(Sub(notice)
                              text = FindControl(Of TextBox)(notice, "ied_Notice").Text
                              FindControl(Of CheckBox)(notice, "Chk_NoticeHyoji").Checked = True
                              FindControl(Of Button)(notice, "btn_Close").PerformClick()
                          End Sub)
                    Assert.Contains("簡易入力ソフト", text)
                    Dim setting As String = File.ReadAllText(ApplicationFile("kaigo_l_v.ini"))
                    Assert.Contains("NoticeFlag=1", setting)
                    Assert.Contains("NoticeCheckDate=" & Date.Today.ToString("yyyyMM"), setting)
                    CloseMenus()

                    Dim shownAgain As Boolean = False
                    LogIn(Sub(notice)
                              shownAgain = True
                              notice.Close()
                          End Sub)
                    Assert.False(shownAgain)
                Finally
                    CloseMenus()
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' パスワード変更 with a wrong current password is refused with W007 and the dialog
        ''' stays open; with the right one it asks C006 and stores the new password.
        ''' </summary>
        <Fact>
        Public Sub PasswordChangeChecksTheCurrentPasswordAndStoresTheNewOne()
            Using settings As New SavedSettings()
                Call New LoginController().SetPassword("abcd1234")
                Dim stayedOpen As Boolean = False
                Using dialog As New ChangePassWordForm(), corrected As New Timer()
                    ' After W007 the person corrects the current password, if the dialog is still open.
                    corrected.Interval = 300
                    AddHandler corrected.Tick,
                        Sub()
                            corrected.Stop()
                            stayedOpen = dialog.Visible
                            If stayedOpen Then
                                FindControl(Of Control)(dialog, "ied_Password1").Text = "abcd1234"
                                FindControl(Of Button)(dialog, "btn_Action").PerformClick()
                            End If
                        End Sub
                    Dim shown As List(Of String) = Answering(Of ChangePassWordForm)(
                        Sub() dialog.ShowDialog(),
                        Sub(form)
                            FindControl(Of Control)(form, "ied_Password1").Text = "abcd9999"
                            FindControl(Of Control)(form, "ied_Password2").Text = "efgh5678"
                            FindControl(Of Control)(form, "ied_Password3").Text = "efgh5678"
                            FindControl(Of Button)(form, "btn_Action").PerformClick()
                            corrected.Start()
                        End Sub)
                    Assert.True(stayedOpen)
                    Assert.Equal(New String() {ShownMessage("W007"), ShownMessage("C006")}, shown.ToArray())
                End Using
                Call New LoginController().Authenticate("efgh5678")
                Assert.Throws(Of AuthenticationException)(Sub() Call New LoginController().Authenticate("abcd1234"))
            End Using
        End Sub

#Region "Helpers"

        ''' <summary>kaigo_l_v.ini as it ships, with the notice setting given.</summary>
        Private Shared Sub WriteNoticeSetting(ByVal flag As String, ByVal checkDate As String)
            Dim version As String = File.ReadAllLines(ApplicationFile("kaigo_l_v.ini")).First(Function(l) l.StartsWith("ID="))
            File.WriteAllText(ApplicationFile("kaigo_l_v.ini"),
                "[ZALVARIA_VER]" & vbLf & version & vbLf & vbLf & "[Setting]" & vbLf & "NoticeFlag=" & flag & vbLf & "NoticeCheckDate=" & checkDate & vbLf)
        End Sub

        ''' <summary>Logs in with abcd1234 on a new login screen; the steps act on the notice if it shows.</summary>
        Private Shared Sub LogIn(ByVal atNotice As Action(Of Global.NoticeForm))
            Using form As New LoginForm()
                form.Show()
                FindControl(Of Control)(form, "ied_Password").Text = "abcd1234"
                Answering(Of Global.NoticeForm)(Sub() FindControl(Of Button)(form, "btn_Login").PerformClick(), atNotice)
                Assert.Single(OpenWindows(Of MenuForm)())
            End Using
        End Sub

        ''' <summary>
        ''' Disposes the menus the login opened. (Closing one would run Application.Exit, which
        ''' would end the test run's message loop.)
        ''' </summary>
        Private Shared Sub CloseMenus()
            For Each menu As MenuForm In Application.OpenForms.OfType(Of MenuForm)().ToArray()
                menu.Dispose()
            Next
        End Sub

#End Region

    End Class

End Namespace
