Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Kaigo.Tests.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Menu
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace Menu

    ''' <summary>
    ''' What the menu tests share: the settings and ini files they put back, the menu items
    ''' (MenuItem, reached by name as the form holds them) and an own office to log in to.
    ''' </summary>
    Friend Module MenuScreens

        ''' <summary>The menu item (ツール / ヘルプ) of the form with the name.</summary>
        Friend Function MenuItemOf(ByVal form As Form, ByVal name As String) As MenuItem
            Dim member As PropertyInfo = form.GetType().GetProperty(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
            Return CType(member.GetValue(form, Nothing), MenuItem)
        End Function

        ''' <summary>A file of the Application folder (kaigo_l.ini ...).</summary>
        Friend Function ApplicationFile(ByVal name As String) As String
            Return Path.Combine(Application.StartupPath, name)
        End Function

        ''' <summary>The open, visible windows of the type.</summary>
        Friend Function OpenWindows(Of T As Form)() As List(Of T)
            Return Application.OpenForms.OfType(Of T)().Where(Function(f) f.Visible).ToList()
        End Function

    End Module

    ''' <summary>
    ''' Keeps the contents of files (the ini files, which the kernel32 stand-in reads and writes
    ''' directly) and puts them back on Dispose.
    ''' </summary>
    Friend NotInheritable Class SavedFiles
        Implements IDisposable

        Private ReadOnly contents As New Dictionary(Of String, Byte())

        Public Sub New(ByVal ParamArray files As String())
            For Each file As String In files
                contents(file) = If(System.IO.File.Exists(file), System.IO.File.ReadAllBytes(file), Nothing)
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each saved As KeyValuePair(Of String, Byte()) In contents
                If saved.Value Is Nothing Then
                    System.IO.File.Delete(saved.Key)
                Else
                    System.IO.File.WriteAllBytes(saved.Key, saved.Value)
                End If
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Keeps what the menu writes into kaigo_L.xml (last login, password, optimisation and update
    ''' dates) and writes it back through ApplicationInfo, which holds the file in memory.
    ''' </summary>
    Friend NotInheritable Class SavedSettings
        Implements IDisposable

        Private ReadOnly info As ApplicationInfo = ApplicationInfo.GetInstance()
        Private ReadOnly lastLogin As String = info.GetLastLoginNo()
        Private ReadOnly password As String = info.GetLoginPassword()
        Private ReadOnly optimized As String = info.GetLastOptimizationDate()
        Private ReadOnly updated As String = info.GetLastUpdateDate()

        Public Sub Dispose() Implements IDisposable.Dispose
            info.SetLastLoginNo(lastLogin)
            info.SetLoginPassword(password)
            info.SetLastOptimizationDate(optimized)
            info.SetUpdateDate(updated)
        End Sub
    End Class

    ''' <summary>
    ''' An own office in the ledger (訪問介護 11 with social-welfare reduction, 居宅介護支援 43) with
    ''' an insurer, a user and the unit master, ledger and master in use, logged in as
    ''' the menu logs in (MenuController.SetLoginOffice, last-login-no). Dispose puts back the
    ''' database, the settings of kaigo_L.xml and the login.
    ''' </summary>
    Friend NotInheritable Class MenuOffice
        Implements IDisposable

        Friend Const OfficeNo As String = "1300000271"

        Private ReadOnly database As SavedDatabase
        Private ReadOnly settings As SavedSettings

        Public Sub New()
            Foundation.UseApplicationDirectory()
            database = New SavedDatabase()
            settings = New SavedSettings()
            ServiceMaster.GetInstance().LoadCareServiceMaster(Path.GetFullPath(Path.Combine(Application.StartupPath, _
                "..", "..", "tests", "Kaigo.Tests", "Business", "Data", "KM240401.csv")))

            Dim office As New Office()
            office.SetOfficeNo(OfficeNo)
            office.SetOfficeName("メニューテスト事業所")
            office.SetOwnOffice(True)
            Dim visit As New OfficeService(ServiceType.CareService, "11", "202404")
            visit.SetSocialWelfareReduction(True)
            office.AddOfficeService(visit, Office.buttonModule.Create)
            office.AddOfficeService(New OfficeService(ServiceType.CareService, "43", "202404"), Office.buttonModule.Create)
            OfficeLedger.GetInstance().RegistOffice(office)
            SavedDatabase.Execute("INSERT INTO T2HKN01 (DB_PWI_BAN, DB_TKYSTA_YMM, DB_TKYEND_YMM, DB_HKSNAM_KNJ, DB_TIK_KBN, DB_HKS_KBN) VALUES (?, ?, ?, ?, ?, ?)",
                                  "00131011", "202404", "999999", "テスト市", "1", "1")
            SavedDatabase.Execute("INSERT INTO T2RYS01 (DB_HHS_BAN, DB_PWI_BAN, DB_SEQ_BAN, DB_FGN_KNA, DB_NAM_KNJ, DB_BTH_YMD, DB_SEX_COD) VALUES (?, ?, ?, ?, ?, ?, ?)",
                                  "0000027101", "00131011", 1, "ﾒﾆｭｰ ﾀﾛｳ", "メニュー太郎", "19400101", "1")

            ' The ledger and the master are in use (台帳 and マスタ set these when first opened),
            ' so the menu is not limited to LimitedMenu.html.
            Call New MenuController().UpdateOfficeLedgerUseAndMasterUse("1")

            Call New MenuController().SetLoginOffice(OfficeNo)
            ApplicationInfo.GetInstance().SetLastLoginNo(OfficeNo)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Call New MenuController().SetLoginOffice(Nothing)
            settings.Dispose()
            database.Dispose()
        End Sub
    End Class

End Namespace
