' Declares the lookup contract for area unit price master data. Each member takes an open database
' connection plus key strings, and returns either a single AreaPriceMaster or an untyped IList of
' rows.
Imports Business.Master.TO

Namespace Business.Master.DAO

	''' <summary>
	''' 地域単価マスタDAOインターフェース
	''' </summary>
	''' <remarks></remarks>
	Public Interface IAreaPriceMasterDAO

	    ''' <summary>
	    ''' 地域単価マスタから1件検索メソッド
	    ''' </summary>
		''' <param name="con"></param>
	    ''' <returns>地域単価マスタ</returns>
		''' <remarks></remarks>
		Function GetAreaPriceMaster(ByRef con As System.Data.IDbConnection _
		, ByVal insuranceNo As String _
		, ByVal sSHokensyaCD As String _
		, ByVal serviceKindCode As String _
		, ByVal serviceDate As String) As AreaPriceMaster

		''' <summary>
		''' Returns an untyped IList, so callers cast each element themselves.
		''' </summary>
		Function GetMaxUnitPriceMaster(ByRef con As IDbConnection _
		, ByVal areaTypes As String) As IList

		Function GetAllAreaPriceMaster(ByRef con As IDbConnection _
		, ByVal areaTypes As String _
		, ByVal startYM As String _
		, ByVal code As String) As IList

		Function GetAreaPriceMasterList(ByRef con As IDbConnection,
									 ByVal code As String,
									 ByVal startYM As String) As IList

		''' <summary>
		''' Takes the same key set as GetAreaPriceMaster plus an area type, so the single-record
		''' lookup can be narrowed by area type.
		''' </summary>
		Function GetAFAreaPriceMaster(ByRef con As System.Data.IDbConnection _
 , ByVal insuranceNo As String _
 , ByVal sSHokensyaCD As String _
 , ByVal serviceKindCode As String _
 , ByVal serviceDate As String _
 , ByVal areaType As String) As AreaPriceMaster

	End Interface

End Namespace
