Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports System.Data
Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
	''' <summary>
	''' 基本情報DAOインターフェース
	''' </summary>
	''' <remarks></remarks>
	Public Interface IBasicInfoInvoiceDAO
		''' <summary>
		''' 基本情報登録
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertBasicInvoice(ByRef tx As IDbTransaction _
							, ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 基本情報登録(印刷のインサートでは使わない)
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertOnlyBasicInvoice(ByRef tx As IDbTransaction _
							, ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 基本情報削除
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub DeleteBasicInvoice(ByRef tx As IDbTransaction _
							, ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 基本情報取得
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <returns>基本情報</returns>
		''' <remarks></remarks>
		Function FindBasicInvoice(ByRef con As IDbConnection _
					, ByVal basic As [TO].BasicInfo) As [TO].BasicInfo

		''' <summary>
		''' 詳細情報(総括表情報)複製
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <param name="info">作成情報</param>
		''' <remarks></remarks>
		Sub FindCopyBasicInvoice(ByRef con As IDbConnection _
					, ByVal basic As BasicInfo _
					, ByVal info As CreationInfo)

	End Interface
End Namespace
