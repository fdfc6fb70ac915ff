Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender

    ''' <summary>
    ''' 送付ファイル（請求データ）の定義クラスです。
    ''' </summary>
    ''' <remarks>
    ''' 交換情報識別番号（請求年月TO）の名称を返します。SenderPrepareControl が作成済データ一覧の
    ''' 「識別」欄とメッセージ（C017、W029）に表示します。
    ''' </remarks>
    Public Class ClaimDataDefinition

#Region "交換情報識別"
        ''' <summary>
        ''' 交換情報識別番号の名称を取得する
        ''' </summary>
        ''' <param name="exchangeInfoIdentificationNo">交換情報識別番号</param>
        ''' <returns>名称（該当しない番号は空文字）</returns>
        Public Shared Function GetExchangeInfoIdentificationName(ByVal exchangeInfoIdentificationNo As String) As String
            ' A Nothing argument, or any code other than these four, matches no Case and falls
            ' through to the empty result rather than raising an error.
            Select Case exchangeInfoIdentificationNo
                Case "7111" ' 月次データ
                    Return "請求明細書"
                Case "7113" ' 総合事業データ
                    Return "総合事業請求明細書"
                Case "8121" ' 給付管理票
                    Return "給付管理票"
                Case "71B1" ' 再審査申立書
                    Return "再審査申立書"
            End Select
            ' UpdateClaimYear puts this name into the W029 message, so for a type not listed above
            ' that message shows an empty name.
            Return String.Empty
        End Function
#End Region

    End Class

End Namespace
