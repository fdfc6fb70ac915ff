Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports System.Data
Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO

	''' <summary>
	''' 特定相談DAOインターフェース
	''' </summary>
	''' <remarks></remarks>
	Public Interface ISpecificConsultationInvoiceDAO

		''' <summary>
		''' 特定相談登録
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="specific">特定相談情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertConsultationInvoice(ByRef tx As IDbTransaction _
		 , ByVal specific As [TO].ISpecificConsultationInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 特定相談登録(印刷のインサートでは使わない)
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="specific">特定相談情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertOnlyConsultationInvoice(ByRef tx As IDbTransaction _
		 , ByVal specific As [TO].ISpecificConsultationInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 特定相談削除
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub DeleteConsultationInvoice(ByRef tx As IDbTransaction _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 特定相談取得
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <returns>特定相談情報リスト</returns>
		''' <remarks></remarks>
		Function FindConsultationInvoice(ByRef con As IDbConnection _
		 , ByVal basic As [TO].BasicInfo) As IList

		''' <summary>
		''' 詳細情報(特定相談取得)複製
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <param name="info">作成情報</param>
		''' <returns>詳細情報リスト</returns>
		''' <remarks></remarks>
		Function FindCopyConsultationInvoice(ByRef con As IDbConnection _
					, ByVal basic As BasicInfo _
					, ByVal info As CreationInfo) As IList

	End Interface
End Namespace
