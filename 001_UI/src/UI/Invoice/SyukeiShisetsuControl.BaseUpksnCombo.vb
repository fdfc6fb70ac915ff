' Builds the three base-up support surcharge rows for one service total (index i) and then fills
' their unit boxes. SetBaseUpksnCombobox first clears the three combos and labels. Only for
' service months 202210 to 202405, and when IsOfficeSyoguksn is True, it then either shows a
' locked 加算なし row or fills the rows. When it fills them, each combo takes its items from
' GetBaseUpksnSubName and its SubItems from GetBaseUpksnService, with one row per distinct
' facility type, up to three. SetBaseUpksnTani reads the combos' selected index and text and
' writes unit amounts for insurance and up to three public expenses from the base-up detail lists.
' Both methods index the shared per-total lists (totalInfoList, baseUpDetailInfoList,
' detailInfoList, flgScreenInitialize) by the same i.
Option Strict Off
Option Explicit On

Imports Common.CommonConst
Imports Common.Const.ServiceKindConst
Imports Common.Const.ServiceCodeConst
Imports Common.Util
Imports Common.Util.RegexUtil
Imports Common.Util.StringUtil
Imports Common.Util.DateUtil
Imports Common.Validation
Imports Business.Invoice
Imports Business.Invoice.StyleInvoice
Imports Business.Invoice.TO
Imports Business.Invoice.BO
Imports Business.Invoice.DAO
Imports Business.Invoice.Utility
Imports Business.Ledger.Insurance.TO
Imports Business.Ledger.Insurance
Imports Business.Ledger.User.TO
Imports Business.Ledger.User
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MOffice
Imports Business.Master
Imports Business.Master.ServiceMaster
Imports Business.Master.TO
Imports Business.ControlMaster
Imports Business.ControlMaster.TO
Imports Business.Common
Imports Business.Common.Const.DocStatusConst
Imports Business.Common.Const.FixStatusConst
Imports Business.Common.Const.BusinessCodeConst
Imports Business.Common.Const.SCRConst

Namespace UI.Invoice

Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "基本状態データのコントロール処理"
    ''' <summary>
    ''' Row N (1 to 3) pairs icmb_Kasan_mN, icmb_BaseKasan_mN and lbl_BaseKasan_N, and reads entry N
    ''' of baseUpDetailInfoList at index i; a Nothing entry takes the no-detail branches below.
    ''' </summary>
    Private Sub SetBaseUpksnCombobox(ByVal i As Integer)
        Dim totalInfo As TotalInfo = CType(totalInfoList(i), TotalInfo)
        Dim detailInfo1 As DetailInfo = CType(baseUpDetailInfoList(1)(i), DetailInfo)
        Dim detailInfo2 As DetailInfo = CType(baseUpDetailInfoList(2)(i), DetailInfo)
        Dim detailInfo3 As DetailInfo = CType(baseUpDetailInfoList(3)(i), DetailInfo)
        Dim kindCode As String = totalInfo.GetServiceKindCode()

        ' willSelectIndex is shared by all three rows and is only ever moved from -1 to 0, never
        ' back. Once any service, detail or office setting with ksn "2" sets it, every later
        ' SubItems key and selection in this call uses 0.
        Dim val As String = ""
        Dim willSelectIndex As Integer = (-1)
        ' focusedIndex is advanced before each row, so rows 1, 2 and 3 take fcltTypeList items 0,
        ' 1 and 2.
        Dim focusedIndex As Integer = (-1)
        Try

            ' Returns before touching any control when total i is not flagged as initializing, so
            ' the current combo contents are left as they are.
            If Not CBool(flgScreenInitialize(i)) Then Return

            ' All combos and labels are reset first, so the date and office check below returns
            ' with every row empty, disabled and hidden.
            Me.icmb_BaseKasan_m1.Enabled = False
            Me.icmb_BaseKasan_m1.Clear()
            Me.icmb_BaseKasan_m2.Enabled = False
            Me.icmb_BaseKasan_m2.Clear()
            Me.icmb_BaseKasan_m3.Enabled = False
            Me.icmb_BaseKasan_m3.Clear()
            Me.lbl_BaseKasan_1.Text = String.Empty
            Me.lbl_BaseKasan_2.Text = String.Empty
            Me.lbl_BaseKasan_3.Text = String.Empty
            Me.lbl_BaseKasan_1.Visible = False
            Me.lbl_BaseKasan_2.Visible = False
            Me.lbl_BaseKasan_3.Visible = False

            Dim basicInfo As BasicInfo = StyleInvoice.GetBasicInfo()
            ' Plain string comparison orders six-digit yyyymm values by date, so only 202210 to
            ' 202405 inclusive go on. For example, 202209 and 202406 both return here.
            If basicInfo.GetServiceYmm <= "202209" OrElse
               basicInfo.GetServiceYmm > "202405" OrElse
               IsOfficeSyoguksn() = False Then Return

            ' This office service entry gives the office-level base-up setting used as the preset
            ' when a row has no detail and its main surcharge is not 加算Ⅳ or 加算Ⅴ.
            Dim office As Business.Ledger.MOffice.TO.OfficeService = basicInfo.GetOffice.GetOfficeService(
                                                                                        totalInfo.GetServiceKindCode(),
                                                                                        basicInfo.GetServiceYmm)

            ' コンボボックス選択
            If Me.currentMode <> PageMode.Reference Then
                ' 自事業所のベースアップ等支援加算 = なし
                If Not IsOfficeBaseUpksn() Then
                    ' Outside reference mode, an office without base-up support gets a fixed,
                    ' disabled 加算なし row only where the matching main surcharge combo has items;
                    ' rows whose main combo is empty stay hidden.
                    If Me.icmb_Kasan_m1.Items.Count > 0 Then
                        lbl_BaseKasan_1.Visible = True
                        lbl_BaseKasan_1.Text = "ベースアップ等支援"
                        Me.icmb_BaseKasan_m1.Items.Add("加算なし")
                        Me.icmb_BaseKasan_m1.SelectedIndex = 0
                        Me.icmb_BaseKasan_m1.Enabled = False
                    End If
                    If Me.icmb_Kasan_m2.Items.Count > 0 Then
                        lbl_BaseKasan_2.Visible = True
                        lbl_BaseKasan_2.Text = "ベースアップ等支援"
                        Me.icmb_BaseKasan_m2.Items.Add("加算なし")
                        Me.icmb_BaseKasan_m2.SelectedIndex = 0
                        Me.icmb_BaseKasan_m2.Enabled = False
                    End If
                    If Me.icmb_Kasan_m3.Items.Count > 0 Then
                        lbl_BaseKasan_3.Visible = True
                        lbl_BaseKasan_3.Text = "ベースアップ等支援"
                        Me.icmb_BaseKasan_m3.Items.Add("加算なし")
                        Me.icmb_BaseKasan_m3.SelectedIndex = 0
                        Me.icmb_BaseKasan_m3.Enabled = False
                    End If
                    ' Returning here skips the facility-type lists; when IsOfficeBaseUpksn is
                    ' True, non-reference mode falls through to build them.
                    Return
                End If

            ElseIf IsNothing(detailInfo1) And
                   IsNothing(detailInfo2) And
                   IsNothing(detailInfo3) Then
                ' In reference mode the full lists are built only when at least one row has a
                ' base-up detail; with all three Nothing, the rows get the same fixed 加算なし
                ' display.
                If Me.icmb_Kasan_m1.Items.Count > 0 Then
                    lbl_BaseKasan_1.Visible = True
                    lbl_BaseKasan_1.Text = "ベースアップ等支援"
                    Me.icmb_BaseKasan_m1.Items.Add("加算なし")
                    Me.icmb_BaseKasan_m1.SelectedIndex = 0
                    Me.icmb_BaseKasan_m1.Enabled = False
                End If
                If Me.icmb_Kasan_m2.Items.Count > 0 Then
                    lbl_BaseKasan_2.Visible = True
                    lbl_BaseKasan_2.Text = "ベースアップ等支援"
                    Me.icmb_BaseKasan_m2.Items.Add("加算なし")
                    Me.icmb_BaseKasan_m2.SelectedIndex = 0
                    Me.icmb_BaseKasan_m2.Enabled = False
                End If
                If Me.icmb_Kasan_m3.Items.Count > 0 Then
                    lbl_BaseKasan_3.Visible = True
                    lbl_BaseKasan_3.Text = "ベースアップ等支援"
                    Me.icmb_BaseKasan_m3.Items.Add("加算なし")
                    Me.icmb_BaseKasan_m3.SelectedIndex = 0
                    Me.icmb_BaseKasan_m3.Enabled = False
                End If
                Return
            End If

            ' Facility types are gathered from every detail of the invoice, not only total i.
            ' Without facility-type details, a single empty string gives exactly one row, queried
            ' without a facility type (see GetBaseUpksnService).
            Dim detailInfoList As IList = StyleInvoice.GetDetailInfoList()
            Dim detailInfo As DetailInfo = Nothing
            Dim fcltTypeList As New ArrayList
            If StyleInvoice.ExistsFacilityTypeBaseUpksnDetail() Then
                For k As Integer = 0 To detailInfoList.Count - 1
                    detailInfo = CType(detailInfoList(k), DetailInfo)
                    If detailInfo.GetCareService.IsFacilityTypeSyoguksnByFacilityType Then
                        val = detailInfo.GetCareService.GetSearchConfiguration().GetFacilityType
                        ' Duplicates are skipped and the list is re-sorted after each add, so rows
                        ' follow ascending facility type: finding B then A puts A on row 1 and B
                        ' on row 2. If no detail is flagged, the list stays empty and no row is
                        ' shown.
                        If Not fcltTypeList.Contains(val) Then
                            fcltTypeList.Add(val)
                            fcltTypeList.Sort()
                        End If
                    End If
                Next

            Else
                fcltTypeList.Add("")
            End If

            focusedIndex += 1
            ' A row is shown only when fcltTypeList has an entry at focusedIndex; with one entry,
            ' only row 1 appears.
            If fcltTypeList.Count >= focusedIndex + 1 Then
                lbl_BaseKasan_1.Visible = True
                lbl_BaseKasan_1.Text = "ベースアップ等支援"
                ' The combo's visible items are the code-name list minus code "1", in that list's
                ' order. SubItems separately maps an index key to a CareService for this row's
                ' facility type.
                Dim officeSubKsns As IList = GetBaseUpksnSubName(kindCode)
                Dim officeServices As IList = GetBaseUpksnService(kindCode, fcltTypeList.Item(focusedIndex))
                If Not IsNothing(officeSubKsns) Then
                    For k As Integer = 0 To officeSubKsns.Count - 1
                        If CType(officeSubKsns.Item(k), Business.ControlMaster.TO.CodeName).GetCode() = "1" Then Continue For
                        Me.icmb_BaseKasan_m1.Items.Add(CType(officeSubKsns.Item(k), Business.ControlMaster.TO.CodeName).GetName())
                    Next
                End If
                If Not IsNothing(officeServices) Then
                    ' Each service is stored under the current willSelectIndex, and only the first
                    ' per key is kept. For example, starting at -1 with services whose ksn is 1,
                    ' 2, 2, the first goes under -1, the second under 0 and the third is skipped.
                    For k As Integer = 0 To officeServices.Count - 1
                        Dim svrs As String = CType(officeServices.Item(k), Business.Master.TO.CareService).GetSearchConfiguration().GetBaseupSienKsn()
                        If svrs = "2" Then willSelectIndex = 0
                        If Me.icmb_BaseKasan_m1.SubItems.ContainsKey(willSelectIndex) = False Then
                            Me.icmb_BaseKasan_m1.SubItems.Add(willSelectIndex, officeServices.Item(k))
                        End If
                    Next
                End If

                ' A saved detail decides the selection: ksn "2" selects index 0; otherwise
                ' willSelectIndex keeps the value earlier steps left, which may still be -1.
                If Not IsNothing(detailInfo1) Then
                    Dim svrs As String = detailInfo1.GetCareService.GetSearchConfiguration.GetBaseupSienKsn()
                    If svrs = "2" Then willSelectIndex = 0
                    Me.icmb_BaseKasan_m1.SelectedIndex = willSelectIndex
                Else
                    ' When no main surcharge is selected (index -1) the text is empty, so the
                    ' office setting decides the preset.
                    Dim strSelect As String = If(Me.icmb_Kasan_m1.SelectedIndex >= 0, CStr(Me.icmb_Kasan_m1.Items(Me.icmb_Kasan_m1.SelectedIndex)), "")
                    ' With main surcharge 加算Ⅳ or 加算Ⅴ, a 加算なし item is appended and index 1 is
                    ' selected; when one name was listed before it, index 1 is that appended 加算なし.
                    If strSelect = "加算Ⅳ" OrElse
                       strSelect = "加算Ⅴ" Then
                        Me.icmb_BaseKasan_m1.Items.Add("加算なし")
                        Me.icmb_BaseKasan_m1.SelectedIndex = 1
                    Else
                        ' Otherwise the office's own base-up setting presets the row as a detail
                        ' would: "2" selects index 0.
                        Dim svrs As String = office.GetBaseupSien()
                        If svrs = "2" Then willSelectIndex = 0
                        Me.icmb_BaseKasan_m1.SelectedIndex = willSelectIndex
                    End If
                End If
            End If

            ' Row 2 repeats row 1 with detailInfo2 and fcltTypeList item 1; willSelectIndex
            ' carries over from row 1.
            focusedIndex += 1
            If fcltTypeList.Count >= focusedIndex + 1 Then
                lbl_BaseKasan_2.Visible = True
                lbl_BaseKasan_2.Text = "ベースアップ等支援"
                Dim officeSubKsns As IList = GetBaseUpksnSubName(kindCode)
                ' Each row queries the master again for its own facility type, so rows can map
                ' different services under the same item names.
                Dim officeServices As IList = GetBaseUpksnService(kindCode, fcltTypeList.Item(focusedIndex))
                If Not IsNothing(officeSubKsns) Then
                    For k As Integer = 0 To officeSubKsns.Count - 1
                        If CType(officeSubKsns.Item(k), Business.ControlMaster.TO.CodeName).GetCode() = "1" Then Continue For
                        Me.icmb_BaseKasan_m2.Items.Add(CType(officeSubKsns.Item(k), Business.ControlMaster.TO.CodeName).GetName())
                    Next
                End If
                If Not IsNothing(officeServices) Then
                    For k As Integer = 0 To officeServices.Count - 1
                        Dim svrs As String = CType(officeServices.Item(k), Business.Master.TO.CareService).GetSearchConfiguration().GetBaseupSienKsn()
                        If svrs = "2" Then willSelectIndex = 0
                        If Me.icmb_BaseKasan_m2.SubItems.ContainsKey(willSelectIndex) = False Then
                            Me.icmb_BaseKasan_m2.SubItems.Add(willSelectIndex, officeServices.Item(k))
                        End If
                    Next
                End If

                If Not IsNothing(detailInfo2) Then
                    Dim svrs As String = detailInfo2.GetCareService.GetSearchConfiguration.GetBaseupSienKsn()
                    If svrs = "2" Then willSelectIndex = 0
                    Me.icmb_BaseKasan_m2.SelectedIndex = willSelectIndex
                Else
                    Dim strSelect As String = If(Me.icmb_Kasan_m2.SelectedIndex >= 0, CStr(Me.icmb_Kasan_m2.Items(Me.icmb_Kasan_m2.SelectedIndex)), "")
                    If strSelect = "加算Ⅳ" OrElse
                       strSelect = "加算Ⅴ" Then
                        Me.icmb_BaseKasan_m2.Items.Add("加算なし")
                        Me.icmb_BaseKasan_m2.SelectedIndex = 1
                    Else
                        Dim svrs As String = office.GetBaseupSien()
                        If svrs = "2" Then willSelectIndex = 0
                        Me.icmb_BaseKasan_m2.SelectedIndex = willSelectIndex
                    End If
                End If
            End If

            ' Row 3 is the last row and follows the same steps with detailInfo3 and fcltTypeList
            ' item 2.
            focusedIndex += 1
            If fcltTypeList.Count >= focusedIndex + 1 Then
                lbl_BaseKasan_3.Visible = True
                lbl_BaseKasan_3.Text = "ベースアップ等支援"
                Dim officeSubKsns As IList = GetBaseUpksnSubName(kindCode)
                Dim officeServices As IList = GetBaseUpksnService(kindCode, fcltTypeList.Item(focusedIndex))
                If Not IsNothing(officeSubKsns) Then
                    For k As Integer = 0 To officeSubKsns.Count - 1
                        If CType(officeSubKsns.Item(k), Business.ControlMaster.TO.CodeName).GetCode() = "1" Then Continue For
                        Me.icmb_BaseKasan_m3.Items.Add(CType(officeSubKsns.Item(k), Business.ControlMaster.TO.CodeName).GetName())
                    Next
                End If
                If Not IsNothing(officeServices) Then
                    For k As Integer = 0 To officeServices.Count - 1
                        Dim svrs As String = CType(officeServices.Item(k), Business.Master.TO.CareService).GetSearchConfiguration().GetBaseupSienKsn()
                        If svrs = "2" Then willSelectIndex = 0
                        If Me.icmb_BaseKasan_m3.SubItems.ContainsKey(willSelectIndex) = False Then
                            Me.icmb_BaseKasan_m3.SubItems.Add(willSelectIndex, officeServices.Item(k))
                        End If
                    Next
                End If

                If Not IsNothing(detailInfo3) Then
                    Dim svrs As String = detailInfo3.GetCareService.GetSearchConfiguration.GetBaseupSienKsn()
                    If svrs = "2" Then willSelectIndex = 0
                    Me.icmb_BaseKasan_m3.SelectedIndex = willSelectIndex
                Else
                    Dim strSelect As String = If(Me.icmb_Kasan_m3.SelectedIndex >= 0, CStr(Me.icmb_Kasan_m3.Items(Me.icmb_Kasan_m3.SelectedIndex)), "")
                    If strSelect = "加算Ⅳ" OrElse
                       strSelect = "加算Ⅴ" Then
                        Me.icmb_BaseKasan_m3.Items.Add("加算なし")
                        Me.icmb_BaseKasan_m3.SelectedIndex = 1
                    Else
                        Dim svrs As String = office.GetBaseupSien()
                        If svrs = "2" Then willSelectIndex = 0
                        Me.icmb_BaseKasan_m3.SelectedIndex = willSelectIndex
                    End If
                End If
            End If


        Catch ex As Exception
            ' Any failure propagates to the caller, and the controls keep whatever state they had
            ' reached when it happened.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns a new ArrayList of the CareService entries that the service master reports for
    ''' base-up support in the invoice's service month and the given kind. facilityType narrows the
    ''' query only when the invoice has facility-type base-up details, so the empty string passed in
    ''' the other case is not used.
    ''' </summary>
    Private Function GetBaseUpksnService(ByVal serviceKindCode As String,
                                         ByVal facilityType As String) As IList

        Dim serviceMas As Business.Master.ServiceMaster = Business.Master.ServiceMaster.GetInstance()
        Dim basicInfo As BasicInfo = StyleInvoice.GetBasicInfo()
        Dim yyyymm As String = basicInfo.GetServiceYmm

        Dim list As IList = Nothing
        Dim svr As CareService = Nothing
        Dim wkList As New ArrayList()

        If StyleInvoice.ExistsFacilityTypeBaseUpksnDetail() Then
            list = serviceMas.GetCareServiceMasterForBaseupSienksn(yyyymm, serviceKindCode, facilityType)
        Else
            list = serviceMas.GetCareServiceMasterForBaseupSienksn(yyyymm, serviceKindCode)
        End If

        ' Each entry is cast to CareService while copying, so a master entry of another type fails
        ' here with an invalid cast.
        For k As Integer = 0 To list.Count - 1
            svr = CType(list(k), CareService)
            wkList.Add(svr)
        Next

        Return wkList

    End Function

    ''' <summary>
    ''' Returns the base-up support code-name list from the control master, or an empty ArrayList
    ''' when the master returns Nothing, so the caller always gets a list it can iterate.
    ''' </summary>
    Private Function GetBaseUpksnSubName(ByVal serviceKindCode As String) As IList

        Dim codeNameMas As Business.ControlMaster.CodeNameMaster = Business.ControlMaster.CodeNameMaster.GetInstance()
        Dim basicInfo As BasicInfo = StyleInvoice.GetBasicInfo()
        Dim yyyymm As String = basicInfo.GetServiceYmm

        Dim list As IList = Nothing
        Dim wkList As ArrayList = Nothing

        list = codeNameMas.GetBaseupSienCode()
        If IsNothing(list) Then
            wkList = New ArrayList
        Else
            ' The cast requires the master's list to be an ArrayList. Clone copies the list but
            ' not its CodeName items, so adding or removing entries in the result leaves the
            ' master's list unchanged.
            wkList = CType(list, ArrayList).Clone()
        End If

        Return wkList

    End Function

    ''' <summary>
    ''' Fills the twelve unit boxes (insurance and public expenses 1 to 3, each for rows 1 to 3)
    ''' from the combos' current state, so its output depends on the selections SetBaseUpksnCombobox
    ''' made for the same i.
    ''' </summary>
    Private Sub SetBaseUpksnTani(ByVal i As Integer)
        ' Indexes are captured on entry, before TradingVolumeForSyoguksn may run below; -1 means
        ' nothing is selected in that row.
        Dim selected1 As Integer = (Me.icmb_BaseKasan_m1.SelectedIndex)
        Dim selected2 As Integer = (Me.icmb_BaseKasan_m2.SelectedIndex)
        Dim selected3 As Integer = (Me.icmb_BaseKasan_m3.SelectedIndex)

        ' Every box is blanked first; a box stays blank for no selection, for 加算なし, or for a
        ' public expense that does not apply.
        Me.inm_Hoken_BaseKasanTani_m1.Text = ""
        Me.inm_Hoken_BaseKasanTani_m2.Text = ""
        Me.inm_Hoken_BaseKasanTani_m3.Text = ""
        Me.inm_Kouhi1_BaseKasanTani_m1.Text = ""
        Me.inm_Kouhi1_BaseKasanTani_m2.Text = ""
        Me.inm_Kouhi1_BaseKasanTani_m3.Text = ""
        Me.inm_Kouhi2_BaseKasanTani_m1.Text = ""
        Me.inm_Kouhi2_BaseKasanTani_m2.Text = ""
        Me.inm_Kouhi2_BaseKasanTani_m3.Text = ""
        Me.inm_Kouhi3_BaseKasanTani_m1.Text = ""
        Me.inm_Kouhi3_BaseKasanTani_m2.Text = ""
        Me.inm_Kouhi3_BaseKasanTani_m3.Text = ""

        ' Without office base-up support, all twelve boxes stay blank.
        If Me.IsOfficeBaseUpksn = False Then Return

        ' The And evaluates both sides. TradingVolumeForSyoguksn runs only while total i is
        ' initializing outside reference mode, and before the detail lists are read below.
        If CBool(flgScreenInitialize(i)) And
           Me.currentMode <> PageMode.Reference Then
            Me.TradingVolumeForSyoguksn()
        End If

        ' detailInfoList here is the per-row main detail list, distinct from baseUpDetailInfoList;
        ' a unit is copied only when both the main and the base-up detail exist for the row.
        Dim totalInfo As TotalInfo = CType(totalInfoList(i), TotalInfo)
        Dim detailInfo1 As DetailInfo = CType(detailInfoList(1)(i), DetailInfo)
        Dim detailInfo2 As DetailInfo = CType(detailInfoList(2)(i), DetailInfo)
        Dim detailInfo3 As DetailInfo = CType(detailInfoList(3)(i), DetailInfo)

        Dim detailInfoBase1 As DetailInfo = CType(baseUpDetailInfoList(1)(i), DetailInfo)
        Dim detailInfoBase2 As DetailInfo = CType(baseUpDetailInfoList(2)(i), DetailInfo)
        Dim detailInfoBase3 As DetailInfo = CType(baseUpDetailInfoList(3)(i), DetailInfo)

        ' The public expense list for this service kind is indexed 0 to 2 directly, so it must
        ' hold at least three entries.
        Dim utlLst As IList = StyleInvoice.GetUsePublicExpenseServiceList(totalInfo.GetServiceKindCode())
        Dim publicExpenseService1 As PublicExpenseService = CType(utlLst(0), PublicExpenseService)
        Dim publicExpenseService2 As PublicExpenseService = CType(utlLst(1), PublicExpenseService)
        Dim publicExpenseService3 As PublicExpenseService = CType(utlLst(2), PublicExpenseService)


        ' A row with a real surcharge selected starts at "0"; the block below replaces that with
        ' the base-up unit when details exist, so a selected row without details shows 0 rather
        ' than blank.
        If selected1 >= 0 Then
            If Not Me.icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                Me.inm_Hoken_BaseKasanTani_m1.Text = "0"
            End If
        End If
        If selected2 >= 0 Then
            If Not Me.icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                Me.inm_Hoken_BaseKasanTani_m2.Text = "0"
            End If
        End If
        If selected3 >= 0 Then
            If Not Me.icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                Me.inm_Hoken_BaseKasanTani_m3.Text = "0"
            End If
        End If

        '保険サービス
        If Not IsNothing(detailInfo1) AndAlso
           Not IsNothing(detailInfoBase1) Then
            ' Example: row 1 shows a surcharge name and the base-up detail's unitage is 45, giving
            ' 45. If detailInfoBase1 is Nothing the box keeps 0, and if 加算なし is selected it stays
            ' blank.
            If selected1 >= 0 Then
                If Not Me.icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                    Me.inm_Hoken_BaseKasanTani_m1.Text = detailInfoBase1.GetServiceUnitage().ToString()
                End If
            End If
        End If
        If Not IsNothing(detailInfo2) AndAlso
           Not IsNothing(detailInfoBase2) Then
            If selected2 >= 0 Then
                If Not Me.icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                    Me.inm_Hoken_BaseKasanTani_m2.Text = detailInfoBase2.GetServiceUnitage().ToString()
                End If
            End If
        End If
        If Not IsNothing(detailInfo3) AndAlso
           Not IsNothing(detailInfoBase3) Then
            If selected3 >= 0 Then
                If Not Me.icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                    Me.inm_Hoken_BaseKasanTani_m3.Text = detailInfoBase3.GetServiceUnitage().ToString()
                End If
            End If
        End If


        '公１
        If Not IsNothing(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1)) Then
            ' Public expense 1 boxes are filled only when the invoice has public expense 1 and its
            ' service entry reports IsDetails; otherwise they stay blank even with a surcharge
            ' selected. Filling uses the same 0-then-unit pattern with
            ' GetPublicExpenseServiceUnitage(1).
            If publicExpenseService1.IsDetails Then
                If selected1 >= 0 Then
                    If Not Me.icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                        Me.inm_Kouhi1_BaseKasanTani_m1.Text = "0"
                    End If
                End If
                If selected2 >= 0 Then
                    If Not Me.icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                        Me.inm_Kouhi1_BaseKasanTani_m2.Text = "0"
                    End If
                End If
                If selected3 >= 0 Then
                    If Not Me.icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                        Me.inm_Kouhi1_BaseKasanTani_m3.Text = "0"
                    End If
                End If
                If Not IsNothing(detailInfo1) AndAlso
                   Not IsNothing(detailInfoBase1) Then
                    If selected1 >= 0 Then
                        If Not Me.icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                            Me.inm_Kouhi1_BaseKasanTani_m1.Text = detailInfoBase1.GetPublicExpenseServiceUnitage(1).ToString()
                        End If
                    End If
                End If
                If Not IsNothing(detailInfo2) AndAlso
                   Not IsNothing(detailInfoBase2) Then
                    If selected2 >= 0 Then
                        If Not Me.icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                            Me.inm_Kouhi1_BaseKasanTani_m2.Text = detailInfoBase2.GetPublicExpenseServiceUnitage(1).ToString()
                        End If
                    End If
                End If
                If Not IsNothing(detailInfo3) AndAlso
                   Not IsNothing(detailInfoBase3) Then
                    If selected3 >= 0 Then
                        If Not Me.icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                            Me.inm_Kouhi1_BaseKasanTani_m3.Text = detailInfoBase3.GetPublicExpenseServiceUnitage(1).ToString()
                        End If
                    End If
                End If
            End If
        End If

        '公２
        If Not IsNothing(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2)) Then
            ' Public expense 2 follows the same rule with its basic expense and
            ' publicExpenseService2, taking unit 2 from the base-up details.
            If publicExpenseService2.IsDetails Then
                If selected1 >= 0 Then
                    If Not Me.icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                        Me.inm_Kouhi2_BaseKasanTani_m1.Text = "0"
                    End If
                End If
                If selected2 >= 0 Then
                    If Not Me.icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                        Me.inm_Kouhi2_BaseKasanTani_m2.Text = "0"
                    End If
                End If
                If selected3 >= 0 Then
                    If Not Me.icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                        Me.inm_Kouhi2_BaseKasanTani_m3.Text = "0"
                    End If
                End If
                If Not IsNothing(detailInfo1) AndAlso
                   Not IsNothing(detailInfoBase1) Then
                    If selected1 >= 0 Then
                        If Not Me.icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                            Me.inm_Kouhi2_BaseKasanTani_m1.Text = detailInfoBase1.GetPublicExpenseServiceUnitage(2).ToString()
                        End If
                    End If
                End If
                If Not IsNothing(detailInfo2) AndAlso
                   Not IsNothing(detailInfoBase2) Then
                    If selected2 >= 0 Then
                        If Not Me.icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                            Me.inm_Kouhi2_BaseKasanTani_m2.Text = detailInfoBase2.GetPublicExpenseServiceUnitage(2).ToString()
                        End If
                    End If
                End If
                If Not IsNothing(detailInfo3) AndAlso
                   Not IsNothing(detailInfoBase3) Then
                    If selected3 >= 0 Then
                        If Not Me.icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                            Me.inm_Kouhi2_BaseKasanTani_m3.Text = detailInfoBase3.GetPublicExpenseServiceUnitage(2).ToString()
                        End If
                    End If
                End If
            End If
        End If

        '公３
        If Not IsNothing(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3)) Then
            ' Public expense 3 mirrors blocks 1 and 2 with index 3 and publicExpenseService3.
            If publicExpenseService3.IsDetails Then
                If selected1 >= 0 Then
                    If Not Me.icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                        Me.inm_Kouhi3_BaseKasanTani_m1.Text = "0"
                    End If
                End If
                If selected2 >= 0 Then
                    If Not Me.icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                        Me.inm_Kouhi3_BaseKasanTani_m2.Text = "0"
                    End If
                End If
                If selected3 >= 0 Then
                    If Not Me.icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                        Me.inm_Kouhi3_BaseKasanTani_m3.Text = "0"
                    End If
                End If
                If Not IsNothing(detailInfo1) AndAlso
                   Not IsNothing(detailInfoBase1) Then
                    If selected1 >= 0 Then
                        If Not Me.icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                            Me.inm_Kouhi3_BaseKasanTani_m1.Text = detailInfoBase1.GetPublicExpenseServiceUnitage(3).ToString()
                        End If
                    End If
                End If
                If Not IsNothing(detailInfo2) AndAlso
                   Not IsNothing(detailInfoBase2) Then
                    If selected2 >= 0 Then
                        If Not Me.icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                            Me.inm_Kouhi3_BaseKasanTani_m2.Text = detailInfoBase2.GetPublicExpenseServiceUnitage(3).ToString()
                        End If
                    End If
                End If
                ' Row 3 of public expense 3 is written last; like every row, it keeps "0" when
                ' either detail for the row is Nothing.
                If Not IsNothing(detailInfo3) AndAlso
                   Not IsNothing(detailInfoBase3) Then
                    If selected3 >= 0 Then
                        If Not Me.icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                            Me.inm_Kouhi3_BaseKasanTani_m3.Text = detailInfoBase3.GetPublicExpenseServiceUnitage(3).ToString()
                        End If
                    End If
                End If
            End If
        End If

    End Sub

#End Region

End Class

End Namespace
