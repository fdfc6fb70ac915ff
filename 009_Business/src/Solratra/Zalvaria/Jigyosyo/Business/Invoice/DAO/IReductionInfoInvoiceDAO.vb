Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports System.Data
Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO

	''' <summary>
	''' 減免情報DAOインターフェース
	''' </summary>
	''' <remarks></remarks>
	Public Interface IReductionInfoInvoiceDAO

		''' <summary>
		''' 減免情報登録
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="detail">詳細情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertReductionInvoice(ByRef tx As IDbTransaction _
		 , ByVal detail As [TO].IDetailInfoInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 減免情報登録(印刷のインサートでは使わない)
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="detail">詳細情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertOnlyReductionInvoice(ByRef tx As IDbTransaction _
		 , ByVal detail As [TO].IDetailInfoInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 減免情報削除
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub DeleteReductionInvoice(ByRef tx As IDbTransaction _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 減免情報取得
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <returns>減免情報リスト</returns>
		''' <remarks></remarks>
		Function FindReductionInvoice(ByRef con As IDbConnection _
		 , ByVal basic As [TO].BasicInfo) As IList

	End Interface
End Namespace
