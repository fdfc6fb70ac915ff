Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports System.Data
Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
	''' <summary>
	''' 詳細情報DAOインターフェース
	''' </summary>
	''' <remarks></remarks>
	Public Interface IDetailInfoInvoiceDAO

		''' <summary>
		''' 詳細情報登録
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="detail">詳細情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertDetailInvoice(ByRef tx As IDbTransaction _
		 , ByVal detail As [TO].IDetailInfoInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 詳細情報登録(印刷のインサートでは使わない)
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="detail">詳細情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertOnlyDetailInvoice(ByRef tx As IDbTransaction _
		 , ByVal detail As [TO].IDetailInfoInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 詳細情報削除
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub DeleteDetailInvoice(ByRef tx As IDbTransaction _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 詳細情報取得
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <returns>詳細情報リスト</returns>
		''' <remarks></remarks>
		Function FindDetailInvoice(ByRef con As IDbConnection _
		 , ByVal basic As [TO].BasicInfo) As IList

		''' <summary>
		''' 詳細情報複製
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <param name="info">作成情報</param>
		''' <returns>詳細情報リスト</returns>
		''' <remarks></remarks>
		Function FindCopyDetailInvoice(ByRef con As IDbConnection _
		 , ByVal basic As [TO].BasicInfo _
		 , ByVal info As CreationInfo) As IList
	End Interface
End Namespace
