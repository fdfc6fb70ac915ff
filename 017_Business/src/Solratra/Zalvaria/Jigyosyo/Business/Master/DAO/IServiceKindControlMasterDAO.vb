Option Strict On

Imports System.Data

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
	''' <summary>
	'''サービス種類表マスターに関するDAOのインターフェイス
	''' </summary>
	''' <remarks></remarks>
	Public Interface IServiceKindControlMasterDAO
		''' <summary>
		'''すべてのサービス種類表マスターオブジェクトを取得する
		''' </summary>
		''' <param name="con"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Function FindAllServiceKinds(ByRef con As IDbConnection) As IList

		''' <summary>
		'''有効なサービス種類表マスターオブジェクトを取得する
		''' </summary>
		''' <param name="con"></param>
		''' <param name="yyyymm"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Function FindServiceKinds(ByRef con As IDbConnection, ByVal yyyymm As String) As IList
	End Interface
End Namespace
