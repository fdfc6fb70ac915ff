' Stand-in for GrapeCity InputMan (GrapeCity.Win.Editors), written from the program's calls:
' character classes of the input formats and the Japanese era table that GcDateTime uses.

Namespace GrapeCity.Win.Editors

    ''' <summary>Character classes and width conversion of the input formats.</summary>
    Friend Module CharClass
        ''' <summary>True for ASCII characters and half-width katakana.</summary>
        Friend Function IsHalfWidth(ByVal c As Char) As Boolean
            Return (c >= ChrW(&H20) AndAlso c <= ChrW(&H7E)) OrElse (c >= ChrW(&HFF61) AndAlso c <= ChrW(&HFF9F))
        End Function

        ''' <summary>Half-width ASCII to its full-width form (space to the ideographic space).</summary>
        Friend Function ToWide(ByVal c As Char) As Char
            If c = " "c Then Return ChrW(&H3000)
            If c >= ChrW(&H21) AndAlso c <= ChrW(&H7E) Then Return ChrW(AscW(c) + &HFEE0)
            Return c
        End Function

        ''' <summary>Full-width ASCII to its half-width form (ideographic space to space).</summary>
        Friend Function ToNarrow(ByVal c As Char) As Char
            If c = ChrW(&H3000) Then Return " "c
            If c >= ChrW(&HFF01) AndAlso c <= ChrW(&HFF5E) Then Return ChrW(AscW(c) - &HFEE0)
            Return c
        End Function
    End Module

    ''' <summary>The Japanese eras: name, initial letter and first day.</summary>
    Friend Module JapaneseEras
        Friend ReadOnly Names As String() = {"明治", "大正", "昭和", "平成", "令和"}
        Friend ReadOnly Letters As String() = {"M", "T", "S", "H", "R"}
        Friend ReadOnly Starts As Date() = {New Date(1868, 1, 25), New Date(1912, 7, 30), New Date(1926, 12, 25), _
                                             New Date(1989, 1, 8), New Date(2019, 5, 1)}

        ''' <summary>Index of the era a date falls in (the first era for earlier dates).</summary>
        Friend Function EraOf(ByVal d As Date) As Integer
            For i As Integer = Starts.Length - 1 To 0 Step -1
                If d.Date >= Starts(i) Then Return i
            Next
            Return 0
        End Function

        Friend Function EraYearOf(ByVal d As Date) As Integer
            Return d.Year - Starts(EraOf(d)).Year + 1
        End Function

        ''' <summary>Index of the era named (by name or initial letter) in the text, or -1.</summary>
        Friend Function FindEra(ByVal text As String) As Integer
            For i As Integer = 0 To Names.Length - 1
                If text.Contains(Names(i)) Then Return i
            Next
            For i As Integer = 0 To Letters.Length - 1
                If text.IndexOf(Letters(i), StringComparison.OrdinalIgnoreCase) >= 0 Then Return i
            Next
            Return -1
        End Function

        Friend Function IsEraName(ByVal text As String) As Boolean
            Return Array.IndexOf(Names, text) >= 0
        End Function
    End Module

End Namespace
