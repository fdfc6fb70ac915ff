' Serves the invoice screen as one read-only lookup point. Each public function gets its answer
' from a shared instance obtained through GetInstance on a master or ledger class, such as
' ServiceMaster, CodeNameMaster, ServiceKindMaster or OfficeLedger. The class keeps no fields, so
' any state lives in those shared instances. Office-scoped lookups go through the login office
' held by OfficeLedger. Most functions pass their arguments straight through, and a few add a step
' of their own: filtering unit prices, widening a year-month to a date, choosing between two code
' lists by month, or scanning a list for a matching code.
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Controller.Invoice

    ''' <summary>
    ''' 請求画面で使用するのデータ取得を行う
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DataController

        ''' <summary>
        ''' サービスマスターの読込が済んでいるかを返す
        ''' </summary>
        ''' <returns>true - 読込済み</returns>
        ''' <remarks></remarks>
        Public Function ServiceMasterIsLoaded() As Boolean
            ' Reports the loaded flag of the shared ServiceMaster instance; IsLoadedServiceMaster
            ' returns the same value through the same call.
            Return ServiceMaster.GetInstance.IsLoaded()
        End Function

        ''' <summary>
        ''' 単価チェックようの数値を一覧を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUnitPrices(ByVal serviceKindCode As String, ByVal serviceYmm As String) As IList

            ' Fetches the unit prices for the service kind and month, then copies into a new
            ' ArrayList only those whose area type is not the string "6", so the master's own list
            ' is not modified.
            Dim list As IList = ServiceUnitPriceMaster.GetInstance.GetUnitPrices(serviceKindCode, serviceYmm)
            Dim result As IList = New ArrayList

            '地域加算をのぞく
            For i As Integer = list.Count - 1 To 0 Step -1
                ' The cast expects each entry to be a ServiceUnitPrice; an element of an
                ' incompatible type raises InvalidCastException here.
                Dim price As ServiceUnitPrice = CType(list(i), ServiceUnitPrice)
                ' String Equals is an ordinal, case-sensitive comparison, so only the exact value
                ' "6" is dropped and anything else, such as "06", is kept.
                If Not price.GetAreaType.Equals("6") Then
                    result.Add(price)
                End If
            Next

            Return result

        End Function

        ''' <summary>
        ''' 事業所保持しているサービス一覧を返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetOfficeServices(ByVal serviceYmm As String, ByVal style As String) As IList
            ' Delegates to the login office, so only services of the office currently logged in
            ' are returned; the style argument is forwarded unchanged as the second parameter.
            Return OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices(serviceYmm, style)
        End Function

        ''' <summary>
        ''' 事業所保持しているサービスを返す
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceYmm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetOfficeService(ByVal serviceKindCode As String, ByVal serviceYmm As String) As OfficeService
            ' Looks up a single service of the login office by kind code and month, with the same
            ' office scope as GetOfficeServices.
            Return OfficeLedger.GetInstance.GetLoginOffice.GetOfficeService(serviceKindCode, serviceYmm)
        End Function

        ''' <summary>
        ''' 介護サービスマスタを一件取得する
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As CareService
            ' Reads one care service through ServiceMaster's invoice-specific lookup, keyed by
            ' kind code, item code and year-month.
            Return ServiceMaster.GetInstance.GetInvoiceCareService(serviceKindCode, serviceItemCode, yyyymm)
        End Function

        ''' <summary>
        ''' 食費マスタを取得する
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetFoodResidentCosts(ByVal serviceKindCode As String, ByVal yyyymm As String) As IList
            ' Appends "01" to the year-month before calling ServiceMaster, so a yyyymm value
            ' reaches the master as a yyyymmdd date for day one of that month; passing a full
            ' yyyymmdd date here would produce ten characters.
            Return ServiceMaster.GetInstance.GetFoodResidentCosts(serviceKindCode, yyyymm & "01")
        End Function

        ''' <summary>
        ''' サービス名称一覧を取得する
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <param name="serviceKind"></param>
        ''' <param name="searchCondition"></param>
        ''' <param name="optionSearchCondition"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareServices(ByVal yyyymm As String, ByVal serviceKind As ServiceKind, ByVal searchCondition As ServiceMasterSearchCondition, ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList
            Dim serviceMasters As IList

            ' Forwards the month, the ServiceKind object and both search conditions unchanged to
            ' ServiceMaster.
            serviceMasters = ServiceMaster.GetInstance.GetCareServiceMaster(yyyymm, serviceKind, searchCondition, optionSearchCondition)

            Return serviceMasters
        End Function

        ''' <summary>
        ''' 医療サービスマスタの一覧を取得する
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetMedicalServiceMaster(ByVal serviceKindCode As String, ByVal yyyymm As String) As IList

            ' Medical entries come from MedicalCareMaster, not from ServiceMaster, which serves
            ' the care-service lookups in this class.
            Return MedicalCareMaster.GetInstance.GetMedicalCareMaster(serviceKindCode, yyyymm)

        End Function

        ''' <summary>
        ''' 請求情報：状態を取得する
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareStates(ByVal yyyymm As String) As IList

            Return CodeNameMaster.GetInstance.GetFrom2104CareStates

        End Function

        ''' <summary>
        ''' 欠如基準テーブルを取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetLackStandards() As IList
            ' Lack standards are read as a code list from CodeNameMaster, with no month or kind
            ' argument.
            Return CodeNameMaster.GetInstance.GetLackStandards
        End Function

        ''' <summary>
        ''' サービス種類マスタを取得する
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As ServiceKind
            ' Two-key lookup in ServiceKindMaster; the overload below adds the style number as a
            ' third key.
            Return ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm)
        End Function

        ''' <summary>
        ''' サービス種類マスタを取得する
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <param name="styleNo">様式番号</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As ServiceKind
            ' Same lookup as the two-argument overload, with the style number passed to
            ' ServiceKindMaster as an added key.
            Return ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm, styleNo)
        End Function

        ''' <summary>
        ''' 利用者の並び順を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserListSorts() As IList

            Return CodeNameMaster.GetInstance.GetUserListSorts

        End Function

        ''' <summary>
        ''' 使える様式を返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAvailableStyleInfo(ByVal yyyymm As String) As IList

            ' Asks the login office which invoice styles it may use in the given month, so the
            ' result depends on which office is logged in.
            Return OfficeLedger.GetInstance.GetLoginOffice.GetAvailableInvoiceStyleInfo(yyyymm)

        End Function

        ''' <summary>
        ''' 取消事由を取得する
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCancelReasonList(ByVal yyyymm As String) As IList
            ' CInt turns the year-month text into an integer, so a six-digit yyyymm compares
            ' numerically with 200604. Months below it get Get1803CancelReasons, and all others,
            ' including 200604 itself, get GetCancelReasons. Non-numeric or empty text raises
            ' InvalidCastException.
            If CInt(yyyymm) < 200604 Then
                Return CodeNameMaster.GetInstance.Get1803CancelReasons
            Else
                Return CodeNameMaster.GetInstance.GetCancelReasons
            End If

        End Function

        ''' <summary>
        ''' 作成区分を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCreationTypes() As IList
            Return CodeNameMaster.GetInstance.GetServicePlanCreationTypes
        End Function

        ''' <summary>
        ''' 支援する事業所一覧を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSupportOffices() As IList

            ' Reads the office list from OfficeLedger itself rather than from the login office
            ' used by the office-scoped functions above.
            Return OfficeLedger.GetInstance.GetOffices

        End Function

        ''' <summary>
        ''' 支援する事業所を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSupportOffice(ByVal officeNo As String) As Office

            ' Looks up the office by number directly in OfficeLedger, not through the login
            ' office.
            Return OfficeLedger.GetInstance.GetOffice(officeNo)

        End Function

        ''' <summary>
        ''' 終後情報を取得する
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAfterSituations(ByVal yyyymm As String) As IList
            ' Uses the same 200604 threshold as GetCancelReasonList. Earlier months read
            ' Get1803AfterSituations, and that month and later read GetAfterSituations, so for any
            ' month both lists come from the same side of the threshold.
            If CInt(yyyymm) < 200604 Then
                Return CodeNameMaster.GetInstance.Get1803AfterSituations
            Else
                Return CodeNameMaster.GetInstance.GetAfterSituations
            End If

        End Function

        ''' <summary>
        ''' 前情報を返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetBeforeSituations() As IList

            ' Takes no month, so the same list comes back whatever month the screen shows, unlike
            ' GetAfterSituations.
            Return CodeNameMaster.GetInstance.GetBeforeSituations

        End Function

        ''' <summary>
        ''' 公費情報取得処理
        ''' </summary>
        ''' <param name="lawNo">公費法番号</param>
        ''' <param name="serviceMonth">対象処理年月</param>
        ''' <returns>公費情報</returns>
        ''' <remarks></remarks>
        Public Function GetPublicExpense(ByVal lawNo As String, ByVal serviceMonth As String) As PublicExpense

            Dim ledger As PublicExpenseMaster = PublicExpenseMaster.GetInstance
            ' Assigning to the function name sets the return value; execution then reaches End
            ' Function and returns it.
            GetPublicExpense = ledger.GetPublicExpense(lawNo, serviceMonth)

        End Function

        ''' <summary>
        ''' 時間帯一覧を返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetRequiredTimes() As IList

            Return CodeNameMaster.GetInstance.GetRequiredTimes

        End Function

        ''' <summary>
        ''' 医療マスタを１件取得する
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetMedicalCare(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As MedicalCare
            ' One medical entry by kind, item and year-month through MedicalCareMaster's invoice
            ' lookup; GetMedicalServiceMaster gives the list form keyed only by kind and month.
            Return MedicalCareMaster.GetInstance.GetInvoiceMedicalCare(serviceKindCode, serviceItemCode, yyyymm)
        End Function

        ''' <summary>
        ''' サービスマスターがあるかを取得する
        ''' </summary>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="yyyymm">対象処理年月</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsExistServiceMaster(ByVal styleNo As String, ByVal yyyymm As String) As Boolean
            ' Gets the login office's services for the month and style; the argument order, month
            ' then style, matches GetOfficeServices.
            Dim serviceList As IList = OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices(yyyymm, styleNo)
            For Each service As OfficeService In serviceList
                ' Stops at the first service kind whose ServiceMaster count for the month is above
                ' zero, so later kinds are not queried. If the office has no services for the
                ' style, the loop never runs and False is returned.
                If ServiceMaster.GetInstance.GetCountOfService(yyyymm, service.GetServiceKindCode()) > 0 Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' 請求情報：計算期間を取得する
        ''' </summary>
        ''' <param name="code"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCalcPriods(ByVal code As String) As CodeName
            ' Linear search over the calculation-period code list. If codes repeat, the first
            ' entry whose code equals the argument exactly (case-sensitive) wins. Nothing is
            ' returned when none match, including when the argument itself is Nothing.
            Dim infoList As IList = CodeNameMaster.GetInstance.GetCalcPriods()
            For Each code_o As CodeName In infoList
                If code_o.GetCode.Equals(code) Then
                    Return code_o
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' 指定された様式番号、年月の整理番号を取得する
        ''' </summary>
        ''' <param name="styleNo"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As IdentificationNo
            ' Resolves the identification number for a style and month through
            ' IdentificationNoMaster's style-number lookup.
            Return IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(styleNo, yyyymm)
        End Function

        ''' <summary>
        ''' ログイン事業所を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetLoginOffice() As Office
            ' Returns the login office that the office-scoped functions in this class query.
            Return OfficeLedger.GetInstance.GetLoginOffice()
        End Function

        ''' <summary>
        ''' 事業所区分一覧を取得する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="yyyymmdd">対象処理年月日</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetOfficeTypes(ByVal serviceKindCode As String, ByVal yyyymmdd As String) As IList
            ' The ServiceCodeSearchTypeMaster lookups take a full yyyymmdd date, not the yyyymm
            ' month that most other functions here expect.
            Return ServiceCodeSearchTypeMaster.GetInstance.GetOfficeTypes(serviceKindCode, yyyymmdd)
        End Function

        ''' <summary>
        ''' 事業所区分一覧を取得する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="officeTypeCode">事業所区分コード</param>
        ''' <param name="yyyymmdd">対象処理年月日</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAllocationTypes(ByVal serviceKindCode As String, _
            ByVal officeTypeCode As String, ByVal yyyymmdd As String) As IList
            ' Adds the office type code as a key alongside the kind code and date.
            Return ServiceCodeSearchTypeMaster.GetInstance _
            .GetAllocationTypes(serviceKindCode, officeTypeCode, yyyymmdd)
        End Function

        ''' <summary>
        ''' 夜勤職員配置加算根拠一覧を取得する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="officeTypeCode">事業所区分コード</param>
        ''' <param name="yyyymmdd">対象処理年月日</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetNightWorkBases(ByVal serviceKindCode As String, _
            ByVal officeTypeCode As String, ByVal yyyymmdd As String) As IList
            ' Uses the same three keys as GetAllocationTypes, reading the night-work bases list
            ' from the same master.
            Return ServiceCodeSearchTypeMaster.GetInstance _
            .GetNightWorkBases(serviceKindCode, officeTypeCode, yyyymmdd)
        End Function

        ''' <summary>
        ''' 最近使った保険者を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetRecentInsurances() As IList

            Dim ledger As InsuranceLedger = InsuranceLedger.GetInstance
            ' Recent insurers come from InsuranceLedger, the only call in this class that uses
            ' that ledger.
            Return ledger.GetRecentInsurances()

        End Function

        ''' <summary>
        ''' サービスマスターの読込が済んでいるかを返す
        ''' </summary>
        ''' <returns>true - 読込済み</returns>
        ''' <remarks></remarks>
        Public Function IsLoadedServiceMaster() As Boolean
            ' Returns the same result as ServiceMasterIsLoaded, since both read ServiceMaster's
            ' loaded flag directly.
            Return ServiceMaster.GetInstance.IsLoaded()
        End Function

        ''' <summary>
        ''' 関連サービス種類を取得する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類</param>
        ''' <returns>関連項目のコレクション</returns>
        ''' <remarks></remarks>
        Public Function GetExternalServiceKinds(ByVal serviceKindCode As String) As IList

            ' Related service kinds are looked up by kind code alone, with no month argument.
            Return ServiceKindMaster.GetInstance.GetExternalServiceKinds(serviceKindCode)

        End Function

        ''' <summary>
        ''' サービスマスター情報を取得する(市町村連動項目あり)
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="serviceYmm">対象処理年月</param>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <returns>サービスマスター情報</returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseService(ByVal serviceKindCode As String, _
                                                         ByVal serviceItemCode As String, _
                                                         ByVal serviceYmm As String, _
                                                         ByVal insuranceNo As String) As EnterpriseService

            ' Returns one service with the insurer number as a fourth key, which is what separates
            ' it from GetCareService.
            Return ServiceMaster.GetInstance.GetEnterpriseService(serviceKindCode, serviceItemCode, serviceYmm, insuranceNo)

        End Function

        ''' <summary>
        ''' サービスマスタの一覧を取得する(市町村連動項目あり)
        ''' </summary>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <param name="officeNo">事業所番号</param>
        ''' <param name="serviceKind">サービス種類コード</param>
        ''' <param name="optionSearchCondition">オプション検索条件</param>
        ''' <returns>サービスマスタのコレクション</returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseServiceList(ByVal insuranceNo As String, _
                                                            ByVal officeNo As String, _
                                                            ByVal serviceKind As String, _
                                                            ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList

            ' The service kind is passed here as a code string, whereas GetCareServices takes a
            ' ServiceKind object.
            Return ServiceMaster.GetInstance.GetEnterpriseServiceList(insuranceNo, officeNo, serviceKind, optionSearchCondition)

        End Function

        ''' <summary>
        ''' 介護サービスマスタの一覧を取得する(市町村連動項目あり)
        ''' </summary>
        ''' <returns>介護サービスマスたの一覧</returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseServices() As IList

            Return ServiceMaster.GetInstance.GetEnterpriseServices()

        End Function

        ''' <summary>
        ''' 事業所が指定様式で使用可能なサービス種類項目を取得する(2，24様式用)
        ''' </summary>
        ''' <param name="styleNo">様式番号</param>
        ''' <returns>事業所サービス種類のコレクション</returns>
        ''' <remarks></remarks>
        Public Function GetOfficeStyleTwoServices(ByVal styleNo As String) As IList
            '事業所を取得する
            Return OfficeLedger.GetInstance.GetLoginOffice.GetOfficeStyleTwoServices(styleNo)
        End Function

        ''' <summary>
        ''' 地域別単価マスタ取得処理(１件)
        ''' </summary>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <param name="sSHokensyaCD">市町村CD</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceDate">処理年月</param>
        ''' <returns>地域別単価マスタ</returns>
        ''' <remarks></remarks>
        Public Function GetAreaPriceMaster(ByVal insuranceNo As String, _
                                            ByVal sSHokensyaCD As String, _
                                            ByVal serviceKindCode As String, _
                                            ByVal serviceDate As String) As AreaPriceMaster
            '地域別単価マスタ取得処理
            Return ServiceMaster.GetInstance.GetAreaPriceMaster(insuranceNo, sSHokensyaCD, serviceKindCode, serviceDate)
        End Function

        ''' <summary>
        ''' 介護サービスマスタの単位数を変更したデータの取得(グループホーム)
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <param name="sSHokensyaCD">保険者CD</param>
        ''' <returns>介護サービスマスター情報</returns>
        ''' <remarks>
        '''   変更履歴        :20130601 市町村連動項目対応
        ''' </remarks>
        Public Function GetEnterpriseServiceUnitage(ByVal serviceKindCode As String, _
                                                ByVal serviceItemCode As String, _
                                                ByVal insuranceNo As String, ByVal sSHokensyaCD As String) As EnterpriseService

            ' Takes no service month, unlike GetEnterpriseService; the kind code, item code,
            ' insurer number and municipal code are the only keys.
            Return ServiceMaster.GetInstance.GetEnterpriseServiceUnitage(serviceKindCode, serviceItemCode, insuranceNo, sSHokensyaCD)

        End Function

        ''' <summary>
        ''' 地域別単価マスタ取得処理(ｺｰﾄﾞ内全件)
        ''' </summary>
        ''' <param name="codeId">コードID</param>
        ''' <param name="serviceDate">処理年月</param>
        ''' <returns>地域別単価マスタ</returns>
        ''' <remarks></remarks>
        Public Function GetAreaPriceMasterList(ByVal codeId As String, ByVal serviceDate As String) As IList
            '地域別単価マスタ取得処理
            Return ServiceMaster.GetInstance.GetAreaPriceMasterList(codeId, serviceDate)
        End Function
    End Class

End Namespace
