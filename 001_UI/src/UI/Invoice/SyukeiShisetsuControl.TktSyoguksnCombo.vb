Imports UI.ControlData
Imports UI.ControlData.Category
Imports UI.ControlData.Item
Imports UI.Common
Imports UI.Common.ComboBoxValue
Imports UI.Common.CustomTextBoxValue
Imports UI.Common.FunctionInfo
Imports UI.Common.MethodInterface
Imports Business.Invoice
Imports Business.Invoice.FunctionInfo
Imports Business.Invoice.MethodInterface
Imports Business.Invoice.CalculationCharge
Imports Business.Invoice.Utility
Imports Business.Ledger.FunctionInfo
Imports Business.Ledger.MethodInterface.ILedgerData
Imports Business.Ledger.MethodInterface.ILedgerSearchCondition
Imports Business.Ledger.MethodInterface.ILedgerOffice
Imports Business.Ledger.Utility
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MOffice.DAO
Imports Business.Ledger.MOffice.Utility
Imports Business
Imports Business.CareService1
Imports Business.ControlMaster.TO
Imports Business.ControlMaster.DAO
Imports Business.ControlMaster.Utility
Imports Business.ControlMaster.MethodInterface.IControlMasterOffice
Imports Business.Ledger.MUser.TO
Imports Business.Ledger.MUser.DAO
Imports Business.Ledger.MUser.Utility
Imports Business.Ledger.MInsurance.TO
Imports Business.Ledger.MInsurance.DAO
Imports Business.Ledger.MInsurance.Utility
Imports Business.Ledger.MInsurance.MethodInterface.ILedgerInsuranceData

Namespace UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' プルダウン選択値に変換値を設定する
    ''' </summary>
    ''' <param name="i">加算テーブルのインデックス</param>
    ''' <remarks></remarks>
    Private Sub SetTktSyoguksnCombobox(ByVal i As Integer)

        ' tktDetailInfoList(1) to (3) hold the saved line for dropdown slots 1 to 3, and each must
        ' have at least i + 1 entries. A Nothing entry means no saved line for that slot.
        Dim total As Business.Invoice.TO.TotalInfo = CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo)
        ' These three reads happen before the Try, so an out-of-range index or a failed cast here
        ' throws before any handler is removed. In that case the Finally block does not run, and
        ' the handlers are not added a second time.
        Dim detail1 As Business.Invoice.TO.DetailInfo = CType(tktDetailInfoList(1).Item(i), Business.Invoice.TO.DetailInfo)
        Dim detail2 As Business.Invoice.TO.DetailInfo = CType(tktDetailInfoList(2).Item(i), Business.Invoice.TO.DetailInfo)
        Dim detail3 As Business.Invoice.TO.DetailInfo = CType(tktDetailInfoList(3).Item(i), Business.Invoice.TO.DetailInfo)
        'サービス種類
        Dim serviceType As String = total.GetServiceKindCode()
        ' officeServiceTktSyoguksn holds the facility type of the invoice line being scanned.
        ' index1 is a position in the tier dropdown, where 0 is tier "2" and 1 is tier "3". index2
        ' is the position in the facility-type list for the slot being built.
        Dim officeServiceTktSyoguksn As String = ""
        Dim index1 As Integer = -1
        Dim index2 As Integer = -1

        Try
            ' Handlers are detached so that clearing and presetting the dropdowns does not fire
            ' their change events. The Finally block reattaches them on every exit path, including
            ' each Exit Sub below.
            RemoveHandler icmb_TktKasan_m1.SelectedIndexChanged, AddressOf icmb_TktKasan_m1_SelectedIndexChanged
            RemoveHandler icmb_TktKasan_m2.SelectedIndexChanged, AddressOf icmb_TktKasan_m2_SelectedIndexChanged
            RemoveHandler icmb_TktKasan_m3.SelectedIndexChanged, AddressOf icmb_TktKasan_m3_SelectedIndexChanged

            '変換情報のプルダウン削除
            If CType(flgScreenInitialize.Item(i), Boolean) = False Then Exit Sub
            ' This reset runs only when the row's initialise flag is True. When it is False, the
            ' method returns with the dropdowns exactly as they were before.
            Me.icmb_TktKasan_m1.Enabled = False
            Me.icmb_TktKasan_m1.Clear()
            Me.icmb_TktKasan_m2.Enabled = False
            Me.icmb_TktKasan_m2.Clear()
            Me.icmb_TktKasan_m3.Enabled = False
            Me.icmb_TktKasan_m3.Clear()
            Me.lbl_TktKasan_1.Text = String.Empty
            Me.lbl_TktKasan_2.Text = String.Empty
            Me.lbl_TktKasan_3.Text = String.Empty
            Me.lbl_TktKasan_1.Visible = False
            Me.lbl_TktKasan_2.Visible = False
            Me.lbl_TktKasan_3.Visible = False

            Dim officeService As OfficeService
            ' Both the service month and the office used by the checks below are read from this
            ' basic info.
            Dim basicInfo As Business.Invoice.TO.BasicInfo = StyleInvoice.GetBasicInfo()
            ' The yyyyMM strings are fixed-width digits, so string comparison follows month order.
            ' "201910" through "202405" pass; "201909" and "202406" exit with all three dropdowns
            ' cleared, disabled and unlabelled.
            Select Case True
                Case basicInfo.GetServiceYmm() <= "201909",
                     basicInfo.GetServiceYmm() > "202405",
                     Not IsOfficeSyoguksn()
                    Exit Sub
                Case Else
                    ' This is the only place officeService is assigned. The office-setting
                    ' fallback below depends on reaching this branch.
                    officeService = basicInfo.GetOffice.GetOfficeService(total.GetServiceKindCode, basicInfo.GetServiceYmm)
            End Select
            ' In reference mode with no saved line in any slot, each shown slot offers only
            ' "加算なし", locked. With a saved line, the full list is built below but is never
            ' enabled.
            If currentMode = PageMode.Reference Then
                '参照の場合
                If IsNothing(detail1) And IsNothing(detail2) And IsNothing(detail3) Then
                    ' A slot appears only when the matching surcharge dropdown has items.
                    If Me.icmb_Kasan_m1.Items.Count > 0 Then
                        Me.lbl_TktKasan_1.Visible = True
                        Me.lbl_TktKasan_1.Text = "特定処遇改善"
                        '加算なしのみ
                        Me.icmb_TktKasan_m1.Items.Add("加算なし")
                        Me.icmb_TktKasan_m1.SelectedIndex = 0
                        Me.icmb_TktKasan_m1.Enabled = False
                    End If
                    If Me.icmb_Kasan_m2.Items.Count > 0 Then
                        Me.lbl_TktKasan_2.Visible = True
                        Me.lbl_TktKasan_2.Text = "特定処遇改善"
                        '加算なしのみ
                        Me.icmb_TktKasan_m2.Items.Add("加算なし")
                        Me.icmb_TktKasan_m2.SelectedIndex = 0
                        Me.icmb_TktKasan_m2.Enabled = False
                    End If
                    If Me.icmb_Kasan_m3.Items.Count > 0 Then
                        Me.lbl_TktKasan_3.Visible = True
                        Me.lbl_TktKasan_3.Text = "特定処遇改善"
                        '加算なしのみ
                        Me.icmb_TktKasan_m3.Items.Add("加算なし")
                        Me.icmb_TktKasan_m3.SelectedIndex = 0
                        Me.icmb_TktKasan_m3.Enabled = False
                    End If
                    Exit Sub
                End If
            Else
                ' In edit mode, an office without the specific improvement surcharge gets only
                ' "加算なし", locked, in each shown slot.
                If Not IsOfficeTktSyoguksn() Then
                    '事業所が処遇改善加算
                    If Me.icmb_Kasan_m1.Items.Count > 0 Then
                        Me.lbl_TktKasan_1.Visible = True
                        Me.lbl_TktKasan_1.Text = "特定処遇改善"
                        '加算なしのみ
                        Me.icmb_TktKasan_m1.Items.Add("加算なし")
                        Me.icmb_TktKasan_m1.SelectedIndex = 0
                        Me.icmb_TktKasan_m1.Enabled = False
                    End If
                    If Me.icmb_Kasan_m2.Items.Count > 0 Then
                        Me.lbl_TktKasan_2.Visible = True
                        Me.lbl_TktKasan_2.Text = "特定処遇改善"
                        '加算なしのみ
                        Me.icmb_TktKasan_m2.Items.Add("加算なし")
                        Me.icmb_TktKasan_m2.SelectedIndex = 0
                        Me.icmb_TktKasan_m2.Enabled = False
                    End If
                    If Me.icmb_Kasan_m3.Items.Count > 0 Then
                        Me.lbl_TktKasan_3.Visible = True
                        Me.lbl_TktKasan_3.Text = "特定処遇改善"
                        '加算なしのみ
                        Me.icmb_TktKasan_m3.Items.Add("加算なし")
                        Me.icmb_TktKasan_m3.SelectedIndex = 0
                        Me.icmb_TktKasan_m3.Enabled = False
                    End If
                    ' This return skips the facility-type scan and the slot building. The Finally
                    ' block still reattaches the three handlers.
                    Exit Sub
                End If
            End If

            ' This walks every line on the invoice, not only the saved lines for index i.
            Dim detailList As IList = StyleInvoice.GetDetailInfoList()
            ' detail is reused as the loop variable for every line on the invoice. It is separate
            ' from detail1 to detail3.
            Dim detail As Business.Invoice.TO.DetailInfo = Nothing
            ' list collects distinct facility types and is sorted again after each addition. Slot
            ' 1 therefore always gets the smallest type. For example, if lines with types "B", "A"
            ' and "B" are found, the list becomes ("A", "B"). Slot 1 builds from "A", slot 2 from
            ' "B", and slot 3 stays hidden. Types after the third are never shown.
            Dim list As New ArrayList
            '明細の施設種類を昇順ソートし設定
            If StyleInvoice.ExistsFacilityTypeTktSyoguksnDetail Then
                For j As Integer = 0 To detailList.Count - 1
                    detail = CType(detailList.Item(j), Business.Invoice.TO.DetailInfo)
                    ' Only lines whose care service reports a facility-type surcharge add to the
                    ' list. If no line does, the list stays empty and all three slots stay hidden.
                    If detail.GetCareService.IsFacilityTypeSyoguksnByFacilityType Then
                        officeServiceTktSyoguksn = detail.GetCareService().GetSearchConfiguration().GetFacilityType()
                        ' The Contains check keeps a facility type from taking two slots when
                        ' several lines share it.
                        If Not list.Contains(officeServiceTktSyoguksn) Then
                            list.Add(officeServiceTktSyoguksn)
                            list.Sort()
                        End If
                    End If
                Next
            Else
                ' A single empty facility type makes slot 1 build from the service type alone.
                ' Slots 2 and 3 stay hidden.
                list.Add("")
            End If

            ' index2 starts at -1, so the first slot reads list item 0. The Count check confirms
            ' that item exists.
            index2 += 1
            If list.Count >= index2 + 1 Then
                Me.lbl_TktKasan_1.Visible = True
                Me.lbl_TktKasan_1.Text = "特定処遇改善"

                ' The name list depends only on the service type, so every slot gets the same
                ' choices. The service list differs by facility type.
                Dim codeNameList As IList = Me.GetTktSyoguksnSubName(serviceType)
                ' The facility type is "" when no facility-type lines exist, because of the Else
                ' branch above. In that case the services are looked up by service type alone.
                Dim ServiceList As IList = Me.GetTktSyoguksnService(serviceType, CStr(list.Item(index2)))

                ' プルダウン作成処理
                If Not IsNothing(codeNameList) Then
                    ' Skipping code "1" moves the remaining names up. If the name list comes in
                    ' code order 1, 2, 3, the item for code "2" lands at position 0 and the item
                    ' for code "3" at position 1. The tier-to-index mapping below relies on this.
                    For j As Integer = 0 To codeNameList.Count - 1
                        ' コード:"1"以外プルダウンに設定
                        If CType(codeNameList.Item(j), CodeName).GetCode() <> "1" Then
                            Me.icmb_TktKasan_m1.Items.Add(CType(codeNameList.Item(j), CodeName).GetName())
                        End If

                    Next
                End If

                ' サブコンボ作成
                If Not IsNothing(ServiceList) Then
                    ' Each sub item is keyed by the same 0 or 1 position as its visible name, so a
                    ' selected index leads to the service for that tier.
                    For j As Integer = 0 To ServiceList.Count - 1

                        Dim ids As String = CType(ServiceList.Item(j), Business.Master.TO.CareService).GetSearchConfiguration.GetTokuteiSyoguksn
                        ' index1 is not reset between entries. A code other than "2" or "3" reuses
                        ' the previous key, which starts at -1.
                        Select Case ids
                            Case "2"
                                index1 = 0

                            Case "3"
                                index1 = 1
                        End Select

                        ' Only the first service found for each tier is kept under that key. Later
                        ' services with the same tier are ignored.
                        If Not Me.icmb_TktKasan_m1.SubItems.ContainsKey(index1) Then
                            Me.icmb_TktKasan_m1.SubItems.Add(index1, ServiceList.Item(j))
                        End If

                    Next
                End If

                ' 加算取得
                If Not IsNothing(detail1) Then
                    ' A saved line preselects its own tier. If its code is neither "2" nor "3",
                    ' index1 keeps the value left by the sub-item loop above, and that value can
                    ' still be -1.
                    Select Case detail1.GetCareService.GetSearchConfiguration.GetTokuteiSyoguksn
                        Case "2"
                            index1 = 0
                        Case "3"
                            index1 = 1
                    End Select
                    Me.icmb_TktKasan_m1.SelectedIndex = index1
                Else
                    '事業所加算が加算Ⅳ又はⅤの場合プルダウンに加算なしを設定して選択する
                    Dim Kasan As String = If(Me.icmb_Kasan_m1.SelectedIndex >= 0, CStr(Me.icmb_Kasan_m1.Items(Me.icmb_Kasan_m1.SelectedIndex)), "")
                    Select Case Kasan
                        Case "加算Ⅳ", "加算Ⅴ"
                            Me.icmb_TktKasan_m1.Items.Add("加算なし")
                            ' Index 2 is the "加算なし" entry appended just above, after the two tier
                            ' entries. For example, codes 1, 2 and 3 in the name list give two
                            ' tier items, so this entry lands at position 2.
                            Me.icmb_TktKasan_m1.SelectedIndex = 2
                        Case Else
                            ' マスタ値（処遇改善 事業所）設定
                            Select Case officeService.GetTokuteiSyogukaizen()
                                Case "2"
                                    index1 = 0
                                Case "3"
                                    index1 = 1
                            End Select
                            Me.icmb_TktKasan_m1.SelectedIndex = index1
                    End Select
                End If
                ' This records the index the dropdown was preset to, before the handlers are
                ' reattached.
                Me.tktChangeIdx1 = Me.icmb_TktKasan_m1.SelectedIndex
                ' 参照モード以外でコンボに値があればEnable
                If Me.icmb_TktKasan_m1.Items.Count > 0 And Me.currentMode <> PageMode.Reference Then
                    Me.icmb_TktKasan_m1.Enabled = True
                End If
            End If

            '特定処遇改善(2枠目)
            index2 = index2 + 1
            If list.Count >= index2 + 1 Then
                Me.lbl_TktKasan_2.Visible = True
                Me.lbl_TktKasan_2.Text = "特定処遇改善"

                Dim codeNameList As IList = Me.GetTktSyoguksnSubName(serviceType)
                Dim ServiceList As IList = Me.GetTktSyoguksnService(serviceType, CStr(list.Item(index2)))

                ' プルダウン作成処理
                If Not IsNothing(codeNameList) Then
                    For j As Integer = 0 To codeNameList.Count - 1
                        ' コード:"1"以外プルダウンに設定
                        If CType(codeNameList.Item(j), CodeName).GetCode() <> "1" Then
                            Me.icmb_TktKasan_m2.Items.Add(CType(codeNameList.Item(j), CodeName).GetName())
                        End If

                    Next
                End If

                ' サブコンボ作成
                If Not IsNothing(ServiceList) Then
                    For j As Integer = 0 To ServiceList.Count - 1

                        ' As in slot 1, a tier code other than "2" or "3" reuses the previous key.
                        ' For the first such entry, that key is whatever slot 1 last set.
                        Dim ids As String = CType(ServiceList.Item(j), Business.Master.TO.CareService).GetSearchConfiguration.GetTokuteiSyoguksn
                        Select Case ids
                            Case "2"
                                index1 = 0

                            Case "3"
                                index1 = 1
                        End Select

                        If Not Me.icmb_TktKasan_m2.SubItems.ContainsKey(index1) Then
                            Me.icmb_TktKasan_m2.SubItems.Add(index1, ServiceList.Item(j))
                        End If

                    Next
                End If

                ' 加算取得
                If Not IsNothing(detail2) Then
                    ' This follows the same mapping as slot 1. An unmatched tier code leaves
                    ' index1 from the sub-item loop.
                    Select Case detail2.GetCareService.GetSearchConfiguration.GetTokuteiSyoguksn
                        Case "2"
                            index1 = 0
                        Case "3"
                            index1 = 1
                    End Select
                    Me.icmb_TktKasan_m2.SelectedIndex = index1
                Else
                    '事業所加算が加算Ⅳ又はⅤの場合プルダウンに加算なしを設定して選択する
                    Dim Kasan As String = If(Me.icmb_Kasan_m2.SelectedIndex >= 0, CStr(Me.icmb_Kasan_m2.Items(Me.icmb_Kasan_m2.SelectedIndex)), "")
                    Select Case Kasan
                        Case "加算Ⅳ", "加算Ⅴ"
                            ' As in slot 1, the appended "加算なし" entry is expected at position 2,
                            ' after the two tier entries.
                            Me.icmb_TktKasan_m2.Items.Add("加算なし")
                            Me.icmb_TktKasan_m2.SelectedIndex = 2
                        Case Else
                            ' マスタ値（処遇改善 事業所）設定
                            Select Case officeService.GetTokuteiSyogukaizen()
                                Case "2"
                                    index1 = 0
                                Case "3"
                                    index1 = 1
                            End Select
                            Me.icmb_TktKasan_m2.SelectedIndex = index1
                    End Select
                End If

                ' tktChangeIdx2 records the preset selection of slot 2 while its handler is still
                ' detached.
                Me.tktChangeIdx2 = Me.icmb_TktKasan_m2.SelectedIndex
                ' 参照モード以外でコンボに値があればEnable
                If Me.icmb_TktKasan_m2.Items.Count > 0 And Me.currentMode <> PageMode.Reference Then
                    Me.icmb_TktKasan_m2.Enabled = True
                End If
            End If

            '特定処遇改善(3枠目)
            index2 = index2 + 1
            If list.Count >= index2 + 1 Then
                Me.lbl_TktKasan_3.Visible = True
                Me.lbl_TktKasan_3.Text = "特定処遇改善"

                Dim codeNameList As IList = Me.GetTktSyoguksnSubName(serviceType)
                Dim ServiceList As IList = Me.GetTktSyoguksnService(serviceType, CStr(list.Item(index2)))

                ' プルダウン作成処理
                If Not IsNothing(codeNameList) Then
                    For j As Integer = 0 To codeNameList.Count - 1
                        ' コード:"1"以外プルダウンに設定
                        If CType(codeNameList.Item(j), CodeName).GetCode() <> "1" Then
                            Me.icmb_TktKasan_m3.Items.Add(CType(codeNameList.Item(j), CodeName).GetName())
                        End If

                    Next
                End If

                ' サブコンボ作成
                If Not IsNothing(ServiceList) Then
                    For j As Integer = 0 To ServiceList.Count - 1

                        ' The same key rule applies here. An unmatched code reuses index1 as it
                        ' was left by slot 2 or by earlier entries.
                        Dim ids As String = CType(ServiceList.Item(j), Business.Master.TO.CareService).GetSearchConfiguration.GetTokuteiSyoguksn
                        Select Case ids
                            Case "2"
                                index1 = 0

                            Case "3"
                                index1 = 1
                        End Select

                        If Not Me.icmb_TktKasan_m3.SubItems.ContainsKey(index1) Then
                            Me.icmb_TktKasan_m3.SubItems.Add(index1, ServiceList.Item(j))
                        End If

                    Next
                End If

                ' 加算取得
                If Not IsNothing(detail3) Then
                    ' A saved line for slot 3 decides the selection. Otherwise the text of
                    ' icmb_Kasan_m3 and the office master tier decide it.
                    Select Case detail3.GetCareService.GetSearchConfiguration.GetTokuteiSyoguksn
                        Case "2"
                            index1 = 0
                        Case "3"
                            index1 = 1
                    End Select
                    Me.icmb_TktKasan_m3.SelectedIndex = index1
                Else
                    '事業所加算が加算Ⅳ又はⅤの場合プルダウンに加算なしを設定して選択する
                    Dim Kasan As String = If(Me.icmb_Kasan_m3.SelectedIndex >= 0, CStr(Me.icmb_Kasan_m3.Items(Me.icmb_Kasan_m3.SelectedIndex)), "")
                    Select Case Kasan
                        Case "加算Ⅳ", "加算Ⅴ"
                            Me.icmb_TktKasan_m3.Items.Add("加算なし")
                            ' Position 2 is again the "加算なし" entry added on the line above.
                            Me.icmb_TktKasan_m3.SelectedIndex = 2
                        Case Else
                            ' マスタ値（処遇改善 事業所）設定
                            Select Case officeService.GetTokuteiSyogukaizen()
                                Case "2"
                                    index1 = 0
                                Case "3"
                                    index1 = 1
                            End Select
                            Me.icmb_TktKasan_m3.SelectedIndex = index1
                    End Select
                End If

                ' tktChangeIdx3 records the preset selection of slot 3 while its handler is still
                ' detached.
                Me.tktChangeIdx3 = Me.icmb_TktKasan_m3.SelectedIndex
                ' 参照モード以外でコンボに値があればEnable
                If Me.icmb_TktKasan_m3.Items.Count > 0 And Me.currentMode <> PageMode.Reference Then
                    Me.icmb_TktKasan_m3.Enabled = True
                End If
            End If

        Catch ex As Exception
            ' The exception passes to the caller, and the Finally block runs first. The dropdowns
            ' are still reconnected even when building fails partway.
            Throw ex

        Finally
            ' イベントの追加
            AddHandler icmb_TktKasan_m1.SelectedIndexChanged, AddressOf icmb_TktKasan_m1_SelectedIndexChanged
            AddHandler icmb_TktKasan_m2.SelectedIndexChanged, AddressOf icmb_TktKasan_m2_SelectedIndexChanged
            AddHandler icmb_TktKasan_m3.SelectedIndexChanged, AddressOf icmb_TktKasan_m3_SelectedIndexChanged
        End Try

    End Sub

End Class
End Namespace
