Imports Xunit
Imports CustomControl

Namespace Foundation

    ''' <summary>
    ''' The era conversion of 041's JapaneseCalendarInfo, from the era table JapaneseCalendar.ini
    ''' in the Application folder.
    ''' </summary>
    Public Class JapaneseCalendarInfoTests

        Public Sub New()
            RunTimeDirectory.UseApplicationDirectory()
        End Sub

        <Fact>
        Public Sub WesternYearsBecomeEraYearsAndBack()
            Assert.Equal(0, JapaneseCalendarInfo.CreateCalendarInfo())
            ' In a changeover year the era listed first wins.
            Assert.Equal("昭和64", JapaneseCalendarInfo.ToJapaneseYear("1989"))
            Assert.Equal("平成05", JapaneseCalendarInfo.ToJapaneseYear("1993"))
            Assert.Equal("平成31年04月", JapaneseCalendarInfo.ToJapaneseYearMonth("201904"))
            Assert.Equal("令和01年05月", JapaneseCalendarInfo.ToJapaneseYearMonth("201905"))
            Assert.Equal(1993, JapaneseCalendarInfo.GetChristianEraByJapaneseEra("平成05"))
            Assert.Equal(2019, JapaneseCalendarInfo.GetChristianEraByJapaneseEra("令和01"))
        End Sub

    End Class

End Namespace
