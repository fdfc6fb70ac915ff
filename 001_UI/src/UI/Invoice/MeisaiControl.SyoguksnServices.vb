' Adds and removes extra charge rows on the invoice held in styleInvoice, and looks up the
' matching master rows for them. The Add methods first scan the current detail rows to collect
' distinct service kind codes, and sometimes facility types as well. For each one, a Get helper
' compares the office's setting for that kind and service month with the master rows from
' ServiceMaster and returns at most one match. A row built from that match, with a count of 1, is
' then appended through styleInvoice.AddDetailInfo. AddBaseUpksnService reads newSyoguksnList, so
' that list must be filled before it runs. The combo-box handler reloads the shared officeServices
' list, and GetSSHokensyaCD derives the six-character code that is passed into the lookups.
#Region "Imports"
Imports UI.Invoice
Imports Business.Invoice
Imports Business.Ledger.Office
Imports Business.Ledger.User
Imports Business.Ledger.Insurance
Imports Business.Master
Imports Business.Invoice.TO
Imports Business.Ledger.Office.TO
Imports Business.Ledger.User.TO
Imports Business.Ledger.Insurance.TO
Imports Business.Master.TO

#End Region

Namespace UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl

#Region "Local Region"

#End Region

#Region "Private Method"
    ''' <summary>
    ''' ベースアップ等支援加算のサービスを追加する
    ''' </summary>
    Private Sub AddBaseUpksnService()
        ' kindList holds each service kind code once, in the order it first appears;
        ' ArrayList.Contains compares strings by value.
        Dim kindList As New ArrayList
        Dim detailList As IList = styleInvoice.GetDetailInfoList()

        ' Every detail row must carry a CareService, because calling GetServiceKindCode on a
        ' Nothing result throws a NullReferenceException.
        For Each detail As DetailInfo In detailList
            Dim serviceKindCode As String = detail.GetCareService().GetServiceKindCode()
            If Not kindList.Contains(serviceKindCode) Then
                kindList.Add(serviceKindCode)
            End If
        Next

        For Each kindCode As String In kindList
            Dim sHokensyaCD As String = String.Empty
            ' These defaults stay in place when no newSyoguksnList entry has this kind: benefit
            ' rate 0 and the six-zero code.
            Dim benefitRate As Integer = 0
            sHokensyaCD = "000000"
            Dim baseUpList As IList
            Dim newDetail As DetailInfo

            ' The first pass takes the benefit rate from the first entry of this kind, whatever
            ' its address.
            For Each syoguksn As DetailInfo In newSyoguksnList
                If syoguksn.GetServiceKindCode() = kindCode Then
                    benefitRate = syoguksn.GetBenefitRate()
                    Exit For
                End If
            Next

            ' The second pass prefers the first entry of this kind whose address is not the
            ' six-zero literal, and it overrides both the code and the rate. Example: with entries
            ' (kind K, address 000000, rate 90) and then (K, 123456, rate 80), the result is code
            ' 123456 and rate 80. If only the first entry existed, the result would be code 000000
            ' and rate 90.
            For Each syoguksn As DetailInfo In newSyoguksnList
                If syoguksn.GetServiceKindCode() = kindCode AndAlso syoguksn.GetUserAddress() <> "000000" Then
                    sHokensyaCD = syoguksn.GetUserAddress()
                    benefitRate = syoguksn.GetBenefitRate()
                    Exit For
                End If
            Next

            ' The insurance number and the code are used only by the enterprise-master branch of
            ' GetBaseUpksnService.
            baseUpList = GetBaseUpksnService(kindCode, sHokensyaCD, styleInvoice.GetBasicInfo().GetInsuranceNo())
            ' The lookup stops at its first match, so this list holds zero or one item; when it is
            ' empty, no row is added for the kind.
            If baseUpList.Count >= 1 Then
                newDetail = New DetailInfo
                ' SetBaseUpksn builds its own DetailInfo, and that object replaces the one created
                ' on the line above.
                newDetail = SetBaseUpksn(baseUpList, sHokensyaCD, benefitRate)
                styleInvoice.AddDetailInfo(newDetail, True)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds one detail row from the first element of the list. That element must exist, because
    ''' indexing an empty ArrayList throws ArgumentOutOfRangeException. The row copies the kind
    ''' code, item code, name and unitage, and sets the count to 1. Its service unitage therefore
    ''' equals the single-unit unitage: a master unitage of 120 gives a service unitage of 120. The
    ''' given code and benefit rate are stored on the row.
    ''' </summary>
    Private Function SetTokuteiSyoguksn(ByVal syoguksnList As IList, ByVal sSHokensyaCD As String, ByVal benefitRate As Integer) As DetailInfo
        Dim detail As New DetailInfo
        detail.SetCareService(CType(syoguksnList(0), CareService))
        detail.SetServiceKindCode(detail.GetCareService().GetServiceKindCode())
        detail.SetServiceItemCode(detail.GetCareService().GetServiceItemCode())
        detail.SetServiceName(detail.GetCareService().GetServiceName())
        detail.SetUnitage(detail.GetCareService().GetUnitage())
        detail.SetServiceCount(1)
        detail.SetServiceUnitage(detail.GetCareService().GetUnitage())
        detail.SetUserAddress(sSHokensyaCD)
        detail.SetBenefitRate(benefitRate)
        Return detail
    End Function

    ''' <summary>
    ''' Uses the same field mapping as SetTokuteiSyoguksn. The list must be non-empty, and the row
    ''' gets a count of 1, service unitage equal to the unitage, and the given code and benefit
    ''' rate.
    ''' </summary>
    Private Function SetBaseUpksn(ByVal syoguksnList As IList, ByVal sSHokensyaCD As String, ByVal benefitRate As Integer) As DetailInfo
        Dim detail As New DetailInfo
        detail.SetCareService(CType(syoguksnList(0), CareService))
        detail.SetServiceKindCode(detail.GetCareService().GetServiceKindCode())
        detail.SetServiceItemCode(detail.GetCareService().GetServiceItemCode())
        detail.SetServiceName(detail.GetCareService().GetServiceName())
        detail.SetUnitage(detail.GetCareService().GetUnitage())
        detail.SetServiceCount(1)
        detail.SetServiceUnitage(detail.GetCareService().GetUnitage())
        detail.SetUserAddress(sSHokensyaCD)
        detail.SetBenefitRate(benefitRate)
        Return detail
    End Function

    ''' <summary>
    ''' Returns a list of zero or one master row whose Syoguksn search value equals the office's
    ''' Syogukaizen setting for this kind in the invoice's service month. The result is never
    ''' Nothing. With style "27" it searches the enterprise master, filtered by code, insurance
    ''' number and office setting; otherwise it searches the care-service master by month and kind
    ''' only.
    ''' </summary>
    Private Function GetSyoguksnService(ByVal serviceKindCode As String, ByVal sSHokensyaCD As String, ByVal insuranceNo As String) As IList
        Dim master As ServiceMaster = ServiceMaster.GetInstance()
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        Dim serviceYmm As String = basic.GetServiceYmm()
        ' GetOfficeService must return an object for this kind and month; otherwise this chained
        ' call throws.
        Dim syogukaizen As String = basic.GetOffice().GetOfficeService(serviceKindCode, serviceYmm).GetSyogukaizen()
        Dim masterList As IList = Nothing
        Dim careItem As CareService = Nothing
        Dim enterprise As EnterpriseService = Nothing
        Dim resultList As New ArrayList
        Dim officeSyogukaizen As String = styleInvoice.GetBasicInfo().GetOffice().GetOfficeService(serviceKindCode, serviceYmm).GetSyogukaizen()

        If styleInvoice.GetBasicInfo().GetStyleNo() = "27" Then
            masterList = master.GetEnterpriseMasterForSyoguksn(serviceYmm, serviceKindCode, sSHokensyaCD, insuranceNo, officeSyogukaizen)
            For index As Integer = 0 To masterList.Count - 1
                enterprise = CType(masterList(index), EnterpriseService)
                ' "A6" rows must match both the Syoguksn value and the RiyouTeiin type of the
                ' office. Continue For skips the generic check below, so a mismatching "A6" row is
                ' never accepted on its Syoguksn value alone.
                If enterprise.GetServiceKindCode().Equals("A6") Then
                    Dim riyouTeiinKbn As String = basic.GetOffice().GetOfficeService(serviceKindCode, serviceYmm).GetRiyouTeiinKbn()
                    If syogukaizen <> enterprise.GetSearchConfiguration().GetSyoguksn() OrElse Not enterprise.GetSearchConfiguration().GetRiyouTeiinType().Equals(riyouTeiinKbn) Then
                        Continue For
                    End If
                    resultList.Add(enterprise)
                    Exit For
                End If
                ' This path is reached for non-"A6" rows, and the first one whose Syoguksn value
                ' equals the office setting is taken.
                If syogukaizen = enterprise.GetSearchConfiguration().GetSyoguksn() Then
                    resultList.Add(enterprise)
                    Exit For
                End If
            Next
        Else
            ' In this branch sSHokensyaCD and insuranceNo have no effect on the result.
            masterList = master.GetCareServiceMasterForSyoguksn(serviceYmm, serviceKindCode)
            For index As Integer = 0 To masterList.Count - 1
                careItem = CType(masterList(index), CareService)
                If syogukaizen = careItem.GetSearchConfiguration().GetSyoguksn() Then
                    resultList.Add(careItem)
                    Exit For
                End If
            Next
        End If
        Return resultList
    End Function

    ''' <summary>
    ''' Mirrors GetSyoguksnService but compares the TokuteiSyogukaizen setting with each row's
    ''' TokuteiSyoguksn value, and it has no extra "A6" rule. It returns zero or one row, never
    ''' Nothing.
    ''' </summary>
    Private Function GetTokuteiSyoguksnService(ByVal serviceKindCode As String, ByVal sSHokensyaCD As String, ByVal insuranceNo As String) As IList
        Dim master As ServiceMaster = ServiceMaster.GetInstance()
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        Dim serviceYmm As String = basic.GetServiceYmm()
        Dim tokuteiSyogukaizen As String = basic.GetOffice().GetOfficeService(serviceKindCode, serviceYmm).GetTokuteiSyogukaizen()
        Dim masterList As IList = Nothing
        Dim careItem As CareService = Nothing
        Dim enterprise As EnterpriseService = Nothing
        Dim resultList As New ArrayList
        Dim officeTokuteiSyogukaizen As String = styleInvoice.GetBasicInfo().GetOffice().GetOfficeService(serviceKindCode, serviceYmm).GetTokuteiSyogukaizen()

        If styleInvoice.GetBasicInfo().GetStyleNo() = "27" Then
            masterList = master.GetEnterpriseMasterForTokuSyoguksn(serviceYmm, serviceKindCode, sSHokensyaCD, insuranceNo, officeTokuteiSyogukaizen)
            For index As Integer = 0 To masterList.Count - 1
                enterprise = CType(masterList(index), EnterpriseService)
                If tokuteiSyogukaizen = enterprise.GetSearchConfiguration().GetTokuteiSyoguksn() Then
                    resultList.Add(enterprise)
                    Exit For
                End If
            Next
        Else
            masterList = master.GetCareServiceMasterForTokuteiSyoguksn(serviceYmm, serviceKindCode)
            For index As Integer = 0 To masterList.Count - 1
                careItem = CType(masterList(index), CareService)
                If tokuteiSyogukaizen = careItem.GetSearchConfiguration().GetTokuteiSyoguksn() Then
                    resultList.Add(careItem)
                    Exit For
                End If
            Next
        End If
        Return resultList
    End Function

    ''' <summary>
    ''' Mirrors GetSyoguksnService using the office's BaseupSien setting against each row's
    ''' BaseupSienKsn value. It returns zero or one row, never Nothing.
    ''' </summary>
    Private Function GetBaseUpksnService(ByVal serviceKindCode As String, ByVal sSHokensyaCD As String, ByVal insuranceNo As String) As IList
        Dim master As ServiceMaster = ServiceMaster.GetInstance()
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        Dim serviceYmm As String = basic.GetServiceYmm()
        Dim baseupSien As String = basic.GetOffice().GetOfficeService(serviceKindCode, serviceYmm).GetBaseupSien()
        Dim masterList As IList = Nothing
        Dim careItem As CareService = Nothing
        Dim enterprise As EnterpriseService = Nothing
        Dim resultList As New ArrayList
        Dim officeBaseupSien As String = styleInvoice.GetBasicInfo().GetOffice().GetOfficeService(serviceKindCode, serviceYmm).GetBaseupSien()

        If styleInvoice.GetBasicInfo().GetStyleNo() = "27" Then
            masterList = master.GetEnterpriseMasterForBaseupSienksn(serviceYmm, serviceKindCode, sSHokensyaCD, insuranceNo, officeBaseupSien)
            For index As Integer = 0 To masterList.Count - 1
                enterprise = CType(masterList(index), EnterpriseService)
                If baseupSien = enterprise.GetSearchConfiguration().GetBaseupSienKsn() Then
                    resultList.Add(enterprise)
                    Exit For
                End If
            Next
        Else
            masterList = master.GetCareServiceMasterForBaseupSienksn(serviceYmm, serviceKindCode)
            For index As Integer = 0 To masterList.Count - 1
                careItem = CType(masterList(index), CareService)
                If baseupSien = careItem.GetSearchConfiguration().GetBaseupSienKsn() Then
                    resultList.Add(careItem)
                    Exit For
                End If
            Next
        End If
        Return resultList
    End Function

    ''' <summary>
    ''' Groups the existing rows by kind into sorted, distinct facility types. For each kind and
    ''' facility pair it adds one Tokutei row with the six-zero address; unlike SetTokuteiSyoguksn,
    ''' it sets no benefit rate.
    ''' </summary>
    Private Sub AddTktSyoguksnServiceForFacilityType()
        Dim kindHash As New Hashtable
        Dim detailList As IList = styleInvoice.GetDetailInfoList()
        Dim serviceKindCode As String
        Dim facilityType As String
        Dim facilityList As ArrayList

        ' Example: rows (X, 2), (X, 1), (Y, 1), (X, 2) give X → [1, 2] and Y → [1]. The grouping
        ' finishes before any AddDetailInfo call, so rows added below are not seen by this scan.
        For Each detail As DetailInfo In detailList
            serviceKindCode = detail.GetCareService().GetServiceKindCode()
            If Not kindHash.ContainsKey(serviceKindCode) Then
                facilityList = New ArrayList
                kindHash.Add(serviceKindCode, facilityList)
            End If
            facilityType = detail.GetCareService().GetSearchConfiguration().GetFacilityType()
            If Not CType(kindHash(serviceKindCode), ArrayList).Contains(facilityType) Then
                CType(kindHash(serviceKindCode), ArrayList).Add(facilityType)
                ' Sorting after each insert keeps every facility list ascending under the default
                ' comparer, which for strings compares by culture.
                CType(kindHash(serviceKindCode), ArrayList).Sort()
            End If
        Next

        Dim kindCode As String
        ' Hashtable keys come out in no defined order, so the order of kinds among the added rows
        ' is unspecified; within a kind, facilities run in ascending order.
        For Each kindCode In kindHash.Keys
            For Each facility As String In CType(kindHash(kindCode), ArrayList)
                Dim serviceList As IList = GetTktSyoguksnServiceForFacilityType(kindCode, facility)
                If serviceList.Count >= 1 Then
                    Dim newDetail As New DetailInfo
                    newDetail.SetCareService(CType(serviceList(0), CareService))
                    newDetail.SetServiceKindCode(newDetail.GetCareService().GetServiceKindCode())
                    newDetail.SetServiceItemCode(newDetail.GetCareService().GetServiceItemCode())
                    newDetail.SetServiceName(newDetail.GetCareService().GetServiceName())
                    newDetail.SetUnitage(newDetail.GetCareService().GetUnitage())
                    newDetail.SetServiceCount(1)
                    newDetail.SetServiceUnitage(newDetail.GetCareService().GetUnitage())
                    ' Rows from the facility-type lookups use the six-zero literal as their
                    ' address instead of a derived code.
                    newDetail.SetUserAddress("000000")
                    styleInvoice.AddDetailInfo(newDetail, True)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Uses the same group-then-add pattern as AddTktSyoguksnServiceForFacilityType, with the
    ''' BaseupSien lookup per kind and facility pair.
    ''' </summary>
    Private Sub AddBaseUpksnServiceForFacilityType()
        Dim kindHash As New Hashtable
        Dim detailList As IList = styleInvoice.GetDetailInfoList()
        Dim serviceKindCode As String
        Dim facilityType As String
        Dim facilityList As ArrayList

        For Each detail As DetailInfo In detailList
            serviceKindCode = detail.GetCareService().GetServiceKindCode()
            If Not kindHash.ContainsKey(serviceKindCode) Then
                facilityList = New ArrayList
                kindHash.Add(serviceKindCode, facilityList)
            End If
            facilityType = detail.GetCareService().GetSearchConfiguration().GetFacilityType()
            If Not CType(kindHash(serviceKindCode), ArrayList).Contains(facilityType) Then
                CType(kindHash(serviceKindCode), ArrayList).Add(facilityType)
                CType(kindHash(serviceKindCode), ArrayList).Sort()
            End If
        Next

        Dim kindCode As String
        For Each kindCode In kindHash.Keys
            For Each facility As String In CType(kindHash(kindCode), ArrayList)
                Dim serviceList As IList = GetBaseupksnServiceForFacilityType(kindCode, facility)
                If serviceList.Count >= 1 Then
                    Dim newDetail As New DetailInfo
                    newDetail.SetCareService(CType(serviceList(0), CareService))
                    newDetail.SetServiceKindCode(newDetail.GetCareService().GetServiceKindCode())
                    newDetail.SetServiceItemCode(newDetail.GetCareService().GetServiceItemCode())
                    newDetail.SetServiceName(newDetail.GetCareService().GetServiceName())
                    newDetail.SetUnitage(newDetail.GetCareService().GetUnitage())
                    newDetail.SetServiceCount(1)
                    newDetail.SetServiceUnitage(newDetail.GetCareService().GetUnitage())
                    newDetail.SetUserAddress("000000")
                    styleInvoice.AddDetailInfo(newDetail, True)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Makes two passes over the same kind and facility groups. The first adds the Syoguksn rows,
    ''' and the second adds the Tokutei rows, so all Syoguksn rows come before the Tokutei rows in
    ''' the invoice.
    ''' </summary>
    Private Sub AddSyoguksnServiceForFacilityType()
        Dim kindHash As New Hashtable
        Dim detailList As IList = styleInvoice.GetDetailInfoList()
        Dim serviceKindCode As String
        Dim facilityType As String
        Dim facilityList As ArrayList

        For Each detail As DetailInfo In detailList
            serviceKindCode = detail.GetCareService().GetServiceKindCode()
            If Not kindHash.ContainsKey(serviceKindCode) Then
                facilityList = New ArrayList
                kindHash.Add(serviceKindCode, facilityList)
            End If
            facilityType = detail.GetCareService().GetSearchConfiguration().GetFacilityType()
            If Not CType(kindHash(serviceKindCode), ArrayList).Contains(facilityType) Then
                CType(kindHash(serviceKindCode), ArrayList).Add(facilityType)
                CType(kindHash(serviceKindCode), ArrayList).Sort()
            End If
        Next

        Dim kindCode As String
        Dim facility As String
        Dim serviceList As IList
        Dim newDetail As DetailInfo
        For Each kindCode In kindHash.Keys
            For Each facility In CType(kindHash(kindCode), ArrayList)
                serviceList = GetSyoguksnServiceForFacilityType(kindCode, facility)
                If serviceList.Count >= 1 Then
                    newDetail = New DetailInfo
                    newDetail.SetCareService(CType(serviceList(0), CareService))
                    newDetail.SetServiceKindCode(newDetail.GetCareService().GetServiceKindCode())
                    newDetail.SetServiceItemCode(newDetail.GetCareService().GetServiceItemCode())
                    newDetail.SetServiceName(newDetail.GetCareService().GetServiceName())
                    newDetail.SetUnitage(newDetail.GetCareService().GetUnitage())
                    newDetail.SetServiceCount(1)
                    newDetail.SetServiceUnitage(newDetail.GetCareService().GetUnitage())
                    newDetail.SetUserAddress("000000")
                    styleInvoice.AddDetailInfo(newDetail, True)
                End If
            Next
        Next

        ' This pass repeats the body of AddTktSyoguksnServiceForFacilityType, so calling this
        ' method already appends the Tokutei rows.
        Dim tktKindCode As String
        For Each tktKindCode In kindHash.Keys
            For Each tktFacility As String In CType(kindHash(tktKindCode), ArrayList)
                Dim tktServiceList As IList = GetTktSyoguksnServiceForFacilityType(tktKindCode, tktFacility)
                If tktServiceList.Count >= 1 Then
                    Dim tktDetail As New DetailInfo
                    tktDetail.SetCareService(CType(tktServiceList(0), CareService))
                    tktDetail.SetServiceKindCode(tktDetail.GetCareService().GetServiceKindCode())
                    tktDetail.SetServiceItemCode(tktDetail.GetCareService().GetServiceItemCode())
                    tktDetail.SetServiceName(tktDetail.GetCareService().GetServiceName())
                    tktDetail.SetUnitage(tktDetail.GetCareService().GetUnitage())
                    tktDetail.SetServiceCount(1)
                    tktDetail.SetServiceUnitage(tktDetail.GetCareService().GetUnitage())
                    tktDetail.SetUserAddress("000000")
                    styleInvoice.AddDetailInfo(tktDetail, True)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Always searches the care-service master, filtered by facility type as well; there is no
    ''' style "27" branch. It returns zero or one row whose Syoguksn value equals the office
    ''' setting.
    ''' </summary>
    Private Function GetSyoguksnServiceForFacilityType(ByVal serviceKindCode As String, ByVal facilityType As String) As IList
        Dim master As ServiceMaster = ServiceMaster.GetInstance()
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        Dim serviceYmm As String = basic.GetServiceYmm()
        Dim syogukaizen As String = basic.GetOffice().GetOfficeService(serviceKindCode, serviceYmm).GetSyogukaizen()
        Dim masterList As IList = Nothing
        Dim careItem As CareService = Nothing
        Dim resultList As New ArrayList

        masterList = master.GetCareServiceMasterForSyoguksn(serviceYmm, serviceKindCode, facilityType)
        For index As Integer = 0 To masterList.Count - 1
            careItem = CType(masterList(index), CareService)
            If syogukaizen = careItem.GetSearchConfiguration().GetSyoguksn() Then
                resultList.Add(careItem)
                Exit For
            End If
        Next
        Return resultList
    End Function

    ''' <summary>
    ''' Uses the facility-type filtered lookup on the TokuteiSyogukaizen setting, and it returns
    ''' zero or one care-service row.
    ''' </summary>
    Private Function GetTktSyoguksnServiceForFacilityType(ByVal serviceKindCode As String, ByVal facilityType As String) As IList
        Dim master As ServiceMaster = ServiceMaster.GetInstance()
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        Dim serviceYmm As String = basic.GetServiceYmm()
        Dim tokuteiSyogukaizen As String = basic.GetOffice().GetOfficeService(serviceKindCode, serviceYmm).GetTokuteiSyogukaizen()
        Dim masterList As IList = Nothing
        Dim careItem As CareService = Nothing
        Dim resultList As New ArrayList

        masterList = master.GetCareServiceMasterForTokuteiSyoguksn(serviceYmm, serviceKindCode, facilityType)
        For index As Integer = 0 To masterList.Count - 1
            careItem = CType(masterList(index), CareService)
            If tokuteiSyogukaizen = careItem.GetSearchConfiguration().GetTokuteiSyoguksn() Then
                resultList.Add(careItem)
                Exit For
            End If
        Next
        Return resultList
    End Function

    ''' <summary>
    ''' Which rows count as Tokutei rows is decided inside styleInvoice.
    ''' </summary>
    Private Sub RemoveTktSyoguksnService()
        styleInvoice.RemoveAllDetailInfoForTktSyoguksn()
    End Sub

    ''' <summary>
    ''' Uses the facility-type filtered lookup on the BaseupSien setting, and it returns zero or one
    ''' care-service row.
    ''' </summary>
    Private Function GetBaseupksnServiceForFacilityType(ByVal serviceKindCode As String, ByVal facilityType As String) As IList
        Dim master As ServiceMaster = ServiceMaster.GetInstance()
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        Dim serviceYmm As String = basic.GetServiceYmm()
        Dim baseupSien As String = basic.GetOffice().GetOfficeService(serviceKindCode, serviceYmm).GetBaseupSien()
        Dim masterList As IList = Nothing
        Dim careItem As CareService = Nothing
        Dim resultList As New ArrayList

        masterList = master.GetCareServiceMasterForBaseupSienksn(serviceYmm, serviceKindCode, facilityType)
        For index As Integer = 0 To masterList.Count - 1
            careItem = CType(masterList(index), CareService)
            If baseupSien = careItem.GetSearchConfiguration().GetBaseupSienKsn() Then
                resultList.Add(careItem)
                Exit For
            End If
        Next
        Return resultList
    End Function

    ''' <summary>
    ''' Which rows are removed is decided inside styleInvoice.
    ''' </summary>
    Private Sub RemoveBaseupksnService()
        styleInvoice.RemoveAllDetailInfoForBaseUpksn()
    End Sub

    ''' <summary>
    ''' Which rows are removed is decided inside styleInvoice.
    ''' </summary>
    Private Sub RemoveSyoguksnService()
        styleInvoice.RemoveAllDetailInfoForSyoguksn()
    End Sub

    ''' <summary>
    ''' Passes the row's total unitage and its public expense unitages for slots 1 to 3 to the
    ''' invoice-level check. If that check throws, the amount reported as excess is taken away from
    ''' the named slot, and the row is written back.
    ''' </summary>
    Private Sub CheckPublicExpenseCombination(ByVal basic As BasicInfo, ByRef syoguksn As DetailInfo)
        Try
            ' When no row is passed in, there is nothing to check.
            If IsNothing(syoguksn) Then
                Return
            End If
            styleInvoice.CheckPublicExpenseCombination(basic, syoguksn.GetServiceUnitage(), syoguksn.GetPublicExpenseServiceUnitage(1), syoguksn.GetPublicExpenseServiceUnitage(2), syoguksn.GetPublicExpenseServiceUnitage(3), 4)
        Catch ex As Exception
            ' Any exception is read as an excess report: Data under key 1 must hold a list of the
            ' slot number and the excess amount. Without that entry the lookup fails inside this
            ' handler, and that error propagates to the caller.
            Dim kohiNo As Short = CShort(CType(ex.Data(1), IList)(0))
            Dim overUnitage As Long = CLng(CType(ex.Data(1), IList)(1))
            ' Example: slot 2 holds 500 and the excess is 120, so slot 2 becomes 380.
            Dim unitage As Long = syoguksn.GetPublicExpenseServiceUnitage(kohiNo) - overUnitage
            syoguksn.SetPublicExpenseServiceUnitage(CInt(unitage), kohiNo)
            styleInvoice.UpdateDetailInfo(syoguksn)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the shared officeServices list each time the insurer selection changes. Note that
    ''' the two DataController methods take the style number and the month in opposite order.
    ''' </summary>
    Private Sub cmb_ShisetsuInsurance_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_ShisetsuInsurance.SelectedIndexChanged
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        Dim dataCtl As New Controller.Invoice.DataController
        Dim serviceList As IList

        ' The service month is compared as a string with a fixed threshold, which orders correctly
        ' only for digit strings of the same length. An insurer counts as selected only when there
        ' is an item, the text is not empty and the text is not the SELECTDISPLAY placeholder.
        If basic.GetServiceYmm().CompareTo("201504") >= 0 AndAlso cmb_ShisetsuInsurance.SelectedItem IsNot Nothing AndAlso Not String.Empty.Equals(cmb_ShisetsuInsurance.Text) AndAlso Not SELECTDISPLAY.Equals(cmb_ShisetsuInsurance.Text) Then
            ' Only styles "03" and "14" use the StyleTwo list, and only when every condition above
            ' holds; every other case falls back to GetOfficeServices.
            If basic.GetStyleNo() = "03" OrElse basic.GetStyleNo() = "14" Then
                serviceList = dataCtl.GetOfficeStyleTwoServices(basic.GetStyleNo(), basic.GetServiceYmm())
            Else
                serviceList = dataCtl.GetOfficeServices(basic.GetServiceYmm(), basic.GetStyleNo())
            End If
        Else
            serviceList = dataCtl.GetOfficeServices(basic.GetServiceYmm(), basic.GetStyleNo())
        End If
        officeServices = serviceList
    End Sub

    ''' <summary>
    ''' With no insurer chosen, the result is the invoice's insurance number minus its first two
    ''' characters; with an insurer chosen, it is the first six characters of the combo text.
    ''' Example: insurance number "01123456" gives "123456", and text "654321 X" gives "654321".
    ''' Both Substring calls throw if the source is too short.
    ''' </summary>
    Private Function GetSSHokensyaCD() As String
        Dim sSHokensyaCD As String = String.Empty
        If cmb_ShisetsuInsurance.SelectedItem Is Nothing OrElse SELECTDISPLAY.Equals(cmb_ShisetsuInsurance.Text) Then
            sSHokensyaCD = styleInvoice.GetBasicInfo().GetInsuranceNo().Substring(2)
        Else
            sSHokensyaCD = cmb_ShisetsuInsurance.Text.Substring(0, 6)
        End If
        Return sSHokensyaCD
    End Function

    '2012/07/10 追加 START
    ''' <summary>
    ''' 加減算サービスを絞り込む
    ''' </summary>
    Private Function KagensanFilter(ByVal serviceKindList As IList, ByVal newServiceKindList As IList) As Hashtable
        '変数の定義
        Dim enterpriseService As EnterpriseService

        ' The six-zero insurance number and gousei "3" are the literals the IsOnlyKagensan branch
        ' matches against.
        Dim syoguksn As String = "000000"
        Dim gousei As String = "3"

        Dim kagensanHash As New Hashtable

        ' Each element is treated as an EnterpriseService. The key joins the kind code and item
        ' code, so the first row with a given pair is kept and later duplicates are ignored.
        For Each enterpriseService In serviceKindList

            Dim key As String
            key = enterpriseService.GetServiceKindCode & enterpriseService.GetServiceItemCode

            If Not kagensanHash.ContainsKey(key) Then

                ' When IsOnlyKagensan is false, every distinct key is kept. When it is true, a row
                ' whose insurance number is the six-zero literal is kept only if its GouseiKbn is
                ' "3". Any other row is kept only if newServiceKindList has a DetailInfo with the
                ' same kind and item code.
                If Me.optionCondition.IsOnlyKagensan() Then

                    If syoguksn.Equals(enterpriseService.GetInsuranceNo()) Then

                        If gousei.Equals(enterpriseService.GetGouseiKbn()) Then

                            kagensanHash.Add(key, enterpriseService)

                        End If

                    Else

                        Dim serviceKindCode As String = enterpriseService.GetServiceKindCode
                        Dim serviceItemCode As String = enterpriseService.GetServiceItemCode

                        ' Every element of newServiceKindList must be a DetailInfo, or DirectCast
                        ' throws. The whole list is scanned again for each candidate row.
                        Dim list As IList = (From objea As Object In newServiceKindList _
                                             Where DirectCast(objea, DetailInfo).GetServiceKindCode = serviceKindCode And _
                                                      DirectCast(objea, DetailInfo).GetServiceItemCode = serviceItemCode).ToList

                        If list.Count > 0 Then
                            kagensanHash.Add(key, enterpriseService)
                        End If
                    End If
                Else
                    kagensanHash.Add(key, enterpriseService)

                End If

            End If
        Next
        ' The result maps each kept kind-plus-item key to its EnterpriseService, and it is empty
        ' when nothing qualifies.
        Return kagensanHash
    End Function
    '2012/07/10 追加 END
#End Region

End Class
End Namespace
