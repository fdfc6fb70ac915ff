Imports System.IO
Imports System.Reflection
Imports System.Reflection.Emit
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business.Converter
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace Converter

    ''' <summary>
    ''' The conversion of a Ver.3 database (MenuController.ConvertMDB -> ConvertManager (026, C#)):
    ''' the old version installed in &lt;root&gt;\..\Kaigo_K (Application\kaigo_k.exe 3.1, kaigo_k.ini with
    ''' the last login office, Db\hotei.mdb with the TB2xxx tables of db/schema_old.sql) is read by
    ''' the Converter DAOs (032) and written over the offices, insurers and users of Db\ebisu.mdb.
    ''' The test makes that folder and removes it again; ebisu.mdb and kaigo_L.xml are put back.
    ''' </summary>
    <Collection("Database")>
    Public Class ConvertManagerTests

        ''' <summary>The rows of the old database: each a table (with its columns where not all are given) and its values.</summary>
        Private Shared ReadOnly OldRows As Object()() = {
            New Object() {"TB2100", "1370000099", "200004", "200603", "旧中央ケアセンター", "1", "1000001", "千代田区千代田1-1", "", "03", "1234", "5678", "1", "0"},
            New Object() {"TB2100", "1370000099", "200604", "999999", "中央ケアセンター", "1", "1000001", "千代田区千代田1-1", "", "03", "1234", "5678", "1", "0"},
            New Object() {"TB2100", "0000000001", "200004", "999999", "見本事業所", "1", "", "", "", "", "", "", "1", "0"},
            New Object() {"TB2200", "1370000099", "43", "200604", "999999", "0", 0, 0, 0, 0, 0, 0},
            New Object() {"TB2300", "131001", "200004", "999999", "千代田区"},
            New Object() {"TB2310", "131001", "11", 90},
            New Object() {"TB2310", "131001", "78", 90},
            New Object() {"TB2410", "0000012345", "00131001", "ｶｲｺﾞ ｲﾁﾛｳ", "介護 一郎", "1945-01-01 00:00:00", "1", "1000001", "千代田区千代田1-1", "", "03", "1111", "2222", "", "", "", "0"},
            New Object() {"TB2420", "0000012345", "00131001", "2024-04-01 00:00:00", "2025-03-31 00:00:00", "21"},
            New Object() {"TB2430 (DB_HHS_BAN, DB_PWI_BAN, DB_HBT_BAN, DB_TKYSTA_YMM, DB_TKYEND_YMM, DB_KYF_PER, DB_STDFTN_GAK)", "0000012345", "00131001", "00", "202404", "999999", 90, 0}}

        <Fact>
        Public Sub ConvertsTheOfficesInsurersAndUsersOfTheOldVersion()
            Foundation.UseApplicationDirectory()
            Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
            Dim oldRoot As String = Path.GetFullPath(Path.Combine(info.GetKaigoPath(), "..", "Kaigo_K"))
            Assert.False(Directory.Exists(oldRoot), oldRoot & " is in the way")
            Dim xmlPath As String = info.GetResourcesDirectory() & "kaigo_L.xml"
            Dim xml As Byte() = File.ReadAllBytes(xmlPath)
            Dim loginNo As String = info.GetLastLoginNo()
            Using New Business.SavedDatabase()
                Try
                    MakeOldVersion(oldRoot, "1370000099")

                    Assert.Equal(ConvertResult.Sucess, ConvertManager.GetInstance().ConvertMDB())

                    ' offices: the newest period of each office, the login office as own office,
                    ' the sample offices "0000..." left out
                    Dim offices As OfficeLedger = OfficeLedger.GetInstance()
                    Assert.Equal(1, offices.GetOfficeCount())
                    Dim office As Office = offices.GetOffice("1370000099")
                    Assert.Equal("中央ケアセンター", office.GetOfficeName())
                    Assert.Equal("03-1234-5678", office.GetOfficeAddress().GetPhoneNumber())
                    Assert.True(office.IsOwnOffice())
                    Dim service As OfficeService = CType(Assert.Single(offices.GetOfficeServices("1370000099", "202404")), OfficeService)
                    Assert.Equal("43", service.GetServiceKindCode())
                    Assert.Equal("1370000099", info.GetLastLoginNo())

                    ' insurers
                    Dim insurances As InsuranceLedger = InsuranceLedger.GetInstance()
                    Assert.Equal(1, insurances.GetInsuranceCount())
                    Dim insurance As Insurance = insurances.GetInsurance("131001", "202404")
                    Assert.Equal("千代田区", insurance.GetInsuranceName())
                    Assert.Equal(90S, insurance.GetInsuranceService("11").GetBaseServiceExpenseRate())
                    Assert.Equal(90S, insurance.GetInsuranceService("78").GetBaseServiceExpenseRate())

                    ' users with their insurance and care state
                    Dim users As UserLedger = UserLedger.GetInstance()
                    Assert.Equal(1, users.GetUserCount())
                    Dim user As User = users.GetUser("0000012345", "00131001")
                    Assert.Equal("介護 一郎", user.GetName())
                    Assert.True(user.IsMan())
                    Assert.Equal("03-1111-2222", user.GetAddress().GetPhoneNumber())
                    Assert.Equal(90S, CType(Assert.Single(user.GetUserInsurances()), UserInsurance).GetBenefitRate())
                    Assert.Equal("要介護１", CType(Assert.Single(user.GetUserCareStates("202404")), UserCareState).GetCareStateName())

                    Assert.True(info.IsConverted())
                Finally
                    If Directory.Exists(oldRoot) Then Directory.Delete(oldRoot, True)
                    info.SetLastLoginNo(loginNo)
                    File.WriteAllBytes(xmlPath, xml)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' The old version's Application\kaigo_k.exe in appDir: an empty assembly with the given
        ''' file version.
        ''' </summary>
        Friend Shared Sub MakeOldExe(ByVal appDir As String, ByVal version As Version)
            Dim name As New AssemblyName("kaigo_k")
            name.Version = version
            Dim exe As AssemblyBuilder = AppDomain.CurrentDomain.DefineDynamicAssembly(name, AssemblyBuilderAccess.Save, appDir)
            exe.DefineDynamicModule("kaigo_k.exe", "kaigo_k.exe")
            exe.DefineVersionInfoResource()
            exe.Save("kaigo_k.exe")
        End Sub

        ''' <summary>
        ''' The old version as ApplicationInfo finds it: Application\kaigo_k.exe with file version
        ''' 3.1.0.0 (an empty assembly made here), Application\kaigo_k.ini with [LASTLOGIN] ID, and
        ''' Db\hotei.mdb made by sqlite3 from db/schema_old.sql, with the rows above.
        ''' </summary>
        Private Shared Sub MakeOldVersion(ByVal oldRoot As String, ByVal loginNo As String)
            Dim appDir As String = Path.Combine(oldRoot, "Application")
            Dim dbDir As String = Path.Combine(oldRoot, "Db")
            Directory.CreateDirectory(appDir)
            Directory.CreateDirectory(dbDir)

            MakeOldExe(appDir, New Version(3, 1, 0, 0))

            File.WriteAllText(Path.Combine(appDir, "kaigo_k.ini"), "[LASTLOGIN]" & vbCrLf & "ID=" & loginNo & vbCrLf)

            Dim schema As String = Path.Combine(oldRoot, "..", "db", "schema_old.sql")
            Dim database As String = Path.Combine(dbDir, "hotei.mdb")
            Dim start As New ProcessStartInfo("sqlite3", "-bail """ & database & """ "".read '" & schema & "'""")
            start.UseShellExecute = False
            start.RedirectStandardError = True
            Using sqlite As Process = Process.Start(start)
                Dim errors As String = sqlite.StandardError.ReadToEnd()
                sqlite.WaitForExit()
                Assert.True(sqlite.ExitCode = 0, errors)
            End Using
            Using con As New System.Data.OleDb.OleDbConnection("Data Source=" & database)
                con.Open()
                For Each row As Object() In OldRows
                    Dim marks As String = String.Join(", ", Enumerable.Repeat("?", row.Length - 1))
                    Business.SavedDatabase.Command(con, "INSERT INTO " & CStr(row(0)) & " VALUES (" & marks & ")", row.Skip(1).ToArray()).ExecuteNonQuery()
                Next
            End Using
        End Sub

    End Class

End Namespace
