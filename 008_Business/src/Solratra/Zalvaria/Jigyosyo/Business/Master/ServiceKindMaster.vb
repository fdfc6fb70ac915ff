' Provides service kind master rows loaded once from the database and kept on a single shared
' instance, then returned as lists filtered by service type, month, office type code, code or
' flags. Every list and lookup method first calls SetCachedServiceKinds, directly or through
' another method, so the first request opens a connection, loads all rows through the DAO and
' keeps them in cachedServiceKinds. Later calls only scan that cached list in its stored order.
' Several filters keep just the first row of each run of equal codes, so their results depend on
' rows with the same code sitting next to each other. Single lookups log a BusinessException and
' return Nothing when nothing matches, rather than throwing.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master
    Public Class ServiceKindMaster

#Region "メンバー変数"
        ' キャッシュ用のデータのリスト
        Private cachedServiceKinds As IList
#End Region

#Region "SingleTon(Private) パターン"
        ''' <summary>
        ''' The instance is built when the class is first touched, and its constructor starts the
        ''' cache as an empty ArrayList. Every caller in the process therefore shares one cache, and
        ''' nothing in this class clears or reloads it once rows are loaded.
        ''' </summary>
        Private Shared singleton As ServiceKindMaster = New ServiceKindMaster()

        ''' <summary>
        ''' 唯一のサービス種類マスタマスタの取得
        ''' </summary>
        ''' <returns>サービス種類マスタマスタのインスタンス</returns>
        ''' <remarks></remarks>
        Public Shared Function GetInstance() As ServiceKindMaster
            Return singleton
        End Function

        ''' <summary>
        ''' コンストラクタ
        ''' シングルトンパターンによりコンストラクタをPrivateに設定
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub New()
            'キャッシュ用のデータ初期化
            cachedServiceKinds = New ArrayList(0)
        End Sub
#End Region

#Region "サービス種類取得処理"
        ''' <summary>
        ''' 最新のサービス種類取得
        ''' </summary>
        ''' <returns>サービス種類のリスト</returns>
        ''' <remarks></remarks>
        Public Function GetRecentServiceKinds() As IList
            ' Walks the cache in stored order and keeps one row per run of equal codes. Example:
            ' rows A(end 201503), A(999999), B(999999), B(999999) give A(999999) and the first B;
            ' the first A fails the end month test, so before stays Nothing and the next A is
            ' still taken.
            SetCachedServiceKinds()

            Dim list As IList = New ArrayList()

            ' before moves only when a row is taken, so skipped rows never reset the duplicate
            ' check.
            Dim before As [TO].ServiceKind = Nothing

            Dim serviceKind As [TO].ServiceKind
            For Each serviceKind In cachedServiceKinds
                ' The code check is grouped before AndAlso here. Each row is compared only with the last
                ' row taken, so this dedup only works when rows with the same code sit next to
                ' each other in cached order. Every row also needs the open-ended end month
                ' "999999".
                If (before Is Nothing OrElse Not before.GetServiceKindCode().Equals(serviceKind.GetServiceKindCode())) AndAlso serviceKind.GetEndMonth().Equals("999999") Then
                    list.Add(serviceKind)
                    before = serviceKind
                End If
            Next
            Return list
        End Function

        ''' <summary>
        ''' サービス種類(使用可能日に関わらず全て)取得処理
        ''' </summary>
        ''' <param name="serviceType"></param>
        ''' <returns>サービス種類のリスト</returns>
        ''' <remarks></remarks>
        Public Function GetServiceKinds(ByVal serviceType As [TO].ServiceType) As IList
            ' Ignores start and end months and keeps the first row of each run of equal codes
            ' among rows of the given type, whatever its period.
            SetCachedServiceKinds()

            Dim list As IList = New ArrayList()

            ' サービス種類コードの重複チェック用
            Dim before As String = String.Empty

            Dim serviceKind As [TO].ServiceKind
            Dim nowCode As String
            Dim nowType As [TO].ServiceType

            For Each serviceKind In cachedServiceKinds
                nowType = serviceKind.GetServiceType()
                nowCode = serviceKind.GetServiceKindCode()
                ' before only moves on a taken row, so rows of other types do not break a run.
                ' Example: X(type 1), X(type 2), X(type 1) asked for type 1 gives only the first
                ' X, because before is still X when the third row arrives.
                If Not before.Equals(nowCode) AndAlso nowType = serviceType Then
                    list.Add(serviceKind)
                    before = nowCode
                End If
            Next
            Return list
        End Function

        ''' <summary>
        ''' サービス種類(使用可能日を年月で指定して取得)取得処理
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <returns>サービス種類のリスト</returns>
        ''' <remarks></remarks>
        Public Function GetServiceKinds(ByVal yyyymm As String) As IList
            ' Returns every cached row whose period covers the month, with no duplicate removal,
            ' so a code appears once for each of its rows whose range includes yyyymm.
            SetCachedServiceKinds()

            Dim list As IList = New ArrayList()

            Dim serviceKind As [TO].ServiceKind
            Dim startMonth As String
            Dim endMonth As String
            For Each serviceKind In cachedServiceKinds
                startMonth = serviceKind.GetStartMonth()
                endMonth = serviceKind.GetEndMonth()
                ' Both ends are inclusive and compared as strings, which orders correctly only for
                ' equal-length digit strings in year-then-month form. Example: start "201404", end
                ' "999999" and yyyymm "201504" give CompareTo results -1 and 1, so the row is
                ' kept.
                If startMonth.CompareTo(yyyymm) <= 0 AndAlso endMonth.CompareTo(yyyymm) >= 0 Then
                    list.Add(serviceKind)
                End If
            Next
            Return list
        End Function


        ''' <summary>
        ''' サービス種類(社会福祉法人軽減の場合)取得処理
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetReductionServiceKinds() As IList
            ' Keeps every row flagged by IsSocialWelfareReduction, across all periods and without
            ' removing duplicate codes.
            SetCachedServiceKinds()

            Dim list As IList = New ArrayList()

            Dim serviceKind As [TO].ServiceKind
            For Each serviceKind In cachedServiceKinds
                If serviceKind.IsSocialWelfareReduction() Then
                    list.Add(serviceKind)
                End If
            Next
            Return list
        End Function

        ''' <summary>
        ''' 変更後サービス種類取得処理
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetExternalServiceKinds(ByVal serviceKindCode As String) As IList
            Dim list As IList
            list = New ArrayList()

            ' Searches the deduplicated recent list, not the whole cache, so only rows that passed
            ' the end month test and the run check there can match on their external code.
            Dim refList As IList = GetRecentServiceKinds()
            Dim serviceKind As [TO].ServiceKind
            For Each serviceKind In refList
                If serviceKind.GetExternalServiceKindCode().Equals(serviceKindCode) Then
                    list.Add(serviceKind)
                End If
            Next
            Return list
        End Function

        ''' <summary>
        ''' サービス種類取得処理（事業所区分を考慮する）
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <param name="officeTypeCode"></param>
        ''' <returns></returns>
        ''' <remarks>
        ''' 20100908 BUG ﾁｪｯｸ処理に同じような処理があったため共通化
        ''' </remarks>
        Public Function GetServiceKinds(ByVal yyyymm As String, ByVal officeTypeCode As String) As IList
            ' Applies the month filter first, then keeps rows whose flag matches the office type
            ' code; a code other than "1" to "6" matches no case, so the result is empty.
            Dim allList As IList = GetServiceKinds(yyyymm)
            Dim list As IList
            list = New ArrayList()
            Dim serviceKind As [TO].ServiceKind
            For Each serviceKind In allList
                Select Case officeTypeCode
                    Case "1"
                        If serviceKind.CanSetBusinessOfficeTypeSpecification() Then
                            list.Add(serviceKind)
                        End If
                    Case "2"
                        If serviceKind.CanSetBusinessOfficeTypeStandardCorrespondence() Then
                            list.Add(serviceKind)
                        End If
                    Case "3"
                        If serviceKind.CanSetBusinessOfficeTypeEquivalentService() Then
                            list.Add(serviceKind)
                        End If
                    Case "4"
                        If serviceKind.CanSetBusinessOfficeTypeOthers() Then
                            list.Add(serviceKind)
                        End If
                    Case "5"
                        If serviceKind.CanSetBusinessOfficeTypeRegionalSticking() Then
                            list.Add(serviceKind)
                        End If
                    Case "6"
                        If serviceKind.CanSetEnterpriseOfficeTypeRegionalSticking() Then
                            list.Add(serviceKind)
                        End If
                End Select
            Next
            Return list
        End Function

        ''' <summary>
        ''' サービス種類(種別から取得)取得処理
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetServiceKinds(ByVal serviceKindCode As String, ByVal serviceType As [TO].ServiceType) As IList
            ' Scans the whole cache with no month filter or duplicate removal, so it returns every
            ' row with both the given code and type, in cached order.
            SetCachedServiceKinds()

            Dim list As IList = New ArrayList()

            Dim serviceKind As [TO].ServiceKind
            For Each serviceKind In cachedServiceKinds
                If serviceKind.GetServiceKindCode().Equals(serviceKindCode) AndAlso serviceKind.GetServiceType() = serviceType Then
                    list.Add(serviceKind)
                End If
            Next
            Return list
        End Function

        ''' <summary>
        ''' 定額のサービス種類取得処理
        ''' </summary>
        ''' <param name="serviceType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAssignationServiceKinds(ByVal serviceType As [TO].ServiceType) As IList
            Dim list As IList = New ArrayList()

            Dim serviceKind As [TO].ServiceKind
            ' Draws from the type-deduplicated list, so only the first row of each code run is
            ' tested; a later row with the same code but a different flag is never considered. The
            ' next four methods follow the same pattern with other flags.
            For Each serviceKind In GetServiceKinds(serviceType)
                If serviceKind.CanSetBusinessOfficeTypeSpecification() AndAlso serviceKind.GetServiceType() = serviceType Then
                    list.Add(serviceKind)
                End If
            Next
            Return list
        End Function

        ''' <summary>
        ''' 基準のサービス種類取得処理
        ''' </summary>
        ''' <param name="serviceType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetBasisServiceKinds(ByVal serviceType As [TO].ServiceType) As IList
            Dim list As IList = New ArrayList()

            Dim serviceKind As [TO].ServiceKind
            ' Same approach as GetAssignationServiceKinds, with the flag tested by office type
            ' code "2" in the month-based overload.
            For Each serviceKind In GetServiceKinds(serviceType)
                If serviceKind.CanSetBusinessOfficeTypeStandardCorrespondence() AndAlso serviceKind.GetServiceType() = serviceType Then
                    list.Add(serviceKind)
                End If
            Next
            Return list
        End Function


        ''' <summary>
        ''' 各等のサービス種類取得処理
        ''' </summary>
        ''' <param name="serviceType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSuitabilityServiceKinds(ByVal serviceType As [TO].ServiceType) As IList
            Dim list As IList = New ArrayList()

            Dim serviceKind As [TO].ServiceKind
            ' Same approach, with the flag tested by office type code "3" in the month-based
            ' overload.
            For Each serviceKind In GetServiceKinds(serviceType)
                If serviceKind.CanSetBusinessOfficeTypeEquivalentService() AndAlso serviceKind.GetServiceType() = serviceType Then
                    list.Add(serviceKind)
                End If
            Next
            Return list
        End Function

        ''' <summary>
        ''' その他のサービス種類取得処理
        ''' </summary>
        ''' <param name="serviceType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetOtherServiceKinds(ByVal serviceType As [TO].ServiceType) As IList
            Dim list As IList = New ArrayList()

            Dim serviceKind As [TO].ServiceKind
            ' Same approach, with the flag tested by office type code "4" in the month-based
            ' overload.
            For Each serviceKind In GetServiceKinds(serviceType)
                If serviceKind.CanSetBusinessOfficeTypeOthers() AndAlso serviceKind.GetServiceType() = serviceType Then
                    list.Add(serviceKind)
                End If
            Next
            Return list
        End Function

        ''' <summary>
        ''' 地域密着のサービス種類取得処理
        ''' </summary>
        ''' <param name="serviceType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCommunityServiceKinds(ByVal serviceType As [TO].ServiceType) As IList
            Dim list As IList = New ArrayList()

            Dim serviceKind As [TO].ServiceKind
            ' Same approach, with the flag tested by office type code "5" in the month-based
            ' overload.
            For Each serviceKind In GetServiceKinds(serviceType)
                If serviceKind.CanSetBusinessOfficeTypeRegionalSticking() AndAlso serviceKind.GetServiceType() = serviceType Then
                    list.Add(serviceKind)
                End If
            Next
            Return list
        End Function

        ''' <summary>
        ''' 事業者の地域密着のサービス種類取得処理
        ''' </summary>
        ''' <param name="serviceType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseServiceKinds(ByVal serviceType As [TO].ServiceType) As IList
            Dim list As IList = New ArrayList()

            Dim serviceKind As [TO].ServiceKind
            ' Same approach, with the flag tested by office type code "6" in the month-based
            ' overload.
            For Each serviceKind In GetServiceKinds(serviceType)
                If serviceKind.CanSetEnterpriseOfficeTypeRegionalSticking() AndAlso serviceKind.GetServiceType() = serviceType Then
                    list.Add(serviceKind)
                End If
            Next
            Return list
        End Function

        ''' <summary>
        ''' 利用票作成対象サービス種類リスト取得
        ''' </summary>
        ''' <param name="yyyymm">対象年月</param>
        ''' <param name="type">サービス種別</param>
        ''' <returns>利用票作成対象サービス種類リスト</returns>
        ''' <remarks></remarks>
        Public Function GetBenefitPossibleServiceKinds(ByVal yyyymm As String, ByVal type As String) As IList
            ' The type argument is passed as the office type code, so rows must cover the month
            ' and carry that code's flag before the summary pattern test narrows them further.
            Dim allList As IList = GetServiceKinds(yyyymm, type)
            Dim list As IList = New ArrayList()

            For Each tmp As [TO].ServiceKind In allList
                If tmp.GetSummaryPattern.Equals("1") Then
                    list.Add(tmp)
                End If
            Next

            Return list
        End Function
#End Region

#Region "サービス種類マスタ特定処理"

        ''' <summary>
        ''' サービス種類指定取得
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As [TO].ServiceKind
            ' Returns the first row, in cached order, whose code matches among rows valid in the
            ' month; callers must handle Nothing.
            Dim list As IList = GetServiceKinds(yyyymm)
            Dim serviceKind As [TO].ServiceKind
            For Each serviceKind In list
                If serviceKind.GetServiceKindCode().Equals(serviceKindCode) Then
                    Return serviceKind
                End If
            Next

            Dim mes As String = "該当するサービス種類は存在しません。"
            Dim logInfo As String = "[サービス種類コード：" + serviceKindCode + _
                                    ", 年月：" + yyyymm + "]"
            ' The exception is only written to the log with the search keys and never thrown, so a
            ' miss reaches the caller as Nothing.
            Util.Logger.LogUtil.WriteLog(New BusinessException(mes), logInfo)

            Return Nothing
        End Function

        ''' <summary>
        ''' サービス種類指定取得
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <param name="styleNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As [TO].ServiceKind
            ' Like the two-argument lookup, but a row must also carry the given style number in
            ' its identification number.
            Dim list As IList = GetServiceKinds(yyyymm)
            Dim serviceKind As [TO].ServiceKind
            For Each serviceKind In list
                If serviceKind.GetServiceKindCode().Equals(serviceKindCode) _
                        AndAlso serviceKind.GetIdentificationNo().GetStyleNo().Equals(styleNo) Then
                    Return serviceKind
                End If
            Next

            Dim mes As String = "該当するサービス種類は存在しません。"
            Dim logInfo As String = "[サービス種類コード：" + serviceKindCode + _
                                    ", 年月：" + yyyymm + _
                                    ", 様式番号：" + styleNo + "]"
            Util.Logger.LogUtil.WriteLog(New BusinessException(mes), logInfo)

            Return Nothing
        End Function


        ''' <summary>
        ''' サービス種類取得処理
        ''' </summary>
        ''' <param name="serviceType"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetServiceKind(ByVal serviceType As [TO].ServiceType, ByVal serviceKindCode As String, ByVal yyyymm As String) As [TO].ServiceKind
            ' Like the code-and-month lookup, but the type must also match; the log text turns the
            ' type into a string with CStr.
            Dim list As IList = GetServiceKinds(yyyymm)
            Dim serviceKind As [TO].ServiceKind
            For Each serviceKind In list
                If serviceKind.GetServiceKindCode().Equals(serviceKindCode) AndAlso serviceKind.GetServiceType() = serviceType Then
                    Return serviceKind
                End If
            Next

            Dim mes As String = "該当するサービス種類は存在しません。"
            Dim logInfo As String = "[サービス種別：" + CStr(serviceType) + _
                                    ", サービス種類コード：" + serviceKindCode + _
                                    ", 年月：" + yyyymm + "]"
            Util.Logger.LogUtil.WriteLog(New BusinessException(mes), logInfo)

            Return Nothing
        End Function


        ''' <summary>
        ''' 最新のサービス種類取得処理
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetRecentServiceKind(ByVal serviceKindCode As String) As [TO].ServiceKind
            ' Searches the recent list, so it can only return a row that passed the end month test
            ' in GetRecentServiceKinds; it does not look at older periods.
            Dim list As IList = GetRecentServiceKinds()
            For Each serviceKind As [TO].ServiceKind In list
                If serviceKind.GetServiceKindCode().Equals(serviceKindCode) Then
                    Return serviceKind
                End If
            Next

            Dim mes As String = "該当するサービス種類は存在しません。"
            Dim logInfo As String = "[サービス種類コード：" + serviceKindCode + "]"
            Util.Logger.LogUtil.WriteLog(New BusinessException(mes), logInfo)

            Return Nothing
        End Function

        ''' <summary>
        ''' 利用可能な公費取得処理
        ''' </summary>
        ''' <param name="publicExpenses">存在する公費</param>
        ''' <param name="serviceKinds">存在可能なサービス種類</param>
        ''' <returns>利用可能な公費</returns>
        ''' <remarks></remarks>
        Public Function GetUsablePublicExpenses(ByVal publicExpenses As IList, ByVal serviceKinds As IList) As IList
            Dim list As IList = New ArrayList()

            ' Does not use the cache. A public expense is added once, in input order, as soon as
            ' any given service kind code is usable for it; an empty service kind list gives an
            ' empty result.
            For Each publicExpense As [TO].PublicExpense In publicExpenses

                For Each serviceKind As [TO].ServiceKind In serviceKinds

                    Dim serviceKindCode As String = serviceKind.GetServiceKindCode()

                    If publicExpense.IsUsableServiceKind(serviceKindCode) Then
                        list.Add(publicExpense)
                        ' Leaves only the inner loop, which keeps one expense from being added
                        ' once per matching service kind.
                        Exit For
                    End If

                Next

            Next

            Return list
        End Function

#End Region

#Region "サービス種類キャッシュの作成"
        ''' <summary>
        ''' サービス種類マスタを作成する
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetCachedServiceKinds()
            ' A non-empty cache counts as loaded. If the DAO returns an empty list, Count stays
            ' zero and each later call queries the database again.
            If cachedServiceKinds.Count > 0 Then
                Return
            End If

            ' The connection is opened before the Try, so a failure here propagates unwrapped and
            ' the Finally block is not entered.
            Dim con As IDbConnection = Jigyosyo.DAO.ConnectionFactory.GetOpenConnection()

            Try
                Dim serviceKindMasterDAO As DAO.IServiceKindMasterDAO = DAO.MasterDAOFactory.GetServiceKindControlMasterDAO()
                ' The cache is replaced by the list object the DAO returns, which every later
                ' filter reads.
                cachedServiceKinds = serviceKindMasterDAO.FindAllServiceKinds(con)
                Return
            Catch dao As Jigyosyo.DAO.DAOException
                Throw dao
            Catch bsn As BusinessException
                Throw bsn
            Catch ex As Exception
                Util.Logger.LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(Util.Resource.ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Sub
#End Region

        ''' <summary>
        '''  総合事業のサービス種類を取得する
        ''' </summary>
        ''' <returns>総合事業サービス種類VO</returns>
        ''' <remarks></remarks>
        Public Function FindSOServiceKinds() As IList
            ' Queries the database on every call and never touches the cache, with the same
            ' connection handling and exception wrapping as SetCachedServiceKinds; the Finally
            ' block closes the connection before the caller receives the list.
            Dim con As IDbConnection = Jigyosyo.DAO.ConnectionFactory.GetOpenConnection()

            Try
                Dim serviceKindMasterDAO As DAO.IServiceKindMasterDAO = DAO.MasterDAOFactory.GetServiceKindControlMasterDAO()
                Dim serviceKinds As IList = serviceKindMasterDAO.FindSOServiceKinds(con)
                Return serviceKinds
            Catch dao As Jigyosyo.DAO.DAOException
                Throw dao
            Catch bsn As BusinessException
                Throw bsn
            Catch ex As Exception
                Util.Logger.LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(Util.Resource.ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

    End Class

End Namespace
