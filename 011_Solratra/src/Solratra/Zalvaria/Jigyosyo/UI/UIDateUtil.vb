' Fills a date control with a billing month taken from the current local date, shifted one month
' by the day of month, and writes it as text through DateUtil.ToJapaneseMonth.
Imports System.Windows.Forms
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports GrapeCity.Win.Editors

Namespace Solratra.Zalvaria.Jigyosyo.UI
Public Class UIDateUtil

    ''' <summary>
    ''' 請求月設定ロジック。（運賃事業所）
    ''' </summary>
    ''' <param name="dateBox">日付コントロール</param>
    Public Shared Sub SetOfferMonth(ByVal dateBox As GcDateTime)

        Dim offerMonth As DateTime
        Dim today As DateTime = DateTime.Now
        offerMonth = today

        Select Case today.Day
            ' Days 1 to 10 use the previous month, so 10 March gives February and 11 March keeps
            ' March.
            Case Is <= 10
                offerMonth = today.AddMonths(-1)
        End Select

        dateBox.Text = DateUtil.ToJapaneseMonth(offerMonth)
    End Sub

    ''' <summary>
    ''' 請求月設定ロジック。（JDNET事業所）
    ''' </summary>
    ''' <param name="dateBox">日付コントロール</param>
    Public Shared Sub SetClaimMonth(ByVal dateBox As GcDateTime)

        Dim claimMonth As DateTime
        Dim today As DateTime = DateTime.Now
        claimMonth = today

        Select Case today.Day
            ' Days 21 onward use the next month, so 21 January gives February and 20 January stays
            ' January.
            Case Is > 20
                claimMonth = today.AddMonths(1)
        End Select

        dateBox.Text = DateUtil.ToJapaneseMonth(claimMonth)
    End Sub

End Class
End Namespace
