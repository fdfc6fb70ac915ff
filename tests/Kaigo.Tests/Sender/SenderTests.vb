Imports System.IO
Imports System.Text
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.IO

Namespace Sender

    ''' <summary>
    ''' The claim years (T3INF01) and the transmission file of a claim month (J18) and its
    ''' cancellation (J19) through ClaimYearInfo, SenderFactory and the Sender*Info classes (038), in
    ''' the order SenderPrepareControl (030) calls them through SenderController: the untransmitted
    ''' claims of the login office, their send info, SetClaimDataToClaimYear, CreateCSVFile (into the
    ''' work folder, then moved to the chosen folder), UpdateClaimYears; the cancel sets claim month
    ''' 999999 and empties file name, date and version.
    ''' </summary>
    <Collection("Database")>
    Public Class SenderTests

        Private Const OfficeNo As String = "1300000038"
        Private Const Month As String = "202404"
        Private Const ClaimMonth As String = "202405"

        ''' <summary>
        ''' InvoiceController: a claim number per service month and job (7111, 7113), found again while
        ''' untransmitted; ScreenControl removes the claims that hold no invoice.
        ''' </summary>
        <Fact>
        Public Sub ClaimYearsAreNumberedFoundAndRemovedWhenEmpty()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim office As Office = OfficeLedger.GetInstance().GetLoginOffice()
                Dim info As ClaimYearInfo = ClaimYearInfo.GetInstance()
                Assert.Equal(1, info.GetPossibleRegisterClaimNo("7111", Month, office).GetInvoiceYmmSeqNo())
                Assert.Equal(2, info.GetPossibleRegisterClaimNo("7113", Month, office).GetInvoiceYmmSeqNo())
                Assert.Equal(1, info.GetPossibleRegisterClaimNo("7111", Month, office).GetInvoiceYmmSeqNo())
                Dim found As ClaimYear = CType(Assert.Single(info.GetUntransmissions(office, "7111")), ClaimYear)
                Assert.Equal("999999", found.GetClaimMonth())
                Assert.Equal(Month, found.GetServiceMonth())

                info.DeleteUnnecessaryClaimYearsInvoice(office, String.Empty, New ArrayList())

                Assert.Empty(info.GetUntransmissions(office, "7111"))
                Assert.Empty(info.GetUntransmissions(office, "7113"))
            End Using
        End Sub

        ''' <summary>
        ''' J18: two saved home-visit invoices of 2024/04 give one transmission file SE404405.csv in the
        ''' chosen folder (control record, the summed invoice information, each invoice's records, end
        ''' record) and the claim is marked transmitted with claim month, file name and date.
        ''' </summary>
        <Fact>
        Public Sub TheTransmissionFileIsWrittenAndTheClaimMarkedTransmitted()
            Dim folder As String = Path.Combine(Path.GetTempPath(), "sender-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(folder)
            Try
                Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                    SaveInvoice("0000038001")
                    SaveInvoice("0000038002")
                    Dim office As Office = OfficeLedger.GetInstance().GetLoginOffice()

                    ' SetDataToInvoiceUntransmissions, SetClaimDataToClaimYear
                    Dim untransmitted As ClaimYear = CType(Assert.Single(ClaimYearInfo.GetInstance().GetUntransmissions(office, "7111")), ClaimYear)
                    Dim info As ISenderInvoiceInfo = SenderFactory.GetSenderInvoiceInfo(untransmitted)
                    Assert.Equal(2, info.GetInvoiceAndInvoiceSevenInfo().GetCount())
                    Dim claimYear As ClaimYear = info.GetClaimYear()
                    claimYear.SetClaimMonth(ClaimMonth)
                    claimYear.SetClaimFileName(claimYear.CreationClaimFileName())
                    claimYear.SetClaimVersion(ApplicationInfo.GetInstance().GetZalvariaVersion())
                    claimYear.SetClaimDate("20240510093000")
                    info.SetClaimYear(claimYear)

                    ' CreateDirectory, CreateCSVFile (a chosen folder: FD medium, no archive), UpdateClaimYears
                    SenderApplicationInfo.CreateWorkOfficeDirectory()
                    Assert.True(info.CreateCSVFile(CommonConst.MEDIUM_TYPE_FD, False))
                    FileManipulator.MoveFiles(FileManipulator.FindFiles(SenderApplicationInfo.GetWorkOfficeDirectory(), "*.csv"), folder & "\", True)
                    ClaimYearInfo.GetInstance().UpdateClaimYears(New ArrayList(New ClaimYear() {claimYear}))

                    Dim lines As String() = File.ReadAllLines(Path.Combine(folder, "SE404405.csv"), Encoding.GetEncoding("Shift_JIS"))
                    Dim control As String() = lines(0).Split(","c)
                    Assert.Equal(New String() {"1", "1", "0", CStr(lines.Length - 2), "711", "0", "000000", OfficeNo, "13", "4", ClaimMonth, "0"}, control)
                    ' the invoice information: 2 invoices, 2 × 652 units, cost 2 × 6520, insurance 2 × 5868, users 2 × 652
                    Dim summary As String = lines(1).Replace("""", "")
                    Assert.StartsWith("2,2,01," & Month & "," & OfficeNo & ",1,00,01,2,1304,13040,11736,0,1304,", summary)
                    Assert.Contains(lines, Function(line) line.Contains("0000038001"))
                    Assert.Contains(lines, Function(line) line.Contains("0000038002"))
                    Assert.Equal("3," & lines.Length, lines(lines.Length - 1))

                    Assert.Empty(ClaimYearInfo.GetInstance().GetUntransmissions(office, "7111"))
                    Dim sent As ClaimYear = CType(Assert.Single(ClaimYearInfo.GetInstance().GetTransmissions(office)), ClaimYear)
                    Assert.Equal(ClaimMonth, sent.GetClaimMonth())
                    Assert.Equal("SE404405", sent.GetClaimFileName())
                    Assert.Equal("20240510093000", sent.GetClaimDate())
                End Using
            Finally
                Directory.Delete(folder, True)
            End Try
        End Sub

        ''' <summary>J19: cancelling a transmitted claim sets it back to untransmitted (claim month 999999).</summary>
        <Fact>
        Public Sub CancellingATransmittedClaimSetsItBack()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim office As Office = OfficeLedger.GetInstance().GetLoginOffice()
                Dim claimYear As ClaimYear = ClaimYearInfo.GetInstance().GetPossibleRegisterClaimNo("7111", Month, office)
                claimYear.SetClaimMonth(ClaimMonth)
                claimYear.SetClaimFileName(claimYear.CreationClaimFileName())
                claimYear.SetClaimDate("20240510093000")
                ClaimYearInfo.GetInstance().UpdateClaimYears(New ArrayList(New ClaimYear() {claimYear}))

                ' btn_Cancellation_Click: the selected transmitted claim, SetDataToCancelClaimYear, UpdateClaimYears
                Dim cancel As ClaimYear = CType(Assert.Single(ClaimYearInfo.GetInstance().GetTransmissions(office)), ClaimYear)
                cancel.SetClaimMonth("999999")
                cancel.SetClaimFileName(String.Empty)
                cancel.SetClaimDate(String.Empty)
                cancel.SetClaimVersion(String.Empty)
                ClaimYearInfo.GetInstance().UpdateClaimYears(New ArrayList(New ClaimYear() {cancel}))

                Assert.Empty(ClaimYearInfo.GetInstance().GetTransmissions(office))
                Dim back As ClaimYear = CType(Assert.Single(ClaimYearInfo.GetInstance().GetUntransmissions(office, "7111")), ClaimYear)
                Assert.Equal(claimYear.GetInvoiceYmmSeqNo(), back.GetInvoiceYmmSeqNo())
            End Using
        End Sub

#Region "Office, users and invoices"

        ''' <summary>
        ''' A style-03 invoice of 4 visits of 11-1111 (163 units, 10.00 yen) for a new user insured by
        ''' 131001 at 90 %, saved under the claim number ClaimYearInfo gives (InvoiceController,
        ''' MeisaiControl, SyukeiHoumonTsuusyoControl).
        ''' </summary>
        Private Shared Sub SaveInvoice(ByVal insuredNo As String)
            Dim user As New User()
            user.SetInsuredNo(insuredNo)
            user.SetInsuranceNo("00131001")
            user.SetName("送信 太郎")
            user.SetHurigana("ｿｳｼﾝ ﾀﾛｳ")
            user.SetBirthDay("3200101")
            user.SetGender(User.Gender.Man)
            Dim insurance As New UserInsurance()
            insurance.SetStartMonth(Month)
            insurance.SetEndMonth("999999")
            insurance.SetBenefitRate(90)
            user.AddUserInsurance(insurance)
            user.AddUserCareState(New UserCareState("20240401", "20250331", "21"))
            UserLedger.GetInstance().RegistUser(user)
            user = UserLedger.GetInstance().GetUser(insuredNo, "00131001")

            Dim claim As ClaimYear = ClaimYearInfo.GetInstance().GetPossibleRegisterClaimNo("7111", Month, OfficeLedger.GetInstance().GetLoginOffice())
            Dim style As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(Month, claim.GetInvoiceYmmSeqNo(), "03", user)
            Dim service As CareService = ServiceMaster.GetInstance().GetInvoiceCareService("11", "1111", Month)
            style.CheckBeforeAdd(service)
            Dim detail As New DetailInfo()
            detail.SetCareService(service)
            detail.SetServiceKindCode("11")
            detail.SetServiceItemCode("1111")
            detail.SetUnitage(style.GetSyntheticUnit(service))
            detail.SetServiceCount(4)
            detail.SetServiceUnitage(detail.GetUnitage() * 4)
            style.AddDetailInfo(detail)
            Dim total As TotalInfo = CType(Assert.Single(style.CreateTotalInfo()), TotalInfo)
            total.SetServiceDays(4)
            total.SetPlanUnits(2000)
            total.SetUnitPrice(1000)
            style.UpdateTotalInfo(style.CalcTotalInfo(total, Nothing))
            style.SaveStyle()
        End Sub

        ''' <summary>
        ''' The login office (own office with 訪問介護 from 2024/04, also the last login number that names
        ''' the work folder), the unit-count master of 2024/04 (KM file) and the style of service kind 11
        ''' (様式 03, which the seeded control master leaves empty); undone on Dispose.
        ''' </summary>
        Private NotInheritable Class LoginOffice
            Implements IDisposable

            Private ReadOnly kind As ServiceKind
            Private ReadOnly lastLoginNo As String = ApplicationInfo.GetInstance().GetLastLoginNo()

            Public Sub New()
                Foundation.UseApplicationDirectory()
                ServiceMaster.GetInstance().LoadCareServiceMaster(Path.GetFullPath(Path.Combine(System.Windows.Forms.Application.StartupPath, _
                    "..", "..", "tests", "Kaigo.Tests", "Business", "Data", "KM240401.csv")))
                kind = ServiceKindMaster.GetInstance().GetServiceKind(ServiceType.CareService, "11", Month)
                kind.SetIdentificationNo("03")

                Dim office As New Office()
                office.SetOfficeNo(OfficeNo)
                office.SetOfficeName("送信テスト事業所")
                office.SetOwnOffice(True)
                office.AddOfficeService(New OfficeService(ServiceType.CareService, "11", Month), Office.buttonModule.Create)
                OfficeLedger.GetInstance().RegistOffice(office)
                OfficeLedger.GetInstance().SetLoginOffice(OfficeNo)
                ApplicationInfo.GetInstance().SetLastLoginNo(OfficeNo)
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                If Directory.Exists(SenderApplicationInfo.GetWorkOfficeDirectory()) Then
                    SenderApplicationInfo.DeleteWorkOfficeDirectory()
                End If
                ApplicationInfo.GetInstance().SetLastLoginNo(lastLoginNo)
                OfficeLedger.GetInstance().SetLoginOffice(Nothing)
                kind.SetIdentificationNo(String.Empty)
            End Sub
        End Class

#End Region

    End Class

End Namespace
