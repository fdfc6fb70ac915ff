' Gathers master and ledger lookups behind one object that keeps no state. Most methods forward to
' a business singleton and return its result as is. These singletons are the service master,
' medical care master, code name master, service kind master, office ledger, insurance ledger and
' related masters. A few methods add logic of their own: GetUnitPrices filters the unit price
' list, and GetFoodResidentCosts turns a year-month into a first-of-month date.
' IsExistServiceMaster checks the login office's services against the service master, and
' GetCalcPriods picks one entry by code.
Namespace Print
Public Class SpecificDataController

    ''' <summary>
    ''' サービスマスタがロードされているかを返却する
    ''' </summary>
    ''' <returns>サービスマスタがロードされているか</returns>
    ''' <remarks></remarks>
    Public Function ServiceMasterIsLoaded() As Boolean
        ' Returns the same flag as IsLoadedServiceMaster, since both ask the service master
        ' singleton.
        Return Business.Master.ServiceMaster.GetInstance().IsLoaded()
    End Function

    ''' <summary>
    ''' 単位数単価の一覧を返却
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceYmm">サービス年月</param>
    ''' <returns>単位数単価の一覧</returns>
    ''' <remarks></remarks>
    Public Function GetUnitPrices(ByVal serviceKindCode As String, ByVal serviceYmm As String) As System.Collections.IList
        ' The master list itself is not changed; a new list is built from it.
        Dim returnList As IList = Business.ControlMaster.ServiceUnitPriceMaster.GetInstance.GetUnitPrices(serviceKindCode, serviceYmm)
        Dim removeList As IList = New ArrayList
        ' Walks from the last entry to the first, so the result comes back in reverse order. For
        ' master entries A, B, C where B has area type 6, the result is C, A.
        For i As Integer = returnList.Count - 1 To 0 Step -1
            Dim serviceUnitPrice As Business.ControlMaster.TO.ServiceUnitPrice = returnList.Item(i)
            '23　区分S単価１は除外する（'10/08）
            If serviceUnitPrice.GetAreaType.Equals("6") Then
            Else
                removeList.Add(serviceUnitPrice)
            End If
        Next

        Return removeList
    End Function

    ''' <summary>
    ''' 事業所が提供可能なサービスの一覧を返却する
    ''' </summary>
    ''' <param name="serviceYmm">サービス年月</param>
    ''' <param name="style">スタイル</param>
    ''' <returns>事業所が提供可能なサービスの一覧</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeServices(ByVal serviceYmm As String, ByVal style As String) As System.Collections.IList
        ' Uses the office that OfficeLedger reports as logged in, so the result depends on which
        ' office is logged in at the time of the call.
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices(serviceYmm, style)
    End Function

    ''' <summary>
    ''' 事業所が提供可能なサービスを返却する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceYmm">サービス年月</param>
    ''' <returns>事業所が提供可能なサービス</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeService(ByVal serviceKindCode As String, ByVal serviceYmm As String) As Business.Ledger.MOffice.TO.OfficeService
        ' Returns one service instead of the list from GetOfficeServices, and is also resolved
        ' against the login office at call time.
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice().GetOfficeService(serviceKindCode, serviceYmm)
    End Function

    ''' <summary>
    ''' サービスマスタの介護サービスを返却する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="yyyymm"></param>
    ''' <returns>サービスマスタの介護サービス</returns>
    ''' <remarks></remarks>
    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As Business.Master.TO.CareService
        ' Uses GetInvoiceCareService rather than GetCareServiceMaster, so it returns a single
        ' CareService instead of the list that GetCareServices returns.
        Return Business.Master.ServiceMaster.GetInstance().GetInvoiceCareService(serviceKindCode, serviceItemCode, yyyymm)
    End Function

    ''' <summary>
    ''' 施設入所者に関する給付費を返却する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm"></param>
    ''' <returns>施設入所者に関する給付費</returns>
    ''' <remarks></remarks>
    Public Function GetFoodResidentCosts(ByVal serviceKindCode As String, ByVal yyyymm As String) As System.Collections.IList
        ' The master call takes a full date, so the year-month gets day 01 appended: a value of
        ' the form yyyymm becomes yyyymm01, the first day of that month.
        Return Business.Master.ServiceMaster.GetInstance().GetFoodResidentCosts(serviceKindCode, yyyymm & "01")
    End Function

    ''' <summary>
    ''' サービスマスターの一覧を返却する
    ''' </summary>
    ''' <param name="yyyymm"></param>
    ''' <param name="serviceKind"></param>
    ''' <param name="searchCondition"></param>
    ''' <param name="optionSearchCondition"></param>
    ''' <returns>サービスマスターの一覧</returns>
    ''' <remarks></remarks>
    Public Function GetCareServices(ByVal yyyymm As String, ByVal serviceKind As Business.Master.TO.ServiceKind, ByVal searchCondition As Business.Master.TO.ServiceMasterSearchCondition, ByVal optionSearchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition) As System.Collections.IList
        ' The service kind and both search condition objects are passed to the service master
        ' unchanged.
        Return Business.Master.ServiceMaster.GetInstance().GetCareServiceMaster(yyyymm, serviceKind, searchCondition, optionSearchCondition)
    End Function

    ''' <summary>
    ''' 医療系のサービスマスタを返却する
    ''' </summary>
    ''' <returns>医療系のサービスマスタ</returns>
    ''' <remarks></remarks>
    Public Function GetMedicalServiceMaster(ByVal serviceKindCode As String, ByVal yyyymm As String) As System.Collections.IList
        ' Returns the medical care master list for one service kind and year-month, while
        ' GetMedicalCare returns a single entry by item code.
        Return Business.Master.MedicalCareMaster.GetInstance().GetMedicalCareMaster(serviceKindCode, yyyymm)
    End Function

    ''' <summary>
    ''' 不足人員員数基準の一覧を返却する
    ''' </summary>
    ''' <returns>不足人員員数基準の一覧</returns>
    ''' <remarks></remarks>
    Public Function GetLackStandards() As System.Collections.IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance().GetLackStandards()
    End Function

    ''' <summary>
    ''' サービス種類コードとサービス年月より対応するサービス種類を返却する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm">サービス年月</param>
    ''' <returns>対応するサービス種類</returns>
    ''' <remarks></remarks>
    Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As Business.Master.TO.ServiceKind
        ' This is the two-argument overload; the three-argument one below also narrows the lookup
        ' by style number.
        Return Business.Master.ServiceKindMaster.GetInstance().GetServiceKind(serviceKindCode, yyyymm)
    End Function

    ''' <summary>
    ''' サービス種類コード・サービス年月・スタイル番号より対応するサービス種類を返却する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm">サービス年月</param>
    ''' <param name="styleNo">スタイル番号</param>
    ''' <returns>対応するサービス種類</returns>
    ''' <remarks></remarks>
    Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As Business.Master.TO.ServiceKind
        Return Business.Master.ServiceKindMaster.GetInstance().GetServiceKind(serviceKindCode, yyyymm, styleNo)
    End Function

    ''' <summary>
    ''' 利用者一覧表のソート順一覧を返却する
    ''' </summary>
    ''' <returns>利用者一覧表のソート順一覧</returns>
    ''' <remarks></remarks>
    Public Function GetUserListSorts() As System.Collections.IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance().GetUserListSorts()
    End Function

    ''' <summary>
    ''' 利用可能なスタイル情報を返却する
    ''' </summary>
    ''' <param name="yyyymm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAvailableStyleInfo(ByVal yyyymm As String) As System.Collections.IList
        ' Style info comes from the login office for the given year-month, in the same way as
        ' GetOfficeServices.
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice().GetAvailableInvoiceStyleInfo(yyyymm)
    End Function

    ''' <summary>
    ''' サービス取消理由の一覧を返却する
    ''' </summary>
    ''' <param name="yyyymm">サービス取消理由の一覧</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCancelReasonList(ByVal yyyymm As String) As System.Collections.IList
        ' Cancel reasons are looked up per year-month, and the year-month is passed through
        ' unchanged.
        Return Business.ControlMaster.CodeNameMaster.GetInstance().GetCancelReasons(yyyymm)
    End Function

    ''' <summary>
    ''' 事後状況の一覧を返却する
    ''' </summary>
    ''' <param name="yyyymm"></param>
    ''' <returns>事後状況の一覧</returns>
    ''' <remarks></remarks>
    Public Function GetAfterSituations(ByVal yyyymm As String) As System.Collections.IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance().GetAfterSituations(yyyymm)
    End Function

    ''' <summary>
    ''' 公費を取得する
    ''' </summary>
    ''' <param name="lawNo">法別番号</param>
    ''' <param name="serviceMonth">サービス提供年月</param>
    ''' <returns>公費</returns>
    ''' <remarks></remarks>
    Public Function GetPublicExpense(ByVal lawNo As String, ByVal serviceMonth As String) As Business.Master.TO.PublicExpense
        Return Business.Master.PublicExpenseMaster.GetInstance.GetPublicExpense(lawNo, serviceMonth)
    End Function

    ''' <summary>
    ''' 医療費マスタ情報を返却する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="yyyymm"></param>
    ''' <returns>医療費マスタ情報</returns>
    ''' <remarks></remarks>
    Public Function GetMedicalCare(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As Business.Master.TO.MedicalCare
        Return Business.Master.MedicalCareMaster.GetInstance().GetInvoiceMedicalCare(serviceKindCode, serviceItemCode, yyyymm)
    End Function

    ''' <summary>
    ''' 事業所がスタイルを提供可能なサービスのサービスマスタが存在するか
    ''' </summary>
    ''' <param name="styleNo">事業所がスタイル</param>
    ''' <param name="yyyymm">年月</param>
    ''' <returns>事業所がスタイルを提供可能なサービスのサービスマスタが存在するか</returns>
    ''' <remarks></remarks>
    Public Function IsExistServiceMaster(ByVal styleNo As String, ByVal yyyymm As String) As Boolean
        ' Checks each service the login office offers for the given style and month, in ledger
        ' order. It stops at the first service kind whose service master count is positive.
        For Each service As Business.Ledger.MOffice.TO.OfficeService In Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices(yyyymm, styleNo)
            If Business.Master.ServiceMaster.GetInstance().GetCountOfService(yyyymm, service.GetServiceKindCode()) > 0 Then
                Return True
            End If
        Next
        ' Reached when the office offers no services for that style and month, or when none of
        ' their kinds has entries in the service master.
        Return False
    End Function

    ''' <summary>
    ''' 算定期間の一覧を返却する
    ''' </summary>
    ''' <param name="code"></param>
    ''' <returns>算定期間の一覧</returns>
    ''' <remarks></remarks>
    Public Function GetCalcPriods(ByVal code As String) As Business.ControlMaster.TO.CodeName
        ' The full list of calculation periods is fetched on every call and searched from the
        ' start.
        Dim CodeNms As IList = Business.ControlMaster.CodeNameMaster.GetInstance().GetCalcPriods()
        For Each CodeNm As Business.ControlMaster.TO.CodeName In CodeNms
            ' String.Equals compares exactly, including case. The first matching entry wins, so
            ' later entries with the same code are never returned.
            If CodeNm.GetCode.Equals(code) Then
                Return CodeNm
            End If
        Next
        ' When nothing matches, including when code is Nothing, the result is Nothing, and callers
        ' must check for it before use.
        Return Nothing
    End Function

    ''' <summary>
    ''' 証記載保険者番号を返却する
    ''' </summary>
    ''' <param name="styleNo"></param>
    ''' <param name="yyyymm"></param>
    ''' <returns>証記載保険者番号</returns>
    ''' <remarks></remarks>
    Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As Business.ControlMaster.TO.IdentificationNo
        ' Resolves the identification number from the style number and year-month, not from a
        ' service kind.
        Return Business.ControlMaster.IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(styleNo, yyyymm)
    End Function

    ''' <summary>
    ''' ログイン事業所を返却する
    ''' </summary>
    ''' <returns>ログイン事業所</returns>
    ''' <remarks></remarks>
    Public Function GetLoginOffice() As Business.Ledger.MOffice.TO.Office
        ' Returns what OfficeLedger reports as the login office, which is the same source that
        ' GetOfficeServices and GetOfficeService use.
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice
    End Function

    ''' <summary>
    ''' 事業所区分の一覧を返却する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <returns>事業所区分の一覧</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeTypes(ByVal serviceKindCode As String, ByVal yyyymmdd As String) As System.Collections.IList
        ' Office types take a full year-month-day, while most lookups here take only a year-month.
        Return Business.ControlMaster.ServiceCodeSearchTypeMaster.GetInstance().GetOfficeTypes(serviceKindCode, yyyymmdd)
    End Function

    ''' <summary>
    ''' 配置区分の一覧を返却する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="officeTypeCode">事業所区分コード</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <returns>配置区分の一覧</returns>
    ''' <remarks></remarks>
    Public Function GetAllocationTypes(ByVal serviceKindCode As String, ByVal officeTypeCode As String, ByVal yyyymmdd As String) As System.Collections.IList
        ' Needs an office type code as well as the kind code and date, such as a code from the
        ' GetOfficeTypes list.
        Return Business.ControlMaster.ServiceCodeSearchTypeMaster.GetInstance().GetAllocationTypes(serviceKindCode, officeTypeCode, yyyymmdd)
    End Function

    ''' <summary>
    ''' 夜間勤務等看護の一覧を返却する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="officeTypeCode">事業所区分コード</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <returns>夜間勤務等看護の一覧</returns>
    ''' <remarks></remarks>
    Public Function GetNightWorkBases(ByVal serviceKindCode As String, ByVal officeTypeCode As String, ByVal yyyymmdd As String) As System.Collections.IList
        ' Takes the same three keys as GetAllocationTypes.
        Return Business.ControlMaster.ServiceCodeSearchTypeMaster.GetInstance().GetNightWorkBases(serviceKindCode, officeTypeCode, yyyymmdd)
    End Function

    ''' <summary>
    ''' 利用中の保険者を返却する
    ''' </summary>
    ''' <returns>保険者</returns>
    Public Function GetRecentInsurances() As System.Collections.IList
        ' Takes no year-month, so the insurance ledger alone decides which insurers are returned.
        Return Business.Ledger.MInsurance.InsuranceLedger.GetInstance().GetRecentInsurances()
    End Function

    ''' <summary>
    ''' サービスマスタがロードされているかを返却する
    ''' </summary>
    ''' <returns>サービスマスタがロードされているか</returns>
    ''' <remarks></remarks>
    Public Function IsLoadedServiceMaster() As Boolean
        ' Same as ServiceMasterIsLoaded: both return the service master's IsLoaded flag, so either
        ' name can be called.
        Return Business.Master.ServiceMaster.GetInstance().IsLoaded()
    End Function

    ''' <summary>
    ''' 外部サービスごとのサービス種類を返却する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <returns>外部サービスごとのサービス種類</returns>
    ''' <remarks></remarks>
    Public Function GetExternalServiceKinds(ByVal serviceKindCode As String) As System.Collections.IList
        ' Looked up by service kind code alone, with no year-month, unlike GetServiceKind.
        Return Business.Master.ServiceKindMaster.GetInstance().GetExternalServiceKinds(serviceKindCode)
    End Function

End Class
End Namespace
