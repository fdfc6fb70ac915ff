' Builds the three base-up support combo boxes on the invoice total screen and supplies the master
' lists they draw on. SetBaseUpksnCombobox reads the total row and up to three saved detail rows
' for index i. It checks whether the service month and the office qualify, then fills each slot
' with names from GetBaseUpksnSubName and keyed care services from GetBaseUpksnService, one slot
' per facility type. The icmb_Kasan combos must be filled first, because their item counts and
' selected text decide whether a slot is shown and what it selects. The Syoguksn and TktSyoguksn
' lookups copy from the masters in the same way, and the three selection-changed handlers pass a
' slot number and its combo on to SyoguksnChanged.
Namespace UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    '請求書のスタイル
    '合計情報リスト

    '画面一度初期化判定用

    Private Sub SetBaseUpksnCombobox(ByVal i As Integer)
        ' Index i picks one total row, while baseUpDetailInfoList is indexed first by slot (1 to
        ' 3) and then by i. Any of the three details may be Nothing, and the code below treats
        ' Nothing as having no saved choice for that slot.
        Dim totalInfo As Business.Invoice.TO.TotalInfo = Me.totalInfoList(i)
        Dim detailInfo1 As Business.Invoice.TO.DetailInfo = Me.baseUpDetailInfoList(1)(i)
        Dim detailInfo2 As Business.Invoice.TO.DetailInfo = Me.baseUpDetailInfoList(2)(i)
        Dim detailInfo3 As Business.Invoice.TO.DetailInfo = Me.baseUpDetailInfoList(3)(i)
        Dim serviceKindCode As String = totalInfo.GetServiceKindCode()
        Dim facilityType As String = ""

        ' subIndex2 counts slots from 0 and picks each slot's facility type from list. subIndex1
        ' serves both as the SubItems key and as the SelectedIndex to apply, and -1 means no
        ' selection.
        Dim subIndex1 As Integer = -1
        Dim subIndex2 As Integer = -1
        Try
            ' Until the flag for row i is set, the method returns before clearing anything, so the
            ' controls keep whatever they showed before.
            If Not CBool(Me.flgScreenInitialize(i)) Then
                Exit Try
            End If

            ' Every later path starts from empty, disabled combos and hidden labels, so a slot
            ' that no branch fills stays blank.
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

            'ログインOFFICE情報
            Dim officeService As Business.Ledger.MOffice.TO.OfficeService
            Dim BasicInfo As Business.Invoice.TO.BasicInfo

            BasicInfo = Me.StyleInvoice.GetBasicInfo()

            ' This is a string comparison on the service month: the lower bound is excluded and
            ' the upper bound included. Outside that range, or when IsOfficeSyoguksn is False, all
            ' three slots stay cleared and hidden.
            If BasicInfo.GetServiceYmm <= "202209" OrElse BasicInfo.GetServiceYmm > "202405" OrElse Not Me.IsOfficeSyoguksn() Then
                '対象サービス提供年月外の場合は何もしない
                Exit Try
            End If

            ' officeService is fetched only after the range check and is used only as the last
            ' source for a slot's selection.
            officeService = BasicInfo.GetOffice.GetOfficeService(totalInfo.GetServiceKindCode, BasicInfo.GetServiceYmm)

            ' Outside reference mode the office setting decides, and in reference mode the saved
            ' details decide. Either way, each slot whose main combo has items gets a fixed,
            ' disabled "加算なし", and the method then stops.
            If Me.currentMode <> PageMode.Reference Then
                If IsOfficeBaseUpksn() = False Then
                    If ((Me.icmb_Kasan_m1.Items.Count > 0)) Then
                        Me.lbl_BaseKasan_1.Visible = True
                        Me.lbl_BaseKasan_1.Text = "ベースアップ等支援"
                        Me.icmb_BaseKasan_m1.Items.Add("加算なし")
                        Me.icmb_BaseKasan_m1.SelectedIndex = 0
                        Me.icmb_BaseKasan_m1.Enabled = False
                    End If

                    If ((Me.icmb_Kasan_m2.Items.Count > 0)) Then
                        Me.lbl_BaseKasan_2.Visible = True
                        Me.lbl_BaseKasan_2.Text = "ベースアップ等支援"
                        Me.icmb_BaseKasan_m2.Items.Add("加算なし")
                        Me.icmb_BaseKasan_m2.SelectedIndex = 0
                        Me.icmb_BaseKasan_m2.Enabled = False
                    End If

                    If ((Me.icmb_Kasan_m3.Items.Count > 0)) Then
                        Me.lbl_BaseKasan_3.Visible = True
                        Me.lbl_BaseKasan_3.Text = "ベースアップ等支援"
                        Me.icmb_BaseKasan_m3.Items.Add("加算なし")
                        Me.icmb_BaseKasan_m3.SelectedIndex = 0
                        Me.icmb_BaseKasan_m3.Enabled = False
                    End If

                    Exit Try
                End If
            Else
                ' And evaluates all three tests, so the fixed display applies only when every one
                ' of the three details is Nothing.
                If IsNothing(detailInfo1) And IsNothing(detailInfo2) And IsNothing(detailInfo3) Then
                    If ((Me.icmb_Kasan_m1.Items.Count > 0)) Then
                        Me.lbl_BaseKasan_1.Visible = True
                        Me.lbl_BaseKasan_1.Text = "ベースアップ等支援"
                        Me.icmb_BaseKasan_m1.Items.Add("加算なし")
                        Me.icmb_BaseKasan_m1.SelectedIndex = 0
                        Me.icmb_BaseKasan_m1.Enabled = False
                    End If

                    If ((Me.icmb_Kasan_m2.Items.Count > 0)) Then
                        Me.lbl_BaseKasan_2.Visible = True
                        Me.lbl_BaseKasan_2.Text = "ベースアップ等支援"
                        Me.icmb_BaseKasan_m2.Items.Add("加算なし")
                        Me.icmb_BaseKasan_m2.SelectedIndex = 0
                        Me.icmb_BaseKasan_m2.Enabled = False
                    End If

                    If ((Me.icmb_Kasan_m3.Items.Count > 0)) Then
                        Me.lbl_BaseKasan_3.Visible = True
                        Me.lbl_BaseKasan_3.Text = "ベースアップ等支援"
                        Me.icmb_BaseKasan_m3.Items.Add("加算なし")
                        Me.icmb_BaseKasan_m3.SelectedIndex = 0
                        Me.icmb_BaseKasan_m3.Enabled = False
                    End If
                    Exit Try
                End If
            End If

            ' These are all detail rows of the invoice, not only those belonging to row i.
            Dim detailInfoList As System.Collections.IList = Me.StyleInvoice.GetDetailInfoList()
            Dim detailInfo As Business.Invoice.TO.DetailInfo = Nothing
            Dim list As New ArrayList

            ' Collects the distinct facility types of qualifying detail rows and keeps them
            ' sorted, so slot order follows the sort. For example, types B, A, B give the list A,
            ' B and fill only slots 1 and 2. Without facility-type detail, a single empty entry
            ' fills slot 1 alone.
            If Me.StyleInvoice.ExistsFacilityTypeBaseUpksnDetail Then
                '旧名称登録用施設形態(施設サービス等以外の介護保険給付対象事業所)
                For i2 As Integer = 0 To detailInfoList.Count - 1
                    detailInfo = detailInfoList(i2)
                    If detailInfo.GetCareService.IsFacilityTypeSyoguksnByFacilityType Then
                        facilityType = detailInfo.GetCareService().GetSearchConfiguration().GetFacilityType()
                        If Not list.Contains(facilityType) Then
                            list.Add(facilityType)
                            list.Sort()
                        End If
                    End If
                Next i2
            Else
                list.Add("")
            End If

            ' Slot 1 is filled only when the list has at least one entry. Slots 2 and 3 repeat
            ' this block with the next entries.
            subIndex2 += 1
            If list.Count >= subIndex2 + 1 Then
                Me.lbl_BaseKasan_1.Visible = True
                Me.lbl_BaseKasan_1.Text = "ベースアップ等支援"

                Dim codeNameList1 As System.Collections.IList = Me.GetBaseUpksnSubName(serviceKindCode)
                ' The services are filtered by the facility type at this slot's position in list,
                ' while the names do not depend on facility type.
                Dim careServiceList1 As System.Collections.IList = Me.GetBaseUpksnService(serviceKindCode, list(subIndex2))

                If Not IsNothing(codeNameList1) Then
                    For j As Integer = 0 To codeNameList1.Count - 1
                        ' Names whose code is "1" are left out of the drop-down.
                        If CType(codeNameList1.Item(j), Business.ControlMaster.TO.CodeName).GetCode() <> "1" Then
                            Me.icmb_BaseKasan_m1.Items.Add(CType(codeNameList1(j), Business.ControlMaster.TO.CodeName).GetName())
                        End If
                    Next
                End If

                If Not IsNothing(careServiceList1) Then
                    For j As Integer = 0 To careServiceList1.Count - 1
                        ' subIndex1 stays -1 unless a service has code "2", and then it becomes 0.
                        ' It is reset to -1 for each slot and again before the selection is
                        ' decided.
                        Dim syoguksnKbn1 As String = CType(careServiceList1(j), Business.Master.TO.CareService).GetSearchConfiguration().GetBaseupSienKsn()
                        If syoguksnKbn1 = "2" Then
                            subIndex1 = 0
                        End If
                        ' Only the first service stored under each key is kept. For codes "3",
                        ' "2", "2", the first service goes to key -1, the second to key 0, and the
                        ' third is dropped.
                        If Not Me.icmb_BaseKasan_m1.SubItems.ContainsKey(subIndex1) Then
                            Me.icmb_BaseKasan_m1.SubItems.Add(subIndex1, careServiceList1(j))
                        End If
                    Next
                End If

                ' Selection priority is a saved detail first, then a main choice of 加算Ⅳ or 加算Ⅴ,
                ' then the office setting. In the first and last cases, code "2" selects index 0
                ' and any other value leaves -1, meaning no selection.
                subIndex1 = -1
                If Not IsNothing(detailInfo1) Then
                    Dim syoguksnKbn As String = detailInfo1.GetCareService.GetSearchConfiguration.GetBaseupSienKsn
                    If syoguksnKbn = "2" Then
                        'なし
                        subIndex1 = 0
                    End If
                    Me.icmb_BaseKasan_m1.SelectedIndex = subIndex1

                ElseIf Me.icmb_Kasan_m1.SelectedIndex >= 0 AndAlso (CStr(Me.icmb_Kasan_m1.Items(Me.icmb_Kasan_m1.SelectedIndex)) = "加算Ⅳ" OrElse CStr(Me.icmb_Kasan_m1.Items(Me.icmb_Kasan_m1.SelectedIndex)) = "加算Ⅴ") Then
                    ' Appends "加算なし" and selects index 1, which is that appended entry when
                    ' exactly one name was loaded from the master.
                    Me.icmb_BaseKasan_m1.Items.Add("加算なし")
                    Me.icmb_BaseKasan_m1.SelectedIndex = 1
                Else
                    ' This is the office-level setting, taken from the officeService fetched near
                    ' the top of the method.
                    Dim syoguksnKbn As String = officeService.GetBaseupSien
                    If syoguksnKbn = "2" Then
                        subIndex1 = 0
                    End If
                    Me.icmb_BaseKasan_m1.SelectedIndex = subIndex1
                End If
            End If

            ' Slot 2 uses the second facility type and appears only when list holds at least two
            ' entries.
            subIndex2 += 1
            If list.Count >= subIndex2 + 1 Then
                Me.lbl_BaseKasan_2.Visible = True
                Me.lbl_BaseKasan_2.Text = "ベースアップ等支援"

                Dim codeNameList2 As System.Collections.IList = Me.GetBaseUpksnSubName(serviceKindCode)
                Dim careServiceList2 As System.Collections.IList = Me.GetBaseUpksnService(serviceKindCode, list(subIndex2))

                If Not IsNothing(codeNameList2) Then
                    For j As Integer = 0 To codeNameList2.Count - 1
                        If CType(codeNameList2.Item(j), Business.ControlMaster.TO.CodeName).GetCode() <> "1" Then
                            Me.icmb_BaseKasan_m2.Items.Add(CType(codeNameList2(j), Business.ControlMaster.TO.CodeName).GetName())
                        End If
                    Next
                End If

                ' Reset so that slot 2's keys start again at -1, since slot 1's loop may have left
                ' the value at 0.
                subIndex1 = -1
                If Not IsNothing(careServiceList2) Then
                    For j As Integer = 0 To careServiceList2.Count - 1
                        Dim syoguksnKbn2 As String = CType(careServiceList2(j), Business.Master.TO.CareService).GetSearchConfiguration().GetBaseupSienKsn()
                        If syoguksnKbn2 = "2" Then
                            subIndex1 = 0
                        End If
                        If Not Me.icmb_BaseKasan_m2.SubItems.ContainsKey(subIndex1) Then
                            Me.icmb_BaseKasan_m2.SubItems.Add(subIndex1, careServiceList2(j))
                        End If
                    Next
                End If

                subIndex1 = -1
                If Not IsNothing(detailInfo2) Then
                    Dim syoguksnKbn As String = detailInfo2.GetCareService.GetSearchConfiguration.GetBaseupSienKsn
                    If syoguksnKbn = "2" Then
                        'なし
                        subIndex1 = 0
                    End If
                    Me.icmb_BaseKasan_m2.SelectedIndex = subIndex1

                ElseIf Me.icmb_Kasan_m2.SelectedIndex >= 0 AndAlso (CStr(Me.icmb_Kasan_m2.Items(Me.icmb_Kasan_m2.SelectedIndex)) = "加算Ⅳ" OrElse CStr(Me.icmb_Kasan_m2.Items(Me.icmb_Kasan_m2.SelectedIndex)) = "加算Ⅴ") Then
                    Me.icmb_BaseKasan_m2.Items.Add("加算なし")
                    Me.icmb_BaseKasan_m2.SelectedIndex = 1
                Else
                    Dim syoguksnKbn As String = officeService.GetBaseupSien
                    If syoguksnKbn = "2" Then
                        subIndex1 = 0
                    End If
                    Me.icmb_BaseKasan_m2.SelectedIndex = subIndex1
                End If
            End If

            ' Slot 3 uses the third facility type, so it appears only when three or more distinct
            ' types were collected.
            subIndex2 += 1
            If list.Count >= subIndex2 + 1 Then
                Me.lbl_BaseKasan_3.Visible = True
                Me.lbl_BaseKasan_3.Text = "ベースアップ等支援"

                Dim codeNameList3 As System.Collections.IList = Me.GetBaseUpksnSubName(serviceKindCode)
                Dim careServiceList3 As System.Collections.IList = Me.GetBaseUpksnService(serviceKindCode, list(subIndex2))

                If Not IsNothing(codeNameList3) Then
                    For j As Integer = 0 To codeNameList3.Count - 1
                        If CType(codeNameList3.Item(j), Business.ControlMaster.TO.CodeName).GetCode() <> "1" Then
                            Me.icmb_BaseKasan_m3.Items.Add(CType(codeNameList3(j), Business.ControlMaster.TO.CodeName).GetName())
                        End If
                    Next
                End If

                ' Reset so that slot 3's keys start at -1 whatever slot 2 left behind.
                subIndex1 = -1
                If Not IsNothing(careServiceList3) Then
                    For j As Integer = 0 To careServiceList3.Count - 1
                        Dim syoguksnKbn3 As String = CType(careServiceList3(j), Business.Master.TO.CareService).GetSearchConfiguration().GetBaseupSienKsn()
                        If syoguksnKbn3 = "2" Then
                            subIndex1 = 0
                        End If
                        If Not Me.icmb_BaseKasan_m3.SubItems.ContainsKey(subIndex1) Then
                            Me.icmb_BaseKasan_m3.SubItems.Add(subIndex1, careServiceList3(j))
                        End If
                    Next
                End If

                subIndex1 = -1
                If Not IsNothing(detailInfo3) Then
                    Dim syoguksnKbn As String = detailInfo3.GetCareService.GetSearchConfiguration.GetBaseupSienKsn
                    If syoguksnKbn = "2" Then
                        'なし
                        subIndex1 = 0
                    End If
                    Me.icmb_BaseKasan_m3.SelectedIndex = subIndex1

                ElseIf Me.icmb_Kasan_m3.SelectedIndex >= 0 AndAlso (CStr(Me.icmb_Kasan_m3.Items(Me.icmb_Kasan_m3.SelectedIndex)) = "加算Ⅳ" OrElse CStr(Me.icmb_Kasan_m3.Items(Me.icmb_Kasan_m3.SelectedIndex)) = "加算Ⅴ") Then
                    Me.icmb_BaseKasan_m3.Items.Add("加算なし")
                    Me.icmb_BaseKasan_m3.SelectedIndex = 1
                Else
                    Dim syoguksnKbn As String = officeService.GetBaseupSien
                    If syoguksnKbn = "2" Then
                        subIndex1 = 0
                    End If
                    Me.icmb_BaseKasan_m3.SelectedIndex = subIndex1
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    '''事業管理台帳_名称マスタ テーブルから200000連番コードの事業管理台帳_名称マスタを取得します。
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類</param>
    ''' <returns>事業管理台帳_名称マスタリスト</returns>
    Private Function GetBaseUpksnSubName(ByVal serviceKindCode As String) As System.Collections.IList

        Dim ledgerMasters As System.Collections.IList = Nothing
        Dim newTotalInfoList As ArrayList = Nothing

        Dim serviceYmm As String = Me.StyleInvoice.GetBasicInfo().GetServiceYmm()

        ' The master result is cast to ArrayList and cloned, which is a shallow copy. Items added
        ' to the combo list later therefore do not change the master list.
        ledgerMasters = Business.ControlMaster.CodeNameMaster.GetInstance().GetBaseupSienCode()

        ' A Nothing result becomes an empty list, so this function never returns Nothing.
        If IsNothing(ledgerMasters) Then
            newTotalInfoList = New ArrayList()
        Else
            newTotalInfoList = CType(CType(ledgerMasters, ArrayList).Clone(), ArrayList)
        End If

        Return newTotalInfoList
    End Function

    Private Function GetSyoguksnSubName(ByVal serviceKindCode As String, ByVal facilityType As String) As System.Collections.IList

        Dim ledgerMasters As System.Collections.IList = Nothing
        Dim newTotalInfoList As ArrayList = Nothing

        Dim serviceYmm As String = Me.StyleInvoice.GetBasicInfo().GetServiceYmm()

        ' For a digit string of equal length, CompareTo orders the same way as the numbers. From
        ' that month on, an office whose Syogukaizen is "4" or "3" has the lookup month replaced
        ' with a fixed earlier one, so GetSyogukaizenType_81 is queried with that month instead.
        If serviceYmm.CompareTo("202204") >= 0 Then
            Dim officeService As Business.Ledger.MOffice.TO.OfficeService = Me.StyleInvoice.GetBasicInfo().GetOffice().GetOfficeService(serviceKindCode, serviceYmm)
            If officeService.GetSyogukaizen() = "4" OrElse officeService.GetSyogukaizen() = "3" Then
                serviceYmm = "202203"
            End If
        End If

        ledgerMasters = Business.ControlMaster.CodeNameMaster.GetInstance().GetSyogukaizenType_81(serviceYmm)

        If IsNothing(ledgerMasters) Then
            newTotalInfoList = New ArrayList()
        Else
            ' As in GetBaseUpksnSubName, this returns a shallow copy or an empty list, never
            ' Nothing.
            newTotalInfoList = CType(CType(ledgerMasters, ArrayList).Clone(), ArrayList)
        End If

        Return newTotalInfoList
    End Function

    Private Function GetSyoguksnService(ByVal serviceKindCode As String, ByVal facilityType As String) As System.Collections.IList
        Dim serviceMaster As Business.Master.ServiceMaster = Business.Master.ServiceMaster.GetInstance()
        Dim serviceYmm As String = Me.StyleInvoice.GetBasicInfo().GetServiceYmm()
        Dim careServiceList As System.Collections.IList = Nothing
        Dim careService As Business.Master.TO.CareService = Nothing
        Dim resultList As New ArrayList

        ' With facility-type detail present, the master query also filters by facilityType;
        ' otherwise facilityType is not passed at all.
        If Me.StyleInvoice.ExistsFacilityTypeSyoguksnDetail() Then
            careServiceList = serviceMaster.GetCareServiceMasterForSyoguksn(serviceYmm, serviceKindCode, facilityType)
        Else
            careServiceList = serviceMaster.GetCareServiceMasterForSyoguksn(serviceYmm, serviceKindCode)
        End If

        ' Copies the services into a new ArrayList, casting each item to CareService. An item of
        ' another type fails here with InvalidCastException, and the caller gets a list it can
        ' change freely.
        For j As Integer = 0 To careServiceList.Count - 1
            careService = CType(careServiceList(j), Business.Master.TO.CareService)
            resultList.Add(careService)
        Next

        Return resultList
    End Function

    Private Function GetTktSyoguksnService(ByVal serviceKindCode As String, ByVal facilityType As String) As System.Collections.IList
        Dim serviceMaster As Business.Master.ServiceMaster = Business.Master.ServiceMaster.GetInstance()
        Dim serviceYmm As String = Me.StyleInvoice.GetBasicInfo().GetServiceYmm()
        Dim careServiceList As System.Collections.IList = Nothing
        Dim careService As Business.Master.TO.CareService = Nothing
        Dim resultList As New ArrayList

        ' Same pattern as GetSyoguksnService, but this one is driven by the tokutei variant of the
        ' facility-type check and the master query.
        If Me.StyleInvoice.ExistsFacilityTypeTktSyoguksnDetail() Then
            careServiceList = serviceMaster.GetCareServiceMasterForTokuteiSyoguksn(serviceYmm, serviceKindCode, facilityType)
        Else
            careServiceList = serviceMaster.GetCareServiceMasterForTokuteiSyoguksn(serviceYmm, serviceKindCode)
        End If

        For j As Integer = 0 To careServiceList.Count - 1
            careService = CType(careServiceList(j), Business.Master.TO.CareService)
            resultList.Add(careService)
        Next

        Return resultList
    End Function

    Private Function GetBaseUpksnService(ByVal serviceKindCode As String, ByVal facilityType As String) As System.Collections.IList
        Dim serviceMaster As Business.Master.ServiceMaster = Business.Master.ServiceMaster.GetInstance()
        Dim serviceYmm As String = Me.StyleInvoice.GetBasicInfo().GetServiceYmm()
        Dim careServiceList As System.Collections.IList = Nothing
        Dim careService As Business.Master.TO.CareService = Nothing
        Dim resultList As New ArrayList

        ' SetBaseUpksnCombobox calls this once per slot with that slot's facility type. That value
        ' is an empty string when no facility-type detail exists, and in that case it is not
        ' passed to the master.
        If Me.StyleInvoice.ExistsFacilityTypeBaseUpksnDetail() Then
            careServiceList = serviceMaster.GetCareServiceMasterForBaseupSienksn(serviceYmm, serviceKindCode, facilityType)
        Else
            careServiceList = serviceMaster.GetCareServiceMasterForBaseupSienksn(serviceYmm, serviceKindCode)
        End If

        ' The copy means the caller's SubItems can hold these CareService objects without sharing
        ' a list with the master.
        For j As Integer = 0 To careServiceList.Count - 1
            careService = CType(careServiceList(j), Business.Master.TO.CareService)
            resultList.Add(careService)
        Next

        Return resultList
    End Function

    ''' <summary>
    ''' Each handler passes its slot number (1 to 3) and its own combo, so all three slots share one
    ''' body in SyoguksnChanged.
    ''' </summary>
    Private Sub icmb_Kasan_m1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Kasan_m1.SelectedIndexChanged
        SyoguksnChanged(1, icmb_Kasan_m1)
    End Sub

    ''' <summary>
    ''' Slot 2 matches icmb_BaseKasan_m2 and detailInfo2 in SetBaseUpksnCombobox.
    ''' </summary>
    Private Sub icmb_Kasan_m2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Kasan_m2.SelectedIndexChanged
        SyoguksnChanged(2, icmb_Kasan_m2)
    End Sub

    ''' <summary>
    ''' Slot 3 matches icmb_BaseKasan_m3 and detailInfo3 in SetBaseUpksnCombobox.
    ''' </summary>
    Private Sub icmb_Kasan_m3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Kasan_m3.SelectedIndexChanged
        SyoguksnChanged(3, icmb_Kasan_m3)
    End Sub

End Class
End Namespace
