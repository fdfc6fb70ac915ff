Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports System.Data
Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
	''' <summary>
	''' 給付費緊急計画DAOインターフェース
	''' </summary>
	''' <remarks></remarks>
	Public Interface IRecuperationEmergencyInvoiceDAO

		''' <summary>
		''' 給付費緊急計画登録
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="recuperation">給付費緊急計画情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertRecuperationInvoice(ByRef tx As IDbTransaction _
		 , ByVal recuperation As [TO].IRecuperationEmergencyInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 給付費緊急計画登録(印刷のインサートでは使わない)
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="recuperation">給付費緊急計画情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertOnlyRecuperationInvoice(ByRef tx As IDbTransaction _
		 , ByVal recuperation As [TO].IRecuperationEmergencyInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 給付費緊急計画削除
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub DeleteRecuperationInvoice(ByRef tx As IDbTransaction _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 給付費緊急計画取得
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <returns>給付費緊急計画情報リスト</returns>
		''' <remarks></remarks>
		Function FindRecuperationDetailInvoice(ByRef con As IDbConnection _
		 , ByVal basic As [TO].BasicInfo) As IList

		''' <summary>
		''' 給付費緊急計画(入院時の単位情報)取得
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <returns>給付費緊急計画情報</returns>
		''' <remarks></remarks>
		Function FindRecuperationInvoice(ByRef con As IDbConnection _
		 , ByVal basic As [TO].BasicInfo) As [TO].RecuperationEmergency

	End Interface
End Namespace
