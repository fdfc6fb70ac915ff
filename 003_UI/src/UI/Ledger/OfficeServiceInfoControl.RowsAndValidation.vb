Imports Business.Common.ApplicationUtil
Imports Business.Common.ErrorMessage
Imports Business.Common.ApplicationUtil.ApplicationConst
Imports Business.Ledger.MOffice.TO
Imports Business.Master.TO
Imports Business.ControlMaster.TO
Imports Controller.Ledger

Namespace UI.Ledger
Partial Public Class OfficeServiceInfoControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' 事業所サービスデータを表示する
    ''' </summary>
    ''' <param name="officeService">事業所サービス</param>
    ''' <remarks></remarks>
    Private Sub SetOfficeServiceData(ByVal officeService As OfficeService)
        ' The kind is read first because both the type combo and the kind combo are matched from
        ' it, and the type taken here may be remapped before it is matched.
        Dim officeServiceKind As ServiceKind = officeService.GetServiceKind
        Dim officeServiceType As ServiceType = officeServiceKind.GetServiceType

        ' Two type values are remapped before the type combo is searched, so a service of either
        ' type selects the entry of the mapped type. If no combo code equals the mapped value, the
        ' type selection is left as it was.
        If officeServiceType = ServiceType.SYUUTYU6 Then
            officeServiceType = CType("4", ServiceType)
        End If

        If officeServiceType = ServiceType.HOIKUSYO Then
            officeServiceType = ServiceType.GENERAL
        End If

        ' The type's string form is compared with each entry's code. The loop does not exit on a
        ' match, so if codes repeat, the last matching entry stays selected.
        Dim serviceTypeLength As Integer = icmb_ServiceType.Items.Count - 1
        For i As Integer = 0 To serviceTypeLength
            Dim typeCodeName As CodeName = icmb_ServiceType.SubItems(i)
            If CStr(officeServiceType).Equals(typeCodeName.GetCode) Then
                icmb_ServiceType.SelectedIndex = i
            End If
        Next

        ' Kind entries are matched on the kind code alone, also without exiting early, so
        ' duplicate codes resolve to the last match.
        Dim officeKindCode As String = officeServiceKind.GetServiceKindCode
        Dim serviceKindLength As Integer = icmb_ServiceKind.Items.Count - 1
        For i As Integer = 0 To serviceKindLength
            Dim serviceKindCmb As ServiceKind = icmb_ServiceKind.SubItems(i)
            If officeKindCode.Equals(serviceKindCmb.GetServiceKindCode) Then
                icmb_ServiceKind.SelectedIndex = i
            End If
        Next

        idt_StartNengetsu.JapaneseDate = Util.DateUtil.ToJapaneseMonth(officeService.GetStartMonth)
        idt_EndNengetsu.JapaneseDate = Util.DateUtil.ToJapaneseMonth(officeService.GetEndMonth)
        ' For kinds that take no discount the box is emptied, so a rate from a previously shown
        ' service does not stay visible.
        If officeServiceKind.CanInputDiscount Then
            inm_Waribiki.Text = officeService.GetDiscountRate.ToString()
        Else
            inm_Waribiki.Text = String.Empty
        End If

        '特別区入力設定をコンボボックスにセット
        If officeService.GetSpecialAdder.Equals("1") Then
            ' A special adder of "1" takes precedence over every other area setting and selects a
            ' fixed position. These fixed indexes depend on the order of the area combo's entries.
            icmb_ChiikiKubun.SelectedIndex = 8
        ElseIf officeService.GetAreaStatus.Equals("2") AndAlso officeService.GetScaleStatus.Equals("2") Then
            ' When area status and scale status are both "2", the index depends on the kind code.
            ' The three listed codes get the same fixed entry as the special adder, and every
            ' other code gets the next one.
            Select Case officeService.GetServiceKindCode
                Case "79", "68", "69"
                    icmb_ChiikiKubun.SelectedIndex = 8
                Case Else
                    icmb_ChiikiKubun.SelectedIndex = 9
            End Select
        Else
            ' Otherwise the first entry whose sub-item equals the stored area type is selected.
            ' With no match the previous selection remains.
            Dim areaTypeLength As Integer = icmb_ChiikiKubun.Items.Count - 1
            For i As Integer = 0 To areaTypeLength
                If icmb_ChiikiKubun.SubItems(i).Equals(officeService.GetAreaType) Then
                    icmb_ChiikiKubun.SelectedIndex = i
                    Exit For
                End If
            Next

            ' An empty area type also resets the second area combo to its first entry.
            If officeService.GetAreaType.Equals("") Then
                icmb_ChiikiKubunSougou.SelectedIndex = 0
            End If
        End If

        ' This is the same first-match lookup, stopping at the first hit and leaving the selection
        ' unchanged when nothing matches.
        Dim TokuteiJigyousyoLength As Integer = icmb_TokuteiJigyousyo.Items.Count - 1
        For i As Integer = 0 To TokuteiJigyousyoLength
            If icmb_TokuteiJigyousyo.SubItems(i).Equals(officeService.GetTokuteiJigyousyo) Then
                icmb_TokuteiJigyousyo.SelectedIndex = i
                Exit For
            End If
        Next

        Dim syogukaizenLength As Integer = icmb_Syogukaizen.Items.Count - 1
        For i As Integer = 0 To syogukaizenLength
            ' When RiyouTeiinKbn is non-empty, an entry matches only on the two codes joined
            ' together; for example, "2" and "1" match only sub-item "21". Continue For skips the
            ' plain comparison below, so in that case the bare code alone never selects an entry.
            If Not IsNothing(officeService) AndAlso Not String.IsNullOrEmpty(officeService.GetRiyouTeiinKbn) Then
                If icmb_Syogukaizen.SubItems(i).ToString = officeService.GetSyogukaizen() & officeService.GetRiyouTeiinKbn() Then
                    icmb_Syogukaizen.SelectedIndex = i
                    Exit For
                Else
                    Continue For
                End If
            End If

            ' This is reached only when RiyouTeiinKbn is empty, and then the sub-item must equal
            ' the stored code by itself.
            If icmb_Syogukaizen.SubItems(i).Equals(officeService.GetSyogukaizen) Then
                icmb_Syogukaizen.SelectedIndex = i
                Exit For
            End If
        Next

        ' This is a first-match lookup; the selection is unchanged when the stored code is not in
        ' the combo.
        Dim tokuteiSyogukaizenLength As Integer = icmb_Tokuteisyogukaizen.Items.Count - 1
        For i As Integer = 0 To tokuteiSyogukaizenLength
            If icmb_Tokuteisyogukaizen.SubItems(i).Equals(officeService.GetTokuteiSyogukaizen) Then
                icmb_Tokuteisyogukaizen.SelectedIndex = i
                Exit For
            End If
        Next

        ' This is a first-match lookup, the same as the one above.
        Dim BaseupSienLength As Integer = icmb_BaseupSien.Items.Count - 1
        For i As Integer = 0 To BaseupSienLength
            If icmb_BaseupSien.SubItems(i).Equals(officeService.GetBaseupSien) Then
                icmb_BaseupSien.SelectedIndex = i
                Exit For
            End If
        Next

        ' Only the "ari" radio is set here, so the paired radio button is left to the group's own
        ' exclusivity.
        rdo_SyahukuAri.Checked = officeService.IsSocialWelfareReduction
    End Sub

    ''' <summary>
    ''' 食費・居住費実費を表示する
    ''' </summary>
    ''' <param name="officeService">事業所サービス</param>
    ''' <remarks></remarks>
    Private Sub SetSyokuhiKyojuhiRealData(ByVal officeService As OfficeService)
        ' The six saved amounts are copied into the shared foodResidentBaseCost holder only when
        ' the kind allows them. Otherwise all six are zeroed so that costs from a previously shown
        ' kind do not carry over.
        If officeService.GetServiceKind.CanSetFoodResidentCost Then
            Dim foodResidentCostTO As OfficeServiceFoodResidentBaseCost = officeService.GetFoodResidentCost
            foodResidentBaseCost.SetFoodCost(foodResidentCostTO.GetFoodCost)
            foodResidentBaseCost.SetUnitPrivateRoomCost(foodResidentCostTO.GetUnitPrivateRoomCost)
            foodResidentBaseCost.SetUnitSemiPrivateRoomCost(foodResidentCostTO.GetUnitSemiPrivateRoomCost)
            foodResidentBaseCost.SetPrivateRoomCost(foodResidentCostTO.GetPrivateRoomCost)
            foodResidentBaseCost.SetLargeRoomCost(foodResidentCostTO.GetLargeRoomCost)
            foodResidentBaseCost.SetLargeRoomDeductCost(foodResidentCostTO.GetLargeRoomDeductCost)
        Else
            foodResidentBaseCost.SetFoodCost(0)
            foodResidentBaseCost.SetUnitPrivateRoomCost(0)
            foodResidentBaseCost.SetUnitSemiPrivateRoomCost(0)
            foodResidentBaseCost.SetPrivateRoomCost(0)
            foodResidentBaseCost.SetLargeRoomCost(0)
            foodResidentBaseCost.SetLargeRoomDeductCost(0)
        End If
    End Sub

    ''' <summary>
    ''' 食費・居住費の標準額を表示する
    ''' </summary>
    ''' <param name="targetKind">サービス種類</param>
    ''' <remarks></remarks>
    Private Sub SetSyokuhiKyojuhiRealDefaultData(ByVal targetKind As ServiceKind)
        ' This mirrors SetSyokuhiKyojuhiRealData, but the amounts come from the standard table
        ' through GetFoodResidentBaseCost instead of a saved service, which is why it takes a
        ' kind.
        If targetKind.CanSetFoodResidentCost Then
            Dim dataController As OfficeLedgerDataController = New OfficeLedgerDataController()
            ' GetFoodResidentBaseCost reads the selected entry of the type combo, so a type must
            ' already be selected when this runs.
            Dim foodResidentCostTO As OfficeServiceFoodResidentBaseCost = GetFoodResidentBaseCost(targetKind.GetServiceKindCode)
            foodResidentBaseCost.SetFoodCost(foodResidentCostTO.GetFoodCost)
            foodResidentBaseCost.SetUnitPrivateRoomCost(foodResidentCostTO.GetUnitPrivateRoomCost)
            foodResidentBaseCost.SetUnitSemiPrivateRoomCost(foodResidentCostTO.GetUnitSemiPrivateRoomCost)
            foodResidentBaseCost.SetPrivateRoomCost(foodResidentCostTO.GetPrivateRoomCost)
            foodResidentBaseCost.SetLargeRoomCost(foodResidentCostTO.GetLargeRoomCost)
            foodResidentBaseCost.SetLargeRoomDeductCost(foodResidentCostTO.GetLargeRoomDeductCost)
        Else
            foodResidentBaseCost.SetFoodCost(0)
            foodResidentBaseCost.SetUnitPrivateRoomCost(0)
            foodResidentBaseCost.SetUnitSemiPrivateRoomCost(0)
            foodResidentBaseCost.SetPrivateRoomCost(0)
            foodResidentBaseCost.SetLargeRoomCost(0)
            foodResidentBaseCost.SetLargeRoomDeductCost(0)
        End If
    End Sub

    ''' <summary>
    ''' 食費・居住費の標準額を取得する
    ''' </summary>
    ''' <param name="kindCode">サービス種類コード</param>
    ''' <returns>食費・居住費の標準額</returns>
    ''' <remarks></remarks>
    Private Function GetFoodResidentBaseCost(ByVal kindCode As String) As OfficeServiceFoodResidentBaseCost
        'サービス提供年月設定
        Dim selectedTypeCode As CodeName = icmb_ServiceType.SubItems.Item(icmb_ServiceType.SelectedIndex)
        ' The period handed to the controller is chosen from the selected type code; all four
        ' listed codes map to the same value, and any other code leaves the string as initialized.
        ' The line above indexes SubItems with SelectedIndex, so an entry must be selected.
        Dim serviceProvidePeriod As String = ""
        Select Case selectedTypeCode.GetCode
            Case "1"
                serviceProvidePeriod = "20260801"
            Case "2"
                serviceProvidePeriod = "20260801"
            Case "3"
                serviceProvidePeriod = "20260801"
            Case "4"
                serviceProvidePeriod = "20260801"
        End Select

        ' The controller's result is returned unchecked, and both callers read its members
        ' directly.
        Dim dataController As OfficeLedgerDataController = New OfficeLedgerDataController
        Dim defaultServiceCostList As OfficeServiceFoodResidentBaseCost = dataController.GetFoodResidentBaseCost(kindCode, serviceProvidePeriod)

        Return defaultServiceCostList
    End Function

    ''' <summary>
    ''' 指定した行に移動する
    ''' </summary>
    ''' <param name="rowIndex">行番号</param>
    ''' <remarks>事業所サービス一覧から操作する場合に、指定した行番号に基づいて行を移動する</remarks>
    Private Sub SelectServiceInfoRow(ByVal rowIndex As Integer)
        ' The selection is cleared first so that only the target row ends up selected.
        spr_ServiceList.ClearSelection()
        spr_ServiceList.Rows(rowIndex).Selected = True

        ' The Delete button follows IsRecentService, so it is enabled only for the first row of a
        ' run of same-kind services.
        If IsRecentService(rowIndex) Then
            btn_Delete.Enabled = True
        Else
            btn_Delete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 指定した事業所サービスの行に移動する
    ''' </summary>
    ''' <param name="officeService">事業所サービス</param>
    ''' <remarks>外部から操作する場合に、指定した事業所サービスに基づいて行を移動する</remarks>
    Private Sub SelectServiceInfoRow(ByVal officeService As OfficeService)
        ' Cells(17) holds the OfficeService object itself, and Cells(2) holds the displayed start
        ' month. That month is converted back to the stored form and compared together with the
        ' kind code, and the first matching row wins.
        For index As Integer = 0 To spr_ServiceList.RowCount - 1
            Dim rowKindCode As String = DirectCast(spr_ServiceList.Rows(index).Cells(17).Value, OfficeService).GetServiceKindCode
            Dim startMonth As String = Util.DateUtil.ToDominicalMonth(spr_ServiceList.Rows(index).Cells(2).Value.ToString)
            If rowKindCode.Equals(officeService.GetServiceKindCode) AndAlso startMonth.Equals(officeService.GetStartMonth) Then
                SelectServiceInfoRow(index)

                ' Rows past the eighth are scrolled so the match appears eight rows below the top;
                ' for example, index 10 makes row 3 the first displayed row.
                If Not (index <= 7) Then
                    spr_ServiceList.FirstDisplayedScrollingRowIndex = index - 7
                End If

                Return
            End If
        Next

        ' When no row matches, the first row is selected.
        SelectServiceInfoRow(0)
        btn_Delete.Enabled = True
    End Sub

    ''' <summary>
    ''' 事業所一覧上で選択している事業所サービスを取得する
    ''' </summary>
    ''' <returns>事業所サービス</returns>
    ''' <remarks></remarks>
    Private Function GetSelectedOfficeService() As OfficeService
        ' This uses the grid's current row, which the Selected flags set by SelectServiceInfoRow
        ' do not move, so it can differ from the highlighted row.
        Dim selectedIndex As Integer = spr_ServiceList.CurrentRow.Index
        Return DirectCast(spr_ServiceList.Rows(selectedIndex).Cells(17).Value, OfficeService)
    End Function

    ''' <summary>
    ''' 同じIDのサービス種類コードと開始年月を持つサービスが存在するかどうかを取得する
    ''' </summary>
    ''' <param name="officeService">事業所サービス</param>
    ''' <returns>存在する場合はTrue、存在しない場合はFalse</returns>
    ''' <remarks>
    ''' 介護予防支援と居宅介護支援は同じIDを持つので、今回はそれに対応するため
    ''' </remarks>
    Private Function HasSameService(ByVal officeService As OfficeService) As Boolean
        ' Type, kind code and start month must all match. Two services that share a kind code but
        ' differ in type are therefore not treated as the same, and the loop returns at the first
        ' match.
        For index As Integer = 0 To spr_ServiceList.RowCount - 1
            Dim rowService As OfficeService = DirectCast(spr_ServiceList.Rows(index).Cells(17).Value, OfficeService)
            Dim rowServiceType As ServiceType = rowService.GetServiceKind.GetServiceType
            Dim rowKindCode As String = rowService.GetServiceKindCode
            Dim startMonth As String = rowService.GetStartMonth

            If rowServiceType = officeService.GetServiceKind().GetServiceType AndAlso _
               rowKindCode.Equals(officeService.GetServiceKindCode) AndAlso _
               startMonth.Equals(officeService.GetStartMonth) Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' 指定された行の事業所サービスが最新かどうかを取得する
    ''' </summary>
    ''' <param name="index">行インデックス</param>
    ''' <returns>最新の場合はTrue、最新でない場合はFalse</returns>
    ''' <remarks>削除処理を行うときに使用する</remarks>
    Private Function IsRecentService(ByVal index As Integer) As Boolean
        ' Row 0, and any negative index, always counts as recent without consulting the list.
        If index <= 0 Then
            Return True
        End If

        ' The office's service list is read by the grid row index, so this relies on the rows
        ' being in list order. For example, if entries 2 and 3 share kind code and type, index 3
        ' returns False while index 2 is compared with entry 1.
        Dim serviceList As IList = currentOffice.GetOfficeServices()
        Dim currentServiceKind As ServiceKind = DirectCast(serviceList(index), OfficeService).GetServiceKind
        Dim oldServiceKind As ServiceKind = DirectCast(serviceList(index - 1), OfficeService).GetServiceKind
        If currentServiceKind.GetServiceKindCode.Equals(oldServiceKind.GetServiceKindCode) AndAlso _
           currentServiceKind.GetServiceType = oldServiceKind.GetServiceType Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' データチェック時の背景色をセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckData()
        '背景色をホワイトに設定
        SetAllControlBackColor(Color.White)

        'サービス種類のチェック(必須チェック)
        UIDataValidator.CheckRequire(icmb_ServiceType)
        ' Each validator or explicit check throws InvalidDataException on the first failure, so
        ' later checks run only when all earlier ones passed. Reaching this point means the type
        ' combo is filled, and its colour is reset.
        SetComboBoxBackColor(Color.White, icmb_ServiceType)

        '種類のチェック(必須チェック)
        UIDataValidator.CheckRequire(icmb_ServiceKind)
        SetComboBoxBackColor(Color.White, icmb_ServiceKind)

        '開始年月のチェック(開始年月：必須チェック)
        UIDataValidator.CheckRequire(idt_StartNengetsu)
        ' The kind list returned for the selected code and type must not be empty. The start month
        ' of its last entry, with "01" appended as the day, becomes the lower limit for the start
        ' month.
        Dim selectedKind As ServiceKind = GetSelectedServiceKind()
        Dim dataController As OfficeLedgerDataController = New OfficeLedgerDataController()
        Dim serviceKindList As IList = dataController.GetServiceKinds(selectedKind.GetServiceKindCode, selectedKind.GetServiceType)
        Dim startMonth As String = DirectCast(serviceKindList(serviceKindList.Count - 1), ServiceKind).GetStartMonth
        UIDataValidator.CheckStartRange(idt_StartNengetsu, startMonth & "01")
        Dim fromDominical As String = Util.DateUtil.ToDominicalMonth(idt_StartNengetsu.JapaneseDate)
        ' These are string comparisons, so they order months correctly only while both sides use
        ' the same fixed-width digit form. A start later than the kind's end month raises WK0010,
        ' which shows that end month.
        If fromDominical.CompareTo(selectedKind.GetEndMonth) > 0 Then
            idt_StartNengetsu.ComboColor = Color.Pink
            Throw New InvalidDataException("WK0010", New String() {Util.DateUtil.ToJapaneseMonth(selectedKind.GetEndMonth())}, _
                                                    DirectCast(idt_StartNengetsu, Control))
        End If

        '条件・変更されたサービス種類の指定サービスがすでにあった場合に条件・変更された期間とかぶっていたらエラー
        Dim selectedType As ServiceType = selectedKind.GetServiceType
        Dim code As String = selectedKind.GetServiceKindCode()

        ' A new start month is rejected with WK0011 if any existing service of the same code and
        ' type starts later. As a result, a period can only begin at or after the latest start of
        ' its kind.
        For Each existingOfficeService As OfficeService In currentOffice.GetOfficeServices()
            Dim existingServiceKind As ServiceKind = existingOfficeService.GetServiceKind()
            Dim existingType As ServiceType = existingServiceKind.GetServiceType
            Dim existingCode As String = existingServiceKind.GetServiceKindCode()

            'すでにあったと判断する条件：サービス種類コードが同じで、サービス種類も同じで、条件・変更された開始年月が既存の開始年月以前
            If code.Equals(existingCode) AndAlso selectedType = existingType AndAlso
               existingOfficeService.GetStartMonth().CompareTo(fromDominical) > 0 Then
                idt_StartNengetsu.ComboColor = Color.Pink
                Throw New InvalidDataException("WK0011", DirectCast(idt_StartNengetsu, Control))
            End If
        Next

        '終了年月
        UIDataValidator.CheckRequire(idt_EndNengetsu)

        ' The end month is converted here because the range, ordering and cutoff checks below all
        ' compare against it.
        Dim toDominical As String = Util.DateUtil.ToDominicalMonth(idt_EndNengetsu.JapaneseDate)
        '施行日(2015年4月)のチェック
        UIDataValidator.CheckEndRange201504(idt_EndNengetsu, "201504")

        '開始年月と終了年月を比較する
        If fromDominical.CompareTo(toDominical) > 0 Then
            ' A start month after the end month is rejected, and only the end control is marked.
            idt_EndNengetsu.ComboColor = Color.Pink
            Throw New InvalidDataException("WK0012", DirectCast(idt_EndNengetsu, Control))
        End If

        '終了年月とレジストリのサービスの終了年月を比較する
        If toDominical.CompareTo(selectedKind.GetEndMonth) > 0 Then
            ' The end month may not pass the selected kind's own end month; the message shows that
            ' limit.
            idt_EndNengetsu.ComboColor = Color.Pink
            Throw New InvalidDataException("WK0013", New String() {Util.DateUtil.ToJapaneseMonth(selectedKind.GetEndMonth())}, _
                                                    DirectCast(idt_EndNengetsu, Control))
        End If

        'サービス再編の各サービスについてチェック
        Dim serviceKindCodeList = New String() {"13", "14", "43", "46", "63", "64", "AF"}

        ' And binds tighter than OrElse, so the inner condition reads: code not in the list, or
        ' (code in the list and start at or after the later cutoff). Listed codes that start
        ' before that cutoff skip this check and are handled by the WK0108 check instead.
        If selectedKind.IsSyogukaizen Then
            '開始年月が202405以前且つ終了年月が202406以降(対象期間に施行日を跨いでいる)の場合、エラー
            If Not serviceKindCodeList.Contains(selectedKind.GetServiceKindCode) _
                    OrElse
                    serviceKindCodeList.Contains(selectedKind.GetServiceKindCode) _
                    And fromDominical >= "202606" Then
                ' A period that starts on or before the month before the earlier cutoff and ends
                ' on or after that cutoff crosses it, so both date controls are marked and WK0101
                ' is raised.
                If fromDominical <= "202405" AndAlso toDominical >= "202406" Then
                    idt_StartNengetsu.ComboColor = Color.Pink
                    idt_EndNengetsu.ComboColor = Color.Pink
                    Throw New InvalidDataException("WK0101", _
                                                    DirectCast(idt_StartNengetsu, Control))
                End If
            End If
        End If

        ' Listed codes that start before the later cutoff must also end before it; a period
        ' reaching past that cutoff is rejected with WK0108, which shows the code and kind name.
        If serviceKindCodeList.Contains(selectedKind.GetServiceKindCode) _
            AndAlso toDominical >= "202606" _
            AndAlso fromDominical < "202606" Then
            idt_EndNengetsu.ComboColor = Color.Pink
            Throw New InvalidDataException("WK0108", New String() {selectedKind.GetServiceKindCode() & ":" & selectedKind.GetServiceKindName()}, _
                                                  DirectCast(idt_EndNengetsu, Control))
        End If

        '割引のチェック
        If selectedKind.CanInputDiscount Then
            ' The discount must lie between 0 and 99 inclusive, and only kinds that accept a
            ' discount are checked.
            UIDataValidator.CheckRange(inm_Waribiki, 0, 99, "WKN008")
        End If

        '地域区分のチェック=「1:あり」の場合にはコンボボックスの選択チェック
        If selectedKind.GetAreaUnitPriceType = "1" Then
            ' The area combo is required only when the kind's area unit price type is "1".
            UIDataValidator.CheckRequire(icmb_ChiikiKubun)
        End If

        '特定事業所加算のチェック
        If selectedKind.IsTokuteiJigyousyo Then
            UIDataValidator.CheckRequire(icmb_TokuteiJigyousyo)
        End If

        ' This uses the same grouping as the earlier check, so the combo is required only for
        ' unlisted codes, or for listed codes starting at or after the later cutoff.
        If selectedKind.IsSyogukaizen Then
            If Not serviceKindCodeList.Contains(selectedKind.GetServiceKindCode) _
                    OrElse
                    serviceKindCodeList.Contains(selectedKind.GetServiceKindCode) _
                    And fromDominical >= "202606" Then
                UIDataValidator.CheckRequire(icmb_Syogukaizen)
            End If
        End If

        ' These two combos are required only for starts before the earlier cutoff; later starts
        ' may leave them empty.
        If fromDominical < "202406" Then
            '特養待遇改善のチェック
            If selectedKind.IsTokuteiSyogukaizen Then
                UIDataValidator.CheckRequire(icmb_Tokuteisyogukaizen)
            End If

            'ベースアップ支援加算のチェック
            If selectedKind.IsBaseupSien Then
                UIDataValidator.CheckRequire(icmb_BaseupSien)
            End If

        End If

        If selectedKind.IsSyogukaizen Then
            If Not serviceKindCodeList.Contains(selectedKind.GetServiceKindCode) _
                    OrElse
                    serviceKindCodeList.Contains(selectedKind.GetServiceKindCode) _
                    And fromDominical >= "202606" Then
                ' Under the same grouping as the required check above, a selection exists here.
                ' GetTkyEndYm looks up the last valid month for the selected code, and the end
                ' month is compared with it.
                Dim syogukaizenEndYm As String = dataController.GetTkyEndYm(CStr(Me.icmb_Syogukaizen.SubItems(Me.icmb_Syogukaizen.SelectedIndex)))
                ' For starts before the earlier cutoff, an end month past that limit raises
                ' WK0083.
                If fromDominical < "202406" Then
                    If toDominical.CompareTo(syogukaizenEndYm) > 0 Then
                        idt_EndNengetsu.ComboColor = Color.Pink
                        icmb_Syogukaizen.BackColor = Color.Pink
                        idt_EndNengetsu.Focus()
                        Throw New InvalidDataException("WK0083", DirectCast(idt_EndNengetsu, Control))
                    End If
                End If

                ' For starts between the two cutoffs, the same limit raises WK0105 instead.
                If "202405" < fromDominical _
                AndAlso fromDominical < "202606" Then
                    If toDominical.CompareTo(syogukaizenEndYm) > 0 Then
                        idt_EndNengetsu.ComboColor = Color.Pink
                        icmb_Syogukaizen.BackColor = Color.Pink
                        idt_EndNengetsu.Focus()
                        Throw New InvalidDataException("WK0105", DirectCast(idt_EndNengetsu, Control))
                    End If
                End If

                Dim syogukaizen As String = Me.icmb_Syogukaizen.SubItems(Me.icmb_Syogukaizen.SelectedIndex).ToString()
                ' With the non-short-circuit And, all three comparisons are evaluated. The rule
                ' applies when the start lies between the cutoffs and the end reaches the later
                ' cutoff: code A6 must have "1" selected, and every other code must have "9", "A"
                ' or "1".
                If "202405" < fromDominical _
                And fromDominical < "202606" _
                And toDominical > "202605" Then
                    If code = "A6" And "1" <> syogukaizen Then
                        idt_EndNengetsu.ComboColor = Color.Pink
                        icmb_Syogukaizen.BackColor = Color.Pink
                        idt_EndNengetsu.Focus()
                        Throw New InvalidDataException("WK0107", DirectCast(idt_EndNengetsu, Control))
                    Else
                        If "9" <> syogukaizen And "A" <> syogukaizen And "1" <> syogukaizen Then
                            idt_EndNengetsu.ComboColor = Color.Pink
                            icmb_Syogukaizen.BackColor = Color.Pink
                            idt_EndNengetsu.Focus()
                            Throw New InvalidDataException("WK0107", DirectCast(idt_EndNengetsu, Control))
                        End If
                    End If
                End If
            End If
        End If

        If fromDominical < "202406" Then
            ' For starts before the earlier cutoff, choosing "1", "3" or "4" in the first combo
            ' together with "2" or "3" in the specific combo is rejected with WK0053, and both
            ' combos are marked.
            If selectedKind.IsSyogukaizen AndAlso selectedKind.IsTokuteiSyogukaizen Then
                If CStr(icmb_Syogukaizen.SubItems(Me.icmb_Syogukaizen.SelectedIndex)).Equals("1") _
                    OrElse CStr(icmb_Syogukaizen.SubItems(Me.icmb_Syogukaizen.SelectedIndex)).Equals("3") _
                    OrElse CStr(icmb_Syogukaizen.SubItems(Me.icmb_Syogukaizen.SelectedIndex)).Equals("4") Then
                    If CStr(icmb_Tokuteisyogukaizen.SubItems(Me.icmb_Tokuteisyogukaizen.SelectedIndex)).Equals("2") _
                        OrElse CStr(icmb_Tokuteisyogukaizen.SubItems(Me.icmb_Tokuteisyogukaizen.SelectedIndex)).Equals("3") Then
                        icmb_Syogukaizen.BackColor = Color.Pink
                        icmb_Tokuteisyogukaizen.BackColor = Color.Pink
                        icmb_Syogukaizen.Focus()
                        Throw New InvalidDataException("WK0053", DirectCast(icmb_Syogukaizen, Control))
                    End If
                End If
            End If

            ' The same first-combo values combined with "2" in the base-up combo are rejected with
            ' WK0098.
            If selectedKind.IsSyogukaizen AndAlso selectedKind.IsBaseupSien Then
                If CStr(icmb_Syogukaizen.SubItems(Me.icmb_Syogukaizen.SelectedIndex)).Equals("1") _
                    OrElse CStr(icmb_Syogukaizen.SubItems(Me.icmb_Syogukaizen.SelectedIndex)).Equals("3") _
                    OrElse CStr(icmb_Syogukaizen.SubItems(Me.icmb_Syogukaizen.SelectedIndex)).Equals("4") Then
                    If CStr(icmb_BaseupSien.SubItems(Me.icmb_BaseupSien.SelectedIndex)).Equals("2") Then
                        icmb_Syogukaizen.BackColor = Color.Pink
                        icmb_BaseupSien.BackColor = Color.Pink
                        icmb_Syogukaizen.Focus()
                        Throw New InvalidDataException("WK0098", DirectCast(icmb_Syogukaizen, Control))
                    End If
                End If
            End If
        End If

        '201910より前に開始する場合のエラーチェック
        If selectedKind.IsTokuteiSyogukaizen AndAlso fromDominical.CompareTo("201910") < 0 Then
            ' For starts before this fixed month, specific combo values "2" and "3" are rejected
            ' with WK0052. Such starts also fall before the earlier cutoff, so this combo was
            ' required above.
            If (CStr(icmb_Tokuteisyogukaizen.SubItems(Me.icmb_Tokuteisyogukaizen.SelectedIndex)).Equals("2") OrElse
                CStr(icmb_Tokuteisyogukaizen.SubItems(Me.icmb_Tokuteisyogukaizen.SelectedIndex)).Equals("3")) Then
                idt_StartNengetsu.ComboColor = Color.Pink
                icmb_Tokuteisyogukaizen.BackColor = Color.Pink
                idt_StartNengetsu.Focus()
                Throw New InvalidDataException("WK0052", DirectCast(idt_StartNengetsu, Control))
            End If
        End If

        If selectedKind.IsBaseupSien AndAlso fromDominical.CompareTo("202210") < 0 Then
            ' Base-up value "2" is rejected with WK0097 for starts before its fixed month, and
            ' both the start control and the combo are marked.
            If CStr(icmb_BaseupSien.SubItems(Me.icmb_BaseupSien.SelectedIndex)).Equals("2") Then
                idt_StartNengetsu.ComboColor = Color.Pink
                icmb_BaseupSien.BackColor = Color.Pink
                idt_StartNengetsu.Focus()
                Throw New InvalidDataException("WK0097", DirectCast(idt_StartNengetsu, Control))
            End If
        End If

        If selectedKind.IsTokuteiJigyousyo AndAlso fromDominical.CompareTo("202104") < 0 Then
            ' Specific-office value "4" is rejected with WK0067 when the start is before its fixed
            ' month. This combo was already required above for kinds flagged IsTokuteiJigyousyo.
            If CStr(icmb_TokuteiJigyousyo.SubItems(Me.icmb_TokuteiJigyousyo.SelectedIndex)).Equals("4") Then
                idt_StartNengetsu.ComboColor = Color.Pink
                icmb_TokuteiJigyousyo.BackColor = Color.Pink
                idt_StartNengetsu.Focus()
                Throw New InvalidDataException("WK0067", DirectCast(idt_StartNengetsu, Control))
            End If
        End If
    End Sub

End Class
End Namespace
