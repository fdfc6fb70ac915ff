Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO

Namespace Ledger

    ''' <summary>
    ''' Claim-year rows (T3INF01) through SenderDAOFactory.GetClaimYearsDAO, in the order
    ''' ClaimYearInfo (038, not in the build yet) calls it: GetPossibleRegisterClaimNo (find the
    ''' untransmitted row, else number a new one), UpdateClaimYears (transmission) and
    ''' DeleteUnnecessaryClaimYearsInvoice (a row without invoices is removed).
    ''' </summary>
    <Collection("Database")>
    Public Class ClaimYearTests

        <Fact>
        Public Sub ClaimYearsAreNumberedFoundTransmittedAndCleanedUp()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim office As New Office()
                office.SetOfficeNo("1300000009")

                Dim claim7111 As ClaimYear = GetPossibleRegisterClaimNo("7111", "202404", office)
                Dim claim7113 As ClaimYear = GetPossibleRegisterClaimNo("7113", "202404", office)
                Assert.Equal(1, claim7111.GetInvoiceYmmSeqNo())
                Assert.Equal(2, claim7113.GetInvoiceYmmSeqNo())
                Assert.Equal(1, GetPossibleRegisterClaimNo("7111", "202404", office).GetInvoiceYmmSeqNo())

                Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
                Try
                    Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                    Dim untransmitted As ClaimYear = CType(Assert.Single(dao.FindByUntransmissionClaimYears(con, office, "7111")), ClaimYear)
                    Assert.Equal("999999", untransmitted.GetClaimMonth())

                    untransmitted.SetClaimMonth("202405")
                    untransmitted.SetClaimDate("2024/05/10")
                    untransmitted.SetClaimFileName("SE04040405")
                    Dim tx As IDbTransaction = con.BeginTransaction()
                    dao.UpdateClaimYears(tx, New ArrayList(New ClaimYear() {untransmitted}))
                    tx.Commit()

                    Assert.Empty(dao.FindByUntransmissionClaimYears(con, office, "7111"))
                    Dim transmitted As ClaimYear = CType(Assert.Single(dao.FindByTransmissionClaimYears(con, office)), ClaimYear)
                    Assert.Equal("SE04040405", transmitted.GetClaimFileName())
                    Assert.Equal("2024/05/10", transmitted.GetClaimDate())

                    Assert.False(dao.IsUnnecessaryInvoice(con, claim7113, "27"))
                    tx = con.BeginTransaction()
                    dao.DeleteClaimYear(tx, claim7113)
                    tx.Commit()
                    Assert.Empty(dao.FindByUntransmissionClaimYears(con, office, "7113"))
                Finally
                    con.Close()
                End Try
            End Using
        End Sub

        ''' <summary>ClaimYearInfo.GetPossibleRegisterClaimNo as 038 writes it.</summary>
        Private Shared Function GetPossibleRegisterClaimNo(ByVal code As String, ByVal serviceMonth As String, ByVal office As Office) As ClaimYear
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim dao As IClaimYearDAO = SenderDAOFactory.GetClaimYearsDAO()
                Dim claimYear As ClaimYear = dao.FindByUntransmissionClaimYear(con, code, serviceMonth, office)
                If claimYear Is Nothing Then
                    claimYear = New ClaimYear()
                    claimYear.SetOfficeNo(office.GetOfficeNo())
                    claimYear.SetServiceMonth(serviceMonth)
                    claimYear.SetExchangeInfoIdentificationNo(code)
                    claimYear.SetClaimMonth("999999")
                    claimYear.SetInvoiceYmmSeqNo(dao.FindByMaxInvoiceYmmSeqNo(con, code, serviceMonth, office) + 1)
                    Dim tx As IDbTransaction = con.BeginTransaction()
                    dao.InsertClaimYear(tx, claimYear)
                    tx.Commit()
                End If
                Return claimYear
            Finally
                con.Close()
            End Try
        End Function

    End Class

End Namespace
