' Handles the addition rows of the invoice aggregation control: it shows or hides rows 2 and 3,
' builds the combo item lists, and reacts when a row's Kasan combo changes. A change handler
' passes its row number (1 to 3) to SyoguksnChanged. That method removes the row's old detail from
' StyleInvoice and copies detail sequence numbers back into the local lists. It then builds and
' computes a new detail from the selected CareService, runs period-dependent checks, copies the
' choice to the TktKasan and BaseKasan combos, and recalculates totals. The shared lists
' detailInfoList, tktDetailInfoList and baseUpDetailInfoList are keyed first by row number and
' then by icmb_Code.SelectedIndex.
Imports UI.Business.Invoice.TO
Imports UI.Business.ControlMaster.CodeNameMaster
Imports UI.Business.Master
Imports UI.Business.Master.TO
Imports CustomControl
Imports UI.Business.Invoice
Imports UI.Business.Ledger.MOffice.TO
Namespace UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "項目表示制御"

    ''' <summary>
    ''' 事業所での初期表示処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OfficeNoSyoguksnDisplay()
        ' Autoscroll is switched off before rows 2 and 3 are hidden, so the panel shows only the
        ' row 1 controls without a scrollbar.
        Panel1.AutoScroll = False
        'スクロールバーを表示より非表示に
        'スクロール最大値20に対し現試算では8種類ある為、項目表示
        Me.lbl_KasanFrm_2.Visible = False
        ' Each row has three groups (Kasan, TktKasan, BaseKasan), and each group has a label, a
        ' combo and four unit fields (Hoken, Kouhi1 to Kouhi3); every control of row 2 is hidden
        ' here.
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

        ' Row 3 is hidden the same way, with the same three groups and the same four unit fields
        ' per group as row 2.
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
    ''' <summary>
    ''' 施設での表示制御。
    ''' </summary>
    ''' <param name="shisetu">施設区分</param>
    ''' <remarks></remarks>
    Private Sub OfficeSyoguksnDisplay(ByVal shisetu As Integer)
        'スクロールバーを表示より非表示に
        'スクロール最大値20に対し現試算では8種類ある為、項目表示
        Me.lbl_KasanFrm_2.Visible = True
        ' Row 2 is made visible for every value of shisetu; only row 3 depends on the argument.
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

        ' Row 3 is shown only when shisetu is exactly 3. For example, shisetu = 2 leaves rows 1
        ' and 2 visible and row 3 hidden.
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
            'サテライト以外
            Me.lbl_KasanFrm_3.Visible = False
            ' Row 3 is hidden explicitly rather than left as it was, so a call with any other
            ' value after an earlier call with 3 removes row 3 again.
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

#Region "項目変更時処理"

    ''' <summary>
    ''' サービス項目コンボ取得処理
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="facilityType">施設区分</param>
    ''' <returns>マスタマージンTO一覧</returns>
    ''' <remarks></remarks>
    Private Function GetSyoguksnSubName(ByVal serviceKindCode As String, ByVal facilityType As String) As IList
        ' The list of types is looked up by service month; serviceKindCode is used only to read
        ' the office service when the month is 202204 or later.
        Dim syoguksnName As IList = Nothing
        Dim subNames As ArrayList = Nothing
        Dim serviceYmm As String = StyleInvoice.GetBasicInfo.GetServiceYmm()
        ' The yyyymm values are fixed-width six-digit strings, so an ordinal string compare orders
        ' them like dates: "202203" is below "202204" and skips the office lookup, while "202205"
        ' takes it.
        If serviceYmm.CompareTo("202204") >= 0 Then
            Dim officeService As OfficeService = StyleInvoice.GetBasicInfo.GetOffice.GetOfficeService(serviceKindCode, serviceYmm)
            ' When the office service reports "3" or "4", the lookup month is moved back to
            ' "202203". For example, service month 202210 with value "3" receives the 202203 type
            ' list.
            If officeService.GetSyogukaizen = "4" OrElse officeService.GetSyogukaizen = "3" Then
                '2022.04の処遇改善加算が2022.03の処遇改善加算スコアから作成される場合
                serviceYmm = "202203"
            End If
        End If
        '処遇改善種類区分を取得
        syoguksnName = GetInstance.GetSyogukaizenType_81(serviceYmm)
        ' A missing list becomes an empty ArrayList, so this function never returns Nothing.
        If IsNothing(syoguksnName) Then
            subNames = New ArrayList()
        Else
            ' ArrayList.Clone makes a shallow copy, so callers can add or remove entries without
            ' changing the list returned by GetSyogukaizenType_81; the cast assumes that list is
            ' an ArrayList.
            subNames = CType(CType(syoguksnName, ArrayList).Clone(), ArrayList)
        End If
        Return subNames
    End Function
    ''' <summary>
    ''' サービス項目コンボ取得処理
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="facilityType">施設区分</param>
    ''' <returns>サービスマスタTO一覧</returns>
    ''' <remarks></remarks>
    Private Function GetSyoguksnService(ByVal serviceKindCode As String, ByVal facilityType As String) As IList
        ' Collects the CareService entries for one service kind in the current service month.
        Dim service As ServiceMaster = ServiceMaster.GetInstance
        Dim serviceYmm As String = StyleInvoice.GetBasicInfo.GetServiceYmm()
        Dim serviceList As IList
        Dim service_Err As Business.Master.TO.CareService = Nothing
        Dim serviceSub As New ArrayList

        '施設区分判断
        If StyleInvoice.ExistsFacilityTypeSyoguksnDetail Then
            ' When ExistsFacilityTypeSyoguksnDetail is true, the lookup also filters by
            ' facilityType; otherwise facilityType is ignored.
            serviceList = service.GetCareServiceMasterForSyoguksn(serviceYmm, serviceKindCode, facilityType)
        Else
            serviceList = service.GetCareServiceMasterForSyoguksn(serviceYmm, serviceKindCode)
        End If

        ' Each entry is cast to CareService while it is copied into a new ArrayList, so an entry
        ' of another type raises InvalidCastException here rather than later in the combo code.
        For i As Integer = 0 To serviceList.Count - 1
            service_Err = CType(serviceList(i), Business.Master.TO.CareService)
            serviceSub.Add(service_Err)
        Next

        Return serviceSub

    End Function


    ''' <summary>
    ''' コンボボックス１変更イベントハンドラ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Kasan_m1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Kasan_m1.SelectedIndexChanged
        ' Each handler passes its own row number and combo, so one routine serves all three rows.
        SyoguksnChanged(1, Me.icmb_Kasan_m1)
    End Sub

    ''' <summary>
    ''' コンボボックス２変更イベントハンドラ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Kasan_m2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Kasan_m2.SelectedIndexChanged
        SyoguksnChanged(2, Me.icmb_Kasan_m2)
    End Sub

    ''' <summary>
    ''' コンボボックス３変更イベントハンドラ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Kasan_m3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Kasan_m3.SelectedIndexChanged
        SyoguksnChanged(3, Me.icmb_Kasan_m3)
    End Sub

    ''' <summary>
    '''  コンボボックスの値が変更された場合の処理
    ''' </summary>
    ''' <param name="no"></param>
    ''' <param name="comboBox"></param>
    ''' <remarks></remarks>
    Private Sub SyoguksnChanged(ByVal no As Integer, ByVal comboBox As CustomComboBox)

        ' The selected code index is the second key into every per-row list and into
        ' totalInfoList, so all reads and writes below refer to the same code.
        Dim index As Integer = icmb_Code.SelectedIndex
        Dim bInfo As Business.Invoice.TO.BasicInfo = StyleInvoice.GetBasicInfo
        Dim tInfo As Business.Invoice.TO.TotalInfo = Me.totalInfoList.Item(index)
        ' dInfo holds the row's current detail, or Nothing when nothing was selected before; it is
        ' reused below when a new service is chosen.
        Dim dInfo As DetailInfo = Me.detailInfoList.Item(no).Item(index)
        Dim service As Business.Master.TO.CareService
        Dim officeService As OfficeService


        If Not IsNothing(dInfo) Then
            ' The old detail is removed from StyleInvoice before any new one is added, so changing
            ' the selection never leaves two details for the same row and code.
            StyleInvoice.RemoveDetailInfo(dInfo)

            '処遇加算の明細が削除されたことで順番が変わる場合、TokuteiDetailの明細書連番を再設定する
            Dim SyoguksnDList1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
            Dim SyoguksnDList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
            Dim SyoguksnDList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
            ' The sequence is copied only when both the StyleInvoice entry and the local entry
            ' exist; otherwise that row keeps its current value.
            If Not IsNothing(SyoguksnDList1(index)) AndAlso Not IsNothing(detailInfoList(1)(index)) Then
                CType(detailInfoList(1)(index), DetailInfo).SetDetailSeq(CType(SyoguksnDList1(index), DetailInfo).GetDetailSeq())
            End If
            If Not IsNothing(SyoguksnDList2(index)) AndAlso Not IsNothing(detailInfoList(2)(index)) Then
                CType(detailInfoList(2)(index), DetailInfo).SetDetailSeq(CType(SyoguksnDList2(index), DetailInfo).GetDetailSeq())
            End If
            If Not IsNothing(SyoguksnDList3(index)) AndAlso Not IsNothing(detailInfoList(3)(index)) Then
                CType(detailInfoList(3)(index), DetailInfo).SetDetailSeq(CType(SyoguksnDList3(index), DetailInfo).GetDetailSeq())
            End If
            '退職加算の明細が削除されたことで順番が変わる場合、TokuteiDetailの明細書連番を再設定する
            Dim TktSyoguksnDList1 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
            Dim TktSyoguksnDList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
            Dim TktSyoguksnDList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
            If Not IsNothing(TktSyoguksnDList1(index)) AndAlso Not IsNothing(tktDetailInfoList(1)(index)) Then
                CType(tktDetailInfoList(1)(index), DetailInfo).SetDetailSeq(CType(TktSyoguksnDList1(index), DetailInfo).GetDetailSeq())
            End If
            If Not IsNothing(TktSyoguksnDList2(index)) AndAlso Not IsNothing(tktDetailInfoList(2)(index)) Then
                CType(tktDetailInfoList(2)(index), DetailInfo).SetDetailSeq(CType(TktSyoguksnDList2(index), DetailInfo).GetDetailSeq())
            End If
            If Not IsNothing(TktSyoguksnDList3(index)) AndAlso Not IsNothing(tktDetailInfoList(3)(index)) Then
                CType(tktDetailInfoList(3)(index), DetailInfo).SetDetailSeq(CType(TktSyoguksnDList3(index), DetailInfo).GetDetailSeq())
            End If

            '施設基本処遇改善加算の明細が削除されたことで順番が変わる場合、TokuteiDetailの明細書連番を再設定する
            Dim BaseUpDList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
            Dim BaseUpDList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
            Dim BaseUpDList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
            If Not IsNothing(BaseUpDList1(index)) AndAlso Not IsNothing(baseUpDetailInfoList(1)(index)) Then
                CType(baseUpDetailInfoList(1)(index), DetailInfo).SetDetailSeq(CType(BaseUpDList1(index), DetailInfo).GetDetailSeq())
            End If
            If Not IsNothing(BaseUpDList2(index)) AndAlso Not IsNothing(baseUpDetailInfoList(2)(index)) Then
                CType(baseUpDetailInfoList(2)(index), DetailInfo).SetDetailSeq(CType(BaseUpDList2(index), DetailInfo).GetDetailSeq())
            End If
            If Not IsNothing(BaseUpDList3(index)) AndAlso Not IsNothing(baseUpDetailInfoList(3)(index)) Then
                CType(baseUpDetailInfoList(3)(index), DetailInfo).SetDetailSeq(CType(BaseUpDList3(index), DetailInfo).GetDetailSeq())
            End If

            ' The slot is cleared so that a blank selection below leaves the row empty rather than
            ' pointing at the removed detail.
            detailInfoList(no).Item(index) = Nothing

        End If
        ' service stays Nothing for a blank selection, and that Nothing drives the message and
        ' copying branches further down.
        service = Nothing

        '選択コンボ１から選択されたサービスオブジェクト取得
        If comboBox.SubItems.ContainsKey(comboBox.SelectedIndex) Then
            service = CType(comboBox.SubItems.Item(comboBox.SelectedIndex), Business.Master.TO.CareService)
            ' The removed detail object is reused when one existed; its service fields are
            ' overwritten and it is added back to StyleInvoice.
            If IsNothing(dInfo) Then
                dInfo = New DetailInfo
            End If
            dInfo.SetCareService(service)
            dInfo.SetServiceKindCode(service.GetServiceKindCode())
            dInfo.SetServiceItemCode(service.GetServiceItemCode())
            dInfo.SetUnitage(service.GetUnitage()) '単位数
            ' The count is fixed at 1, so both unit fields take the master unitage unchanged. For
            ' example, a unitage of 120 gives a unit of 120, a count of 1 and a service unitage of
            ' 120.
            dInfo.SetServiceCount(CShort(1))
            dInfo.SetServiceUnitage(service.GetUnitage()) 'サービス単位数

            StyleInvoice.AddDetailInfo(dInfo, True)
            '明細情報の計算
            Try
                ' The computed detail from CalcSyoguksn is stored. If the calculation or the cast
                ' to OptionStyleInvoice throws, the uncomputed dInfo is stored instead, so the row
                ' still keeps the selection.
                detailInfoList(no).Item(index) = CType(StyleInvoice, OptionStyleInvoice).CalcSyoguksn(tInfo, dInfo)
            Catch ex As Exception
                detailInfoList(no).Item(index) = dInfo
            End Try
        End If

        ' The stored slot value is passed, which is Nothing when the selection was blank.
        TurningExpenseCombination(CType(detailInfoList(no).Item(index), DetailInfo))

        ' Controls and master data are refreshed before the checks below, which read combo Enabled
        ' and Text states.
        SetDataToControl3(index)
        SetSyoguksnMaster(index)

        ' The detail is read back from the list so that the checks see the computed object, or
        ' Nothing for a blank row.
        Dim chkDetail As DetailInfo = Me.detailInfoList.Item(no).Item(index)

        '事業所サービスマスタの取得
        officeService = bInfo.GetOffice().GetOfficeService(tInfo.GetServiceKindCode(), bInfo.GetServiceYmm())

        ' Branches by service month. From 201910 to 202405 with Tokutei and without Baseup, the
        ' first check runs; from 202210 to 202405 with Baseup, the second check runs. Otherwise a
        ' blank selection shows WKN158. Both checks run only when checkSyoguksnFlag is set, and
        ' their return values are not used. Because ElseIf is used, a matched branch with the flag
        ' off shows nothing. For example, month "202305" with Baseup set takes the second branch.
        If bInfo.GetServiceYmm() > "201909" AndAlso bInfo.GetServiceYmm() < "202406" AndAlso officeService.IsTokuteiSyogukaizen AndAlso Not officeService.IsBaseupSienkaizen Then
            If checkSyoguksnFlag Then
                CheckChangedSyogukaizenData(chkDetail, no, index)
            End If

        ElseIf bInfo.GetServiceYmm() > "202209" AndAlso bInfo.GetServiceYmm() < "202406" AndAlso officeService.IsBaseupSienkaizen Then
            If checkSyoguksnFlag Then
                CheckChangedBaseUpkaizenData(chkDetail, no, index)
            End If

        ElseIf IsNothing(service) Then
            MessageBoxViewer.ShowDialog("WKN158")
        End If


        ' Before 202406, the row's selection is copied to the TktKasan and BaseKasan combos of the
        ' same row, and a blank selection is copied as blank. From 202406 on nothing is copied. In
        ' both periods a non-blank selection shows IKI017.
        If StyleInvoice.GetBasicInfo().GetServiceYmm() < "202406" Then
            If IsNothing(service) Then
                '選択コンボ１が空欄の場合退職コンボボックスにも同様に空欄設定
                NoSyoguksnToTktSyoguksnChanged(no, comboBox)
                NoSyoguksnToBaseUpksnChanged(no, comboBox)
            Else
                '選択コンボ１から退職コンボにデータをコピー
                SyoguksnToTktSyoguksnChanged(no, comboBox)
                SyoguksnToBaseUpksnChanged(no, comboBox)

                MessageBoxViewer.ShowDialog("IKI017")
            End If

        ElseIf Not IsNothing(service) Then
            MessageBoxViewer.ShowDialog("IKI017")
        End If

        ' Totals are recalculated last, so they include the new detail and any copied TktKasan and
        ' BaseKasan details.
        CalcTotalInfo(index)
        SetDataToControl2(index)


    End Sub

    ''' <summary>
    ''' 処遇改善種類2022
    ''' </summary>
    ''' <param name="detail"></param>
    ''' <param name="no"></param>
    ''' <param name="I"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckChangedSyogukaizenData(ByVal detail As DetailInfo, no As Integer, i As Integer) As Boolean
        ' The code at the selected icmb_Code index is converted with CStr and used as the service
        ' kind code for the office service lookup.
        Dim itemCode As String = CStr(icmb_Code.SubItems.Item(icmb_Code.SelectedIndex))
        Dim bInfo As Business.Invoice.TO.BasicInfo = StyleInvoice.GetBasicInfo

        '特定処遇改善加算以外
        If bInfo.GetOffice().GetOfficeService(itemCode, bInfo.GetServiceYmm()).IsTokuteiSyogukaizen = False Then
            Return True
        End If

        Dim tktDetail As DetailInfo = Me.tktDetailInfoList.Item(no).Item(i)
        Dim missed As Boolean = False
        Dim missedTkt As Boolean = False
        Dim missedUp As Boolean = False

        ' A slot counts as missing only when its combo is Enabled and its detail is Nothing, so
        ' disabled combos are never reported. missed marks both slots missing; otherwise each slot
        ' is flagged separately, with missedUp standing for the Kasan detail.
        Select Case no

            Case 1
                If IsNothing(detail) AndAlso icmb_Kasan_m1.Enabled AndAlso IsNothing(tktDetail) AndAlso icmb_TktKasan_m1.Enabled Then
                    missed = True
                Else
                    If IsNothing(tktDetail) AndAlso icmb_TktKasan_m1.Enabled Then
                        missedTkt = True
                    End If
                    If IsNothing(detail) AndAlso icmb_Kasan_m1.Enabled Then
                        missedUp = True
                    End If
                End If
            Case 2
                If IsNothing(detail) AndAlso icmb_Kasan_m2.Enabled AndAlso IsNothing(tktDetail) AndAlso icmb_TktKasan_m2.Enabled Then
                    missed = True
                Else
                    If IsNothing(tktDetail) AndAlso icmb_TktKasan_m2.Enabled Then
                        missedTkt = True
                    End If
                    If IsNothing(detail) AndAlso icmb_Kasan_m2.Enabled Then
                        missedUp = True
                    End If
                End If
            Case 3
                If IsNothing(detail) AndAlso icmb_Kasan_m3.Enabled AndAlso IsNothing(tktDetail) AndAlso icmb_TktKasan_m3.Enabled Then
                    missed = True
                Else
                    If IsNothing(tktDetail) AndAlso icmb_TktKasan_m3.Enabled Then
                        missedTkt = True
                    End If
                    If IsNothing(detail) AndAlso icmb_Kasan_m3.Enabled Then
                        missedUp = True
                    End If
                End If
        End Select

        ' Each case returns False after one message. For example, a Kasan detail of Nothing with
        ' an enabled combo and a TktKasan detail present sets only missedUp, which shows WK0056.
        ' True is returned only when no flag is set.
        If missed OrElse (missedUp AndAlso missedTkt) Then
            MessageBoxViewer.ShowDialog("WK0054")
            Return False
        ElseIf missedUp Then
            MessageBoxViewer.ShowDialog("WK0056")
            Return False
        ElseIf missedTkt Then
            MessageBoxViewer.ShowDialog("WK0055")
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' 処遇改善種類2022
    ''' </summary>
    ''' <param name="detail"></param>
    ''' <param name="no"></param>
    ''' <param name="I"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckChangedBaseUpkaizenData(ByVal detail As DetailInfo, no As Integer, i As Integer) As Boolean
        Dim itemCode As String = CStr(icmb_Code.SubItems.Item(icmb_Code.SelectedIndex))
        Dim officeService As OfficeService
        Dim bInfo As Business.Invoice.TO.BasicInfo = StyleInvoice.GetBasicInfo
        ' Whether the office service is Tokutei for the selected code decides which message table
        ' applies below.
        officeService = bInfo.GetOffice().GetOfficeService(itemCode, bInfo.GetServiceYmm())

        Dim tktDetail As DetailInfo = Me.tktDetailInfoList.Item(no).Item(i)
        Dim baseUpDetail As DetailInfo = Me.baseUpDetailInfoList.Item(no).Item(i)

        Dim missed As Boolean = False
        Dim missedTkt As Boolean = False
        Dim missedBaseUp As Boolean = False
        Select Case no

            Case 1
                ' For the TktKasan and Kasan slots, missing means the combo is Enabled and the
                ' detail is Nothing.
                If IsNothing(tktDetail) AndAlso icmb_TktKasan_m1.Enabled Then
                    missedTkt = True
                End If
                ' The BaseKasan slot is judged by its combo Text being "加算あり" instead of by
                ' Enabled, so any other text never counts as missing.
                If IsNothing(baseUpDetail) AndAlso icmb_BaseKasan_m1.Text = "加算あり" Then
                    missedBaseUp = True
                End If
                If IsNothing(detail) AndAlso icmb_Kasan_m1.Enabled Then
                    missed = True
                End If
            Case 2
                If IsNothing(tktDetail) AndAlso icmb_TktKasan_m2.Enabled Then
                    missedTkt = True
                End If
                If IsNothing(baseUpDetail) AndAlso icmb_BaseKasan_m2.Text = "加算あり" Then
                    missedBaseUp = True
                End If
                If IsNothing(detail) AndAlso icmb_Kasan_m2.Enabled Then
                    missed = True
                End If
            Case 3
                If IsNothing(tktDetail) AndAlso icmb_TktKasan_m3.Enabled Then
                    missedTkt = True
                End If
                If IsNothing(baseUpDetail) AndAlso icmb_BaseKasan_m3.Text = "加算あり" Then
                    missedBaseUp = True
                End If
                If IsNothing(detail) AndAlso icmb_Kasan_m3.Enabled Then
                    missed = True
                End If
        End Select

        ' With Tokutei, the three flags give seven messages, one for each combination that is not
        ' empty. All three missing gives WK0088; Kasan and TktKasan gives WK0089; Kasan and
        ' BaseKasan gives WK0090; Kasan only gives WK0091; TktKasan and BaseKasan gives WK0092;
        ' TktKasan only gives WK0055; BaseKasan only gives WK0093.
        If officeService.IsTokuteiSyogukaizen = True Then
            '特定処遇改善加算の場合
            If missed Then
                If missedTkt Then
                    If missedBaseUp Then
                        MessageBoxViewer.ShowDialog("WK0088")
                        Return False
                    End If
                End If
            End If

            If missed Then
                If missedTkt AndAlso Not missedBaseUp Then
                    MessageBoxViewer.ShowDialog("WK0089")
                    Return False
                End If
            End If

            If missed AndAlso Not missedTkt Then
                If missedBaseUp Then
                    MessageBoxViewer.ShowDialog("WK0090")
                    Return False
                End If
            End If

            If missed AndAlso Not missedTkt AndAlso Not missedBaseUp Then
                MessageBoxViewer.ShowDialog("WK0091")
                Return False
            End If

            If Not missed Then
                If missedTkt Then
                    If missedBaseUp Then
                        MessageBoxViewer.ShowDialog("WK0092")
                        Return False
                    End If
                End If
            End If

            If Not missed Then
                If missedTkt AndAlso Not missedBaseUp Then
                    MessageBoxViewer.ShowDialog("WK0055")
                    Return False
                End If
            End If

            If Not missed AndAlso Not missedTkt Then
                If missedBaseUp Then

                    MessageBoxViewer.ShowDialog("WK0093")
                    Return False
                End If
            End If

        Else
            '特定処遇改善加算以外の場合
            If missed Then
                If missedBaseUp Then

                    MessageBoxViewer.ShowDialog("WK0094")
                    Return False
                End If
            End If

            If missed AndAlso Not missedBaseUp Then

                MessageBoxViewer.ShowDialog("WK0095")

                Return False
            End If


            If Not missed Then
                If missedBaseUp Then

                    MessageBoxViewer.ShowDialog("WK0093")
                    Return False
                End If
            End If
        End If
        ' This point is reached only when no combination above matched, that is, when no required
        ' slot is missing.
        Return True

    End Function

#End Region

End Class
End Namespace
