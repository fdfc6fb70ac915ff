' Gives the print code one place to read master data and login-office data for recuperation
' sheets. Each method fetches the shared instance of a master or ledger through GetInstance and
' queries it, so the class keeps no state of its own and needs no call order. Most methods pass
' their arguments on unchanged. GetUnitPrices filters and reverses a list, GetFoodResidentCosts
' widens the month to a day, GetCancelReasonList and GetAfterSituations pick a code list by month,
' and IsExistServiceMaster and GetCalcPriods scan lists. Office-specific queries always go through
' whichever office the office ledger reports as logged in at the moment of the call.
Namespace Solratra.Zalvaria.Jigyosyo.Print
Public Class DataRecuperationSyotei
    Public Function ServiceMasterIsLoaded() As Boolean
        ' Reports whether the service master has finished loading; IsLoadedServiceMaster returns
        ' the same flag.
        Return Business.Master.ServiceMaster.GetInstance.IsLoaded
    End Function

    ''' <summary>
    ''' サービス単価マスタからデータを取得する。
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceYmm">サービス提供年月</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetUnitPrices(ByVal serviceKindCode As String, ByVal serviceYmm As String) As IList
        ' The master is asked for every unit price of the service kind and month; the filtering
        ' and ordering below happen only on this side.
        Dim unitPrices As IList = Business.ControlMaster.ServiceUnitPriceMaster.GetInstance.GetUnitPrices(serviceKindCode, serviceYmm)
        ' The result is a new ArrayList, so adding to or removing from it leaves the master's list
        ' alone, though its items are the same objects the master returned.
        Dim newUnitPrices As IList = New ArrayList

        ' Walking from the last index down to 0 puts the kept entries in reverse of the master's
        ' order: master order A, B, C with nothing dropped comes back as C, B, A. An empty master
        ' list gives an empty result.
        For i As Integer = unitPrices.Count - 1 To 0 Step -1
            ' DirectCast requires every item to be a ServiceUnitPrice; any other type throws
            ' InvalidCastException and no list is returned.
            Dim unitPrice As Business.ControlMaster.TO.ServiceUnitPrice = DirectCast(unitPrices(i), Business.ControlMaster.TO.ServiceUnitPrice)

            ' Only entries whose area type is exactly "6" are left out; every other area type is
            ' kept.
            If unitPrice.GetAreaType.Equals("6") Then
                Continue For
            End If

            newUnitPrices.Add(unitPrice)

        Next
        Return newUnitPrices
    End Function

    ''' <summary>
    ''' 事業所指定（認可）が受けているサービスを取得する。
    ''' </summary>
    ''' <param name="serviceYmm">サービス提供年月</param>
    ''' <returns>サービス種類（単位数）リスト</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeServices(ByVal serviceYmm As String, ByVal style As String) As IList
        ' The style value is passed through to the login office, so the answer depends on which
        ' office is logged in when this runs.
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices(serviceYmm, style)
    End Function
    ''' <summary>
    ''' 事業所指定（認可）が受けている介護保険サービスを取得する。
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceYmm">サービス提供年月</param>
    ''' <returns>介護保険サービス </returns>
    ''' <remarks></remarks>
    Public Function GetOfficeService(ByVal serviceKindCode As String, ByVal serviceYmm As String) As Business.Ledger.MOffice.TO.OfficeService
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetOfficeService(serviceKindCode, serviceYmm)
    End Function

    ''' <summary>
    ''' サービスマスタから介護サービスを取得します。
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="yyyymm">サービス提供月</param>
    ''' <returns>介護サービス</returns>
    ''' <remarks></remarks>
    Public Function GetCareService( _
        ByVal serviceKindCode As String _
        , ByVal serviceItemCode As String _
        , ByVal yyyymm As String _
    ) As Business.Master.TO.CareService
        Return Business.Master.ServiceMaster.GetInstance.GetInvoiceCareService(serviceKindCode, serviceItemCode, yyyymm)
    End Function


    ''' <summary>
    ''' サービスマスタから食費・部屋代を取得します。
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm">サービス提供年月</param>
    ''' <returns>食費・部屋代リスト</returns>
    ''' <remarks></remarks>
    Public Function GetFoodResidentCosts( _
        ByVal serviceKindCode As String, _
        ByVal yyyymm As String _
    ) As IList
        ' The master takes a day-level value, so the six-digit year-month gets "01" appended and
        ' becomes an eight-digit value for the first day of that month. A caller that already
        ' passes eight digits would end up with ten.
        Return Business.Master.ServiceMaster.GetInstance.GetFoodResidentCosts(serviceKindCode, yyyymm & "01")

    End Function

    ''' <summary>
    ''' サービスマスタから介護サービスマスタを取得します。
    ''' </summary>
    ''' <param name="yyyymm">サービス提供月</param>
    ''' <param name="serviceKind">サービス種類マスタ</param>
    ''' <returns>介護サービス項目マスタリスト</returns>
    ''' <remarks></remarks>
    Public Function GetCareServices( _
        ByVal yyyymm As String _
        , ByVal serviceKind As Business.Master.TO.ServiceKind _
        , ByVal searchCondition As Business.Master.TO.ServiceMasterSearchCondition _
        , ByVal optionSearchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition _
    ) As IList
        Return Business.Master.ServiceMaster.GetInstance.GetCareServiceMaster(yyyymm, serviceKind, searchCondition, optionSearchCondition)
    End Function

    ''' <summary>
    ''' サービスマスタから医療介護項目マスタを取得します。
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm">請求年月</param>
    ''' <returns>医療介護項目マスタリスト</returns>
    ''' <remarks></remarks>
    Public Function GetMedicalServiceMaster(ByVal serviceKindCode As String, ByVal yyyymm As String) As IList
        Return Business.Master.MedicalCareMaster.GetInstance.GetMedicalCareMaster(serviceKindCode, yyyymm)
    End Function

    ''' <summary>
    ''' 要介護状態区分リストを取得します。
    ''' </summary>
    ''' <returns>要介護状態区分リスト</returns>
    ''' <remarks></remarks>
    Public Function GetCareStates(ByVal yyyymm As String) As IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetFrom1804CareStates
    End Function

    ''' <summary>
    ''' 不足分請求状況リストを取得します。
    ''' </summary>
    ''' <returns>不足分請求状況リスト</returns>
    ''' <remarks></remarks>
    Public Function GetLackStandards() As IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetLackStandards
    End Function

    ''' <summary>
    ''' サービス種類マスタからサービス種類を取得します。
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm">サービス提供月</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As Business.Master.TO.ServiceKind
        Return Business.Master.ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm)
    End Function

    ''' <summary>
    ''' サービス種類マスタからサービス種類を取得します。（様式No対応）
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm">サービス提供月</param>
    ''' <param name="styleNo">様式No（帳票識別番号）</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As Business.Master.TO.ServiceKind
        Return Business.Master.ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm, styleNo)
    End Function

    ''' <summary>
    ''' リストソートリストを取得します。
    ''' </summary>
    ''' <returns>リストソートリスト</returns>
    ''' <remarks></remarks>
    Public Function GetUserListSorts() As IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetUserListSorts
    End Function

    Public Function GetAvailableStyleInfo(ByVal yyyymm As String) As IList
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetAvailableInvoiceStyleInfo(yyyymm)

    End Function

    ''' <summary>
    ''' 取消事由リストを取得します。
    ''' </summary>
    ''' <param name="yyyymm">サービス提供月</param>
    ''' <returns>取消事由リスト</returns>
    ''' <remarks></remarks>
    Public Function GetCancelReasonList(ByVal yyyymm As String) As IList
        ' CInt turns the year-month text into a number, so an empty or non-numeric value throws
        ' InvalidCastException. A value that converts to 200603 takes the older list named with
        ' 1803; 200604 itself and every later month take the current list.
        If CInt(yyyymm) < 200604 Then
            Return Business.ControlMaster.CodeNameMaster.GetInstance.Get1803CancelReasons
        Else
            Return Business.ControlMaster.CodeNameMaster.GetInstance.GetCancelReasons
        End If
    End Function

    ''' <summary>
    ''' その後状況ステータスリストを取得します。
    ''' </summary>
    ''' <param name="yyyymm">サービス提供月</param>
    ''' <returns>その後状況ステータスリスト</returns>
    ''' <remarks></remarks>
    Public Function GetAfterSituations(ByVal yyyymm As String) As IList
        ' Uses the same 200604 cut-off and the same CInt conversion as GetCancelReasonList; change
        ' both together so the two lists switch in the same month.
        If CInt(yyyymm) < 200604 Then
            Return Business.ControlMaster.CodeNameMaster.GetInstance.Get1803AfterSituations
        Else
            Return Business.ControlMaster.CodeNameMaster.GetInstance.GetAfterSituations
        End If
    End Function

    ''' <summary>
    ''' 法制度番号に対応する公費を取得する。
    ''' </summary>
    ''' <param name="lawNo"></param>
    ''' <param name="serviceMonth"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPublicExpense(ByVal lawNo As String, ByVal serviceMonth As String) As Business.Master.TO.PublicExpense
        Dim mstPublic As Business.Master.PublicExpenseMaster = Business.Master.PublicExpenseMaster.GetInstance
        Return mstPublic.GetPublicExpense(lawNo, serviceMonth)
    End Function

    Public Function GetRequiredTimes() As IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetRequiredTimes
    End Function

    Public Function GetMedicalCare(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As Business.Master.TO.MedicalCare
        Return Business.Master.MedicalCareMaster.GetInstance.GetInvoiceMedicalCare(serviceKindCode, serviceItemCode, yyyymm)
    End Function

    Public Function IsExistServiceMaster(ByVal styleNo As String, ByVal yyyymm As String) As Boolean

        ' The arguments go in as month first, then style, the same order GetOfficeServices uses
        ' for its serviceYmm and style.
        Dim list As IList = Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices(yyyymm, styleNo)
        ' The typed For Each casts each item to OfficeService, so any other item type throws. An
        ' empty list skips the loop and the method returns False.
        For Each service As Business.Ledger.MOffice.TO.OfficeService In list
            ' Stops at the first service kind with a positive count in the service master for the
            ' month. With counts 0, 3 and 5 it returns True on the second kind and never queries
            ' the third.
            If Business.Master.ServiceMaster.GetInstance.GetCountOfService(yyyymm, service.GetServiceKindCode) > 0 Then
                Return True
            End If
        Next
        Return False

    End Function

    Public Function GetCalcPriods(ByVal code As String) As Business.ControlMaster.TO.CodeName
        ' The whole code list is fetched on every call and searched in order, so repeated lookups
        ' repeat the fetch.
        Dim list As IList = Business.ControlMaster.CodeNameMaster.GetInstance.GetCalcPriods()
        For Each codeName As Business.ControlMaster.TO.CodeName In list
            ' String.Equals compares ordinally, so the code must match exactly, including case.
            ' The first match wins, and Nothing comes back when no code matches.
            If codeName.GetCode.Equals(code) Then
                Return codeName
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 帳票識別番号に対する識別名称を取得する。
    ''' </summary>
    ''' <param name="styleNo">帳票識別番号</param>
    ''' <param name="yyyymm">年月（yyyymm）</param>
    ''' <returns>識別名称</returns>
    ''' <remarks></remarks>
    Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As Business.ControlMaster.TO.IdentificationNo
        Return Business.ControlMaster.IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(styleNo, yyyymm)
    End Function


    Public Function GetLoginOffice() As Business.Ledger.MOffice.TO.Office
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice()
    End Function

    ''' <summary>
    ''' サービスコード入力時に指定する「(事業所等の)種類」の一覧を取得します。
    ''' </summary>
    ''' <param name="serviceKindCode"></param>
    ''' <param name="yyyymmdd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetOfficeTypes(ByVal serviceKindCode As String, ByVal yyyymmdd As String) As IList
        Return Business.ControlMaster.ServiceCodeSearchTypeMaster.GetInstance.GetOfficeTypes(serviceKindCode, yyyymmdd)
    End Function

    ''' <summary>
    ''' サービスコード入力時に指定する「(加算の)種類」の一覧を取得します。
    ''' </summary>
    ''' <param name="serviceKindCode"></param>
    ''' <param name="officeTypeCode"></param>
    ''' <param name="yyyymmdd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAllocationTypes(ByVal serviceKindCode As String, ByVal officeTypeCode As String, ByVal yyyymmdd As String) As IList
        Return Business.ControlMaster.ServiceCodeSearchTypeMaster.GetInstance.GetAllocationTypes(serviceKindCode, officeTypeCode, yyyymmdd)
    End Function

    ''' <summary>
    ''' サービスコード入力時に指定する「夜勤職員基準に係る区分」の一覧を取得します。
    ''' </summary>
    ''' <param name="serviceKindCode"></param>
    ''' <param name="officeTypeCode"></param>
    ''' <param name="yyyymmdd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNightWorkBases(ByVal serviceKindCode As String, ByVal officeTypeCode As String, ByVal yyyymmdd As String) As IList
        Return Business.ControlMaster.ServiceCodeSearchTypeMaster.GetInstance.GetNightWorkBases(serviceKindCode, officeTypeCode, yyyymmdd)
    End Function
    ''' <summary>
    ''' 近い３件の保険者取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRecentInsurances() As IList
        Return Business.Ledger.MInsurance.InsuranceLedger.GetInstance.GetRecentInsurances
    End Function

    Public Function IsLoadedServiceMaster() As Boolean
        ' Returns the same flag as ServiceMasterIsLoaded.
        Return Business.Master.ServiceMaster.GetInstance.IsLoaded
    End Function

    Public Function GetExternalServiceKinds(ByVal serviceKindCode As String) As IList
        Return Business.Master.ServiceKindMaster.GetInstance.GetExternalServiceKinds(serviceKindCode)
    End Function

End Class
End Namespace
