Imports System.Windows.Forms
Imports Xunit
Imports Kaigo.Tests.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Controller.Promotion
Imports Solratra.Zalvaria.Jigyosyo.UI.Promotion

Namespace PromotionUI

    ''' <summary>
    ''' 市町村助成費請求書 (004) as the menu opens it: JoseihiControl over PromotionController, the
    ''' burden editor RiyousyaFutangakuForm, the claim print JoseihiPrintForm and the
    ''' reduction-list print UserPrintForm. The office (通所介護, kind 15) sent two users'
    ''' invoices of 2024/04 with social-welfare reductions for insurer 131011 in claim month 2024/05.
    ''' The rules of MunicipalityPromotion are in tests/Kaigo.Tests/Promotion.
    ''' </summary>
    <Collection("Database")>
    Public Class PromotionScreenTests

        ''' <summary>
        ''' The screens show the insurer as "131011", while the printed header carries this full
        ''' value.
        ''' </summary>
        Private Const ClaimInsuranceNo As String = "00131011"

        ''' <summary>
        ''' 設定 (年度 2024, kind 15) lists the month's two users for the insurer; the second
        ''' user's burden edited in RiyousyaFutangakuForm (登録 ←, 閉じる) is kept; 助成費 creates the
        ''' claim and JoseihiPrintForm prints it: 15,500 reduced of 62,000, 12,090 claimed
        ''' ((6,200 - 620) / 2 + (15,500 - 6,200)).
        ''' </summary>
        <Fact>
        Public Sub SubsidyClaimOfTheYearIsEditedAndPrinted()
            ' Disposed in reverse order: ReductionInvoices logs out and restores the kind's flag
            ' before SavedDatabase is disposed; each test uses its own office number.
            Using saved As New SavedDatabase(), data As New ReductionInvoices("1300000401")
                ' Emptied before printing, so the spool checks below read only what this test
                ' printed.
                ClearSpool()
                Using screen As New JoseihiControl(), window As Form = Host(screen)
                    Dim years As GrapeCity.Win.Editors.GcComboBox = FindControl(Of GrapeCity.Win.Editors.GcComboBox)(screen, "icmb_ClaimYear")
                    ' The year is picked by its value in the second sub-item, not by position.
                    years.SelectedIndex = Enumerable.Range(0, years.Items.Count).First(Function(i) CStr(years.Items(i).SubItems(1).Value) = "2024")
                    Dim kinds As GrapeCity.Win.Editors.GcComboBox = FindControl(Of GrapeCity.Win.Editors.GcComboBox)(screen, "icmb_ServiceKind")
                    Assert.Equal("15", CStr(kinds.Items(0).SubItems(1).Value))
                    kinds.SelectedIndex = 0
                    ' Answering returns the messages shown while the click runs; 設定 shows none.
                    Assert.Empty(Answering(Sub() FindControl(Of Button)(screen, "btn_Settei").PerformClick()))

                    Dim months As FarPoint.Win.Spread.SheetView = FindControl(Of FarPoint.Win.Spread.FpSpread)(screen, "spr_MonthlyList").ActiveSheet
                    ' Twelve month rows; row 0 holds the claim month with both users, column 1 the
                    ' user count and column 2 the burden total.
                    Assert.Equal(12, months.RowCount)
                    Assert.Equal(2, CInt(months.Cells(0, 1).Value))
                    Assert.Equal(60000L, CLng(months.Cells(0, 2).Value))
                    Dim insurers As FarPoint.Win.Spread.SheetView = FindControl(Of FarPoint.Win.Spread.FpSpread)(screen, "spr_Municipality").ActiveSheet
                    Assert.Equal(1, insurers.RowCount)
                    ' Insurer number without its leading zeros, and the name stored in T2HKN01 by
                    ' ReductionInvoices.
                    Assert.Equal("131011", insurers.Cells(0, 0).Value)
                    Assert.Equal("新宿区", insurers.Cells(0, 1).Value)
                    Assert.Equal(2, CInt(insurers.Cells(0, 2).Value))

                    ' 編集: the second user's usual-service burden 10,000 -> 12,000, reduction 2,500 -> 3,000
                    Dim shown As List(Of String) = Answering(Of RiyousyaFutangakuForm)(
                        Sub() FindControl(Of Button)(screen, "btn_Edit").PerformClick(),
                        Sub(form)
                            ' Row 1 selects the second user; btn_Right loads that user into the
                            ' edit fields, as the name check shows.
                            FindControl(Of FarPoint.Win.Spread.FpSpread)(form, "spr_RiyousyaList").ActiveSheet.ActiveRowIndex = 1
                            FindControl(Of Button)(form, "btn_Right").PerformClick()
                            Assert.Equal("介護 次郎", FindControl(Of GrapeCity.Win.Editors.GcTextBox)(form, "ied_Name").Text)
                            FindControl(Of GrapeCity.Win.Editors.GcNumber)(form, "inm_ALUsuallyService").Value = 12000D
                            FindControl(Of GrapeCity.Win.Editors.GcNumber)(form, "inm_ARUsuallyService").Value = 3000D
                            ' btn_Left registers the edited figures back into the list before the
                            ' form closes.
                            FindControl(Of Button)(form, "btn_Left").PerformClick()
                            FindControl(Of Button)(form, "btn_Close").PerformClick()
                        End Sub)
                    Assert.Empty(shown)
                    ' The same sheet now reads 62,000 = 20,000 + 12,000 + 30,000, so closing the
                    ' editor kept the edit.
                    Assert.Equal(62000L, CLng(months.Cells(0, 2).Value))

                    ' 助成費 (toolbar 4): the claim to insurer 131011
                    shown = Answering(Of JoseihiPrintForm)(
                        Sub() ClickToolbar(screen, 4),
                        Sub(form)
                            FindControl(Of Button)(form, "btn_Print").PerformClick()
                            FindControl(Of Button)(form, "btn_Close").PerformClick()
                        End Sub)
                    Assert.Empty(shown)
                End Using

                ' The spooled claim begins with an H1 record carrying the full insurer number and
                ' its name.
                Assert.StartsWith("""H1"",""" & ClaimInsuranceNo & """,""新宿区""", Spooled("PromotionExpenseParticular"))
                ' The D2 line carries the year's figures with thousands separators: burden 62,000,
                ' reduced 15,500, claimed 12,090.
                Dim annual As String = SpooledLine("PromotionExpenseParticular", "D2")
                Assert.Contains("""62,000""", annual)
                Assert.Contains("""15,500""", annual)
                Assert.Contains("""12,090""", annual)
            End Using
        End Sub

        ''' <summary>
        ''' UserPrintForm over the year's claim (as 社福一覧表 opens it): a claim month without
        ''' reductions (2025/04) gives N104; claim month 2024/05 offers service month 2024/04 and prints
        ''' both users with their burden, reduction and burden after it.
        ''' </summary>
        <Fact>
        Public Sub ReductionListPrintsTheMonthsUsersAndAnEmptyMonthGivesN104()
            Using saved As New SavedDatabase(), data As New ReductionInvoices("1300000402")
                ClearSpool()
                Dim controller As New PromotionController()
                ' Built through the controller from the year and the service kind code, not from a
                ' ServiceKind.
                Dim promotion As IMunicipalityPromotion = controller.CreateMunicipalityPromotion("2024", "15")
                ' btn_Settei: the month of the invoices is created
                promotion.CreateMonthlyInfo("202405")

                Using owner As New Form(), form As New UserPrintForm()
                    ' The dialog is opened over this shown owner and receives the promotion.
                    owner.Show()
                    Dim shown As List(Of String) = Answering(Of UserPrintForm)(
                        Sub() form.ShowDialog(owner, promotion),
                        Sub(dialog)
                            Dim claimMonths As GrapeCity.Win.Editors.GcComboBox = FindControl(Of GrapeCity.Win.Editors.GcComboBox)(dialog, "icmb_ClaimMonth")
                            ' The dialog opens on claim month 202504, which has no reductions, so
                            ' the next 設定 raises N104.
                            Assert.Equal("202504", CStr(claimMonths.SelectedItem.SubItems(1).Value))
                            FindControl(Of Button)(dialog, "btn_Set").PerformClick()
                            claimMonths.SelectedIndex = Enumerable.Range(0, claimMonths.Items.Count).First(Function(i) CStr(claimMonths.Items(i).SubItems(1).Value) = "202405")
                            FindControl(Of Button)(dialog, "btn_Set").PerformClick()
                            ' Choosing claim month 202405 selects service month 202404 by itself.
                            Assert.Equal("202404", CStr(FindControl(Of GrapeCity.Win.Editors.GcComboBox)(dialog, "icmb_ServiceMonth").SelectedItem.SubItems(1).Value))
                            FindControl(Of Button)(dialog, "btn_Print").PerformClick()
                            FindControl(Of Button)(dialog, "btn_Close").PerformClick()
                        End Sub)
                    ' N104 is the only message across the whole dialog session.
                    Assert.Equal(New String() {ShownMessage("N104")}, shown.ToArray())
                End Using

                Dim list As String = Spooled("ReductionInfoList")
                ' The header holds the office, its name and the service month 2024/04 written in
                ' the Reiwa era (令和06年04月).
                Assert.StartsWith("""H1"",""1300000402"",""社会福祉法人 助成園"",""令和06年04月""", list)
                ' Rate 250 prints as "25.0"; burden 20,000, reduction 5,000 and 15,000 after
                ' reduction.
                Assert.Contains("""0000040101"",""" & ClaimInsuranceNo & """,""介護 太郎"",""25.0"",""15"",""通所介護"",""20,000"",""5,000"",""15,000""", list)
                Assert.Contains("""0000040102"",""" & ClaimInsuranceNo & """,""介護 次郎"",""25.0"",""15"",""通所介護"",""10,000"",""2,500"",""7,500""", list)
            End Using
        End Sub

        ''' <summary>
        ''' The office (logged in) offering 通所介護 with social-welfare reduction, insurer 131011 and two
        ''' users whose invoices of 2024/04 (style 03) were sent in claim month 2024/05 with their
        ''' reductions (T3INF01, T3RED01). Logs out and puts the kind's reduction flag back on Dispose.
        ''' </summary>
        Private NotInheritable Class ReductionInvoices
            Implements IDisposable

            ''' <summary>
            ''' The kind object from the master whose reduction flag the constructor changes and
            ''' Dispose puts back.
            ''' </summary>
            Private ReadOnly kind As ServiceKind
            ''' <summary>
            ''' The flag as it was before, restored on Dispose.
            ''' </summary>
            Private ReadOnly reductionBefore As Boolean

            Public Sub New(ByVal officeNo As String)
                Foundation.UseApplicationDirectory()
                kind = ServiceKindMaster.GetInstance().GetRecentServiceKind("15")
                reductionBefore = kind.IsSocialWelfareReduction()
                ' Turns on social-welfare reduction for kind 15 for the length of the test.
                kind.SetSocialWelfareReduction(True)

                Dim office As New Office()
                office.SetOfficeNo(officeNo)
                office.SetOfficeName("社会福祉法人 助成園")
                office.SetOwnOffice(True)
                ' The office offers kind 15 starting from 202404.
                office.AddOfficeService(New OfficeService(ServiceType.CareService, "15", "202404"), Office.buttonModule.Create)
                OfficeLedger.GetInstance().RegistOffice(office)
                OfficeLedger.GetInstance().SetLoginOffice(officeNo)

                ' Insurer 131011 valid from 200004 to 999999 under the name 新宿区.
                SavedDatabase.Execute("INSERT INTO T2HKN01 (DB_PWI_BAN, DB_TKYSTA_YMM, DB_TKYEND_YMM, DB_HKSNAM_KNJ, DB_TIK_KBN, DB_HKS_KBN) VALUES (?, ?, ?, ?, ?, ?)",
                                      "131011", "200004", "999999", "新宿区", "1", "1")
                SavedDatabase.Execute("INSERT INTO T2RYS01 (DB_HHS_BAN, DB_PWI_BAN, DB_SEQ_BAN, DB_NAM_KNJ) VALUES (?, ?, ?, ?)", "0000040101", "00131011", 9401, "介護 太郎")
                SavedDatabase.Execute("INSERT INTO T2RYS01 (DB_HHS_BAN, DB_PWI_BAN, DB_SEQ_BAN, DB_NAM_KNJ) VALUES (?, ?, ?, ?)", "0000040102", "00131011", 9402, "介護 次郎")
                SavedDatabase.Execute("INSERT INTO T3INF01 (DB_JGS_BAN, DB_TSY_YMM, DB_SKYYMMJUN_BAN, DB_KKNJHOSKB_BAN, DB_SKY_YMM) VALUES (?, ?, ?, ?, ?)",
                                      officeNo, "202404", 1, "7111", "202405")
                Reduction(officeNo, "0000040101", 20000, 5000, 0, 0)
                ' The second user also has a food burden of 30,000 with a food reduction of 7,500.
                Reduction(officeNo, "0000040102", 10000, 2500, 30000, 7500)
            End Sub

            Private Shared Sub Reduction(ByVal officeNo As String, ByVal insuredNo As String, ByVal burden As Long, ByVal reduction As Long,
                                         ByVal foodBurden As Long, ByVal foodReduction As Long)
                ' Burden after reduction is derived as burden - reduction: 20,000 - 5,000 = 15,000
                ' and 10,000 - 2,500 = 7,500, the figures the reduction list prints.
                SavedDatabase.Execute("INSERT INTO T3RED01 (DB_JGS_BAN, DB_SVSTKY_YMM, DB_SKYYMMJUN_BAN, DB_YSK_BAN, DB_HHS_BAN, DB_PWI_BAN, DB_SVSSYU_COD, " &
                    "DB_SKYHKN_COD, DB_RED_PER, DB_ALLFTN_GAK, DB_RED_GAK, DB_REDFTN_GAK, DB_EATFTN_GAK, DB_SIPFTN_GAK, DB_EATRED_GAK, DB_SIPRED_GAK) " &
                    "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                    officeNo, "202404", 1, "03", insuredNo, "00131011", "15", ClaimInsuranceNo, 250,
                    burden, reduction, burden - reduction, foodBurden, 0, foodReduction, 0)
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                ' Logs out and puts the kind's reduction flag back.
                OfficeLedger.GetInstance().SetLoginOffice(Nothing)
                kind.SetSocialWelfareReduction(reductionBefore)
            End Sub
        End Class

    End Class

End Namespace
