' Implements a modal picker that searches the service master and returns one service code for an
' invoice detail line. ShowDialog receives the invoice's basic info and a saved search condition.
' It fills the filter combos (care state, facility insurer, service kind, unit, external service
' kind) and decides whether the add/subtract-only checkbox may be used. It optionally restores the
' previous filters, then runs a search that fills spr_List. Style "27" searches through
' GetEnterpriseServiceInfo, which queries twice, merges the results and filters them with
' KagensanFilter; every other style uses GetCateServiceInfo. optionSearchCondition is the shared
' state: each search replaces it, the change handlers compare control values against it and call
' ClearSprList when they differ, and the closing paths write the chosen row's code into it and
' save it under the login office number.
Namespace UI.Invoice
    Public Class MeisaiServiceForm
        Private serviceKind As Business.Master.TO.ServiceKind
        ''' <summary>
        ''' Invoice basic info passed to ShowDialog. Its style number, service year-month, care
        ''' state, insurance number, user and creation type decide which masters are loaded, which
        ''' branches run and which search path is used.
        ''' </summary>
        Private basicInfo As Business.Invoice.TO.BasicInfo
        ''' <summary>
        ''' Search condition passed to ShowDialog. GetCateServiceInfo, GetEnterpriseServiceInfo and
        ''' SetSearchCondition each replace it with a new instance. After that, the service code
        ''' written by the closing paths goes to that newer instance rather than to the one the
        ''' caller passed in.
        ''' </summary>
        Private optionSearchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition
        Private officeSearchCondition As Business.Master.TO.ServiceMasterSearchCondition

        '減算減算コード:対象外
        Private Const supplyLimitTypeName_0 As String = "対象外"
        '減算減算コード:対象
        Private Const supplyLimitTypeName_1 As String = "対象"
        'サービス実日数計算:対象外
        Private Const serviceDayTypeName_1 As String = "対象外"
        'サービス実日数計算:対象
        Private Const serviceDayTypeName_2 As String = "対象"

        ''' <summary>
        ''' Facility insurer copied from the incoming condition when ShowDialog starts.
        ''' </summary>
        Private MeisaiShisetsuInsurance As String = String.Empty

        ''' <summary>
        ''' Column 9 holds the period-limit names written by the search methods. It is sized to its
        ''' contents here and again after every search.
        ''' </summary>
        Private Sub MeisaiServiceForm_Load(sender As Object, e As EventArgs) Handles Me.Load
            Me.spr_List.AutoResizeColumn(9, Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells)
            ' DoubleBuffered is a protected property of DataGridView, so it can only be switched
            ' on from outside the grid through reflection with the Instance and NonPublic flags.
            ' Double buffering lessens flicker while the grid is refilled.
            Dim doubleBufferPropertyInfo As System.Reflection.PropertyInfo = GetType(DataGridView).GetProperty(
              "DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
            doubleBufferPropertyInfo.SetValue(spr_List, True, Nothing)
        End Sub

        ''' <summary>
        ''' サービスコード一覧フォームを表示します. 
        ''' </summary>
        Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal firstFlg As Boolean, ByVal basicInfo As Business.Invoice.TO.BasicInfo, ByVal optionSearchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition) As DialogResult

            ' Both fields must be set before the Set* calls below, because each of those methods
            ' reads basicInfo and optionSearchCondition.
            Me.basicInfo = basicInfo
            Me.optionSearchCondition = optionSearchCondition

            MeisaiShisetsuInsurance = optionSearchCondition.GetShisetsuInsurance()

            ' The tooltip lists why the service list can come out empty: the office's service
            ' registration or its applicable period, and the facility insurer selection, which
            ' limits the search to community-based services.
            Me.lbl_ServiceList_Tip.SetToolTip(Me.lbl_ServiceList, "1.事業所台帳(サービス情報)の以下を確認してください。" + vbCrLf +
                                                                  "　・提供するサービス種類が登録されていること。" + vbCrLf +
                                                                  "　・提供するサービス種類の適用期間に提供年月が含まれていること。" + vbCrLf +
                                                                  "2.施設所在保険者が選択されている場合は住所地特例となるため" + vbCrLf +
                                                                  "　地域密着型サービスだけが検索が可能です。" + vbCrLf +
                                                                  "　必要に応じて施設所在保険者を空白にしてください。")
            ' Order matters here. SetServiceCode reads the facility insurer selection to choose
            ' its office-service query, so SetShisetsuInsurance must fill that combo first.
            ' SetCareStateData and SetTani only fill their own combos.
            Me.SetCareStateData()
            Me.SetShisetsuInsurance()
            Me.SetServiceCode()
            Me.SetTani()
            ' Everything in this branch casts the selected icmb_Service sub-item to ServiceKind,
            ' so it runs only when a service kind exists and is selected.
            If (icmb_Service.Items.Count <> 0 AndAlso icmb_Service.SelectedIndex <> -1) Then
                ' The external-kind list is filled here before SetDefulatData runs, so that
                ' SetDefulatData can match the saved external kind against real entries.
                Me.SetExternalService()

                Me.KagensanEnable(Me.basicInfo.GetStyleNo(), DirectCast(Me.icmb_Service.SubItems(icmb_Service.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode())
                ' When firstFlg is False, the previous filters are restored from
                ' optionSearchCondition before the first search, so the grid opens with the user's
                ' last criteria.
                If firstFlg = False Then
                    Me.SetDefulatData()
                End If
                ' Style "27" merges insurer-specific and "000000" records through
                ' GetEnterpriseServiceInfo. Every other style does a single query through
                ' GetCateServiceInfo.
                If Me.basicInfo.GetStyleNo.Equals("27") Then
                    GetEnterpriseServiceInfo()
                Else
                    GetCateServiceInfo()
                End If
            Else
                ' With no selectable service kind, no search can run. The filters are still
                ' restored, the count shows zero and the external kind combo is disabled.
                If firstFlg = False Then
                    Me.SetDefulatData()
                End If
                ' Format with "#,##0" gives "0件" here, and for example "1,234件" for 1234 rows.
                Me.lbl_Kensu.Text = Format(0, "#,##0") & "件"
                Me.icmb_ExternalService.Enabled = False
            End If

            ' The select button stays disabled on an empty grid, because its handler reads
            ' SelectedRows(0).
            If Me.spr_List.Rows.Count = 0 Then
                Me.btn_ServiceSelected.Enabled = False
            Else
                Me.btn_ServiceSelected.Enabled = True
            End If

            ' The label is hidden last, so the grid is shown as matching the current filters,
            ' whatever ClearSprList calls ran while the combos were being filled.
            Me.lbl_RetrievalButton.Visible = False

            ' フォーカスを検索結果一覧へ設定
            Me.ActiveControl = spr_List

            Return MyBase.ShowDialog(owner)
        End Function

        ''' <summary>
        ''' 外部サービスコード設定
        ''' </summary>
        Private Sub SetExternalService()
            ' Rebuilds the external-kind list for the selected service kind. The combo stays
            ' filled for every kind but can only be used for kinds "33" and "35".
            If (False = IsNothing(icmb_Service.Items)) Then
                If icmb_Service.SelectedIndex <> -1 Then
                    Me.SetExternalServiceKinds(DirectCast(Me.icmb_Service.SubItems(icmb_Service.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode())

                    Select Case DirectCast(Me.icmb_Service.SubItems(icmb_Service.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode()
                        Case "33", "35"
                            Me.icmb_ExternalService.Enabled = True
                        Case Else
                            Me.icmb_ExternalService.Enabled = False
                    End Select
                End If
            End If
        End Sub

        ''' <summary>
        ''' コントロールへ要介護状態を設定します. 
        ''' 設定された場合, 請求書のデータで検索条件を設定します. 
        ''' </summary>
        Private Sub SetCareStateData()
            ' The care-state list depends on the service year-month. The invoice's own care state
            ' becomes the default selection below.
            Dim serviceYmm = Me.basicInfo.GetServiceYmm()
            Dim careStateCode = Me.basicInfo.GetCareStateCode()

            Dim controller As Controller.Invoice.DataController = New Controller.Invoice.DataController()
            Dim careStates As IList = controller.GetCareStates(serviceYmm)

            ' Index 0 is a blank entry whose sub-item is String.Empty, meaning "no care-state
            ' filter". The Delete-key handler and the fallback selection below both rely on index
            ' 0 being this blank entry.
            Me.icmb_State.Items.Add(String.Empty)
            Me.icmb_State.SubItems.Add(CInt(0), String.Empty)

            For i As Integer = 0 To careStates.Count - 1
                ' For style "27", only the listed codes are offered, "06" among them. Every other
                ' style offers every code except "06".
                If Me.basicInfo.GetStyleNo().Equals("27") Then
                    Select Case DirectCast(careStates(i), Business.ControlMaster.TO.CodeName).GetCode()
                        Case "06", "12", "13", "21", "22", "23", "24", "25"
                            Dim iState = Me.icmb_State.Items.Add(DirectCast(careStates(i), Business.ControlMaster.TO.CodeName).GetName())
                            Me.icmb_State.SubItems.Add(iState, DirectCast(careStates(i), Business.ControlMaster.TO.CodeName).GetCode())
                    End Select
                Else
                    If Not DirectCast(careStates(i), Business.ControlMaster.TO.CodeName).GetCode().Equals("06") Then
                        '要介護度「委託」がある場合、サービスマスタには委託のレコードはないため、ドロップダウンに追加しない
                        Dim iState = Me.icmb_State.Items.Add(DirectCast(careStates(i), Business.ControlMaster.TO.CodeName).GetName())
                        Me.icmb_State.SubItems.Add(iState, DirectCast(careStates(i), Business.ControlMaster.TO.CodeName).GetCode())
                    End If
                End If
            Next

            ' Every mismatch sets index 0 and a match stops the loop. If the invoice's code "12"
            ' sits at index 3, indices 0 to 2 each reset to 0 and then 3 is selected. If no entry
            ' matches, the blank entry at index 0 stays selected.
            For i As Integer = 0 To Me.icmb_State.Items.Count - 1
                If CStr(Me.icmb_State.SubItems.Item(i)) = careStateCode Then
                    Me.icmb_State.SelectedIndex = i
                    Exit For
                Else
                    Me.icmb_State.SelectedIndex = 0
                End If
            Next
        End Sub

        ''' <summary>
        ''' フォームを閉じます.
        ''' </summary>
        Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
            ' Cancel still records the highlighted row's code and saves the condition. Because
            ' DialogResult is not set to OK, a modal form closed with Close reports Cancel to the
            ' caller.
            If (spr_List.RowCount > 0) Then
                ' Cell 0 holds "kind-item" as written by the search methods. SelectedRows(0)
                ' expects a selected row whenever the grid has rows.
                optionSearchCondition.SetServiceCode(spr_List.Rows(spr_List.SelectedRows(0).Index).Cells(0).Value)
            End If
            SaveSearchCondition(optionSearchCondition)
            Me.Close()
        End Sub

        ''' <summary>
        ''' フォームを閉じます.
        ''' </summary>
        Private Sub btn_RetrievalButton_Click(sender As Object, e As EventArgs) Handles btn_ServiceSelected.Click
            ' This is the select button's handler, despite its name. It records the highlighted
            ' row's "kind-item" code, saves the condition and returns OK.
            If (spr_List.RowCount > 0) Then
                optionSearchCondition.SetServiceCode(spr_List.Rows(spr_List.SelectedRows(0).Index).Cells(0).Value)
            End If
            SaveSearchCondition(optionSearchCondition)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End Sub

        ''' <summary>
        ''' 検索条件
        ''' </summary>
        Private Sub SaveSearchCondition(ByVal optionSearchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition)
            ' Saved conditions are keyed by the office number of the logged-in office, so each
            ' office keeps its own last search.
            Dim controller As Controller.Invoice.DataController = New Controller.Invoice.DataController()
            Dim userOffice As Business.Ledger.MOffice.TO.Office = controller.GetLoginOffice()
            Dim officeNo As String = userOffice.GetOfficeNo()

            Dim searchConditionConfigurator As New SearchConditionConfigurator()
            searchConditionConfigurator.SaveSearchCondition(officeNo, optionSearchCondition)
        End Sub

        ''' <summary>
        ''' コントロールへデータを設定します.
        ''' </summary>
        Private Sub SetDisplayData(ByRef searchCondition As Business.Master.TO.ServiceMasterSearchCondition)

        End Sub

        ''' <summary>
        ''' コントロールへサービス種類を設定します. 
        ''' </summary>
        Private Sub SetServiceCode()
            ' Builds the service-kind list from the office's registered services, then chooses the
            ' initial kind by style and by the saved service code.
            Dim serviceYmm = Me.basicInfo.GetServiceYmm()
            Dim styleNo = Me.basicInfo.GetStyleNo()

            Dim controller As Controller.Invoice.DataController = New Controller.Invoice.DataController()
            Dim officeServices As IList

            ' The string comparison orders correctly when the service year-month is a six-digit
            ' year-month string. From "201504" on, styles "03" and "14" with a non-blank facility
            ' insurer use GetOfficeStyleTwoServices. The two controller calls take style and
            ' year-month in opposite argument order.
            If Me.basicInfo.GetServiceYmm.CompareTo("201504") >= 0 AndAlso Not Me.cmb_ShisetsuInsurance.SelectedItem Is Nothing AndAlso
                    Not String.Empty.Equals(CStr(Me.cmb_ShisetsuInsurance.SubItems(Me.cmb_ShisetsuInsurance.SelectedIndex))) Then
                If Me.basicInfo.GetStyleNo = "03" OrElse Me.basicInfo.GetStyleNo = "14" Then
                    officeServices = controller.GetOfficeStyleTwoServices(Me.basicInfo.GetStyleNo, Me.basicInfo.GetServiceYmm)
                Else
                    officeServices = controller.GetOfficeServices(Me.basicInfo.GetServiceYmm, Me.basicInfo.GetStyleNo)
                End If
            Else
                officeServices = controller.GetOfficeServices(Me.basicInfo.GetServiceYmm, Me.basicInfo.GetStyleNo)
            End If

            ' The list is rebuilt from scratch on every call, including the calls made from
            ' cmb_ShisetsuInsurance_SelectedIndexChanged.
            Me.icmb_Service.Clear()

            ' With no office services, the combo is disabled with no selection and the method
            ' returns early. Later callers check SelectedIndex for -1 before casting.
            If officeServices.Count = 0 Then
                Me.icmb_Service.Enabled = False
                Me.icmb_Service.SelectedIndex = -1
                Exit Sub
            End If

            ' Items hold the display text "code：name". The sub-item at the same index holds the
            ' ServiceKind object that every other method casts back.
            For i As Integer = 0 To officeServices.Count - 1

                Dim serviceKind As Business.Master.TO.ServiceKind = DirectCast(officeServices.Item(i), Business.Ledger.MOffice.TO.OfficeService).GetServiceKind()
                Dim serviceKindCodeName As String = serviceKind.GetServiceKindCode() & "：" & serviceKind.GetServiceKindName()

                '画面サービス項目設定
                Me.icmb_Service.Items.Add(serviceKindCodeName)
                Me.icmb_Service.SubItems.Add(i, serviceKind)

            Next

            '通所介護、短期入所、小規模多機能型、短期入所療養で明細印字対象の場合は
            'サービス種類を選択不可にする
            If (styleNo = "07" Or styleNo = "20" Or styleNo = "25" Or styleNo = "08") Then
                For i = 0 To icmb_Service.Items.Count - 1

                    Dim serviceKind As Business.Master.TO.ServiceKind = DirectCast((icmb_Service.SubItems(i)), Business.Master.TO.ServiceKind)
                    If String.IsNullOrEmpty(Me.optionSearchCondition.GetServiceCode()) Then
                        Me.icmb_Service.SelectedIndex = 0
                        Exit For

                    ElseIf (serviceKind.GetServiceKindCode() = optionSearchCondition.GetServiceCode().Substring(0, 2)) Then
                        Me.icmb_Service.SelectedIndex = i
                        Exit For
                    Else
                        Me.icmb_Service.SelectedIndex = 0
                    End If
                Next

            ElseIf officeServices.Count > 0 Then
                ' A style "03" invoice with an empty creation type selects kind "31" when it is
                ' present. Style "14" selects "34" the same way. SetServiceKindCode then locks the
                ' combo for these cases.
                If (styleNo.Equals("03") AndAlso basicInfo.GetCreationType.Equals(String.Empty)) Then
                    'バス加算のサービスポップアップは自動設定
                    For index As Integer = 0 To icmb_Service.Items.Count - 1
                        If (DirectCast((icmb_Service.SubItems(index)), Business.Master.TO.ServiceKind).GetServiceKindCode.Equals("31")) Then
                            Me.icmb_Service.SelectedIndex = index
                            Exit For
                        End If
                    Next
                ElseIf (styleNo.Equals("14") AndAlso basicInfo.GetCreationType.Equals(String.Empty)) Then
                    'バス加算のサービスポップアップは自動設定
                    For index As Integer = 0 To icmb_Service.Items.Count - 1
                        If (DirectCast((icmb_Service.SubItems(index)), Business.Master.TO.ServiceKind).GetServiceKindCode.Equals("34")) Then
                            Me.icmb_Service.SelectedIndex = index
                            Exit For
                        End If
                    Next
                Else
                    ' The remaining styles use the same rule as above: the first two characters of
                    ' the saved service code choose the kind, and index 0 is the fallback.
                    For i = 0 To icmb_Service.Items.Count - 1

                        Dim serviceKind As Business.Master.TO.ServiceKind = DirectCast((icmb_Service.SubItems(i)), Business.Master.TO.ServiceKind)
                        If String.IsNullOrEmpty(Me.optionSearchCondition.GetServiceCode()) Then
                            Me.icmb_Service.SelectedIndex = 0
                            Exit For

                        ElseIf (serviceKind.GetServiceKindCode() = optionSearchCondition.GetServiceCode().Substring(0, 2)) Then
                            Me.icmb_Service.SelectedIndex = i
                            Exit For
                        Else
                            Me.icmb_Service.SelectedIndex = 0
                        End If
                    Next
                End If

            End If

            ' Enablement is decided last, after the selection is known.
            SetServiceKindCode()

        End Sub

        ''' <summary>
        ''' コントロールへ施設所在保険者を設定します。
        ''' </summary>
        Private Sub SetShisetsuInsurance()
            ' The facility insurer combo is filled only when the condition's jyushochi check is on
            ' and the user has address records for the service month. Otherwise the combo is left
            ' empty and disabled, and the searches then treat the insurer as blank.
            Dim serviceYmm = Me.basicInfo.GetServiceYmm()
            Dim controller As Controller.Invoice.InvoiceController = New Controller.Invoice.InvoiceController()

            Dim insurers As IList

            Me.cmb_ShisetsuInsurance.Clear()

            If optionSearchCondition.GetJyushothiCheck() = False Then
                cmb_ShisetsuInsurance.Enabled = False
                Return
            Else
                cmb_ShisetsuInsurance.Enabled = True
                ' The user's sequence number is converted to a string for the controller call.
                insurers = controller.GetUserAddressList(serviceYmm, CStr(basicInfo.GetUser.GetSeqNo()))
                If insurers.Count > 0 Then
                    Me.cmb_ShisetsuInsurance.Enabled = True
                Else
                    Me.cmb_ShisetsuInsurance.Enabled = False
                    Return
                End If
            End If

            ' A blank first entry lets the user search without a facility insurer. btn_clear_Click
            ' therefore reads exactly two items as "blank plus one insurer".
            Dim iBlank = Me.cmb_ShisetsuInsurance.Items.Add(String.Empty)
            Me.cmb_ShisetsuInsurance.SubItems.Add(iBlank, String.Empty)

            For Each insurer As Business.Ledger.MUser.TO.UserJusyochi In insurers
                ' Each entry displays "code:name", and its sub-item is the insurer code alone,
                ' which is what the searches send.
                Dim i = Me.cmb_ShisetsuInsurance.Items.Add(insurer.GetSSHokensyaCD() & ":" & insurer.GetHokensyaName())
                Me.cmb_ShisetsuInsurance.SubItems.Add(i, insurer.GetSSHokensyaCD())
            Next
            ' The drop-down width follows the longest insurer name: (length + 1) × 14 + 70 pixels.
            ' A 10-character name gives 11 × 14 + 70 = 224. The width is only reassigned when a
            ' longer name appears.
            Dim newWidth As Integer = 0
            For Each insurer As Business.Ledger.MUser.TO.UserJusyochi In insurers
                If insurer.GetHokensyaName.Length > newWidth Then
                    Me.cmb_ShisetsuInsurance.DropDownWidth = (insurer.GetHokensyaName.Length + 1) * 14 + 70
                    newWidth = insurer.GetHokensyaName.Length
                End If
            Next

            ' Restores the saved insurer. A saved empty string matches the blank entry at index 0.
            ' An unmatched code leaves the selection unchanged.
            For indexOfInsurance As Integer = 0 To Me.cmb_ShisetsuInsurance.Items.Count - 1
                If CStr(Me.cmb_ShisetsuInsurance.SubItems.Item(indexOfInsurance)).Equals(optionSearchCondition.GetShisetsuInsurance()) Then
                    Me.cmb_ShisetsuInsurance.SelectedIndex = indexOfInsurance
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>
        ''' コントロールへ単位を設定します。
        ''' </summary>
        Private Sub SetTani()
            ' Unit choices come from the calculation-unit code list. The display name goes into
            ' Items and the code into SubItems.
            Dim controller As Controller.Invoice.DataController = New Controller.Invoice.DataController()
            Dim calcUnits As IList = controller.GetCalcUnits()

            Me.icmb_Tani.Clear()
            Me.icmb_Tani.SelectedIndex = -1
            ' Index 0 is a blank entry meaning "no unit filter", and it is the default selection.
            Dim i = Me.icmb_Tani.Items.Add(String.Empty)
            Me.icmb_Tani.SubItems.Add(i, String.Empty)
            For Each calcUnit As Business.ControlMaster.TO.CodeName In calcUnits
                i = Me.icmb_Tani.Items.Add(calcUnit.GetName())
                Me.icmb_Tani.SubItems.Add(i, calcUnit.GetCode())
            Next
            Me.icmb_Tani.SelectedIndex = 0
        End Sub

        ''' <summary>
        ''' 全サービスを検索します
        ''' </summary>
        Private Sub btn_RetrievalButton_Click_1(sender As Object, e As EventArgs) Handles btn_RetrievalButton.Click
            ' Without a selectable service kind, no query runs. SetSearchCondition records the
            ' current filters so later change checks compare against them, the grid is emptied and
            ' message "WKN188" is shown.
            If Me.icmb_Service.Items.Count = 0 OrElse Me.icmb_Service.SelectedIndex = -1 Then
                SetSearchCondition()
                btn_ServiceSelected.Enabled = False
                spr_List.RowCount = 0
                Me.lbl_Kensu.Text = Format(0, "#,##0") & "件"
                Me.lbl_RetrievalButton.Visible = False
                MessageBoxViewer.ShowDialog("WKN188")
                Return
            End If

            ' The same routing by style as in ShowDialog.
            If basicInfo.GetStyleNo.Equals("27") Then
                GetEnterpriseServiceInfo()
            Else
                GetCateServiceInfo()
            End If

            ' Hiding lbl_RetrievalButton re-arms ClearSprList, so the next filter change empties
            ' the grid again.
            If spr_List.Rows.Count = 0 Then
                btn_ServiceSelected.Enabled = False
            Else
                btn_ServiceSelected.Enabled = True
            End If
            Me.lbl_RetrievalButton.Visible = False

            ' フォーカスを検索結果一覧へ設定
            Me.ActiveControl = Me.spr_List
        End Sub

        ''' <summary>
        ''' クリア
        ''' </summary>
        Private Sub btn_clear_Click(sender As Object, e As EventArgs) Handles btn_clear.Click
            ' Exactly two items means the blank entry plus a single insurer, so that insurer is
            ' selected. With any other count, the selection is removed rather than set to the
            ' blank entry.
            If Me.cmb_ShisetsuInsurance.Items.Count = 2 Then
                Me.cmb_ShisetsuInsurance.SelectedIndex = 1
            Else
                Me.cmb_ShisetsuInsurance.SelectedIndex = -1
            End If

            ' The care state goes back to the invoice's own value, using the same match-or-blank
            ' loop as SetCareStateData.
            For index As Integer = 0 To Me.icmb_State.Items.Count - 1
                If CStr(Me.icmb_State.SubItems.Item(index)).Equals(basicInfo.GetCareStateCode) Then
                    Me.icmb_State.SelectedIndex = index
                    Exit For
                Else
                    Me.icmb_State.SelectedIndex = 0
                End If
            Next

            Me.inm_ServiceMeisyo.Text = String.Empty
            Me.inm_UnitAge.Text = String.Empty
            Me.icmb_Tani.Text = String.Empty
            ' Unchecking the box fires chk_Kagensan_CheckedChanged only when it was checked.
            Me.chk_Kagensan.Checked = False

            '検索条件に値を設定して検索
            If icmb_Service.Items.Count <> 0 AndAlso icmb_Service.SelectedIndex <> -1 Then
                ' A disabled service combo keeps the fixed kind SetServiceCode chose. Only an
                ' enabled combo goes back to its first entry.
                If icmb_Service.Enabled Then
                    Me.icmb_Service.SelectedIndex = 0
                End If

                '外部サービス種類設定
                If icmb_ExternalService.Items.Count > 0 Then
                    Me.icmb_ExternalService.SelectedIndex = 0
                Else
                    Me.icmb_ExternalService.SelectedIndex = -1
                End If

                '詳細検索項目を初期値で検索する
                If basicInfo.GetStyleNo.Equals("27") Then
                    GetEnterpriseServiceInfo()
                Else
                    GetCateServiceInfo()
                End If
            Else
                ' With no service kind, the cleared filters are recorded as the current condition
                ' and the grid is emptied without a query.
                SetSearchCondition()
                Me.icmb_Service.SelectedIndex = -1
                spr_List.RowCount = 0
                Me.lbl_Kensu.Text = Format(0, "#,##0") & "件"
                Me.icmb_ExternalService.SelectedIndex = -1
            End If

            If spr_List.Rows.Count = 0 Then
                btn_ServiceSelected.Enabled = False
            Else
                btn_ServiceSelected.Enabled = True
            End If
            Me.lbl_RetrievalButton.Visible = False

            ' フォーカスを検索結果一覧へ設定
            Me.ActiveControl = Me.spr_List
        End Sub

        ''' <summary>
        ''' 加減算活性設定
        ''' </summary>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        Private Sub KagensanEnable(ByVal styleNo As String, ByVal serviceKindCode As String)

            '画面サービス項目設定
            Dim controller As Controller.Invoice.DataController = New Controller.Invoice.DataController()

            ' The master use status is read once and used by both checks below.
            Dim masterUseStatus As Business.ControlMaster.TO.MasterUseStatus = Nothing
            masterUseStatus = controller.GetMasterUseStatus()

            '給付率で検索する介護サービス種類一覧
            Select Case serviceKindCode
                ' The add/subtract-only filter cannot be used for the service kinds listed here:
                ' the box is unchecked, disabled, and the method returns.
                Case "A3", "A4", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE"
                    Me.chk_Kagensan.Checked = False
                    Me.chk_Kagensan.Enabled = False
                    Exit Sub
                Case Else
                    ' When the controller reports the service master as not loaded and RyoJyotaiCd
                    ' is empty or "0", the checkbox is unchecked and disabled.
                    If controller.ServiceMasterIsLoaded = False AndAlso (masterUseStatus.GetRyoJyotaiCd.Equals(String.Empty) OrElse masterUseStatus.GetRyoJyotaiCd.Equals("0")) Then
                        Me.chk_Kagensan.Checked = False
                        Me.chk_Kagensan.Enabled = False
                        Exit Sub
                    End If
            End Select

            '加算減算対象サービスか判定
            If serviceKindCode.Equals("81") Then
                Me.chk_Kagensan.Checked = False
                Me.chk_Kagensan.Enabled = False
            Else
                If controller.ServiceMasterIsLoaded = False AndAlso (masterUseStatus.GetRyoJyotaiCd.Equals(String.Empty) OrElse masterUseStatus.GetRyoJyotaiCd.Equals("0")) Then
                    Me.chk_Kagensan.Checked = False
                    Me.chk_Kagensan.Enabled = False
                Else
                    Me.chk_Kagensan.Enabled = True
                End If
            End If

        End Sub

        ''' <summary>
        ''' 外部サービス種類設定
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <remarks></remarks>
        Private Sub SetExternalServiceKinds(ByVal serviceKindCode As String)
            ' Rebuilds the external-kind combo for the given service kind.
            Dim controller As Controller.Invoice.DataController = New Controller.Invoice.DataController()

            Dim externalServiceKinds As IList = controller.GetExternalServiceKinds(serviceKindCode)

            ' The combo is cleared, its text emptied and its selection removed before refilling,
            ' so no entry from the previous kind remains.
            Me.icmb_ExternalService.Clear()
            Me.icmb_ExternalService.Text = ""
            Me.icmb_ExternalService.SelectedIndex = -1
            ' The blank entry's sub-item is String.Empty. This is how the searches and the change
            ' handler tell "no external kind" apart from a ServiceKind entry before casting.
            Dim iBlank = Me.icmb_ExternalService.Items.Add(String.Empty)
            Me.icmb_ExternalService.SubItems.Add(iBlank, String.Empty)
            For Each service As Business.Master.TO.ServiceKind In externalServiceKinds
                Dim i = Me.icmb_ExternalService.Items.Add(service.GetServiceKindCode() & "：" & service.GetServiceKindName())
                Me.icmb_ExternalService.SubItems.Add(i, service)
            Next
            ' The count is at least one here because of the blank entry, so the blank entry ends
            ' up selected.
            If Me.icmb_ExternalService.Items.Count > 0 Then
                Me.icmb_ExternalService.SelectedIndex = 0
            End If

        End Sub

        ''' <summary>
        ''' 共生型サービス以外使用
        ''' </summary>
        Private Sub GetCateServiceInfo()
            ' Searches the care-service master for every style except "27" and fills the grid. The
            ' query condition is built from the current controls and stored as
            ' optionSearchCondition before the query runs.
            Dim controller As Controller.Invoice.DataController = New Controller.Invoice.DataController

            ' The rows are emptied first, so a failed cast or query below leaves no stale results
            ' on screen.
            spr_List.RowCount = 0

            'コントロールから値を取得
            Dim serviceKindCode As String = DirectCast(icmb_Service.SubItems.Item(icmb_Service.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode

            ' The care state comes from the sub-item, so the blank entry searches with an empty
            ' code.
            Dim careState As String = CStr(icmb_State.SubItems.Item(icmb_State.SelectedIndex))
            Dim serviceName As String = inm_ServiceMeisyo.Text
            Dim unitAge As Integer = inm_UnitAge.Value
            Dim calcUnit As String = String.Empty
            If icmb_Tani.Items.Count > 0 AndAlso icmb_Tani.SelectedIndex <> -1 Then
                calcUnit = CStr(icmb_Tani.SubItems.Item(icmb_Tani.SelectedIndex))
            End If
            Dim shisetsuInsurance As String = String.Empty
            If cmb_ShisetsuInsurance.Items.Count > 0 AndAlso cmb_ShisetsuInsurance.SelectedIndex <> -1 Then
                shisetsuInsurance = CStr(cmb_ShisetsuInsurance.SubItems.Item(cmb_ShisetsuInsurance.SelectedIndex))
            End If
            Dim externalServiceKindCode As String = String.Empty
            ' More than one item means at least one real external kind besides the blank entry.
            ' Only a non-blank selection is cast to ServiceKind and contributes its code.
            If icmb_ExternalService.Items.Count > 1 AndAlso Not icmb_ExternalService.SubItems.Item(icmb_ExternalService.SelectedIndex).Equals(String.Empty) Then
                externalServiceKindCode = DirectCast(icmb_ExternalService.SubItems.Item(icmb_ExternalService.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode
            End If
            Dim onlyKagensan As Boolean = Me.chk_Kagensan.Checked
            Dim searchTekiyoYmd As String = basicInfo.GetServiceYmm

            ' The new condition replaces the shared one before the query. The change handlers and
            ' SaveSearchCondition then see exactly what was searched.
            Dim serviceMasterOptionSearchCondition = New Business.Master.TO.ServiceMasterOptionSearchCondition()
            serviceMasterOptionSearchCondition.SetServiceKindCode(serviceKindCode)
            serviceMasterOptionSearchCondition.SetCareState(careState)
            serviceMasterOptionSearchCondition.SetServiceName(serviceName)
            serviceMasterOptionSearchCondition.SetShisetsuInsurance(shisetsuInsurance)
            serviceMasterOptionSearchCondition.SetUnitage(unitAge)
            serviceMasterOptionSearchCondition.SetCalcUnit(calcUnit)
            serviceMasterOptionSearchCondition.SetExternalServiceKindCode(externalServiceKindCode)
            serviceMasterOptionSearchCondition.SetOnlyKagensan(onlyKagensan)
            Me.optionSearchCondition = serviceMasterOptionSearchCondition

            ' The service year-month is passed as the applicable date for the master lookup.
            Dim careServices As IList = controller.GetCareServiceInfos(serviceMasterOptionSearchCondition, searchTekiyoYmd)

            Dim num As Integer = 0
            ' Rows are allocated for every result and trimmed at the end to the rows actually
            ' written, because some results are skipped. With 12 results of which 2 are skipped,
            ' RowCount goes from 12 to 10.
            spr_List.RowCount = careServices.Count
            Dim controller2 As Controller.Invoice.DataController = New Controller.Invoice.DataController()
            ' These three lookup lists turn codes into display names: units, remarks conditions
            ' for this service kind, and period conditions.
            Dim result1 As IList = controller2.GetCalcUnits()
            Dim result2 As IList = controller2.GetRemarksConditions(serviceKindCode)
            Dim result3 As IList = controller2.GetKikanConditions()
            Dim kikan As String = String.Empty
            Dim calcUnitName As String = String.Empty
            Dim remarksName As String = String.Empty

            For Each careService As Business.Master.TO.CareService In careServices
                '総合画面から利用しているため
                If careService.IsSyoguksn = False AndAlso careService.IsTokuteiSyoguksn = False AndAlso careService.IsBaseupSienKsn() = False Then
                    spr_List.Rows(num).Cells(0).Value = careService.GetServiceKindCode() & "-" & careService.GetServiceItemCode()
                    spr_List.Rows(num).Cells(1).Value = careService.GetServiceName()

                    '2015/08/12 サービス種類コードが81(公費助成)の場合は、単位数ではなく、給付率を表示する対応 START
                    Select Case Not careService.GetServiceKindCode().Equals("81")
                        Case True
                            '単位数
                            Select Case careService.GetUnitageType
                                Case "02", "03", "07", "08", "09", "13"   '単位数=0のパティーン
                                    spr_List.Rows(num).Cells(2).Value = 0
                                Case Else   'それ以外のパティーン
                                    spr_List.Rows(num).Cells(2).Value = careService.GetUnitage()

                            End Select
                        Case False
                            spr_List.Rows(num).Cells(2).Value = careService.GetUnitage()

                    End Select
                    '2015/08/12 END

                    '算定単位
                    For Each dr As Business.ControlMaster.TO.CodeName In result1
                        If dr.GetCode.Equals(careService.GetCalcUnit) Then
                            calcUnitName = dr.GetName
                            Exit For
                        End If
                    Next
                    spr_List.Rows(num).Cells(3).Value = calcUnitName

                    'サービス実日数　※対象外：1 対象：それ以外
                    If careService.GetControlConfiguration().GetServiceDayType().Equals("1") Then
                        spr_List.Rows(num).Cells(6).Value = "対象外"
                    Else
                        spr_List.Rows(num).Cells(6).Value = "対象"
                    End If

                    '減算区分　※対象：1 対象外：空欄/2
                    If careService.GetControlConfiguration().GetSupplyLimitType().Equals("1") Then
                        spr_List.Rows(num).Cells(7).Value = "対象"
                    Else
                        spr_List.Rows(num).Cells(7).Value = "対象外"
                    End If

                    '摘要欄記載条件
                    If String.IsNullOrEmpty(careService.GetRemarksCondition) Then
                        remarksName = String.Empty
                    Else

                        For Each dr As Business.ControlMaster.TO.CodeName In result2
                            If dr.GetCode.Equals(careService.GetRemarksCondition) Then
                                remarksName = dr.GetName
                                Exit For
                            Else
                                remarksName = "その他"
                            End If
                        Next
                    End If
                    spr_List.Rows(num).Cells(8).Value = remarksName

                    '算定期間回数制限
                    If String.IsNullOrEmpty(careService.GetCalcPriod) Then
                        kikan = String.Empty
                    Else

                        For Each dr As Business.ControlMaster.TO.CodeName In result3
                            If dr.GetCode.Equals(careService.GetCalcPriod) Then
                                kikan = dr.GetName
                                Exit For
                            Else
                                kikan = String.Empty
                            End If
                        Next
                    End If
                    spr_List.Rows(num).Cells(9).Value = kikan

                    ' Column 10 keeps the service object itself next to its display columns.
                    spr_List.Rows(num).Cells(10).Value = careService
                    num = num + 1

                End If
            Next

            '列幅を自動調整
            Me.spr_List.AutoResizeColumn(9, DataGridViewAutoSizeColumnMode.AllCells)

            ' Rows beyond num were allocated but never written, and are dropped here.
            spr_List.RowCount = num
            Me.lbl_Kensu.Text = Format(num, "#,##0") & "件"
        End Sub

        ''' <summary>
        ''' Searches the enterprise-service master for style "27". It queries once with the facility
        ''' insurer code and once with "000000", merges both lists, reduces them with KagensanFilter
        ''' and sorts by item code before filling the grid.
        ''' </summary>
        Private Sub GetEnterpriseServiceInfo()
            Dim controller As Controller.Invoice.DataController = New Controller.Invoice.DataController

            spr_List.RowCount = 0

            'コントロールから値を取得
            Dim serviceKindCode As String = DirectCast(icmb_Service.SubItems.Item(icmb_Service.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode

            Dim careState As String = CStr(icmb_State.SubItems.Item(icmb_State.SelectedIndex))
            Dim serviceName As String = inm_ServiceMeisyo.Text
            Dim unitAge As Integer = inm_UnitAge.Value
            Dim calcUnit As String = String.Empty
            If icmb_Tani.Items.Count > 0 AndAlso icmb_Tani.SelectedIndex <> -1 Then
                calcUnit = CStr(icmb_Tani.SubItems.Item(icmb_Tani.SelectedIndex))
            End If
            Dim externalServiceKindCode As String = String.Empty
            ' Here the external kind is read with an explicit SelectedIndex check. It is not added
            ' to the condition that is queried below.
            If icmb_ExternalService.Items.Count > 1 AndAlso icmb_ExternalService.SelectedIndex <> -1 AndAlso Not icmb_ExternalService.SubItems.Item(icmb_ExternalService.SelectedIndex).Equals(String.Empty) Then
                externalServiceKindCode = DirectCast(icmb_ExternalService.SubItems.Item(icmb_ExternalService.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode
            End If
            Dim onlyKagensan As Boolean = Me.chk_Kagensan.Checked
            Dim searchTekiyoYmd As String = basicInfo.GetServiceYmm

            Dim serviceMasterOptionSearchCondition = New Business.Master.TO.ServiceMasterOptionSearchCondition()
            serviceMasterOptionSearchCondition.SetServiceKindCode(serviceKindCode)
            serviceMasterOptionSearchCondition.SetCareState(careState)
            serviceMasterOptionSearchCondition.SetServiceName(serviceName)
            serviceMasterOptionSearchCondition.SetUnitage(unitAge)
            serviceMasterOptionSearchCondition.SetCalcUnit(calcUnit)
            serviceMasterOptionSearchCondition.SetOnlyKagensan(onlyKagensan)

            Dim enterpriseServices1 As IList
            Dim enterpriseServices2 As IList

            Dim skasanCode As String = String.Empty
            Dim kyosei As String = String.Empty
            Dim enterpriseServices As IList = New ArrayList

            ' The facility insurer code is used when one is chosen. Otherwise the insurance number
            ' from its third character on is used, so "ab123456" gives "123456". Substring(2)
            ' needs at least two characters.
            Dim index = cmb_ShisetsuInsurance.SelectedIndex
            If cmb_ShisetsuInsurance.SelectedItem Is Nothing OrElse
                    String.Empty.Equals(CStr(Me.cmb_ShisetsuInsurance.SubItems(index))) Then
                skasanCode = basicInfo.GetInsuranceNo().Substring(2)
            Else
                skasanCode = CStr(cmb_ShisetsuInsurance.SubItems(index))
            End If

            serviceMasterOptionSearchCondition.SetShisetsuInsurance(skasanCode)
            ' The first query returns records for that insurer code.
            enterpriseServices1 = controller.GetEnterpriseServiceInfos(
                                    serviceMasterOptionSearchCondition, searchTekiyoYmd)

            ' The second query uses "000000", the code KagensanFilter treats as care insurance.
            kyosei = "000000"
            serviceMasterOptionSearchCondition.SetShisetsuInsurance(kyosei)
            enterpriseServices2 = controller.GetEnterpriseServiceInfos(
                                    serviceMasterOptionSearchCondition, searchTekiyoYmd)
            ' Storing the condition here matters: KagensanFilter reads IsOnlyKagensan from
            ' optionSearchCondition, so this assignment must come before the filter runs.
            Me.optionSearchCondition = serviceMasterOptionSearchCondition

            ' The stored insurer is reset to the combo's own value, empty when none is chosen.
            ' cmb_ShisetsuInsurance_SelectedIndexChanged then compares like with like, instead of
            ' against the derived code or "000000".
            If cmb_ShisetsuInsurance.SelectedItem Is Nothing OrElse
                    String.Empty.Equals(CStr(Me.cmb_ShisetsuInsurance.SubItems(index))) Then
                Me.optionSearchCondition.SetShisetsuInsurance(String.Empty)
            Else
                Me.optionSearchCondition.SetShisetsuInsurance(CStr(cmb_ShisetsuInsurance.SubItems(index)))
            End If

            ' The second list is appended to the first one. KagensanFilter keeps the first record
            ' for each kind-and-item code, so an insurer-specific record wins over a "000000"
            ' record with the same code.
            For Each enterpriseService As Business.Master.TO.EnterpriseService In enterpriseServices2
                enterpriseServices1.Add(enterpriseService)
            Next

            Dim htKagensan As Hashtable = New Hashtable()
            htKagensan = KagensanFilter(enterpriseServices1, enterpriseServices2)

            ' Hashtable keys come out in no defined order. The values are gathered here and sorted
            ' by service item code below.
            Dim keys As New ArrayList()
            For Each Name As String In htKagensan.Keys
                keys.Add(Name.ToString())
            Next

            For key As Integer = 0 To keys.Count - 1
                enterpriseServices.Add(htKagensan(CStr(keys(key))))
            Next

            ' Sorting is by item code only. ToList returns a List(Of Object), which still fits the
            ' IList variable.
            enterpriseServices = enterpriseServices.Cast(Of Object).OrderBy(Function(obj) DirectCast(obj, Business.Master.TO.EnterpriseService).GetServiceItemCode).ToList
            Dim num As Integer = 0
            ' Rows are allocated for every result and trimmed to the written count at the end, as
            ' in GetCateServiceInfo.
            spr_List.RowCount = enterpriseServices.Count
            Dim controller2 As Controller.Invoice.DataController = New Controller.Invoice.DataController()
            Dim result1 As IList = controller2.GetCalcUnits()
            Dim calcUnitName As String = String.Empty
            Dim kikan As String = String.Empty

            Dim result3 As IList = controller2.GetKikanConditions()

            For Each enterpriseService As Business.Master.TO.EnterpriseService In enterpriseServices
                '総合画面から利用しているため
                If enterpriseService.IsSyoguksn = False AndAlso enterpriseService.IsTokuteiSyoguksn = False AndAlso enterpriseService.IsBaseupSienKsn() = False Then
                    spr_List.Rows(num).Cells(0).Value = enterpriseService.GetServiceKindCode() & "-" & enterpriseService.GetServiceItemCode()
                    spr_List.Rows(num).Cells(1).Value = enterpriseService.GetServiceName()

                    '単位数
                    Select Case enterpriseService.GetUnitageType
                        Case "02", "03", "07", "08", "09", "13"   '単位数=0のパティーン
                            spr_List.Rows(num).Cells(2).Value = 0
                        Case Else   'それ以外のパティーン
                            spr_List.Rows(num).Cells(2).Value = enterpriseService.GetUnitage()
                    End Select
                    '算定単位
                    For Each dr As Business.ControlMaster.TO.CodeName In result1
                        If dr.GetCode.Equals(enterpriseService.GetCalcUnit) Then
                            calcUnitName = dr.GetName
                            Exit For
                        End If
                    Next
                    spr_List.Rows(num).Cells(3).Value = calcUnitName

                    ' Sogo rate type "1" shows the benefit rate in column 4 and leaves column 5
                    ' empty. Any other type shows the user-weighted amount in column 5. This path
                    ' does not fill columns 6 and 8.
                    If CType(enterpriseService, Business.Master.TO.EnterpriseService).GetSogoRateGakuType.Equals("1") Then
                        spr_List.Rows(num).Cells(4).Value = CType(enterpriseService, Business.Master.TO.EnterpriseService).GetBenefitRate
                        spr_List.Rows(num).Cells(5).Value = String.Empty
                    Else
                        spr_List.Rows(num).Cells(4).Value = String.Empty
                        spr_List.Rows(num).Cells(5).Value = CType(enterpriseService, Business.Master.TO.EnterpriseService).GetUserWeightedAmount
                    End If

                    '減算区分　※対象：1 対象外：空欄/2
                    If enterpriseService.GetControlConfiguration().GetSupplyLimitType().Equals("1") Then
                        spr_List.Rows(num).Cells(7).Value = "対象"
                    Else
                        spr_List.Rows(num).Cells(7).Value = "対象外"
                    End If

                    '算定期間回数制限
                    If String.IsNullOrEmpty(enterpriseService.GetCalcPriod) Then
                        kikan = String.Empty
                    Else

                        For Each dr As Business.ControlMaster.TO.CodeName In result3
                            If dr.GetCode.Equals(enterpriseService.GetCalcPriod) Then
                                kikan = dr.GetName
                                Exit For
                            Else
                                kikan = String.Empty
                            End If
                        Next
                    End If
                    spr_List.Rows(num).Cells(9).Value = kikan

                    ' Column 10 keeps the service object itself.
                    spr_List.Rows(num).Cells(10).Value = enterpriseService
                    num = num + 1

                End If
            Next

            '列幅を自動調整
            Me.spr_List.AutoResizeColumn(9, DataGridViewAutoSizeColumnMode.AllCells)

            spr_List.RowCount = num
            Me.lbl_Kensu.Text = Format(num, "#,##0") & "件"

        End Sub

        ''' <summary>
        ''' 加算減算コードチェック
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub icmb_ExternalService_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icmb_ExternalService.SelectedIndexChanged
            ' The external-kind filter and the add/subtract-only filter cannot be used together.
            ' Choosing any non-blank external kind unchecks the box, and
            ' chk_Kagensan_CheckedChanged resets this combo when the box is checked.
            If Me.icmb_ExternalService.SelectedIndex <> 0 Then
                Me.chk_Kagensan.Checked = False
            End If

            Dim val As String = String.Empty
            ' Index 0 is the blank entry, so val stays empty unless a real external kind is
            ' selected.
            If Me.icmb_ExternalService.Items.Count > 1 AndAlso Me.icmb_ExternalService.SelectedIndex <> 0 Then
                val = (DirectCast(Me.icmb_ExternalService.SubItems(Me.icmb_ExternalService.SelectedIndex), Business.Master.TO.ServiceKind)).GetServiceKindCode
            End If
            ' The grid is cleared only when the external kind differs from the one last searched.
            If Not val.Equals(Me.optionSearchCondition.GetExternalServiceKindCode()) Then
                ClearSprList()
            End If

        End Sub

        ''' <summary>
        ''' 加算減算コードチェック
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub chk_Kagensan_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Kagensan.CheckedChanged
            ' Checking the box puts the external kind back to the blank entry. Any change of the
            ' box clears the grid.
            If Me.chk_Kagensan.Checked AndAlso Me.icmb_ExternalService.Items.Count > 1 Then
                Me.icmb_ExternalService.SelectedIndex = 0
            End If
            ClearSprList()
        End Sub

        ''' <summary>
        ''' A new service kind means a new external-kind list and a new add/subtract decision. The
        ''' grid is cleared only when a previous search had a kind and the new one differs from it.
        ''' </summary>
        Private Sub icmb_Service_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icmb_Service.SelectedIndexChanged
            SetExternalService()

            ' This relies on a selected index being present, because SelectedIndex is used for the
            ' cast without a -1 check.
            If Not IsNothing(Me.icmb_Service.Items) Then
                KagensanEnable(Me.basicInfo.GetStyleNo(), DirectCast(Me.icmb_Service.SubItems(icmb_Service.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode())
                Dim serviceKind As Business.Master.TO.ServiceKind
                serviceKind = DirectCast(Me.icmb_Service.SubItems(icmb_Service.SelectedIndex), Business.Master.TO.ServiceKind)
                If Not String.IsNullOrEmpty(optionSearchCondition.GetServiceKindCode()) AndAlso Not serviceKind.GetServiceKindCode().Equals(optionSearchCondition.GetServiceKindCode()) Then
                    ClearSprList()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Keys the result by service kind code + item code, keeping the first record for each key.
        ''' When the add/subtract-only flag is off, every unique record is kept. When it is on, a
        ''' "000000" record is kept only if its gousei code is "3". Any other record is kept only if
        ''' newServiceKindList holds the same kind and item with gousei "3".
        ''' </summary>
        Private Function KagensanFilter(ByVal serviceKindList As IList, ByVal newServiceKindList As IList) As Hashtable
            Dim insuranceNo = "000000"     '介護保険
            Const GOUSEI = "3"      '合成時

            Dim htKagensan As Hashtable = New Hashtable()

            For Each service As Business.Master.TO.EnterpriseService In serviceKindList
                Dim serviceCode As String = service.GetServiceKindCode() & service.GetServiceItemCode()
                If Not htKagensan.ContainsKey(serviceCode) Then
                    ' The flag is read from the shared condition, so GetEnterpriseServiceInfo must
                    ' assign it before calling this method.
                    If optionSearchCondition.IsOnlyKagensan Then
                        '介護のサービスの場合
                        If insuranceNo.Equals(service.GetInsuranceNo) Then
                            '加減算のサービスの合成区分 = 3 の場合のみ
                            If GOUSEI.Equals(service.GetGouseiKbn) Then
                                htKagensan.Add(serviceCode, service)
                            End If
                            '共生型のサービスの場合
                        Else
                            '介護の加減算情報をチェックし、加減算コードが存在するもののみを共生型の一覧データに残す
                            Dim targetServiceKind As String = service.GetServiceKindCode
                            ' Example: an insurer record for kind "X1" item "0001" survives only
                            ' if the "000000" list has "X1"/"0001" with gousei "3".
                            Dim targetServiceItem As String = service.GetServiceItemCode
                            Dim filterRows As IList = newServiceKindList.Cast(Of Object).Where(Function(obj) DirectCast(obj, Business.Master.TO.EnterpriseService).GetServiceKindCode.Equals(targetServiceKind) AndAlso DirectCast(obj, Business.Master.TO.EnterpriseService).GetServiceItemCode.Equals(targetServiceItem) AndAlso DirectCast(obj, Business.Master.TO.EnterpriseService).GetGouseiKbn.Equals(GOUSEI)).ToList
                            If filterRows.Count > 0 Then
                                htKagensan.Add(serviceCode, service)
                            End If
                        End If
                    Else
                        ' With the flag off, no gousei test applies, and only duplicate keys are
                        ' dropped.
                        htKagensan.Add(serviceCode, service)
                    End If
                End If
            Next

            Return htKagensan
        End Function

        ''' <summary>
        ''' コントロールへ検索条件初期値を設定します. 
        ''' 詳細ボタンから開いた場合に呼ばれます.
        ''' </summary>
        Private Sub SetDefulatData()

            ' The service kind is restored first, because the external-kind entries restored
            ' further down come from the selected kind. If no code matches, the current selection
            ' stays.
            For i As Integer = 0 To icmb_Service.Items.Count - 1
                Dim serviceKind As Business.Master.TO.ServiceKind = DirectCast((icmb_Service.SubItems(i)), Business.Master.TO.ServiceKind)
                If (serviceKind.GetServiceKindCode() = optionSearchCondition.GetServiceKindCode()) Then
                    Me.icmb_Service.SelectedIndex = i
                    Exit For
                End If
            Next

            ' A saved empty insurer matches the blank entry. An unmatched code leaves the
            ' selection unchanged.
            For indexOfInsurance As Integer = 0 To Me.cmb_ShisetsuInsurance.Items.Count - 1
                If CStr(Me.cmb_ShisetsuInsurance.SubItems.Item(indexOfInsurance)).Equals(optionSearchCondition.GetShisetsuInsurance()) Then
                    Me.cmb_ShisetsuInsurance.SelectedIndex = indexOfInsurance
                    Exit For
                End If
            Next

            ' The same match-or-blank rule as SetCareStateData, but driven by the saved condition
            ' instead of the invoice.
            For i As Integer = 0 To Me.icmb_State.Items.Count - 1
                If CStr(Me.icmb_State.SubItems.Item(i)).Equals(optionSearchCondition.GetCareStateCode) Then
                    Me.icmb_State.SelectedIndex = i
                    Exit For
                Else
                    Me.icmb_State.SelectedIndex = 0
                End If
            Next

            Me.inm_ServiceMeisyo.Text = CStr(optionSearchCondition.GetServiceName())
            ' The saved unitage is an Integer, so 0 is written back as the text "0".
            Me.inm_UnitAge.Text = CStr(optionSearchCondition.GetUnitage())

            For i As Integer = 0 To Me.icmb_Tani.Items.Count - 1
                If CStr(Me.icmb_Tani.SubItems.Item(i)).Equals(optionSearchCondition.GetCalcUnit()) Then
                    Me.icmb_Tani.SelectedIndex = i
                    Exit For
                End If
            Next

            '外部サービス種類設定
            If icmb_ExternalService.Items.Count > 1 Then
                Me.icmb_ExternalService.SelectedIndex = 0

                For i As Integer = 0 To Me.icmb_ExternalService.Items.Count - 1
                    Dim externalServiceKindCode As String = String.Empty
                    If Not Me.icmb_ExternalService.SubItems(i).Equals(String.Empty) Then
                        externalServiceKindCode = (DirectCast(Me.icmb_ExternalService.SubItems(i), Business.Master.TO.ServiceKind)).GetServiceKindCode
                    End If

                    If externalServiceKindCode.Equals(optionSearchCondition.GetExternalServiceKindCode()) Then
                        Me.icmb_ExternalService.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                Me.icmb_ExternalService.SelectedIndex = -1
            End If

            ' Restoring the checkbox fires chk_Kagensan_CheckedChanged when the value changes, and
            ' that resets the external kind to blank when the box is checked.
            If optionSearchCondition.IsOnlyKagensan Then

                Me.chk_Kagensan.Checked = True
            Else
                Me.chk_Kagensan.Checked = False
            End If
        End Sub

        ''' <summary>
        ''' Decides whether the service combo can be used. One kind or none disables it, since there
        ''' is nothing to choose. With several kinds it stays enabled, except for styles "07", "20",
        ''' "25" and "08" when the condition's MeisaiFlag is set, and for styles "03" and "14" with
        ''' an empty creation type, whose kind SetServiceCode fixed.
        ''' </summary>
        Private Sub SetServiceKindCode()

            If icmb_Service.Items.Count > 1 Then
                Me.icmb_Service.Enabled = True

                If (basicInfo.GetStyleNo = "07" OrElse basicInfo.GetStyleNo = "20" OrElse basicInfo.GetStyleNo = "25" OrElse basicInfo.GetStyleNo = "08") Then
                    If optionSearchCondition.GetMeisaiFlag() Then
                        Me.icmb_Service.Enabled = False
                        Exit Sub
                    End If
                End If

                If basicInfo.GetCreationType.Equals(String.Empty) AndAlso (basicInfo.GetStyleNo.Equals("03") Or basicInfo.GetStyleNo.Equals("14")) Then
                    Me.icmb_Service.Enabled = False
                    Exit Sub
                End If
            Else
                Me.icmb_Service.Enabled = False
            End If

        End Sub

        ''' <summary>
        ''' The service-name text is checked with UIDataValidator when focus leaves the box.
        ''' </summary>
        Private Sub inm_ServiceMeisyo_Leave(sender As Object, e As EventArgs) Handles inm_ServiceMeisyo.Leave
            '半角ユニコードチェック
            UIDataValidator.CheckUnicodeCharacterInclude2(sender)
        End Sub

        Private Sub spr_List_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles spr_List.CellDoubleClick
            ' A row index of -1 is a header click and is ignored.
            If e.RowIndex <> -1 Then
                ' Selecting a cell of the double-clicked row before reading SelectedRows(0) ties
                ' the saved code to that row. The rest matches the select button: save the
                ' condition, return OK and close.
                Me.spr_List.Rows(e.RowIndex).Cells(0).Selected = True
                If (spr_List.RowCount > 0) Then
                    optionSearchCondition.SetServiceCode(spr_List.Rows(spr_List.SelectedRows(0).Index).Cells(0).Value)
                End If
                SaveSearchCondition(optionSearchCondition)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If


        End Sub

        Private Sub spr_List_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles spr_List.CellClick
            Dim rowIndex As Integer = 0
            rowIndex = e.RowIndex
        End Sub

        Private Sub cmb_ShisetsuInsurance_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_ShisetsuInsurance.SelectedIndexChanged
            ' The service handler is detached while the kind list is rebuilt, so refilling and
            ' reselecting kinds does not refresh the external kinds or clear the grid through it.
            ' It is attached again at the end.
            RemoveHandler icmb_Service.SelectedIndexChanged, AddressOf icmb_Service_SelectedIndexChanged

            ' Only styles "03" and "14" depend on the insurer for their office-service query in
            ' SetServiceCode, so only they rebuild the kind list.
            If basicInfo.GetStyleNo.Equals("03") OrElse basicInfo.GetStyleNo.Equals("14") Then
                Dim serviceKindCode = String.Empty
                ' The current kind code is remembered and selected again after the rebuild if the
                ' new list still contains it.
                If icmb_Service.Items.Count <> 0 AndAlso icmb_Service.SelectedIndex <> -1 Then
                    serviceKindCode = DirectCast(Me.icmb_Service.SubItems(icmb_Service.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode
                End If

                SetServiceCode()

                For i = 0 To icmb_Service.Items.Count - 1
                    Dim serviceKind As Business.Master.TO.ServiceKind = DirectCast((icmb_Service.SubItems(i)), Business.Master.TO.ServiceKind)
                    If Not String.IsNullOrEmpty(serviceKindCode) AndAlso serviceKind.GetServiceKindCode() = serviceKindCode Then
                        Me.icmb_Service.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If

            Dim officeCode = String.Empty
            If cmb_ShisetsuInsurance.Items.Count > 0 AndAlso Me.cmb_ShisetsuInsurance.SelectedIndex <> -1 Then

                ' The grid is cleared when the chosen insurer differs from the insurer in the last
                ' search condition.
                If Not CStr(Me.cmb_ShisetsuInsurance.SubItems.Item(Me.cmb_ShisetsuInsurance.SelectedIndex)).Equals(optionSearchCondition.GetShisetsuInsurance()) Then
                    ClearSprList()
                End If

            End If

            AddHandler icmb_Service.SelectedIndexChanged, AddressOf icmb_Service_SelectedIndexChanged

        End Sub

        ''' <summary>
        ''' 詳細条件の検索値設定
        ''' </summary>
        Private Sub SetSearchCondition()

            'コントロールから値を取得
            Dim serviceKindCode = String.Empty
            ' Builds the same condition as the searches but runs no query, and checks every combo
            ' index first, so it also works when nothing is selectable. Callers use it to set the
            ' comparison baseline when no search can run.
            If icmb_Service.Items.Count > 0 AndAlso Me.icmb_Service.SelectedIndex <> -1 Then
                serviceKindCode = DirectCast(Me.icmb_Service.SubItems(Me.icmb_Service.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode
            End If

            Dim careState = String.Empty
            If icmb_State.Items.Count > 0 AndAlso Me.icmb_State.SelectedIndex <> -1 Then
                careState = CStr(Me.icmb_State.SubItems.Item(Me.icmb_State.SelectedIndex))
            End If
            Dim serviceName = Me.inm_ServiceMeisyo.Text
            Dim unitAge As Integer = Me.inm_UnitAge.Value
            Dim calcUnit = String.Empty
            If Me.icmb_Tani.Items.Count > 0 AndAlso Me.icmb_Tani.SelectedIndex <> -1 Then
                calcUnit = CStr(Me.icmb_Tani.SubItems.Item(Me.icmb_Tani.SelectedIndex))
            End If
            Dim shisetsuInsurance As String = String.Empty
            If Me.cmb_ShisetsuInsurance.Items.Count > 0 AndAlso Me.cmb_ShisetsuInsurance.SelectedIndex <> -1 Then
                shisetsuInsurance = CStr(Me.cmb_ShisetsuInsurance.SubItems.Item(Me.cmb_ShisetsuInsurance.SelectedIndex))
            End If
            Dim externalServiceKindCode As String = String.Empty
            ' A sub-item equal to String.Empty marks the blank external entry, and only other
            ' entries are cast to ServiceKind.
            If Me.icmb_ExternalService.Items.Count > 1 AndAlso Not Me.icmb_ExternalService.SubItems.Item(Me.icmb_ExternalService.SelectedIndex).Equals(String.Empty) Then
                externalServiceKindCode = DirectCast(Me.icmb_ExternalService.SubItems.Item(Me.icmb_ExternalService.SelectedIndex), Business.Master.TO.ServiceKind).GetServiceKindCode
            End If
            Dim onlyKagensan As Boolean = Me.chk_Kagensan.Checked
            Dim searchTekiyoYmd As String = Me.basicInfo.GetServiceYmm

            Dim serviceMasterOptionSearchCondition = New Business.Master.TO.ServiceMasterOptionSearchCondition()
            serviceMasterOptionSearchCondition.SetServiceKindCode(serviceKindCode)
            serviceMasterOptionSearchCondition.SetCareState(careState)
            serviceMasterOptionSearchCondition.SetServiceName(serviceName)
            serviceMasterOptionSearchCondition.SetShisetsuInsurance(shisetsuInsurance)
            serviceMasterOptionSearchCondition.SetUnitage(unitAge)
            serviceMasterOptionSearchCondition.SetCalcUnit(calcUnit)
            serviceMasterOptionSearchCondition.SetExternalServiceKindCode(externalServiceKindCode)
            serviceMasterOptionSearchCondition.SetOnlyKagensan(onlyKagensan)

            ' Replacing the shared condition makes later change handlers compare against these
            ' values.
            Me.optionSearchCondition = serviceMasterOptionSearchCondition

        End Sub

        ''' <summary>
        ''' 要介護状態チェック
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub icmb_State_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icmb_State.SelectedIndexChanged
            Dim val As String = String.Empty
            If Me.icmb_State.Items.Count > 0 AndAlso Me.icmb_State.SelectedIndex <> -1 Then
                ' The grid is cleared only when the care state differs from the last searched one.
                If Not CStr(Me.icmb_State.SubItems.Item(Me.icmb_State.SelectedIndex)).Equals(Me.optionSearchCondition.GetCareStateCode()) Then
                    ClearSprList()
                End If
            End If

        End Sub

        ''' <summary>
        ''' サービス名称チェック
        ''' </summary>
        Private Sub inm_ServiceMeisyo_TextChanged(sender As Object, e As EventArgs) Handles inm_ServiceMeisyo.TextChanged
            ' Any edit of the name, typed or programmatic, invalidates the grid.
            ClearSprList()
        End Sub

        ''' <summary>
        ''' 単位数チェック
        ''' </summary>
        Private Sub inm_UnitAge_TextChanged(sender As Object, e As EventArgs) Handles inm_UnitAge.TextChanged
            ' Any edit of the unitage text invalidates the grid.
            ClearSprList()
        End Sub

        ''' <summary>
        ''' 単位チェック
        ''' </summary>
        Private Sub icmb_Tani_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icmb_Tani.SelectedIndexChanged
            Dim val As String = String.Empty
            If Me.icmb_Tani.Items.Count > 0 AndAlso Me.icmb_Tani.SelectedIndex <> -1 Then
                ' The grid is cleared only when the unit code differs from the last searched one.
                If Not CStr(Me.icmb_Tani.SubItems.Item(Me.icmb_Tani.SelectedIndex)).Equals(Me.optionSearchCondition.GetCalcUnit()) Then
                    ClearSprList()
                End If
            End If
        End Sub

        ''' <summary>
        ''' グリッド非表示設定
        ''' </summary>
        Private Sub ClearSprList()
            ' The label's visibility acts as a guard. The first change empties the grid and shows
            ' the label, and later changes do nothing until a search or clear hides it again.
            If Me.lbl_RetrievalButton.Visible = False Then
                Me.lbl_Kensu.Text = Format(0, "#,##0") & "件"
                Me.spr_List.RowCount = 0
                Me.btn_ServiceSelected.Enabled = False
                Me.lbl_RetrievalButton.Visible = True
            End If
        End Sub

        Private Sub cmb_ShisetsuInsurance_KeyDown(sender As Object, e As KeyEventArgs) Handles cmb_ShisetsuInsurance.KeyDown
            Select Case e.KeyCode
                Case Keys.Delete
                    ' Delete picks index 0, the blank entry, and invalidates the grid.
                    Me.cmb_ShisetsuInsurance.SelectedIndex = 0
                    ClearSprList()
            End Select
        End Sub

        Private Sub icmb_State_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_State.KeyDown
            Select Case e.KeyCode
                Case Keys.Delete
                    ' Delete picks the blank care state at index 0, which removes the care-state
                    ' filter.
                    Me.icmb_State.SelectedIndex = 0
                    ClearSprList()
            End Select

        End Sub

        Private Sub icmb_Tani_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_Tani.KeyDown
            Select Case e.KeyCode
                Case Keys.Delete
                    ' Delete picks the blank unit at index 0, which removes the unit filter.
                    Me.icmb_Tani.SelectedIndex = 0
                    ClearSprList()
            End Select

        End Sub

        Private Sub icmb_ExternalService_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_ExternalService.KeyDown
            Select Case e.KeyCode
                Case Keys.Delete
                    ' Delete picks the blank external kind at index 0, which removes the
                    ' external-kind filter.
                    Me.icmb_ExternalService.SelectedIndex = 0
                    ClearSprList()
            End Select

        End Sub
    End Class
End Namespace
