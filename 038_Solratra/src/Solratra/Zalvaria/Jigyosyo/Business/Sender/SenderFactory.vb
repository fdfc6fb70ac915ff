' Shared factory methods hand out the sender-side information objects, each by calling a
' constructor and nothing more, so callers can depend on the ISenderInvoiceInfo interface for the
' two invoice variants. The two benefit variants differ in scope: the parameterless one loads
' every untransmitted claim year of the login office, the other loads only the given year.
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit

Namespace Solratra.Zalvaria.Jigyosyo.Business.Sender

	''' <summary>
	''' 送信処理Factory
	''' </summary>
	Public Class SenderFactory

		''' <summary>
		''' SenderInvoiceInfoの生成
		''' </summary>
		Public Shared Function GetSenderInvoiceInfo(ByVal claimYear As ClaimYear) As ISenderInvoiceInfo
			Return New SenderInvoiceInfo(claimYear)
		End Function

		''' <summary>
		''' SenderSOInvoiceInfoの生成
		''' </summary>
		Public Shared Function GetSenderSOInvoiceInfo(ByVal claimYear As ClaimYear) As ISenderInvoiceInfo
			' Returns a different concrete class behind the same interface as
			' GetSenderInvoiceInfo.
			Return New SenderSOInvoiceInfo(claimYear)
		End Function

		''' <summary>
		''' 基本情報給付費情報を取得する
		''' </summary>
		''' <returns>基本情報給付費情報</returns>
		Public Shared Function GetSenderBenefitInfo() As SenderBenefitInfo
			Return New SenderBenefitInfo
		End Function

		''' <summary>
		''' 基本情報給付費情報を取得する
		''' </summary>
		''' <param name="claimYear">請求年月</param>
		''' <returns>基本情報給付費情報</returns>
		Public Shared Function GetSenderBenefitInfo(ByVal claimYear As ClaimYear) As SenderBenefitInfo
			Return New SenderBenefitInfo(claimYear)
		End Function

		''' <summary>
		''' 再審査等情報を取得する
		''' </summary>
		''' <returns>再審査情報</returns>
		Public Shared Function GetSenderReexaminationInfo() As SenderReexaminationInfo
			Return New SenderReexaminationInfo
		End Function

	End Class

End Namespace
