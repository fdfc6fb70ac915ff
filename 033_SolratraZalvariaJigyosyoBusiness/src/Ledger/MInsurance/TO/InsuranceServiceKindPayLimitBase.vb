' Holds the kind-level pay limit amounts of one service kind, with one Integer field per support
' or care level plus needOfSupportAmount and needOfJigyoAmount, all starting at 0.
' InsuranceService's constructor fills them through the setters, and GetLimitAmount reads them
' back by a two-character division code. Every field has a plain getter and setter with no
' validation, so any Integer, including a negative one, can be stored. ToString dumps all nine
' values for display.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports system.text

Namespace Ledger.MInsurance.TO

    ''' <summary>
    ''' サービス種類毎の支給限度額基準を表すクラスです。
    ''' </summary>
    Public Class InsuranceServiceKindPayLimitBase


        ''' <summary>
        ''' GetLimitAmount maps no code to this field, so it is reachable only through
        ''' GetNeedOfSupportAmount and ToString. InsuranceService's constructor only ever sets it to
        ''' 0.
        ''' </summary>
        Private needOfSupportAmount As Integer = 0
        Private needOfSupport1Amount As Integer = 0
        Private needOfSupport2Amount As Integer = 0
        Private needOfCare1Amount As Integer = 0
        Private needOfCare2Amount As Integer = 0
        Private needOfCare3Amount As Integer = 0
        Private needOfCare4Amount As Integer = 0
        Private needOfCare5Amount As Integer = 0
        ''' <summary>
        ''' InsuranceService's constructor never sets this field, so it stays 0 unless
        ''' SetNeedOfJigyoAmount is called. GetLimitAmount reads it for code "06".
        ''' </summary>
        Private needOfJigyoAmount As Integer = 0

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' 区分コードに紐づく種類支給限度基準額を取得する
        ''' </summary>
        Public Function GetLimitAmount(ByVal code As String) As Integer
            ' Exact matching on eight codes: "12" and "13" go to support 1 and 2, "21" to "25" go
            ' to care 1 to 5, and "06" goes to needOfJigyoAmount. For example, after
            ' SetNeedOfCare3Amount(27000), GetLimitAmount("23") returns 27000 while
            ' GetLimitAmount("3") returns 0. A Nothing code compares as an empty string in Visual
            ' Basic and so matches no case.
            Select Case code
                Case "12"
                    Return GetNeedOfSupport1Amount()
                Case "13"
                    Return GetNeedOfSupport2Amount()
                Case "21"
                    Return GetNeedOfCare1Amount()
                Case "22"
                    Return GetNeedOfCare2Amount()
                Case "23"
                    Return GetNeedOfCare3Amount()
                Case "24"
                    Return GetNeedOfCare4Amount()
                Case "25"
                    Return GetNeedOfCare5Amount()
                Case "06"
                    Return GetNeedOfJigyoAmount()
            End Select
            ' Unknown codes return 0, which callers cannot tell apart from a level whose amount is
            ' 0.
            Return 0
        End Function

        ''' <summary>
        ''' 経過的要介護の種類支給限度基準額を取得します。
        ''' </summary>
        ''' <returns>経過的要介護の種類支給限度基準額</returns>
        ''' <remarks>"43"・"44"サービス種類用</remarks>
        Public Function GetNeedOfSupportAmount() As Integer
            Return needOfSupportAmount
        End Function
        ''' <summary>
        ''' 要支援１の種類支給限度基準額を取得します。
        ''' </summary>
        ''' <returns>要支援１の種類支給限度基準額</returns>
        Public Function GetNeedOfSupport1Amount() As Integer
            Return needOfSupport1Amount
        End Function
        ''' <summary>
        ''' 要支援２の種類支給限度基準額を取得します。
        ''' </summary>
        ''' <returns>要支援２の種類支給限度基準額</returns>
        Public Function GetNeedOfSupport2Amount() As Integer
            Return needOfSupport2Amount
        End Function
        ''' <summary>
        ''' 要介護１の種類支給限度基準額を取得します。
        ''' </summary>
        ''' <returns>要介護１の種類支給限度基準額</returns>
        Public Function GetNeedOfCare1Amount() As Integer
            Return needOfCare1Amount
        End Function
        ''' <summary>
        ''' 要介護２の種類支給限度基準額を取得します。
        ''' </summary>
        ''' <returns>要介護２の種類支給限度基準額</returns>
        Public Function GetNeedOfCare2Amount() As Integer
            Return needOfCare2Amount
        End Function
        ''' <summary>
        ''' 要介護３の種類支給限度基準額を取得します。
        ''' </summary>
        ''' <returns>要介護３の種類支給限度基準額</returns>
        Public Function GetNeedOfCare3Amount() As Integer
            Return needOfCare3Amount
        End Function
        ''' <summary>
        ''' 要介護４の種類支給限度基準額を取得します。
        ''' </summary>
        ''' <returns>要介護４の種類支給限度基準額</returns>
        Public Function GetNeedOfCare4Amount() As Integer
            Return needOfCare4Amount
        End Function
        ''' <summary>
        ''' 要介護５の種類支給限度基準額を取得します。
        ''' </summary>
        ''' <returns>要介護５の種類支給限度基準額</returns>
        Public Function GetNeedOfCare5Amount() As Integer
            Return needOfCare5Amount
        End Function

        ''' <summary>
        ''' 経過的要介護の種類支給限度基準額を設定します。
        ''' </summary>
        ''' <param name="limit">経過的要介護の種類支給限度基準額</param>
        ''' <remarks>"43"・"44"サービス種類用</remarks>
        Public Sub SetNeedOfSupportAmount(ByVal limit As Integer)
            ' Only InsuranceService's constructor calls this among the shown code, and always with
            ' 0.
            needOfSupportAmount = limit
        End Sub
        ''' <summary>
        ''' 要支援１の種類支給限度基準額を設定します。
        ''' </summary>
        ''' <param name="limit">要支援１の種類支給限度基準額</param>
        Public Sub SetNeedOfSupport1Amount(ByVal limit As Integer)
            needOfSupport1Amount = limit
        End Sub
        ''' <summary>
        ''' 要支援２の種類支給限度基準額を設定します。
        ''' </summary>
        ''' <param name="limit">要支援２の種類支給限度基準額</param>
        Public Sub SetNeedOfSupport2Amount(ByVal limit As Integer)
            needOfSupport2Amount = limit
        End Sub
        ''' <summary>
        ''' 要介護１の種類支給限度基準額を設定します。
        ''' </summary>
        ''' <param name="limit">要介護１の種類支給限度基準額</param>
        Public Sub SetNeedOfCare1Amount(ByVal limit As Integer)
            needOfCare1Amount = limit
        End Sub
        ''' <summary>
        ''' 要介護２の種類支給限度基準額を設定します。
        ''' </summary>
        ''' <param name="limit">要介護２の種類支給限度基準額</param>
        Public Sub SetNeedOfCare2Amount(ByVal limit As Integer)
            needOfCare2Amount = limit
        End Sub
        ''' <summary>
        ''' 要介護３の種類支給限度基準額を設定します。
        ''' </summary>
        ''' <param name="limit">要介護３の種類支給限度基準額</param>
        Public Sub SetNeedOfCare3Amount(ByVal limit As Integer)
            needOfCare3Amount = limit
        End Sub
        ''' <summary>
        ''' 要介護４の種類支給限度基準額を設定します。
        ''' </summary>
        ''' <param name="limit">要介護４の種類支給限度基準額</param>
        Public Sub SetNeedOfCare4Amount(ByVal limit As Integer)
            needOfCare4Amount = limit
        End Sub
        ''' <summary>
        ''' 要介護５の種類支給限度基準額を設定します。
        ''' </summary>
        ''' <param name="limit">要介護５の種類支給限度基準額</param>
        Public Sub SetNeedOfCare5Amount(ByVal limit As Integer)
            needOfCare5Amount = limit
        End Sub

        ''' <summary>
        ''' 事業対象者の種類支給限度基準額を取得します。
        ''' </summary>
        Public Function GetNeedOfJigyoAmount() As Integer
            Return needOfJigyoAmount
        End Function

        ''' <summary>
        ''' 事業対象者の種類支給限度基準額を設定します。
        ''' </summary>
        ''' <param name="limit">事業対象者の種類支給限度基準額</param>
        Public Sub SetNeedOfJigyoAmount(ByVal limit As Integer)
            ' No range check is made, and setting this has no effect on the other eight amounts.
            needOfJigyoAmount = limit
        End Sub

        ''' <summary>
        ''' Writes all nine fields, one per line with a label, each ending with vbCrLf, so the
        ''' result itself ends with a line break. InsuranceService.ToString embeds this text between
        ''' its separators.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim buff As New StringBuilder

            buff.Append("経過的要介護の種類支給限度基準額：").Append(needOfSupportAmount).Append(vbCrLf)
            buff.Append("要支援１の種類支給限度基準額　　：").Append(needOfSupport1Amount).Append(vbCrLf)
            buff.Append("要支援２の種類支給限度基準額　　：").Append(needOfSupport2Amount).Append(vbCrLf)
            buff.Append("要介護１の種類支給限度基準額　　：").Append(needOfCare1Amount).Append(vbCrLf)
            buff.Append("要介護２の種類支給限度基準額　　：").Append(needOfCare2Amount).Append(vbCrLf)
            buff.Append("要介護３の種類支給限度基準額　　：").Append(needOfCare3Amount).Append(vbCrLf)
            buff.Append("要介護４の種類支給限度基準額　　：").Append(needOfCare4Amount).Append(vbCrLf)
            buff.Append("要介護５の種類支給限度基準額　　：").Append(needOfCare5Amount).Append(vbCrLf)
            buff.Append("事業対象者の支給限度基準額　　：").Append(needOfJigyoAmount).Append(vbCrLf)
            Return buff.ToString
        End Function

    End Class

End Namespace
