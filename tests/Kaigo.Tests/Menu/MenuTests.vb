Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Kaigo.Tests.Business
Imports Kaigo.Tests.PromotionUI
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Menu
Imports Solratra.Zalvaria.Jigyosyo.UI.Menu
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace Menu

    ''' <summary>
    ''' The main menu (027 MenuForm) with an own office logged in: choosing the login office,
    ''' the screens its buttons and Tool items open, version, support information, the
    ''' optimisation offered at start and the MDB update of the Tool menu.
    ''' </summary>
    <Collection("Database")>
    Public Class MenuTests

        ''' <summary>
        ''' MenuController offers the own offices of the ledger, not the others, and keeps no
        ''' other office as the login office; 事業所切り替え lists the own office and 確定 logs in
        ''' to it (last-login-no and the controller's login office).
        ''' </summary>
        <Fact>
        Public Sub LoginOfficeIsChosenAmongTheOwnOfficesOfTheLedger()
            Using login As New MenuOffice()
                Dim other As New Office()
                other.SetOfficeNo("1300000272")
                other.SetOfficeName("他の事業所")
                other.SetOwnOffice(False)
                other.AddOfficeService(New OfficeService(ServiceType.CareService, "11", "202404"), Office.buttonModule.Create)
                OfficeLedger.GetInstance().RegistOffice(other)

                Dim controller As New MenuController()
                Dim offered As List(Of String) = controller.GetCanLoginOffices().Cast(Of Office)().Select(Function(o) o.GetOfficeNo()).ToList()
                Assert.Contains(MenuOffice.OfficeNo, offered)
                Assert.DoesNotContain("1300000272", offered)
                controller.SetLoginOffice("1300000272")
                Assert.Null(controller.GetCurrentLoginOffice())
                ApplicationInfo.GetInstance().SetLastLoginNo("")

                Dim listed As String = Nothing
                Using owner As New Form(), dialog As New SelectJigyosyoForm()
                    owner.Show()
                    Assert.Empty(Answering(Of SelectJigyosyoForm)(
                        Sub() dialog.ShowDialog(owner),
                        Sub(form)
                            Dim sheet As FarPoint.Win.Spread.SheetView = FindControl(Of FarPoint.Win.Spread.FpSpread)(form, "spr_Jigyosyo").ActiveSheet
                            For row As Integer = 0 To sheet.RowCount - 1
                                If CStr(sheet.GetValue(row, 0)) = MenuOffice.OfficeNo Then
                                    sheet.ActiveRowIndex = row
                                    listed = CStr(sheet.GetValue(row, 1))
                                End If
                            Next
                            FindControl(Of Button)(form, "btn_Kakutei").PerformClick()
                        End Sub))
                    Assert.Equal(DialogResult.OK, dialog.DialogResult)
                End Using
                Assert.Equal("メニューテスト事業所", listed)
                Assert.Equal(MenuOffice.OfficeNo, ApplicationInfo.GetInstance().GetLastLoginNo())
                Assert.Equal(MenuOffice.OfficeNo, controller.GetCurrentLoginOffice().GetOfficeNo())
            End Using
        End Sub

        ''' <summary>
        ''' Each menu button, the entries of the sub-menus マスタ, 台帳 and 給付管理票, and the Tool
        ''' items 公費マスタ登録 and 市町村助成費請求書 put their screen on the menu without a
        ''' message (サービス提供終了確認: CarePlan/CarePlanScreenTests).
        ''' </summary>
        <Fact>
        Public Sub MenuButtonsAndToolItemsHostTheirScreens()
            Using login As New MenuOffice(), menu As MenuForm = OpenMenu()
                For Each entry As String() In {New String() {"btn_SeikyuMeisai", "ScreenControl"},
                                               New String() {"btn_Saishinsa", "SaishinsaControl"},
                                               New String() {"btn_SoshinJyunbi", "SenderPrepareControl"},
                                               New String() {"btn_ShinsaKekka", "ExaminationOutcomePrintControl"}}
                    Dim button As Button = FindControl(Of Button)(menu, entry(0))
                    Assert.True(button.Enabled, entry(0))
                    Assert.Empty(Answering(Sub() button.PerformClick()))
                    TakeHostedScreen(menu, entry(1))
                Next
                OpenFrom(Of BenefitMenuForm)(menu, "btn_KyufuKanri", "btn_Benefit", "BenefitUserListControl")
                OpenFrom(Of BenefitMenuForm)(menu, "btn_KyufuKanri", "btn_InvoiceSevenTwo", "InvoiceSevenUserListControl")
                OpenFrom(Of MasterMenuForm)(menu, "btn_Master", "btn_ImportMaster", "ImportMasterControl")
                OpenFrom(Of MasterMenuForm)(menu, "btn_Master", "btn_ServiceMaster", "ServiceMasterControl")
                OpenFrom(Of MasterMenuForm)(menu, "btn_Master", "btn_TokuteiMaster", "SpecificMasterControl")
                OpenFrom(Of DaichoMenuForm)(menu, "btn_Daicho", "btn_Jigyousyo", "OfficeLedgerControl")
                OpenFrom(Of DaichoMenuForm)(menu, "btn_Daicho", "btn_Hokensya", "InsuranceLedgerControl")
                OpenFrom(Of DaichoMenuForm)(menu, "btn_Daicho", "btn_Riyousya", "UserLedgerControl")
                For Each entry As String() In {New String() {"mnu_Kouhi", "PublicExpenseMasterControl"},
                                               New String() {"mnu_Joseihi", "JoseihiControl"}}
                    Dim item As MenuItem = MenuItemOf(menu, entry(0))
                    Assert.True(item.Enabled, entry(0))
                    Assert.Empty(Answering(Sub() item.PerformClick()))
                    TakeHostedScreen(menu, entry(1))
                Next
            End Using
        End Sub

        ''' <summary>
        ''' The Tool items that open a dialog: 事業所切り替え, 給付管理票用CSVファイル結合, バックアップ,
        ''' リストア and パスワード変更.
        ''' </summary>
        <Fact>
        Public Sub ToolItemsOpenTheirDialogs()
            Using login As New MenuOffice(), menu As MenuForm = OpenMenu()
                Opens(Of SelectJigyosyoForm)(menu, "mnu_ChangeUser")
                Opens(Of Solratra.Zalvaria.Jigyosyo.UI.Sender.SenderFileMergeForm)(menu, "mnu_FileMerge")
                Opens(Of Solratra.Zalvaria.Jigyosyo.UI.Maintenance.BackupRestoreForm)(menu, "mnu_BackUp")
                Opens(Of Solratra.Zalvaria.Jigyosyo.UI.Maintenance.BackupRestoreForm)(menu, "mnu_Restore")
                Opens(Of ChangePassWordForm)(menu, "mnu_ChangePassWord")
            End Using
        End Sub

        ''' <summary>バージョン情報 shows the version of ApplicationInfo and the product name.</summary>
        <Fact>
        Public Sub VersionShowsTheVersionOfApplicationInfo()
            Using login As New MenuOffice(), menu As MenuForm = OpenMenu()
                Dim version As String = Nothing
                Dim title As String = Nothing
                Answering(Of VersionForm)(Sub() MenuItemOf(menu, "mnu_Version").PerformClick(),
                                          Sub(dialog)
                                              version = FindControl(Of Label)(dialog, "lbl_Version").Text
                                              title = FindControl(Of Label)(dialog, "lbl_Title").Text
                                              FindControl(Of Button)(dialog, "btn_Return").PerformClick()
                                          End Sub)
                Assert.Equal("バージョン " & ApplicationInfo.GetInstance().GetZalvariaVersion(), version)
                Assert.Equal("簡易入力ソフト", title)
            End Using
        End Sub

        ''' <summary>
        ''' サポート情報 writes Support.html next to the program and shows it; 印刷 prints the
        ''' support information (Support.csv through the ReportPrinter stand-in); both name the imported master.
        ''' </summary>
        <Fact>
        Public Sub SupportInformationIsWrittenShownAndPrinted()
            Dim page As String = ApplicationFile("Support.html")
            Using login As New MenuOffice(), menu As MenuForm = OpenMenu()
                Try
                    ClearSpool()
                    Assert.Empty(Answering(Of SupportForm)(Sub() MenuItemOf(menu, "mnu_Suport").PerformClick(),
                                                           Sub(dialog)
                                                               FindControl(Of Button)(dialog, "btn_Print").PerformClick()
                                                               FindControl(Of Button)(dialog, "btn_Ok").PerformClick()
                                                           End Sub))
                    Dim version As String = ApplicationInfo.GetInstance().GetZalvariaVersion()
                    Dim html As String = File.ReadAllText(page)
                    Assert.Contains("お問い合わせ先", html)
                    Assert.Contains("<td class='td-2'>" & version & "</td>", html)
                    Assert.Contains("介護給付費単位数表標準マスタを取込み", html)
                    Dim printed As String = Spooled("Support")
                    Assert.Contains("""" & version & """", printed)
                    Assert.Contains("介護給付費単位数表標準マスタを取込み", printed)
                Finally
                    File.Delete(page)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' When the last optimisation is more than a month old, the start of the menu asks C005;
        ''' はい optimises the database behind the progress dialog (I014) and records today.
        ''' </summary>
        <Fact>
        Public Sub OptimisationIsOfferedAtStartWhenTheLastOneIsOld()
            Using login As New MenuOffice(), menu As MenuForm = OpenMenu()
                Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
                info.SetLastOptimizationDate(Date.Today.AddMonths(-1).AddDays(-1).ToString("yyyyMMdd"))

                Assert.Equal(New String() {ShownMessage("C005"), ShownMessage("I014")}, Answering(Sub() menu.InitializeApplication()).ToArray())
                Assert.Equal(Date.Today.ToString("yyyyMMdd"), info.GetLastOptimizationDate())
            End Using
        End Sub

        ''' <summary>
        ''' The start of the menu after an upgrade from 1.9.0 to 1.10.0 (kaigo_l_v.ini still names the
        ''' old one) keeps the running version: only a newer stored version is a downgrade.
        ''' </summary>
        <Fact>
        Public Sub StartAfterAnUpgradeKeepsTheRunningVersion()
            Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
            Dim running As String = info.GetZalvariaVersion()
            Using ini As New SavedFiles(ApplicationFile("kaigo_l_v.ini")), login As New MenuOffice(), menu As MenuForm = OpenMenu()
                Try
                    File.WriteAllText(ApplicationFile("kaigo_l_v.ini"), "[ZALVARIA_VER]" & vbLf & "ID=1.9.0" & vbLf)
                    info.SetZalvariaVersion("1.10.0")
                    info.SetLastOptimizationDate(Date.Today.ToString("yyyyMMdd"))
                    Answering(Sub() menu.InitializeApplication())
                    Assert.Equal("1.10.0", info.GetZalvariaVersion())
                Finally
                    info.SetZalvariaVersion(running)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' MDB更新 is offered when Application\Update holds Kaigo_L_Update.xml; 実行 applies the
        ''' update (4 / 4) and, once closed, the login office is dropped.
        ''' </summary>
        <Fact>
        Public Sub MdbUpdateOfTheToolMenuAppliesTheUpdateAndDropsTheLoginOffice()
            Dim updateDir As String = ApplicationInfo.GetInstance().GetUpdateDirectory()
            Dim source As String = Path.GetFullPath(Path.Combine(Application.StartupPath, "..", "..", "tests", "Kaigo.Tests", "Maintenance", "Data"))
            Dim copied As New List(Of String)
            Dim hadSqlDir As Boolean = Directory.Exists(updateDir & "SQL")
            Using login As New MenuOffice(), menu As MenuForm = OpenMenu()
                Try
                    Assert.False(MenuItemOf(menu, "mnu_MDBUpdate").Enabled)
                    For Each file As String In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
                        Dim target As String = updateDir & file.Substring(source.Length + 1).Replace("/"c, "\"c)
                        Directory.CreateDirectory(Path.GetDirectoryName(target))
                        System.IO.File.Copy(file, target, True)
                        copied.Add(target)
                    Next
                    menu.UpdateMenu()
                    Assert.True(MenuItemOf(menu, "mnu_MDBUpdate").Enabled)

                    Dim count As String = Nothing
                    Assert.Empty(Answering(Of MDBUpdateForm)(
                        Sub() MenuItemOf(menu, "mnu_MDBUpdate").PerformClick(),
                        Sub(dialog)
                            FindControl(Of Button)(dialog, "btn_Update").PerformClick()
                            Dim close As Button = FindControl(Of Button)(dialog, "btn_Close")
                            Dim clock As Stopwatch = Stopwatch.StartNew()
                            While Not close.Enabled AndAlso clock.Elapsed < TimeSpan.FromSeconds(30)
                                Application.DoEvents()
                                Threading.Thread.Sleep(50)
                            End While
                            count = FindControl(Of Label)(dialog, "lbl_Count").Text
                            close.PerformClick()
                        End Sub))
                    Assert.Equal("4 / 4", count)
                    Assert.Equal("VALUE1", CStr(SavedDatabase.Scalar("SELECT DB_VALUE FROM T0UPD01 WHERE DB_KEY = ?", "KEY1")))
                    Assert.Equal("", ApplicationInfo.GetInstance().GetLastLoginNo())
                    Assert.Null(New MenuController().GetCurrentLoginOffice())
                Finally
                    For Each target As String In copied
                        System.IO.File.Delete(target)
                    Next
                    If Not hadSqlDir AndAlso Directory.Exists(updateDir & "SQL") Then
                        Directory.Delete(updateDir & "SQL")
                    End If
                End Try
            End Using
        End Sub

#Region "Helpers"

        ''' <summary>The menu as the login shows it, with the buttons set for the login office.</summary>
        Private Shared Function OpenMenu() As MenuForm
            Dim menu As New MenuForm()
            menu.Show()
            menu.UpdateMenu()
            Return menu
        End Function

        ''' <summary>
        ''' Opens the sub-menu with its button on the menu, chooses the entry there and takes the
        ''' screen it put on the menu.
        ''' </summary>
        Private Shared Sub OpenFrom(Of T As Form)(ByVal menu As MenuForm, ByVal button As String, ByVal entry As String, ByVal screenType As String)
            Assert.True(FindControl(Of Button)(menu, button).Enabled, button)
            Assert.Empty(Answering(Of T)(Sub() FindControl(Of Button)(menu, button).PerformClick(),
                                         Sub(dialog) FindControl(Of Button)(dialog, entry).PerformClick()))
            TakeHostedScreen(menu, screenType)
        End Sub

        ''' <summary>Opens the dialog of the Tool item, without a message, and closes it.</summary>
        Private Shared Sub Opens(Of T As Form)(ByVal menu As MenuForm, ByVal item As String)
            Dim opened As Boolean = False
            Assert.True(MenuItemOf(menu, item).Enabled, item)
            Assert.Empty(Answering(Of T)(Sub() MenuItemOf(menu, item).PerformClick(),
                                         Sub(dialog)
                                             opened = True
                                             dialog.Close()
                                         End Sub))
            Assert.True(opened, item)
        End Sub

        ''' <summary>
        ''' Takes the screen of the type off the menu (as its 戻る does) and unlocks the menu.
        ''' </summary>
        Private Shared Sub TakeHostedScreen(ByVal menu As MenuForm, ByVal typeName As String)
            Dim screen As Control = menu.Controls.Cast(Of Control)().FirstOrDefault(Function(c) c.GetType().Name = typeName)
            Assert.True(screen IsNot Nothing, typeName & " is not on the menu")
            Assert.True(screen.Visible, typeName)
            menu.Controls.Remove(screen)
            screen.Dispose()
            menu.UpdateMenu()
        End Sub

#End Region

    End Class

End Namespace
