' Gives the print layer one entry point for master and office lookups. Nearly every method passes
' its arguments unchanged to a singleton obtained by GetInstance on a business master or ledger,
' or to the login office returned by the office ledger, and returns that result as is. The class
' holds no fields, so every call reads the current state of those singletons. Only GetUnitPrices,
' IsExistServiceMaster and GetCalcPriods add logic of their own: filtering by area type, testing
' whether any office service has master rows, and picking one code name by its code.
Namespace Print
Public Class DataRecuperationSyotei

#Region " 居宅サービスマスタ "

    ''' <summary>
    ''' 居宅サービスマスタのロード状態を取得する
    ''' </summary>
    ''' <returns>True:ロード済み , False:未ロード</returns>
    Public Function ServiceMasterIsLoaded() As Boolean
        ' Reads the same IsLoaded flag as IsLoadedServiceMaster further down, so the two calls
        ' always agree.
        Return Business.Master.ServiceMaster.GetInstance.IsLoaded
    End Function

    ''' <summary>
    ''' 指定されたサービス種類と年月にから、対応するサービス単位（単価）マスタを探し、
    ''' そのコレクションを返す
    ''' （サービス単位（単価）マスタは、サービス種類コードごとに１つ（ＰＫ））
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceYmm">処理年月(yyyymm)</param>
    ''' <returns>サービス単位（単価）Masterコレクション</returns>
    Public Function GetUnitPrices(ByVal serviceKindCode As String, _
    ByVal serviceYmm As String) As System.Collections.IList

        ' The unit price master returns every row for the kind and year-month; this method only
        ' filters and reorders them.
        Dim list As System.Collections.IList = _
            Business.ControlMaster.ServiceUnitPriceMaster.GetInstance.GetUnitPrices(serviceKindCode, serviceYmm)
        Dim resultList As System.Collections.IList = New System.Collections.ArrayList

        ' The loop runs from the last index to the first, so resultList holds the kept rows in
        ' reverse order of the master list; for rows A (area 1), B (area 6), C (area 2) the result
        ' is C, A.
        For i As Integer = list.Count - 1 To 0 Step -1
            Dim obj As Business.ControlMaster.TO.ServiceUnitPrice

            ' The assignment converts each item to ServiceUnitPrice, so an item of any other type
            ' fails here at run time.
            obj = list(i)

            ' Equals is called on the area type, so GetAreaType must not return Nothing; only the
            ' exact string "6" is dropped, and an empty list comes back when every row has that
            ' area type or the master has none.
            If Not obj.GetAreaType.Equals("6") Then '横浜単価は取得対象外
                resultList.Add(obj)
            End If

        Next

        Return resultList
    End Function

    ''' <summary>
    ''' 実績の存在する年月の導入している居宅サービスを返す
    ''' </summary>
    ''' <param name="serviceYmm">年月</param>
    ''' <returns>居宅サービスリスト</returns>
    Public Function GetOfficeServices(ByVal serviceYmm As String, ByVal style As String) As System.Collections.IList
        ' style is passed through as the second argument, in the same position
        ' IsExistServiceMaster uses for its styleNo.
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices(serviceYmm, style)
    End Function
    ''' <summary>
    ''' 実績の存在する年月の指定のサービス種類の導入している居宅サービスを返す
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceYmm">年月</param>
    ''' <returns>居宅サービスリスト</returns>
    Public Function GetOfficeService(ByVal serviceKindCode As String, ByVal serviceYmm As String) As Business.Ledger.MOffice.TO.OfficeService
        ' Unlike GetOfficeServices, this returns a single OfficeService for one kind code, as
        ' found by the login office.
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetOfficeService(serviceKindCode, serviceYmm)
    End Function

    ''' <summary>
    ''' サービス項目マスタを取得する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="yyyymm">年月</param>
    ''' <returns>サービス項目マスタ</returns>
    Public Function GetCareService(ByVal serviceKindCode As String _
        , ByVal serviceItemCode As String, ByVal yyyymm As String) As Business.Master.TO.CareService
        ' Uses the invoice lookup of the service master, GetInvoiceCareService, with all three
        ' arguments unchanged.
        Return Business.Master.ServiceMaster.GetInstance.GetInvoiceCareService(serviceKindCode, serviceItemCode, yyyymm)
    End Function

    ''' <summary>
    ''' 食費負担限度額マスタ一覧を返す
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm">年月</param>
    Public Function GetFoodResidentCosts(ByVal serviceKindCode As String, ByVal yyyymm As String) As System.Collections.IList
        ' The year-month is widened to the first day of the month before the lookup, so a value
        ' yyyymm becomes yyyymm01; a value that already carries a day would end up two characters
        ' too long.
        Return Business.Master.ServiceMaster.GetInstance.GetFoodResidentCosts(serviceKindCode, yyyymm & "01")
    End Function
    Public Function GetCareServices(ByVal yyyymm As String, ByVal serviceKind As Business.Master.TO.ServiceKind, _
     ByVal searchCondition As Business.Master.TO.ServiceMasterSearchCondition, _
     ByVal optionSearchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition) As System.Collections.IList
        ' Both search condition objects are forwarded unchanged; any filtering they carry is
        ' applied by the service master.
        Return Business.Master.ServiceMaster.GetInstance.GetCareServiceMaster(yyyymm, serviceKind, searchCondition, optionSearchCondition)
    End Function

    Public Function GetMedicalServiceMaster(ByVal serviceKindCode As String, ByVal yyyymm As String) As IList
        Return Business.Master.MedicalCareMaster.GetInstance.GetMedicalCareMaster(serviceKindCode, yyyymm)
    End Function

    Public Function GetLackStandards() As System.Collections.IList
        ' Takes no year-month, so the list comes from the code name master for every period alike.
        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetLackStandards
    End Function

    ''' <summary>
    ''' サービス種類マスタの指定年月の内容を返す.
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm">年月</param>
    ''' <returns>サービス種類マスタ</returns>
    Public Function GetServiceKind(ByVal serviceKindCode As String, _
        ByVal yyyymm As String) As Business.Master.TO.ServiceKind
        ' Two-argument overload; the overload below adds styleNo and hands all three values to the
        ' kind master.
        Return Business.Master.ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm)
    End Function

    Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As Business.Master.TO.ServiceKind
        Return Business.Master.ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm, styleNo)
    End Function

    ''' <summary>
    ''' 利用者リストの並びマスタ一覧を返す
    ''' </summary>
    Public Function GetUserListSorts() As System.Collections.IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetUserListSorts
    End Function

    ''' <summary>
    ''' 指定年月の請求書の様式情報一覧を返す
    ''' </summary>
    ''' <param name="yyyymm">年月</param>
    ''' <returns>請求書の様式情報一覧</returns>
    Public Function GetAvailableStyleInfo(ByVal yyyymm As String) As System.Collections.IList
        ' Style info comes from the login office, so the result depends on which office is logged
        ' in.
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetAvailableInvoiceStyleInfo(yyyymm)
    End Function

    ''' <summary>
    '''  廃止理由コードマスタの一覧を返す
    ''' </summary>
    ''' <param name="yyyymm">年月</param>
    ''' <returns>廃止理由コードマスタ一覧</returns>
    Public Function GetCancelReasonList(ByVal yyyymm As String) As System.Collections.IList
        ' This method and GetAfterSituations both read year-month specific lists from the code
        ' name master.
        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetCancelReasons(yyyymm)
    End Function

    Public Function GetAfterSituations(ByVal yyyymm As String) As System.Collections.IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetAfterSituations(yyyymm)
    End Function

#End Region

#Region " 公費マスタ "

    ''' <summary>
    ''' 公費マスタを返す
    ''' </summary>
    ''' <param name="lawNo">事別番号</param>
    ''' <param name="serviceMonth">処理年月</param>
    ''' <returns>公費マスタ</returns>
    Public Function GetPublicExpense(ByVal lawNo As String, ByVal serviceMonth As String) As Business.Master.TO.PublicExpense
        Return Business.Master.PublicExpenseMaster.GetInstance.GetPublicExpense(lawNo, serviceMonth)
    End Function

#End Region

    ''' <summary>
    ''' 介護予防サービス項目マスタを取得する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="yyyymm">年月</param>
    ''' <returns>介護予防サービス項目マスタ</returns>
    Public Function GetMedicalCare(ByVal serviceKindCode As String _
        , ByVal serviceItemCode As String, ByVal yyyymm As String) As Business.Master.TO.MedicalCare
        ' Uses GetInvoiceMedicalCare, the invoice lookup of the medical care master, in the same
        ' way GetCareService uses the service master.
        Return Business.Master.MedicalCareMaster.GetInstance.GetInvoiceMedicalCare(serviceKindCode, serviceItemCode, yyyymm)
    End Function

    ''' <summary>
    ''' 指定された請求書書式番号、年月の内容を持っているサービスマスタのサービス種類
    ''' が１つ以上存在しているか 
    ''' </summary>
    Public Function IsExistServiceMaster(ByVal styleNo As String, ByVal yyyymm As String) As Boolean

        Dim services As System.Collections.IList

        ' The office services for the year-month and style are fetched first; each one's kind code
        ' is then counted in the service master for the same year-month.
        services = Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices(yyyymm, styleNo)

        For Each os As Business.Ledger.MOffice.TO.OfficeService In services
            ' Returns as soon as one kind has a count above zero; kinds X (0 rows) and Y (3 rows)
            ' give True when Y is reached, while an empty services list or all-zero counts fall
            ' through to False.
            If Business.Master.ServiceMaster.GetInstance.GetCountOfService(yyyymm, os.GetServiceKindCode) > 0 Then
                Return True
            End If
        Next

        Return False

    End Function

    Public Function GetCalcPriods(ByVal code As String) As Business.ControlMaster.TO.CodeName

        ' Linear search over the whole list; the first entry whose code equals code wins, and
        ' Nothing is returned when none matches or the list is empty.
        Dim list As IList = Business.ControlMaster.CodeNameMaster.GetInstance.GetCalcPriods

        For Each codename As Business.ControlMaster.TO.CodeName In list

            If codename.GetCode.Equals(code) Then
                Return codename
            End If

        Next

        Return Nothing

    End Function

    Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As Business.ControlMaster.TO.IdentificationNo
        Dim inNo As Business.ControlMaster.TO.IdentificationNo = Business.ControlMaster.IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(styleNo, yyyymm)
        Return inNo
    End Function

    Public Function GetLoginOffice() As Business.Ledger.MOffice.TO.Office
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice
    End Function

    ''' <summary>
    ''' サービスコード検索種類マスタの事業所種類コード一覧を返す
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymmdd">年月</param>
    ''' <returns>事業所種類コード一覧</returns>
    Public Function GetOfficeTypes(ByVal serviceKindCode As String, ByVal yyyymmdd As String) As System.Collections.IList
        ' yyyymmdd is passed through without the "01" padding GetFoodResidentCosts applies, so
        ' callers must supply it in the form the search type master expects.
        Return Business.ControlMaster.ServiceCodeSearchTypeMaster.GetInstance.GetOfficeTypes(serviceKindCode, yyyymmdd)
    End Function
    ''' <summary>
    ''' サービスコード検索種類マスタの人員欠如減算コード一覧を返す
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="officeTypeCode">事業所種類コード</param>
    ''' <param name="yyyymmdd">年月</param>
    ''' <returns>人員欠如減算コード一覧</returns>
    Public Function GetAllocationTypes(ByVal serviceKindCode As String, ByVal officeTypeCode As String, ByVal yyyymmdd As String) As System.Collections.IList
        ' This method and GetNightWorkBases take the office type code in addition to the kind code
        ' and date, and forward all three.
        Return Business.ControlMaster.ServiceCodeSearchTypeMaster.GetInstance.GetAllocationTypes(serviceKindCode, officeTypeCode, yyyymmdd)
    End Function

    ''' <summary>
    ''' サービスコード検索種類マスタの夜間勤務条件基準コード一覧を返す
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="officeTypeCode">事業所種類コード</param>
    ''' <param name="yyyymmdd">年月</param>
    ''' <returns>夜間勤務条件基準コード一覧</returns>
    Public Function GetNightWorkBases(ByVal serviceKindCode As String, ByVal officeTypeCode As String, ByVal yyyymmdd As String) As System.Collections.IList
        Return Business.ControlMaster.ServiceCodeSearchTypeMaster.GetInstance.GetNightWorkBases(serviceKindCode, officeTypeCode, yyyymmdd)
    End Function
    ''' <summary>
    ''' 最近使用した保険別の一覧を返す
    ''' </summary>
    ''' <returns>最近使用した保険別のコレクション</returns>
    Public Function GetRecentInsurances() As System.Collections.IList
        Return Business.Ledger.MInsurance.InsuranceLedger.GetInstance.GetRecentInsurances()
    End Function

    ''' <summary>
    ''' 居宅サービスマスタのロード状態を取得する
    ''' </summary>
    ''' <returns>True:ロード済み , False:未ロード</returns>
    Public Function IsLoadedServiceMaster() As Boolean
        Return Business.Master.ServiceMaster.GetInstance.IsLoaded
    End Function

    Public Function GetExternalServiceKinds(ByVal serviceKindCode As String) As System.Collections.IList
        ' Only the kind code is passed; no year-month filter is applied at this level.
        Return Business.Master.ServiceKindMaster.GetInstance.GetExternalServiceKinds(serviceKindCode)
    End Function
End Class
End Namespace
