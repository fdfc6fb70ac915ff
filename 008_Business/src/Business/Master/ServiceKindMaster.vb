' Serves the service kind master as a process-wide singleton whose record list is read once from
' the master table and then filtered in memory. Most public queries reach SetCachedServiceKinds
' first, directly or through another query. It fills cachedServiceKinds through the DAO only while
' the list is empty, so later calls reuse the same records without touching the database. The
' queries narrow that list by service type, by an inclusive start/end month range, by office-type
' flags or by summary pattern, and several build on one another; for example, the office-type
' query runs on the month query. Single lookups return the first match, or else log a
' BusinessException and return Nothing instead of throwing, and FindSOServiceKinds alone goes
' straight to the DAO.
Imports DAO
Imports Business.Master.DAO
Imports Business.Master.TO
Imports Business.Master.Loader
Imports Util.Logger
Imports Util.Resource

Namespace Business.Master

    ''' <summary>
    ''' サービス種類マスタ保守クラス
    ''' </summary>
    Public Class ServiceKindMaster

#Region "インスタンス変数/メソッド"
        ' キャッシュしておくサービス種類
        Private cachedServiceKinds As IList = New ArrayList(0)

        '-------------------------------------------------
        ' サービス種類マスタ保守オブジェクト生成
        '-------------------------------------------------
        Private Shared singleton As ServiceKindMaster = New ServiceKindMaster

        '-------------------------------------------------
        ' サービス種類マスタ保守オブジェクト取得
        '-------------------------------------------------
        Public Shared Function GetInstance() As ServiceKindMaster
            ' Returns the one instance built when the class is first used. The constructor is
            ' private, so this is the only way to reach the cache, and every caller shares the
            ' same loaded list.
            Return singleton
        End Function

        '-------------------------------------------------
        ' コンストラクタ
        '-------------------------------------------------
        Private Sub New()
        End Sub
#End Region

#Region "最新のサービス種類リストを取得"
        ''' <summary>
        ''' 最新のサービス種類リストを取得します。
        ''' </summary>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetRecentServiceKinds() As IList

            ' マスタ定期読込
            SetCachedServiceKinds()

            ' サービス種類をチェックする
            Dim list As IList = New ArrayList
            ' Keeps only the first record of each run of consecutive records that share a service
            ' kind code, so codes A, A, B, A yield A, B, A. The result holds one record per code
            ' only when the loaded list keeps equal codes together. Which record of a code counts
            ' as the recent one depends entirely on the order the DAO returned.
            Dim lastOne As ServiceKind = Nothing
            For Each serviceKind As ServiceKind In cachedServiceKinds
                ' The Nothing check lets the very first record always start a run.
                If (lastOne Is Nothing OrElse Not lastOne.GetServiceKindCode.Equals(serviceKind.GetServiceKindCode)) Then
                    list.Add(serviceKind)
                    lastOne = serviceKind
                End If
            Next serviceKind

            Return list
        End Function
#End Region

#Region "サービス種別のサービス種類リストを取得"

        ''' <summary>
        ''' 指定されたサービス種別のサービス種類リストを取得します。
        ''' </summary>
        ''' <param name="serviceType">サービス種別</param>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetServiceKinds(ByVal serviceType As ServiceType) As IList

            ' マスタ定期読込
            SetCachedServiceKinds()

            Dim list As IList = New ArrayList
            ' lastOne moves only when a record of the requested type is added, so records of other
            ' types never end a run. For requested type T, codes A(T), B(other), A(T) give just
            ' the first A, while A(other), A(T) gives the second A.
            Dim lastOne As String = String.Empty
            For Each serviceKind As ServiceKind In cachedServiceKinds
                Dim serviceKindServiceType As ServiceType = serviceKind.GetServiceType
                Dim serviceKindCode As String = serviceKind.GetServiceKindCode
                If Not lastOne.Equals(serviceKindCode) Then
                    ' The type test sits inside the code test, so a record is added only when it
                    ' both starts a new code and has the requested type.
                    If serviceKindServiceType = serviceType Then
                        list.Add(serviceKind)
                        lastOne = serviceKindCode
                    End If
                End If
            Next serviceKind

            Return list
        End Function
#End Region

#Region "年月に従ったサービス種類で且つ不要なサービス種類を控除したサービス種類リストを取得"
        ''' <summary>
        ''' 指定された年月のサービス種類リストを取得します。
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetServiceKinds _
            (ByVal yyyymm As String) As IList

            ' マスタ定期読込
            SetCachedServiceKinds()

            ' Keeps records whose start and end months bracket yyyymm inclusively, compared as
            ' strings, so the months must share one fixed-width digit format. For example, start
            ' 200904 and end 201203 include 200904, 201004 and 201203 but not 201204. Nothing is
            ' de-duplicated, so several records of one code come back if each one's range covers
            ' the month.
            Dim list As IList = New ArrayList
            For Each serviceKind As ServiceKind In cachedServiceKinds
                Dim startMonth As String = serviceKind.GetStartMonth
                Dim endMonth As String = serviceKind.GetEndMonth
                If startMonth.CompareTo(yyyymm) <= 0 AndAlso endMonth.CompareTo(yyyymm) >= 0 Then
                    list.Add(serviceKind)
                End If
            Next serviceKind

            Return list
        End Function

        ''' <summary>
        ''' Returns every cached record flagged for social welfare reduction, across all months and
        ''' without collapsing duplicate codes.
        ''' </summary>
        Public Function GetReductionServiceKinds _
            () As IList

            ' マスタ定期読込
            SetCachedServiceKinds()

            Dim list As IList = New ArrayList
            For Each serviceKind As ServiceKind In cachedServiceKinds
                If serviceKind.IsSocialWelfareReduction Then
                    list.Add(serviceKind)
                End If
            Next serviceKind

            Return list
        End Function

        Public Function GetExternalServiceKinds _
            (ByVal serviceKindCode As String) As IList

            Dim list As IList = New ArrayList
            ' Works on the per-run list from GetRecentServiceKinds, which also loads the cache, so
            ' at most one record per run of equal codes can match the external service kind code.
            Dim lastMasters As IList = GetRecentServiceKinds()
            For Each serviceKind As ServiceKind In lastMasters
                If (serviceKind.GetExternalServiceKindCode.Equals(serviceKindCode)) Then
                    list.Add(serviceKind)
                End If
            Next

            Return list
        End Function

        Public Function GetServiceKinds _
            (ByVal yyyymm As String, _
            ByVal officeTypeCode As String) As IList

            ' 指定された年月のサービス種類リストを取得する
            Dim serviceKinds As IList = GetServiceKinds(yyyymm)

            Dim list As IList = New ArrayList
            For Each serviceKind As ServiceKind In serviceKinds
                ' The code chooses which office-type flag must be set, applied to the
                ' month-filtered list. Any value outside 1 to 6 matches no case and gives an empty
                ' list. Case 6 tests the enterprise flag rather than the business-office one.
                Select Case officeTypeCode
                    Case "1"    ' 指定
                        If serviceKind.CanSetBusinessOfficeTypeSpecification Then
                            list.Add(serviceKind)
                        End If
                    Case "2"    ' 標準対応
                        If serviceKind.CanSetBusinessOfficeTypeStandardCorrespondence Then
                            list.Add(serviceKind)
                        End If
                    Case "3"    ' 同等以上
                        If serviceKind.CanSetBusinessOfficeTypeEquivalentService Then
                            list.Add(serviceKind)
                        End If
                    Case "4"    ' その他
                        If serviceKind.CanSetBusinessOfficeTypeOthers Then
                            list.Add(serviceKind)
                        End If
                    Case "5"    ' 地域密着型
                        If serviceKind.CanSetBusinessOfficeTypeRegionalSticking Then
                            list.Add(serviceKind)
                        End If
                    Case "6"    ' 地域密着型
                        If serviceKind.CanSetEnterpriseOfficeTypeRegionalSticking Then
                            list.Add(serviceKind)
                        End If
                End Select
            Next serviceKind

            Return list
        End Function
#End Region

#Region "サービス種類コードを取得"
        ''' <summary>
        ''' 指定されたサービス種類コード、サービス種別のサービス種類リストを取得します。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceType">サービス種別</param>
        ''' <returns>サービス種類反映マスタ</returns>
        Public Function GetServiceKinds _
            (ByVal serviceKindCode As String, _
             ByVal serviceType As ServiceType) As IList

            ' マスタ定期読込
            SetCachedServiceKinds()

            ' Returns every record with both the code and the type, all months included and
            ' duplicates kept, unlike the type-only overload, which keeps one per run.
            Dim list As IList = New ArrayList
            For Each serviceKind As ServiceKind In cachedServiceKinds
                If serviceKind.GetServiceKindCode.Equals _
                        (serviceKindCode) _
                        AndAlso serviceKind.GetServiceType = serviceType Then
                    list.Add(serviceKind)
                End If
            Next serviceKind

            Return list
        End Function
#End Region

#Region "サービス種類の一覧リストを取得"

#Region "割当対象"
        ''' <summary>
        ''' 指定されたサービス種別の割当対象サービス種類リストを取得します。
        ''' </summary>
        ''' <param name="serviceType">サービス種別</param>
        ''' <returns>サービス種類反映マスタ</returns>
        Public Function GetAssignationServiceKinds( _
                ByVal serviceType As ServiceType) As IList

            Dim list As IList = New ArrayList
            ' Runs on the per-type, run-collapsed list of GetServiceKinds(serviceType) and keeps
            ' records with the specification flag. The next four methods follow the same pattern
            ' with a different flag and, unlike the office-type overload, apply no month filter.
            For Each serviceKind As ServiceKind In GetServiceKinds(serviceType)
                If serviceKind.CanSetBusinessOfficeTypeSpecification AndAlso
                    serviceKind.GetServiceType = serviceType Then
                    list.Add(serviceKind)
                End If
            Next serviceKind

            Return list
        End Function
#End Region

#Region "別紙様式（1-1）[標準]"

        ''' <summary>
        ''' 別紙様式（1-1）[標準]に表示できる指定したサービス種別のサービス種類リストを取得します。
        ''' </summary>
        ''' <param name="serviceType">サービス種別</param>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetBasisServiceKinds( _
            ByVal serviceType As ServiceType) As IList

            Dim list As IList = New ArrayList
            ' Same pattern, keyed on the standard correspondence flag that office type 2 uses.
            For Each serviceKind As ServiceKind In GetServiceKinds(serviceType)
                If serviceKind.CanSetBusinessOfficeTypeStandardCorrespondence AndAlso
                    serviceKind.GetServiceType = serviceType Then
                    list.Add(serviceKind)
                End If
            Next

            Return list
        End Function
#End Region

#Region "適合性[同等]"
        ''' <summary>
        ''' 適合性[同等]に表示できる指定されたサービス種別のサービス種類リストを取得します。
        ''' </summary>
        ''' <param name="serviceType">サービス種別</param>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetSuitabilityServiceKinds( _
                ByVal serviceType As ServiceType) As IList

            Dim list As IList = New ArrayList
            ' Same pattern, keyed on the equivalent service flag that office type 3 uses.
            For Each serviceKind As ServiceKind In GetServiceKinds(serviceType)
                If serviceKind.CanSetBusinessOfficeTypeEquivalentService AndAlso
                    serviceKind.GetServiceType = serviceType Then
                    list.Add(serviceKind)
                End If
            Next serviceKind

            Return list
        End Function

#End Region

#Region "その他[その他]"

        ''' <summary>
        ''' その他[その他]に表示できる指定されたサービス種別のサービス種類リストを取得します。
        ''' </summary>
        ''' <param name="serviceType">サービス種別</param>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetOtherServiceKinds( _
                ByVal serviceType As ServiceType) As IList

            Dim list As IList = New ArrayList
            ' Same pattern, keyed on the others flag that office type 4 uses.
            For Each serviceKind As ServiceKind In GetServiceKinds(serviceType)
                If serviceKind.CanSetBusinessOfficeTypeOthers AndAlso
                    serviceKind.GetServiceType = serviceType Then
                    list.Add(serviceKind)
                End If
            Next serviceKind

            Return list
        End Function
#End Region

#Region "別紙様式（10）"
        ''' <summary>
        ''' 別紙様式（10）に表示できる指定されたサービス種別のサービス種類リストを取得します。
        ''' </summary>
        ''' <param name="serviceType">サービス種別</param>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetCommunityServiceKinds( _
                ByVal serviceType As ServiceType) As IList

            Dim list As IList = New ArrayList
            ' Same pattern, keyed on the business-office regional flag that office type 5 uses.
            For Each serviceKind As ServiceKind In GetServiceKinds(serviceType)
                If serviceKind.CanSetBusinessOfficeTypeRegionalSticking AndAlso
                    serviceKind.GetServiceType = serviceType Then
                    list.Add(serviceKind)
                End If
            Next serviceKind

            Return list
        End Function
#End Region

#Region "特定企業様式"
        ''' <summary>
        ''' 特定企業様式に表示できる指定されたサービス種別のサービス種類リストを取得します。
        ''' </summary>
        ''' <param name="serviceType">サービス種別</param>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetEnterpriseServiceKinds( _
                ByVal serviceType As ServiceType) As IList

            Dim list As IList = New ArrayList
            ' Same pattern, keyed on the enterprise regional flag that office type 6 uses.
            For Each serviceKind As ServiceKind In GetServiceKinds(serviceType)
                If serviceKind.CanSetEnterpriseOfficeTypeRegionalSticking AndAlso
                    serviceKind.GetServiceType = serviceType Then
                    list.Add(serviceKind)
                End If
            Next serviceKind

            Return list
        End Function
#End Region

#End Region

        ''' <summary>
        ''' 指定された年月、種別のサービス種類リストを取得します。
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <param name="type">種別</param>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetBenefitPossibleServiceKinds _
            (ByVal yyyymm As String, _
            ByVal type As String) As IList

            ' 指定された年月のサービス種類リストを取得する
            Dim serviceKinds As IList = GetServiceKinds(yyyymm, type)

            Dim list As IList = New ArrayList

            ' Narrows the month and office-type result to records whose summary pattern is exactly
            ' the string 1. type is passed through as the office type code, so values outside 1 to
            ' 6 give an empty list before this loop runs.
            For Each serviceKind As ServiceKind In serviceKinds
                If serviceKind.GetSummaryPattern.Equals("1") Then
                    'サマリパターンが給付管理作成可である場合
                    list.Add(serviceKind)
                End If

            Next

            Return list

        End Function

#Region "サービス種類を取得"

        ''' <summary>
        ''' 指定されたサービス種類コード、年月のサービス種類を取得します。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>サービス種類</returns>
        Public Function GetServiceKind(ByVal serviceKindCode As String, _
                                       ByVal yyyymm As String) As ServiceKind
            ' Searches only records valid in yyyymm and returns the first one with the code. If
            ' several records share the code for that month, the one earlier in cache order wins.
            Dim masters As IList = GetServiceKinds(yyyymm)

            For Each master As ServiceKind In masters
                If master.GetServiceKindCode.Equals(serviceKindCode) Then
                    Return master
                End If
            Next

            ' A miss is logged with the code and month as detail, but the exception is only
            ' written, never thrown, so callers get Nothing and must check for it.
            Dim message As String = "該当するサービス種類は存在しません。"
            Dim detail As String = _
                    "[サービス種類コード：" & serviceKindCode _
                    & ", 年月：" & yyyymm & "]"
            LogUtil.WriteLog(New BusinessException(message), detail)
            Return Nothing
        End Function

        ''' <summary>
        ''' 指定された[事業所のサービス種類コードが同じだけれど様式番号が異なる]サービス種類データを参照する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="yyyymm">年月</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <returns>サービス種類</returns>
        Public Function GetServiceKind(ByVal serviceKindCode As String, _
                                       ByVal yyyymm As String, ByVal styleNo As String) As ServiceKind
            ' Like the two-argument lookup, but the style number from the record's identification
            ' number must also match. This separates records of one code that differ only in
            ' style.
            Dim masters As IList = GetServiceKinds(yyyymm)

            For Each master As ServiceKind In masters
                If master.GetServiceKindCode.Equals(serviceKindCode) _
                    AndAlso master.GetIdentificationNo.GetStyleNo.Equals(styleNo) Then
                    Return master
                End If
            Next

            Dim message As String = "該当するサービス種類は存在しません。"
            Dim detail As String = _
                    "[サービス種類コード：" & serviceKindCode _
                    & ", 年月：" & yyyymm _
                    & ", 様式番号：" & styleNo & "]"
            LogUtil.WriteLog(New BusinessException(message), detail)
            Return Nothing
        End Function

        ''' <summary>
        ''' 指定されたサービス種別、サービス種類コード、年月のサービス種類を取得します。
        ''' </summary>
        ''' <param name="serviceType">サービス種別</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>サービス種類</returns>
        Public Function GetServiceKind(ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal yyyymm As String) As ServiceKind
            ' Adds a service type match to the month and code match, and the logged detail on a
            ' miss includes the type as well.
            Dim masters As IList = GetServiceKinds(yyyymm)

            For Each master As ServiceKind In masters
                If master.GetServiceKindCode.Equals(serviceKindCode) AndAlso _
                   master.GetServiceType = serviceType Then
                    Return master
                End If
            Next

            Dim message As String = "該当するサービス種類は存在しません。"
            Dim detail As String = _
                    "[サービス種別：" & serviceType _
                    & ", サービス種類コード：" & serviceKindCode _
                    & ", 年月：" & yyyymm & "]"
            LogUtil.WriteLog(New BusinessException(message), detail)
            Return Nothing

        End Function

        ''' <summary>
        ''' 指定されたサービス種類コードの最新のサービス種類を取得します。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>最新のサービス種類</returns>
        Public Function GetRecentServiceKind(ByVal serviceKindCode As String) As ServiceKind

            ' Looks in the per-run list of GetRecentServiceKinds, so no month limits the search,
            ' and the result is the first record of the first run carrying the code. A miss is
            ' logged and returns Nothing, as in the month-based lookups.
            Dim lastMasters As IList = GetRecentServiceKinds()

            For Each serviceKind As ServiceKind In lastMasters
                If serviceKind.GetServiceKindCode.Equals(serviceKindCode) Then
                    Return serviceKind
                End If
            Next
            Dim message As String = "該当するサービス種類は存在しません。"
            Dim detail As String = _
                    "[サービス種類コード：" & serviceKindCode & "]"
            LogUtil.WriteLog(New BusinessException(message), detail)
            Return Nothing
        End Function

#End Region

#Region "サービス種類リストに従った使用可能な公費リストを取得"

        ''' <summary>
        ''' サービス種類リストに従った使用可能な公費リストを取得する。
        ''' </summary>
        ''' <returns>公費リスト(IList)</returns>
        Public Function GetUsablePublicExpenses(ByVal publicExpenses As IList, ByVal serviceKinds As IList) As IList
            Dim list As IList = New ArrayList

            ' Keeps each public expense, in input order, that can be used with at least one of the
            ' given service kind codes. The inner Exit For stops at the first usable code, so an
            ' expense is added at most once. An empty serviceKinds list yields an empty result,
            ' and the cache is not read.
            For Each publicExpense As PublicExpense In publicExpenses
                For Each serviceKind As ServiceKind In serviceKinds
                    Dim code As String = serviceKind.GetServiceKindCode
                    If publicExpense.IsUsableServiceKind(code) Then
                        list.Add(publicExpense)
                        Exit For
                    End If
                Next
            Next

            Return list

        End Function

#End Region

#Region "サービス種類マスタのキャッシュを整える"
        ''' <summary>
        ''' オンメモリキャッシュが空の場合、サービス種類リストをマスタテーブルから読み込む
        ''' </summary>
        Private Sub SetCachedServiceKinds()
            ' Loads only while the cache is empty. Once filled, the list is kept for the life of
            ' the instance and the table is not read again. If the DAO returns an empty list, the
            ' cache stays empty, so the next query reads the table again.
            If cachedServiceKinds.Count <= 0 Then
                Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
                Try
                    Dim serviceKindDAO As IServiceKindMasterDAO = MasterDAOFactory.GetServiceKindControlMasterDAO
                    ' Replaces the initial empty list with the DAO's result rather than adding to
                    ' it, so the loaded order is the order every query sees.
                    cachedServiceKinds = serviceKindDAO.FindAllServiceKinds(conn)
                Catch ex1 As DAOException
                    ' DAO and business exceptions pass through unchanged. Any other exception is
                    ' logged and then wrapped in a BusinessException carrying the UI message
                    ' EKB001.
                    Throw ex1
                Catch ex2 As BusinessException
                    Throw ex2
                Catch ex3 As Exception
                    LogUtil.WriteLog(ex3)
                    Throw New BusinessException(UIMessageResource.GetInstance.GetUIMessage("EKB001").GetMessage, ex3)
                Finally
                    ' The connection is opened only for this load and closed whether the load
                    ' succeeds or fails.
                    If conn IsNot Nothing Then
                        conn.Close()
                    End If
                End Try
            End If
        End Sub
#End Region

#Region "特定入所者・短期入所療養介護用のサービス種類リストを取得"
        Public Function FindSOServiceKinds() As IList

            Dim retValue As IList
            ' Queries the DAO on a fresh connection at every call, neither reading nor filling the
            ' cache. It uses the same exception handling and connection closing as the cache load.
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                '特定入所者・短期入所療養介護用のサービス種類カテゴリコードのサービス種類リストを取得する
                retValue = MasterDAOFactory.GetServiceKindControlMasterDAO.FindSOServiceKinds(conn)
            Catch ex1 As DAOException
                Throw ex1
            Catch ex2 As BusinessException
                Throw ex2
            Catch ex3 As Exception
                LogUtil.WriteLog(ex3)
                Throw New BusinessException(UIMessageResource.GetInstance.GetUIMessage("EKB001").GetMessage, ex3)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try

            Return retValue
        End Function
#End Region

    End Class
End Namespace
