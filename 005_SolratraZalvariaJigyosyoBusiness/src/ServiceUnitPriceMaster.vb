' Holds unit prices for one service month at a time in a shared singleton. The first request for a
' month other than the cached one reloads every price for that month, keyed by service kind code
' followed by area type. GetUnitPrices returns one service kind's prices in the order of
' CodeNameMaster's area-type list. GetAreaUnitPrice returns a single price by exact key.
' Alternating between two months reloads on every switch.
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.DAO
Imports Solratra.Zalvaria.Jigyosyo.DAO

''' <summary>
''' 	サービス単価マスタを管理するクラス
''' </summary>
Public Class ServiceUnitPriceMaster

    ''' <summary>サービス単価用キャッシュ</summary>
    Private unitPriceMap As Hashtable
    ''' <summary>サービス提供月年 キャッシュ</summary>
    Private serviceYmm As String

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks>シングルトンパターンの為、外部クラスからはコンストラクタを呼び出せない</remarks>
    Private Sub New()
        unitPriceMap = New Hashtable
        ' An empty month means the first call with any non-empty month triggers a load.
        serviceYmm = String.Empty
    End Sub

    ''' <summary>
    ''' インスタンス返却メソッド
    ''' </summary>
    ''' <returns>ServiceUnitPriceMasterクラスのインスタンス</returns>
    ''' <remarks>唯一のインスタンスを返却する</remarks>
    Public Shared Function GetInstance() As ServiceUnitPriceMaster
        Return singleton
    End Function

    ''' <summary>
    ''' シングルトンインスタンス用変数
    ''' </summary>
    ''' <remarks>唯一のインスタンスを作成する</remarks>
    Private Shared singleton As New ServiceUnitPriceMaster


    ''' <summary>
    ''' 単価キャッシュ作成
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceYmm">サービス提供月年</param>
    ''' <remarks>キャッシュ用変数にサービス単価マスタ情報格納する</remarks>
    Private Sub CreateServiceUnitPrices(ByVal serviceKindCode As String, _
                                        ByVal serviceYmm As String)

        ' serviceKindCode is used only for the log message; the query loads every service kind for
        ' the month.
        Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

        Try
            Dim suDAO As IServiceUnitPriceMasterDAO = ControlMasterDAOFactory. _
                                GetServiceUnitPriceMasterDAO()
            Dim unitPrices As IList = _
                                suDAO.FindByServiceMonth(conn, serviceYmm)

            ' The cached map is replaced only after the whole load succeeds, so a failed load
            ' leaves the previous month's prices in place.
            Dim newMap As New Hashtable

            Dim unitPrice, unitPrice2 As ServiceUnitPrice
            For Each unitPrice2 In unitPrices
                ' Each row is copied into a new ServiceUnitPrice holding only kind, area type and
                ' price.
                unitPrice = New ServiceUnitPrice(unitPrice2.GetServiceKindCode, _
                                                 unitPrice2.GetAreaType, unitPrice2.GetUnitPrice)
                ' The key joins kind and area type; for example, "11" and "3" give "113". A
                ' duplicate key throws and is wrapped as a BusinessException, leaving the old
                ' cache in place.
                newMap.Add(unitPrice2.GetServiceKindCode & _
                                 unitPrice2.GetAreaType, unitPrice)
            Next
            unitPriceMap = newMap

            ' The month is recorded only after the map is swapped, so after a failure the map and
            ' the month both still describe the earlier month.
            Me.serviceYmm = serviceYmm
        Catch daoe As DAOException
            Throw daoe
        Catch ex As Exception
            '全ての例外はシステムエラーへ
            Util.Logger.LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode + _
                                         ",サービス提供年月:" + serviceYmm)
            Throw New BusinessException(ErrorMessageResource. _
                                        GetInstance.GetMessage("BSN001"), ex)
        Finally
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' サービス単価リスト取得メソッド
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceYmm">サービス提供月年</param>
    ''' <returns>サービス単価マスタ一覧　リスト(ServiceUnitPrice)</returns>
    ''' <remarks>区域ごとのサービス単価求める</remarks>
    Public Function GetUnitPrices(ByVal serviceKindCode As String, _
                                  ByVal serviceYmm As String) As IList
        'キャッシュ無ければ作成する
        If Me.serviceYmm <> serviceYmm Then
            ' DAOException is rethrown unchanged; a BusinessException from the load propagates on
            ' its own.
            Try
                CreateServiceUnitPrices(serviceKindCode, serviceYmm)
            Catch daoe As DAOException
                Throw daoe
            End Try

        End If

        Dim unitPriceListMap As New SortedList
        ' Each key's first two characters are compared with the service kind, so this matches only
        ' two-character kind codes; for example, key "113" matches kind "11".
        For Each key As String In unitPriceMap.Keys
            'キーの前半が一致するかどうか
            If key.Substring(0, 2) = serviceKindCode Then
                ' Re-keyed by area type alone; keys are unique per kind plus area, so area types
                ' do not repeat within one kind.
                unitPriceListMap.Add(DirectCast(unitPriceMap(key), ServiceUnitPrice).GetAreaType, unitPriceMap(key))
            End If
        Next

        ' The result order follows CodeNameMaster's area types rather than the SortedList. An area
        ' type with no price is skipped, and a price whose area type is not in that list is
        ' dropped.
        Dim codeNames As IList = CodeNameMaster.GetInstance.GetAreaTypes
        Dim result As New ArrayList
        For i As Integer = 0 To codeNames.Count - 1
            Dim key As String = DirectCast(codeNames(i), CodeName).GetCode
            If unitPriceListMap.Contains(key) Then
                result.Add(unitPriceListMap(key))
            End If
        Next
        Return result

    End Function

    ''' <summary>
    ''' サービス単価取得メソッド
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="areaType">区域区分コード</param>
    ''' <param name="serviceYmm">サービス提供月年</param>
    ''' <returns>単価　INTEGER</returns>
    Public Function GetAreaUnitPrice(ByVal serviceKindCode As String, _
                                     ByVal areaType As String, _
                                     ByVal serviceYmm As String) As Integer

        'キャッシュ無ければ作成する
        If Me.serviceYmm <> serviceYmm Then
            Try
                CreateServiceUnitPrices(serviceKindCode, serviceYmm)
            Catch daoe As DAOException
                Throw daoe
            End Try
        End If

        ' The combination must exist for the loaded month; for a missing key the lookup yields
        ' Nothing, and reading its price then throws.
        Return DirectCast(unitPriceMap(serviceKindCode + areaType), _
                      ServiceUnitPrice).GetUnitPrice
    End Function

End Class
