Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports System.Data
Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
	''' <summary>
	''' 総量情報DAOインターフェース
	''' </summary>
	''' <remarks></remarks>
	Public Interface ITotalInfoInvoiceDAO

		''' <summary>
		''' 総量情報登録
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="detail">詳細情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertTotalInvoice(ByRef tx As IDbTransaction _
		 , ByVal detail As [TO].IDetailInfoInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 総量情報登録(印刷のインサートでは使わない)
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="detail">詳細情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertOnlyTotalInvoice(ByRef tx As IDbTransaction _
		 , ByVal detail As [TO].IDetailInfoInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 総量情報削除
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub DeleteTotalInvoice(ByRef tx As IDbTransaction _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 総量情報取得
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <returns>総量情報リスト</returns>
		''' <remarks></remarks>
		Function FindTotalInvoice(ByRef con As IDbConnection _
		 , ByVal basic As [TO].BasicInfo) As IList

	End Interface
End Namespace
