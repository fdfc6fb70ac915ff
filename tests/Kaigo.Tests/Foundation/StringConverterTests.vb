Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Foundation

    ''' <summary>
    ''' The amount and text edits that the invoice and report CSVs use.
    ''' </summary>
    Public Class StringConverterTests

        Public Sub New()
            RunTimeDirectory.UseApplicationDirectory()
        End Sub

        <Fact>
        Public Sub AmountsGetThousandsSeparatorsAndZeroIsBlankedOrKept()
            Assert.Equal("1,234,567", StringConverter.ToCommaEditZeroToSpace(1234567L))
            Assert.Equal("", StringConverter.ToCommaEditZeroToSpace(0))
            Assert.Equal("0", StringConverter.ToCommaEditZeroToZero(0))
            Assert.Equal("\12,000", StringConverter.ToCommaEditZeroToZeroYen(12000))
            Assert.Equal("", StringConverter.ToCommaEditSpaceToSpace("  ", StringConverter.editMode.ZeroToZero))
            Assert.Equal("－", StringConverter.ToCommaEditSpaceToSpace("－", StringConverter.editMode.ZeroToZero))
        End Sub

        <Fact>
        Public Sub LeftBCutsAtAShiftJisByteCount()
            ' Names are cut to the width of a report field, two bytes for each full-width letter.
            Assert.Equal("介護太", StringConverter.LeftB("介護太郎", 6))
            Assert.Equal("ｶｲｺﾞ ﾀﾛｳ", StringConverter.LeftB("ｶｲｺﾞ ﾀﾛｳ", 46))
            Assert.Equal("AB介", StringConverter.LeftB("AB介護", 4))
            ' A cut inside a full-width letter leaves that letter out, not half of it.
            Assert.Equal("AB介", StringConverter.LeftB("AB介護", 5))
        End Sub

        <Fact>
        Public Sub CsvFieldsDoubleTheQuotesOfTheirText()
            ' A text such as 5"x stays one field of the invoice CSV.
            Assert.Equal("""5""""x"",", CSVUtil.ToCSV("5""x"))
            Assert.Equal("""5""""x""", CSVUtil.ToEndCSV("5""x"))
        End Sub

        <Fact>
        Public Sub ServiceMonthsGetTheirReportSuffix()
            Assert.Equal("令和02年04月分", StringConverter.ToServiceSubjectYears("202004"))
            Assert.Equal("平成30年03月審査分", StringConverter.ToExaminationYM("201803"))
        End Sub

    End Class

End Namespace
