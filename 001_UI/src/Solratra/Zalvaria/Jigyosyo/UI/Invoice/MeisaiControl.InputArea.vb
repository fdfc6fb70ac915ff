' Manages the detail input area of an invoice line-item control, from choosing a service to adding
' the finished line to the invoice. SetInputArea runs when a care service is chosen. It resets the
' input controls, then turns each one on or off from the service's search configuration, the
' invoice's public expense slots, the service's remarks condition, the service-kind capabilities
' and, for style "27", an enterprise-service record. btn_RetrievalButton_Click stores the search
' condition in the searchCondition field, opens the service picker and, on OK, refreshes the
' service code list. btn_Down_Click validates the input and copies it into editDetailInfo.
' Depending on isEdit it updates or adds that line in styleInvoice, redraws the list, clears the
' input area and selects the stored row.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.Insurance
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.Insurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.Office.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports FarPoint.Win.Spread
Imports GrapeCity.Win.Editors
Imports GrapeCity.Win.Editors.Fields
Imports Solratra.Zalvaria.Jigyosyo.Common

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class MeisaiControl
    Inherits UserControl

    ''' <summary>
    ''' 入力エリアの設定を行う
    ''' </summary>
    ''' <param name="toCareService">選択されたサービス</param>
    ''' <remarks></remarks>
    Private Sub SetInputArea(ByVal toCareService As CareService)
        ' Both GetServiceKind capability checks and the enterprise-service lookups further down go
        ' through this controller.
        Dim dataCtrl As New Controller.Invoice.DataController

        '内容設定キーが変わるごとに入力エリアを初期化
        '単位数
        inm_UnitAge.Enabled = True
        inm_UnitAge.BackColor = Color.White
        'サービス回数
        If toCareService.GetSearchConfiguration().GetSpecialAreaAdder() <> "2" AndAlso _
            (toCareService.GetSearchConfiguration().GetOfficedivision() <> "2" OrElse _
            toCareService.GetSearchConfiguration().GetScaledivision() <> "2") AndAlso _
            toCareService.GetSearchConfiguration().GetAreaivision() <> "2" Then
            ' Service count is editable only when all four configuration flags differ from "2",
            ' except that office division and scale division must both be "2" to lock it. For
            ' example, office division "2" with scale division "1" still leaves the count
            ' editable.
            inm_ServiceCount.Enabled = True
            inm_ServiceCount.BackColor = Color.White
        Else
            ' In the locked case the count is forced to 1 before disabling, so a value left over
            ' from an earlier service is not kept.
            inm_ServiceCount.Value = 1
            inm_ServiceCount.DisabledBackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(192, Byte))
            inm_ServiceCount.Enabled = False
        End If

        ' A negative synthetic unit lets the unit field accept negative values as well. Otherwise
        ' only positive input is allowed.
        If styleInvoice.GetSyntheticUnit(toCareService) < 0 Then
            inm_UnitAge.ValueSign = ValueSignControl.Both
        Else
            inm_UnitAge.ValueSign = ValueSignControl.Positive
        End If

        '単位数
        If IsWelfareTool(toCareService.GetServiceKindCode(), toCareService.GetServiceItemCode(), Me.styleInvoice.GetBasicInfo().GetServiceYmm()) Then
            lbl_IHeader1.Text = "単位数"
            inm_UnitAge.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
            inm_UnitAge.Fields.IntegerPart.MaxDigits = 6
            inm_UnitAge.Fields.IntegerPart.MinDigits = 1
            '整数部数値フィールドを取得
            Dim integerPartField As NumberIntegerPartDisplayField = CType(inm_UnitAge.DisplayFields(1), NumberIntegerPartDisplayField)
            '3桁ずつのグループに分ける
            integerPartField.GroupSizes = New Integer() {3, 0}
            integerPartField.MinDigits = 1
        Else
            lbl_IHeader1.Text = "単位"
            inm_UnitAge.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
            inm_UnitAge.Fields.IntegerPart.MaxDigits = 5
            inm_UnitAge.Fields.IntegerPart.MinDigits = 1
            '整数部数値フィールドを取得
            Dim integerPartField As NumberIntegerPartDisplayField = CType(inm_UnitAge.DisplayFields(1), NumberIntegerPartDisplayField)
            '3桁ずつのグループに分ける
            integerPartField.GroupSizes = New Integer() {3, 0}
            integerPartField.MinDigits = 1
        End If


        '公金利用１
        If styleInvoice.GetBasicInfo().GetBasicPublicExpense(1) Is Nothing Then
            inm_PublicExpenseCount1.Enabled = False
            inm_PublicExpenseServiceUnitage1.Enabled = False
        Else
            inm_PublicExpenseCount1.Enabled = True
            inm_PublicExpenseCount1.BackColor = Color.White
            inm_PublicExpenseServiceUnitage1.Enabled = True
            inm_PublicExpenseServiceUnitage1.BackColor = Color.White
            Dim publicExpense As BasicPublicExpense = styleInvoice.GetBasicInfo().GetBasicPublicExpense(1)
            lbl_IHeader3_HoubetsuNo1.Text = "法:" & publicExpense.GetLawNo()
            lbl_HoubetsuNo1.Text = "法:" & publicExpense.GetLawNo()

            ' The public expense service list for the service kind is read by position, with slot
            ' 1 at index 0, slot 2 at 1 and slot 3 at 2. It therefore needs an entry for each slot
            ' that exists. An entry whose IsDetails is False disables that slot's fields again.
            If CType(styleInvoice.GetUsePublicExpenseServiceList(toCareService.GetServiceKindCode())(0), PublicExpenseService).IsDetails() = False Then
                '回数
                inm_PublicExpenseCount1.Enabled = False
                '公費単位数
                inm_PublicExpenseServiceUnitage1.Enabled = False
            End If

        End If
        '公金利用２
        If styleInvoice.GetBasicInfo().GetBasicPublicExpense(2) Is Nothing Then
            inm_PublicExpenseCount2.Enabled = False
            inm_PublicExpenseServiceUnitage2.Enabled = False
        Else
            Dim publicExpense As BasicPublicExpense = styleInvoice.GetBasicInfo().GetBasicPublicExpense(2)
            inm_PublicExpenseCount2.Enabled = True
            inm_PublicExpenseCount2.BackColor = Color.White
            inm_PublicExpenseServiceUnitage2.Enabled = True
            inm_PublicExpenseServiceUnitage2.BackColor = Color.White
            lbl_IHeader3_HoubetsuNo2.Text = "法:" & publicExpense.GetLawNo()
            lbl_HoubetsuNo2.Text = "法:" & publicExpense.GetLawNo()

            If CType(styleInvoice.GetUsePublicExpenseServiceList(toCareService.GetServiceKindCode())(1), PublicExpenseService).IsDetails() = False Then
                '回数
                inm_PublicExpenseCount2.Enabled = False
                '公費単位数
                inm_PublicExpenseServiceUnitage2.Enabled = False
            End If

        End If
        '公金利用３
        If styleInvoice.GetBasicInfo().GetBasicPublicExpense(3) Is Nothing Then
            inm_PublicExpenseCount3.Enabled = False
            inm_PublicExpenseServiceUnitage3.Enabled = False
        Else
            Dim publicExpense As BasicPublicExpense = styleInvoice.GetBasicInfo().GetBasicPublicExpense(3)
            inm_PublicExpenseCount3.Enabled = True
            inm_PublicExpenseCount3.BackColor = Color.White
            inm_PublicExpenseServiceUnitage3.Enabled = True
            inm_PublicExpenseServiceUnitage3.BackColor = Color.White
            lbl_IHeader3_HoubetsuNo3.Text = "法:" & publicExpense.GetLawNo()
            lbl_HoubetsuNo3.Text = "法:" & publicExpense.GetLawNo()

            If CType(styleInvoice.GetUsePublicExpenseServiceList(toCareService.GetServiceKindCode())(2), PublicExpenseService).IsDetails() = False Then
                '回数
                inm_PublicExpenseCount3.Enabled = False
                '公費単位数
                inm_PublicExpenseServiceUnitage3.Enabled = False
            End If

        End If

        '公費単位数を表示する。
        If toCareService.GetSearchConfiguration().GetSpecialAreaAdder() = "2" Or _
           (toCareService.GetSearchConfiguration().GetOfficedivision() = "2" AndAlso _
           toCareService.GetSearchConfiguration().GetScaledivision() = "2") Or _
           toCareService.GetSearchConfiguration().GetAreaivision() = "2" Or _
           IsWelfareTool(toCareService.GetServiceKindCode(), toCareService.GetServiceItemCode(), Me.styleInvoice.GetBasicInfo().GetServiceYmm()) Then
            lbl_IHeader4.Visible = True
            inm_PublicExpenseServiceUnitage1.Visible = True
            inm_PublicExpenseServiceUnitage2.Visible = True
            inm_PublicExpenseServiceUnitage3.Visible = True
            ' Digit limits mirror the unit field: 6 digits for welfare tools, 5 otherwise.
            ' MinDigits 0 lets a zero value display as blank rather than "0".
            If IsWelfareTool(toCareService.GetServiceKindCode(), toCareService.GetServiceItemCode(), Me.styleInvoice.GetBasicInfo().GetServiceYmm()) Then
                lbl_IHeader4.Text = "公費単位数"
                inm_PublicExpenseServiceUnitage1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
                inm_PublicExpenseServiceUnitage1.Fields.IntegerPart.MaxDigits = 6
                Dim integerPartField As NumberIntegerPartDisplayField = CType(inm_PublicExpenseServiceUnitage1.DisplayFields(0), NumberIntegerPartDisplayField)
                integerPartField.GroupSizes = New Integer() {3, 0}
                integerPartField.MinDigits = 0
                inm_PublicExpenseServiceUnitage2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
                inm_PublicExpenseServiceUnitage2.Fields.IntegerPart.MaxDigits = 6
                integerPartField = CType(inm_PublicExpenseServiceUnitage2.DisplayFields(0), NumberIntegerPartDisplayField)
                integerPartField.GroupSizes = New Integer() {3, 0}
                integerPartField.MinDigits = 0
                inm_PublicExpenseServiceUnitage3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
                inm_PublicExpenseServiceUnitage3.Fields.IntegerPart.MaxDigits = 6
                integerPartField = CType(inm_PublicExpenseServiceUnitage3.DisplayFields(0), NumberIntegerPartDisplayField)
                integerPartField.GroupSizes = New Integer() {3, 0}
                integerPartField.MinDigits = 0
            Else
                lbl_IHeader4.Text = "公費単位"
                inm_PublicExpenseServiceUnitage1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
                inm_PublicExpenseServiceUnitage1.Fields.IntegerPart.MaxDigits = 5
                Dim integerPartField As NumberIntegerPartDisplayField = CType(inm_PublicExpenseServiceUnitage1.DisplayFields(0), NumberIntegerPartDisplayField)
                integerPartField.GroupSizes = New Integer() {3, 0}
                integerPartField.MinDigits = 0
                inm_PublicExpenseServiceUnitage2.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
                inm_PublicExpenseServiceUnitage2.Fields.IntegerPart.MaxDigits = 5
                integerPartField = CType(inm_PublicExpenseServiceUnitage2.DisplayFields(0), NumberIntegerPartDisplayField)
                integerPartField.GroupSizes = New Integer() {3, 0}
                integerPartField.MinDigits = 0
                inm_PublicExpenseServiceUnitage3.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
                inm_PublicExpenseServiceUnitage3.Fields.IntegerPart.MaxDigits = 5
                integerPartField = CType(inm_PublicExpenseServiceUnitage3.DisplayFields(0), NumberIntegerPartDisplayField)
                integerPartField.GroupSizes = New Integer() {3, 0}
                integerPartField.MinDigits = 0
            End If
        Else
            ' Hiding does not disable these fields. Their enabled state still comes from the slot
            ' checks above.
            lbl_IHeader4.Visible = False
            inm_PublicExpenseServiceUnitage1.Visible = False
            inm_PublicExpenseServiceUnitage2.Visible = False
            inm_PublicExpenseServiceUnitage3.Visible = False
        End If

        'サービス提供費用
        inm_CTime.Enabled = False

        '計上日
        imsk_RecapitulationDate.Enabled = False

        '単位欄
        icn_TaniBox.Enabled = False

        '割引
        inm_CDiscount.Enabled = False

        '施設支給事由
        icmb_TasyoSitsuReason.Enabled = False
        ' Index -1 clears any reason chosen for the previous service.
        icmb_TasyoSitsuReason.SelectedIndex = -1

        '介護保険分割記号
        imsk_FukushiNo.Enabled = False

        '保険者割合
        inm_CareRate.Enabled = False

        '控除後総額
        inm_HihokensyaAllotment.Enabled = False

        '備考区分設定ができる場合
        Select Case toCareService.GetRemarksCondition()
            ' Remarks condition "01" enables the service provision cost field.
            Case "01"
                '開始時刻入力～終了時刻入力
                inm_CTime.Enabled = True
                inm_CTime.BackColor = Color.White

            ' These codes enable only the recapitulation date field.
            Case "02", "03", "04", "05", "07", "08", "09", "10", "12", "13", "14"
                '日付入力
                imsk_RecapitulationDate.Enabled = True
                imsk_RecapitulationDate.BackColor = Color.White

            Case "06"
                '介護保険分割記号
                imsk_FukushiNo.Enabled = True
                imsk_FukushiNo.BackColor = Color.White

            ' Code "11" enables the facility reason combo with its selection cleared.
            Case "11"
                '施設支給事由
                icmb_TasyoSitsuReason.Enabled = True
                icmb_TasyoSitsuReason.BackColor = Color.White
                icmb_TasyoSitsuReason.SelectedIndex = -1

            ' Code "19" enables both the date field and the reason combo.
            Case "19"
                '自由入力

                '日付入力
                imsk_RecapitulationDate.Enabled = True
                imsk_RecapitulationDate.BackColor = Color.White

                '施設支給事由
                icmb_TasyoSitsuReason.Enabled = True
                icmb_TasyoSitsuReason.BackColor = Color.White
                icmb_TasyoSitsuReason.SelectedIndex = -1
            Case Else
                ' Any other non-blank code is compared as a string against "15". For example, "16"
                ' or "20" enables the date field, while "00" or a blank code leaves it disabled.
                If toCareService.GetRemarksCondition().Trim.Equals("") = False AndAlso toCareService.GetRemarksCondition() >= "15" Then
                    imsk_RecapitulationDate.Enabled = True
                    imsk_RecapitulationDate.BackColor = Color.White
                End If
        End Select

        '単位/金額ラジオボタンの使用可/不可とデフォルトの選択設定
        If dataCtrl.GetServiceKind(toCareService.GetServiceKindCode(), styleInvoice.GetBasicInfo().GetServiceYmm()).CanInputUnitPrice() Then
            rdo_CTaniLeft.Checked = True
            icn_TaniBox.Enabled = True
        End If

        '割引欄
        If dataCtrl.GetServiceKind(toCareService.GetServiceKindCode(), styleInvoice.GetBasicInfo().GetServiceYmm()).CanInputDiscount() Then
            inm_CDiscount.Enabled = True
            inm_CDiscount.BackColor = Color.White
        End If
        ' This holds the single message parameter used when no enterprise service is found.
        Dim strMsgParams(0) As String
        ' Style "27" needs an enterprise-service record to decide whether the allotment field is
        ' editable.
        If styleInvoice.GetBasicInfo().GetStyleNo() = "27" Then
            Dim strInsurerNo As String = String.Empty
            Dim enterpriseSvc As EnterpriseService = Nothing

            '障害総合支援の場合の保険者割合・総事業内負担額欄入力制御
            strInsurerNo = GetSSHokensyaCD()

            ' The first lookup uses the insurer code from GetSSHokensyaCD.
            enterpriseSvc = dataCtrl.GetEnterpriseService( _
                toCareService.GetServiceKindCode(), _
                toCareService.GetServiceItemCode(), _
                styleInvoice.GetBasicInfo().GetServiceYmm(), _
                    strInsurerNo _
            )

            If IsNothing(enterpriseSvc) Then
                ' If no insurer-specific record exists, the lookup is repeated with insurer code
                ' "000000".
                enterpriseSvc = dataCtrl.GetEnterpriseService( _
                    toCareService.GetServiceKindCode(), _
                    toCareService.GetServiceItemCode(), _
                    styleInvoice.GetBasicInfo().GetServiceYmm(), _
                    "000000" _
                )
            End If

            ' If both lookups fail, the area is left half-configured and W071 is raised with
            ' "kind-item", for example "11-1111".
            If enterpriseSvc Is Nothing Then
                strMsgParams(0) = toCareService.GetServiceKindCode() & "-" & toCareService.GetServiceItemCode()
                Throw New InvalidDataException("W071", strMsgParams)
            End If

            ' Type "1" opens the allotment for input, type "2" keeps it disabled, and any other
            ' value leaves it disabled from the reset above.
            If enterpriseSvc.GetSogoRateGakuType() = "1" Then
                '入力可
                inm_HihokensyaAllotment.Enabled = True
                inm_HihokensyaAllotment.BackColor = Color.White
            ElseIf enterpriseSvc.GetSogoRateGakuType() = "2" Then
                '入力不可時
                inm_HihokensyaAllotment.Enabled = False
            End If

        Else

                '保険者割合
                inm_CareRate.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Opens the modal service picker for the selected service kind and, on OK, reloads the service
    ''' code list.
    ''' </summary>
    Private Sub btn_RetrievalButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RetrievalButton.Click

        Dim ofcNo As String = GetOffice().GetOfficeNo()

        Dim selectedServiceKind As ServiceKind = GetSelectedServiceKind()

        '入力エリアの検索条件をロードする
        searchCondition = LoadServiceMasterSearchCondition(ofcNo, selectedServiceKind.GetServiceKindCode(), styleInvoice.GetBasicInfo().GetServiceYmm())


        Dim ret As DialogResult

        'サービスフォームモーダル
        Using serviceForm As New MeisaiServiceForm
            ' The Using block disposes the form once the dialog closes. Only the result is kept
            ' for the check below.
            ret = serviceForm.ShowDialog(Me, styleInvoice.GetBasicInfo(), GetSelectedServiceKind(), optionCondition, searchCondition)
        End Using

        ' Cancel or any other result leaves the service code list unchanged.
        If ret = DialogResult.OK Then
            'マスタの主コードをリストにセットする
            SetServiceCodeList(selectedServiceKind)
        End If

    End Sub

    ''' <summary>
    ''' 送り（詳細入力部から一覧へ）ボタン
    ''' </summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントの引数</param>
    ''' <remarks></remarks>
    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click

        ' Validation failures arrive as InvalidDataException, which shows the coded message and
        ' focuses the offending control. InvoiceException shows a warning, and anything else an
        ' error dialog. In every failure case the input area stays as it is.
        Try
            'データ検証
            ValidateData()

            '詳細部情報を取得
            SetToDetailInfo()
            ' This length check runs after SetToDetailInfo and before the line is stored. A
            ' recapitulation longer than 20 characters turns the date field pink and throws N153
            ' with that control, so the catch focuses it and nothing is added or updated.
            If editDetailInfo.GetRecapitulation().Length > 20 Then
                imsk_RecapitulationDate.BackColor = Color.Pink
                Throw New InvalidDataException("N153", imsk_RecapitulationDate)
            Else
                imsk_RecapitulationDate.BackColor = Color.White
            End If
            '共有部の請求データに追加
            If isEdit Then
                styleInvoice.UpdateDetailInfo(editDetailInfo)
            Else
                styleInvoice.AddDetailInfo(editDetailInfo)
            End If

            'スプレッドにTOをセットする
            SetTOtoSpread()

            'クリア 
            ClearInputArea()
            ' After storing, the screen returns to list mode: the Down button is disabled and the
            ' service selectors, list and Input button are re-enabled.
            btn_Down.Enabled = False
            btn_Input.Enabled = True
            ' The facility insurance combo is restored only when addressInsuranceNoFlag allows it.
            cmb_ShisetsuInsurance.Enabled = addressInsuranceNoFlag
            icmb_ServiceKindCode.Enabled = True
            icmb_ExternalService.Enabled = True
            ' The retrieval button stays disabled while the adjustment checkbox is checked.
            If chk_Kagensan.Checked = False Then
                btn_RetrievalButton.Enabled = True
            Else
                btn_RetrievalButton.Enabled = False
            End If
            spr_List.Enabled = True
            ' The decision button caption is reset to "確定".
            btn_Decision.Text = "確定"
            imsk_ServiceCode.Enabled = True
            chk_Kagensan.Enabled = True
            lbl_IComment1.Text = String.Empty
            lbl_Seigen.Text = String.Empty
            lbl_IComment1.Visible = False
            lbl_Seigen.Visible = False
            ' The row count is refreshed here, after SetTOtoSpread has redrawn the list with the
            ' stored line.
            SetRowCount()

            'サービス種類名の設定
            SetServiceKindCode()

            ' The row count is read after the list has been redrawn, so for an added line the last
            ' row is the new one.
            Dim rowCount As Integer = spr_MeisaiList_Sheet1.RowCount
            '行が選択された状態にする　

            If isEdit Then
                spr_MeisaiList_Sheet1.ActiveRowIndex = editeRowNo
                ' AddSelection selects one row across ten columns, starting at column 0.
                spr_MeisaiList_Sheet1.AddSelection(editeRowNo, 0, 1, 10)
            Else
                spr_MeisaiList_Sheet1.ActiveRowIndex = rowCount - 1
                spr_MeisaiList_Sheet1.AddSelection(rowCount - 1, 0, 1, 10)
            End If
            ' isEdit is reset only after it has chosen which row to select, so the next input
            ' starts as a new line.
            isEdit = False

            ' Switches to the service code tab, then scrolls the list so the active cell is
            ' visible.
            tab_List.SelectedTab = tab_p_ServiceCode
            'アクティブセルを表示
            spr_MeisaiList.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)

        Catch ex As InvalidDataException
            ' The control carried by the exception, such as the date field for N153, receives
            ' focus after the message closes.
            MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())

            If ex.GetControl() IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

End Class

End Namespace
