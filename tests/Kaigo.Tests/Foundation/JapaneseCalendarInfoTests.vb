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

        <Fact>
        Public Sub TheShowaStartListTakesATargetDateInShowaOrReiwa()
            Assert.Equal(0, JapaneseCalendarInfo.CreateCalendarInfo())
            Dim saved As String = JapaneseCalendarInfo.TargetDate
            Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
            Try
                ' The program's culture (MenuManager.Main), whose dates start yyyy/MM/dd.
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
                ' The list always holds Showa and Reiwa; a target date in either is not added twice.
                JapaneseCalendarInfo.TargetDate = "19800101"
                Dim list = JapaneseCalendarInfo.GetJapaneseCalendarList(JapaneseCalendarInfo.JapaneseCalendarGetType.TypeOfSyowaStartEra, Nothing)
                Assert.Equal({"3:昭和", "5:令和"}, list.Keys.ToArray())
            Finally
                JapaneseCalendarInfo.TargetDate = saved
                Threading.Thread.CurrentThread.CurrentCulture = culture
            End Try
        End Sub

        <Fact>
        Public Sub AnEraDateWithTheDayStillBlankComesBackUnchanged()
            Assert.Equal(0, JapaneseCalendarInfo.CreateCalendarInfo())
            Assert.Equal("平成0504  ", JapaneseCalendarInfo.ChkEraDate("平成0504  "))
        End Sub

    End Class

End Namespace
