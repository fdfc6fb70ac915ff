' Provides the choice lists behind service-code searches: office types, allocation types and
' night-work bases. Each list kind is cached in its own Hashtable on a shared singleton and filled
' lazily per key. Each getter builds its key by joining its arguments. On a miss it opens a
' connection and asks the search-type DAO for rows of one type code under a parent type code and
' parent value. It converts each row into that getter's own code/name object and stores the list.
' Later calls with the same arguments get the same list instance from the cache without touching
' the database.
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.DAO

''' <summary>
'''  サービス種類検索区分マスタを管理するクラス
''' </summary>
Public Class ServiceCodeSearchTypeMaster
    ''' <summary>事業所・施設等区分用キャッシュ</summary>
    Dim officeTypesMap As Hashtable
    ''' <summary>サービス内容区分用キャッシュ</summary>
    Dim allocationTypesMap As Hashtable
    ''' <summary>夜勤職員加算有無用キャッシュ</summary>
    Dim nightWorkBasesMap As Hashtable

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks>シングルトンパターンの為、外部クラスからはコンストラクタを呼び出せない</remarks>
    Private Sub New()
        ' The three caches are independent, and the shown code never removes entries, so each
        ' result is kept for the life of the process.
        officeTypesMap = New Hashtable
        allocationTypesMap = New Hashtable
        nightWorkBasesMap = New Hashtable
    End Sub

    ''' <summary>
    ''' インスタンス返却メソッド
    ''' </summary>
    ''' <returns>ServiceCodeSearchTypeMasterクラスのインスタンス</returns>
    ''' <remarks>唯一のインスタンスを返却する</remarks>
    Public Shared Function GetInstance() As ServiceCodeSearchTypeMaster
        Return singleton
    End Function

    ''' <summary>
    ''' シングルトンインスタンス用変数
    ''' </summary>
    ''' <remarks>唯一のインスタンスを作成する</remarks>
    Private Shared singleton As New ServiceCodeSearchTypeMaster

    ''' <summary>
    ''' 事業所・施設等区分データリスト取得メソッド
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="startDate">適用開始年月日</param>
    ''' <returns>事業所・施設等区分データ一覧  リスト(OfficeType)</returns>
    ''' <remarks>サービス種類コード、適用開始年月日をキーに検索</remarks>
    Public Function GetOfficeTypes(ByVal serviceKindCode As String, _
                                   ByVal startDate As String) _
                                   As IList

        ' The key is plain concatenation; for example, "11" and "20210401" give "1120210401", and
        ' any argument pair with the same concatenation shares one entry.
        Dim targetKey As String = serviceKindCode + startDate

        ' Only a miss touches the database; an empty result is cached too, so it is not queried
        ' again.
        If Not officeTypesMap.Contains(targetKey) Then
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IServiceCodeSearchTypeMasterDAO = ControlMasterDAOFactory. _
                                GetServiceCodeSearchTypeMasterDAO()
                ' The parent value here is the service kind code alone, while the two getters
                ' below pass service kind plus office type code as one string.
                Dim types As IList = dao.FindByType(conn, "C006", _
                                                "C001", serviceKindCode, _
                                                startDate)
                ' Sized to the row count; the DAO's row order is kept in the result.
                Dim officeTypes As IList = New ArrayList(types.Count)
                For Each st As ServiceCodeSearchType In types
                    Dim ot As New OfficeType(st.GetCode, _
                                             st.GetName)
                    officeTypes.Add(ot)
                Next
                ' The list is stored only after every row is converted, so a failure leaves no
                ' entry and the next call retries.
                officeTypesMap.Add(targetKey, officeTypes)

            Catch daoe As DAOException
                Throw daoe
            Catch ex As Exception
                '全ての例外はシステムエラーへ
                LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode + _
                                 ", 適用開始年月日:" + startDate)
                ' The arguments were logged for context above; the caller sees only the BSN001
                ' BusinessException with the original as inner exception.
                Throw New BusinessException(ErrorMessageResource. _
                                GetInstance.GetMessage("BSN001"), ex)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End If

        ' The cached list instance itself is returned, so a change made by one caller is seen by
        ' every later caller.
        Return DirectCast(officeTypesMap(targetKey), IList)
    End Function

    ''' <summary>
    ''' サービス内容区分データリスト取得メソッド
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="officeTypeCode">事業所・施設等区分コード</param>
    ''' <param name="startDate">適用開始年月日</param>
    ''' <returns>サービス内容区分データ一覧  リスト(AllocationType)</returns>
    ''' <remarks>サービス種類コードと事業所・施設等区分コード、適用開始年月日をキーに検索</remarks>
    Public Function GetAllocationTypes(ByVal serviceKindCode As String, _
                                       ByVal officeTypeCode As String, _
                                       ByVal startDate As String) _
                                       As IList

        ' The key adds the office type code between service kind and start date, matching the
        ' parent value sent to the DAO.
        Dim targetKey As String = serviceKindCode + officeTypeCode + startDate

        If Not allocationTypesMap.Contains(targetKey) Then
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IServiceCodeSearchTypeMasterDAO = ControlMasterDAOFactory. _
                                GetServiceCodeSearchTypeMasterDAO()
                ' The parent type here is C006, the type GetOfficeTypes returns, so officeTypeCode
                ' is expected to be one of the codes that method yields.
                Dim types As IList = dao.FindByType(conn, "C007", _
                                               "C006", _
                                               serviceKindCode + _
                                               officeTypeCode, startDate)
                ' Each row becomes an AllocationType with the row's code and name, in DAO order.
                Dim allocationTypes As IList = New ArrayList(types.Count)
                For Each st As ServiceCodeSearchType In types
                    Dim ot As New AllocationType(st.GetCode, _
                                             st.GetName)
                    allocationTypes.Add(ot)
                Next
                ' Added only after conversion completes; a failed query leaves this key uncached.
                allocationTypesMap.Add(targetKey, allocationTypes)

            Catch daoe As DAOException
                Throw daoe
            Catch ex As Exception
                '全ての例外はシステムエラーへ
                LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode + _
                ", 事業所・施設等区分コード:" + officeTypeCode + _
                ", 適用開始年月日:" + startDate)
                Throw New BusinessException(ErrorMessageResource. _
                                GetInstance.GetMessage("BSN001"), ex)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End If

        ' Returns the shared cached list for this key.
        Return DirectCast(allocationTypesMap(targetKey), IList)
    End Function

    ''' <summary>
    ''' 夜勤職員加算有無データリスト取得メソッド
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="officeTypeCode">事業所・施設等区分コード</param>
    ''' <param name="startDate">適用開始年月日</param>
    ''' <returns>夜勤職員加算有無データ一覧  リスト(NightWorkBase)</returns>
    ''' <remarks>サービス種類コードと事業所・施設等区分コード、適用開始年月日をキーに検索</remarks>
    Public Function GetNightWorkBases(ByVal serviceKindCode As String, _
                                      ByVal officeTypeCode As String, _
                                      ByVal startDate As String) _
                                      As IList

        ' Same key shape as GetAllocationTypes, kept in a separate map so the two do not collide.
        Dim targetKey As String = serviceKindCode + officeTypeCode + startDate

        If Not nightWorkBasesMap.Contains(targetKey) Then
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IServiceCodeSearchTypeMasterDAO = ControlMasterDAOFactory. _
                                GetServiceCodeSearchTypeMasterDAO()
                ' Same parent as GetAllocationTypes, C006 with service kind plus office type, but
                ' child type C033.
                Dim types As IList = dao.FindByType(conn, "C033", _
                                                   "C006", _
                                                   serviceKindCode + _
                                                   officeTypeCode, startDate)

                Dim nightWorkBases As IList = New ArrayList(types.Count)
                For Each st As ServiceCodeSearchType In types
                    Dim nightWorkBase As New NightWorkBase(st.GetCode, _
                                             st.GetName)
                    nightWorkBases.Add(nightWorkBase)
                Next
                ' Cached only on success, so a failure here is retried on the next call.
                nightWorkBasesMap.Add(targetKey, nightWorkBases)

            Catch daoe As DAOException
                Throw daoe
            Catch ex As Exception
                '全ての例外はシステムエラーへ
                LogUtil.WriteLog(ex, "サービス種類コード:" + serviceKindCode + _
                ", 事業所・施設等区分コード:" + officeTypeCode + _
                ", 適用開始年月日:" + startDate)
                Throw New BusinessException(ErrorMessageResource. _
                                GetInstance.GetMessage("BSN001"), ex)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End If

        ' Returns the shared cached list for this key.
        Return DirectCast(nightWorkBasesMap(targetKey), IList)
    End Function

End Class
