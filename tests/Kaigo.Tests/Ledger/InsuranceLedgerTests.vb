Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Namespace Ledger

    ''' <summary>
    ''' The insurer ledger and its lookups: InsuranceLedger with InsuranceLedgerDAO on T2HKN01
    ''' (insurer periods) and T2HKN03 (the insurer's services), as the user ledger, the invoices
    ''' (User.GetInsurance) and the master import call it.
    ''' </summary>
    <Collection("Database")>
    Public Class InsuranceLedgerTests

        ''' <summary>
        ''' Registers one insurer period (131001 from 202404 to 999999) with service 11 at rate 90,
        ''' reads it back, changes its name and rate, then removes it, checking the ledger count at
        ''' each end.
        ''' </summary>
        <Fact>
        Public Sub RegistModifyFindAndRemoveAnInsurer()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim ledger As InsuranceLedger = InsuranceLedger.GetInstance()
                Dim count As Integer = ledger.GetInsuranceCount()
                Dim insurance As Insurance = NewInsurance("131001", "202404", "999999", "千代田区", "1")
                insurance.GetInsuranceService("11").SetBaseServiceExpenseRate(90)

                ledger.RegistInsurance(insurance)

                Dim found As Insurance = ledger.GetInsurance("131001", "202404")
                Assert.Equal("千代田区", found.GetInsuranceName())
                Assert.Equal(Insurance.InsuranceTypes.SingleInsurance, found.GetInsuranceType())
                Assert.Equal(90S, found.GetInsuranceService("11").GetBaseServiceExpenseRate())
                Assert.Equal(count + 1, ledger.GetInsuranceCount())

                found.SetInsuranceName("千代田区役所")
                found.GetInsuranceService("11").SetBaseServiceExpenseRate(80)
                ledger.ModifyInsurance(found)

                ' GetInsurance is given a month, not a start month: 202504 lies inside
                ' 202404–999999, so it finds the same period that was just modified.
                Dim modified As Insurance = ledger.GetInsurance("131001", "202504")
                Assert.Equal("千代田区役所", modified.GetInsuranceName())
                Assert.Equal(80S, modified.GetInsuranceService("11").GetBaseServiceExpenseRate())

                ledger.RemoveInsurance(modified)

                ' Once the insurer is removed, a lookup for a month in its former period throws
                ' BusinessException rather than returning Nothing.
                Assert.Throws(Of BusinessException)(Sub() ledger.GetInsurance("131001", "202404"))
                Assert.Equal(count, ledger.GetInsuranceCount())
            End Using
        End Sub

        ''' <summary>
        ''' An insurer with two periods and a regional insurer: a month finds its own period (also
        ''' through a user's 8-character insurer number), the recent list holds each insurer once
        ''' with its newest period, and the single-insurer list leaves the regional one out.
        ''' </summary>
        <Fact>
        Public Sub FindsThePeriodOfTheMonthAndTheRecentInsurers()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim ledger As InsuranceLedger = InsuranceLedger.GetInstance()
                ' Same number 131002 in two periods that meet at 202403/202404, so each month
                ' falls in exactly one period.
                ledger.RegistInsurance(NewInsurance("131002", "200004", "202403", "中央区（旧）", "1"))
                ledger.RegistInsurance(NewInsurance("131002", "202404", "999999", "中央区", "1"))
                ledger.RegistInsurance(NewInsurance("138002", "202404", "999999", "東京広域連合", "3"))

                ' 202403 is the last month of the old period, so the old name is expected.
                Assert.Equal("中央区（旧）", ledger.GetInsurance("131002", "202403").GetInsuranceName())
                Dim user As New User()
                ' The user's number is eight characters with leading zeros, while the insurer was
                ' registered with six; the lookup still finds 131002.
                user.SetInsuranceNo("00131002")
                Assert.Equal("中央区", user.GetInsurance("202404").GetInsuranceName())

                ' Each entry is turned into "number:name", so the counts below can tell the new
                ' period of 131002 from the old one.
                Dim recent As IList = Numbers(ledger.GetRecentInsurances())
                Assert.Equal(1, CountOf(recent, "131002:中央区"))
                Assert.Equal(0, CountOf(recent, "131002:中央区（旧）"))
                Assert.Equal(1, CountOf(recent, "138002:東京広域連合"))
                Dim singles As IList = Numbers(ledger.GetRecentSingleInsurances())
                Assert.Equal(1, CountOf(singles, "131002:中央区"))
                Assert.Equal(0, CountOf(singles, "138002:東京広域連合"))
            End Using
        End Sub

        Private Shared Function NewInsurance(ByVal no As String, ByVal startMonth As String, ByVal endMonth As String,
                                             ByVal name As String, ByVal typeCode As String) As Insurance
            Dim insurance As New Insurance()
            insurance.SetInsuranceNo(no)
            insurance.SetStartMonth(startMonth)
            insurance.SetEndMonth(endMonth)
            insurance.SetInsuranceName(name)
            insurance.SetInsuranceType(typeCode)
            Return insurance
        End Function

        Private Shared Function Numbers(ByVal insurances As IList) As IList
            Dim result As New ArrayList()
            For Each insurance As Insurance In insurances
                result.Add(insurance.GetInsuranceNo() & ":" & insurance.GetInsuranceName())
            Next
            Return result
        End Function

        ''' <summary>
        ''' Counts exact matches, so a list holding an insurer twice gives 2 and fails the checks
        ''' that expect 1.
        ''' </summary>
        Private Shared Function CountOf(ByVal list As IList, ByVal value As String) As Integer
            Dim count As Integer = 0
            For Each item As String In list
                If item.Equals(value) Then count += 1
            Next
            Return count
        End Function

    End Class

End Namespace
