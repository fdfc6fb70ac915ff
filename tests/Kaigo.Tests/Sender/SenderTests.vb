Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO

Namespace Sender

    ''' <summary>
    ''' The claim years (T3INF01) through ClaimYearInfo (038), as InvoiceController and ScreenControl
    ''' call it. The transmission file and its cancellation are in
    ''' tests/Kaigo.Tests/SenderUI/SenderControllerTests.vb.
    ''' </summary>
    <Collection("Database")>
    Public Class SenderTests

        Private Const Month As String = "202404"

        ''' <summary>
        ''' InvoiceController: a claim number per service month and job (7111, 7113), found again while
        ''' untransmitted; ScreenControl removes the claims that hold no invoice.
        ''' </summary>
        <Fact>
        Public Sub ClaimYearsAreNumberedFoundAndRemovedWhenEmpty()
            Using saved As New Business.SavedDatabase(), login As New SenderUI.SenderUIFixture("1300000038")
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

    End Class

End Namespace
