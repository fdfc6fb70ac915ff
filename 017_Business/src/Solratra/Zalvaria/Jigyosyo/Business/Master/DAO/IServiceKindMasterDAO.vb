Option Strict On

Imports System.Data

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
	''' <summary>
	'''サービス種類マスターに関するDAOのインターフェイス
	''' </summary>
	''' <remarks></remarks>
	Public Interface IServiceKindMasterDAO
		''' <summary>
		'''すべてのサービス種類マスターオブジェクトを取得する
		''' </summary>
		''' <param name="con"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Function FindAllServiceKinds(ByRef con As IDbConnection) As IList

		''' <summary>
		'''過去分を含む、すべてのサービス種類マスターオブジェクトを取得する
		''' </summary>
		''' <param name="con"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Function FindSOServiceKinds(ByRef con As IDbConnection) As IList
	End Interface
End Namespace
