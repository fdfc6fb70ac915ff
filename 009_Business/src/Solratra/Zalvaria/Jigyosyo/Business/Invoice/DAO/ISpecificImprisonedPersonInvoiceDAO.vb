Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports System.Data
Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO

	''' <summary>
	''' 特定入所者DAOインターフェース
	''' </summary>
	''' <remarks></remarks>
	Public Interface ISpecificImprisonedPersonInvoiceDAO

		''' <summary>
		''' 特定入所者登録
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="imprisonedPerson">特定入所者情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertImprisonedPersonInvoice(ByRef tx As IDbTransaction _
		 , ByVal imprisonedPerson As [TO].ISpecificImprisonedPersonInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 特定入所者登録(印刷のインサートでは使わない)
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="imprisonedPerson">特定入所者情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertOnlyImprisonedPersonInvoice(ByRef tx As IDbTransaction _
		 , ByVal imprisonedPerson As [TO].ISpecificImprisonedPersonInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 特定入所者削除
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub DeleteImprisonedPersonInvoice(ByRef tx As IDbTransaction _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 特定入所者取得
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <returns>特定入所者情報</returns>
		''' <remarks></remarks>
		Function FindImprisonedPersonInvoice(ByRef con As IDbConnection _
		 , ByVal basic As [TO].BasicInfo) As [TO].SpecificImprisonedPerson

		''' <summary>
		''' 特定入所者(日割/一ヶ月単位の基本情報)取得
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <returns>日割/一ヶ月単位の基本情報リスト</returns>
		''' <remarks></remarks>
		Function FindImprisonedPersonDetailInvoice(ByRef con As IDbConnection _
		 , ByVal basic As [TO].BasicInfo) As IList

	End Interface
End Namespace
