' Gathers the master and ledger lookups that the printing code needs into one class. Each method
' gets a singleton through GetInstance() and passes its arguments on. Most methods only forward
' the call; GetUnitPrices, IsExistServiceMaster and GetCalcPriods also filter or search the
' returned lists. Every office-specific lookup goes through OfficeLedger's login office, so those
' results depend on which office that ledger currently holds. The class keeps no state of its own,
' so its methods can be called in any order.
Imports System.Collections
Imports Business.Master
Imports Business.Master.TO
Imports Business.ControlMaster
Imports Business.ControlMaster.TO
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MInsurance

Namespace Print
    Public Class DataRecuperation
        ''' <summary>
        ''' Returns the same value as IsLoadedServiceMaster: both ask the ServiceMaster singleton
        ''' whether it is loaded.
        ''' </summary>
        Public Function ServiceMasterIsLoaded() As Boolean
            Return ServiceMaster.GetInstance().IsLoaded()
        End Function

        ''' <summary>
        ''' Returns the unit prices for a service kind and month, leaving out those whose area type
        ''' is "6". The source list is walked from its last index down to 0, so the result is in
        ''' reverse order. For a source of A (area 1), B (area 6) and C (area 2), the result is C,
        ''' A.
        ''' </summary>
        Public Function GetUnitPrices(ByVal serviceKindCode As String, ByVal serviceYmm As String) As IList
            Dim listUnitPrice As IList
            Dim result As New ArrayList
            listUnitPrice = ServiceUnitPriceMaster.GetInstance().GetUnitPrices(serviceKindCode, serviceYmm)

            For i As Integer = listUnitPrice.Count - 1 To 0 Step -1
                Dim unitPrice As ServiceUnitPrice = DirectCast(listUnitPrice.Item(i), ServiceUnitPrice)
                ' Entries whose area type equals "6" fall into the empty branch and are not
                ' copied; every other entry is added to the result.
                If unitPrice.GetAreaType().Equals("6") Then
                Else
                    result.Add(unitPrice)
                End If
            Next

            ' The result is a new ArrayList, so adding items to it or removing items from it
            ' leaves the master's own list as it was.
            Return result

        End Function

        ''' <summary>
        ''' The month comes before the style here, while GetOfficeService takes the service kind
        ''' code first.
        ''' </summary>
        Public Function GetOfficeServices(ByVal serviceYmm As String, ByVal style As String) As IList
            Return OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices(serviceYmm, style)
        End Function

        Public Function GetOfficeService(ByVal serviceKindCode As String, ByVal serviceYmm As String) As OfficeService
            Return OfficeLedger.GetInstance().GetLoginOffice().GetOfficeService(serviceKindCode, serviceYmm)

        End Function

        ''' <summary>
        ''' Forwards to the invoice variant of the care-service lookup, passing the kind code, item
        ''' code and month unchanged.
        ''' </summary>
        Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As Business.Master.TO.CareService
            Return ServiceMaster.GetInstance().GetInvoiceCareService(serviceKindCode, serviceItemCode, yyyymm)
        End Function

        Public Function GetFoodResidentCosts(ByVal serviceKindCode As String, ByVal yyyymm As String) As IList
            ' "01" is appended to the year-month before the call, so a yyyymm value becomes the
            ' first day of that month in yyyymmdd form.
            Return ServiceMaster.GetInstance().GetFoodResidentCosts(serviceKindCode, yyyymm & "01")
        End Function

        Public Function GetCareServices(ByVal yyyymm As String, ByVal serviceKind As ServiceKind, ByVal searchCondition As ServiceMasterSearchCondition, ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList
            Return ServiceMaster.GetInstance().GetCareServiceMaster(yyyymm, serviceKind, searchCondition, optionSearchCondition)
        End Function

        Public Function GetMedicalServiceMaster(ByVal serviceKindCode As String, ByVal yyyymm As String) As IList
            Return MedicalCareMaster.GetInstance().GetMedicalCareMaster(serviceKindCode, yyyymm)
        End Function

        Public Function GetLackStandards() As IList
            Return CodeNameMaster.GetInstance().GetLackStandards()
        End Function

        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As ServiceKind
            Return ServiceKindMaster.GetInstance().GetServiceKind(serviceKindCode, yyyymm)
        End Function

        ''' <summary>
        ''' Same lookup as the two-argument overload, narrowed by a style number as well.
        ''' </summary>
        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As ServiceKind
            Return ServiceKindMaster.GetInstance().GetServiceKind(serviceKindCode, yyyymm, styleNo)
        End Function

        Public Function GetUserListSorts() As IList
            Return CodeNameMaster.GetInstance().GetUserListSorts()
        End Function

        Public Function GetAvailableStyleInfo(ByVal yyyymm As String) As System.Collections.IList
            Return OfficeLedger.GetInstance().GetLoginOffice().GetAvailableInvoiceStyleInfo(yyyymm)
        End Function

        Public Function GetCancelReasonList(ByVal yyyymm As String) As IList
            Return CodeNameMaster.GetInstance().GetCancelReasons(yyyymm)
        End Function

        Public Function GetAfterSituations(ByVal yyyymm As String) As IList
            Return CodeNameMaster.GetInstance().GetAfterSituations(yyyymm)
        End Function

        Public Function GetPublicExpense(ByVal lawNo As String, ByVal serviceMonth As String) As PublicExpense
            Return PublicExpenseMaster.GetInstance().GetPublicExpense(lawNo, serviceMonth)
        End Function

        Public Function GetMedicalCare(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As MedicalCare
            Return MedicalCareMaster.GetInstance().GetInvoiceMedicalCare(serviceKindCode, serviceItemCode, yyyymm)
        End Function

        ''' <summary>
        ''' Returns True as soon as one of the login office's services for the month and style has
        ''' at least one service-master entry. Returns False when none has one, which includes the
        ''' case where the office has no services for that month and style.
        ''' </summary>
        Public Function IsExistServiceMaster(ByVal styleNo As String, ByVal yyyymm As String) As Boolean
            '試し印刷は未設定のものは除く
            For Each service As OfficeService In OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices(yyyymm, styleNo)
                If (ServiceMaster.GetInstance().GetCountOfService(yyyymm, service.GetServiceKindCode()) > 0) Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Linear search for the first calculation-period code name whose code equals the argument.
        ''' Returns Nothing when no code matches, so callers must check the result for Nothing.
        ''' </summary>
        Public Function GetCalcPriods(ByVal code As String) As Business.ControlMaster.TO.CodeName
            For Each item As Business.ControlMaster.TO.CodeName In CodeNameMaster.GetInstance().GetCalcPriods()
                If item.GetCode().Equals(code) Then
                    Return item
                End If
            Next
            Return Nothing
        End Function

        Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As IdentificationNo

            Return IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(styleNo, yyyymm)

        End Function

        Public Function GetLoginOffice() As Business.Ledger.MOffice.TO.Office
            Return OfficeLedger.GetInstance().GetLoginOffice()
        End Function

        ''' <summary>
        ''' This lookup and the allocation-type and night-work lookups below take a full yyyymmdd
        ''' date, not a year-month.
        ''' </summary>
        Public Function GetOfficeTypes(ByVal serviceKindCode As String, ByVal yyyymmdd As String) As IList
            Return ServiceCodeSearchTypeMaster.GetInstance().GetOfficeTypes(serviceKindCode, yyyymmdd)
        End Function

        Public Function GetAllocationTypes(ByVal serviceKindCode As String, ByVal officeTypeCode As String, ByVal yyyymmdd As String) As IList
            Return ServiceCodeSearchTypeMaster.GetInstance().GetAllocationTypes(serviceKindCode, officeTypeCode, yyyymmdd)
        End Function

        Public Function GetNightWorkBases(ByVal serviceKindCode As String, ByVal officeTypeCode As String, ByVal yyyymmdd As String) As IList
            Return ServiceCodeSearchTypeMaster.GetInstance().GetNightWorkBases(serviceKindCode, officeTypeCode, yyyymmdd)
        End Function

        Public Function GetRecentInsurances() As IList
            Return InsuranceLedger.GetInstance().GetRecentInsurances()
        End Function

        ''' <summary>
        ''' Same check as ServiceMasterIsLoaded.
        ''' </summary>
        Public Function IsLoadedServiceMaster() As Boolean
            Return ServiceMaster.GetInstance().IsLoaded()
        End Function

        Public Function GetExternalServiceKinds(ByVal serviceKindCode As String) As IList
            Return ServiceKindMaster.GetInstance().GetExternalServiceKinds(serviceKindCode)
        End Function
    End Class
End Namespace
