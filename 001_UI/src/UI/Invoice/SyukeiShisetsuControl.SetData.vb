' Loads one invoice into this screen and sets up its controls. SetData copies the invoice's total
' and detail lists into fields, resets the per-row processing table, clears and re-initialises the
' controls, and fills the unit fields for the row selected in icmb_Code through SetDataToControl3.
' It then decides which ctrl_ScreenSwitchControl buttons are shown and enabled from the style
' number, the user's cost limits and trading-volume data. In input mode the master setters run
' before the buttons are set up; in reference mode they run after, and the revise buttons are then
' locked. flgKinkyuMessage is raised by VisibleChanged and read once by SetData to show a dialog,
' and flgScreenInitialize keeps one flag per total row.
Imports BUS = Business
Imports [TO] = Business.Invoice.TO

Namespace UI.Invoice
    Partial Public Class SyukeiShisetsuControl
        Inherits UserControl
        Implements IInvoiceDataOperation

#Region "メンバー変数定義"
        'ページモード
        '最大ページ数

        'トータル情報を保持する
        '保険サービス情報を保持する

        '特記金額変更情報を保持する

        'ベースアップ対応情報を保持する

#End Region

#Region " サービス項目のマスタ設定 "
        ''' <summary>
        ''' Fills the screen from the given invoice and page count, unless flgNext is set, in which
        ''' case nothing is reloaded and the fields keep the lists from the earlier call.
        ''' </summary>
        Public Sub SetData(ByRef StyleInvoice As BUS.Invoice.IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData
            ' In the flgNext path, input mode only updates the totals. Clearing flgKinkyuMessage
            ' here means the dialog further down cannot appear on a later call until the control
            ' becomes visible again.
            If flgNext Then
                If currentMode <> PageMode.Reference Then
                    UpdateTotalInfoForSyoguksn(False)
                End If

                flgKinkyuMessage = False

                Exit Sub
            End If

            ' Unqualified StyleInvoice later in this method is the parameter; after this
            ' assignment it and the field hold the same reference.
            Me.StyleInvoice = StyleInvoice
            Me.maxPage = maxPage

            ' An empty flag list means this is the first load, so the remembered selection goes
            ' back to row 0. This test must run before the flags are filled further down, or it
            ' would never be true.
            If Me.flgScreenInitialize.Count = 0 Then
                lastSelectedIndex = 0
            End If

            If Me.currentMode = PageMode.Reference Then
                ' Both branches fetch the same data: the totals, the detail lists for slots 1 to
                ' 3, and element 0 of each tkt and baseUp list as that slot's change info.
                Me.totalInfoList = Me.StyleInvoice.GetTotalInfoList()

                Me.detailInfoList(1) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(1)
                Me.detailInfoList(2) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(2)
                Me.detailInfoList(3) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(3)

                Me.tktDetailInfoList(1) = Me.StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                Me.tktDetailInfoList(2) = Me.StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                Me.tktDetailInfoList(3) = Me.StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                ' Each list must have an element 0. If that element is not Nothing and not a
                ' DetailInfo, DirectCast throws InvalidCastException.
                Me.tktChangeInfo1 = DirectCast(Me.tktDetailInfoList(1)(0), [TO].DetailInfo)
                Me.tktChangeInfo2 = DirectCast(Me.tktDetailInfoList(2)(0), [TO].DetailInfo)
                Me.tktChangeInfo3 = DirectCast(Me.tktDetailInfoList(3)(0), [TO].DetailInfo)

                Me.baseUpDetailInfoList(1) = Me.StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                Me.baseUpDetailInfoList(2) = Me.StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                Me.baseUpDetailInfoList(3) = Me.StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                Me.baseUpChangeInfo1 = DirectCast(Me.baseUpDetailInfoList(1)(0), [TO].DetailInfo)
                Me.baseUpChangeInfo2 = DirectCast(Me.baseUpDetailInfoList(2)(0), [TO].DetailInfo)
                Me.baseUpChangeInfo3 = DirectCast(Me.baseUpDetailInfoList(3)(0), [TO].DetailInfo)
            Else
                Me.totalInfoList = Me.StyleInvoice.GetTotalInfoList()

                Me.detailInfoList(1) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(1)
                Me.detailInfoList(2) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(2)
                Me.detailInfoList(3) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(3)

                Me.tktDetailInfoList(1) = Me.StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                Me.tktDetailInfoList(2) = Me.StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                Me.tktDetailInfoList(3) = Me.StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                Me.tktChangeInfo1 = DirectCast(Me.tktDetailInfoList(1)(0), [TO].DetailInfo)
                Me.tktChangeInfo2 = DirectCast(Me.tktDetailInfoList(2)(0), [TO].DetailInfo)
                Me.tktChangeInfo3 = DirectCast(Me.tktDetailInfoList(3)(0), [TO].DetailInfo)

                Me.baseUpDetailInfoList(1) = Me.StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                Me.baseUpDetailInfoList(2) = Me.StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                Me.baseUpDetailInfoList(3) = Me.StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                Me.baseUpChangeInfo1 = DirectCast(Me.baseUpDetailInfoList(1)(0), [TO].DetailInfo)
                Me.baseUpChangeInfo2 = DirectCast(Me.baseUpDetailInfoList(2)(0), [TO].DetailInfo)
                Me.baseUpChangeInfo3 = DirectCast(Me.baseUpDetailInfoList(3)(0), [TO].DetailInfo)
            End If

            ' The flags are created only once, with one True per total row; later calls keep the
            ' existing flags even if the number of rows has changed.
            If Me.flgScreenInitialize.Count = 0 Then
                For i As Integer = 0 To totalInfoList.Count - 1
                    Me.flgScreenInitialize.Add(True)
                Next i
            End If

            ' ReDim rebuilds the table with one entry per total row, so three rows give indices 0
            ' to 2, and no earlier progress survives. An empty list gives a zero-length array.
            ' flgTerminate is True for every row in reference mode and False for every row
            ' otherwise.
            ReDim tableProcessTotal(totalInfoList.Count - 1)
            For iRow As Integer = 0 To totalInfoList.Count - 1
                tableProcessTotal(iRow).process = 0
                If Me.currentMode = PageMode.Reference Then
                    tableProcessTotal(iRow).flgTerminate = True
                Else
                    tableProcessTotal(iRow).flgTerminate = False
                End If
            Next

            ' Clearing and initialising must happen before any setter below reads
            ' icmb_Code.SelectedIndex and writes into the controls.
            Call ClearDisplayData()
            Call SetInitialControl()

            '入力モードでは全てコントロール値を設定する
            If Me.currentMode <> PageMode.Reference Then
                ' In input mode the row's masters are filled now, before the buttons are set up.
                ' Reference mode makes the same calls later, after the buttons are configured, and
                ' only input mode runs CheckProcess1.
                Call SetDataToControl3(icmb_Code.SelectedIndex)
                Call SetSyoguksnMaster(icmb_Code.SelectedIndex)
                Call SetTktSyoguksnMaster(icmb_Code.SelectedIndex)
                Call SetBaseUpksnMaster(icmb_Code.SelectedIndex)
                CheckProcess1(icmb_Code.SelectedIndex)
            End If
            ' Runs in both modes.
            Call SetSyahukuArea(icmb_Code.SelectedIndex)

            ' The mode, page count and style number are given to the switch control before
            ' SetScreenSwitchControl uses them.
            Me.ctrl_ScreenSwitchControl.CurrentMode = currentMode
            Me.ctrl_ScreenSwitchControl.MaxPage = Me.maxPage

            Me.ctrl_ScreenSwitchControl.StyleNo = Me.StyleInvoice.GetBasicInfo().GetStyleNo()
            SetScreenSwitchControl()

            '緊急訪問介護定期巡回
            Me.ctrl_ScreenSwitchControl.btn_KinkyuVisible = IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo, 1)
            ' Visible and Enabled come from the same IsTradingVolume test, with selector 1 here
            ' and 2 for the Tokutei button. Enabled is overwritten again further down in both
            ' modes.
            Me.ctrl_ScreenSwitchControl.btn_KinkyuEnabled = IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo, 1)
            '特定事業所
            Me.ctrl_ScreenSwitchControl.btn_TokuteiVisible = IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo, 2)
            Me.ctrl_ScreenSwitchControl.btn_TokuteiEnabled = IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo, 2)
            '特定入所者生活介護
            If StyleInvoice.GetBasicInfo().GetStyleNo() = "08" OrElse StyleInvoice.GetBasicInfo().GetStyleNo() = "09" _
            OrElse StyleInvoice.GetBasicInfo().GetStyleNo() = "31" OrElse StyleInvoice.GetBasicInfo().GetStyleNo() = "10" Then
                ' The button is shown only for style numbers "08", "09", "31" and "10". It is
                ' enabled when the user IsLifeInsurance. Otherwise it is enabled only when a cost
                ' record exists for the service month and at least one of its eleven limit costs
                ' IsTarget; OrElse stops at the first that does.
                Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoVisible = True
                If StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance = True Then
                    Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoEnabled = True
                Else
                    '被保険者でない場合、利用者介護サービス情報に対応する利用者負担上限額がなければボタンの非活性化
                    If StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()) IsNot Nothing Then
                        If StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetFoodLimitCost.IsTarget() OrElse _
                        StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetFoodShisetsuLimitCost.IsTarget() OrElse _
                        StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetFoodTankiLimitCost.IsTarget() OrElse _
                        StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetUnitPrivateRoomLimitCost.IsTarget() OrElse _
                        StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetUnitSemiprivateRoomLimitCost.IsTarget() OrElse _
                        StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetPrivateTokuyouLimitCost.IsTarget() OrElse _
                        StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetPrivateRoukenLimitCost.IsTarget() OrElse _
                        StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetLargeRoomLimitCost.IsTarget() OrElse _
                        StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetLargeRoomLimitCost1.IsTarget() OrElse _
                        StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetLargeRoomLimitCost2.IsTarget() OrElse _
                        StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetLargeRoomLimitCost3.IsTarget() Then
                            Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoEnabled = True
                        Else
                            Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoEnabled = False
                        End If
                    Else
                        Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoEnabled = False
                    End If

                End If

            Else
                ' For other styles only Visible is set; Enabled keeps whatever value it already
                ' had.
                Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoVisible = False
            End If

            ' The info label is shown when at least one of the three buttons is visible.
            If Me.ctrl_ScreenSwitchControl.btn_TokuteiNyusyoVisible = True OrElse Me.ctrl_ScreenSwitchControl.btn_KinkyuVisible = True OrElse Me.ctrl_ScreenSwitchControl.btn_TokuteiVisible = True Then
                Me.ctrl_ScreenSwitchControl.lab_gamenInfoVisible = True
            Else
                Me.ctrl_ScreenSwitchControl.lab_gamenInfoVisible = False
            End If

            '参照モードの場合のみ【緊急訪問介護】【特定事業所】情報含む再度データをセットする。
            If Me.currentMode = PageMode.Reference Then
                ' In reference mode the masters are filled after the button setup, and
                ' SetDataToControl2 is also called, in this mode only.
                Call SetDataToControl3(icmb_Code.SelectedIndex)
                Call SetSyoguksnMaster(icmb_Code.SelectedIndex)
                Call SetTktSyoguksnMaster(icmb_Code.SelectedIndex)
                Call SetBaseUpksnMaster(icmb_Code.SelectedIndex)

                Call SetDataToControl2(Me.icmb_Code.SelectedIndex)

                'ベースアップ対応については参照時には入力（更新）を禁止する
                Me.btn_KReviseButton.Enabled = False
                ' These lines run after SetDataToControl3, so they override the enabling of
                ' btn_SyGuReviseButton done there when detail rows exist.
                Me.btn_FReviseButton.Enabled = False
                Me.btn_SyGuReviseButton.Enabled = False

                ' CType throws InvalidCastException unless the invoice is an OptionStyleInvoice.
                ' In reference mode both buttons' Enabled follows ExistsTradingVolume, replacing
                ' the IsTradingVolume result, even for a button that is hidden.
                If CType(StyleInvoice, BUS.Invoice.OptionStyleInvoice).ExistsTradingVolume() Then

                    Me.ctrl_ScreenSwitchControl.btn_KinkyuEnabled = True
                    Me.ctrl_ScreenSwitchControl.btn_TokuteiEnabled = True
                Else

                    Me.ctrl_ScreenSwitchControl.btn_KinkyuEnabled = False
                    Me.ctrl_ScreenSwitchControl.btn_TokuteiEnabled = False
                End If
                ' The test uses row 0 of the totals, not the selected row, so the list must not be
                ' empty. A non-zero unit price sets flgTradingVolume, shows the group, and fills
                ' it for the selected row.
                If DirectCast(Me.totalInfoList(0), [TO].TotalInfo).GetInsuranceTradingVolumeUnitPrice() <> 0 Then
                    '参照の場合
                    flgTradingVolume = True
                    Me.grp_TradingVolume.Visible = True
                    SetTradingVolume(Me.icmb_Code.SelectedIndex)

                End If
            Else
                '入力の場合
                Call SetTradingVolumeControl()
                ' Input mode recomputes the same IsTradingVolume results. A non-zero unit price on
                ' row 0 then forces both buttons on, whatever the style test gave.
                If IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo, 1) = True Then
                    Me.ctrl_ScreenSwitchControl.btn_KinkyuEnabled = True
                Else
                    Me.ctrl_ScreenSwitchControl.btn_KinkyuEnabled = False
                End If
                If IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo, 2) = True Then
                    Me.ctrl_ScreenSwitchControl.btn_TokuteiEnabled = True
                Else
                    Me.ctrl_ScreenSwitchControl.btn_TokuteiEnabled = False
                End If
                If DirectCast(Me.totalInfoList(0), [TO].TotalInfo).GetInsuranceTradingVolumeUnitPrice() <> 0 Then
                    Me.ctrl_ScreenSwitchControl.btn_KinkyuEnabled = True
                    Me.ctrl_ScreenSwitchControl.btn_TokuteiEnabled = True
                End If

            End If
            '第7表 END
            If Me.currentMode <> PageMode.Reference Then
                ' The flag is cleared before the dialog is shown, so the message appears at most
                ' once for each time the control becomes visible, and only when emergency detail
                ' exists. Style "09" picks a different message ID.
                If Me.flgKinkyuMessage = True Then
                    Me.flgKinkyuMessage = False
                    If StyleInvoice.ExistsEmergencyDetail Then
                        If StyleInvoice.GetBasicInfo.GetStyleNo = "09" Then
                            MessageBoxViewer.ShowDialog("WKC049")
                        Else
                            MessageBoxViewer.ShowDialog("WKC033")
                        End If

                    End If
                End If
            End If


            '配置予定の施設系サービスが選択されたことにする
            Call SetFocasInputArea()

            ' Runs after focus is set, in both modes.
            Call CheckSyoguksnService()

            ' Marks the displayed row as initialised. SelectedIndex must be a valid index into the
            ' flag list, which was sized from the totals.
            Me.flgScreenInitialize.Item(Me.icmb_Code.SelectedIndex) = False

            SetLabelColor()
        End Sub
#End Region

        Private Sub spr_List_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_List.CellDoubleClick

        End Sub

        ''' <summary>
        ''' Becoming visible arms the message in SetData; being hidden before the next SetData
        ''' cancels it.
        ''' </summary>
        Private Sub ScreenControl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
            flgKinkyuMessage = Me.Visible
        End Sub

        ''' <summary>
        ''' Looks up the office's service entry for the selected row's service kind code and the
        ''' invoice's service month, and returns its IsSyogukaizen flag. It reads
        ''' icmb_Code.SelectedIndex itself; every call to SetDataToControl3 in this file passes that
        ''' same index.
        ''' </summary>
        Private Function IsOfficeSyoguksn() As Boolean
            Dim basicInfo As BUS.Invoice.TO.BasicInfo = StyleInvoice.GetBasicInfo
            Dim totalInfo As [TO].TotalInfo = totalInfoList(icmb_Code.SelectedIndex)
            Dim svJigyosyoInfo As [TO].SvJigyosyoInfo = basicInfo.GetOffice().GetOfficeService(totalInfo.GetServiceKindCode(), basicInfo.GetServiceYmm())
            Return svJigyosyoInfo.IsSyogukaizen

        End Function

        '施設系
#Region "サービス項目のマスタ設定"
        ''' <summary>
        ''' Rebuilds the slot combos and unit fields for row i. It clears the twelve Kasan boxes and
        ''' refreshes thirty-six unit boxes, then refills the Kasan boxes only when IsOfficeSyoguksn
        ''' is true; otherwise they stay empty and the revise button stays disabled.
        ''' </summary>
        Private Sub SetDataToControl3(ByVal i As Integer)

            Call SetSyoguksnCombobox(i)
            Call SetTktSyoguksnCombobox(i)
            Call SetTktSyoguksnTani(i)
            Call SetBaseUpksnCombobox(i)
            Call SetBaseUpksnTani(i)

            ' Read after the combo setters above have run. An index of -1 means nothing is
            ' selected in that slot, so its boxes are not given a "0".
            Dim combo1 As Integer = Me.icmb_Kasan_m1.SelectedIndex
            Dim combo2 As Integer = Me.icmb_Kasan_m2.SelectedIndex
            Dim combo3 As Integer = Me.icmb_Kasan_m3.SelectedIndex

            Me.inm_Hoken_KasanTani_m1.Text = ""
            Me.inm_Hoken_KasanTani_m2.Text = ""
            Me.inm_Hoken_KasanTani_m3.Text = ""
            Me.inm_Kouhi1_KasanTani_m1.Text = ""
            Me.inm_Kouhi1_KasanTani_m2.Text = ""
            Me.inm_Kouhi1_KasanTani_m3.Text = ""
            Me.inm_Kouhi2_KasanTani_m1.Text = ""
            Me.inm_Kouhi2_KasanTani_m2.Text = ""
            Me.inm_Kouhi2_KasanTani_m3.Text = ""
            Me.inm_Kouhi3_KasanTani_m1.Text = ""
            Me.inm_Kouhi3_KasanTani_m2.Text = ""
            Me.inm_Kouhi3_KasanTani_m3.Text = ""
            ' Disabled by default; only the branch below can enable it.
            Me.btn_SyGuReviseButton.Enabled = False


            '施設サービス
            Me.Panel1.Visible = True
            Me.inm_Hoken_KasanTani_m1.Refresh()
            Me.inm_Hoken_KasanTani_m2.Refresh()
            Me.inm_Hoken_KasanTani_m3.Refresh()
            Me.inm_Kouhi1_KasanTani_m1.Refresh()
            Me.inm_Kouhi1_KasanTani_m2.Refresh()
            Me.inm_Kouhi1_KasanTani_m3.Refresh()
            Me.inm_Kouhi2_KasanTani_m1.Refresh()
            Me.inm_Kouhi2_KasanTani_m2.Refresh()
            Me.inm_Kouhi2_KasanTani_m3.Refresh()
            Me.inm_Kouhi3_KasanTani_m1.Refresh()
            Me.inm_Kouhi3_KasanTani_m2.Refresh()
            Me.inm_Kouhi3_KasanTani_m3.Refresh()

            Me.inm_Hoken_TktKasanTani_m1.Refresh()
            Me.inm_Hoken_TktKasanTani_m2.Refresh()
            Me.inm_Hoken_TktKasanTani_m3.Refresh()
            Me.inm_Kouhi1_TktKasanTani_m1.Refresh()
            Me.inm_Kouhi1_TktKasanTani_m2.Refresh()
            Me.inm_Kouhi1_TktKasanTani_m3.Refresh()
            Me.inm_Kouhi2_TktKasanTani_m1.Refresh()
            Me.inm_Kouhi2_TktKasanTani_m2.Refresh()
            Me.inm_Kouhi2_TktKasanTani_m3.Refresh()
            Me.inm_Kouhi3_TktKasanTani_m1.Refresh()
            Me.inm_Kouhi3_TktKasanTani_m2.Refresh()
            Me.inm_Kouhi3_TktKasanTani_m3.Refresh()

            Me.inm_Hoken_BaseKasanTani_m1.Refresh()
            Me.inm_Hoken_BaseKasanTani_m2.Refresh()
            Me.inm_Hoken_BaseKasanTani_m3.Refresh()
            Me.inm_Kouhi1_BaseKasanTani_m1.Refresh()
            Me.inm_Kouhi1_BaseKasanTani_m2.Refresh()
            Me.inm_Kouhi1_BaseKasanTani_m3.Refresh()
            Me.inm_Kouhi2_BaseKasanTani_m1.Refresh()
            Me.inm_Kouhi2_BaseKasanTani_m2.Refresh()
            Me.inm_Kouhi2_BaseKasanTani_m3.Refresh()
            Me.inm_Kouhi3_BaseKasanTani_m1.Refresh()
            Me.inm_Kouhi3_BaseKasanTani_m2.Refresh()
            Me.inm_Kouhi3_BaseKasanTani_m3.Refresh()

            '傷病介護に事業所の場合
            If IsOfficeSyoguksn() Then

                Dim totalInfo As [TO].TotalInfo = totalInfoList(i)

                ' Slot n's list is indexed by row i, so each of the three lists must have more
                ' than i entries. A Nothing entry means that slot has no detail for the row.
                Dim srvDetailInfo As [TO].DetailInfo = detailInfoList(1)(i)
                Dim srvDetailInfo2 As [TO].DetailInfo = detailInfoList(2)(i)
                Dim srvDetailInfo3 As [TO].DetailInfo = detailInfoList(3)(i)
                Dim usePublicExpenseList As IList = StyleInvoice.GetUsePublicExpenseServiceList(totalInfo.GetServiceKindCode())

                ' The first three entries of the list are read, so it must hold at least three.
                Dim publicExpenseService1 As BUS.Master.TO.PublicExpenseService = usePublicExpenseList(0)
                Dim publicExpenseService2 As BUS.Master.TO.PublicExpenseService = usePublicExpenseList(1)
                Dim publicExpenseService3 As BUS.Master.TO.PublicExpenseService = usePublicExpenseList(2)

                ' A selected slot first gets "0", and a present detail then overwrites it. For
                ' example, combo1 = 0 with a unitage of 120 shows "120"; combo1 = 0 with no detail
                ' shows "0"; combo1 = -1 with no detail leaves "".
                If combo1 >= 0 Then
                    Me.inm_Hoken_KasanTani_m1.Text = "0"
                End If
                If combo2 >= 0 Then
                    Me.inm_Hoken_KasanTani_m2.Text = "0"
                End If
                If combo3 >= 0 Then
                    Me.inm_Hoken_KasanTani_m3.Text = "0"
                End If

                If IsNothing(srvDetailInfo) = False Then
                    Me.inm_Hoken_KasanTani_m1.Text = srvDetailInfo.GetServiceUnitage().ToString()
                End If
                If IsNothing(srvDetailInfo2) = False Then
                    Me.inm_Hoken_KasanTani_m2.Text = srvDetailInfo2.GetServiceUnitage().ToString()
                End If
                If IsNothing(srvDetailInfo3) = False Then
                    Me.inm_Hoken_KasanTani_m3.Text = srvDetailInfo3.GetServiceUnitage().ToString()
                End If

                '公費のみ該当するデータが存在した場合
                If IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1)) = False And publicExpenseService1.IsDetails Then
                    ' The public-expense 1 boxes are filled only when the invoice has public
                    ' expense 1 and its service IsDetails; both operands of And are evaluated. The
                    ' same "0" then value order applies.
                    If combo1 >= 0 Then
                        Me.inm_Kouhi1_KasanTani_m1.Text = "0"
                    End If
                    If combo2 >= 0 Then
                        Me.inm_Kouhi1_KasanTani_m2.Text = "0"
                    End If
                    If combo3 >= 0 Then
                        Me.inm_Kouhi1_KasanTani_m3.Text = "0"
                    End If

                    If IsNothing(srvDetailInfo) = False Then
                        Me.inm_Kouhi1_KasanTani_m1.Text = srvDetailInfo.GetPublicExpenseServiceUnitage(1).ToString()
                    End If
                    If IsNothing(srvDetailInfo2) = False Then
                        Me.inm_Kouhi1_KasanTani_m2.Text = srvDetailInfo2.GetPublicExpenseServiceUnitage(1).ToString()
                    End If
                    If IsNothing(srvDetailInfo3) = False Then
                        Me.inm_Kouhi1_KasanTani_m3.Text = srvDetailInfo3.GetPublicExpenseServiceUnitage(1).ToString()
                    End If
                End If

                '公費のみ該当するデータが存在した場合
                If IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2)) = False And publicExpenseService2.IsDetails Then
                    ' Same rule for public expense 2, using index 2 of each detail's
                    ' public-expense unitage.
                    If combo1 >= 0 Then
                        Me.inm_Kouhi2_KasanTani_m1.Text = "0"
                    End If
                    If combo2 >= 0 Then
                        Me.inm_Kouhi2_KasanTani_m2.Text = "0"
                    End If
                    If combo3 >= 0 Then
                        Me.inm_Kouhi2_KasanTani_m3.Text = "0"
                    End If

                    If IsNothing(srvDetailInfo) = False Then
                        Me.inm_Kouhi2_KasanTani_m1.Text = srvDetailInfo.GetPublicExpenseServiceUnitage(2).ToString()
                    End If
                    If IsNothing(srvDetailInfo2) = False Then
                        Me.inm_Kouhi2_KasanTani_m2.Text = srvDetailInfo2.GetPublicExpenseServiceUnitage(2).ToString()
                    End If
                    If IsNothing(srvDetailInfo3) = False Then
                        Me.inm_Kouhi2_KasanTani_m3.Text = srvDetailInfo3.GetPublicExpenseServiceUnitage(2).ToString()
                    End If
                End If

                '公費のみ該当するデータが存在した場合
                If IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3)) = False And publicExpenseService3.IsDetails Then
                    ' Same rule for public expense 3.
                    If combo1 >= 0 Then
                        Me.inm_Kouhi3_KasanTani_m1.Text = "0"
                    End If
                    If combo2 >= 0 Then
                        Me.inm_Kouhi3_KasanTani_m2.Text = "0"
                    End If
                    If combo3 >= 0 Then
                        Me.inm_Kouhi3_KasanTani_m3.Text = "0"
                    End If

                    If IsNothing(srvDetailInfo) = False Then
                        Me.inm_Kouhi3_KasanTani_m1.Text = srvDetailInfo.GetPublicExpenseServiceUnitage(3).ToString()
                    End If
                    If IsNothing(srvDetailInfo2) = False Then
                        Me.inm_Kouhi3_KasanTani_m2.Text = srvDetailInfo2.GetPublicExpenseServiceUnitage(3).ToString()
                    End If
                    If IsNothing(srvDetailInfo3) = False Then
                        Me.inm_Kouhi3_KasanTani_m3.Text = srvDetailInfo3.GetPublicExpenseServiceUnitage(3).ToString()
                    End If

                End If
                ' Or evaluates all three tests. The revise button is enabled when any of the three
                ' slots has a detail for row i, whether or not its combo has a selection.
                If IsNothing(srvDetailInfo) = False Or IsNothing(srvDetailInfo2) = False Or IsNothing(srvDetailInfo3) = False Then
                    Me.btn_SyGuReviseButton.Enabled = True
                Else
                    Me.btn_SyGuReviseButton.Enabled = False
                End If

            End If

        End Sub
#End Region
    End Class
End Namespace
