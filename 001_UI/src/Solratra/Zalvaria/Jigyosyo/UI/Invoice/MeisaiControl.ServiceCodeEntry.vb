' Builds and drives the service-code entry panel of the invoice detail control. SetControl resets
' the header and labels, fills the insurer combo, and picks the service kinds allowed by the style
' and insurer choice. It then reloads the detail grid and enables controls by page mode. Choosing
' a service kind sets optionCondition and searchCondition, which SetServiceCodeList needs to fill
' the code grid. Picking a code from that grid, by button or double-click, clears the input area
' and copies the code into the code field. The decision button's caption doubles as the panel's
' state: "確定" means a new entry is ready, any other caption means an existing line is being
' edited.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice

    Partial Public Class MeisaiControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

        Private Sub SetControl()
            ' Starts in new-entry mode; btn_Decision_Click sets the same flag back to False when
            ' an edit is cancelled.
            isEdit = False

            ' Shows the service-code tab each time the panel is reset, whichever tab was open
            ' before.
            tab_List.SelectedTab = tab_p_ServiceCode

            'サービス年月
            Dim info As BasicInfo = styleInvoice.GetBasicInfo

            'ヘッダーコントロールへ設定
            ctrl_Title.SetProvisionMonth(info.GetServiceYmm)
            ctrl_Title.SetUserName(info.GetName)
            ctrl_Title.SetStyleName(styleInvoice.GetIdentificationNo.GetStyleName)

            'パネルヘッダーを初期化
            lbl_IComment1.Text = String.Empty
            ' Every header label is blanked first, so a public-expense slot that has no data stays
            ' empty after the checks below.
            lbl_Seigen.Text = String.Empty
            lbl_IHeader3_HoubetsuNo1.Text = String.Empty
            lbl_IHeader3_HoubetsuNo2.Text = String.Empty
            lbl_IHeader3_HoubetsuNo3.Text = String.Empty
            lbl_HoubetsuNo1.Text = String.Empty
            lbl_HoubetsuNo2.Text = String.Empty
            lbl_HoubetsuNo3.Text = String.Empty

            'パネルヘッダーを設定
            If Not info.GetBasicPublicExpense(1) Is Nothing Then
                Dim PublicExpense As BasicPublicExpense = info.GetBasicPublicExpense(1)
                lbl_IHeader3_HoubetsuNo1.Text = "法:" & PublicExpense.GetLawNo
                lbl_HoubetsuNo1.Text = "法:" & PublicExpense.GetLawNo
            End If
            If Not info.GetBasicPublicExpense(2) Is Nothing Then
                Dim PublicExpense As BasicPublicExpense = info.GetBasicPublicExpense(2)
                lbl_IHeader3_HoubetsuNo2.Text = "法:" & PublicExpense.GetLawNo
                lbl_HoubetsuNo2.Text = "法:" & PublicExpense.GetLawNo
            End If
            If Not info.GetBasicPublicExpense(3) Is Nothing Then
                Dim PublicExpense As BasicPublicExpense = info.GetBasicPublicExpense(3)
                lbl_IHeader3_HoubetsuNo3.Text = "法:" & PublicExpense.GetLawNo
                lbl_HoubetsuNo3.Text = "法:" & PublicExpense.GetLawNo
            End If

            '2015/04/03 住所地特例の保険者プルダウンに内容を設定する
            Dim ServiceYmm As String = styleInvoice.GetServiceYmm
            ' The insurer combo is cleared and disabled for every style. It is filled and possibly
            ' enabled only for style numbers 03, 14 and 27.
            Dim InvoiceCont As New Controller.Invoice.InvoiceController
            cmb_ShisetsuInsurance.Items.Clear()
            cmb_ShisetsuInsurance.Enabled = False
            If info.GetStyleNo = "03" OrElse info.GetStyleNo = "14" OrElse info.GetStyleNo = "27" Then
                '共通サービス、支援介護、同行援護の場合
                Dim PsfList As IList = InvoiceCont.GetUserAddressList(ServiceYmm, CStr(styleInvoice.GetBasicInfo.GetUser.GetSeqNo))
                '空行を追加
                Dim UserJusyoTmp As New UserJusyochi("", "")
                ' Item 0 is a blank row carrying a UserJusyochi with an empty insurer code, so the
                ' user can choose no insurer. Because of it, list entry j is placed at combo index
                ' j + 1.
                Dim Index As Integer = cmb_ShisetsuInsurance.Items.Add(String.Empty)
                cmb_ShisetsuInsurance.Items(Index).SubItems.Add(UserJusyoTmp)

                Dim UserJusyo As UserJusyochi
                Dim AddressText As String

                For j As Integer = 0 To PsfList.Count - 1
                    UserJusyo = CType(PsfList.Item(j), UserJusyochi)
                    ' The display text is the insurer code and name joined by a full-width colon.
                    ' The UserJusyochi object itself is stored as a sub-item so it can be read
                    ' back through SubItems(1).
                    AddressText = UserJusyo.GetSSHokensyaCD & "：" & UserJusyo.GetHokensyaName
                    cmb_ShisetsuInsurance.Items.Add(AddressText)
                    cmb_ShisetsuInsurance.Items(j + 1).SubItems.Add(UserJusyo)
                Next

                ' Covers reference mode and the case where the user has no address records.
                ' addressInsuranceNoFlag keeps the enabled state decided here, so later code can
                ' restore the combo to it after other code has changed it.
                If Me.currentMode = PageMode.Reference OrElse PsfList.Count = 0 Then
                    '表示専用モードなら
                    cmb_ShisetsuInsurance.Enabled = False
                    addressInsuranceNoFlag = cmb_ShisetsuInsurance.Enabled
                    'DetailInfoと同じ中身で選択状態にする
                    For j As Integer = 0 To (cmb_ShisetsuInsurance.Items.Count - 2)
                        ' A match with the first detail's address selects that item and ends the
                        ' loop. Each mismatch first selects the last item, so the last item ends
                        ' up selected when nothing matches. Trace with items blank, A, B and
                        ' detail address A: j=0 mismatches and selects index 2, then j=1 matches
                        ' and selects index 1. The loop stops one item before the end, so the last
                        ' item is only ever chosen as the fallback.
                        If CType(cmb_ShisetsuInsurance.Items(j).SubItems(1).Value, UserJusyochi).GetSSHokensyaCD.Equals(CType(styleInvoice.GetDetailInfoList.Item(0), DetailInfo).GetUserAddress) Then
                            cmb_ShisetsuInsurance.SelectedIndex = j
                            Exit For
                        Else
                            If cmb_ShisetsuInsurance.Items.Count > 1 Then
                                cmb_ShisetsuInsurance.SelectedIndex = cmb_ShisetsuInsurance.Items.Count - 1
                            End If
                        End If
                    Next
                Else
                    'それ以外のモードならプルダウンを選択状態かつ有効にする
                    cmb_ShisetsuInsurance.Enabled = True
                    addressInsuranceNoFlag = cmb_ShisetsuInsurance.Enabled
                    ' In editable modes the last insurer is preselected whenever at least one real
                    ' entry exists beyond the blank row.
                    If cmb_ShisetsuInsurance.Items.Count > 1 Then
                        cmb_ShisetsuInsurance.SelectedIndex = cmb_ShisetsuInsurance.Items.Count - 1
                    End If
                End If
            End If

            'サービス種類コード
            Dim servicekindList As IList
            ' The threshold is compared with the service year-month as an ordinal string. The
            ' narrower style-two list is used only when an insurer with a non-empty code is
            ' selected. The blank row's empty code therefore sends control to the ordinary office
            ' service list.
            Dim cntrlr As New Controller.Invoice.DataController
            '-------- 【状態変更】201510追加要件 --------<<
            If info.GetServiceYmm.CompareTo("201504") >= 0 AndAlso Not cmb_ShisetsuInsurance.SelectedItem Is Nothing AndAlso Not String.Empty.Equals(CType(cmb_ShisetsuInsurance.SelectedItem.SubItems(1).Value, UserJusyochi).GetSSHokensyaCD) Then
                'かつ住所地等が選択されている場合
                If info.GetStyleNo = "03" OrElse info.GetStyleNo = "14" Then
                    servicekindList = cntrlr.GetOfficeStyleTwoServices(info.GetStyleNo)
                Else
                    servicekindList = cntrlr.GetOfficeServices(info.GetServiceYmm, info.GetStyleNo)
                End If
            Else
                '上記以外の場合
                servicekindList = cntrlr.GetOfficeServices(info.GetServiceYmm, info.GetStyleNo)
            End If
            '-------- 【状態変更】201510追加要件 --------<<

            Me.icmb_ServiceKindCode.Items.Clear()
            ' Both list sources must hold OfficeService items, because each item is cast before
            ' its ServiceKind is taken. The kind object stored as a sub-item is what
            ' GetSelectedServiceKind reads back.
            Dim i As Integer, DispText As String
            For i = 0 To servicekindList.Count - 1
                Dim kind As ServiceKind = CType(servicekindList.Item(i), OfficeService).GetServiceKind
                DispText = kind.GetServiceKindCode & "：" & kind.GetServiceKindName
                Me.icmb_ServiceKindCode.Items.Add(DispText)
                Me.icmb_ServiceKindCode.Items(i).SubItems.Add(kind)
            Next


            '入力欄のクリア
            ClearInputArea()

            '明細一覧のクリア
            spr_MeisaiList_Sheet1.RowCount = 0

            '処遇改善加算サービス項目の削除
            If Me.currentMode <> PageMode.Reference Then
                ' Runs only in editable modes, and before the grid is refilled by SetTOtoSpread.
                Me.RemoveSyoguksnService()
            End If

            '明細一覧へのデータの設定
            Me.SetTOtoSpread()

            '件数表示の設定
            Me.SetRowCount()

            'サービス種類コードコンボボックスのインデックスを「-1」に設定
            Me.icmb_ServiceKindCode.SelectedIndex = -1

            '2013.09.02 介護保険請求書の種類が「支援介護」or「同行」の場合、エラーが発生する場合がある障害対応
            '           TOから設定する場合の保険か自立支援請求書なのか判断する
            If Me.spr_MeisaiList_Sheet1.RowCount > 0 And (styleInvoice.GetBasicInfo.GetStyleNo = "07" Or styleInvoice.GetBasicInfo.GetStyleNo = "20" Or styleInvoice.GetBasicInfo.GetStyleNo = "25" Or styleInvoice.GetBasicInfo.GetStyleNo = "08") Then

                For i = 0 To Me.icmb_ServiceKindCode.Items.Count - 1
                    If CType(Me.icmb_ServiceKindCode.Items(i).SubItems(1).Value, ServiceKind).GetServiceKindCode = CType(CType(Me.spr_MeisaiList_Sheet1.Cells(0, 12).Value, DetailInfo).GetCareService, Service).GetServiceKindCode Then
                        Me.icmb_ServiceKindCode.SelectedIndex = i
                        Exit For
                    End If
                Next


            ElseIf servicekindList.Count > 0 Then

                '確定後未実施サービスが削除されないため変更
                'メニューのコントロールブレイクでクリア
                If styleInvoice.GetBasicInfo.GetStyleNo.Equals("03") AndAlso styleInvoice.GetBasicInfo.GetCreationType.Equals(String.Empty) Then
                    'インデックスがゼロ以外ならコントロールブレイクモードと断定
                    '種類コードを確実に表示したい
                    For i = 0 To Me.icmb_ServiceKindCode.Items.Count - 1
                        ' For style 03 with an empty creation type, the kind with code "31" is
                        ' preferred. If that code is absent, nothing is selected.
                        If CType(Me.icmb_ServiceKindCode.Items(i).SubItems(1).Value, ServiceKind).GetServiceKindCode.Equals("31") Then
                            Me.icmb_ServiceKindCode.SelectedIndex = i
                            Exit For
                        End If
                    Next

                ElseIf styleInvoice.GetBasicInfo.GetStyleNo.Equals("14") AndAlso styleInvoice.GetBasicInfo.GetCreationType.Equals(String.Empty) Then
                    'インデックスがゼロ以外ならコントロールブレイクモードと断定
                    '種類コードを確実に表示したい
                    For i = 0 To Me.icmb_ServiceKindCode.Items.Count - 1
                        ' The same rule applies to style 14 with kind code "34"; an absent code
                        ' again leaves the combo unselected.
                        If CType(Me.icmb_ServiceKindCode.Items(i).SubItems(1).Value, ServiceKind).GetServiceKindCode.Equals("34") Then
                            Me.icmb_ServiceKindCode.SelectedIndex = i
                            Exit For
                        End If
                    Next
                Else
                    ' Every other case with at least one kind selects the first kind, which loads
                    ' its code list through the change event.
                    Me.icmb_ServiceKindCode.SelectedIndex = 0
                End If

            End If

            'コントロールの初期化
            Me.icmb_ServiceKindCode.Enabled = False
            Me.icmb_ExternalService.Enabled = False
            Me.spr_List.Enabled = False
            Me.imsk_ServiceCode.Enabled = False
            Me.btn_Decision.Enabled = False
            Me.btn_Down.Enabled = False
            Me.btn_Up.Enabled = False
            Me.btn_Delete.Enabled = False
            Me.chk_Kagensan.Enabled = False
            Me.chk_Kagensan.Checked = False
            Me.btn_RetrievalButton.Enabled = False
            btn_Input.Enabled = False
            If Me.currentMode = PageMode.Creation OrElse Me.currentMode = PageMode.Open Then
                Me.icmb_ServiceKindCode.Enabled = True
                Me.icmb_ExternalService.Enabled = True
                Me.spr_List.Enabled = True
                Me.imsk_ServiceCode.Enabled = True
                Me.btn_Decision.Enabled = True
                Me.chk_Kagensan.Enabled = True
                Me.btn_RetrievalButton.Enabled = True
                Me.btn_Input.Enabled = True

                'ウィンドウの初期設定 ただしくは個別的な型で行う
                SetServiceKindCode()

            End If

            ' Moving up and deleting lines need existing rows, so those buttons turn on only when
            ' the grid has rows and the mode is not reference.
            If Me.currentMode <> PageMode.Reference Then
                If Me.spr_MeisaiList_Sheet1.RowCount = 0 Then
                Else
                    Me.btn_Up.Enabled = True
                    Me.btn_Delete.Enabled = True
                End If

            End If

        End Sub

        ''' <summary>
        ''' Creates a new DataController on each call, so every call asks again for the login
        ''' office.
        ''' </summary>
        Private Function GetOffice() As Office
            '事業所を取得
            Dim ctrlr As New Controller.Invoice.DataController
            Return ctrlr.GetLoginOffice()
        End Function

        ''' <summary>
        ''' Requires a selected item, as the change handler checks before calling. The kind is read
        ''' from the sub-item added when the combo was filled.
        ''' </summary>
        Private Function GetSelectedServiceKind() As ServiceKind
            '選択されているサービス種類コードを取得
            Return CType(Me.icmb_ServiceKindCode.SelectedItem.SubItems(1).Value, ServiceKind)
        End Function

        ''' <summary>
        ''' Fills spr_List with the selectable service codes for the kind. It relies on
        ''' optionCondition, and for non-27 styles on searchCondition, both of which the kind change
        ''' handler sets first. Any exception is shown as a warning dialog, and the grid keeps
        ''' whatever state it had reached.
        ''' </summary>
        Private Sub SetServiceCodeList(ByVal kind As ServiceKind)

            Try

                'サービス単位マスタコントローラの作成
                Dim Controller As New Solratra.Zalvaria.Jigyosyo.Controller.Invoice.DataController()
                Dim sslistw As IList
                Dim listn As IList = New System.Collections.ArrayList
                Dim Hokensyacd As String = String.Empty
                Dim Hokensyacd_normal As String = String.Empty

                ' The insurer code comes from this control. It is used directly only for style 27.
                Hokensyacd = Me.GetSSHokensyaCD
                If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then

                    ' For style 27 the insurer-specific list is fetched first and the list for
                    ' code "000000" is appended to it. Because the Hashtable keeps only the first
                    ' entry per key, an insurer-specific service wins over a "000000" service with
                    ' the same kind and item code.
                    sslistw = Controller.GetEnterpriseServiceList(Hokensyacd, styleInvoice.GetBasicInfo.GetOfficeNo, kind.GetServiceKindCode, optionCondition)
                    Hokensyacd_normal = "000000"
                    Dim sslistn As IList
                    sslistn = Controller.GetEnterpriseServiceList(Hokensyacd_normal, styleInvoice.GetBasicInfo.GetOfficeNo, kind.GetServiceKindCode, optionCondition)
                    Dim d_table As New Hashtable
                    Dim d_key As String

                    For Each w_service As CareService In sslistn
                        sslistw.Add(w_service)
                    Next
                    For Each w_service As CareService In sslistw
                        ' The key is kind code followed by item code; for example kind "11" and
                        ' item "1234" give "111234". Those are the duplicates that get dropped.
                        d_key = CType(w_service, Service).GetServiceKindCode & CType(w_service, Service).GetServiceItemCode
                        If d_table.ContainsKey(d_key) = False Then
                            d_table.Add(d_key, w_service)
                        End If
                    Next

                    'サービスコードの昇順に並び替えてリスト変換
                    Dim u_key As New ArrayList
                    For Each k As String In d_table.Keys
                        u_key.Add(k.ToString)
                    Next

                    ' Hashtable key order is not defined, so the collected values are sorted by
                    ' the same concatenated code afterwards.
                    Dim j As Integer

                    For j = 0 To u_key.Count - 1
                        listn.Add(d_table.Item(CType(u_key.Item(j), String)))
                    Next

                    ' Cast and OrderBy return an ordered List(Of Object), which still satisfies
                    ' the IList that the rest of the method reads.
                    listn = listn.Cast(Of Object).OrderBy(Function(item As Object) CType(item, Service).GetServiceKindCode & CType(item, Service).GetServiceItemCode).ToList()
                Else
                    listn = Controller.GetCareServices(styleInvoice.GetBasicInfo.GetServiceYmm, kind, searchCondition, optionCondition)
                End If

                Dim careSvc As CareService
                Dim i As Integer
                Dim ct As Integer = -1

                ' Rows are sized to the full list up front and filled compactly, with ct as the
                ' last written row. Services that report IsSyoguksn are skipped and leave no gap.
                Me.spr_List_Sheet1.RowCount = 0
                '2013.05.16 リストのカラム数が「7」から減っているためスプレッドの行数を設定時入力様式によってエラーが発生することの対応
                Me.spr_List_Sheet1.RowCount = listn.Count

                For i = 0 To listn.Count - 1

                    careSvc = CType(listn.Item(i), CareService)

                    'サービス標準提案が送迎と共通サービスと処遇改善加算サービス提供かどうか
                    If careSvc.IsSyoguksn() Then
                        'なった場合、登録対象外（一覧には表示されない）
                    Else
                        ct = ct + 1
                        ' The cell text is kind code, a hyphen, then item code.
                        ' SetMeisaiServiceCode later cuts this text at fixed positions, so the
                        ' format must stay as it is.
                        spr_List.Sheets(0).Cells(ct, 0).Value = careSvc.GetServiceKindCode & "-" & careSvc.GetServiceItemCode
                        spr_List.Sheets(0).Cells(ct, 1).Value = careSvc.GetServiceName
                        spr_List.Sheets(0).Cells(ct, 1).ColumnSpan = 2
                    End If

                Next

                '2013.05.16 設定する行数は０からのため、削除した場合コードがダブルコーテーションだけになり　エラーの原因になっているためコードを編集
                Me.spr_List_Sheet1.RowCount = ct + 1

                'リストの先頭行を選択状態にする
                If Me.spr_List_Sheet1.RowCount > 0 Then
                    ' Selects columns 0 to 1 of the first row, so btn_Input and double-click act
                    ' on a valid active row. Both branches restore the insurer combo to the state
                    ' stored in addressInsuranceNoFlag.
                    Me.spr_List_Sheet1.ClearSelection()
                    Me.spr_List_Sheet1.ActiveRowIndex = 0
                    Me.spr_List_Sheet1.AddSelection(0, 0, 1, 2)
                    Me.btn_Input.Enabled = True
                    '2017/01/14 保険者修正対象②
                    cmb_ShisetsuInsurance.Enabled = addressInsuranceNoFlag
                Else
                    Me.btn_Input.Enabled = False
                    '2017/01/14 保険者修正対象②
                    cmb_ShisetsuInsurance.Enabled = addressInsuranceNoFlag
                End If
            Catch ex As Exception
                MessageBoxViewer.ShowWarningDialog(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Runs when SetControl sets the index and whenever the user changes the kind. Setting the
        ''' index to -1 does nothing because of the guard.
        ''' </summary>
        Private Sub icmb_ServiceKindCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles icmb_ServiceKindCode.SelectedIndexChanged

            If Me.icmb_ServiceKindCode.SelectedItem Is Nothing Then Exit Sub

            Dim kind As ServiceKind = GetSelectedServiceKind()

            ' Only service months at or after the threshold string change these controls. An
            ' external-service kind swaps the Kagensan checkbox for the external-service combo;
            ' any other kind does the reverse.
            If styleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("200604") >= 0 Then
                '外部サービス利用チェック
                If kind.CanUseExternalService Then
                    'サービス種類が50の場合は表示
                    chk_Kagensan.Checked = False
                    chk_Kagensan.Visible = False

                    lbl_ExternalService.Visible = True
                    Me.icmb_ExternalService.Visible = True

                    Me.icmb_ExternalService.SelectedIndex = -1

                    ' External kinds are loaded only while the combo is empty. After the first
                    ' load the existing items are reused, even if a different kind is chosen
                    ' later.
                    If Me.icmb_ExternalService.Items.Count = 0 Then
                        Me.SetExternalServiceKinds(kind.GetServiceKindCode())
                    End If
                Else
                    lbl_ExternalService.Visible = False
                    Me.icmb_ExternalService.Visible = False
                    Me.icmb_ExternalService.Text = ""

                    chk_Kagensan.Checked = False
                    chk_Kagensan.Visible = True
                End If
            End If

            ' Both search conditions must be rebuilt before SetServiceCodeList, which reads them.
            ' The old-measure value is added only for style 08.
            Me.optionCondition = New ServiceMasterOptionSearchCondition
            optionCondition.SetCareState(styleInvoice.GetBasicInfo().GetCareStateCode)
            If styleInvoice.GetBasicInfo.GetStyleNo = "08" Then optionCondition.SetOldMeasure(styleInvoice.GetBasicInfo.GetOldMeasure())
            Dim loginOffice As Office = GetOffice()
            Me.searchCondition = Me.LoadServiceMasterSearchCondition(loginOffice.GetOfficeNo, kind.GetServiceKindCode, styleInvoice.GetBasicInfo.GetServiceYmm)

            SetServiceCodeList(kind)

            ' The handler is detached while the checkbox is reset, so resetting it does not run
            ' chk_Kagensan_CheckedChanged. It is then attached again.
            RemoveHandler Me.chk_Kagensan.CheckedChanged, AddressOf Me.chk_Kagensan_CheckedChanged
            Me.chk_Kagensan.Checked = False
            AddHandler Me.chk_Kagensan.CheckedChanged, AddressOf Me.chk_Kagensan_CheckedChanged

        End Sub

        Private Sub SetExternalServiceKinds(ByVal serviceKindCode As String)
            '外部サービス用サービス種類を設定
            Dim ctrlr As New Controller.Invoice.DataController()
            ' Each external kind is shown as code and name, with the ServiceKind kept as a
            ' sub-item in the same way as the main kind combo.
            Dim kinds As IList = ctrlr.GetExternalServiceKinds(serviceKindCode)
            Dim kind As ServiceKind
            Dim index As Integer

            Me.icmb_ExternalService.Items.Clear()
            Me.icmb_ExternalService.Text = ""
            For Each kind In kinds
                index = Me.icmb_ExternalService.Items.Add(kind.GetServiceKindCode & "：" & kind.GetServiceKindName)
                Me.icmb_ExternalService.Items(index).SubItems.Add(kind)
            Next
        End Sub


        Private Sub btn_Input_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Input.Click
            'サービスコードの設定
            SetSpreadToServiceCode()
        End Sub

        ''' <summary>
        ''' Header double-clicks are ignored. Setting Cancel stops the grid's own double-click
        ''' handling after the code has been copied.
        ''' </summary>
        Private Sub spr_List_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_List.CellDoubleClick
            If e.ColumnHeader = True Then
                Exit Sub
            End If
            'サービスコードの設定
            SetSpreadToServiceCode()
            e.Cancel = True
        End Sub

        Private Sub SetSpreadToServiceCode()
            ' Works only in new-entry state. While an existing line is being edited, the caption
            ' differs and picking from the list has no effect.
            If Me.btn_Decision.Text = "確定" Then
                'サービス項目の初期化
                ClearInputArea()
                ' The input area is cleared first, so values from the previous code do not carry
                ' over into the newly chosen one.
                SetMeisaiServiceCode()
                SetServiceCode()
            End If
        End Sub

        ''' <summary>
        ''' Rebuilds the code from the list cell text by dropping the hyphen. For example "11-1234"
        ''' gives "11" from position 0 and "1234" from position 3, so the field receives "111234".
        ''' </summary>
        Private Sub SetMeisaiServiceCode()
            'サービスコードの設定
            Me.imsk_ServiceCode.Value = Me.spr_List_Sheet1.Cells(spr_List_Sheet1.ActiveRowIndex, 0).Text.Substring(0, 2) & spr_List_Sheet1.Cells(spr_List_Sheet1.ActiveRowIndex, 0).Text.Substring(3, 4)
        End Sub

        Private Sub btn_Decision_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Decision.Click
            ' With the "確定" caption the entry is committed. Any other caption means an edit is in
            ' progress, so the button cancels it and returns the panel to new-entry state.
            If Me.btn_Decision.Text = "確定" Then
                SetServiceCode()
            Else
                'コントロールの初期化
                ClearInputArea()
                Me.btn_Decision.Text = "確定"
                Me.imsk_ServiceCode.Enabled = True
                btn_Input.Enabled = True
                Me.cmb_ShisetsuInsurance.Enabled = addressInsuranceNoFlag
                Me.chk_Kagensan.Enabled = True
                ' The retrieval button is usable only while Kagensan is unchecked.
                If Me.chk_Kagensan.Checked Then
                    Me.btn_RetrievalButton.Enabled = False
                Else
                    Me.btn_RetrievalButton.Enabled = True
                End If
                Me.icmb_ExternalService.Enabled = True
                Me.spr_List.Enabled = True
                Me.btn_Down.Enabled = False
                '修正モードフラグを折る
                Me.isEdit = False

                ' The row count display and the kind setup are refreshed, and the comment and
                ' limit labels are blanked and hidden, so nothing from the cancelled edit stays on
                ' screen.
                SetRowCount()

                SetServiceKindCode()
                Me.lbl_IComment1.Text = String.Empty
                Me.lbl_Seigen.Text = String.Empty

                Me.lbl_IComment1.Visible = False
                Me.lbl_Seigen.Visible = False

            End If
        End Sub

        ''' <summary>
        ''' Restores the caption "確定", which both SetSpreadToServiceCode and btn_Decision_Click
        ''' treat as new-entry state. Every input field is emptied or zeroed and disabled, except
        ''' the service code field, which stays enabled for the next entry.
        ''' </summary>
        Private Sub ClearInputArea()
            'ボタン
            Me.btn_Decision.Text = "確定"
            'サービス名称
            Me.lbl_ServiceMeisyo.Text = String.Empty
            '単位数
            Me.inm_UnitAge.Text = String.Empty
            Me.inm_UnitAge.Enabled = False
            Me.inm_UnitAge.BackColor = System.Drawing.Color.White
            'サービス回数
            Me.inm_ServiceCount.Value = 0
            Me.inm_ServiceCount.Enabled = False
            Me.inm_ServiceCount.DisabledBackColor = System.Drawing.Color.Silver
            Me.inm_ServiceCount.BackColor = System.Drawing.Color.White
            '公費１
            '   実施回数
            Me.inm_PublicExpenseCount1.Value = 0
            Me.inm_PublicExpenseCount1.Enabled = False
            Me.inm_PublicExpenseCount1.BackColor = System.Drawing.Color.White
            '   単位数
            Me.inm_PublicExpenseServiceUnitage1.Value = 0
            Me.inm_PublicExpenseServiceUnitage1.Enabled = False
            Me.inm_PublicExpenseServiceUnitage1.BackColor = System.Drawing.Color.White

            '公費２
            '   実施回数
            Me.inm_PublicExpenseCount2.Value = 0
            Me.inm_PublicExpenseCount2.Enabled = False
            Me.inm_PublicExpenseCount2.BackColor = System.Drawing.Color.White
            '   単位数
            Me.inm_PublicExpenseServiceUnitage2.Value = 0
            Me.inm_PublicExpenseServiceUnitage2.Enabled = False
            Me.inm_PublicExpenseServiceUnitage2.BackColor = System.Drawing.Color.White

            '公費３
            '   実施回数
            Me.inm_PublicExpenseCount3.Value = 0
            Me.inm_PublicExpenseCount3.Enabled = False
            Me.inm_PublicExpenseCount3.BackColor = System.Drawing.Color.White
            '   単位数
            Me.inm_PublicExpenseServiceUnitage3.Value = 0
            Me.inm_PublicExpenseServiceUnitage3.Enabled = False
            Me.inm_PublicExpenseServiceUnitage3.BackColor = System.Drawing.Color.White

            'サービス時間
            Me.inm_CTime.Value = 0
            Me.inm_CTime.Enabled = False
            Me.inm_CTime.BackColor = System.Drawing.Color.White

            '計上年月
            Me.imsk_RecapitulationDate.Text = String.Empty
            Me.imsk_RecapitulationDate.Enabled = False
            Me.imsk_RecapitulationDate.BackColor = System.Drawing.Color.White
            ' The null prompt character shows empty mask positions as blanks.
            Me.imsk_RecapitulationDate.PromptChar = ControlChars.NullChar

            '単位
            Me.rdo_CTaniLeft.Checked = False
            Me.rdo_CTaniRight.Checked = False
            Me.icn_TaniBox.Enabled = False

            '減算率
            Me.inm_CDiscount.Value = 0
            Me.inm_CDiscount.Enabled = False
            Me.inm_CDiscount.BackColor = System.Drawing.Color.White

            '他サービス
            Me.SetTasyoSitsuReason()
            Me.icmb_TasyoSitsuReason.Enabled = False
            Me.icmb_TasyoSitsuReason.BackColor = System.Drawing.Color.White
            Me.icmb_TasyoSitsuReason.SelectedIndex = -1

            '介護老人福祉施設コード
            Me.imsk_FukushiNo.Text = String.Empty
            Me.imsk_FukushiNo.Enabled = False
            Me.imsk_FukushiNo.BackColor = System.Drawing.Color.White

            'サービス種類コード
            Me.imsk_ServiceCode.Value = String.Empty
            Me.imsk_ServiceCode.Enabled = True
            Me.imsk_ServiceCode.BackColor = System.Drawing.Color.White

            Me.inm_CareRate.Value = 0
            Me.inm_CareRate.Enabled = False
            Me.inm_CareRate.BackColor = System.Drawing.Color.White

            Me.inm_HihokensyaAllotment.Value = 0
            Me.inm_HihokensyaAllotment.Enabled = False
            Me.inm_HihokensyaAllotment.BackColor = System.Drawing.Color.White

        End Sub

    End Class

End Namespace
