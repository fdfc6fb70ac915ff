Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Foundation

    ''' <summary>
    ''' The era conversions that the invoices, ledgers and reports use, through the name the
    ''' program gives DateUtil.
    ''' </summary>
    Public Class DateUtilTests

        Public Sub New()
            RunTimeDirectory.UseApplicationDirectory()
        End Sub

        <Fact>
        Public Sub WesternDatesBecomeEraDatesAndBackAcrossEraChanges()
            Assert.Equal("昭和64年01月07日", DateUtil.ToJapaneseDate("19890107"))
            Assert.Equal("平成01年01月08日", DateUtil.ToJapaneseDate("19890108"))
            Assert.Equal("平成31年04月30日", DateUtil.ToJapaneseDate("20190430"))
            Assert.Equal("令和01年05月01日", DateUtil.ToJapaneseDate("20190501"))
            Assert.Equal("平成27年04月", DateUtil.ToJapaneseMonth("201504"))

            Assert.Equal("20190501", DateUtil.ToDominicalDate("令和01年05月01日"))
            Assert.Equal("201504", DateUtil.ToDominicalMonth("平成27年04月"))
        End Sub

        <Fact>
        Public Sub EraMonthsBecomeTheFirstOrTheLastDayOfTheMonth()
            ' The ledgers store periods entered as era months as first and last days.
            Assert.Equal("20200201", DateUtil.ToDominicalDate("令和02年02月", True))
            Assert.Equal("20200229", DateUtil.ToDominicalDate("令和02年02月", False))
            Assert.Equal("20190228", DateUtil.ToDominicalDate("平成31年02月", False))
        End Sub

        <Fact>
        Public Sub AlphabeticalEraMonthsBlankALeadingZero()
            ' The benefit and re-examination reports print months as "H27. 4".
            Assert.Equal("H27. 4", DateUtil.ToJapaneseAlphabeticalMonth("201504"))
            Assert.Equal("R 2.10", DateUtil.ToJapaneseAlphabeticalMonth("202010"))
            Assert.Equal("R02.05", DateUtil.ToJapaneseAlphabeticalMonth("202005", False))
        End Sub

        <Fact>
        Public Sub TheUnknownEndDateMapsToTheLastDayOfTheLastEra()
            ' "99999999" (no end date) is shown as year 99 of the last era and stored back as is.
            Assert.Equal("令和99年12月", DateUtil.GetMaxJapaneseMonth())
            Assert.Equal("令和99年12月31日", DateUtil.ToJapaneseDate("99999999"))
            Assert.Equal("99999999", DateUtil.ToDominicalDate("令和99年12月31日"))
            Assert.Equal("99999999", DateUtil.ToDominicalDate("令和99年12月", False))
        End Sub

        <Fact>
        Public Sub TheUnknownEndDateIsTheLastEraAlsoAsTheFirstCall()
            ' At the program's start no call has read the era table yet: a fresh domain shows it.
            Assert.Equal("令和99年12月31日", FirstCallInAFreshDomain(AddressOf FirstUnknownDate))
            Assert.Equal("令和99年12月", FirstCallInAFreshDomain(AddressOf FirstUnknownMonth))
            Assert.Equal("21171231000000", FirstCallInAFreshDomain(AddressOf FirstUnknownNumberDate))
        End Sub

        <Fact>
        Public Sub AnEmptyDateBecomesTheZeroDate()
            Assert.Equal(DateTime.MinValue, DateUtil.ToDate(""))
        End Sub

        <Fact>
        Public Sub ADateOutsideEveryEraGetsTheUnknownEraMark()
            ' The table starts with Meiji on 1868-09-08; an earlier date has no era.
            Assert.Equal("？？99年01月", DateUtil.ToJapaneseMonth("186801"))
        End Sub

        Private Shared Function FirstCallInAFreshDomain(ByVal firstCall As CrossAppDomainDelegate) As String
            Dim domain As AppDomain = AppDomain.CreateDomain("FirstCall", Nothing, AppDomain.CurrentDomain.SetupInformation)
            Try
                domain.DoCallBack(firstCall)
                Return CStr(domain.GetData("result"))
            Finally
                AppDomain.Unload(domain)
            End Try
        End Function

        Private Shared Sub FirstUnknownDate()
            AppDomain.CurrentDomain.SetData("result", DateUtil.ToJapaneseDate("99999999"))
        End Sub

        Private Shared Sub FirstUnknownMonth()
            AppDomain.CurrentDomain.SetData("result", DateUtil.ToJapaneseMonth("999999"))
        End Sub

        Private Shared Sub FirstUnknownNumberDate()
            AppDomain.CurrentDomain.SetData("result", CStr(DateUtil.ToNumberDate("99999999")))
        End Sub

    End Class

End Namespace
