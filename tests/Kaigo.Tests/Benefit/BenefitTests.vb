Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO

Namespace Benefit

    ''' <summary>
    ''' The benefit-management form and the care-support invoices style 7-2 and 7-3
    ''' through the style classes of 018 as the list screens call them, for a care-support office
    ''' (service 43) and two users with a care level and the benefit form as target in 2024/04. The
    ''' list screens are not in the build: the claim number comes from the claim-year DAO in the order
    ''' ClaimYearInfo.GetPossibleRegisterClaimNo calls it.
    ''' </summary>
    <Collection("Database")>
    Public Class BenefitTests

        ''' <summary>
        ''' LoginOffice registers and logs in under this number, and each test's final COUNT query
        ''' counts the rows left in its table whose DB_JGS_BAN is this number.
        ''' </summary>
        Private Const OfficeNo As String = "1300000180"
        ''' <summary>
        ''' The service month of the first three tests, the start month of the office service,
        ''' insurer and user insurance, and the month RegistUser's care level starts in.
        ''' </summary>
        Private Const Month As String = "202404"

        ''' <summary>Create, save, open, send-list and delete a benefit-management form (様式 13).</summary>
        <Fact>
        Public Sub CreateOpenAndDeleteABenefitForm()
            ' Both resources are disposed at End Using in reverse order, so LoginOffice logs out
            ' before the SavedDatabase is disposed.
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim first As User = RegistUser("0000180001", "21")
                RegistUser("0000180002", "22")
                Dim list As New BenefitCreationInfoList()
                ' CountOurs counts only insured numbers starting "000018", so users already in the
                ' database don't change the expected 2.
                Assert.Equal(2, CountOurs(list.GetCreationUserList(Month, 0)))
                ' The code becomes the claim year's exchange-information identification number; an
                ' untransmitted claim year of the login office and month is reused, otherwise a
                ' new one is inserted.
                Dim claim As ClaimYear = GetPossibleRegisterClaimNo("8121")

                ' The style is keyed by the claim year's sequence number, so the
                ' untransmitted-claim queries below can find the saved form through that same
                ' claim.
                Dim style As IStyleBenefit = StyleBenefitFactory.GetBasicInfoBenefit(Month, claim.GetInvoiceYmmSeqNo(), "13", first)
                Dim basic As BenefitBasicInfo = style.GetBasicInfo()
                ' LoginOffice registers exactly one care manager, "11111111", so the first one
                ' listed is the number checked after reopening.
                basic.SetChargeCareManagerNumber(CType(CareManagerInfo.GetCareManagers()(0), CareManager).GetCareManagerNo())
                style.SetBasicInfo(basic)
                style.AddDetailInfo(NewDetail("1300000030", "11", 1200))
                style.AddDetailInfo(NewDetail("1300000031", "13", 800))
                ' Called once both detail rows are in, so the plan total checked after reopening
                ' can be 1200 + 800 = 2000 units.
                style.CreateTerminalInfo(style.GetBasicInfo())
                style.SaveStyle()

                ' Assert.Single fails unless the saved form is the user's only style-13 entry for
                ' the month, and returns it for the cast.
                Dim info As BenefitCreationInfo = CType(Assert.Single(list.GetCreationInfoList(first, "13", Month)), BenefitCreationInfo)
                ' GetPossibleRegisterClaimNo gives a newly made claim year the claim month
                ' "999999", and the saved form reports that claim month.
                Assert.Equal("999999", info.GetClaimYmm())
                Dim opened As IStyleBenefit = StyleBenefitFactory.OpenBasicInfoBenefit(info, first)
                Assert.Equal(2, opened.GetDetailCount())
                Assert.Equal(2000L, opened.GetTerminalInfo().GetSupplyPlanTotalUnits())
                ' 要介護１: the 区分支給限度基準額 of the control master (T0LMT01) through the insurer
                Assert.Equal(16765L, opened.GetTerminalInfo().GetAmountSuppliedLimit())
                Assert.Equal("11111111", opened.GetBasicInfo().GetChargeCareManagerNumber())

                ' SenderBenefitInfo: the untransmitted claim lists the form, whose CSV has the two rows and the totals row
                Dim sent As BenefitBasicInfo = CType(Assert.Single(ClaimYearDAO(Function(dao, con) dao.FindByUntransmissionBenefitBasicInfoList(con, claim))), BenefitBasicInfo)
                ' A creation info rebuilt from the sent form's service month, style and sequence
                ' number, the keys ReferenceBasicInfoBenefit opens the form by.
                Dim creation As New BenefitCreationInfo()
                creation.SetServiceYmd(sent.GetServiceMonth())
                creation.SetStyleNo(sent.GetStyleNo())
                creation.SetClaimYmmSeqNo(sent.GetInvoiceYmmSeqNo())
                Assert.Equal(3, StyleBenefitFactory.ReferenceBasicInfoBenefit(creation, sent.GetUser()).GetCSVData().Count)
                ' True while the saved form is on the claim; the same query gives False after the
                ' delete.
                Assert.True(CBool(ClaimYearDAO(Function(dao, con) dao.IsUnnecessaryBenefit(con, claim))))

                ' This factory call takes only the style number and serves here to reach
                ' DeleteStyle, which is given the listed entry and the user.
                StyleBenefitFactory.GetBasicInfoBenefit("13").DeleteStyle(info, first)

                Assert.Empty(list.GetCreationInfoList(first, "13", Month))
                Assert.False(CBool(ClaimYearDAO(Function(dao, con) dao.IsUnnecessaryBenefit(con, claim))))
                ' The COUNT comes back as an Object, so CLng is needed before comparing with 0L.
                Assert.Equal(0L, CLng(Business.SavedDatabase.Scalar("SELECT COUNT(*) FROM T3KYU02 WHERE DB_JGS_BAN = ?", OfficeNo)))
            End Using
        End Sub

        ''' <summary>Create, save, open, send-list and delete a care-support invoice style 7-2 (様式 12).</summary>
        <Fact>
        Public Sub CreateOpenAndDeleteACareSupportInvoice()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim first As User = RegistUser("0000180003", "21")
                RegistUser("0000180004", "22")
                ' The offer service chooses the style-7 number from the service month; for Month
                ' it must be "12", the style the rest of the test writes.
                Dim styleNo As String = New InvoiceSevenOfferService(Month).GetInvoiceSevenStyleNo()
                Assert.Equal("12", styleNo)
                Dim list As New InvoiceSevenCreationInfoList()
                ' GetCreationUserList2 lists the users for the style; CountOurs again ignores
                ' users that these tests didn't register.
                Assert.Equal(2, CountOurs(list.GetCreationUserList2(Month, styleNo)))
                Dim claim As ClaimYear = GetPossibleRegisterClaimNo("7111")

                Dim seven As IStyleInvoiceSeven2 = StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven2(Month, claim.GetInvoiceYmmSeqNo(), styleNo, first)
                Dim basic As InvoiceSevenBasicInfo2 = seven.GetInvoiceSevenBasicInfo()
                basic.SetChargeCareManagerNumber("11111111")
                ' Set before GetUnitPrice, which receives the whole basic info.
                basic.SetServiceCode("431111")
                basic.SetUnitage(1076)
                ' the unit price of the office service's area class (１級地, 70 %) in the control master (T0TNK01)
                basic.SetUnitPrice(CalculationInvoiceSeven2.GetUnitPrice("43", basic))
                ' The expected 12266 fits a unit price of 11.40: 1076 × 11.40 = 12266.4, with the
                ' fraction dropped.
                basic.SetAmountClaimed(CalculationInvoiceSeven2.GetSyntheticUnit(1076, basic.GetUnitPrice()))
                seven.SaveStyle(basic)
                ' After the save, the user's line in the creation list carries the care manager
                ' number; after the delete below it is an empty string.
                Assert.Equal("11111111", Listed(list.GetCreationUserList2(Month, styleNo), first).GetChargeCareManagerNumber())

                ' An info holding only the user, month, sequence number and style, which is enough
                ' for the factory to open the saved row.
                Dim pk As New InvoiceSevenBasicInfo2(first, Month)
                pk.SetInvoiceYmmSeqNo(claim.GetInvoiceYmmSeqNo())
                pk.SetStyleNo(styleNo)
                Dim opened As IStyleInvoiceSeven2 = StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven2(pk)
                Dim row As InvoiceSevenBasicInfo2 = CType(Assert.Single(opened.GetInvoiceSevenInfoList()), InvoiceSevenBasicInfo2)
                Assert.Equal("99", row.GetServiceNo())
                Assert.Equal(12266L, row.GetAmountClaimed())

                ' SenderInvoiceInfo (from 2009/04): the untransmitted claim lists the row, with its CSV line
                Dim sent As InvoiceSevenBasicInfo2 = CType(Assert.Single(ClaimYearDAO(Function(dao, con) dao.FindByClaimYearInvoiceSevenInfoList2(con, claim))), InvoiceSevenBasicInfo2)
                ' The sent row is opened through the factory again to get its CSV; Assert.Single
                ' requires exactly one line.
                Dim line As String = CStr(Assert.Single(StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven2(sent).GetCSVData()))
                Assert.Contains("431111", line)
                Assert.Contains("12266", line)

                ' Deleted through the object opened from the keys, not through the one that saved.
                opened.DeleteStyle()

                Assert.Equal(String.Empty, Listed(list.GetCreationUserList2(Month, styleNo), first).GetChargeCareManagerNumber())
                ' T3SV702 must be left with no row of the office after the delete.
                Assert.Equal(0L, CLng(Business.SavedDatabase.Scalar("SELECT COUNT(*) FROM T3SV702 WHERE DB_JGS_BAN = ?", OfficeNo)))
            End Using
        End Sub

        ''' <summary>
        ''' Create, save, open and delete a style 7-3 invoice (様式 28) of a 介護予防ケアマネジメント
        ''' service (AF-1111 of the insurer's master), kept in the invoice tables.
        ''' </summary>
        <Fact>
        Public Sub CreateOpenAndDeleteAStyleSevenThreeInvoice()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                ' RegistUser gives both users the benefit form as target and the care level passed
                ' in.
                Dim first As User = RegistUser("0000180005", "12")
                RegistUser("0000180006", "13")
                ' A service master row for insurer 131001, kind AF, item 1111 and 442 units, valid
                ' from the test month; the condition check below expects AF and
                ' GetEnterpriseService reads this kind and item.
                Business.SavedDatabase.Execute("INSERT INTO T1MST05 (DB_PWI_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_SVSRYK_KNJ, DB_GSI_TNI) " & _
                                               "VALUES (?, ?, ?, ?, ?, ?, ?)", "131001", "AF", "1111", "20240401", "99991231", "介護予防ケアマネジメント費", 442)
                Dim list As New InvoiceSevenSOCreationInfoList()
                Dim users As IList = list.GetCreationUserList(Month)
                Assert.Equal(2, CountOurs(users))
                Dim condition As InvoiceSevenSOConditions = CType(Assert.Single(list.GetConditionSO(Month)), InvoiceSevenSOConditions)
                Assert.Equal("AF", condition.GetServiceKindCode())
                ' Its own identification code, so this claim year is distinct from those of the
                ' other tests.
                Dim claim As ClaimYear = GetPossibleRegisterClaimNo("7113")

                Dim creationUser As InvoiceSevenSOCreationUser = Nothing
                ' Picks the first user's line; if the user is not listed, creationUser stays
                ' Nothing and the style is built without it.
                For Each line As InvoiceSevenSOCreationUser In users
                    If line.GetInsuredNo().Equals(first.GetInsuredNo()) Then creationUser = line
                Next
                Dim style As IStyleInvoiceSevenSO = StyleInvoiceSevenSOFactory.GetBasicInfoInvoiceSevenSO(Month, claim.GetInvoiceYmmSeqNo(), "28", creationUser, first)
                Dim detail As New InvoiceSevenDetailInfoSOConsult()
                detail.SetCareService(ServiceMaster.GetInstance().GetEnterpriseService("AF", "1111", Month, first.GetInsuranceNo()))
                detail.SetServiceKindCode("AF")
                detail.SetServiceItemCode("1111")
                detail.SetUnitage(442)
                ' One service of 442 units, so the service units equal the unit count: 442 × 1.
                detail.SetServiceCount(1)
                detail.SetServiceUnitage(442)
                style.AddDetailInfo(detail)
                ' One detail row of kind AF gives exactly one total, whose unit price is set
                ' before the totals are calculated.
                Dim total As TotalInfo = CType(Assert.Single(style.CreateTotalInfo()), TotalInfo)
                total.SetUnitPrice(1000)
                ' CalcTotalInfo returns the calculated total and UpdateTotalInfo stores it in the
                ' style; both must run before SaveStyle for the claimed amount checked below.
                style.UpdateTotalInfo(style.CalcTotalInfo(total, Nothing))
                style.SaveStyle()

                ' The keys of the saved invoice (month, sequence number, style, insured and
                ' insurance numbers) that the consult list and the factory look it up by.
                Dim result As New InvoiceSevenSOResult()
                result.SetServiceMonth(Month)
                result.SetInvoiceYmmSeqNo(claim.GetInvoiceYmmSeqNo())
                result.SetStyleNo("28")
                result.SetInsuredNo(first.GetInsuredNo())
                result.SetInsuranceNo(first.GetInsuranceNo())
                Dim consult As InvoiceSevenSOConsult = CType(Assert.Single(list.GetCreationConsultList(result)), InvoiceSevenSOConsult)
                Assert.Equal("1111", consult.GetServiceItemCode())
                Assert.Equal(442, consult.GetServiceUnitage())
                Dim opened As IStyleInvoiceSevenSO = StyleInvoiceSevenSOFactory.GetBasicInfoInvoiceSevenSO(result, first)
                Assert.Single(opened.GetDetailInfoList())
                ' 3978 is 90 % (RegistUser's benefit rate) of 4420, that is of 442 units at 10
                ' each.
                Assert.Equal(3978L, opened.GetTotalInfo("AF").GetInsuranceAmountClaimed())
                ' a public expense on the form that no total claims: BSN025, as on the other invoices
                Dim basic As BasicInfo = opened.GetBasicInfo()
                basic.AddBasicPublicExpense(New BasicPublicExpense("12", "12131015", "1234567", 100, 0))
                opened.SetBasicInfo(basic)
                ' Only the in-memory basic info was changed; nothing is saved before the delete.
                Assert.Throws(Of InvoiceException)(Sub() opened.CheckUsePublicExpense())

                opened.DeleteStyle(result, first)

                Assert.Empty(list.GetCreationConsultList(result))
                ' T3KHN01 must be left with no row of the office after the delete.
                Assert.Equal(0L, CLng(Business.SavedDatabase.Scalar("SELECT COUNT(*) FROM T3KHN01 WHERE DB_JGS_BAN = ?", OfficeNo)))
            End Using
        End Sub

        ''' <summary>
        ''' Service months before 2006/04 (InvoiceSevenOfferService: NursingH1803) write the older CSV
        ''' layouts, without the care manager fields: the benefit form's totals row (24 fields instead
        ''' of 27) and the style-7 line (18 instead of 20).
        ''' </summary>
        <Theory>
        <InlineData("200603", 24, 18)>
        <InlineData("200604", 27, 20)>
        Public Sub FormsBeforeApril2006UseTheOlderLayout(ByVal serviceMonth As String, ByVal benefitFields As Integer, ByVal sevenFields As Integer)
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                ' This user is built in memory only and never registered; its care state covers
                ' both service months of the data.
                Dim user As New User()
                user.SetInsuredNo("0000180007")
                user.SetInsuranceNo("00131001")
                user.AddUserCareState(New UserCareState("20060101", "20251231", "21"))

                ' Sequence number 1 is passed directly, as no claim year is made; only the CSV
                ' layout of an unsaved style is checked.
                Dim benefit As IStyleBenefit = StyleBenefitFactory.GetBasicInfoBenefit(serviceMonth, 1, "13", user)
                Dim seven As IStyleInvoiceSeven = StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven(serviceMonth, 1, "12", user)

                ' Fields are counted by splitting on commas, so any comma inside a field value
                ' would change the count.
                Assert.Equal(benefitFields, CStr(Assert.Single(benefit.GetCSVData())).Split(","c).Length)
                Assert.Equal(sevenFields, CStr(Assert.Single(seven.GetCSVData())).Split(","c).Length)
            End Using
        End Sub

#Region "Office, users and claim year"

        ''' <summary>A benefit-form row of a service office (指定, type 1).</summary>
        Private Shared Function NewDetail(ByVal officeNo As String, ByVal kind As String, ByVal units As Integer) As BenefitDetailInfo
            ' Only the office, office type, service kind and planned units are set; every other
            ' field keeps its default.
            Dim detail As New BenefitDetailInfo()
            detail.SetServiceOfficeNo(officeNo)
            detail.SetBusinessOfficeType("1")
            detail.SetServiceKindCode(kind)
            detail.SetSupplyPlanUnitage(units)
            Return detail
        End Function

        ''' <summary>The line of the user in the style-7 user list.</summary>
        Private Shared Function Listed(ByVal users As IList, ByVal user As User) As InvoiceSevenCreationUser
            ' The cast to InvoiceSevenCreationUser fails on a list holding other item types.
            For Each line As InvoiceSevenCreationUser In users
                If line.GetInsuredNo().Equals(user.GetInsuredNo()) Then Return line
            Next
            ' Nothing when the user is not listed, so the callers' GetChargeCareManagerNumber
            ' would then throw NullReferenceException.
            Return Nothing
        End Function

        ''' <summary>How many of the listed users are the ones these tests register.</summary>
        Private Shared Function CountOurs(ByVal users As IList) As Integer
            Dim count As Integer = 0
            For Each user As Object In users
                ' Called by name (late bound), so it works on each test's list whatever the item
                ' type, as long as the item has GetInsuredNo.
                If CStr(CallByName(user, "GetInsuredNo", CallType.Method)).StartsWith("000018") Then count += 1
            Next
            Return count
        End Function

        ''' <summary>
        ''' The login office: an own care-support office (居宅介護支援, 43, １級地) from 2024/04 with one
        ''' care manager, and the users' insurer 131001; logged out on Dispose.
        ''' </summary>
        Private NotInheritable Class LoginOffice
            Implements IDisposable

            Public Sub New()
                Foundation.UseApplicationDirectory()
                Dim office As New Office()
                office.SetOfficeNo(OfficeNo)
                office.SetOfficeName("居宅介護支援センター")
                office.SetOwnOffice(True)
                ' Service 43 with area type "1"; the style-7 test takes its unit price from this
                ' service's area class.
                Dim service As New OfficeService(ServiceType.CareService, "43", Month)
                service.SetAreaType("1")
                office.AddOfficeService(service, Office.buttonModule.Create)
                Dim manager As New CareManager("11111111")
                manager.SetCareManagerName("介護 太郎")
                office.AddCareManager(manager)
                OfficeLedger.GetInstance().RegistOffice(office)
                Dim insurance As New Insurance()
                insurance.SetInsuranceNo("131001")
                insurance.SetStartMonth(Month)
                insurance.SetEndMonth("999999")
                insurance.SetInsuranceName("千代田区")
                insurance.SetInsuranceType("1")
                InsuranceLedger.GetInstance().RegistInsurance(insurance)
                ' Logs in only after the office and the insurer are registered; the style classes
                ' and the claim-year helper read the login office.
                OfficeLedger.GetInstance().SetLoginOffice(OfficeNo)
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                ' Passing Nothing clears the login office, so the next test starts without one
                ' until its own LoginOffice logs in.
                OfficeLedger.GetInstance().SetLoginOffice(Nothing)
            End Sub
        End Class

        ''' <summary>
        ''' UserLedgerControl: a woman insured by 131001 at 90 % with the care level of 2024/04 and the
        ''' benefit-management form as target (service plan made by the office).
        ''' </summary>
        Private Shared Function RegistUser(ByVal insuredNo As String, ByVal careLevel As String) As User
            Dim user As New User()
            user.SetInsuredNo(insuredNo)
            user.SetInsuranceNo("00131001")
            user.SetName("給付 花子")
            user.SetHurigana("ｷｭｳﾌ ﾊﾅｺ")
            user.SetBirthDay("3200101")
            user.SetGender(User.Gender.Women)
            Dim insurance As New UserInsurance()
            insurance.SetStartMonth(Month)
            insurance.SetEndMonth("999999")
            insurance.SetBenefitRate(90)
            user.AddUserInsurance(insurance)
            user.AddUserCareState(New UserCareState("20240401", "20250331", careLevel))
            Dim service As New UserService()
            ' Makes the user a target of the benefit-management form, the flag behind the creation
            ' lists of these tests.
            service.SetTargetForm(UserService.TargetForm.BenefitForm, True)
            service.SetCreationType("1")
            user.SetUserService(service)
            UserLedger.GetInstance().RegistUser(user)
            ' Returns the user read back from the ledger by insured and insurance number, not the
            ' object built here, so the tests work with what was stored.
            Return UserLedger.GetInstance().GetUser(insuredNo, "00131001")
        End Function

        ''' <summary>ClaimYearInfo.GetPossibleRegisterClaimNo (038) for the login office.</summary>
        Private Shared Function GetPossibleRegisterClaimNo(ByVal code As String) As ClaimYear
            Dim office As Office = OfficeLedger.GetInstance().GetLoginOffice()
            ' The lookup, the sequence number and the insert all use the one connection that
            ' ClaimYearDAO opens and closes.
            Return CType(ClaimYearDAO(Function(dao, con)
                                          Dim claimYear As ClaimYear = dao.FindByUntransmissionClaimYear(con, code, Month, office)
                                          If claimYear Is Nothing Then
                                              claimYear = New ClaimYear()
                                              claimYear.SetOfficeNo(office.GetOfficeNo())
                                              claimYear.SetServiceMonth(Month)
                                              claimYear.SetExchangeInfoIdentificationNo(code)
                                              claimYear.SetClaimMonth("999999")
                                              ' The next sequence number after the highest one for
                                              ' this code, month and office: a maximum of 3 gives
                                              ' 4.
                                              claimYear.SetInvoiceYmmSeqNo(dao.FindByMaxInvoiceYmmSeqNo(con, code, Month, office) + 1)
                                              Dim tx As IDbTransaction = con.BeginTransaction()
                                              dao.InsertClaimYear(tx, claimYear)
                                              ' The insert is committed before the lambda returns,
                                              ' because ClaimYearDAO closes the connection right
                                              ' after.
                                              tx.Commit()
                                          End If
                                          Return claimYear
                                      End Function), ClaimYear)
        End Function

        ''' <summary>A call of the claim-year DAO on an open connection, as ClaimYearInfo makes it.</summary>
        Private Shared Function ClaimYearDAO(ByVal query As Func(Of IClaimYearDAO, IDbConnection, Object)) As Object
            ' A new connection is opened for each call and closed in Finally, even when the query
            ' throws.
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                ' Returns Object, so callers cast the result with CType or CBool.
                Return query(SenderDAOFactory.GetClaimYearsDAO(), con)
            Finally
                con.Close()
            End Try
        End Function

#End Region

    End Class

End Namespace
