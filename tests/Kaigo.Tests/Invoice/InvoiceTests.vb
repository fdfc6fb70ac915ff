Imports System.IO
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO

Namespace Invoice

    ''' <summary>
    ''' The invoices (請求明細書) through the style classes (021) and the invoice DAOs (009)
    ''' as 001's InvoiceController and pages call them, for a home-visit invoice (style 03) of the login
    ''' office: one 訪問介護 line (11-1111 身体介護１, 163 units, from the KM master file) entered as
    ''' MeisaiControl does, totals as SyukeiHoumonTsuusyoControl computes them, save, open, modify,
    ''' delete; plus the rules the totals and reductions rest on. ClaimYearInfo (038) is not in the build
    ''' yet: the claim number comes from the claim-year DAO in the order ClaimYearInfo calls it.
    ''' </summary>
    <Collection("Database")>
    Public Class InvoiceTests

        Private Const OfficeNo As String = "1300000030"
        Private Const Month As String = "202404"

        ''' <summary>Create, save, open (GetStyle), modify and delete a style-03 invoice.</summary>
        <Fact>
        Public Sub CreateOpenModifyAndDeleteAHomeVisitInvoice()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim registered As User = NewUser("0000030001")
                registered.GetUserService().SetTargetForm(UserService.TargetForm.No2Form, True)
                UserLedger.GetInstance().RegistUser(registered)
                Dim user As User = UserLedger.GetInstance().GetUser("0000030001", "00131001")
                Dim claim As ClaimYear = GetPossibleRegisterClaimNo("7111")

                ' Create (InvoiceController.CreateStyle, MeisaiControl, SyukeiHoumonTsuusyoControl, SaveStyle)
                Dim style As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(Month, claim.GetInvoiceYmmSeqNo(), "03", user)
                AddVisits(style, 4)
                style.CheckDetailList()
                CalcTotals(style, 1000)
                style.CheckUsePublicExpense()
                style.ComparePublicExpenseWeightedAmount()
                Assert.Empty(style.CreateReductionInfo())
                style.SaveStyle()
                ' RiyousyaControl's user list (InvoiceController.GetCreationUserList) marks the user as created
                Dim listed As CreationUser = CType(Assert.Single(New CreationInfoList().GetCreationUserList(Month, "03", 0)), CreationUser)
                Assert.Equal("0000030001", listed.GetInsuredNo())
                Assert.True(listed.GetUntransmissionData())

                ' Open (PrintForm lists the claims, InvoiceController.GetStyle)
                Dim info As CreationInfo = CType(Assert.Single(New CreationInfoList().GetCreationInfoList(user, "03", Month)), CreationInfo)
                Assert.Equal(claim.GetInvoiceYmmSeqNo(), info.GetClaimYmmSeqNo())
                Dim opened As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(info, user)
                Dim detail As DetailInfo = CType(Assert.Single(opened.GetDetailInfoList()), DetailInfo)
                Assert.Equal("1111", detail.GetServiceItemCode())
                Assert.Equal(652, detail.GetServiceUnitage())
                Assert.Equal(5868L, opened.GetTotalInfo("11").GetInsuranceAmountClaimed())

                detail.SetServiceCount(5)
                detail.SetServiceUnitage(detail.GetUnitage() * 5)
                opened.UpdateDetailInfo(detail)
                CalcTotals(opened, 1000)
                opened.SaveStyle()

                Dim modified As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(info, user)
                Assert.Equal(815, CType(Assert.Single(modified.GetDetailInfoList()), DetailInfo).GetServiceUnitage())
                Dim total As TotalInfo = CType(Assert.Single(modified.GetTotalInfoList()), TotalInfo)
                Assert.Equal(815L, total.GetTotalUnitage())
                Assert.Equal(7335L, total.GetInsuranceAmountClaimed())
                Assert.Equal(815L, total.GetInsuranceUserWeightedAmount())

                ' Delete (InvoiceController.DeleteStyle)
                StyleInvoiceFactory.GetBasicInfoInvoice("03").DeleteStyle(New CreationInfo(Month, "999999", claim.GetInvoiceYmmSeqNo(), "03", 0L), user)

                Assert.Empty(New CreationInfoList().GetCreationInfoList(user, "03", Month))
                Assert.Equal(0L, CLng(Business.SavedDatabase.Scalar("SELECT COUNT(*) FROM T3MEI01 WHERE DB_JGS_BAN = ?", OfficeNo)))
                Assert.Equal(0L, CLng(Business.SavedDatabase.Scalar("SELECT COUNT(*) FROM T3SYU01 WHERE DB_JGS_BAN = ?", OfficeNo)))
            End Using
        End Sub

        ''' <summary>
        ''' The untransmitted invoices of a claim come back from the claim-year DAO as basic infos,
        ''' from which SenderInvoiceInfo builds each style (StyleInvoiceFactory) for the batch print.
        ''' </summary>
        <Fact>
        Public Sub TheInvoicesOfAnUntransmittedClaimAreListedForTheBatchPrint()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                UserLedger.GetInstance().RegistUser(NewUser("0000030002"))
                Dim user As User = UserLedger.GetInstance().GetUser("0000030002", "00131001")
                Dim claim As ClaimYear = GetPossibleRegisterClaimNo("7111")
                Dim style As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(Month, claim.GetInvoiceYmmSeqNo(), "03", user)
                AddVisits(style, 2)
                CalcTotals(style, 1000)
                style.SaveStyle()

                Dim untransmitted As ClaimYear = CType(Assert.Single(FindUntransmissions("7111")), ClaimYear)
                Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
                Dim basics As IList
                Try
                    basics = SenderDAOFactory.GetClaimYearsDAO().FindByClaimYearInvoiceBasicInfoList(con, untransmitted)
                Finally
                    con.Close()
                End Try
                Dim basic As BasicInfo = CType(Assert.Single(basics), BasicInfo)
                Assert.Equal("03", basic.GetStyleNo())
                Assert.Equal("0000030002", basic.GetInsuredNo())

                Dim creation As New CreationInfo()
                creation.SetServiceYmd(basic.GetServiceYmm())
                creation.SetStyleNo(basic.GetStyleNo())
                creation.SetClaimYmmSeqNo(basic.GetInvoiceYmmSeqNo())
                Dim printed As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(creation, basic.GetUser())
                Assert.Equal(326L, printed.GetTotalCollection().GetUnitNumberTotal())
            End Using
        End Sub

        ''' <summary>Cost = units × unit price (hundredths of a yen) / 100, fractions of a yen cut off.</summary>
        <Fact>
        Public Sub TheCostIsTheUnitsTimesTheUnitPriceRoundedDown()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim style As IStyleInvoice = NewStyle(NewUser("0000030003"))
                AddVisits(style, 4)

                ' 652 units × 10.76 yen = 7015.52 yen
                Assert.Equal(7015L, CalcTotals(style, 1076).GetInsuranceTotalMoney())
            End Using
        End Sub

        ''' <summary>
        ''' The insurance claims its benefit rate of the cost (rounded down), the rate of the insurance
        ''' valid in the service month; the user bears the rest.
        ''' </summary>
        <Fact>
        Public Sub TheInsuranceClaimsTheBenefitRateOfTheServiceMonth()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim user As User = NewUser("0000030004", "202405")
                Dim before As New UserInsurance()
                before.SetStartMonth("202304")
                before.SetEndMonth("202404")
                before.SetBenefitRate(80)
                user.AddUserInsurance(before)
                Dim style As IStyleInvoice = NewStyle(user)
                AddVisits(style, 4)

                ' cost 652 × 10.77 = 7022 yen; 80 % = 5617.6
                Dim total As TotalInfo = CalcTotals(style, 1077)
                Assert.Equal(5617L, total.GetInsuranceAmountClaimed())
                Assert.Equal(1405L, total.GetInsuranceUserWeightedAmount())
            End Using
        End Sub

        ''' <summary>
        ''' A public expense pays the gap between its benefit rate and the insurance's, less the
        ''' recipient's own burden, which the user pays.
        ''' </summary>
        <Fact>
        Public Sub APublicExpensePaysItsRateGapLessTheOwnBurden()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim style As IStyleInvoice = NewStyle(NewUser("0000030005"))
                ' KohiInformationForm: the public expense of the invoice
                Dim basic As BasicInfo = style.GetBasicInfo()
                basic.AddBasicPublicExpense(New BasicPublicExpense("12", "12131015", "1234567", 100, 500))
                style.SetBasicInfo(basic)
                AddVisits(style, 4, 4)

                ' cost 6520 yen: insurance 90 % = 5868, public expense 100 % - 90 % = 652, own burden 500
                Dim total As TotalInfo = CalcTotals(style, 1000)
                Assert.Equal(5868L, total.GetInsuranceAmountClaimed())
                Assert.Equal(152L, total.GetPublicExpenseAmountClaimed(1))
                Assert.Equal(500L, total.GetPublicExpenseUserWeightedAmount(1))
                Assert.Equal(0L, total.GetInsuranceUserWeightedAmount())
            End Using
        End Sub

        ''' <summary>
        ''' Social-welfare reduction (SyafukuKeigenControl): for an office service with the reduction,
        ''' the user's burden is reduced by the user's rate (per mille), fractions of a yen cut off.
        ''' </summary>
        <Fact>
        Public Sub TheSocialWelfareReductionTakesTheUsersRateOfTheBurden()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim user As User = NewUser("0000030006")
                Dim userReduction As New UserSocialWelfareReduction("202404", "202503")
                userReduction.SetClaimInsuranceNo("00131001")
                userReduction.SetReductionRate(250)
                user.AddUserSocialWelfareReduction(userReduction)
                Dim style As IStyleInvoice = NewStyle(user)
                AddVisits(style, 4)
                ' cost 7015 yen, user's burden 7015 - 6313 = 702
                CalcTotals(style, 1076)

                Dim reduction As ReductionInfo = CType(Assert.Single(style.CreateReductionInfo()), ReductionInfo)
                Assert.Equal(702L, reduction.GetUserWeightedTotal())
                Assert.Equal(175L, reduction.GetAmountReduction())
                Assert.Equal(527L, reduction.GetUserWeightedAmountAfterReduces())
            End Using
        End Sub

#Region "Steps of the screens"

        ''' <summary>InvoiceController.CreateStyle for a user that is not stored (the claim number is not needed).</summary>
        Private Shared Function NewStyle(ByVal user As User) As IStyleInvoice
            Return StyleInvoiceFactory.GetBasicInfoInvoice(Month, 1, "03", user)
        End Function

        ''' <summary>MeisaiControl: one line of 11-1111 with the visits (and as many public-expense visits).</summary>
        Private Shared Sub AddVisits(ByVal style As IStyleInvoice, ByVal count As Short, Optional ByVal publicExpenseCount As Short = 0)
            Dim service As CareService = ServiceMaster.GetInstance().GetInvoiceCareService("11", "1111", Month)
            style.CheckBeforeAdd(service)
            Dim detail As New DetailInfo()
            detail.SetCareService(service)
            detail.SetServiceKindCode("11")
            detail.SetServiceItemCode("1111")
            detail.SetUnitage(style.GetSyntheticUnit(service))
            detail.SetServiceCount(count)
            detail.SetServiceUnitage(detail.GetUnitage() * count)
            detail.SetPublicExpenseCount(publicExpenseCount, 1)
            detail.SetPublicExpenseServiceUnitage(detail.GetUnitage() * publicExpenseCount, 1)
            style.AddDetailInfo(detail)
        End Sub

        ''' <summary>SyukeiHoumonTsuusyoControl: totals of the lines, days, plan units and unit price, calculated.</summary>
        Private Shared Function CalcTotals(ByVal style As IStyleInvoice, ByVal unitPrice As Integer) As TotalInfo
            Dim total As TotalInfo = CType(Assert.Single(style.CreateTotalInfo()), TotalInfo)
            total.SetServiceDays(4)
            total.SetPlanUnits(2000)
            total.SetUnitPrice(unitPrice)
            Dim calculated As TotalInfo = style.CalcTotalInfo(total, Nothing)
            style.UpdateTotalInfo(calculated)
            Return calculated
        End Function

#End Region

#Region "Office, user, master and claim year"

        ''' <summary>
        ''' The login office (an own office with 訪問介護 from 2024/04, social-welfare reduction) and the
        ''' unit-count master of 2024/04 (KM file); the login is undone on Dispose.
        ''' </summary>
        Private NotInheritable Class LoginOffice
            Implements IDisposable

            Public Sub New()
                Foundation.UseApplicationDirectory()
                ServiceMaster.GetInstance().LoadCareServiceMaster(Path.GetFullPath(Path.Combine(System.Windows.Forms.Application.StartupPath, _
                    "..", "..", "tests", "Kaigo.Tests", "Business", "Data", "KM240401.csv")))

                Dim office As New Office()
                office.SetOfficeNo(OfficeNo)
                office.SetOfficeName("訪問介護ステーション")
                office.SetOwnOffice(True)
                Dim service As New OfficeService(ServiceType.CareService, "11", Month)
                service.SetSocialWelfareReduction(True)
                office.AddOfficeService(service, Office.buttonModule.Create)
                OfficeLedger.GetInstance().RegistOffice(office)
                OfficeLedger.GetInstance().SetLoginOffice(OfficeNo)
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                OfficeLedger.GetInstance().SetLoginOffice(Nothing)
            End Sub
        End Class

        ''' <summary>A man insured by 131001 at 90 % (from 2024/04 unless said), care level 1.</summary>
        Private Shared Function NewUser(ByVal insuredNo As String, Optional ByVal insuranceStart As String = Month) As User
            Dim user As New User()
            user.SetInsuredNo(insuredNo)
            user.SetInsuranceNo("00131001")
            user.SetName("請求 太郎")
            user.SetHurigana("ｾｲｷｭｳ ﾀﾛｳ")
            user.SetBirthDay("3200101")
            user.SetGender(User.Gender.Man)
            Dim insurance As New UserInsurance()
            insurance.SetStartMonth(insuranceStart)
            insurance.SetEndMonth("999999")
            insurance.SetBenefitRate(90)
            user.AddUserInsurance(insurance)
            user.AddUserCareState(New UserCareState("20240401", "20250331", "21"))
            Return user
        End Function

        ''' <summary>ClaimYearInfo.GetPossibleRegisterClaimNo (038) for the login office.</summary>
        Private Shared Function GetPossibleRegisterClaimNo(ByVal code As String) As ClaimYear
            Dim office As Office = OfficeLedger.GetInstance().GetLoginOffice()
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                Dim claimYear As ClaimYear = dao.FindByUntransmissionClaimYear(con, code, Month, office)
                If claimYear Is Nothing Then
                    claimYear = New ClaimYear()
                    claimYear.SetOfficeNo(office.GetOfficeNo())
                    claimYear.SetServiceMonth(Month)
                    claimYear.SetExchangeInfoIdentificationNo(code)
                    claimYear.SetClaimMonth("999999")
                    claimYear.SetInvoiceYmmSeqNo(dao.FindByMaxInvoiceYmmSeqNo(con, code, Month, office) + 1)
                    Dim tx As IDbTransaction = con.BeginTransaction()
                    dao.InsertClaimYear(tx, claimYear)
                    tx.Commit()
                End If
                Return claimYear
            Finally
                con.Close()
            End Try
        End Function

        ''' <summary>ClaimYearInfo.GetUntransmissions (038) for the login office.</summary>
        Private Shared Function FindUntransmissions(ByVal code As String) As IList
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Return SenderDAOFactory.GetClaimYearsDAO().FindByUntransmissionClaimYears(con, OfficeLedger.GetInstance().GetLoginOffice(), code)
            Finally
                con.Close()
            End Try
        End Function

#End Region

    End Class

End Namespace
