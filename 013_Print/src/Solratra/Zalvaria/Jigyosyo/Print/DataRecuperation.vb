' Gathers the master and ledger data that the print layer needs by wrapping shared masters and
' ledgers, each reached through GetInstance. Most methods pass their arguments straight through
' and return the result unchanged. A few add logic of their own: unit prices are filtered and
' reversed, the cancel-reason and after-situation lists switch source by month, and some lookups
' scan a list for a match or an existence check. The class holds no fields, so each call reads the
' current state of those shared objects, including whichever office is logged in. Calls need no
' particular order.
Option Strict On

Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.Sort
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' --------------------------------------------------------------------
    ''' <summary>
    '''   資料の再生クラス
    ''' </summary>
    ''' --------------------------------------------------------------------
    Public Class DataRecuperation


        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     サービスマスタが読込済か返す
        ''' </summary>
        ''' <returns>サービスマスタ読込済かどうか</returns>
        ''' --------------------------------------------------------------------
        Public Function ServiceMasterIsLoaded() As Boolean
            ' Reads the flag straight from the shared service master, so the answer can change
            ' between calls as loading proceeds; IsLoadedServiceMaster returns the same value.
            Return ServiceMaster.GetInstance.IsLoaded
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   サービス単価を取得
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <returns>サービス単価一覧</returns>
        ''' --------------------------------------------------------------------
        Public Function GetUnitPrices(ByVal serviceKindCode As String, _
                                       ByVal serviceYmm As String) As IList

            Dim serviceUnitPrices As IList
            ' The master's list is only read here; a new list is built below, so the collection
            ' the master returned is not modified by this method.
            serviceUnitPrices = ServiceUnitPriceMaster.GetInstance.GetUnitPrices(serviceKindCode, serviceYmm)

            Dim returnUnitPrices As IList = New ArrayList
            ' Walks backwards, so the kept entries come out in the reverse of the master's order;
            ' for example, master order A, B (area type "6"), C returns C, A. Each element must be
            ' a ServiceUnitPrice or the CType cast throws.
            For i As Integer = serviceUnitPrices.Count - 1 To 0 Step -1
                Dim unitPrice As ServiceUnitPrice = CType(serviceUnitPrices(i), ServiceUnitPrice)
                ' Drops entries whose area type is "6". GetAreaType must return a string, because
                ' calling Equals on Nothing throws.
                If Not unitPrice.GetAreaType.Equals("6") Then
                    returnUnitPrices.Add(unitPrice)
                End If
            Next

            ' An empty master list, or one where every entry was filtered out, gives an empty
            ' ArrayList rather than Nothing.
            Return returnUnitPrices
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   事業所サービス一覧を取得
        ''' </summary>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <returns>サービス一覧</returns>
        ''' --------------------------------------------------------------------
        Public Function GetOfficeServices(ByVal serviceYmm As String, ByVal style As String) As IList
            ' Always reads from the office currently logged in, so the same month and style can
            ' give different lists after a different office logs in.
            Return OfficeLedger.GetInstance.GetLoginOffice().GetOfficeServices(serviceYmm, style)
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   事業所サービスを取得
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <returns>サービス情報</returns>
        ''' --------------------------------------------------------------------
        Public Function GetOfficeService(ByVal serviceKindCode As String, _
                                         ByVal serviceYmm As String) As OfficeService
            ' Looks up one service of the logged-in office by kind code and month; whatever the
            ' office returns, including no match, is passed on as is.
            Return OfficeLedger.GetInstance.GetLoginOffice().GetOfficeService(serviceKindCode, serviceYmm)

        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   介護サービスを取得
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="yyyymm">サービス提供年月</param>
        ''' <returns>介護サービス</returns>
        ''' --------------------------------------------------------------------
        Public Function GetCareService(ByVal serviceKindCode As String, _
                                       ByVal serviceItemCode As String, _
                                       ByVal yyyymm As String) As CareService

            ' The invoice variant of the service master lookup is used, keyed by kind, item and
            ' month together.
            Return ServiceMaster.GetInstance.GetInvoiceCareService(serviceKindCode, serviceItemCode, yyyymm)
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   食費加算認定情報取得
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="yyyymm"></param>
        ''' --------------------------------------------------------------------
        Public Function GetFoodResidentCosts(ByVal serviceKindCode As String, _
                                            ByVal yyyymm As String) As IList

            ' The month is widened to a full date by appending "01", so an yyyymm string becomes
            ' yyyymm01, the first day of that month, before the master is searched.
            Return ServiceMaster.GetInstance.GetFoodResidentCosts(serviceKindCode, yyyymm & "01")

        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   介護サービス一覧を取得
        ''' </summary>
        ''' <param name="yyyymm">提供年月</param>
        ''' <param name="serviceKind">サービス種類コード</param>
        ''' <param name="searchCondition"></param>
        ''' <param name="optionSearchCondition"></param>
        Public Function GetCareServices(ByVal yyyymm As String,
                                        ByVal serviceKind As ServiceKind,
                                        ByVal searchCondition As ServiceMasterSearchCondition,
                                        ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList
            ' The search conditions go through to the master untouched, so their meaning and any
            ' null handling are decided there.
            Return ServiceMaster.GetInstance.GetCareServiceMaster(yyyymm, serviceKind, searchCondition, optionSearchCondition)
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   介護医療加算の一覧を取得する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="yyyymm">提供年月</param>
        Public Function GetMedicalServiceMaster(ByVal serviceKindCode As String,
                                                ByVal yyyymm As String) As IList
            ' Returns the medical-care addition list for a kind and month; GetMedicalCare below
            ' fetches a single entry from the same master.
            Return MedicalCareMaster.GetInstance.GetMedicalCareMaster(serviceKindCode, yyyymm)
        End Function


        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   状態区分一覧を取得
        ''' </summary>
        ''' <param name="yyyymm">サービス提供年月</param>
        ''' <returns>状態区分一覧</returns>
        ''' --------------------------------------------------------------------
        Public Function GetCareStates(ByVal yyyymm As String) As IList
            Return CodeNameMaster.GetInstance.GetFrom1804CareStates()
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   基準を満たさない理由コードを取得
        ''' </summary>
        ''' <returns>基準を満たさない理由コード</returns>
        ''' --------------------------------------------------------------------
        Public Function GetLackStandards() As IList
            Return CodeNameMaster.GetInstance.GetLackStandards()
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   サービス種類を取得
        ''' </summary>
        ''' <param name="serviceKindCode">絞り込むサービス種類コード</param>
        ''' <param name="yyyymm">検索年月</param>
        ''' <returns>サービス種類</returns>
        ''' --------------------------------------------------------------------
        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As ServiceKind
            ' The overload below also narrows by style number; this one asks the master by kind
            ' code and month only.
            Return ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm)
        End Function


        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   サービス種類を取得
        ''' </summary>
        ''' <param name="serviceKindCode">絞り込むサービス種類コード</param>
        ''' <param name="yyyymm">検索年月</param>
        ''' <returns>サービス種類</returns>
        ''' --------------------------------------------------------------------
        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As ServiceKind
            ' The same lookup as above, with the style number as a third key.
            Return ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm, styleNo)
        End Function

        '' --------------------------------------------------------------------
        '' <summary>
        ''   利用者一覧並び順一覧を取得
        '' </summary>
        '' <returns>利用者一覧並び順一覧</returns>
        '' --------------------------------------------------------------------
        Public Function GetUserListSorts() As IList
            Return CodeNameMaster.GetInstance.GetUserListSorts()
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     事業所の利用できる明細書様式一覧を返す
        ''' </summary>
        ''' <param name="yyyymm">提供年月</param>
        ''' <returns>事業所の利用できる明細書様式一覧</returns>
        ''' --------------------------------------------------------------------
        Public Function GetAvailableStyleInfo(ByVal yyyymm As String) As IList
            ' Reads the invoice styles from the logged-in office, so the available styles follow
            ' the current login.
            Return OfficeLedger.GetInstance.GetLoginOffice.GetAvailableInvoiceStyleInfo(yyyymm)
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   取消事由一覧を取得
        ''' </summary>
        ''' <param name="yyyymm"></param>
        Public Function GetCancelReasonList(ByVal yyyymm As String) As IList

            ' CInt throws if yyyymm is not numeric, for example an empty string. Months before
            ' 200604 read the 1803 list, and 200604 and later read the current list: 200603 goes
            ' to Get1803CancelReasons, while 200604 goes to GetCancelReasons.
            If CInt(yyyymm) < 200604 Then
                Return CodeNameMaster.GetInstance.Get1803CancelReasons()
            Else
                Return CodeNameMaster.GetInstance.GetCancelReasons()
            End If

        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   事後状況一覧を取得
        ''' </summary>
        ''' <param name="yyyymm"></param>
        Public Function GetAfterSituations(ByVal yyyymm As String) As IList

            ' Uses the same month split as GetCancelReasonList, so the two lists always switch at
            ' the same boundary and fail the same way on non-numeric input.
            If CInt(yyyymm) < 200604 Then
                Return CodeNameMaster.GetInstance.Get1803AfterSituations()
            Else
                Return CodeNameMaster.GetInstance.GetAfterSituations()
            End If

        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   公費を取得
        ''' </summary>
        ''' <param name="lawNo">法令番号</param>
        ''' <param name="serviceMonth">適用開始年月</param>
        ''' <returns>公費</returns>
        ''' --------------------------------------------------------------------
        Public Function GetPublicExpense(ByVal lawNo As String, ByVal serviceMonth As String) As PublicExpense
            Dim masterLoader As PublicExpenseMaster = PublicExpenseMaster.GetInstance
            ' The result comes back from the master without any check, so callers must deal with
            ' whatever it returns for an unknown law number or month.
            Dim pe As PublicExpense = _
                    masterLoader.GetPublicExpense(lawNo, serviceMonth)

            Return pe

        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''   加算対象となる時間数の種別一覧を取得
        ''' </summary>
        ''' <returns>加算対象となる時間数の種別一覧</returns>
        ''' --------------------------------------------------------------------
        Public Function GetRequiredTimes() As IList
            ' No filter is applied; the whole required-time code list from the code-name master is
            ' returned.
            Return CodeNameMaster.GetInstance.GetRequiredTimes()
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''  介護医療加算情報を取得する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類</param>
        ''' <param name="serviceItemCode">サービス項目</param>
        ''' <param name="yyyymm">検索条件となる年月</param>
        ''' --------------------------------------------------------------------
        Public Function GetMedicalCare(ByVal serviceKindCode As String, _
                                        ByVal serviceItemCode As String, _
                                        ByVal yyyymm As String) As MedicalCare

            ' Single-entry counterpart of GetMedicalServiceMaster, keyed by kind, item and month.
            Return MedicalCareMaster.GetInstance.GetInvoiceMedicalCare(serviceKindCode, serviceItemCode, yyyymm)
        End Function


        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     指定した事業所に請求対象となる介護サービスが存在するか返す
        ''' </summary>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="yyyymm">検索年月</param>
        ''' <returns>TRUE：存在する　FALSE：存在しない</returns>
        ''' --------------------------------------------------------------------
        Public Function IsExistServiceMaster(ByVal styleNo As String, ByVal yyyymm As String) As Boolean
            ' Collects the logged-in office's services for the month and style, then asks the
            ' service master how many services exist for each kind in that month.
            Dim styles As IList = OfficeLedger.GetInstance.GetLoginOffice().GetOfficeServices(yyyymm, styleNo)

            ' Each element must be an OfficeService or the For Each cast throws.
            For Each style As OfficeService In styles
                ' Stops at the first kind whose count is above zero. An empty service list, or
                ' counts of zero for every kind, gives False.
                If ServiceMaster.GetInstance.GetCountOfService(yyyymm, style.GetServiceKindCode()) > 0 Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     計算期間を取得する
        ''' </summary>
        ''' <param name="code">識別コード</param>
        ''' <returns>該当する管理者マスタのTO</returns>
        ''' --------------------------------------------------------------------
        Public Function GetCalcPriods(ByVal code As String) As CodeName
            ' A linear scan over the calculation-period code list.
            Dim codeNames As IList = CodeNameMaster.GetInstance.GetCalcPriods()

            For Each candidate As CodeName In codeNames
                ' String.Equals is an exact, case-sensitive match, and the first matching code
                ' wins, so a later duplicate code is never returned.
                If candidate.GetCode.Equals(code) Then
                    Return candidate
                End If
            Next
            ' No match, or an empty list, gives Nothing, so callers must check the result before
            ' they use it.
            Return Nothing
        End Function


        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     管理者は事業所の管理体制を返す
        ''' </summary>
        ''' <param name="styleNo">識別コード</param>
        ''' <param name="yyyymm">検索年月</param>
        ''' <returns>該当する管理者マスタのTO</returns>
        ''' --------------------------------------------------------------------
        Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As IdentificationNo
            ' Resolves the identification number from the style number and month; the login office
            ' plays no part in this lookup.
            Return IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(styleNo, yyyymm)
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     現在ログイン中の事業所を返す
        ''' </summary>
        ''' <returns>現在ログイン中の事業所</returns>
        ''' --------------------------------------------------------------------
        Public Function GetLoginOffice() As Office
            ' The other methods in this class read the login office from the ledger directly
            ' rather than through this method.
            Return OfficeLedger.GetInstance.GetLoginOffice
        End Function


        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     事業所種類の一覧を取得する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>事業所種類一覧</returns>
        ''' --------------------------------------------------------------------
        Public Function GetOfficeTypes(ByVal serviceKindCode As String, _
                                       ByVal yyyymmdd As String) As IList
            ' The search-type lookups here take a full yyyymmdd date, unlike the yyyymm month that
            ' most other methods in this class take.
            Return ServiceCodeSearchTypeMaster.GetInstance.GetOfficeTypes(serviceKindCode, yyyymmdd)
        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     利用者配置区分一覧を取得する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="officeTypeCode">事業所種類コード</param>
        ''' <returns>利用者配置区分一覧</returns>
        ''' --------------------------------------------------------------------
        Public Function GetAllocationTypes(ByVal serviceKindCode As String, _
                                  ByVal officeTypeCode As String, _
                                  ByVal yyyymmdd As String) As IList
            ' officeTypeCode narrows the allocation types within the service kind, as of the given
            ' date.
            Return ServiceCodeSearchTypeMaster.GetInstance.GetAllocationTypes(serviceKindCode, officeTypeCode, yyyymmdd)

        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     夜勤職員配置の確認区分一覧を取得する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="officeTypeCode">事業所種類コード</param>
        ''' <returns>夜勤職員配置の確認区分一覧</returns>
        ''' --------------------------------------------------------------------
        Public Function GetNightWorkBases(ByVal serviceKindCode As String, _
                                  ByVal officeTypeCode As String, _
                                  ByVal yyyymmdd As String) As IList
            ' Keyed the same way as GetAllocationTypes: service kind, office type and date.
            Return ServiceCodeSearchTypeMaster.GetInstance.GetNightWorkBases(serviceKindCode, officeTypeCode, yyyymmdd)

        End Function

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     適用期間の最新データリストを返す
        ''' </summary>
        ''' <returns>適用期間の最新リスト</returns>
        ''' --------------------------------------------------------------------
        Public Function GetRecentInsurances() As IList
            ' Passes straight through to the insurance ledger, with no month or insurer filter
            ' applied here.
            Return InsuranceLedger.GetInstance.GetRecentInsurances
        End Function


        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     サービスマスタが読込済か返す
        ''' </summary>
        ''' <returns>サービスマスタ読込済かどうか</returns>
        ''' --------------------------------------------------------------------
        Public Function IsLoadedServiceMaster() As Boolean
            ' Same check as ServiceMasterIsLoaded; both methods return the service master's loaded
            ' flag.
            Return ServiceMaster.GetInstance.IsLoaded
        End Function


        ''' --------------------------------------------------------------------
        ''' <summary>
        ''' サービス種類区分マスタ情報[外部サービス利用型]のリストを返す
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' --------------------------------------------------------------------
        Public Function GetExternalServiceKinds(ByVal serviceKindCode As String) As IList
            ' Looked up by service kind code alone, with no month.
            Return ServiceKindMaster.GetInstance.GetExternalServiceKinds(serviceKindCode)
        End Function
    End Class

End Namespace
