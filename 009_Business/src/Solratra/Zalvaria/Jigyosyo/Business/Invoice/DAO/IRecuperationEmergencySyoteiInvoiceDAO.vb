Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports System.Data
Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
	''' <summary>
	''' 給付費緊急計画所定内・短時間DAOインターフェース
	''' </summary>
	''' <remarks></remarks>
	Public Interface IRecuperationEmergencySyoteiInvoiceDAO

		''' <summary>
		''' 給付費緊急計画所定内・短時間登録
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="recuperation">給付費緊急計画所定内・短時間情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertRecuperationSyoteiInvoice(ByRef tx As IDbTransaction _
		 , ByVal recuperation As [TO].IRecuperationEmergencySyoteiInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 給付費緊急計画所定内短時間登録(印刷のインサートでは使わない)
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="recuperation">給付費緊急計画所定内・短時間情報</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub InsertOnlyRecuperationSyoteiInvoice(ByRef tx As IDbTransaction _
		 , ByVal recuperation As [TO].IRecuperationEmergencySyoteiInvoice _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 給付費緊急計画所定内・短時間削除
		''' </summary>
		''' <param name="tx">トランザクション</param>
		''' <param name="basic">基本情報</param>
		''' <remarks></remarks>
		Sub DeleteRecuperationSyoteiInvoice(ByRef tx As IDbTransaction _
		 , ByVal basic As [TO].BasicInfo)

		''' <summary>
		''' 給付費緊急計画所定内・短時間取得
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <returns>緊急計画所定内・短時間情報</returns>
		''' <remarks></remarks>
		Function FindRecuperationSyoteiDetailInvoice(ByRef con As IDbConnection _
		 , ByVal basic As [TO].BasicInfo) As IList

		''' <summary>
		''' 給付費緊急計画所定内・短時間(入院時の単位情報)取得
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="basic">基本情報</param>
		''' <returns>所定内・短時間詳細情報</returns>
		''' <remarks></remarks>
		Function FindRecuperationSyoteiInvoice(ByRef con As IDbConnection _
		 , ByVal basic As [TO].BasicInfo) As [TO].RecuperationEmergencySyotei

	End Interface
End Namespace
