' Controls which extra rows of addition selectors are visible on this invoice-totals user control,
' and fills the three specific-treatment-improvement addition combo boxes for one service month.
' OfficeNoSyoguksnDisplay and OfficeSyoguksnDisplay only toggle visibility: rows 2 and 3 of the
' addition, specific-addition and base-addition groups are hidden, or row 2 is shown and row 3
' follows the facility argument. SetTktSyoguksnCombobox detaches the three SelectedIndexChanged
' handlers and resets the combos. It then checks the service month window and the office flags,
' and either shows a fixed disabled "加算なし" or builds one row per distinct facility type. Each
' built row takes its item names from GetTktSyoguksnSubName and its selection from saved detail
' rows or office settings, and the handlers are reattached at the end. Shared state is the combo
' boxes, their SubItems maps, the tktChangeIdx fields and the per-month flgScreenInitialize flags.
Imports UI.Common.Define
Imports UI.Common.Define.DBAccess
Imports UI.Common.TO
Imports UI.Common.Search
Imports Business.Ledger.MInsuredPerson.TO
Imports Business.ControlMaster.TO
Imports Business.ControlMaster
Imports Business.Master
Imports Business.Common
Imports Business.Common.Const
Imports Business.Invoice.TO
Imports UI.Common
Imports UI.Common.Util.AgeInfo
Imports Business.Invoice
Imports Business.Common.Resource


Namespace UI.Invoice
    Partial Public Class SyukeiTankiNyuusyoControl
        Inherits System.Windows.Forms.UserControl

#Region "ScreenItem_事業所算定加算利用の場合の表示"
        ''' <summary>未使用項目の非表示</summary>
        ''' <remarks>事業所算定加算利用の場合の表示項目を非表示にする</remarks>
        Private Sub OfficeNoSyoguksnDisplay()
            ' Autoscroll is turned off only in this hiding path; OfficeSyoguksnDisplay does not
            ' turn it back on, so anything that needs scrolling must set it again itself.
            Me.Panel1.AutoScroll = False
            ' Row 2 of each group has a label, a combo and four unit fields (insurance plus three
            ' public-expense slots), and all of them are hidden together so no orphan field stays
            ' on screen.
            Me.lbl_KasanFrm_2.Visible = False
            Me.lbl_Kasan_2.Visible = False
            Me.icmb_Kasan_m2.Visible = False
            Me.inm_Hoken_KasanTani_m2.Visible = False
            Me.inm_Kouhi1_KasanTani_m2.Visible = False
            Me.inm_Kouhi2_KasanTani_m2.Visible = False
            Me.inm_Kouhi3_KasanTani_m2.Visible = False
            Me.lbl_TktKasan_2.Visible = False
            Me.icmb_TktKasan_m2.Visible = False
            Me.inm_Hoken_TktKasanTani_m2.Visible = False
            Me.inm_Kouhi1_TktKasanTani_m2.Visible = False
            Me.inm_Kouhi2_TktKasanTani_m2.Visible = False
            Me.inm_Kouhi3_TktKasanTani_m2.Visible = False
            Me.lbl_BaseKasan_2.Visible = False
            Me.icmb_BaseKasan_m2.Visible = False
            Me.inm_Hoken_BaseKasanTani_m2.Visible = False
            Me.inm_Kouhi1_BaseKasanTani_m2.Visible = False
            Me.inm_Kouhi2_BaseKasanTani_m2.Visible = False
            Me.inm_Kouhi3_BaseKasanTani_m2.Visible = False

            ' Row 3 is hidden with the same control set as row 2, so after this call only row 1 of
            ' each group can be visible.
            Me.lbl_KasanFrm_3.Visible = False
            Me.lbl_Kasan_3.Visible = False
            Me.icmb_Kasan_m3.Visible = False
            Me.inm_Hoken_KasanTani_m3.Visible = False
            Me.inm_Kouhi1_KasanTani_m3.Visible = False
            Me.inm_Kouhi2_KasanTani_m3.Visible = False
            Me.inm_Kouhi3_KasanTani_m3.Visible = False
            Me.lbl_TktKasan_3.Visible = False
            Me.icmb_TktKasan_m3.Visible = False
            Me.inm_Hoken_TktKasanTani_m3.Visible = False
            Me.inm_Kouhi1_TktKasanTani_m3.Visible = False
            Me.inm_Kouhi2_TktKasanTani_m3.Visible = False
            Me.inm_Kouhi3_TktKasanTani_m3.Visible = False
            Me.lbl_BaseKasan_3.Visible = False
            Me.icmb_BaseKasan_m3.Visible = False
            Me.inm_Hoken_BaseKasanTani_m3.Visible = False
            Me.inm_Kouhi1_BaseKasanTani_m3.Visible = False
            Me.inm_Kouhi2_BaseKasanTani_m3.Visible = False
            Me.inm_Kouhi3_BaseKasanTani_m3.Visible = False
        End Sub

        ''' <summary>事業所算定加算利用の場合の表示</summary>
        ''' <remarks>事業所算定加算利用の場合の表示項目をを支度する</remarks>
        Private Sub OfficeSyoguksnDisplay(ByVal shisetu As Integer)
            '加算２－４－６
            Me.lbl_KasanFrm_2.Visible = True
            ' Row 2 is always shown when the office-level addition applies, whatever the facility
            ' argument is.
            Me.lbl_Kasan_2.Visible = True
            Me.icmb_Kasan_m2.Visible = True
            Me.inm_Hoken_KasanTani_m2.Visible = True
            Me.inm_Kouhi1_KasanTani_m2.Visible = True
            Me.inm_Kouhi2_KasanTani_m2.Visible = True
            Me.inm_Kouhi3_KasanTani_m2.Visible = True
            Me.lbl_TktKasan_2.Visible = True
            Me.icmb_TktKasan_m2.Visible = True
            Me.inm_Hoken_TktKasanTani_m2.Visible = True
            Me.inm_Kouhi1_TktKasanTani_m2.Visible = True
            Me.inm_Kouhi2_TktKasanTani_m2.Visible = True
            Me.inm_Kouhi3_TktKasanTani_m2.Visible = True
            Me.lbl_BaseKasan_2.Visible = True
            Me.icmb_BaseKasan_m2.Visible = True
            Me.inm_Hoken_BaseKasanTani_m2.Visible = True
            Me.inm_Kouhi1_BaseKasanTani_m2.Visible = True
            Me.inm_Kouhi2_BaseKasanTani_m2.Visible = True
            Me.inm_Kouhi3_BaseKasanTani_m2.Visible = True
            ' Only a value of exactly 3 shows row 3; any other number, including 2 or 0, hides it
            ' again, so calling this twice with different values leaves the screen consistent with
            ' the last call.
            If shisetu = 3 Then
                Me.lbl_KasanFrm_3.Visible = True
                Me.lbl_Kasan_3.Visible = True
                Me.icmb_Kasan_m3.Visible = True
                Me.inm_Hoken_KasanTani_m3.Visible = True
                Me.inm_Kouhi1_KasanTani_m3.Visible = True
                Me.inm_Kouhi2_KasanTani_m3.Visible = True
                Me.inm_Kouhi3_KasanTani_m3.Visible = True
                Me.lbl_TktKasan_3.Visible = True
                Me.icmb_TktKasan_m3.Visible = True
                Me.inm_Hoken_TktKasanTani_m3.Visible = True
                Me.inm_Kouhi1_TktKasanTani_m3.Visible = True
                Me.inm_Kouhi2_TktKasanTani_m3.Visible = True
                Me.inm_Kouhi3_TktKasanTani_m3.Visible = True
                Me.lbl_BaseKasan_3.Visible = True
                Me.icmb_BaseKasan_m3.Visible = True
                Me.inm_Hoken_BaseKasanTani_m3.Visible = True
                Me.inm_Kouhi1_BaseKasanTani_m3.Visible = True
                Me.inm_Kouhi2_BaseKasanTani_m3.Visible = True
                Me.inm_Kouhi3_BaseKasanTani_m3.Visible = True
            Else
                ' Explicitly hiding row 3 here undoes an earlier call made with 3, instead of
                ' relying on the controls' previous state.
                Me.lbl_KasanFrm_3.Visible = False
                Me.lbl_Kasan_3.Visible = False
                Me.icmb_Kasan_m3.Visible = False
                Me.inm_Hoken_KasanTani_m3.Visible = False
                Me.inm_Kouhi1_KasanTani_m3.Visible = False
                Me.inm_Kouhi2_KasanTani_m3.Visible = False
                Me.inm_Kouhi3_KasanTani_m3.Visible = False
                Me.lbl_TktKasan_3.Visible = False
                Me.icmb_TktKasan_m3.Visible = False
                Me.inm_Hoken_TktKasanTani_m3.Visible = False
                Me.inm_Kouhi1_TktKasanTani_m3.Visible = False
                Me.inm_Kouhi2_TktKasanTani_m3.Visible = False
                Me.inm_Kouhi3_TktKasanTani_m3.Visible = False
                Me.lbl_BaseKasan_3.Visible = False
                Me.icmb_BaseKasan_m3.Visible = False
                Me.inm_Hoken_BaseKasanTani_m3.Visible = False
                Me.inm_Kouhi1_BaseKasanTani_m3.Visible = False
                Me.inm_Kouhi2_BaseKasanTani_m3.Visible = False
                Me.inm_Kouhi3_BaseKasanTani_m3.Visible = False
            End If
        End Sub

#End Region

#Region "Control Switching_特定処遇改善加算のコントロール切替日以降対応"
        ''' <summary>特定処遇改善加算のコントロール切替日以降対応</summary>
        ''' <param name="i">サービス提供年月のインデックス</param>
        ''' <remarks>コントロール切替日以降の特定処遇改善加算のドロップダウンリストをセット</remarks>
        Private Sub SetTktSyoguksnCombobox(ByVal i As Integer)
            ' The argument i selects the service-month column; totalInfoList and each of the three
            ' tktDetailInfoList rows (keys 1 to 3) must hold an entry at that index or the casts
            ' here fail.
            Dim totalInfo As TotalInfo = CType(Me.totalInfoList(i), TotalInfo)
            ' A Nothing detail means that row has no saved specific-addition line for this month;
            ' the three values decide both the early exit in reference mode and each row's initial
            ' selection.
            Dim detailInfo1 As [TO].DetailInfo = CType(Me.tktDetailInfoList(1)(i), [TO].DetailInfo)
            Dim detailInfo2 As [TO].DetailInfo = CType(Me.tktDetailInfoList(2)(i), [TO].DetailInfo)
            Dim detailInfo3 As [TO].DetailInfo = CType(Me.tktDetailInfoList(3)(i), [TO].DetailInfo)
            ' The service kind code is read once and reused for the name lookup and the per-row
            ' service lookup below.
            Dim serviceKindCode As String = totalInfo.GetServiceKindCode()
            Dim facilityType As String = ""
            Dim sortNo As String
            ' listIndex is shared by every Select Case below and is only assigned for codes "2"
            ' and "3", so any other code leaves the value from the previous assignment in place.
            Dim listIndex As Integer = -1
            ' cnt is advanced before each of the three row blocks, so it is 0, 1 and 2 when rows
            ' 1, 2 and 3 read facilityTypes(cnt).
            Dim cnt As Integer = -1
            Dim detailList As IList

            Try
                ' Handlers are detached so that the Clear, Items.Add and SelectedIndex assignments
                ' below do not run the user-change logic while the combos are being filled
                ' programmatically.
                RemoveHandler Me.icmb_TktKasan_m1.SelectedIndexChanged, AddressOf Me.icmb_TktKasan_m1_SelectedIndexChanged
                RemoveHandler Me.icmb_TktKasan_m2.SelectedIndexChanged, AddressOf Me.icmb_TktKasan_m2_SelectedIndexChanged
                RemoveHandler Me.icmb_TktKasan_m3.SelectedIndexChanged, AddressOf Me.icmb_TktKasan_m3_SelectedIndexChanged

                ' When the month is not flagged for screen initialization the method leaves at
                ' once, before any reset, so the combos keep their current items and selection;
                ' the Finally block still reattaches the handlers.
                If Not Me.flgScreenInitialize(i) Then
                    Exit Sub
                End If

                ' Every combo starts disabled and empty; a row is enabled again only at the end of
                ' its block, when it has items and the page is not in reference mode.
                Me.icmb_TktKasan_m1.Enabled = False
                Me.icmb_TktKasan_m1.Clear()
                Me.icmb_TktKasan_m2.Enabled = False
                Me.icmb_TktKasan_m2.Clear()
                Me.icmb_TktKasan_m3.Enabled = False
                Me.icmb_TktKasan_m3.Clear()

                ' Labels are blanked and hidden here, so a row that no branch below reaches stays
                ' invisible, for example row 3 when only two facility types exist.
                Me.lbl_TktKasan_1.Text = String.Empty
                Me.lbl_TktKasan_2.Text = String.Empty
                Me.lbl_TktKasan_3.Text = String.Empty

                Me.lbl_TktKasan_1.Visible = False
                Me.lbl_TktKasan_2.Visible = False
                Me.lbl_TktKasan_3.Visible = False

                ' Both bounds of the following window test are six-digit year-month strings, so
                ' plain string comparison gives chronological order: the lower bound is exclusive
                ' and the upper bound inclusive, and outside the window or without the office flag
                ' all three rows stay empty and hidden.
                Dim basicInfo As BasicInfo = StyleInvoice.GetBasicInfo()

                '特定処遇改善加算（事業所）だらば
                If basicInfo.GetServiceYmm() > "201909" AndAlso basicInfo.GetServiceYmm() <= "202405" AndAlso Me.IsOfficeSyoguksn() Then
                    ' The office's service settings for this service kind and month supply the
                    ' fallback selection when a row has no saved detail.
                    Dim officeService As Business.Ledger.MOffice.TO.OfficeService = _
                        basicInfo.GetOffice().GetOfficeService(totalInfo.GetServiceKindCode(), basicInfo.GetServiceYmm())

                    ' Outside reference mode the office's own specific-addition flag decides the
                    ' path; in reference mode only the saved details matter.
                    If Me.currentMode <> PageMode.Reference Then
                        ' An office without the specific addition gets a fixed, disabled "加算なし" on
                        ' each row whose main addition combo has items, and no master lookups are
                        ' made.
                        If Not Me.IsOfficeTktSyoguksn() Then
                            If Me.icmb_Kasan_m1.Items.Count > 0 Then
                                Me.lbl_TktKasan_1.Visible = True
                                Me.lbl_TktKasan_1.Text = "特定処遇改善"
                                Me.icmb_TktKasan_m1.Items.Add("加算なし")
                                Me.icmb_TktKasan_m1.SelectedIndex = 0
                                Me.icmb_TktKasan_m1.Enabled = False
                            End If

                            If Me.icmb_Kasan_m2.Items.Count > 0 Then
                                Me.lbl_TktKasan_2.Visible = True
                                Me.lbl_TktKasan_2.Text = "特定処遇改善"
                                Me.icmb_TktKasan_m2.Items.Add("加算なし")
                                Me.icmb_TktKasan_m2.SelectedIndex = 0
                                Me.icmb_TktKasan_m2.Enabled = False
                            End If

                            If Me.icmb_Kasan_m3.Items.Count > 0 Then
                                Me.lbl_TktKasan_3.Visible = True
                                Me.lbl_TktKasan_3.Text = "特定処遇改善"
                                Me.icmb_TktKasan_m3.Items.Add("加算なし")
                                Me.icmb_TktKasan_m3.SelectedIndex = 0
                                Me.icmb_TktKasan_m3.Enabled = False
                            End If

                            ' This Exit Sub still passes through Finally, so the handlers are
                            ' reattached.
                            Exit Sub
                        End If
                    ElseIf IsNothing(detailInfo1) And IsNothing(detailInfo2) And IsNothing(detailInfo3) Then
                        If Me.icmb_Kasan_m1.Items.Count > 0 Then
                            Me.lbl_TktKasan_1.Visible = True
                            Me.lbl_TktKasan_1.Text = "特定処遇改善"
                            Me.icmb_TktKasan_m1.Items.Add("加算なし")
                            Me.icmb_TktKasan_m1.SelectedIndex = 0
                            Me.icmb_TktKasan_m1.Enabled = False
                        End If

                        If Me.icmb_Kasan_m2.Items.Count > 0 Then
                            Me.lbl_TktKasan_2.Visible = True
                            Me.lbl_TktKasan_2.Text = "特定処遇改善"
                            Me.icmb_TktKasan_m2.Items.Add("加算なし")
                            Me.icmb_TktKasan_m2.SelectedIndex = 0
                            Me.icmb_TktKasan_m2.Enabled = False
                        End If

                        If Me.icmb_Kasan_m3.Items.Count > 0 Then
                            Me.lbl_TktKasan_3.Visible = True
                            Me.lbl_TktKasan_3.Text = "特定処遇改善"
                            Me.icmb_TktKasan_m3.Items.Add("加算なし")
                            Me.icmb_TktKasan_m3.SelectedIndex = 0
                            Me.icmb_TktKasan_m3.Enabled = False
                        End If

                        Exit Sub
                    End If

                    ' The full detail list of the invoice is scanned, not just the three rows for
                    ' month i, to find which facility types carry a facility-type-based specific
                    ' addition.
                    detailList = StyleInvoice.GetDetailInfoList()
                    Dim detailInfo As [TO].DetailInfo = Nothing
                    Dim facilityTypes As New ArrayList()

                    ' Without any facility-type-based detail a single empty facility type is used,
                    ' so exactly one row (row 1) is built.
                    If StyleInvoice.ExistsFacilityTypeTktSyoguksnDetail() Then
                        For idx As Integer = 0 To detailList.Count - 1
                            detailInfo = detailList(idx)

                            ' Only details whose care service is marked facility-type based
                            ' contribute a facility type.
                            If detailInfo.GetCareService().IsFacilityTypeSyoguksnByFacilityType() Then
                                facilityType = detailInfo.GetCareService().GetSearchConfiguration().GetFacilityType()

                                ' Duplicates are skipped and the list is re-sorted after each
                                ' insert, so the rows follow sorted facility-type order; for
                                ' example detail types B, A, B give [A, B], row 1 uses A, row 2
                                ' uses B and row 3 stays hidden.
                                If Not facilityTypes.Contains(facilityType) Then
                                    facilityTypes.Add(facilityType)
                                    facilityTypes.Sort()
                                End If
                            End If
                        Next
                    Else
                        facilityTypes.Add("")
                    End If

                    '1段目
                    cnt += 1

                    ' A row is built only when a facility type exists for its position: row 1
                    ' needs one entry, row 2 two, row 3 three.
                    If facilityTypes.Count >= cnt + 1 Then
                        Me.lbl_TktKasan_1.Visible = True
                        Me.lbl_TktKasan_1.Text = "特定処遇改善"

                        ' Item names come from the code master for the service month; the entry
                        ' with code "1" is skipped, so with codes "1", "2" and "3" the combo gets
                        ' two items, at indexes 0 and 1.
                        Dim subNames As IList = Me.GetTktSyoguksnSubName(serviceKindCode)
                        ' The care services for this service kind and this row's facility type are
                        ' fetched so that each combo index can be linked to a master record.
                        Dim tktSyoguksnList As IList = Me.GetTktSyoguksnService(serviceKindCode, facilityTypes(cnt))

                        If Not IsNothing(subNames) Then
                            For idx As Integer = 0 To subNames.Count - 1
                                If CType(subNames(idx), CodeName).GetCode() <> "1" Then
                                    Me.icmb_TktKasan_m1.Items.Add(CType(subNames(idx), CodeName).GetName())
                                End If
                            Next
                        End If

                        If Not IsNothing(tktSyoguksnList) Then
                            For idx As Integer = 0 To tktSyoguksnList.Count - 1
                                ' Each service's specific-addition code is mapped to the same
                                ' combo index as the names: "2" to 0 and "3" to 1.
                                sortNo = CType(tktSyoguksnList(idx), Business.Master.TO.CareService).GetSearchConfiguration().GetTokuteiSyoguksn()

                                Select Case sortNo
                                    Case "2"
                                        listIndex = 0

                                    Case "3"
                                        listIndex = 1

                                    Case Else
                                        'ほぼ来ない
                                End Select

                                ' SubItems is keyed by combo index and keeps the first service
                                ' found for each key; the ContainsKey check prevents a
                                ' duplicate-key error when several services share a code.
                                If Not Me.icmb_TktKasan_m1.SubItems.ContainsKey(listIndex) Then
                                    Me.icmb_TktKasan_m1.SubItems.Add(listIndex, tktSyoguksnList(idx))
                                End If
                            Next
                        End If

                        ' A saved detail for row 1 wins: its service's code picks the selection
                        ' through the same mapping, "2" to 0 and "3" to 1.
                        If Not IsNothing(detailInfo1) Then
                            Select Case detailInfo1.GetCareService().GetSearchConfiguration().GetTokuteiSyoguksn()
                                Case "2"
                                    listIndex = 0

                                Case "3"
                                    listIndex = 1

                                Case Else
                            End Select

                            Me.icmb_TktKasan_m1.SelectedIndex = listIndex

                        Else
                            ' Without a saved detail the text of the selected item in the row-1
                            ' main addition combo is checked, or an empty string when nothing is
                            ' selected.
                            Select Case If(Me.icmb_Kasan_m1.SelectedIndex >= 0, CStr(Me.icmb_Kasan_m1.Items(Me.icmb_Kasan_m1.SelectedIndex)), "")
                                ' For these two main addition levels "加算なし" is appended after the
                                ' names, and index 2 is that appended item when two names were
                                ' loaded above.
                                Case "加算Ⅳ", "加算Ⅴ"
                                    Me.icmb_TktKasan_m1.Items.Add("加算なし")
                                    Me.icmb_TktKasan_m1.SelectedIndex = 2

                                Case Else
                                    ' Otherwise the office's configured specific-addition code
                                    ' chooses the selection, using the same "2" to 0, "3" to 1
                                    ' mapping.
                                    Select Case officeService.GetTokuteiSyogukaizen()
                                        Case "2"
                                            listIndex = 0

                                        Case "3"
                                            listIndex = 1

                                        Case Else
                                    End Select

                                    Me.icmb_TktKasan_m1.SelectedIndex = listIndex
                            End Select
                        End If

                        ' The index chosen during population is recorded in tktChangeIdx1 while
                        ' the handler is still detached, so that field holds the starting
                        ' selection for row 1.
                        Me.tktChangeIdx1 = Me.icmb_TktKasan_m1.SelectedIndex

                        ' The row is enabled only when it has items and the page is editable; in
                        ' reference mode it stays disabled and shows the chosen value.
                        If Me.icmb_TktKasan_m1.Items.Count > 0 _
                            And Not Me.currentMode = PageMode.Reference Then

                            Me.icmb_TktKasan_m1.Enabled = True

                        End If

                    End If

                    '2段目
                    cnt += 1

                    ' Row 2 repeats the row-1 logic with facilityTypes(1), detailInfo2,
                    ' icmb_Kasan_m2 and tktChangeIdx2.
                    If facilityTypes.Count >= cnt + 1 Then
                        Me.lbl_TktKasan_2.Visible = True
                        Me.lbl_TktKasan_2.Text = "特定処遇改善"

                        Dim subNames As IList = Me.GetTktSyoguksnSubName(serviceKindCode)
                        Dim tktSyoguksnList As IList = Me.GetTktSyoguksnService(serviceKindCode, facilityTypes(cnt))

                        If Not IsNothing(subNames) Then
                            For idx As Integer = 0 To subNames.Count - 1
                                If CType(subNames(idx), CodeName).GetCode() <> "1" Then
                                    Me.icmb_TktKasan_m2.Items.Add(CType(subNames(idx), CodeName).GetName())
                                End If
                            Next
                        End If

                        If Not IsNothing(tktSyoguksnList) Then
                            For idx As Integer = 0 To tktSyoguksnList.Count - 1
                                sortNo = CType(tktSyoguksnList(idx), Business.Master.TO.CareService).GetSearchConfiguration().GetTokuteiSyoguksn()

                                Select Case sortNo
                                    Case "2"
                                        listIndex = 0

                                    Case "3"
                                        listIndex = 1

                                    Case Else
                                End Select

                                If Not Me.icmb_TktKasan_m2.SubItems.ContainsKey(listIndex) Then
                                    Me.icmb_TktKasan_m2.SubItems.Add(listIndex, tktSyoguksnList(idx))
                                End If
                            Next
                        End If

                        ' The saved detail of row 2 takes priority over the office default, as in
                        ' row 1.
                        If Not IsNothing(detailInfo2) Then
                            Select Case detailInfo2.GetCareService().GetSearchConfiguration().GetTokuteiSyoguksn()
                                Case "2"
                                    listIndex = 0

                                Case "3"
                                    listIndex = 1

                                Case Else
                            End Select

                            Me.icmb_TktKasan_m2.SelectedIndex = listIndex

                        Else
                            ' The fallback looks at row 2's own main addition combo, not row 1's.
                            Select Case If(Me.icmb_Kasan_m2.SelectedIndex >= 0, CStr(Me.icmb_Kasan_m2.Items(Me.icmb_Kasan_m2.SelectedIndex)), "")
                                Case "加算Ⅳ", "加算Ⅴ"
                                    Me.icmb_TktKasan_m2.Items.Add("加算なし")
                                    Me.icmb_TktKasan_m2.SelectedIndex = 2

                                Case Else
                                    Select Case officeService.GetTokuteiSyogukaizen()
                                        Case "2"
                                            listIndex = 0

                                        Case "3"
                                            listIndex = 1

                                        Case Else
                                    End Select

                                    Me.icmb_TktKasan_m2.SelectedIndex = listIndex
                            End Select
                        End If

                        Me.tktChangeIdx2 = Me.icmb_TktKasan_m2.SelectedIndex

                        If Me.icmb_TktKasan_m2.Items.Count > 0 _
                            And Not Me.currentMode = PageMode.Reference Then

                            Me.icmb_TktKasan_m2.Enabled = True
                        End If

                    End If

                    '3段目
                    cnt += 1

                    ' Row 3 repeats the same logic with facilityTypes(2), detailInfo3,
                    ' icmb_Kasan_m3 and tktChangeIdx3, and is built only when three distinct
                    ' facility types were found.
                    If facilityTypes.Count >= cnt + 1 Then
                        Me.lbl_TktKasan_3.Visible = True
                        Me.lbl_TktKasan_3.Text = "特定処遇改善"

                        Dim subNames As IList = Me.GetTktSyoguksnSubName(serviceKindCode)
                        Dim tktSyoguksnList As IList = Me.GetTktSyoguksnService(serviceKindCode, facilityTypes(cnt))

                        If Not IsNothing(subNames) Then
                            For idx As Integer = 0 To subNames.Count - 1
                                If CType(subNames(idx), CodeName).GetCode() <> "1" Then
                                    Me.icmb_TktKasan_m3.Items.Add(CType(subNames(idx), CodeName).GetName())
                                End If
                            Next
                        End If

                        If Not IsNothing(tktSyoguksnList) Then
                            For idx As Integer = 0 To tktSyoguksnList.Count - 1
                                sortNo = CType(tktSyoguksnList(idx), Business.Master.TO.CareService).GetSearchConfiguration().GetTokuteiSyoguksn()

                                Select Case sortNo
                                    Case "2"
                                        listIndex = 0

                                    Case "3"
                                        listIndex = 1

                                    Case Else
                                End Select

                                If Not Me.icmb_TktKasan_m3.SubItems.ContainsKey(listIndex) Then
                                    Me.icmb_TktKasan_m3.SubItems.Add(listIndex, tktSyoguksnList(idx))
                                End If
                            Next
                        End If

                        ' The saved detail of row 3 chooses the selection when present.
                        If Not IsNothing(detailInfo3) Then
                            Select Case detailInfo3.GetCareService().GetSearchConfiguration().GetTokuteiSyoguksn()
                                Case "2"
                                    listIndex = 0

                                Case "3"
                                    listIndex = 1

                                Case Else
                            End Select

                            Me.icmb_TktKasan_m3.SelectedIndex = listIndex

                        Else
                            ' Row 3's fallback depends on the selection in icmb_Kasan_m3.
                            Select Case If(Me.icmb_Kasan_m3.SelectedIndex >= 0, CStr(Me.icmb_Kasan_m3.Items(Me.icmb_Kasan_m3.SelectedIndex)), "")
                                Case "加算Ⅳ", "加算Ⅴ"
                                    Me.icmb_TktKasan_m3.Items.Add("加算なし")
                                    Me.icmb_TktKasan_m3.SelectedIndex = 2

                                Case Else
                                    Select Case officeService.GetTokuteiSyogukaizen()
                                        Case "2"
                                            listIndex = 0

                                        Case "3"
                                            listIndex = 1

                                        Case Else
                                    End Select

                                    Me.icmb_TktKasan_m3.SelectedIndex = listIndex
                            End Select
                        End If

                        Me.tktChangeIdx3 = Me.icmb_TktKasan_m3.SelectedIndex

                        ' Same enabling rule as the other rows: items present and not reference
                        ' mode.
                        If Me.icmb_TktKasan_m3.Items.Count > 0 _
                            And Not Me.currentMode = PageMode.Reference Then

                            Me.icmb_TktKasan_m3.Enabled = True
                        End If

                    End If
                End If
            Catch ex As Exception
                ' Any exception goes to the caller; the Finally block runs first and reattaches
                ' the handlers.
                Throw ex
            Finally
                ' Reattaching in Finally covers every exit path, including the flgScreenInitialize
                ' check and the two fixed "加算なし" branches.
                AddHandler Me.icmb_TktKasan_m1.SelectedIndexChanged, AddressOf Me.icmb_TktKasan_m1_SelectedIndexChanged
                AddHandler Me.icmb_TktKasan_m2.SelectedIndexChanged, AddressOf Me.icmb_TktKasan_m2_SelectedIndexChanged
                AddHandler Me.icmb_TktKasan_m3.SelectedIndexChanged, AddressOf Me.icmb_TktKasan_m3_SelectedIndexChanged
            End Try
        End Sub

        ''' <summary>特定処遇３段目用のラベル(加算なし、加算Ⅰ、加算Ⅱ)をコード順に取得</summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>list</returns>
        ''' <remarks>pulldown(加算なし、加算Ⅰ、加算Ⅱ)</remarks>
        Private Function GetTktSyoguksnSubName(ByVal serviceKindCode As String) As IList
            ' The returned list is always non-Nothing, so callers can loop over it without
            ' building their own empty list.
            Dim outList As IList
            Dim list As IList
            ' The code list depends on the service year-month, so the available names can differ
            ' by month.
            Dim svc_ymd As String = StyleInvoice.GetBasicInfo().GetServiceYmm()
            'サービス提供年月と加算対象コード一覧を取得
            list = CodeNameMaster.GetInstance().GetTokuteiSyogukaizenCode(svc_ymd)
            ' A missing master list becomes an empty ArrayList, and callers then add no names to
            ' the combo.
            If IsNothing(list) Then
                outList = New ArrayList
            Else
                ' The master result must be an ArrayList for this DirectCast to succeed; Clone
                ' gives the caller its own shallow copy of the list rather than the instance the
                ' master returned.
                outList = DirectCast(list, ArrayList).Clone()
            End If

            ' Items keep the master's order, which the row blocks rely on when they map codes "2"
            ' and "3" to indexes 0 and 1 after skipping code "1".
            Return outList
        End Function
#End Region

    End Class
End Namespace
