Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    ''' 
    ''' <summary>
    ''' サービス単価マスタのDAOインタフェースクラス
    ''' </summary>
    ''' 
    Public Interface IAreaPriceMasterDAO

        ''' 
        ''' <summary>
        ''' サービス単価マスタのデータを取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="insuranceNo">被保険者番号</param>
        ''' <param name="sSHokensyaCD"></param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceDate">サービス提供日</param>
        ''' <returns>サービス単価マスタのデータ</returns>
        ''' 
        Function GetAreaPriceMaster( _
                                    ByRef con As System.Data.IDbConnection _
                                    , ByVal insuranceNo As String _
                                    , ByVal sSHokensyaCD As String _
                                    , ByVal serviceKindCode As String _
                                    , ByVal serviceDate As String) As AreaPriceMaster

        ''' <summary>
        ''' 動的に地域型の最大単価の1単位数単価を取得する
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="areaTypes">地域型コード</param>
        ''' <returns>AreaPriceMaster単価マスタのデータ</returns>
        Function GetMaxUnitPriceMaster(ByRef con As System.Data.IDbConnection, ByVal areaTypes As String) As System.Collections.IList

        ''' <summary>
        ''' 動的に地域型の最大単価の1単位数単価を取得する
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="areaTypes">地域型コード</param>
        ''' <param name="startYM">開始年月</param>
        ''' <param name="code">同一地域累積条件コード</param>
        ''' <returns>AreaPriceMaster単価マスタのデータ</returns>
        Function GetAllAreaPriceMaster(ByRef con As System.Data.IDbConnection, ByVal areaTypes As String, ByVal startYM As String, ByVal code As String) As System.Collections.IList


        ''' <summary>
        ''' 地域型別単価マスタの情報のリストを返す
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="code">地域型コード</param>
        ''' <param name="startYM">開始年月</param>
        ''' <returns>地域型別単価マスタの情報のリスト</returns>
        ''' <remarks></remarks>
        Function GetAreaPriceMasterList(ByRef con As IDbConnection, _
                                        ByVal code As String, _
                                        ByVal startYM As String) As IList

        ''' <summary>
        ''' サービス別単価マスタ情報のリストを返す
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="insuranceNo">被保険者番号</param>
        ''' <param name="sSHokensyaCD">追加条件</param>
        ''' <param name="serviceKindCode">追加条件</param>
        ''' <param name="serviceDate">追加条件</param>
        ''' <returns>サービス別単価マスタのデータ</returns>
        ''' <remarks>AFの誘導経由で呼び出される</remarks>
        Function GetAFAreaPriceMaster(ByRef con As System.Data.IDbConnection, _
                                      ByVal insuranceNo As String, _
                                      ByVal sSHokensyaCD As String, _
                                      ByVal serviceKindCode As String, _
                                      ByVal serviceDate As String, _
                                      ByVal areaType As String) As AreaPriceMaster

    End Interface
End Namespace
