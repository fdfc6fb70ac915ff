' Handles the detail-row side of the invoice input control. It copies a row chosen in the detail
' grid into the input area, decides which inputs are enabled, and looks up service master data for
' those decisions. A double-click or the up button runs SetMesaiSpreadToInputArea. That method
' asks IsEditOk for confirmation, fills the inputs through SetTOToForm, records the row with
' SetEditFlg and then locks the service selection controls. SetData hands in the shared
' styleInvoice that almost every method reads. AddSyoguksnService and
' AddSyoguksnServiceForFacilityType append one extra detail per service kind, or per kind and
' facility type, picked from the master by matching the office's syogukaizen setting.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "メソッド"
    ''' <summary>
    ''' Sets the enabled state of the service kind combo and its related buttons from the item
    ''' count, the style number and the grid row counts.
    ''' </summary>
    Private Sub SetServiceKindCode()

        ' With more than one item the combo starts enabled and is only locked in the two cases
        ' below. With exactly one item it is disabled, but retrieval and kagensan keep their
        ' state. With no items those two are disabled as well.
        If icmb_ServiceKindCode.Items.Count > 1 Then
            icmb_ServiceKindCode.Enabled = True
            ' Or does not short-circuit, and And groups the whole style test against the row
            ' count. So style "07" with an empty detail grid leaves the combo enabled.
            If (styleInvoice.GetBasicInfo().GetStyleNo() = "07" Or
                styleInvoice.GetBasicInfo().GetStyleNo() = "20" Or
                styleInvoice.GetBasicInfo().GetStyleNo() = "25" Or
                styleInvoice.GetBasicInfo().GetStyleNo() = "08") And
                spr_MeisaiList_Sheet1.RowCount > 0 Then
                icmb_ServiceKindCode.Enabled = False
            ElseIf (styleInvoice.GetBasicInfo().GetCreationType().Equals(String.Empty) AndAlso
                (styleInvoice.GetBasicInfo().GetStyleNo().Equals("03") Or
                styleInvoice.GetBasicInfo().GetStyleNo.Equals("14"))) Then '入力画面から選択してサービスを入力する場合のカレント年の3号、14号様式は変更不可
                icmb_ServiceKindCode.Enabled = False
            End If
        Else
            icmb_ServiceKindCode.Enabled = False
            If (icmb_ServiceKindCode.Items.Count = 0) Then
                btn_RetrievalButton.Enabled = False
                chk_Kagensan.Enabled = False
            End If
        End If
        ' This check is independent of the combo branches: an empty candidate list always disables
        ' the input button.
        If (spr_List_Sheet1.RowCount = 0) Then
            btn_Input.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Focus moves to the unit field even when the transfer exits early because the grid is empty
    ''' or the user declines.
    ''' </summary>
    Private Sub btn_Up_Click(sender As Object, e As EventArgs) Handles btn_Up.Click
        SetMesaiSpreadToInputArea()

        inm_UnitAge.Focus()
    End Sub

    Private Sub spr_MeisaiList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_MeisaiList.CellDoubleClick
        ' Header double-clicks return without cancelling, so the grid's own header handling still
        ' runs.
        If e.ColumnHeader Then
            Exit Sub
        End If
        ' In reference mode the event is cancelled and nothing is copied, so the row cannot be
        ' opened for editing.
        If (currentMode = PageMode.Reference) Then
            e.Cancel = True
            Exit Sub
        End If

        SetMesaiSpreadToInputArea()
        ' Cancelling after the transfer stops the grid from entering cell edit mode on the
        ' double-clicked cell.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Both branches rebuild the service code list, so the candidates always match the new kagensan
    ''' filter. Retrieval is usable only while the filter is off.
    ''' </summary>
    Private Sub chk_Kagensan_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Kagensan.CheckedChanged
        If chk_Kagensan.Checked = True Then
            btn_RetrievalButton.Enabled = False
            Me.optionCondition.SetOnlyKagensan(True)
        Else
            btn_RetrievalButton.Enabled = True
            Me.optionCondition.SetOnlyKagensan(False)
        End If
        SetServiceCodeList(GetSelectedServiceKind)
    End Sub

    ''' <summary>
    ''' Loads the active detail row into the input area and switches the screen into edit state. The
    ''' controls are locked at the end so that the service, its kind and the insurer cannot be
    ''' switched while the row is being changed.
    ''' </summary>
    Private Sub SetMesaiSpreadToInputArea()
        'グリッドの選択行に値がない場合
        If spr_MeisaiList_Sheet1.RowCount = 0 Then
            ' With no rows there is no active row to read, so nothing changes and no prompt is
            ' shown.
            Exit Sub
        End If
        ' A No answer in IsEditOk leaves the input area, the edit flag and the button states
        ' exactly as they were.
        If IsEditOk() = False Then
            Return
        End If
        ' Column 12 of the grid holds the DetailInfo object itself. It is kept in the
        ' editDetailInfo field because SetTOToForm reads the satellite flag from that field, so it
        ' must be assigned before SetTOToForm runs.
        editDetailInfo = CType(spr_MeisaiList_Sheet1.Cells(spr_MeisaiList_Sheet1.ActiveRowIndex, 12).Value, DetailInfo)

        '転記先保険者コンボボックスに値をセットする
        If editDetailInfo.GetUserAddress <> String.Empty AndAlso editDetailInfo.GetUserAddress <> "000000" Then
            ' An empty address or "000000" clears the insurer selection. Any other code is matched
            ' on SSHokensyaCD, and a code missing from the list selects index 0.
            cmb_ShisetsuInsurance.SelectedIndex = GetShisetsuInsuranceIndex(cmb_ShisetsuInsurance, editDetailInfo.GetUserAddress)
        Else
            cmb_ShisetsuInsurance.SelectedIndex = -1
        End If

        ' The input area is prepared for the row's service before SetTOToForm writes values into
        ' it, and SetLimitCount then uses the same service.
        SetInputArea(CType(spr_MeisaiList_Sheet1.Cells(spr_MeisaiList_Sheet1.ActiveRowIndex, 12).Value, DetailInfo).GetCareService())

        '選択された値をコントロールにセットする
        SetTOToForm(CType(spr_MeisaiList_Sheet1.Cells(spr_MeisaiList_Sheet1.ActiveRowIndex, 12).Value, DetailInfo))

        '限度品目数をセット
        SetLimitCount((CType(spr_MeisaiList_Sheet1.Cells(spr_MeisaiList_Sheet1.ActiveRowIndex, 12).Value, DetailInfo).GetCareService()))

        '変更ボタンクリック中フラグをセット
        SetEditFlg(spr_MeisaiList_Sheet1.ActiveRowIndex)

        '明細のスプレッドで選択した値を入力エリアに転記する
        '状態を変更する
        btn_Delete.Enabled = False
        ' While a row is being edited, the decision button is relabelled "クリア" and the delete
        ' button is disabled.
        btn_Decision.Text = "クリア"
        imsk_ServiceCode.Enabled = False
        chk_Kagensan.Enabled = False
        btn_Down.Enabled = True

        btn_Input.Enabled = False
        cmb_ShisetsuInsurance.Enabled = False

        'サービス種類非活性化
        icmb_ServiceKindCode.Enabled = False
        icmb_ExternalService.Enabled = False
        btn_RetrievalButton.Enabled = False

        'サービス候補一覧非活性化
        spr_List.Enabled = False

    End Sub

    ''' <summary>
    ''' Copies one DetailInfo into the input controls. IsWelfareTool queries the master and can
    ''' throw InvalidDataException "W071", which stops this method after some fields are already
    ''' filled.
    ''' </summary>
    Private Sub SetTOToForm(ByVal toDetailInfo As DetailInfo)
        'サービスコード入力エリアに値をセットする
        imsk_ServiceCode.Value = toDetailInfo.GetServiceCode

        'サービス名入力エリアに値をセットする
        lbl_ServiceMeisyo.Text = toDetailInfo.GetCareService.GetServiceName

        'サービス単位数入力エリアに値をセットする
        If IsWelfareTool(DirectCast(toDetailInfo.GetCareService(), Service).GetServiceKindCode(), DirectCast(toDetailInfo.GetCareService(), Service).GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm()) Then
            ' For a welfare tool the stored service unitage is shown; otherwise the per-item unit
            ' count is shown.
            inm_UnitAge.Value = toDetailInfo.GetServiceUnitage
        Else
            inm_UnitAge.Value = toDetailInfo.GetUnitage
        End If


        'サービス回数入力エリアに値をセットする
        inm_ServiceCount.Value = toDetailInfo.GetServiceCount

        '公費1～3の公費負担日数回数入力エリアに値をセットする
        inm_PublicExpenseCount1.Value = toDetailInfo.GetPublicExpenseCount(1)
        inm_PublicExpenseCount2.Value = toDetailInfo.GetPublicExpenseCount(2)
        inm_PublicExpenseCount3.Value = toDetailInfo.GetPublicExpenseCount(3)

        'サービス項目マスタ画面_検索条件項目タブの「加算区分」＝”2”または「地域区分」＝”2”または「規模区分」＝”2”の場合、単位数を表示
        If toDetailInfo.GetCareService().GetSearchConfiguration().GetSpecialAreaAdder() = "2" OrElse
            toDetailInfo.GetCareService().GetSearchConfiguration.GetOfficedivision = "2" AndAlso toDetailInfo.GetCareService().GetSearchConfiguration.GetScaledivision = "2" OrElse
            toDetailInfo.GetCareService.GetSearchConfiguration.GetAreaivision = "2" OrElse
            IsWelfareTool(toDetailInfo.GetServiceKindCode(), toDetailInfo.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm()) Then
            ' AndAlso binds tighter than OrElse, so this branch runs when the special area adder
            ' is "2", or when the office and scale divisions are both "2", or when the area
            ' division is "2", or when the service is a welfare tool. Otherwise the three
            ' public-expense unit fields keep their earlier values.
            inm_PublicExpenseServiceUnitage1.Value = toDetailInfo.GetPublicExpenseServiceUnitage(1)
            inm_PublicExpenseServiceUnitage2.Value = toDetailInfo.GetPublicExpenseServiceUnitage(2)
            inm_PublicExpenseServiceUnitage3.Value = toDetailInfo.GetPublicExpenseServiceUnitage(3)
        End If

        '集計情報 時間
        inm_CTime.Text = toDetailInfo.GetRecapitulationTime
        '集計情報 実施年月日
        imsk_RecapitulationDate.Text = toDetailInfo.GetRecapitulationDate
        '集計情報 福祉用具番号
        imsk_FukushiNo.Text = toDetailInfo.GetRecapitulationWelfareTools
        '集計情報 サテライト
        If editDetailInfo.GetRecapitulationSatellite = "1" Then
            ' Satellite "1" selects the right-hand radio button, and any other value, empty
            ' included, selects the left one.
            rdo_CTaniRight.Checked = True
        Else
            rdo_CTaniLeft.Checked = True
        End If
        '集計情報 割引率
        inm_CDiscount.Text = toDetailInfo.GetRecapitulationDiscountRate
        '集計情報 多床室フラグ
        If toDetailInfo.GetRecapitulationMultiFloorRoom <> String.Empty Then
            ' An empty value leaves the current selection alone. A value that matches no item
            ' selects index 0.
            icmb_TasyoSitsuReason.SelectedIndex = GetRecapitulationMultiFloorRoomIndex(icmb_TasyoSitsuReason, toDetailInfo.GetRecapitulationMultiFloorRoom)
        End If

        '受給者分
        '給付率
        inm_CareRate.Value = toDetailInfo.GetBenefitRate()
        '保険者分
        '被保険者負担分
        inm_HihokensyaAllotment.Value = toDetailInfo.GetUserCost()

    End Sub


    ''' <summary>
    ''' Does a linear search over the combo items, comparing the UserJusyochi stored in SubItems(1)
    ''' by SSHokensyaCD, and returns the first match. A miss, including an empty combo, also returns
    ''' 0, the same as a match on the first item.
    ''' </summary>
    Private Function GetShisetsuInsuranceIndex(combo As GrapeCity.Win.Editors.GcComboBox, sSHokensyaCD As String) As Integer
        Dim index As Integer = 0

        For i As Integer = 0 To combo.Items.Count - 1 Step 1
            If DirectCast(combo.Items(i).SubItems(1).Value, UserJusyochi).GetSSHokensyaCD = sSHokensyaCD Then
                index = i
                Return index
            End If
        Next

        Return index
    End Function

    ''' <summary>
    ''' Works the same as GetShisetsuInsuranceIndex, but compares the string in SubItems(1). For
    ''' example, a value found at item 2 returns 2, and an unknown value returns 0.
    ''' </summary>
    Private Function GetRecapitulationMultiFloorRoomIndex(combo As GrapeCity.Win.Editors.GcComboBox, recapitulationMultiFloorRoom As String) As Integer
        Dim index As Integer = 0

        For i As Integer = 0 To combo.Items.Count - 1 Step 1
            If CType(combo.Items(i).SubItems(1).Value, String) = recapitulationMultiFloorRoom Then
                index = i
                Return index
            End If
        Next

        Return index
    End Function

    ''' <summary>
    ''' isEdit makes the next IsEditOk call ask for confirmation, and editeRowNo remembers which
    ''' grid row the input area came from.
    ''' </summary>
    Private Sub SetEditFlg(ByVal rowNo As Integer)
        isEdit = True
        editeRowNo = rowNo
    End Sub

    ''' <summary>
    ''' Returns True without a prompt only when no row is being edited and the service code box is
    ''' enabled. In every other case message "C002" is shown, and only Yes returns True. For
    ''' example, while row 3 is being edited, opening row 5 first asks the user.
    ''' </summary>
    Private Function IsEditOk() As Boolean

        If isEdit Then
            If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.Yes Then
                Return True
            End If
            Return False
        Else
            If imsk_ServiceCode.Enabled Then
                Return True
            End If
            If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.Yes Then
                Return True
            End If
            Return False
        End If

    End Function

    ''' <summary>
    ''' 引数のサービス種類・サービス項目コードから介護保険の福祉用具かを判定します
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="yyyymm">サービス提供年月</param>
    ''' <returns>True:介護保険の福祉用具 False:上記以外</returns>
    ''' <remarks></remarks>
    Private Function IsWelfareTool(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As Boolean
        ' Finds the master record for the kind, item and month, and reports a welfare tool when
        ' its remarks condition is "03" or "06". A missing record is an error, not False.
        Dim dataCondroller As New Controller.Invoice.DataController()
        Dim messageArgument(0) As String
        Dim foundService As CareService
        Dim temporary As Object
        '地域生活支援事業の検索
        If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
            ' For style "27" the lookup goes to the enterprise service master keyed by the insurer
            ' code from GetSSHokensyaCD.
            Dim insuranceNo As String = String.Empty
            insuranceNo = GetSSHokensyaCD()
            temporary = dataCondroller.GetEnterpriseService(serviceKindCode, serviceItemCode, yyyymm, insuranceNo)
            foundService = CType(temporary, EnterpriseService)
            ' When no insurer-specific record exists, the lookup is retried with insurer code
            ' "000000".
            If IsNothing(foundService) = True Then
                temporary = dataCondroller.GetEnterpriseService(serviceKindCode, serviceItemCode, styleInvoice.GetBasicInfo.GetServiceYmm(), "000000")
                foundService = CType(temporary, EnterpriseService)
            End If
        Else
            temporary = dataCondroller.GetCareService(serviceKindCode, serviceItemCode, yyyymm)
            foundService = CType(temporary, CareService)
        End If
        If foundService Is Nothing Then
            ' The message argument joins kind and item with a hyphen, for example kind "11" and
            ' item "1111" give "11-1111".
            messageArgument(0) = serviceKindCode & "-" & serviceItemCode
            Throw New InvalidDataException("W071", messageArgument)
        End If

        If foundService.GetRemarksCondition() = "03" OrElse foundService.GetRemarksCondition() = "06" Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' 指定したサービス種類・サービス項目の検索条件オブジェクトを取得します
    ''' </summary>
    ''' <param name="officeNo">事業所番号</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceMonth">データ年月</param>
    ''' <returns>検索条件オブジェクト</returns>
    ''' <remarks></remarks>
    Private Function LoadServiceMasterSearchCondition(ByVal officeNo As String, ByVal serviceKindCode As String, ByVal serviceMonth As String) As ServiceMasterSearchCondition
        ' Creates a new configurator on each call and returns whatever its LoadSearchCondition
        ' gives for the office, kind and month.
        Dim condition As New SearchConditionConfigurator()
        Return condition.LoadSearchCondition(officeNo, serviceKindCode, serviceMonth)
    End Function

    ''' <summary>
    ''' When flgNext is set, the passed invoice is ignored and the stored one is kept. Outside
    ''' reference mode the added rows are removed from the stored invoice. The ByRef parameter
    ''' shadows the field, so Me. is needed to store it.
    ''' </summary>
    Public Sub SetData(ByRef styleInvoice As IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData
        If flgNext Then
            If currentMode = PageMode.Reference Then
                '20190722時点では照会モードの場合は何もしない
            Else
                RemoveSyoguksnService()
            End If
            Exit Sub
        End If
        ' The invoice is stored before SetGuide and SetControl run, and the screen switch control
        ' receives the mode and page count last.
        Me.styleInvoice = styleInvoice

        SetGuide(styleInvoice.GetBasicInfo().GetStyleNo())
        SetControl()

        Me.ctrl_ScreenSwitchControl.CurrentMode = currentMode
        Me.ctrl_ScreenSwitchControl.MaxPage = maxPage
    End Sub



    ''' <summary>
    ''' 外部サービスコンボボックス値変更時に、サービス種類一覧　サービス項目一覧を再設定します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub icmb_ExternalService_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icmb_ExternalService.SelectedIndexChanged
        ' With no selected item there is no kind to filter by, so the current list is kept.
        If IsNothing(icmb_ExternalService.SelectedItem) Then
            Exit Sub
        End If
        ' SubItems(1) of each combo item carries the ServiceKind object.
        Dim selectedKind As ServiceKind = DirectCast(DirectCast(icmb_ExternalService.SelectedItem, GrapeCity.Win.Editors.Items.ComboBoxItem).SubItems(1).Value, ServiceKind)

        ' The kagensan flag is copied from the checkbox together with the external kind, so the
        ' rebuilt list uses both current filters.
        optionCondition.SetOnlyKagensan(chk_Kagensan.Checked)
        optionCondition.SetExternalServiceKindCode(selectedKind.GetServiceKindCode())
        SetServiceCodeList(GetSelectedServiceKind)
    End Sub

    ''' <summary>
    ''' サービス種類コンボボックスでDelキーで選択されている項目を解除します
    ''' </summary>
    ''' <param name="sender">イベント送信元オブジェクト</param>
    ''' <param name="e">キーイベントの引数</param>
    ''' <remarks></remarks>
    Private Sub icmb_ExternalService_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_ExternalService.KeyDown
        ' Delete clears the selection and the external kind filter, then rebuilds the list without
        ' that filter.
        If e.KeyCode = Keys.Delete Then
            icmb_ExternalService.SelectedIndex = -1
            optionCondition.SetExternalServiceKindCode("")
            SetServiceCodeList(GetSelectedServiceKind)
        End If
    End Sub

    ''' <summary>
    ''' 多床室区分コンボボックスでDelキーで選択されている項目を解除します
    ''' </summary>
    ''' <param name="sender">イベント送信元オブジェクト</param>
    ''' <param name="e">キーイベントの引数</param>
    ''' <remarks></remarks>
    Private Sub icmb_TasyoSitsuReason_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_TasyoSitsuReason.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete clears the multi-floor selection, so SetTOToForm's index lookup is not needed
            ' to reset it.
            icmb_TasyoSitsuReason.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Collects the distinct service kinds already on the invoice, in the order they first appear.
    ''' For each kind it looks up an extra service and appends one DetailInfo with count 1 and the
    ''' master unit count as its unitage.
    ''' </summary>
    Private Sub AddSyoguksnService()
        '省略給付対象のサービス種類を設定済みサービスから判定する
        Dim kindList As New System.Collections.ArrayList()
        ' New rows are added only in the second loop, so the invoice's list is not changed while
        ' it is being enumerated here.
        For Each value As DetailInfo In styleInvoice.GetDetailInfoList()

            Dim serviceKindCode As String = DirectCast(value.GetCareService, Service).GetServiceKindCode

            If kindList.Contains(serviceKindCode) = False Then
                Dim serviceItemList As New System.Collections.ArrayList()
                kindList.Add(serviceKindCode)
            End If
        Next

        For Each kind As String In kindList
            Dim tagetInsuranceNo As String = String.Empty
            Dim benefitRate As Integer = 0
            Dim syoguksnServices As System.Collections.IList
            ' The insurer code comes from the selected combo item when that item has a non-empty
            ' code; otherwise "000000" is used.
            If cmb_ShisetsuInsurance.SelectedItem IsNot Nothing AndAlso Not String.Empty.Equals(DirectCast(cmb_ShisetsuInsurance.SelectedItem.SubItems(1).Value, UserJusyochi).GetSSHokensyaCD) Then
                tagetInsuranceNo = DirectCast(cmb_ShisetsuInsurance.SelectedItem.SubItems(1).Value, UserJusyochi).GetSSHokensyaCD
                syoguksnServices = GetSyoguksnService(kind, tagetInsuranceNo, styleInvoice.GetBasicInfo.GetInsuranceNo)
            Else
                tagetInsuranceNo = "000000"
                syoguksnServices = GetSyoguksnService(kind, tagetInsuranceNo, styleInvoice.GetBasicInfo.GetInsuranceNo)
            End If

            '20190710時点ではサービス項目が複数取得された場合は追加しない

            '生成元の給付率を合わせる、同じサービス種類が無ければ”000000”で対応する
            If syoguksnServices.Count >= 1 Then
                ' The row's address and rate come from newSyoguksnList, not from the lookup code.
                ' The first row of the same kind supplies the rate. A row of that kind with an
                ' address other than "000000" then overrides both. When no row matches, the result
                ' is "000000" with rate 0.
                tagetInsuranceNo = "000000"
                For Each value As DetailInfo In newSyoguksnList
                    If value.GetServiceKindCode() = kind Then
                        benefitRate = value.GetBenefitRate()
                        Exit For
                    End If
                Next
                For Each value As DetailInfo In newSyoguksnList
                    If value.GetServiceKindCode() = kind AndAlso value.GetUserAddress() <> "000000" Then
                        tagetInsuranceNo = value.GetUserAddress()
                        benefitRate = value.GetBenefitRate()
                        Exit For
                    End If
                Next

                Dim detail As DetailInfo
                ' Only styles "27", "03" and "14" copy the benefit rate onto the new row; other
                ' styles leave it unset.
                If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                    '地域生活支援事業のサービスを追加する
                    detail = New DetailInfo()
                    detail.SetEnterpriseService(CType(syoguksnServices.Item(0), EnterpriseService))
                    detail.SetServiceKindCode(CType(detail.GetEnterpriseService, EnterpriseService).GetServiceKindCode)
                    detail.SetServiceItemCode(CType(detail.GetEnterpriseService, EnterpriseService).GetServiceItemCode)
                    detail.SetUnitage(CType(detail.GetEnterpriseService, EnterpriseService).GetUnitage)
                    detail.SetServiceCount(CType(1, Short))
                    detail.SetServiceUnitage(CType(detail.GetEnterpriseService, EnterpriseService).GetUnitage())
                    detail.SetUserAddress(tagetInsuranceNo)
                    detail.SetBenefitRate(benefitRate)
                    ' Kind, item, unitage and count were just set from the enterprise view. The
                    ' care service view of the same first item now sets them again, and these
                    ' later values are the ones kept.
                    detail.SetCareService(CType(syoguksnServices.Item(0), CareService))
                    detail.SetServiceKindCode(detail.GetCareService.GetServiceKindCode)
                    detail.SetServiceItemCode(detail.GetCareService.GetServiceItemCode)
                    detail.SetUnitage(detail.GetCareService().GetUnitage)
                    detail.SetServiceCount(CType(1, Short))
                    detail.SetServiceUnitage(detail.GetCareService.GetUnitage)
                    'スタイルインスタンスに追加する
                    styleInvoice.AddDetailInfo(detail)
                ElseIf styleInvoice.GetBasicInfo.GetStyleNo = "03" OrElse styleInvoice.GetBasicInfo.GetStyleNo = "14" Then
                    detail = New DetailInfo()
                    detail.SetCareService(CType(syoguksnServices.Item(0), CareService))
                    detail.SetServiceKindCode(detail.GetCareService.GetServiceKindCode)
                    detail.SetServiceItemCode(detail.GetCareService.GetServiceItemCode)
                    detail.SetUnitage(detail.GetCareService().GetUnitage)
                    detail.SetServiceCount(CType(1, Short))
                    detail.SetServiceUnitage(detail.GetCareService.GetUnitage)
                    detail.SetUserAddress(tagetInsuranceNo)
                    detail.SetBenefitRate(benefitRate)
                    'スタイルインスタンスに追加する
                    styleInvoice.AddDetailInfo(detail)
                Else
                    detail = New DetailInfo()
                    detail.SetCareService(CType(syoguksnServices.Item(0), CareService))
                    detail.SetServiceKindCode(detail.GetCareService.GetServiceKindCode)
                    detail.SetServiceItemCode(detail.GetCareService.GetServiceItemCode)
                    detail.SetUnitage(detail.GetCareService().GetUnitage)
                    detail.SetServiceCount(CType(1, Short))
                    detail.SetServiceUnitage(detail.GetCareService.GetUnitage)
                    detail.SetUserAddress(tagetInsuranceNo)
                    'スタイルインスタンスに追加する
                    styleInvoice.AddDetailInfo(detail)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns a list with at most one service: the first master record whose search configuration
    ''' syoguksn equals the office's syogukaizen for this kind and month. If none matches, the list
    ''' is empty.
    ''' </summary>
    Private Function GetSyoguksnService(ByVal serviceKindCode As String, ByVal sSHokensyaCD As String, ByVal insuranceNo As String) As System.Collections.IList
        Dim masterInstance As ServiceMaster = ServiceMaster.GetInstance()
        Dim invoiceBasicInfo As BasicInfo = styleInvoice.GetBasicInfo()
        Dim yyyymm As String = invoiceBasicInfo.GetServiceYmm()
        Dim officeSyogukaizen As String
        Dim syogukaizen As String = invoiceBasicInfo.GetOffice.GetOfficeService(serviceKindCode, yyyymm).GetSyogukaizen
        Dim serviceRecord As System.Collections.IList = Nothing
        Dim cService As CareService = Nothing
        Dim eService As EnterpriseService = Nothing
        Dim syoguksnList As New System.Collections.ArrayList()
        Dim targetOfficeService As OfficeService = styleInvoice.GetBasicInfo.GetOffice.GetOfficeService(serviceKindCode, yyyymm)
        officeSyogukaizen = targetOfficeService.GetSyogukaizen
        '地域生活支援事業の検索
        If styleInvoice.GetBasicInfo.GetStyleNo() = "27" Then
            ' Style "27" searches the enterprise master with both insurer codes and the office
            ' setting; other styles search the care master by month and kind only.
            serviceRecord = masterInstance.GetEnterpriseMasterForSyoguksn(yyyymm, serviceKindCode, sSHokensyaCD, insuranceNo, officeSyogukaizen)
            For i As Integer = 0 To serviceRecord.Count - 1 Step 1
                eService = serviceRecord.Item(i)
                If syogukaizen = DirectCast(eService, CareService).GetSearchConfiguration.GetSyoguksn() Then
                    syoguksnList.Add(eService)
                    Exit For
                End If
            Next
        Else
            serviceRecord = masterInstance.GetCareServiceMasterForSyoguksn(yyyymm, serviceKindCode)
            For i As Integer = 0 To serviceRecord.Count - 1 Step 1
                cService = serviceRecord.Item(i)
                If syogukaizen = cService.GetSearchConfiguration.GetSyoguksn() Then
                    syoguksnList.Add(cService)
                    Exit For
                End If
            Next
        End If
        Return syoguksnList
    End Function

    ''' <summary>
    ''' Builds a Hashtable from each kind to its distinct facility types, then adds one extra row
    ''' for each pair that has a match. Hashtable key order is not defined, so the order of kinds
    ''' among the appended rows is not fixed.
    ''' </summary>
    Private Sub AddSyoguksnServiceForFacilityType()
        Dim serviceKindFacilityTypeList As New Hashtable
        Dim facilityList As System.Collections.ArrayList

        For Each value As DetailInfo In styleInvoice.GetDetailInfoList()

            Dim serviceKindCode As String = DirectCast(value.GetCareService, Service).GetServiceKindCode

            If serviceKindFacilityTypeList.ContainsKey(serviceKindCode) = False Then
                facilityList = New System.Collections.ArrayList()
                serviceKindFacilityTypeList.Add(serviceKindCode, facilityList)
            End If

            Dim facilityType As String = value.GetCareService().GetSearchConfiguration.GetFacilityType()

            If DirectCast(serviceKindFacilityTypeList.Item(serviceKindCode), ArrayList).Contains(facilityType) = False Then
                DirectCast(serviceKindFacilityTypeList.Item(serviceKindCode), ArrayList).Add(facilityType)
                ' Sorting after each insert keeps the facility types in ascending string order.
                ' For example, adding "2" and then "1" gives ["1","2"], so facilities within a
                ' kind are processed in that order.
                DirectCast(serviceKindFacilityTypeList.Item(serviceKindCode), ArrayList).Sort()
            End If

        Next

        For Each kind As String In serviceKindFacilityTypeList.Keys
            For Each facility As String In DirectCast(serviceKindFacilityTypeList.Item(kind), ArrayList)
                Dim foundList As System.Collections.IList = GetSyoguksnServiceForFacilityType(kind, facility)
                If foundList.Count >= 1 Then
                    '20190710時点ではサービス項目が複数取得された場合は追加しない
                    Dim detail As DetailInfo = New DetailInfo()
                    detail.SetCareService(CType(foundList(0), CareService))
                    detail.SetServiceKindCode(detail.GetCareService.GetServiceKindCode)
                    detail.SetServiceItemCode(detail.GetCareService.GetServiceItemCode)
                    detail.SetUnitage(detail.GetCareService().GetUnitage)
                    detail.SetServiceCount(CType(1, Short))
                    detail.SetServiceUnitage(detail.GetCareService.GetUnitage)
                    ' These rows always use address "000000" and get no benefit rate, unlike the
                    ' rows from AddSyoguksnService.
                    detail.SetUserAddress("000000")
                    'スタイルインスタンスに追加する
                    styleInvoice.AddDetailInfo(detail)
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Works like the care-master branch of GetSyoguksnService with an added facility type filter,
    ''' returning at most one matching service or an empty list.
    ''' </summary>
    Private Function GetSyoguksnServiceForFacilityType(ByVal serviceKindCode As String, ByVal facilityType As String) As System.Collections.IList
        Dim masterInstance As ServiceMaster = ServiceMaster.GetInstance()
        Dim invoiceBasicInfo As BasicInfo = styleInvoice.GetBasicInfo()
        Dim yyyymm As String = invoiceBasicInfo.GetServiceYmm()
        Dim syogukaizen As String = invoiceBasicInfo.GetOffice.GetOfficeService(serviceKindCode, yyyymm).GetSyogukaizen()
        Dim serviceRecord As System.Collections.IList = Nothing
        Dim cService As CareService = Nothing
        Dim syoguksnList As New System.Collections.ArrayList()
        serviceRecord = masterInstance.GetCareServiceMasterForSyoguksn(yyyymm, serviceKindCode, facilityType)
        For i As Integer = 0 To serviceRecord.Count - 1 Step 1
            cService = serviceRecord.Item(i)
            If syogukaizen = cService.GetSearchConfiguration.GetSyoguksn() Then
                syoguksnList.Add(cService)
                Exit For
            End If
        Next

        Return syoguksnList
    End Function

    Private Sub RemoveSyoguksnService()
        ' Removal is delegated to the invoice's RemoveAllDetailInfoForSyoguksn, and SetData calls
        ' it when flgNext is set outside reference mode.
        styleInvoice.RemoveAllDetailInfoForSyoguksn()
    End Sub


#End Region

End Class
End Namespace
