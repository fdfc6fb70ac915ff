' Static creation points for the send-side info objects. Each one simply calls the matching
' constructor, so callers pick an overload instead of a class. The invoice overloads without
' styleNo load every style, while the styleNo overloads pass the filter on. The benefit and
' reexamination objects load their data inside their constructors, so every call here queries the
' claim year data anew.
Imports Business.Benefit.TO
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Reexamination
Imports Business.Sender
Imports Business.Sender.TO

Namespace Business.Sender

    ''' <summary>送付ロジック関連のインスタンスの生成クラス</summary>
    Public Class SenderFactory

        ''' <summary>メイン請求(請求情報)情報を生成する。</summary>
        ''' <param name="claimYear">請求年度情報</param>
        ''' <returns>全ての請求情報</returns>
        Public Shared Function GetSenderInvoiceInfo(ByVal claimYear As ClaimYear) As ISenderInvoiceInfo
            Return New SenderInvoiceInfo(claimYear)
        End Function

        ''' <summary>メイン請求(請求情報)情報を生成する。</summary>
        ''' <param name="claimYear">請求年度</param>
        ''' <param name="styleNo">生成対象様式</param>
        ''' <returns>生成された請求情報</returns>
        Public Shared Function GetSenderInvoiceInfo(ByVal claimYear As ClaimYear, ByVal styleNo As String) As ISenderInvoiceInfo
            ' styleNo is passed on unchanged. SenderInvoiceInfo runs both sections for "allStyle",
            ' only the seven-style section for "12" or "24", and only the basic section for any
            ' other value.
            Return New SenderInvoiceInfo(claimYear, styleNo)
        End Function

        ''' <summary>掛金請求情報を生成する。</summary>
        ''' <param name="claimYear">請求年度情報</param>
        ''' <returns>全ての請求情報</returns>
        Public Shared Function GetSenderSOInvoiceInfo(ByVal claimYear As ClaimYear) As ISenderInvoiceInfo
            ' This overload fixes the constructor's second argument to False; the styleNo overload
            ' below calls a different constructor.
            Return New SenderSOInvoiceInfo(claimYear, False)
        End Function

        ''' <summary>掛金請求情報取得</summary>
        ''' <param name="claimYear">請求年度</param>
        ''' <param name="styleNo">生成対象様式</param>
        ''' <returns>生成された請求情報</returns>
        Public Shared Function GetSenderSOInvoiceInfo(ByVal claimYear As ClaimYear, ByVal styleNo As String) As ISenderInvoiceInfo
            Return New SenderSOInvoiceInfo(claimYear, styleNo)
        End Function

        ''' <summary>通常療養費送付情報を返します。</summary>
        ''' <returns>通常療養費送付情報</returns>
        Public Shared Function GetSenderBenefitInfo() As SenderBenefitInfo
            ' Loads every untransmitted year for the login office; use the claimYear overload to
            ' load a single year.
            Return New SenderBenefitInfo()
        End Function

        ''' <summary>通常療養費送付情報を返します。</summary>
        ''' <param name="claimYear">請求年度</param>
        ''' <returns>通常療養費送付情報</returns>
        Public Shared Function GetSenderBenefitInfo(ByVal claimYear As ClaimYear) As SenderBenefitInfo
            Return New SenderBenefitInfo(claimYear)
        End Function

        ''' <summary>覚書送付情報を生成する。</summary>
        ''' <returns>覚書送付情報</returns>
        Public Shared Function GetSenderReexaminationInfo() As SenderReexaminationInfo
            Return New SenderReexaminationInfo()
        End Function

    End Class
End Namespace
