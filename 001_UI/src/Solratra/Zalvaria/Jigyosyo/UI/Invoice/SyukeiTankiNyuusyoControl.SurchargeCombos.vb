' Builds and reacts to three surcharge combo boxes for the invoice screen entry chosen in
' icmb_Code, each combo tied to one facility type in sorted order. SetSyoguksnCombobox fills each
' combo with category names from GetSyoguksnSubName and then attaches the care services from
' GetSyoguksnService as sub-items of those names. It selects the entry that matches the existing
' detail line, or the office setting when there is none. The three SelectedIndexChanged handlers
' route to SyoguksnChanged, which replaces the slot's detail line in StyleInvoice, recalculates it
' and refreshes the screen. The shared state is totalInfoList, detailInfoList (slot 1–3, then
' screen index), StyleInvoice, currentMode and flgScreenInitialize.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    ' ビジネスロジッククラスへの参照
    ' 合計情報リスト
    ' 加算項目明細情報リスト
    ' 画面モード
    '初期化フラグ
    ''' <summary>
    ''' 処遇改善加算コンボボックスセット
    ''' </summary>
    ''' <param name="i">画面インデックス</param>
    ''' <remarks></remarks>
    Private Sub SetSyoguksnCombobox(ByVal i As Integer)
        ' detailInfoList is indexed first by slot (1 to 3, one per combo) and then by screen index
        ' i; a slot entry is Nothing when that slot has no detail line yet.
        Dim curTotalInfo As TotalInfo = CType(totalInfoList(i), TotalInfo)
        Dim detailInfoSyoku1 As DetailInfo = CType(detailInfoList(1)(i), DetailInfo)
        Dim detailInfoSyoku2 As DetailInfo = CType(detailInfoList(2)(i), DetailInfo)
        Dim detailInfoSyoku3 As DetailInfo = CType(detailInfoList(3)(i), DetailInfo)
        Dim kindCode As String = curTotalInfo.GetServiceKindCode()
        Dim serviceKindDetailCode As String = ""
        ' Combo item position derived from a category code; it is reused for attaching services
        ' and for choosing the selection.
        Dim syoguksnIndex As Int32 = -1
        ' Position in facilityTypeList for the combo being filled. It starts at -1 and is
        ' incremented before each block, so m1, m2 and m3 read positions 0, 1 and 2.
        Dim listCount As Int32 = -1
        Dim j As Int32
        Try
            '加算項目コンボボックスのイベント無効化
            RemoveHandler icmb_Kasan_m1.SelectedIndexChanged, AddressOf Me.icmb_Kasan_m1_SelectedIndexChanged
            RemoveHandler icmb_Kasan_m2.SelectedIndexChanged, AddressOf Me.icmb_Kasan_m2_SelectedIndexChanged
            RemoveHandler icmb_Kasan_m3.SelectedIndexChanged, AddressOf Me.icmb_Kasan_m3_SelectedIndexChanged
            ' When the screen entry has not been initialized, the combos are left exactly as they
            ' are; control passes straight to Finally.
            If Not CBool(flgScreenInitialize(i)) Then
                Exit Try
            End If
            ' Every combo starts disabled and empty; later, only the blocks that find a matching
            ' facility type enable a combo again.
            icmb_Kasan_m1.Enabled = False
            icmb_Kasan_m1.Items.Clear()
            icmb_Kasan_m2.Enabled = False
            icmb_Kasan_m2.Items.Clear()
            icmb_Kasan_m3.Enabled = False
            icmb_Kasan_m3.Items.Clear()

            Dim curBasicInfo As BasicInfo = StyleInvoice.GetBasicInfo()
            Dim officeSvc As OfficeService = curBasicInfo.GetOffice().GetOfficeService(curTotalInfo.GetServiceKindCode(), curBasicInfo.GetServiceYmm())
            ' In editing modes, an office that is not eligible, or a service month below 201204
            ' (compared numerically), gets a single fixed entry taken from the office setting. In
            ' Reference mode, the same fixed entry is used only when no slot has a detail line.
            If Me.currentMode <> PageMode.Reference Then
                '事業所が処遇改善加算の対象外、または２０１２年３月以前の場合
                If Not IsOfficeSyoguksn() _
                    Or CInt(curBasicInfo.GetServiceYmm()) < 201204 Then
                    ' The office setting is shown as the only item and stays disabled, so the user
                    ' cannot pick a surcharge here.
                    icmb_Kasan_m1.Items.Add(officeSvc.GetSyogukaizenType())
                    icmb_Kasan_m1.SelectedIndex = 0
                    icmb_Kasan_m1.Enabled = False
                    Return
                End If
            Else
                ' In Reference mode, existing detail lines still go on to the full build below, so
                ' the saved choice can be shown; the combos stay disabled because of the mode
                ' checks further down.
                If IsNothing(detailInfoSyoku1) _
                And IsNothing(detailInfoSyoku2) _
                And IsNothing(detailInfoSyoku3) Then
                    '事業所の処遇改善加算種別のみを表示する
                    icmb_Kasan_m1.Items.Add(officeSvc.GetSyogukaizenType())
                    icmb_Kasan_m1.SelectedIndex = 0
                    icmb_Kasan_m1.Enabled = False
                    Return
                End If
            End If

            '処遇改善加算項目の設定
            Dim detailInfoList As IList = StyleInvoice.GetDetailInfoList()
            Dim curDetailInfo As DetailInfo = Nothing
            Dim facilityTypeList As New ArrayList
            '施設区分別の処遇改善加算明細がある場合、施設区分を収集する
            If StyleInvoice.ExistsFacilityTypeSyoguksnDetail() Then
                ' Gathers the distinct facility types of detail lines whose service is flagged as
                ' facility-type specific, keeping them sorted. For example, details with types
                ' "2", "1", "2" give ["1", "2"]: m1 is built for "1", m2 for "2", and m3 stays
                ' empty and disabled.
                For j = 0 To detailInfoList.Count - 1
                    curDetailInfo = CType(detailInfoList.Item(j), DetailInfo)
                    If curDetailInfo.GetCareService().IsFacilityTypeSyoguksnByFacilityType Then
                        serviceKindDetailCode = curDetailInfo.GetCareService().GetSearchConfiguration().GetFacilityType
                        If Not facilityTypeList.Contains(serviceKindDetailCode) Then
                            facilityTypeList.Add(serviceKindDetailCode)
                            facilityTypeList.Sort()
                        End If
                    End If
                Next
            Else
                ' Without facility-type details a single empty type is used, so only the first
                ' combo is built and the lookups ignore the facility type.
                facilityTypeList.Add("")
            End If

            '１件目
            listCount += 1
            ' Unlike the second and third combos, the first one is built only when its name list
            ' is non-empty.
            If facilityTypeList.Count >= listCount + 1 AndAlso GetSyoguksnSubName(kindCode, CStr(facilityTypeList(listCount))).Count > 0 Then
                Dim coulist2 As IList = GetSyoguksnSubName(kindCode, CStr(facilityTypeList(listCount)))
                Dim wklist2 As IList = GetSyoguksnService(kindCode, CStr(facilityTypeList(listCount)))
                If Not IsNothing(coulist2) Then
                    For k As Integer = 0 To coulist2.Count - 1
                        icmb_Kasan_m1.Items.Add(CType(coulist2(k), CodeName).GetName())
                    Next
                End If

                If Not IsNothing(wklist2) Then
                    For k As Integer = 0 To wklist2.Count - 1
                        ' The service month string is compared as text against 201504. For that
                        ' month and later, code "5" maps to item 0 and any other code n maps to
                        ' n-1, so "2" goes to 1 and "3" goes to 2. Before that month, n maps to
                        ' n-2, so "2" goes to 0. The name lists from GetSyoguksnSubName must be
                        ' laid out to match this mapping.
                        If StyleInvoice.GetBasicInfo().GetServiceYmm.CompareTo("201504") >= 0 Then
                            If CType(wklist2(k), CareService).GetSearchConfiguration().GetSyoguksn = "5" Then
                                syoguksnIndex = 0
                            Else
                                syoguksnIndex = CInt(CType(wklist2(k), CareService).GetSearchConfiguration().GetSyoguksn()) - 1
                            End If
                        Else
                            syoguksnIndex = CInt(CType(wklist2(k), CareService).GetSearchConfiguration().GetSyoguksn()) - 2
                        End If
                        ' The service is attached as an extra sub-item of the name at that
                        ' position. SyoguksnChanged reads it back from SubItems(1), and an item
                        ' without it is treated as having no service.
                        icmb_Kasan_m1.Items(syoguksnIndex).SubItems.Add(wklist2(k))
                    Next
                End If

                ' An existing slot-1 detail line decides the selection through its own service's
                ' code; otherwise the office setting is mapped with the same rule.
                If Not IsNothing(detailInfoSyoku1) Then
                    If StyleInvoice.GetBasicInfo().GetServiceYmm.CompareTo("201504") >= 0 Then
                        If detailInfoSyoku1.GetCareService().GetSearchConfiguration().GetSyoguksn() = "5" Then
                            syoguksnIndex = 0
                        Else
                            syoguksnIndex = CInt(detailInfoSyoku1.GetCareService().GetSearchConfiguration().GetSyoguksn()) - 1
                        End If
                    Else
                        syoguksnIndex = CInt(detailInfoSyoku1.GetCareService().GetSearchConfiguration().GetSyoguksn()) - 2
                    End If
                    ' Setting SelectedIndex here does not raise SyoguksnChanged, because the
                    ' handlers are still detached.
                    icmb_Kasan_m1.SelectedIndex = syoguksnIndex
                Else
                    If StyleInvoice.GetBasicInfo().GetServiceYmm.CompareTo("201504") >= 0 Then
                        If officeSvc.GetSyogukaizen() = "5" Then
                            syoguksnIndex = 0
                        Else
                            syoguksnIndex = CInt(officeSvc.GetSyogukaizen()) - 1
                        End If
                    Else
                        syoguksnIndex = CInt(officeSvc.GetSyogukaizen()) - 2
                    End If
                    icmb_Kasan_m1.SelectedIndex = syoguksnIndex
                End If
                ' A combo becomes selectable only when it has items and the screen is not in
                ' Reference mode.
                If icmb_Kasan_m1.Items.Count > 0 And Me.currentMode <> PageMode.Reference Then
                    icmb_Kasan_m1.Enabled = True
                End If
            End If

            '２件目
            listCount += 1
            ' The second combo is built only when a second facility type was collected; the first
            ' empty-type case never reaches here.
            If facilityTypeList.Count >= listCount + 1 Then
                Dim wklist1 As IList = GetSyoguksnService(kindCode, CStr(facilityTypeList(listCount)))
                Dim coulist1 As IList = GetSyoguksnSubName(kindCode, CStr(facilityTypeList(listCount)))
                If Not IsNothing(coulist1) Then
                    For k As Integer = 0 To coulist1.Count - 1
                        icmb_Kasan_m2.Items.Add(CType(coulist1(k), CodeName).GetName())
                    Next
                End If

                If Not IsNothing(wklist1) Then
                    For k As Integer = 0 To wklist1.Count - 1
                        If StyleInvoice.GetBasicInfo().GetServiceYmm.CompareTo("201504") >= 0 Then
                            If CType(wklist1(k), CareService).GetSearchConfiguration().GetSyoguksn = "5" Then
                                syoguksnIndex = 0
                            Else
                                syoguksnIndex = CInt(CType(wklist1(k), CareService).GetSearchConfiguration().GetSyoguksn()) - 1
                            End If
                        Else
                            syoguksnIndex = CInt(CType(wklist1(k), CareService).GetSearchConfiguration().GetSyoguksn()) - 2
                        End If
                        ' Same position rule as for the first combo, applied to the second
                        ' facility type's services.
                        icmb_Kasan_m2.Items(syoguksnIndex).SubItems.Add(wklist1(k))
                    Next
                End If


                ' The selection for slot 2 comes from its detail line when one exists, otherwise
                ' from the office setting, using the same code-to-position rule.
                If Not IsNothing(detailInfoSyoku2) Then
                    If StyleInvoice.GetBasicInfo().GetServiceYmm.CompareTo("201504") >= 0 Then
                        If detailInfoSyoku2.GetCareService().GetSearchConfiguration().GetSyoguksn() = "5" Then
                            syoguksnIndex = 0
                        Else
                            syoguksnIndex = CInt(detailInfoSyoku2.GetCareService().GetSearchConfiguration().GetSyoguksn()) - 1
                        End If
                    Else
                        syoguksnIndex = CInt(detailInfoSyoku2.GetCareService().GetSearchConfiguration().GetSyoguksn()) - 2
                    End If
                    icmb_Kasan_m2.SelectedIndex = syoguksnIndex
                Else
                    If StyleInvoice.GetBasicInfo().GetServiceYmm.CompareTo("201504") >= 0 Then
                        If officeSvc.GetSyogukaizen() = "5" Then
                            syoguksnIndex = 0
                        Else
                            syoguksnIndex = CInt(officeSvc.GetSyogukaizen()) - 1
                        End If
                    Else
                        syoguksnIndex = CInt(officeSvc.GetSyogukaizen()) - 2
                    End If
                    icmb_Kasan_m2.SelectedIndex = syoguksnIndex
                End If
                If icmb_Kasan_m2.Items.Count > 0 And Me.currentMode <> PageMode.Reference Then
                    icmb_Kasan_m2.Enabled = True
                End If
            End If

            '３件目
            listCount += 1
            ' The third combo is built only when at least three distinct facility types were
            ' collected.
            If facilityTypeList.Count >= listCount + 1 Then
                Dim wklist As IList = GetSyoguksnService(kindCode, CStr(facilityTypeList(listCount)))
                Dim coulist As IList = GetSyoguksnSubName(kindCode, CStr(facilityTypeList(listCount)))
                If Not IsNothing(coulist) Then
                    For k As Integer = 0 To coulist.Count - 1
                        icmb_Kasan_m3.Items.Add(CType(coulist(k), CodeName).GetName())
                    Next
                End If

                If Not IsNothing(wklist) Then
                    For k As Integer = 0 To wklist.Count - 1
                        If StyleInvoice.GetBasicInfo().GetServiceYmm.CompareTo("201504") >= 0 Then
                            If CType(wklist(k), CareService).GetSearchConfiguration().GetSyoguksn = "5" Then
                                syoguksnIndex = 0
                            Else
                                syoguksnIndex = CInt(CType(wklist(k), CareService).GetSearchConfiguration().GetSyoguksn()) - 1
                            End If
                        Else
                            syoguksnIndex = CInt(CType(wklist(k), CareService).GetSearchConfiguration().GetSyoguksn()) - 2
                        End If
                        icmb_Kasan_m3.Items(syoguksnIndex).SubItems.Add(wklist(k))
                    Next
                End If

                ' The selection for slot 3 follows the same rule as the other two slots.
                If Not IsNothing(detailInfoSyoku3) Then
                    If StyleInvoice.GetBasicInfo().GetServiceYmm.CompareTo("201504") >= 0 Then
                        If detailInfoSyoku3.GetCareService().GetSearchConfiguration().GetSyoguksn() = "5" Then
                            syoguksnIndex = 0
                        Else
                            syoguksnIndex = CInt(detailInfoSyoku3.GetCareService().GetSearchConfiguration().GetSyoguksn()) - 1
                        End If
                    Else
                        syoguksnIndex = CInt(detailInfoSyoku3.GetCareService().GetSearchConfiguration().GetSyoguksn()) - 2
                    End If
                    icmb_Kasan_m3.SelectedIndex = syoguksnIndex
                Else
                    If StyleInvoice.GetBasicInfo().GetServiceYmm.CompareTo("201504") >= 0 Then
                        If officeSvc.GetSyogukaizen() = "5" Then
                            syoguksnIndex = 0
                        Else
                            syoguksnIndex = CInt(officeSvc.GetSyogukaizen()) - 1
                        End If
                    Else
                        syoguksnIndex = CInt(officeSvc.GetSyogukaizen()) - 2
                    End If
                    icmb_Kasan_m3.SelectedIndex = syoguksnIndex
                End If
                If icmb_Kasan_m3.Items.Count > 0 And Me.currentMode <> PageMode.Reference Then
                    icmb_Kasan_m3.Enabled = True
                End If
            End If

        Catch ex As System.Exception
            ' Any failure propagates to the caller after Finally has reattached the handlers.
            Throw ex
        Finally
            '加算項目コンボボックスのイベント有効化
            AddHandler icmb_Kasan_m1.SelectedIndexChanged, AddressOf Me.icmb_Kasan_m1_SelectedIndexChanged
            AddHandler icmb_Kasan_m2.SelectedIndexChanged, AddressOf Me.icmb_Kasan_m2_SelectedIndexChanged
            AddHandler icmb_Kasan_m3.SelectedIndexChanged, AddressOf Me.icmb_Kasan_m3_SelectedIndexChanged
        End Try
    End Sub
    ''' <summary>
    ''' 処遇改善加算種別取得
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="facilityType">施設区分</param>
    ''' <returns>IList 処遇改善加算種別</returns>
    ''' <remarks></remarks>
    Private Function GetSyoguksnSubName(ByVal serviceKindCode As String, ByVal facilityType As String) As IList
        ' Master list as returned by CodeNameMaster; only a copy of it is returned, never the list
        ' itself.
        Dim shinnyuusyogukaizenAll As IList = Nothing
        Dim shinnyuusyogukaizen As ArrayList = Nothing

        ' Lists for service months from 201504 on use the New* variants; earlier months use the
        ' older lists with the same structure.
        If StyleInvoice.GetBasicInfo().GetServiceYmm.CompareTo("201504") >= 0 Then
            ' Service kinds "23", "26" and "53" have one list per facility type "1", "2" or "3".
            ' Any other facility type, including the empty one, leaves the list Nothing, so an
            ' empty list is returned.
            Select Case serviceKindCode
                Case "23"
                    If facilityType = "1" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetNewSyogukaizenType_23_1()
                    End If
                    If facilityType = "2" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetNewSyogukaizenType_23_2()
                    End If
                    If facilityType = "3" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetNewSyogukaizenType_23_3()
                    End If
                    If IsNothing(shinnyuusyogukaizenAll) Then
                        shinnyuusyogukaizen = New ArrayList()
                    Else
                        ' ArrayList.Clone makes a shallow copy, so callers can change the returned
                        ' list without altering the master list.
                        shinnyuusyogukaizen = CType(CType(shinnyuusyogukaizenAll, ArrayList).Clone(), ArrayList)
                    End If
                Case "26"
                    If facilityType = "1" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetNewSyogukaizenType_26_1()
                    End If
                    If facilityType = "2" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetNewSyogukaizenType_26_2()
                    End If
                    If facilityType = "3" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetNewSyogukaizenType_26_3()
                    End If
                    If IsNothing(shinnyuusyogukaizenAll) Then
                        shinnyuusyogukaizen = New ArrayList()
                    Else
                        shinnyuusyogukaizen = CType(CType(shinnyuusyogukaizenAll, ArrayList).Clone(), ArrayList)
                    End If
                Case "53"
                    If facilityType = "1" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetNewSyogukaizenType_53_1()
                    End If
                    If facilityType = "2" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetNewSyogukaizenType_53_2()
                    End If
                    If facilityType = "3" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetNewSyogukaizenType_53_3()
                    End If
                    If IsNothing(shinnyuusyogukaizenAll) Then
                        shinnyuusyogukaizen = New ArrayList()
                    Else
                        shinnyuusyogukaizen = CType(CType(shinnyuusyogukaizenAll, ArrayList).Clone(), ArrayList)
                    End If
                Case Else
                    ' For other service kinds the general list is used regardless of facility
                    ' type, and its first entry is dropped from the copy.
                    shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetNewSyogukaizenType()
                    If IsNothing(shinnyuusyogukaizenAll) Then
                        shinnyuusyogukaizen = New ArrayList()
                    Else
                        shinnyuusyogukaizen = CType(CType(shinnyuusyogukaizenAll, ArrayList).Clone(), ArrayList)
                    End If
                    ' Removing from the clone leaves CodeNameMaster's list intact for the next
                    ' call.
                    shinnyuusyogukaizen.RemoveAt(0)
            End Select
        Else
            ' The same per-kind and per-facility-type selection as above, applied to the lists for
            ' earlier service months.
            Select Case serviceKindCode
                Case "23"
                    If facilityType = "1" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetSyogukaizenType_23_1()
                    End If
                    If facilityType = "2" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetSyogukaizenType_23_2()
                    End If
                    If facilityType = "3" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetSyogukaizenType_23_3()
                    End If
                    If IsNothing(shinnyuusyogukaizenAll) Then
                        shinnyuusyogukaizen = New ArrayList()
                    Else
                        shinnyuusyogukaizen = CType(CType(shinnyuusyogukaizenAll, ArrayList).Clone(), ArrayList)
                    End If
                Case "26"
                    If facilityType = "1" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetSyogukaizenType_26_1()
                    End If
                    If facilityType = "2" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetSyogukaizenType_26_2()
                    End If
                    If facilityType = "3" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetSyogukaizenType_26_3()
                    End If
                    If IsNothing(shinnyuusyogukaizenAll) Then
                        shinnyuusyogukaizen = New ArrayList()
                    Else
                        shinnyuusyogukaizen = CType(CType(shinnyuusyogukaizenAll, ArrayList).Clone(), ArrayList)
                    End If
                Case "53"
                    If facilityType = "1" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetSyogukaizenType_53_1()
                    End If
                    If facilityType = "2" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetSyogukaizenType_53_2()
                    End If
                    If facilityType = "3" Then
                        shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetSyogukaizenType_53_3()
                    End If
                    If IsNothing(shinnyuusyogukaizenAll) Then
                        shinnyuusyogukaizen = New ArrayList()
                    Else
                        shinnyuusyogukaizen = CType(CType(shinnyuusyogukaizenAll, ArrayList).Clone(), ArrayList)
                    End If
                Case Else
                    shinnyuusyogukaizenAll = CodeNameMaster.GetInstance().GetSyogukaizenType()
                    If IsNothing(shinnyuusyogukaizenAll) Then
                        shinnyuusyogukaizen = New ArrayList()
                    Else
                        shinnyuusyogukaizen = CType(CType(shinnyuusyogukaizenAll, ArrayList).Clone(), ArrayList)
                    End If
                    shinnyuusyogukaizen.RemoveAt(0)
            End Select
        End If

        Return shinnyuusyogukaizen
    End Function
    ''' <summary>
    ''' 処遇改善加算サービス取得
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="facilityType">施設区分</param>
    ''' <returns>IList 処遇改善加算サービス</returns>
    ''' <remarks></remarks>
    Private Function GetSyoguksnService(ByVal serviceKindCode As String, ByVal facilityType As String) As IList
        ' Returns the care services that can be picked as this surcharge for the current service
        ' month, as CareService items in a new ArrayList.
        Dim svcMaster As ServiceMaster = ServiceMaster.GetInstance()
        Dim curBasicInfo As BasicInfo = StyleInvoice.GetBasicInfo()
        Dim ymm As String = curBasicInfo.GetServiceYmm()
        Dim wkList As IList = Nothing
        Dim admnfee As CareService = Nothing
        Dim rtrnList As New ArrayList()
        Dim i As Int32

        ' The facility type narrows the master lookup only when the invoice has facility-type
        ' specific surcharge details, which matches how SetSyoguksnCombobox collected its types.
        If StyleInvoice.ExistsFacilityTypeSyoguksnDetail() Then
            wkList = svcMaster.GetCareServiceMasterForSyoguksn(ymm, serviceKindCode, facilityType)
        Else
            wkList = svcMaster.GetCareServiceMasterForSyoguksn(ymm, serviceKindCode)
        End If
        ' Each element is cast to CareService while it is copied, so a non-CareService entry
        ' throws an InvalidCastException here.
        For i = 0 To wkList.Count - 1
            admnfee = CType(wkList(i), CareService)
            rtrnList.Add(admnfee)
        Next

        Return rtrnList
    End Function
    ''' <summary>
    ''' コンボボックスのindexを変えたら、イベント発生
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub icmb_Kasan_m1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles icmb_Kasan_m1.SelectedIndexChanged
        ' 処遇改善加算（１件目）の変更処理
        SyoguksnChanged(1, icmb_Kasan_m1)
    End Sub
    ''' <summary>
    ''' Slot 2 goes through the same shared handler logic as slot 1.
    ''' </summary>
    Private Sub icmb_Kasan_m2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles icmb_Kasan_m2.SelectedIndexChanged
        ' 処遇改善加算（２件目）の変更処理
        SyoguksnChanged(2, icmb_Kasan_m2)
    End Sub
    ''' <summary>
    ''' Slot 3 goes through the same shared handler logic as slot 1.
    ''' </summary>
    Private Sub icmb_Kasan_m3_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles icmb_Kasan_m3.SelectedIndexChanged
        ' 処遇改善加算（３件目）の変更処理
        SyoguksnChanged(3, icmb_Kasan_m3)
    End Sub
    ''' <summary>
    ''' 処遇改善加算項目変更
    ''' </summary>
    ''' <param name="no">項目番号（１～３）</param>
    ''' <param name="comboBox">コンボボックスコントロール</param>
    ''' <remarks></remarks>
    Private Sub SyoguksnChanged(ByVal no As Integer, ByVal comboBox As GrapeCity.Win.Editors.GcComboBox)
        '画面indexを保存
        Dim i As Integer = icmb_Code.SelectedIndex
        ' Service taken from the new selection; it stays Nothing when the chosen item has no
        ' attached service, and that choice decides which message is shown at the end.
        Dim admnfee As CareService = Nothing
        Dim curBasicInfo As BasicInfo = StyleInvoice.GetBasicInfo()
        Dim optStyleInvoice As OptionStyleInvoice = Nothing
        Dim detailInfoSyoku1 As IList = Nothing
        Dim detailInfoSyoku2 As IList = Nothing
        Dim detailInfoSyoku3 As IList = Nothing
        ' The screen index comes from icmb_Code, so the slot and total looked up are those of the
        ' entry currently shown.
        Dim curTotalInfo As TotalInfo = CType(totalInfoList(i), TotalInfo)
        Dim curDetailInfo As DetailInfo = CType(detailInfoList(no)(i), DetailInfo)

        ' Any previous detail line for this slot is removed from the invoice first, so at most one
        ' line per slot is left before the new one is added.
        If Not IsNothing(curDetailInfo) Then
            StyleInvoice.RemoveDetailInfo(curDetailInfo)

            ' After the removal, the per-slot lists are read again and their sequence numbers are
            ' copied onto the cached detail objects. This keeps the cached lines in step with the
            ' renumbered invoice lines.
            detailInfoSyoku1 = StyleInvoice.GetDetailInfoListForSyoguksn(1)
            detailInfoSyoku2 = StyleInvoice.GetDetailInfoListForSyoguksn(2)
            detailInfoSyoku3 = StyleInvoice.GetDetailInfoListForSyoguksn(3)
            If Not IsNothing(detailInfoSyoku1(i)) Then
                CType(detailInfoList(1)(i), DetailInfo).SetDetailSeq(CType(detailInfoSyoku1(i), DetailInfo).GetDetailSeq())
            End If
            If Not IsNothing(detailInfoSyoku2(i)) Then
                CType(detailInfoList(2)(i), DetailInfo).SetDetailSeq(CType(detailInfoSyoku2(i), DetailInfo).GetDetailSeq())
            End If
            If Not IsNothing(detailInfoSyoku3(i)) Then
                CType(detailInfoList(3)(i), DetailInfo).SetDetailSeq(CType(detailInfoSyoku3(i), DetailInfo).GetDetailSeq())
            End If
            ' The slot is cleared; it gets a value again only if a service is selected and its
            ' calculation succeeds.
            detailInfoList(no)(i) = Nothing
        End If

        ' An item that carries a service has more than one sub-item; a name-only item means no
        ' surcharge and leaves the slot empty.
        If comboBox.SelectedItem.SubItems.Count > 1 Then

            ' The same DetailInfo object is reused when one existed, after it was removed above,
            ' so it is re-added with the new service.
            admnfee = CType(comboBox.SelectedItem.SubItems(1).Value, CareService)
            '明細がなければ新規作成
            If IsNothing(curDetailInfo) Then
                ' A fresh detail line is created only when the slot had none.
                curDetailInfo = New DetailInfo()
            End If
            curDetailInfo.SetCareService(admnfee)

            curDetailInfo.SetServiceKindCode(admnfee.GetServiceKindCode())
            curDetailInfo.SetServiceItemCode(admnfee.GetServiceItemCode())
            curDetailInfo.SetUnitage(admnfee.GetUnitage())
            ' Surcharge lines are always recorded with a service count of 1 and the service's unit
            ' value as the service unit.
            curDetailInfo.SetServiceCount(CType(1, Int16))

            curDetailInfo.SetServiceUnitage(admnfee.GetUnitage())

            ' The line has to be on the invoice before CalcSyoguksn runs, and the result of that
            ' calculation is what is stored in the slot.
            StyleInvoice.AddDetailInfo(curDetailInfo)

            ' StyleInvoice is cast to OptionStyleInvoice; if it is another type, the cast fails
            ' and is handled like a calculation error.
            Try
                optStyleInvoice = CType(StyleInvoice, OptionStyleInvoice)
                ' The calculated detail line, not the input object, becomes the cached slot entry.
                detailInfoList(no)(i) = optStyleInvoice.CalcSyoguksn(curTotalInfo, curDetailInfo)
            Catch ex As System.Exception
                ' On failure the just-added line is taken off the invoice again and the original
                ' exception is rethrown unchanged; the slot stays Nothing.
                StyleInvoice.RemoveDetailInfo(curDetailInfo)
                Throw
            End Try
        End If
        '処遇改善加算の組み合わせチェック
        TurningExpenseCombination(CType(detailInfoList(no)(i), DetailInfo))

        ' ＤＢから取り出したデータを各項目に設定する
        SetDataToControl3(i)
        ' The screen is refreshed from the updated invoice data before the message, and
        ' SetDataToControl1 runs after the dialog closes.
        SetSyoguksnMaster(i)
        'メッセージを表示する
        If Not IsNothing(admnfee) Then
            ' Message I017 is shown when a service was chosen; N158 is shown when the selection
            ' cleared the surcharge.
            MessageBoxViewer.ShowDialog("I017")
        Else
            MessageBoxViewer.ShowDialog("N158")
        End If
        ' ＤＢから取り出したデータを各項目に設定する
        SetDataToControl1(i)

    End Sub
End Class
End Namespace
