Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion.TO

Namespace Promotion

    ''' <summary>
    ''' The municipal subsidy claim and the social-welfare reduction list through
    ''' MunicipalityPromotion, in the order JoseihiControl, RiyousyaFutangakuForm, JoseihiPrintForm and
    ''' UserPrintForm call it. Two users of one insurer have invoices (service month 2024/04, style 21,
    ''' 通所介護) sent in claim month 2024/05 with social-welfare reductions (T3RED01, T3INF01).
    ''' </summary>
    <Collection("Database")>
    Public Class MunicipalityPromotionTests

        ''' <summary>
        ''' Office number written to every inserted office, invoice and reduction row; StoreInvoices
        ''' also logs in as this office.
        ''' </summary>
        Private Const OfficeNo As String = "1300000021"
        ''' <summary>
        ''' Written as DB_SKYHKN_COD on both reduction rows, so it is expected to be the only
        ''' insurer the claim and the monthly list report.
        ''' </summary>
        Private Const ClaimInsuranceNo As String = "00131011"

        <Fact>
        Public Sub MonthIsCreatedFromInvoicesEditedAndClaimed()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                ' Runs before the Try, so the login change is already made when the Finally calls
                ' RestoreLogin; RestoreLogin runs even when an assertion fails.
                Dim before As Office = StoreInvoices()
                Try
                    ' Built for year "2024" and the service kind that code "15" currently resolves
                    ' to.
                    Dim promotion As IMunicipalityPromotion = New MunicipalityPromotion("2024", ServiceKindMaster.GetInstance().GetRecentServiceKind("15"))

                    ' btn_Settei: months without users are created from the invoices
                    For Each month As MonthlyOfficeSituation In promotion.GetMonthlyOfficeSituationList()
                        ' Only months whose user count is zero are created, so months that already
                        ' hold users are left as they are.
                        If month.GetUserWeightedCount() = 0 Then promotion.CreateMonthlyInfo(month.GetClaimMonth())
                    Next
                    ' Entry 0 of the list is claim month 202405, which the next line asserts.
                    Dim may As MonthlyOfficeSituation = CType(promotion.GetMonthlyOfficeSituationList()(0), MonthlyOfficeSituation)
                    Assert.Equal("202405", may.GetClaimMonth())
                    Assert.Equal(2, may.GetUserWeightedCount())
                    ' 60,000 = user 1's burden 20,000 + user 2's burden 10,000 + user 2's food
                    ' burden 30,000.
                    Assert.Equal(60000L, may.GetUserWeightedTotal())
                    Assert.Equal(30000L, may.GetFoodCostUserWeightedTotal())
                    ' 15,000 = reductions 5,000 + 2,500 + user 2's food reduction 7,500.
                    Assert.Equal(15000L, may.GetAmountReduction())
                    Dim municipality As MonthlyMunicipalitySituation = CType(Assert.Single(promotion.GetMonthlyMunicipalitySituationList("202405")), MonthlyMunicipalitySituation)
                    Assert.Equal(ClaimInsuranceNo, municipality.GetClaimInsuranceNo())
                    Assert.Equal(2, municipality.GetAmountReductionCount())
                    Assert.Equal(15000L, municipality.GetAmountReduction())

                    ' RiyousyaFutangakuForm: the second user's burden is edited, registered and kept on close
                    Dim users As IList = promotion.GetUserPromotionList("202405")
                    ' Index 1 is the user with insured number 0000000102.
                    Assert.Equal("介護 次郎", CType(users(1), UserPromotion).GetUserName())
                    Dim edited As UserPromotion = CType(users(1), UserPromotion)
                    ' A new UserPromotion carries the same keys as the listed user: burden 10,000
                    ' to 12,000, reduction 2,500 to 3,000, food figures and the 250 rate
                    ' unchanged.
                    Dim user As New UserPromotion()
                    user.SetInsuredNo(edited.GetInsuredNo())
                    user.SetInsuranceNo(edited.GetInsuranceNo())
                    user.SetCalcMonth("202405")
                    user.SetServiceMonth(edited.GetServiceMonth())
                    user.SetClaimInsuranceNo(ClaimInsuranceNo)
                    user.SetUserWeighted(12000)
                    user.SetAmountReduction(3000)
                    user.SetFoodCostUserWeighted(30000)
                    user.SetFoodCostAmountReduction(7500)
                    user.SetReductionRate(250)
                    user.SetUserName(edited.GetUserName())
                    promotion.AddUserPromotion(user)
                    ' Without this recalculation the monthly totals keep the old figures; the new
                    ' total is 20,000 + 12,000 + 30,000 = 62,000.
                    promotion.ModifyMonthlyInfo("202405")
                    Assert.Equal(62000L, CType(promotion.GetMonthlyOfficeSituationList()(0), MonthlyOfficeSituation).GetUserWeightedTotal())

                    ' tlb_Menu 助成費: the claim of the year (1% of 62,000 = 620, 10% = 6,200 of 15,500 reduced)
                    promotion.CreateMunicipalityPromotionExpense()
                    Dim expense As MunicipalityPromotionExpense = promotion.GetMunicipalityPromotionExpense()
                    ' The claim holds twelve monthly rows even though only one month has data.
                    Assert.Equal(12, expense.GetMonthlyOfficeSituation().Count)
                    Dim annual As AnnualOfficeSituation = expense.GetAnnualOfficeSituation()
                    Assert.Equal(15500L, annual.GetAmountReductionTotal())
                    ' 15,500 reduced / 62,000 burden = 25%.
                    Assert.Equal(25.0F, annual.GetAmountReductionRatio())
                    ' (6,200 - 620) \ 2 = 2,790 plus 15,500 - 6,200 = 9,300 gives 12,090; \ is
                    ' integer division.
                    Assert.Equal((6200L - 620L) \ 2 + (15500L - 6200L), annual.GetMunicipalityPromotionClaimed())
                    ' The office bears the remainder: 15,500 - 12,090 = 3,410.
                    Assert.Equal(15500L - annual.GetMunicipalityPromotionClaimed(), annual.GetOfficeWeighted())
                    Assert.Equal(ClaimInsuranceNo, Assert.Single(promotion.GetClaimInsuranceNoList()))
                    Dim insurer As AnnualMunicipalitySituation = CType(Assert.Single(expense.GetAnnualMunicipalitySituationList()), AnnualMunicipalitySituation)
                    Assert.Equal(2, insurer.GetRealPeople())
                    ' With one insurer, that insurer is claimed the whole year's amount.
                    Assert.Equal(annual.GetMunicipalityPromotionClaimed(), insurer.GetPromotionClaimed())
                    Dim insurerMonths As IList = expense.GetAnnualMunicipalitySituation(ClaimInsuranceNo)
                    Assert.Equal(12, insurerMonths.Count)
                    Assert.Equal(15500L, CType(insurerMonths(0), MonthlyMunicipalitySituation).GetAmountReduction())

                    ' tlb_Menu クリア
                    promotion.RemoveMonthlyInfo("202405")
                    ' Removing the month brings its user count back to zero, the state in which
                    ' the first loop recreates it.
                    Assert.Equal(0, CType(promotion.GetMonthlyOfficeSituationList()(0), MonthlyOfficeSituation).GetUserWeightedCount())
                Finally
                    RestoreLogin(before)
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub ReductionListHoldsTheUsersOfTheServiceMonth()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim before As Office = StoreInvoices()
                Try
                    Dim promotion As IMunicipalityPromotion = New MunicipalityPromotion("2024", ServiceKindMaster.GetInstance().GetRecentServiceKind("15"))
                    ' Creates the claim month directly; there is no zero-user check here.
                    promotion.CreateMonthlyInfo("202405")
                    Dim style As New IdentificationNo()
                    ' Style "21" matches DB_YSK_BAN on both inserted reduction rows.
                    style.SetStyleNo("21")

                    ' UserPrintForm btn_Set, btn_Print
                    Assert.Equal("202404", Assert.Single(promotion.GetServiceMonthList("202405", style)))
                    Dim printUsers As IList = promotion.GetPrintUserPromotionList("202405", "202404", style)
                    Assert.Equal(2, printUsers.Count)
                    ' Each printed user is a SortedList keyed by service kind code; entry 0 holds
                    ' user 0000000101 with reduction 5,000.
                    Dim services As SortedList = CType(printUsers(0), SortedList)
                    Assert.Equal(5000L, CType(services("15"), UserPromotion).GetAmountReduction())

                    ' a claim month without reductions: nothing to print (message N104)
                    Assert.Empty(promotion.GetServiceMonthList("202406", style))
                Finally
                    RestoreLogin(before)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' The office (logged in), two users and their invoices' reductions, sent in claim month 2024/05.
        ''' Returns the office logged in before.
        ''' </summary>
        Private Shared Function StoreInvoices() As Office
            ' Created only when missing, so rows already in the table stay; its key is the six
            ' leading columns.
            Execute("CREATE TABLE IF NOT EXISTS T3JSH01 (DB_JGS_BAN TEXT COLLATE NOCASE, DB_SVSSYU_COD TEXT COLLATE NOCASE, " &
                    "DB_SKY_YMM TEXT COLLATE NOCASE, DB_HHS_BAN TEXT COLLATE NOCASE, DB_PWI_BAN TEXT COLLATE NOCASE, " &
                    "DB_SVSTKY_YMM TEXT COLLATE NOCASE, DB_YSK_BAN TEXT COLLATE NOCASE, DB_NAM_KNJ TEXT COLLATE NOCASE, " &
                    "DB_SKYHKN_COD TEXT COLLATE NOCASE, DB_RED_PER INTEGER, DB_ALLFTN_GAK INTEGER, DB_EATFTN_GAK INTEGER, " &
                    "DB_SIPFTN_GAK INTEGER, DB_RED_GAK INTEGER, DB_EATRED_GAK INTEGER, DB_SIPRED_GAK INTEGER, " &
                    "DB_BIK_KNJ TEXT COLLATE NOCASE, PRIMARY KEY (DB_JGS_BAN, DB_SVSSYU_COD, DB_SKY_YMM, DB_HHS_BAN, DB_PWI_BAN, DB_SVSTKY_YMM))")
            Execute("INSERT INTO T2JGY01 (DB_JGS_BAN, DB_JGSNAM_KNJ, DB_MYJGS_FLG) VALUES (?, ?, ?)", OfficeNo, "社会福祉法人 中央園", "1")
            Execute("INSERT INTO T2RYS01 (DB_HHS_BAN, DB_PWI_BAN, DB_SEQ_BAN, DB_NAM_KNJ) VALUES (?, ?, ?, ?)", "0000000101", "00131011", 9101, "介護 太郎")
            Execute("INSERT INTO T2RYS01 (DB_HHS_BAN, DB_PWI_BAN, DB_SEQ_BAN, DB_NAM_KNJ) VALUES (?, ?, ?, ?)", "0000000102", "00131011", 9102, "介護 次郎")
            ' Ties service month 202404 to claim month 202405 for this office.
            Execute("INSERT INTO T3INF01 (DB_JGS_BAN, DB_TSY_YMM, DB_SKYYMMJUN_BAN, DB_KKNJHOSKB_BAN, DB_SKY_YMM) VALUES (?, ?, ?, ?, ?)", OfficeNo, "202404", 1, "7111", "202405")
            Const insertReduction As String = "INSERT INTO T3RED01 (DB_JGS_BAN, DB_SVSTKY_YMM, DB_SKYYMMJUN_BAN, DB_YSK_BAN, DB_HHS_BAN, DB_PWI_BAN, DB_SVSSYU_COD, " &
                    "DB_SKYHKN_COD, DB_RED_PER, DB_ALLFTN_GAK, DB_RED_GAK, DB_REDFTN_GAK, DB_EATFTN_GAK, DB_SIPFTN_GAK, DB_EATRED_GAK, DB_SIPRED_GAK) " &
                    "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            ' Rate 250, burden 20,000, reduction 5,000, burden after reduction 15,000, no food or
            ' other amounts.
            Execute(insertReduction, OfficeNo, "202404", 1, "21", "0000000101", "00131011", "15", ClaimInsuranceNo, 250, 20000, 5000, 15000, 0, 0, 0, 0)
            ' Burden 10,000, reduction 2,500, after reduction 7,500, food burden 30,000 and food
            ' reduction 7,500.
            Execute(insertReduction, OfficeNo, "202404", 1, "21", "0000000102", "00131011", "15", ClaimInsuranceNo, 250, 10000, 2500, 7500, 30000, 0, 7500, 0)

            ' May be Nothing when no office was logged in; RestoreLogin handles both cases.
            Dim before As Office = OfficeLedger.GetInstance().GetLoginOffice()
            OfficeLedger.GetInstance().SetLoginOffice(OfficeNo)
            Return before
        End Function

        Private Shared Sub RestoreLogin(ByVal before As Office)
            If before Is Nothing Then
                ' No previous office: the login is cleared.
                OfficeLedger.GetInstance().SetLoginOffice(Nothing)
            Else
                OfficeLedger.GetInstance().SetLoginOffice(before.GetOfficeNo())
            End If
        End Sub

        ''' <summary>
        ''' The values fill the "?" placeholders in order.
        ''' </summary>
        Private Shared Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
            Business.SavedDatabase.Execute(sql, values)
        End Sub

    End Class

End Namespace
