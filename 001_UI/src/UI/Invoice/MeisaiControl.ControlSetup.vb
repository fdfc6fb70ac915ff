' Prepares and resets the invoice detail entry screen, and computes the third public-expense unit
' amount when its count is typed. SetControl is the entry point. It fills the title and law-number
' labels and builds the residence insurer combo. It clears the input area through ClearInputArea,
' reloads the spreadsheet, and then sets button states from currentMode. btn_Decision_Click uses
' its own caption to choose between confirming the service code and reopening the input area. When
' it reopens, it restores the insurer combo from addressInsuranceNoFlag, which SetControl saved.
' Style "27" looks up enterprise services by insurer code and retries with the code "000000",
' while other styles use the care service lookups.
Imports Business.Ledger.MOffice.TO
Imports Business.Master.TO
Imports Business.Ledger.MUser.TO
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Invoice.IO
Imports Controller.Invoice
Imports Util
Imports UI.Invoice.Util
Imports Business.CommonConst
Imports Code = Business.Master.Util.CodeConst

Namespace UI.Invoice

    Partial Public Class MeisaiControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

#Region "フィールド"

        ''' <summary>
        ''' ドロップダウンリストの初期表示
        ''' </summary>
        Private Const SELECTDISPLAY As String = "(選択してください)"

#End Region

#Region "IInvoiceDataOperation"

#Region "EventHandler"

        ''' <summary>
        ''' 公費3回数入力時
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub inm_PublicExpenseCount3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles inm_PublicExpenseCount3.KeyUp
            ' Recomputes the third public-expense unit amount from the unit total, service count
            ' and third public count after each key release in the count field.
            Dim controller As New DataController
            Dim service As CareService
            ' Style "27" first searches with the code from GetSSHokensyaCD and retries with
            ' "000000" only when nothing is found. The service code text is sliced into characters
            ' 0–1 and 3–6, so it must be at least seven characters long and the character at index
            ' 2 is skipped.
            If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                Dim hokensyaCD As String = String.Empty
                hokensyaCD = GetSSHokensyaCD()
                service = CType(controller.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm, hokensyaCD), EnterpriseService)
                If IsNothing(service) Then
                    service = CType(controller.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm, "000000"), EnterpriseService)
                End If
            Else
                ' Other styles search by kind and item code with a date built from the service
                ' year-month through the two DateUtil conversions.
                service = CType(controller.GetCareService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(styleInvoice.GetBasicInfo.GetServiceYmm), True)), CareService)
            End If

            ' Every condition must hold before the field is overwritten; otherwise it keeps its
            ' current value. Requiring a nonzero service count also keeps the division below from
            ' dividing by zero. A Syoguksn value of "2" to "6" leaves the field untouched.
            If Not service Is Nothing AndAlso _
               Not (service.GetSearchConfiguration.GetSyoguksn = "2" Or _
                    service.GetSearchConfiguration.GetSyoguksn = "3" Or _
                    service.GetSearchConfiguration.GetSyoguksn = "4" Or _
                    service.GetSearchConfiguration.GetSyoguksn = "5" Or _
                    service.GetSearchConfiguration.GetSyoguksn = "6") AndAlso _
               CInt(inm_UnitAge.Value) <> 0 AndAlso _
               CInt(inm_ServiceCount.Value) <> 0 AndAlso _
               CInt(inm_PublicExpenseCount3.Value) <> 0 AndAlso _
               IsWelfareTool(service.GetServiceKindCode, service.GetServiceItemCode, styleInvoice.GetBasicInfo.GetServiceYmm) AndAlso _
               inm_PublicExpenseServiceUnitage3.Enabled Then
                ' Units per service times public count, rounded. For example, 1000 units over 3
                ' services with 2 public gives 1000 / 3 * 2 = 666.67, shown as 667. Math.Round
                ' rounds halves up, so 5 / 2 * 1 = 2.5 becomes 3.
                inm_PublicExpenseServiceUnitage3.Text = CStr(Math.Round(CInt(inm_UnitAge.Value) / CInt(inm_ServiceCount.Value) * CInt(inm_PublicExpenseCount3.Value), MidpointRounding.AwayFromZero))
            End If
        End Sub

#End Region

#End Region '"IInvoiceDataOperation"

#Region "ユーザコントロール用(汎用)"

        ''' <summary>
        ''' 画面の初期表示
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetControl()

            '編集中フラグ初期化
            isEdit = False
            ' Together with isEdit, this resets the control's per-screen flags before anything is
            ' loaded.
            serviceFirstFlg = True

            ' Cached because the basic info is read many times below; note that the title's style
            ' name comes from the identification number instead.
            Dim basicInfo As BasicInfo = styleInvoice.GetBasicInfo

            'タイトル設定
            Me.ctrl_Title.SetProvisionMonth(basicInfo.GetServiceYmm)                        '提供年月
            Me.ctrl_Title.SetUserName(basicInfo.GetName)                                    '利用者名
            Me.ctrl_Title.SetStyleName(styleInvoice.GetIdentificationNo.GetStyleName)       '様式名称
            Me.ctrl_Title.SetYkgjtikbn(basicInfo.GetCareStateName)                          '要介護状態区分
            Me.ctrl_Title.SetYkgjtiYmd(basicInfo.GetUserInsuranceStartYmd, basicInfo.GetUserInsuranceEndYmd) '要介護状態期間

            '累計欄クリア
            lbl_IComment1.Text = String.Empty
            ' Every law-number label is blanked first so that a public-expense slot with no data
            ' stays empty rather than showing the previous user's number.
            lbl_Seigen.Text = String.Empty
            lbl_IHeader3_HoubetsuNo1.Text = String.Empty
            lbl_IHeader3_HoubetsuNo2.Text = String.Empty
            lbl_IHeader3_HoubetsuNo3.Text = String.Empty
            lbl_HoubetsuNo1.Text = String.Empty
            lbl_HoubetsuNo2.Text = String.Empty
            lbl_HoubetsuNo3.Text = String.Empty

            ''別NO取得
            Dim publicExpense As BasicPublicExpense
            ' Slots 1 to 3 are checked separately. A present slot writes "法:" plus its law number
            ' into both the header label and the list label; for example, slots 1 and 3 present
            ' leave only the slot-2 labels blank.
            If Not basicInfo.GetBasicPublicExpense(CType(1, Short)) Is Nothing Then
                publicExpense = basicInfo.GetBasicPublicExpense(CType(1, Short))
                lbl_IHeader3_HoubetsuNo1.Text = "法:" & publicExpense.GetLawNo()
                lbl_HoubetsuNo1.Text = "法:" & publicExpense.GetLawNo()
            End If
            If Not basicInfo.GetBasicPublicExpense(CType(2, Short)) Is Nothing Then
                publicExpense = basicInfo.GetBasicPublicExpense(CType(2, Short))
                lbl_IHeader3_HoubetsuNo2.Text = "法:" & publicExpense.GetLawNo()
                lbl_HoubetsuNo2.Text = "法:" & publicExpense.GetLawNo()
            End If
            If Not basicInfo.GetBasicPublicExpense(CType(3, Short)) Is Nothing Then
                publicExpense = basicInfo.GetBasicPublicExpense(CType(3, Short))
                lbl_IHeader3_HoubetsuNo3.Text = "法:" & publicExpense.GetLawNo()
                lbl_HoubetsuNo3.Text = "法:" & publicExpense.GetLawNo()
            End If

            ' 提供年月取得
            Dim serviceYmm As String = styleInvoice.GetServiceYmm
            ' Used only to fetch the residence list for the insurer combo below.
            Dim controller As New InvoiceController
            ' 居所保険者情報の設定（初期）
            RemoveHandler cmb_ShisetsuInsurance.SelectedIndexChanged, AddressOf cmb_ShisetsuInsurance_SelectedIndexChanged
            Me.cmb_ShisetsuInsurance.Clear()
            Me.cmb_ShisetsuInsurance.Enabled = False
            Me.cmb_ShisetsuInsurance.SelectedIndex = -1
            ' Only styles "03", "14" and "27" use the residence insurer combo; every other style
            ' leaves it and its checkbox disabled.
            If basicInfo.GetStyleNo() = "03" OrElse basicInfo.GetStyleNo() = "14" OrElse basicInfo.GetStyleNo() = "27" Then
                ' 利用者に関連する住所地特例に設定されている保険者情報を取得する
                Dim list As IList = controller.GetUserAddressList(serviceYmm, styleInvoice.GetBasicInfo.GetUser.GetSeqNo)
                ' With two or more entries, a placeholder with an empty sub-value goes first, so
                ' index 0 selects nothing. For example, insurers A and B give items placeholder,
                ' A, B. With exactly one entry, that entry sits at index 0 and is selected
                ' automatically below.
                If list.Count > 1 Then
                    Dim value As String = String.Empty
                    Dim key As Integer = Me.cmb_ShisetsuInsurance.Items.Add(SELECTDISPLAY)
                    Me.cmb_ShisetsuInsurance.SubItems.Add(key, value)
                End If
                For i As Integer = 0 To list.Count - 1
                    Dim juki As UserJusyochi = CType(list.Item(i), UserJusyochi)
                    ' Shown as code, full-width colon, name; the sub-item keeps only the code,
                    ' which is the value read back.
                    Dim name As String = juki.GetSSHokensyaCD & "：" & juki.GetHokensyaName
                    Dim itemKey As Integer = Me.cmb_ShisetsuInsurance.Items.Add(name)
                    Me.cmb_ShisetsuInsurance.SubItems.Add(itemKey, juki.GetSSHokensyaCD)
                Next

                ' 参照モード、或いは住所地特例に設定保険者情報が設定されていない場合、使用不可にする
                If currentMode = PageMode.Reference OrElse list.Count = 0 Then
                    Me.cmb_ShisetsuInsurance.Enabled = False
                    Me.cmb_ShisetsuInsurance.SelectedIndex = -1
                    chk_Jyushothi.Enabled = False
                    addressInsuranceNoFlag = cmb_ShisetsuInsurance.Enabled
                Else
                    chk_Jyushothi.Enabled = True
                    chk_Jyushothi.Checked = True
                    Me.cmb_ShisetsuInsurance.Enabled = True
                    addressInsuranceNoFlag = cmb_ShisetsuInsurance.Enabled
                    If Me.cmb_ShisetsuInsurance.Items.Count > 0 Then
                        Me.cmb_ShisetsuInsurance.SelectedIndex = 0
                    End If
                End If
            Else
                chk_Jyushothi.Enabled = False
                Me.cmb_ShisetsuInsurance.Enabled = False
                Me.cmb_ShisetsuInsurance.SelectedIndex = -1
            End If
            ' Applied whether the combo is enabled or not.
            SetComboBoxBackColor(Color.White, cmb_ShisetsuInsurance)
            AddHandler cmb_ShisetsuInsurance.SelectedIndexChanged, AddressOf cmb_ShisetsuInsurance_SelectedIndexChanged

            '入力欄クリア
            ClearInputArea()

            'スプレッドの表示件数0化
            spr_MeisaiList.RowCount = 0

            '参照モード以外の場合、BindingDataを削除する
            If currentMode <> PageMode.Reference Then
                ' Outside reference mode these three removals run before the spreadsheet is
                ' refilled from the TOs, so the spreadsheet is rebuilt without those entries.
                RemoveSyoguksnService()
                RemoveTktSyoguksnService()
                RemoveBaseupksnService()
            End If
            'スプレッドにTO設定
            SetTOtoSpread(False)

            ' Called after the spreadsheet has been refilled, since the row count check further
            ' down depends on it.
            Me.SetRowCount()

            'コントロールの状態設定
            imsk_ServiceCode.Enabled = False
            ' The light green background marks the service code box as locked.
            imsk_ServiceCode.BackColor = Color.FromArgb(192, 255, 192)
            ' Every action button starts disabled. Edit and Open modes re-enable service code
            ' entry, the decision button and the retrieval button. Up and Delete come back only
            ' when rows exist, and Down stays disabled here.
            btn_Decision.Enabled = False
            btn_Down.Enabled = False
            btn_Up.Enabled = False
            btn_Delete.Enabled = False
            btn_RetrievalButton.Enabled = False

            'ページモードが新規及び編集時の場合
            If currentMode = PageMode.Edit OrElse currentMode = PageMode.Open Then
                ' This undoes the lock above. ClearInputArea had already enabled the box, so in
                ' other modes it is the disable above that takes effect.
                imsk_ServiceCode.Enabled = True
                imsk_ServiceCode.BackColor = Color.White
                btn_Decision.Enabled = True
                btn_RetrievalButton.Enabled = True
            End If

            ' Runs after the mode-based enabling so that it sees the final control states.
            SetGrp_KihonTekiyoMode()

            'スプレッドにレコードがあれば上下ボタン及び削除ボタン有効化
            If currentMode <> PageMode.Reference AndAlso Me.spr_MeisaiList.RowCount <> 0 Then
                ' Only Up is enabled, because the first row is selected at the top and has nothing
                ' above it to move past.
                Me.btn_Up.Enabled = True
                Me.btn_Delete.Enabled = True
            End If
        End Sub

        ''' <summary>
        ''' Gets the logged-in office from a new DataController on each call.
        ''' </summary>
        Private Function GetOffice() As Office
            Dim controller As New DataController
            Return controller.GetLoginOffice
        End Function

        ''' <summary>
        ''' サービスコード一覧をコンボボックスに設定する
        ''' </summary>
        ''' <param name="serviceKind">サービス種類</param>
        ''' <remarks></remarks>
        Private Sub SetServiceCodeList(ByVal serviceKind As ServiceKind)

            ' For style "27", builds a combined list of enterprise services by querying once with
            ' the user's insurer code and once with "000000". Other styles get their list from
            ' GetCareServices with the current search and option conditions.
            Try
                Dim controller As New DataController
                Dim list As IList
                Dim list2 As IList
                Dim HOKNSYACD As String = String.Empty
                Dim localHOKNSYACD As String = String.Empty
                Dim serviceList As IList = New ArrayList

                ' Taken for every style, but only the style "27" branch passes it on.
                HOKNSYACD = GetSSHokensyaCD()
                If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                    ' 介護コードが区分支給限度基準額管理に登録されているものをすべて取得
                    list = controller.GetEnterpriseServiceList(HOKNSYACD, styleInvoice.GetBasicInfo.GetOfficeNo, serviceKind.GetServiceKindCode, optionCondition, styleInvoice.GetBasicInfo.GetServiceYmm)

                    ' 管轄事業所のサービスコード対象を取得
                    localHOKNSYACD = "000000"

                    ' Same query as above with the fixed code "000000" in place of the user's
                    ' insurer code.
                    list2 = controller.GetEnterpriseServiceList(localHOKNSYACD, styleInvoice.GetBasicInfo.GetOfficeNo, serviceKind.GetServiceKindCode, optionCondition, styleInvoice.GetBasicInfo.GetServiceYmm)

                    'リストをマージ
                    Dim service As CareService
                    Dim list3 As New Hashtable

                    ' The second result is appended to the first, so list holds both sets and may
                    ' contain the same service twice before the filter runs.
                    For Each service In list2
                        list.Add(service)
                    Next service

                    'キーの存在チェック
                    list3 = Me.KagensanFilter(list, list2)

                    ' Hashtable key order is not defined, so the keys are copied out first and the
                    ' result is sorted by service item code afterwards.
                    Dim keyList As New ArrayList
                    For Each key As String In list3.Keys
                        keyList.Add(key.ToString)
                    Next key

                    ' Each key is looked up again in the filter result to collect its service.
                    For i As Integer = 0 To keyList.Count - 1
                        serviceList.Add(list3(CStr(keyList(i))))
                    Next
                    ' サービス項目コードで整列し直す
                    serviceList = serviceList.Cast(Of Object).OrderBy(Function(obj) CType(obj, CareService).GetServiceItemCode()).ToList()
                Else
                    ' Non-"27" styles return the list in whatever order the controller produces.
                    serviceList = controller.GetCareServices(styleInvoice.GetBasicInfo.GetServiceYmm, serviceKind, searchCondition, optionCondition)
                End If

            Catch ex As Exception
                ' Any failure in either branch is shown as a warning dialog instead of being
                ' thrown to the caller.
                MessageBoxViewer.ShowWarningDialog(ex)
            End Try
        End Sub

        ''' <summary>
        ''' 「ｻｰﾋﾞｽｺｰﾄﾞを確定」ボタン
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_Decision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Decision.Click
            'サービスコードを確定する
            If btn_Decision.Text = "ｻｰﾋﾞｽｺｰﾄﾞを確定" Then
                'サービスコードを確定する。
                Me.SetServiceCode()
            Else
                'サービスコード入力可
                ClearInputArea()
                ' Reopen path. The screen returns to service-code entry, and the caption is
                ' restored so that the next click confirms again.
                Me.btn_Decision.Text = "ｻｰﾋﾞｽｺｰﾄﾞを確定"
                imsk_ServiceCode.Enabled = True
                imsk_ServiceCode.BackColor = Color.White

                Me.cmb_ShisetsuInsurance.Enabled = addressInsuranceNoFlag
                Me.btn_RetrievalButton.Enabled = True
                Me.chk_Jyushothi.Enabled = addressInsuranceNoFlag
                ' This overrides the assignment above: the combo is usable only when insurer data
                ' was available at setup and the residence checkbox is still checked.
                If addressInsuranceNoFlag AndAlso Me.chk_Jyushothi.Checked Then
                    Me.cmb_ShisetsuInsurance.Enabled = True
                Else
                    Me.cmb_ShisetsuInsurance.Enabled = False
                End If
                SetComboBoxBackColor(Color.White, cmb_ShisetsuInsurance)

                ' Only Down is forced off here; Up and Delete keep their current state.
                Me.btn_Down.Enabled = False

                ''編集中フラグ下げる
                isEdit = False

                'スプレッド行数設定
                SetRowCount()

                '累計欄クリア
                lbl_IComment1.Text = String.Empty
                ' The cumulative labels are hidden as well as emptied, since they only apply to a
                ' confirmed code.
                lbl_Seigen.Text = String.Empty
                lbl_IComment1.Visible = False
                lbl_Seigen.Visible = False

                'ヘッダー背景色設定
                If imsk_ServiceCode.Enabled = True Then
                    ' Service kinds "17" and "67" label the first input header "単位数"; every other
                    ' kind uses "単位".
                    Dim serviceKindCode As String = imsk_ServiceCode.Text.Substring(0, 2)
                    If serviceKindCode = "17" OrElse serviceKindCode = "67" Then
                        lbl_IHeader1.Text = "単位数"
                    Else
                        lbl_IHeader1.Text = "単位"
                    End If
                End If

                ' Focus returns to the service code box, and its header is shown lime and bold as
                ' the active field while the other headers go back to light cyan in normal weight.
                imsk_ServiceCode.Focus()
                lbl_Header1.BackColor = Color.Lime
                lbl_Header1.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                lbl_IHeader1.BackColor = Color.FromArgb(192, 255, 255)
                lbl_IHeader1.Font = New Font("ＭＳ ゴシック", 9.75)
                lbl_IHeader2.BackColor = Color.FromArgb(192, 255, 255)
                lbl_IHeader2.Font = New Font("ＭＳ ゴシック", 9.75)
                lbl_IHeader4.BackColor = Color.FromArgb(192, 255, 255)
                lbl_IHeader4.Font = New Font("ＭＳ ゴシック", 9.75)
                lbl_CHeader1.BackColor = Color.FromArgb(192, 255, 255)
                lbl_CHeader1.Font = New Font("ＭＳ ゴシック", 9.75)
                lbl_CHeader2.BackColor = Color.FromArgb(192, 255, 255)
                lbl_CHeader2.Font = New Font("ＭＳ ゴシック", 9.75)
                lbl_TasyoSitsuReason.BackColor = Color.FromArgb(192, 255, 255)
                lbl_TasyoSitsuReason.Font = New Font("ＭＳ ゴシック", 9.75)
                lbl_FukushiCode.BackColor = Color.FromArgb(192, 255, 255)
                lbl_FukushiCode.Font = New Font("ＭＳ ゴシック", 9.75)
                lbl_IHeader3.BackColor = Color.FromArgb(192, 255, 255)
                lbl_IHeader3.Font = New Font("ＭＳ ゴシック", 9.75)
                ' The DPC code header is highlighted only when its input box is currently enabled.
                If imsk_DpcCode.Enabled = True Then
                    lbl_DpcCode.BackColor = Color.Lime
                    lbl_DpcCode.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                Else
                    lbl_DpcCode.BackColor = Color.FromArgb(192, 255, 255)
                    lbl_DpcCode.Font = New Font("ＭＳ ゴシック", 9.75)
                End If

                ' Cleared so that no earlier service code is carried into the next entry.
                editServiceCode = String.Empty
            End If

        End Sub

        ''' <summary>
        ''' 入力欄クリア
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ClearInputArea()
            ' The six public-expense handlers are detached while the fields are reset to "0", so
            ' the resets do not trigger recalculation; they are reattached at the end in the same
            ' pairs.
            RemoveHandler inm_PublicExpenseCount1.TextChanged, AddressOf inm_PublicExpenseCount_TextChanged
            RemoveHandler inm_PublicExpenseCount2.TextChanged, AddressOf inm_PublicExpenseCount_TextChanged
            RemoveHandler inm_PublicExpenseCount3.TextChanged, AddressOf inm_PublicExpenseCount_TextChanged
            RemoveHandler inm_PublicExpenseServiceUnitage1.TextChanged, AddressOf inm_PublicExpenseServiceUnitage_TextChanged
            RemoveHandler inm_PublicExpenseServiceUnitage2.TextChanged, AddressOf inm_PublicExpenseServiceUnitage_TextChanged
            RemoveHandler inm_PublicExpenseServiceUnitage3.TextChanged, AddressOf inm_PublicExpenseServiceUnitage_TextChanged

            ' Restoring this caption means the next decision click confirms the service code.
            Me.btn_Decision.Text = "ｻｰﾋﾞｽｺｰﾄﾞを確定"

            Me.lbl_ServiceMeisyo.Text = String.Empty
            Me.lbl_Svsjitday.Text = String.Empty
            Me.lbl_skulmt.Text = String.Empty
            Me.lbl_sumksijkn.Text = String.Empty
            Me.lbl_CareRate.Text = String.Empty
            Me.lbl_HihokensyaAllotment.Text = String.Empty

            ' The unit and care-time fields reset to empty text, but the service count, the public
            ' counts and unit amounts, and the discount reset to "0".
            Me.inm_UnitAge.Text = String.Empty
            Me.inm_UnitAge.Enabled = False
            Me.inm_UnitAge.BackColor = Color.White

            ' The disabled colour is set to silver, so the count looks greyed while locked and
            ' white once enabled.
            Me.inm_ServiceCount.Text = "0"
            Me.inm_ServiceCount.Enabled = False
            Me.inm_ServiceCount.DisabledBackColor = Color.Silver
            Me.inm_ServiceCount.BackColor = Color.White

            Me.inm_PublicExpenseCount1.Text = "0"
            Me.inm_PublicExpenseCount1.Enabled = False
            Me.inm_PublicExpenseCount1.BackColor = Color.White

            Me.inm_PublicExpenseServiceUnitage1.Text = "0"
            Me.inm_PublicExpenseServiceUnitage1.Enabled = False
            Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.White

            Me.inm_PublicExpenseCount2.Text = "0"
            Me.inm_PublicExpenseCount2.Enabled = False
            Me.inm_PublicExpenseCount2.BackColor = Color.White

            Me.inm_PublicExpenseServiceUnitage2.Text = "0"
            Me.inm_PublicExpenseServiceUnitage2.Enabled = False
            Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.White

            Me.inm_PublicExpenseCount3.Text = "0"
            Me.inm_PublicExpenseCount3.Enabled = False
            Me.inm_PublicExpenseCount3.BackColor = Color.White

            Me.inm_PublicExpenseServiceUnitage3.Text = "0"
            Me.inm_PublicExpenseServiceUnitage3.Enabled = False
            Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.White

            Me.inm_CTime.Text = String.Empty
            Me.inm_CTime.Enabled = False
            Me.inm_CTime.BackColor = Color.White

            ' The recapitulation date is the only field here given a silver background directly.
            Me.imsk_RecapitulationDate.Text = String.Empty
            Me.imsk_RecapitulationDate.Enabled = False
            Me.imsk_RecapitulationDate.BackColor = Color.Silver

            Me.rdo_CTaniLeft.Checked = False
            Me.rdo_CTaniRight.Checked = False
            Me.icn_TaniBox.Enabled = False

            Me.inm_CDiscount.Text = "0"
            Me.inm_CDiscount.Enabled = False
            Me.inm_CDiscount.BackColor = Color.White

            ' The reason list is rebuilt for the current style before it is disabled and
            ' deselected.
            SetTasyoSitsuReason()
            Me.icmb_TasyoSitsuReason.Enabled = False
            SetComboBoxBackColor(Color.White, icmb_TasyoSitsuReason)
            Me.icmb_TasyoSitsuReason.SelectedIndex = -1

            Me.imsk_FukushiNo.Text = String.Empty
            Me.imsk_FukushiNo.Enabled = False
            Me.imsk_FukushiNo.BackColor = Color.White

            Me.imsk_ServiceCode.Text = String.Empty
            ' The service code is reopened here, so callers that need it locked must disable it
            ' after this call, as SetControl does.
            Me.imsk_ServiceCode.Enabled = True
            Me.imsk_ServiceCode.BackColor = Color.White
            Me.lbl_CareRate.Text = String.Empty
            Me.lbl_HihokensyaAllotment.Text = String.Empty

            ' Reattached last so that later user edits trigger recalculation again.
            AddHandler inm_PublicExpenseCount1.TextChanged, AddressOf inm_PublicExpenseCount_TextChanged
            AddHandler inm_PublicExpenseCount2.TextChanged, AddressOf inm_PublicExpenseCount_TextChanged
            AddHandler inm_PublicExpenseCount3.TextChanged, AddressOf inm_PublicExpenseCount_TextChanged
            AddHandler inm_PublicExpenseServiceUnitage1.TextChanged, AddressOf inm_PublicExpenseServiceUnitage_TextChanged
            AddHandler inm_PublicExpenseServiceUnitage2.TextChanged, AddressOf inm_PublicExpenseServiceUnitage_TextChanged
            AddHandler inm_PublicExpenseServiceUnitage3.TextChanged, AddressOf inm_PublicExpenseServiceUnitage_TextChanged
        End Sub

        ''' <summary>
        ''' 多床室
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetTasyoSitsuReason()
            ' Cleared first so that repeated calls do not stack duplicate entries.
            Me.icmb_TasyoSitsuReason.Clear()
            Dim key As Integer
            key = Me.icmb_TasyoSitsuReason.Items.Add("1 : 多床室入所")
            Me.icmb_TasyoSitsuReason.SubItems.Add(key, "1")
            ' Option "2" is left out for styles "04", "05", "06", "15", "16", "17", "29" and "30".
            ' For those styles code "3" sits at index 1 instead of index 2, so any selection
            ' should use the sub-item code rather than the position.
            If styleInvoice.GetBasicInfo.GetStyleNo <> "04" And _
               styleInvoice.GetBasicInfo.GetStyleNo <> "15" And _
               styleInvoice.GetBasicInfo.GetStyleNo <> "05" And _
               styleInvoice.GetBasicInfo.GetStyleNo <> "16" And _
               styleInvoice.GetBasicInfo.GetStyleNo <> "29" And _
               styleInvoice.GetBasicInfo.GetStyleNo <> "30" And _
               styleInvoice.GetBasicInfo.GetStyleNo <> "06" And _
               styleInvoice.GetBasicInfo.GetStyleNo <> "17" Then
                key = Me.icmb_TasyoSitsuReason.Items.Add("2 : 経過措置")
                Me.icmb_TasyoSitsuReason.SubItems.Add(key, "2")
            End If
            key = Me.icmb_TasyoSitsuReason.Items.Add("3 : 感染症等（30日以内）")
            Me.icmb_TasyoSitsuReason.SubItems.Add(key, "3")
            key = Me.icmb_TasyoSitsuReason.Items.Add("4 : 居住面積一定以下")
            Me.icmb_TasyoSitsuReason.SubItems.Add(key, "4")
            key = Me.icmb_TasyoSitsuReason.Items.Add("5 : 精神症状等")
            Me.icmb_TasyoSitsuReason.SubItems.Add(key, "5")
        End Sub

#End Region

    End Class
End Namespace
