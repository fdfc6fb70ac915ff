Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports System.Data

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
	''' <summary>
	''' 請求作成DAOインターフェース
	''' </summary>
	''' <remarks></remarks>
	Public Interface ICreationInfoDAO

        ''' <summary>
        ''' 請求作成一覧情報作成対象ユーザー検索
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <param name="styleNo">帳票区分</param>
        ''' <param name="sortType">並び順</param>
        ''' <returns>ユーザーリスト</returns>
        ''' <remarks></remarks>
        Function FindCreationUser(ByRef con As IDbConnection _
            , ByVal serviceYmm As String _
            , ByVal styleNo As String _
            , ByVal sortType As Integer) As IList

		''' <summary>
		''' 請求作成一覧検索
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="user">ユーザー</param>
		''' <param name="styleNo">帳票区分</param>
		''' <param name="serviceYmm">提供年月</param>
		''' <returns>作成情報リスト</returns>
		''' <remarks></remarks>
		Function FindCreationInfo(ByRef con As IDbConnection _
				, ByVal user As User _
				, ByVal styleNo As String _
				, ByVal serviceYmm As String) As IList

		''' <summary>
		''' コピー元取得
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="user">ユーザー</param>
		''' <param name="identificationNo">コピー元請求ID</param>
		''' <param name="serviceYmm">提供年月</param>
		''' <returns>作成情報</returns>
		''' <remarks></remarks>
		Function FindCopySource(ByRef con As IDbConnection _
		 , ByVal user As User _
		 , ByVal identificationNo As String _
		 , ByVal serviceYmm As String) As CreationInfo

        ''' <summary>
        ''' 請求作成一覧検索(住所対象漏れ)
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <param name="seqNo">SEQNO</param>
        ''' <returns>作成情報リスト</returns>
        ''' <remarks></remarks>
        Function FindUserAddress(ByRef con As IDbConnection _
                , ByVal serviceYmm As String _
                , ByVal seqNo As String) As IList

    End Interface
End Namespace
