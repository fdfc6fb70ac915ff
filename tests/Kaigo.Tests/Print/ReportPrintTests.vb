Imports System.IO
Imports System.Text
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Print
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO

Namespace Print

    ''' <summary>
    ''' The printed reports (013) as the screens call their ReportPrint classes: each writes
    ''' Application\Report\&lt;name&gt;.csv and hands it with the layout &lt;name&gt;.xml to ReportPrinter.dll,
    ''' whose stand-in spools each job to &lt;root&gt;\Spool\NNNNNN-KK-&lt;layout&gt;.csv. Each test enters its
    ''' data through the business classes and reads the spooled CSV (Shift-JIS, every field quoted).
    ''' Offices and users get numbers of their own, because the ledgers keep what they have read.
    ''' </summary>
    <Collection("Database")>
    Public Class ReportPrintTests

        Private Const Month As String = "202404"

        ''' <summary>
        ''' PrintForm prints an invoice as one capsule of its sheets: the basic sheet (Basic2) holds
        ''' the first 14 service lines, the detail sheet (Detail) the lines after them.
        ''' </summary>
        <Fact>
        Public Sub InvoiceBasicAndDetailSheetsHoldTheLinesEntered()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice("1300000132")
                ClearSpool()
                Dim style As IStyleInvoice = NewInvoice(NewUser("0000130002", "請求 次郎"), 1)
                Dim styles As IList = New ArrayList()
                styles.Add(style)

                ' PrintForm.btn_Print_Select_Click (not style 09): four sheets joined into one capsule
                Dim report As String = ReportFolder() & "\"
                Call New BasicReportPrint(New Control()).Print2(2, styles)
                Call New DetailReportPrint().Print(2, styles)
                Call New SpecificReportPrint().Print(2, styles)
                Call New RecuperationReportPrint(New Control()).Print(2, styles)
                Dim csv As String = report & "Basic2.csv"
                For Each name As String In New String() {"Detail", "Specific", "Recuperation"}
                    If File.Exists(report & name & ".csv") Then csv &= "|" & report & name & ".csv"
                Next
                PrintFileUnite.ReportCapsule(csv, report & "Basic2.xml|" & report & "Detail.xml|" & report & "Specific.xml|" & _
                                             report & "Recuperation.xml", report & "Riyousyasentaku.xml")
                PrintFileUnite.DoReportPrintXcp(report & "Riyousyasentaku.xml", 1, "1")

                Dim basic As String = Spooled("Basic2")
                Assert.StartsWith("XML_ID=""Basic2"" XML_File=""Basic2.xml""", basic)
                Assert.Contains("""0000130002"",""ｲﾝｻﾂ ﾀﾛｳ"",""請求 次郎""", basic)
                Assert.Contains("""11-1111"",""身体介護１""", basic)
                Dim detail As String = Spooled("Detail")
                Assert.StartsWith("XML_ID=""Detail"" XML_File=""Detail.xml""", detail)
                Assert.Contains("""11-1211"",""身体介護２"",""258""", detail)
                Assert.DoesNotContain("""11-1111""", detail)
            End Using
        End Sub

        ''' <summary>
        ''' The detail sheet of several invoices holds the later invoice's lines after 14 when
        ''' an earlier invoice needs no detail sheet; that invoice printed alone writes no detail sheet.
        ''' </summary>
        <Fact>
        Public Sub DetailSheetHoldsALaterInvoiceAfterOneWithoutDetailSheet()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice("1300000137")
                Dim styles As IList = New ArrayList()
                styles.Add(StyleInvoiceFactory.GetBasicInfoInvoice(Month, 1, "03", NewUser("0000130007", "明細 一郎")))
                styles.Add(NewInvoice(NewUser("0000130008", "明細 二郎"), 2))

                Call New DetailReportPrint().Print(2, styles)

                Dim detail As String = File.ReadAllText(ReportFolder() & "/Detail.csv", Encoding.GetEncoding(932))
                Assert.Contains("""11-1211"",""身体介護２"",""258""", detail)

                Call New DetailReportPrint().Print(1, New ArrayList From {styles(0)})
                Assert.False(File.Exists(ReportFolder() & "/Detail.csv"))
            End Using
        End Sub

        ''' <summary>
        ''' The specific-consultation sheet of a style-06 invoice whose consultation names a medical care
        ''' that the master lacks: the master's error reaches the caller, as the recuperation sheets' errors do.
        ''' </summary>
        <Fact>
        Public Sub SpecificSheetPassesOnAMissingMedicalCare()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice("1300000138")
                Dim style As OptionStyleInvoice = CType(StyleInvoiceFactory.GetBasicInfoInvoice(Month, 1, "06", NewUser("0000130009", "特定 九郎")), OptionStyleInvoice)
                Dim total As New TotalInfo()
                total.SetServiceKindCode("23")
                style.UpdateTotalInfo(total)
                Dim consultation As New SpecificConsultation()
                consultation.SetWoundName("肺炎")
                consultation.SetIdentificationNo("99")
                style.AddConsultation(consultation)

                Dim ex As Exception = Assert.Throws(Of Solratra.Zalvaria.Jigyosyo.Business.BusinessException)( _
                    Sub() Call New SpecificReportPrint().Print(1, New ArrayList From {style}))
                Assert.Equal("該当する特定診療費が見つかりません。", ex.Message)
            End Using
        End Sub

        ''' <summary>
        ''' The invoice list of an untransmitted claim (InvoiceListPrintForm over the claim's
        ''' SenderInvoiceInfo) holds each invoice's user and totals.
        ''' </summary>
        <Fact>
        Public Sub InvoiceListHoldsTheInvoicesOfTheClaim()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice("1300000133")
                ClearSpool()
                UserLedger.GetInstance().RegistUser(NewUser("0000130003", "請求 三郎"))
                Dim user As User = UserLedger.GetInstance().GetUser("0000130003", "00131001")
                Dim office As Office = OfficeLedger.GetInstance().GetLoginOffice()
                Dim claim As ClaimYear = ClaimYearInfo.GetInstance().GetPossibleRegisterClaimNo("7111", Month, office)
                NewInvoice(user, claim.GetInvoiceYmmSeqNo()).SaveStyle()

                Dim untransmitted As ClaimYear = CType(Assert.Single(ClaimYearInfo.GetInstance().GetUntransmissions(office, "7111")), ClaimYear)
                Call New InvoiceListReportPrint().Print(SenderFactory.GetSenderInvoiceInfo(untransmitted).GetInvoiceStyles("03"))

                Dim list As String = Spooled("InvoiceList")
                Assert.StartsWith("""H1"",""1300000133""", list)
                ' 14 × 163 + 258 units; cost at 10 yen a unit; 90 % claimed
                Assert.Contains("""D1"",""令和06年04月"",""0000130003"",""00131001"",""請求 三郎"",""2,540"",""25,400"",""22,860""", list)
            End Using
        End Sub

        ''' <summary>The re-examination request lists each request with the user's name from the ledger.</summary>
        <Fact>
        Public Sub ReexaminationRequestHoldsTheRequestEntered()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice("1300000134")
                ClearSpool()
                UserLedger.GetInstance().RegistUser(NewUser("0000130004", "再審 四郎"))
                ' SaishinsaControl.PrintReexaminationRequest: the requests of the list
                Dim detail As New UnitageNotificationDetail()
                detail.SetOfficeNo("1300000134")
                detail.SetInsuranceNo("00131001")
                detail.SetInsuredNo("0000130004")
                detail.SetServiceYM(Month)
                detail.SetServiceKindCode("11")
                detail.SetServiceItemCode("1111")
                Dim request As New ReexaminationRequest()
                request.SetStyleNo("03")
                request.SetUnitageNotificationDetail(detail)
                request.SetRequestUnitage(1450)
                request.SetRequestTargetItem("01")
                request.SetRequestReason("02")
                Dim requests As IList = New ArrayList()
                requests.Add(request)

                Call New ReexaminationReportPrint().Print(requests)

                Dim report As String = Spooled("ReexaminationReport")
                Assert.Contains("""1300000134""", report.Split(ControlChars.Lf)(0))
                Assert.Contains("""D1"",""00131001"",""0000130004"",""再審 四郎"",""令和06年04月"",""11-1111"",""1,450"",""0102""", report)
            End Using
        End Sub

        ''' <summary>
        ''' The social-welfare reduction list of a claim month holds each reduced user's burden,
        ''' reduction and burden after it (UI.Promotion.UserPrintForm).
        ''' </summary>
        <Fact>
        Public Sub ReductionListHoldsTheReductionOfTheUser()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice("1300000135")
                ClearSpool()
                UserLedger.GetInstance().RegistUser(NewUser("0000130005", "減額 五郎"))
                ' the user's 通所介護 invoice of 2024/04 with its reduction, sent in claim month 2024/05
                Business.SavedDatabase.Execute("INSERT INTO T3INF01 (DB_JGS_BAN, DB_TSY_YMM, DB_SKYYMMJUN_BAN, DB_KKNJHOSKB_BAN, DB_SKY_YMM) VALUES (?, ?, ?, ?, ?)", _
                    "1300000135", Month, 1, "7111", "202405")
                Business.SavedDatabase.Execute("INSERT INTO T3RED01 (DB_JGS_BAN, DB_SVSTKY_YMM, DB_SKYYMMJUN_BAN, DB_YSK_BAN, DB_HHS_BAN, DB_PWI_BAN, DB_SVSSYU_COD, " & _
                    "DB_SKYHKN_COD, DB_RED_PER, DB_ALLFTN_GAK, DB_RED_GAK, DB_REDFTN_GAK, DB_EATFTN_GAK, DB_SIPFTN_GAK, DB_EATRED_GAK, DB_SIPRED_GAK) " & _
                    "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", _
                    "1300000135", Month, 1, "21", "0000130005", "00131001", "15", "00131001", 250, 12000, 3000, 9000, 0, 0, 0, 0)
                Dim promotion As IMunicipalityPromotion = New MunicipalityPromotion("2024", ServiceKindMaster.GetInstance().GetRecentServiceKind("15"))
                promotion.CreateMonthlyInfo("202405")
                Dim style As New IdentificationNo()
                style.SetStyleNo("21")

                Call New ReductionInfoListReportPrint().Print(promotion, "202405", Month, style)

                Dim list As String = Spooled("ReductionInfoList")
                Assert.StartsWith("""H1"",""1300000135"",""印刷テスト事業所"",""令和06年04月""", list)
                Assert.Contains("""D1"",""1"",""0000130005"",""00131001"",""減額 五郎"",""25.0"",""15""", list)
                Assert.Contains("""12,000"",""3,000"",""9,000""", list)
            End Using
        End Sub

        ''' <summary>
        ''' A layout missing from Application\Report: the printer refuses the job (code 1) and the
        ''' report throws PrintException, which the screens show; the data file is removed all the same.
        ''' </summary>
        <Fact>
        Public Sub AMissingLayoutGivesPrintException()
            Dim layout As String = ReportFolder() & "/Users.xml"
            Using New Business.SavedDatabase()
                ClearSpool()
                File.Move(layout, layout & ".away")
                Try
                    Dim ex As PrintException = Assert.Throws(Of PrintException)( _
                        Sub() Call New UsersReportPrint().Print("令和06年04月", New ArrayList()))

                    Assert.Equal(1, ex.ErrCode)
                    Assert.Equal("l", ex.ChohyoName)
                    Assert.Contains("Users.xml", ex.ErrMsg)
                    Assert.False(File.Exists(ReportFolder() & "/Users.csv"))
                    Assert.Empty(Directory.GetFiles(SpoolFolder(), "*.csv"))
                Finally
                    File.Move(layout & ".away", layout)
                End Try
            End Using
        End Sub

#Region "Spool"

        Private Shared Function ReportFolder() As String
            Return Application.StartupPath & "/Report"
        End Function

        Private Shared Function SpoolFolder() As String
            Return Path.Combine(Path.GetDirectoryName(Application.StartupPath), "Spool")
        End Function

        ''' <summary>The spool folder is shared by every print: emptied before each test.</summary>
        Private Shared Sub ClearSpool()
            Foundation.UseApplicationDirectory()
            If Directory.Exists(SpoolFolder()) Then
                For Each file As String In Directory.GetFiles(SpoolFolder())
                    System.IO.File.Delete(file)
                Next
            End If
        End Sub

        ''' <summary>The one CSV spooled for the layout.</summary>
        Private Shared Function Spooled(ByVal layout As String) As String
            Dim file As String = Assert.Single(Directory.GetFiles(SpoolFolder(), "*-" & layout & ".csv"))
            Return System.IO.File.ReadAllText(file, Encoding.GetEncoding(932))
        End Function

#End Region

#Region "Offices, users, invoices"

        ''' <summary>
        ''' The login office (own office, 訪問介護 from 2024/04), the unit-count master of 2024/04 (KM
        ''' file) and the style of service kind 11 (様式 03, which the seeded control master leaves
        ''' empty), as tests/Kaigo.Tests/Invoice does; undone on Dispose.
        ''' </summary>
        Private NotInheritable Class LoginOffice
            Implements IDisposable

            Private ReadOnly kind As ServiceKind

            Public Sub New(ByVal officeNo As String)
                Foundation.UseApplicationDirectory()
                LoadCareServiceMaster()
                kind = ServiceKindMaster.GetInstance().GetServiceKind(ServiceType.CareService, "11", Month)
                kind.SetIdentificationNo("03")
                OfficeLedger.GetInstance().RegistOffice(NewOffice(officeNo, "印刷テスト事業所"))
                OfficeLedger.GetInstance().SetLoginOffice(officeNo)
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                OfficeLedger.GetInstance().SetLoginOffice(Nothing)
                kind.SetIdentificationNo(String.Empty)
            End Sub
        End Class

        Private Shared Sub LoadCareServiceMaster()
            Foundation.UseApplicationDirectory()
            ServiceMaster.GetInstance().LoadCareServiceMaster(Path.GetFullPath(Path.Combine(Application.StartupPath, _
                "..", "..", "tests", "Kaigo.Tests", "Business", "Data", "KM240401.csv")))
        End Sub

        ''' <summary>An own office with 訪問介護 (kind 11) from 2024/04.</summary>
        Private Shared Function NewOffice(ByVal officeNo As String, ByVal name As String) As Office
            Dim office As New Office()
            office.SetOfficeNo(officeNo)
            office.SetOfficeName(name)
            office.SetOwnOffice(True)
            office.AddOfficeService(New OfficeService(ServiceType.CareService, "11", Month), Office.buttonModule.Create)
            Return office
        End Function

        ''' <summary>A man insured by 131001 at 90 % from 2024/04, care level 1 for a year.</summary>
        Private Shared Function NewUser(ByVal insuredNo As String, ByVal name As String) As User
            Dim user As New User()
            user.SetInsuredNo(insuredNo)
            user.SetInsuranceNo("00131001")
            user.SetName(name)
            user.SetHurigana("ｲﾝｻﾂ ﾀﾛｳ")
            user.SetBirthDay("19450101")
            user.SetGender(User.Gender.Man)
            Dim insurance As New UserInsurance()
            insurance.SetStartMonth(Month)
            insurance.SetEndMonth("999999")
            insurance.SetBenefitRate(90)
            user.AddUserInsurance(insurance)
            user.AddUserCareState(New UserCareState("20240401", "20250331", "21"))
            Return user
        End Function

        ''' <summary>
        ''' A style-03 invoice as MeisaiControl and SyukeiHoumonTsuusyoControl enter it: 14 lines of
        ''' 11-1111 and one of 11-1211 (one visit each), totals at 10 yen a unit.
        ''' </summary>
        Private Shared Function NewInvoice(ByVal user As User, ByVal claimNo As Integer) As IStyleInvoice
            Dim style As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(Month, claimNo, "03", user)
            For line As Integer = 1 To 15
                Dim service As CareService = ServiceMaster.GetInstance().GetInvoiceCareService("11", If(line < 15, "1111", "1211"), Month)
                style.CheckBeforeAdd(service)
                Dim detail As New DetailInfo()
                detail.SetCareService(service)
                detail.SetServiceKindCode("11")
                detail.SetServiceItemCode(If(line < 15, "1111", "1211"))
                detail.SetUnitage(style.GetSyntheticUnit(service))
                detail.SetServiceCount(1)
                detail.SetServiceUnitage(detail.GetUnitage())
                style.AddDetailInfo(detail)
            Next
            style.CheckDetailList()
            Dim total As TotalInfo = CType(Assert.Single(style.CreateTotalInfo()), TotalInfo)
            total.SetServiceDays(15)
            total.SetPlanUnits(3000)
            total.SetUnitPrice(1000)
            style.UpdateTotalInfo(style.CalcTotalInfo(total, Nothing))
            style.CheckUsePublicExpense()
            style.ComparePublicExpenseWeightedAmount()
            Return style
        End Function

#End Region

    End Class

End Namespace
