' Sets which buttons, amount fields, unit-count fields and combo boxes of the invoice summary
' control are enabled, visible and coloured for row i, based on a process code from the caller.
' Each call first closes every unit-count field, amount field and revise button. Then, unless the
' page is in Reference mode, it reopens a subset chosen by process: 0 for initial display, 1, 2
' and 3 for different groups of amount fields, 11 to open unit-count correction fields, and 12 to
' put the correction button back to its first label. The stage is recorded in
' tableProcessTotal(i).process and flgTerminate, which are shared with the rest of the class.
' Process 11 reads the Enabled state of the Kasan and TktKasan combo boxes as a previous call left
' them, so it opens fields only after a call such as process 0 has enabled those combos.
Imports Business.Invoice.TO
Imports Controller.Invoice

Namespace UI.Invoice
    Partial Public Class SyukeiTankiNyuusyoControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

#Region "コントロール編集"

        ''' <summary>
        ''' コントロール使用可否設定
        ''' (計画追加時)
        ''' </summary>
        ''' <param name="process">処理方法</param>
        ''' <param name="i">導入明細[行]</param>
        ''' <remarks></remarks>
        Private Sub SetControlsEnableValue(ByVal process As Integer, ByVal i As Integer)
            ' A new DataController is created on each call. It is used only to look up the public
            ' expense for a law number and the service month, and that expense's IsBurden result
            ' decides whether the matching UserWeightedAmount field opens.
            Dim ctrlData As New DataController
            ' Row i is read from the total list and, for slots 1 to 3, from the three detail lists
            ' (社会生活, 取消, 基準). Each outer list is indexed 1 to 3 and each inner list must reach
            ' index i. A Nothing DetailInfo keeps that slot's fields shut in process 11, and
            ' dtd1–dtd3 also decide the correction button in process 0.
            Dim totalInfoData As TotalInfo = totalInfoList(i)
            '社会生活
            Dim dtd1 As DetailInfo = detailInfoList(1)(i)
            Dim dtd2 As DetailInfo = detailInfoList(2)(i)
            Dim dtd3 As DetailInfo = detailInfoList(3)(i)
            '取消
            Dim cdtd1 As DetailInfo = tktDetailInfoList(1)(i)
            Dim cdtd2 As DetailInfo = tktDetailInfoList(2)(i)
            Dim cdtd3 As DetailInfo = tktDetailInfoList(3)(i)
            '基準
            Dim bdtd1 As DetailInfo = baseUpDetailInfoList(1)(i)
            Dim bdtd2 As DetailInfo = baseUpDetailInfoList(2)(i)
            Dim bdtd3 As DetailInfo = baseUpDetailInfoList(3)(i)

            'バックカラー設定(薄い緑)
            Dim backColorSiagouGreen As Color = Color.FromArgb(192, 255, 192)
            'バックカラー設定（灰色）
            Dim backColorSilver As Color = Color.Silver

#Region "サービス種類加算"

            '加算
            inm_Hoken_KasanTani_m1.Enabled = False
            ' Every call first disables all thirty-six unit-count fields (Hoken and Kouhi1–3 for
            ' the Kasan, TktKasan and BaseKasan rows of slots m1–m3). Only the process 11 branch
            ' below can re-enable any of them.
            inm_Kouhi1_KasanTani_m1.Enabled = False
            inm_Kouhi2_KasanTani_m1.Enabled = False
            inm_Kouhi3_KasanTani_m1.Enabled = False
            'バックカラー設定(薄い緑)
            inm_Kouhi1_KasanTani_m1.DisabledBackColor = backColorSiagouGreen
            ' Only the Kouhi1–3 fields get the green DisabledBackColor; this method never sets a
            ' disabled colour on the Hoken field. Resetting it on every call also undoes the
            ' silver that process 11 assigns when a public expense service has IsDetails False.
            inm_Kouhi2_KasanTani_m1.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi3_KasanTani_m1.DisabledBackColor = backColorSiagouGreen

            ' Same reset for slot m2. The slot suffixes m1–m3 match dtd1–dtd3 and the combo boxes
            ' with the same suffix.
            inm_Hoken_KasanTani_m2.Enabled = False
            inm_Kouhi1_KasanTani_m2.Enabled = False
            inm_Kouhi2_KasanTani_m2.Enabled = False
            inm_Kouhi3_KasanTani_m2.Enabled = False
            'バックカラー設定(薄い緑)
            inm_Kouhi1_KasanTani_m2.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi2_KasanTani_m2.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi3_KasanTani_m2.DisabledBackColor = backColorSiagouGreen

            inm_Hoken_KasanTani_m3.Enabled = False
            inm_Kouhi1_KasanTani_m3.Enabled = False
            inm_Kouhi2_KasanTani_m3.Enabled = False
            inm_Kouhi3_KasanTani_m3.Enabled = False
            'バックカラー設定(薄い緑)
            inm_Kouhi1_KasanTani_m3.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi2_KasanTani_m3.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi3_KasanTani_m3.DisabledBackColor = backColorSiagouGreen

            '取消
            inm_Hoken_TktKasanTani_m1.Enabled = False
            ' TktKasan fields are reset the same way. In process 11 they pair with cdtd1–cdtd3 and
            ' the TktKasan combos.
            inm_Kouhi1_TktKasanTani_m1.Enabled = False
            inm_Kouhi2_TktKasanTani_m1.Enabled = False
            inm_Kouhi3_TktKasanTani_m1.Enabled = False
            'バックカラー設定(薄い緑)
            inm_Kouhi1_TktKasanTani_m1.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi2_TktKasanTani_m1.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi3_TktKasanTani_m1.DisabledBackColor = backColorSiagouGreen

            inm_Hoken_TktKasanTani_m2.Enabled = False
            inm_Kouhi1_TktKasanTani_m2.Enabled = False
            inm_Kouhi2_TktKasanTani_m2.Enabled = False
            inm_Kouhi3_TktKasanTani_m2.Enabled = False
            'バックカラー設定(薄い緑)
            inm_Kouhi1_TktKasanTani_m2.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi2_TktKasanTani_m2.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi3_TktKasanTani_m2.DisabledBackColor = backColorSiagouGreen

            inm_Hoken_TktKasanTani_m3.Enabled = False
            inm_Kouhi1_TktKasanTani_m3.Enabled = False
            inm_Kouhi2_TktKasanTani_m3.Enabled = False
            inm_Kouhi3_TktKasanTani_m3.Enabled = False
            'バックカラー設定(薄い緑)
            inm_Kouhi1_TktKasanTani_m3.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi2_TktKasanTani_m3.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi3_TktKasanTani_m3.DisabledBackColor = backColorSiagouGreen

            '基準
            inm_Hoken_BaseKasanTani_m1.Enabled = False
            ' BaseKasan fields pair with bdtd1–bdtd3. Unlike the other two groups, process 11
            ' opens them from the combo text 加算あり rather than from the combo's Enabled state.
            inm_Kouhi1_BaseKasanTani_m1.Enabled = False
            inm_Kouhi2_BaseKasanTani_m1.Enabled = False
            inm_Kouhi3_BaseKasanTani_m1.Enabled = False
            'バックカラー設定(薄い緑)
            inm_Kouhi1_BaseKasanTani_m1.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi2_BaseKasanTani_m1.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi3_BaseKasanTani_m1.DisabledBackColor = backColorSiagouGreen

            inm_Hoken_BaseKasanTani_m2.Enabled = False
            inm_Kouhi1_BaseKasanTani_m2.Enabled = False
            inm_Kouhi2_BaseKasanTani_m2.Enabled = False
            inm_Kouhi3_BaseKasanTani_m2.Enabled = False
            'バックカラー設定(薄い緑)
            inm_Kouhi1_BaseKasanTani_m2.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi2_BaseKasanTani_m2.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi3_BaseKasanTani_m2.DisabledBackColor = backColorSiagouGreen

            inm_Hoken_BaseKasanTani_m3.Enabled = False
            inm_Kouhi1_BaseKasanTani_m3.Enabled = False
            inm_Kouhi2_BaseKasanTani_m3.Enabled = False
            inm_Kouhi3_BaseKasanTani_m3.Enabled = False
            'バックカラー設定(薄い緑)
            inm_Kouhi1_BaseKasanTani_m3.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi2_BaseKasanTani_m3.DisabledBackColor = backColorSiagouGreen
            inm_Kouhi3_BaseKasanTani_m3.DisabledBackColor = backColorSiagouGreen

#End Region

            ' Buttons and amount fields are closed and the reset button hidden on every call, so
            ' each branch below only turns on what it needs. A process value not handled below
            ' leaves all of these closed except the food cost field.
            btn_AutoButton.Enabled = False
            btn_ReSetButton.Visible = False
            btn_KReviseButton.Enabled = False
            btn_FReviseButton.Enabled = False
            inm_IKeikakuTani.Enabled = False
            ' Insurance and public expense amount fields start closed. Which of them reopen
            ' depends on process, the user's IsLifeInsurance flag and the row's unit prices.
            inm_InsuranceAmountClaimed.Enabled = False
            inm_InsuranceUserWeightedAmount.Enabled = False
            inm_PublicExpenseAmountClaimed1.Enabled = False
            inm_PublicExpenseUserWeightedAmount1.Enabled = False
            inm_PublicExpenseAmountClaimed2.Enabled = False
            inm_PublicExpenseUserWeightedAmount2.Enabled = False
            inm_PublicExpenseAmountClaimed3.Enabled = False
            inm_PublicExpenseUserWeightedAmount3.Enabled = False

            '取引有り
            inm_insuranceTradingVolumeAmountClaimed.Enabled = False
            ' The trading-volume amount fields also start closed. Only process 2 opens the
            ' public-expense ones, and only process 3 opens the insurance weighted one; the
            ' insurance claimed trading-volume field is never reopened in this method.
            inm_insuranceTradingVolumeUserWeightedAmount.Enabled = False
            inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = False
            inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = False
            inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = False
            inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = False
            inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = False
            inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = False

            ' The food cost field and the unit-count correction button are closed here and
            ' reopened only outside Reference mode, so neither can be used in a reference view.
            inm_foodCostUserWeightedTotal.Enabled = False
            btn_SyGuReviseButton.Enabled = False

            ' In Reference mode nothing below runs. tableProcessTotal is not updated, and the
            ' combo boxes, spr_List, icmb_Code and the screen switch buttons keep whatever state
            ' they had.
            If Not currentMode = PageMode.Reference Then
                inm_foodCostUserWeightedTotal.Enabled = True

                ' process picks the stage. Example: process 1 for a user whose IsLifeInsurance is
                ' False and whose totals pass IsPublicExpense enables btn_KReviseButton and
                ' inm_InsuranceAmountClaimed, then stores process 1 with flgTerminate True.
                Select Case process
                    Case 0
                        '初期表示
                        btn_AutoButton.Enabled = True
                        ' Initial display shows the auto button in place of the reset button,
                        ' together with lbl_Comment1. Stages 1, 2 and 3 reverse this.
                        btn_AutoButton.Visible = True
                        btn_ReSetButton.Visible = False 'リセットボタンは表示しない
                        lbl_Comment1.Visible = True
                        ' inm_IKeikakuTani is opened only in this stage.
                        inm_IKeikakuTani.Enabled = True

                        '単位数補正
                        '社会生活自費分が有る場合
                        If Not IsNothing(dtd1) Or Not IsNothing(dtd2) Or Not IsNothing(dtd3) Then
                            ' The correction button needs at least one of dtd1–dtd3 to exist. For
                            ' example, dtd1 Nothing, dtd2 present and dtd3 Nothing still enables
                            ' it.
                            btn_SyGuReviseButton.Enabled = True
                        Else
                            btn_SyGuReviseButton.Enabled = False
                        End If
                        ' Resets the label in case an earlier process 11 call left it at 単位数 確定.
                        btn_SyGuReviseButton.Text = "単位数 補正"

                        ' All nine combos are closed first, and then only the Kasan and TktKasan
                        ' ones may reopen. This method never enables the BaseKasan combos.
                        icmb_Kasan_m1.Enabled = False
                        icmb_Kasan_m2.Enabled = False
                        icmb_Kasan_m3.Enabled = False
                        icmb_TktKasan_m1.Enabled = False
                        icmb_TktKasan_m2.Enabled = False
                        icmb_TktKasan_m3.Enabled = False
                        icmb_BaseKasan_m1.Enabled = False
                        icmb_BaseKasan_m2.Enabled = False
                        icmb_BaseKasan_m3.Enabled = False

                        '日常生活（生活保護、総合事業除く）
                        If IsOfficeSyoguksn() And Not currentMode = PageMode.Reference Then
                            '加算
                            If icmb_Kasan_m1.Items.Count > 0 Then
                                ' A Kasan combo opens only when IsOfficeSyoguksn is True and the
                                ' combo has items, so an empty combo stays closed and its fields
                                ' stay shut in a later process 11.
                                icmb_Kasan_m1.Enabled = True
                            End If
                            If icmb_Kasan_m2.Items.Count > 0 Then
                                icmb_Kasan_m2.Enabled = True
                            End If
                            If icmb_Kasan_m3.Items.Count > 0 Then
                                icmb_Kasan_m3.Enabled = True
                            End If

                        End If

                        '取消
                        If IsOfficeTktSyoguksn() AndAlso Not currentMode = PageMode.Reference Then
                            ' TktKasan combos need IsOfficeTktSyoguksn, at least one item and a
                            ' displayed text other than 加算なし. A combo showing 加算なし stays closed,
                            ' which also keeps its TktKasan fields shut if process 11 follows.
                            If icmb_TktKasan_m1.Items.Count > 0 AndAlso
                               icmb_TktKasan_m1.Text.Equals("加算なし") = False Then
                                icmb_TktKasan_m1.Enabled = True
                            End If
                            If icmb_TktKasan_m2.Items.Count > 0 AndAlso
                               icmb_TktKasan_m2.Text.Equals("加算なし") = False Then
                                icmb_TktKasan_m2.Enabled = True
                            End If
                            If icmb_TktKasan_m3.Items.Count > 0 AndAlso
                               icmb_TktKasan_m3.Text.Equals("加算なし") = False Then
                                icmb_TktKasan_m3.Enabled = True
                            End If
                        End If

                        ' Records the stage for row i. tableProcessTotal is indexed by the same
                        ' row number as totalInfoList.
                        tableProcessTotal(i).process = 0
                    ' Process 1 splits on whether the user is flagged IsLifeInsurance. Only the
                    ' non-flagged branch touches the insurance claimed amount and the revise
                    ' buttons.
                    Case 1
                        '社会生活
                        If StyleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                            '１種類目
                            If Not totalInfoData.GetPublicExpenseUnitPrice(1) = 0 Then
                                ' Public expense slot k opens its claimed-amount field only when
                                ' totalInfoData has a non-zero unit price for k. The weighted
                                ' field also needs IsBurden for that slot's law number at the
                                ' service month. For example, unit price 0 for slot 2 leaves both
                                ' slot-2 fields closed and makes no lookup.
                                inm_PublicExpenseAmountClaimed1.Enabled = True
                                '負担
                                If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden() Then
                                    ' GetBasicPublicExpense(k) is dereferenced without a Nothing
                                    ' check, so slot k must exist in the basic info whenever its
                                    ' unit price is non-zero.
                                    inm_PublicExpenseUserWeightedAmount1.Enabled = True
                                End If
                            End If
                            '２種類目
                            If Not totalInfoData.GetPublicExpenseUnitPrice(2) = 0 Then
                                inm_PublicExpenseAmountClaimed2.Enabled = True
                                '負担
                                If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden() Then
                                    inm_PublicExpenseUserWeightedAmount2.Enabled = True
                                End If
                            End If
                            '３種類目
                            If Not totalInfoData.GetPublicExpenseUnitPrice(3) = 0 Then
                                inm_PublicExpenseAmountClaimed3.Enabled = True
                                '負担
                                If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden() Then
                                    inm_PublicExpenseUserWeightedAmount3.Enabled = True
                                End If
                            End If

                            ' For IsLifeInsurance users, process 1 is stored as 2 rather than 1.
                            tableProcessTotal(i).process = 2

                        Else
                            '負担
                            If IsPublicExpense(totalInfoData) Then
                                ' IsPublicExpense chooses between the two revise buttons, so
                                ' exactly one of them is enabled in this branch.
                                btn_KReviseButton.Enabled = True
                            Else
                                btn_FReviseButton.Enabled = True
                            End If
                            ' The insurance claimed amount opens only for users who are not
                            ' IsLifeInsurance, and the stored stage is 1.
                            inm_InsuranceAmountClaimed.Enabled = True
                            tableProcessTotal(i).process = 1
                        End If

                        '緊急時
                        ctrl_ScreenSwitchControl.btn_KinkyuEnabled = IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo)
                        '特定
                        ctrl_ScreenSwitchControl.btn_TokuteiEnabled = IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo)

                        ' The Kinkyu and Tokutei switch buttons follow IsTradingVolume for the
                        ' style number; this is the only place in the method that can turn them
                        ' on. The Kasan and TktKasan combos close here, so a process 11 call made
                        ' next opens none of their fields.
                        icmb_Kasan_m1.Enabled = False
                        icmb_Kasan_m2.Enabled = False
                        icmb_Kasan_m3.Enabled = False
                        icmb_TktKasan_m1.Enabled = False
                        icmb_TktKasan_m2.Enabled = False
                        icmb_TktKasan_m3.Enabled = False
                        btn_AutoButton.Visible = False
                        btn_ReSetButton.Visible = True
                        lbl_Comment1.Visible = False
                        ' flgTerminate is True after process 1 in both branches.
                        tableProcessTotal(i).flgTerminate = True
                    ' Process 2 opens the public expense amounts, including the trading-volume
                    ' ones, whatever the user's IsLifeInsurance flag.
                    Case 2
                        '自費
                        '１種類目
                        If Not totalInfoData.GetPublicExpenseUnitPrice(1) = 0 Then
                            ' Same unit price and IsBurden rule as in process 1, here for slot 1.
                            inm_PublicExpenseAmountClaimed1.Enabled = True
                            '負担
                            If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden() Then
                                inm_PublicExpenseUserWeightedAmount1.Enabled = True
                            End If
                        End If
                        '取引有り
                        If Not totalInfoData.GetPublicExpenseTradingVolumeUnitPrice(1) = 0 Then
                            ' Trading-volume fields use their own unit price from
                            ' GetPublicExpenseTradingVolumeUnitPrice but the same IsBurden lookup
                            ' as the ordinary slot. For example, an ordinary price of 0 with a
                            ' non-zero trading-volume price opens only the trading-volume pair.
                            inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = True
                            '負担
                            If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden() Then
                                inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = True
                            End If
                        End If
                        '２種類目
                        If Not totalInfoData.GetPublicExpenseUnitPrice(2) = 0 Then
                            inm_PublicExpenseAmountClaimed2.Enabled = True
                            '負担
                            If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden() Then
                                inm_PublicExpenseUserWeightedAmount2.Enabled = True
                            End If
                        End If
                        '取引有り
                        If Not totalInfoData.GetPublicExpenseTradingVolumeUnitPrice(2) = 0 Then
                            inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = True
                            '負担
                            If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden() Then
                                inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = True
                            End If
                        End If
                        '３種類目
                        If Not totalInfoData.GetPublicExpenseUnitPrice(3) = 0 Then
                            inm_PublicExpenseAmountClaimed3.Enabled = True
                            '負担
                            If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden() Then
                                inm_PublicExpenseUserWeightedAmount3.Enabled = True
                            End If
                        End If
                        '取引有り
                        If Not totalInfoData.GetPublicExpenseTradingVolumeUnitPrice(3) = 0 Then
                            inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = True
                            '負担
                            If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden() Then
                                inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = True
                            End If
                        End If

                        ' Only for users who are not IsLifeInsurance does process 2 enable the F
                        ' revise button, lock spr_List and icmb_Code, and store process 2. For
                        ' IsLifeInsurance users the stored process keeps its previous value, which
                        ' is 2 if the previous call for that row was process 1.
                        If Not StyleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                            btn_FReviseButton.Enabled = True
                            ' spr_List and icmb_Code stay locked until process 3 reopens them.
                            spr_List.Enabled = False
                            icmb_Code.Enabled = False
                            tableProcessTotal(i).process = 2
                        End If
                        '緊急時
                        ctrl_ScreenSwitchControl.btn_KinkyuEnabled = False
                        '特定
                        ctrl_ScreenSwitchControl.btn_TokuteiEnabled = False
                        ' flgTerminate becomes False only here. For IsLifeInsurance users it keeps
                        ' its earlier value.
                        If Not StyleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                            tableProcessTotal(i).flgTerminate = False
                        End If
                        ' The auto button is hidden and the reset button shown, the same as in
                        ' processes 1 and 3.
                        btn_AutoButton.Visible = False
                        btn_ReSetButton.Visible = True
                        lbl_Comment1.Visible = False
                    ' Process 3 opens only the insurance weighted amounts and, when
                    ' IsPublicExpense holds, the K revise button. Unlike processes 1 and 2, it
                    ' never enables the F revise button.
                    Case 3
                        '負担
                        If IsPublicExpense(totalInfoData) Then
                            btn_KReviseButton.Enabled = True
                        End If
                        inm_InsuranceUserWeightedAmount.Enabled = True
                        '取引有り
                        inm_insuranceTradingVolumeUserWeightedAmount.Enabled = True

                        tableProcessTotal(i).process = 3
                        ' Re-enables the list and the code combo locked by process 2.
                        spr_List.Enabled = True
                        icmb_Code.Enabled = True
                        ' flgTerminate is set back to True, overriding the False that process 2
                        ' may have stored.
                        tableProcessTotal(i).flgTerminate = True
                        btn_AutoButton.Visible = False
                        btn_ReSetButton.Visible = True
                        lbl_Comment1.Visible = False
                    ' Process 11 opens unit-count fields for correction. It decides each field
                    ' from the combo boxes' current Enabled state or text, which this branch does
                    ' not set beforehand, so the result depends on the previous call. After
                    ' process 0 with icmb_Kasan_m1 enabled and dtd1 present,
                    ' inm_Hoken_KasanTani_m1 opens; after process 1, every Kasan and TktKasan
                    ' field stays closed.
                    Case 11 '単位数補正
                        '確定
                        btn_SyGuReviseButton.Text = "単位数 確定"
                        ' The button stays enabled and now reads 単位数 確定. Processes 0 and 12 set
                        ' the label back to 単位数 補正.
                        btn_SyGuReviseButton.Enabled = True

                        ' Public expense service settings for the row's service kind code. Their
                        ' IsDetails flags gate the Kouhi columns.
                        Dim psList As IList = StyleInvoice.GetUsePublicExpenseServiceList(totalInfoData.GetServiceKindCode)

                        ' Entries 0 to 2 are read directly, so the list must hold at least three
                        ' items even when fewer public expenses are set. Entry 0 pairs with 公１,
                        ' entry 1 with 公２ and entry 2 with 公３.
                        Dim ps1 As Business.Master.TO.PublicExpenseService = psList(0)
                        Dim ps2 As Business.Master.TO.PublicExpenseService = psList(1)
                        Dim ps3 As Business.Master.TO.PublicExpenseService = psList(2)

                        '加算
                        '社会生活
                        If icmb_Kasan_m1.Enabled Then
                            ' A Hoken field opens only if the matching combo is enabled and its
                            ' dtd exists. Under the same combo condition its normal BackColor is
                            ' set to white, whether or not the field opened.
                            inm_Hoken_KasanTani_m1.Enabled = Not IsNothing(dtd1)
                        End If
                        If icmb_Kasan_m1.Enabled Then
                            'バックカラー設定(白)
                            inm_Hoken_KasanTani_m1.BackColor = Color.White
                        End If
                        If icmb_Kasan_m2.Enabled Then
                            inm_Hoken_KasanTani_m2.Enabled = Not IsNothing(dtd2)
                        End If
                        If icmb_Kasan_m2.Enabled Then
                            'バックカラー設定(白)
                            inm_Hoken_KasanTani_m2.BackColor = Color.White
                        End If
                        If icmb_Kasan_m3.Enabled Then
                            inm_Hoken_KasanTani_m3.Enabled = Not IsNothing(dtd3)
                        End If
                        If icmb_Kasan_m3.Enabled Then
                            'バックカラー設定(白)
                            inm_Hoken_KasanTani_m3.BackColor = Color.White
                        End If
                        '取消
                        '保険
                        If icmb_TktKasan_m1.Enabled Then
                            ' TktKasan Hoken fields follow the same rule, keyed on the TktKasan
                            ' combos and cdtd1–cdtd3.
                            inm_Hoken_TktKasanTani_m1.Enabled = Not IsNothing(cdtd1)
                        End If
                        If icmb_TktKasan_m1.Enabled Then
                            'バックカラー設定(白)
                            inm_Hoken_TktKasanTani_m1.BackColor = Color.White
                        End If
                        If icmb_TktKasan_m2.Enabled Then
                            inm_Hoken_TktKasanTani_m2.Enabled = Not IsNothing(cdtd2)
                        End If
                        If icmb_TktKasan_m2.Enabled Then
                            'バックカラー設定(白)
                            inm_Hoken_TktKasanTani_m2.BackColor = Color.White
                        End If
                        If icmb_TktKasan_m3.Enabled Then
                            inm_Hoken_TktKasanTani_m3.Enabled = Not IsNothing(cdtd3)
                        End If
                        If icmb_TktKasan_m3.Enabled Then
                            'バックカラー設定(白)
                            inm_Hoken_TktKasanTani_m3.BackColor = Color.White
                        End If
                        '基準
                        Dim blnBase1 As Boolean = (Not IsNothing(icmb_BaseKasan_m1.Items) AndAlso icmb_BaseKasan_m1.Text.Equals("加算あり"))
                        ' The BaseKasan combos are never enabled by this method, so their
                        ' selection is read from the text instead: blnBase is True only when the
                        ' combo reads 加算あり, and the Items check guards against a Nothing
                        ' collection.
                        Dim blnBase2 As Boolean = (Not IsNothing(icmb_BaseKasan_m2.Items) AndAlso icmb_BaseKasan_m2.Text.Equals("加算あり"))
                        Dim blnBase3 As Boolean = (Not IsNothing(icmb_BaseKasan_m3.Items) AndAlso icmb_BaseKasan_m3.Text.Equals("加算あり"))
                        If blnBase1 Then
                            ' When blnBase is True, the Hoken base field opens only if the
                            ' matching bdtd exists, and its BackColor is set to white either way.
                            inm_Hoken_BaseKasanTani_m1.Enabled = Not IsNothing(bdtd1)
                        End If
                        If blnBase1 Then
                            'バックカラー設定(白)
                            inm_Hoken_BaseKasanTani_m1.BackColor = Color.White
                        End If
                        If blnBase2 Then
                            inm_Hoken_BaseKasanTani_m2.Enabled = Not IsNothing(bdtd2)
                        End If
                        If blnBase2 Then
                            'バックカラー設定(白)
                            inm_Hoken_BaseKasanTani_m2.BackColor = Color.White
                        End If
                        If blnBase3 Then
                            inm_Hoken_BaseKasanTani_m3.Enabled = Not IsNothing(bdtd3)
                        End If
                        If blnBase3 Then
                            'バックカラー設定(白)
                            inm_Hoken_BaseKasanTani_m3.BackColor = Color.White
                        End If

                        '公１
                        If Not IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1)) AndAlso Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo = String.Empty Then
                            ' Kouhi columns are processed only for public expenses that exist in
                            ' the basic info with a non-empty law number. Otherwise they stay
                            ' closed with the green disabled colour from the reset. IIf returns
                            ' Object, which is converted to Color here; silver marks a service
                            ' whose IsDetails is False.
                            Dim bkColor As Color = IIf(ps1.IsDetails, backColorSiagouGreen, backColorSilver)
                            If icmb_Kasan_m1.Enabled Then
                                ' A Kouhi field needs both the row detail and IsDetails. For
                                ' example, with icmb_Kasan_m1 enabled, dtd1 present and
                                ' ps1.IsDetails False, the field stays closed, its BackColor is
                                ' set to white and its DisabledBackColor to silver, so it shows
                                ' silver.
                                inm_Kouhi1_KasanTani_m1.Enabled = Not IsNothing(dtd1) And ps1.IsDetails
                            End If
                            If icmb_Kasan_m1.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi1_KasanTani_m1.BackColor = Color.White
                            End If
                            If icmb_Kasan_m1.Enabled Then
                                'バックカラー設定
                                inm_Kouhi1_KasanTani_m1.DisabledBackColor = bkColor
                            End If
                            If icmb_Kasan_m2.Enabled Then
                                inm_Kouhi1_KasanTani_m2.Enabled = Not IsNothing(dtd2) And ps1.IsDetails
                            End If
                            If icmb_Kasan_m2.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi1_KasanTani_m2.BackColor = Color.White
                            End If
                            If icmb_Kasan_m2.Enabled Then
                                'バックカラー設定
                                inm_Kouhi1_KasanTani_m2.DisabledBackColor = bkColor
                            End If
                            If icmb_Kasan_m3.Enabled Then
                                inm_Kouhi1_KasanTani_m3.Enabled = Not IsNothing(dtd3) And ps1.IsDetails
                            End If
                            If icmb_Kasan_m3.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi1_KasanTani_m3.BackColor = Color.White
                            End If
                            If icmb_Kasan_m3.Enabled Then
                                'バックカラー設定
                                inm_Kouhi1_KasanTani_m3.DisabledBackColor = bkColor
                            End If
                            '取消
                            If icmb_TktKasan_m1.Enabled Then
                                ' The same three steps run for the TktKasan slots of 公１, keyed on
                                ' the TktKasan combos and cdtd1–cdtd3.
                                inm_Kouhi1_TktKasanTani_m1.Enabled = Not IsNothing(cdtd1) And ps1.IsDetails
                            End If
                            If icmb_TktKasan_m1.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi1_TktKasanTani_m1.BackColor = Color.White
                            End If
                            If icmb_TktKasan_m1.Enabled Then
                                'バックカラー設定
                                inm_Kouhi1_TktKasanTani_m1.DisabledBackColor = bkColor
                            End If
                            If icmb_TktKasan_m2.Enabled Then
                                inm_Kouhi1_TktKasanTani_m2.Enabled = Not IsNothing(cdtd2) And ps1.IsDetails
                            End If
                            If icmb_TktKasan_m2.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi1_TktKasanTani_m2.BackColor = Color.White
                            End If
                            If icmb_TktKasan_m2.Enabled Then
                                'バックカラー設定
                                inm_Kouhi1_TktKasanTani_m2.DisabledBackColor = bkColor
                            End If
                            If icmb_TktKasan_m3.Enabled Then
                                inm_Kouhi1_TktKasanTani_m3.Enabled = Not IsNothing(cdtd3) And ps1.IsDetails
                            End If
                            If icmb_TktKasan_m3.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi1_TktKasanTani_m3.BackColor = Color.White
                            End If
                            If icmb_TktKasan_m3.Enabled Then
                                'バックカラー設定
                                inm_Kouhi1_TktKasanTani_m3.DisabledBackColor = bkColor
                            End If
                            '基準
                            If blnBase1 Then
                                ' The base slots of 公１ use blnBase1–blnBase3 and bdtd1–bdtd3 in
                                ' place of a combo's Enabled state.
                                inm_Kouhi1_BaseKasanTani_m1.Enabled = Not IsNothing(bdtd1) And ps1.IsDetails
                            End If
                            If blnBase1 Then
                                'バックカラー設定(白)
                                inm_Kouhi1_BaseKasanTani_m1.BackColor = Color.White
                            End If
                            If blnBase1 Then
                                'バックカラー設定
                                inm_Kouhi1_BaseKasanTani_m1.DisabledBackColor = bkColor
                            End If
                            If blnBase2 Then
                                inm_Kouhi1_BaseKasanTani_m2.Enabled = Not IsNothing(bdtd2) And ps1.IsDetails
                            End If
                            If blnBase2 Then
                                'バックカラー設定(白)
                                inm_Kouhi1_BaseKasanTani_m2.BackColor = Color.White
                            End If
                            If blnBase2 Then
                                'バックカラー設定
                                inm_Kouhi1_BaseKasanTani_m2.DisabledBackColor = bkColor
                            End If
                            If blnBase3 Then
                                inm_Kouhi1_BaseKasanTani_m3.Enabled = Not IsNothing(bdtd3) And ps1.IsDetails
                            End If
                            If blnBase3 Then
                                'バックカラー設定(白)
                                inm_Kouhi1_BaseKasanTani_m3.BackColor = Color.White
                            End If
                            If blnBase3 Then
                                'バックカラー設定
                                inm_Kouhi1_BaseKasanTani_m3.DisabledBackColor = bkColor
                            End If
                        End If
                        '公２
                        If Not IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2)) AndAlso Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo = String.Empty Then
                            ' 公２ repeats the 公１ logic with ps2, so its colour and IsDetails gate
                            ' come from entry 1 of psList.
                            Dim bkColor As Color = IIf(ps2.IsDetails, backColorSiagouGreen, backColorSilver)
                            If icmb_Kasan_m1.Enabled Then
                                inm_Kouhi2_KasanTani_m1.Enabled = Not IsNothing(dtd1) And ps2.IsDetails
                            End If
                            If icmb_Kasan_m1.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi2_KasanTani_m1.BackColor = Color.White
                            End If
                            If icmb_Kasan_m1.Enabled Then
                                'バックカラー設定
                                inm_Kouhi2_KasanTani_m1.DisabledBackColor = bkColor
                            End If
                            If icmb_Kasan_m2.Enabled Then
                                inm_Kouhi2_KasanTani_m2.Enabled = Not IsNothing(dtd2) And ps2.IsDetails
                            End If
                            If icmb_Kasan_m2.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi2_KasanTani_m2.BackColor = Color.White
                            End If
                            If icmb_Kasan_m2.Enabled Then
                                'バックカラー設定
                                inm_Kouhi2_KasanTani_m2.DisabledBackColor = bkColor
                            End If
                            If icmb_Kasan_m3.Enabled Then
                                inm_Kouhi2_KasanTani_m3.Enabled = Not IsNothing(dtd3) And ps2.IsDetails
                            End If
                            If icmb_Kasan_m3.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi2_KasanTani_m3.BackColor = Color.White
                            End If
                            If icmb_Kasan_m3.Enabled Then
                                'バックカラー設定
                                inm_Kouhi2_KasanTani_m3.DisabledBackColor = bkColor
                            End If

                            '取消
                            If icmb_TktKasan_m1.Enabled Then
                                inm_Kouhi2_TktKasanTani_m1.Enabled = Not IsNothing(cdtd1) And ps2.IsDetails
                            End If
                            If icmb_TktKasan_m1.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi2_TktKasanTani_m1.BackColor = Color.White
                            End If
                            If icmb_TktKasan_m1.Enabled Then
                                'バックカラー設定
                                inm_Kouhi2_TktKasanTani_m1.DisabledBackColor = bkColor
                            End If
                            If icmb_TktKasan_m2.Enabled Then
                                inm_Kouhi2_TktKasanTani_m2.Enabled = Not IsNothing(cdtd2) And ps2.IsDetails
                            End If
                            If icmb_TktKasan_m2.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi2_TktKasanTani_m2.BackColor = Color.White
                            End If
                            If icmb_TktKasan_m2.Enabled Then
                                'バックカラー設定
                                inm_Kouhi2_TktKasanTani_m2.DisabledBackColor = bkColor
                            End If
                            If icmb_TktKasan_m3.Enabled Then
                                inm_Kouhi2_TktKasanTani_m3.Enabled = Not IsNothing(cdtd3) And ps2.IsDetails
                            End If
                            If icmb_TktKasan_m3.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi2_TktKasanTani_m3.BackColor = Color.White
                            End If
                            If icmb_TktKasan_m3.Enabled Then
                                'バックカラー設定
                                inm_Kouhi2_TktKasanTani_m3.DisabledBackColor = bkColor
                            End If

                            '基準
                            If blnBase1 Then
                                inm_Kouhi2_BaseKasanTani_m1.Enabled = Not IsNothing(bdtd1) And ps2.IsDetails
                            End If
                            If blnBase1 Then
                                'バックカラー設定(白)
                                inm_Kouhi2_BaseKasanTani_m1.BackColor = Color.White
                            End If
                            If blnBase1 Then
                                'バックカラー設定
                                inm_Kouhi2_BaseKasanTani_m1.DisabledBackColor = bkColor
                            End If
                            If blnBase2 Then
                                inm_Kouhi2_BaseKasanTani_m2.Enabled = Not IsNothing(bdtd2) And ps2.IsDetails
                            End If
                            If blnBase2 Then
                                'バックカラー設定(白)
                                inm_Kouhi2_BaseKasanTani_m2.BackColor = Color.White
                            End If
                            If blnBase2 Then
                                'バックカラー設定
                                inm_Kouhi2_BaseKasanTani_m2.DisabledBackColor = bkColor
                            End If
                            If blnBase3 Then
                                inm_Kouhi2_BaseKasanTani_m3.Enabled = Not IsNothing(bdtd3) And ps2.IsDetails
                            End If
                            If blnBase3 Then
                                'バックカラー設定(白)
                                inm_Kouhi2_BaseKasanTani_m3.BackColor = Color.White
                            End If
                            If blnBase3 Then
                                'バックカラー設定
                                inm_Kouhi2_BaseKasanTani_m3.DisabledBackColor = bkColor
                            End If
                        End If

                        '公３
                        If Not IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3)) AndAlso Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo = String.Empty Then
                            ' 公３ repeats it with ps3, entry 2 of psList.
                            Dim bkColor As Color = IIf(ps3.IsDetails, backColorSiagouGreen, backColorSilver)
                            If icmb_Kasan_m1.Enabled Then
                                inm_Kouhi3_KasanTani_m1.Enabled = Not IsNothing(dtd1) And ps3.IsDetails
                            End If
                            If icmb_Kasan_m1.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi3_KasanTani_m1.BackColor = Color.White
                            End If
                            If icmb_Kasan_m1.Enabled Then
                                'バックカラー設定
                                inm_Kouhi3_KasanTani_m1.DisabledBackColor = bkColor
                            End If
                            If icmb_Kasan_m2.Enabled Then
                                inm_Kouhi3_KasanTani_m2.Enabled = Not IsNothing(dtd2) And ps3.IsDetails
                            End If
                            If icmb_Kasan_m2.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi3_KasanTani_m2.BackColor = Color.White
                            End If
                            If icmb_Kasan_m2.Enabled Then
                                'バックカラー設定
                                inm_Kouhi3_KasanTani_m2.DisabledBackColor = bkColor
                            End If
                            If icmb_Kasan_m3.Enabled Then
                                inm_Kouhi3_KasanTani_m3.Enabled = Not IsNothing(dtd3) And ps3.IsDetails
                            End If
                            If icmb_Kasan_m3.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi3_KasanTani_m3.BackColor = Color.White
                            End If
                            If icmb_Kasan_m3.Enabled Then
                                'バックカラー設定
                                inm_Kouhi3_KasanTani_m3.DisabledBackColor = bkColor
                            End If

                            '取消
                            If icmb_TktKasan_m1.Enabled Then
                                inm_Kouhi3_TktKasanTani_m1.Enabled = Not IsNothing(cdtd1) And ps3.IsDetails
                            End If
                            If icmb_TktKasan_m1.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi3_TktKasanTani_m1.BackColor = Color.White
                            End If
                            If icmb_TktKasan_m1.Enabled Then
                                'バックカラー設定
                                inm_Kouhi3_TktKasanTani_m1.DisabledBackColor = bkColor
                            End If
                            If icmb_TktKasan_m2.Enabled Then
                                inm_Kouhi3_TktKasanTani_m2.Enabled = Not IsNothing(cdtd2) And ps3.IsDetails
                            End If
                            If icmb_TktKasan_m2.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi3_TktKasanTani_m2.BackColor = Color.White
                            End If
                            If icmb_TktKasan_m2.Enabled Then
                                'バックカラー設定
                                inm_Kouhi3_TktKasanTani_m2.DisabledBackColor = bkColor
                            End If
                            If icmb_TktKasan_m3.Enabled Then
                                inm_Kouhi3_TktKasanTani_m3.Enabled = Not IsNothing(cdtd3) And ps3.IsDetails
                            End If
                            If icmb_TktKasan_m3.Enabled Then
                                'バックカラー設定(白)
                                inm_Kouhi3_TktKasanTani_m3.BackColor = Color.White
                            End If
                            If icmb_TktKasan_m3.Enabled Then
                                'バックカラー設定
                                inm_Kouhi3_TktKasanTani_m3.DisabledBackColor = bkColor
                            End If

                            '基準
                            If blnBase1 Then
                                inm_Kouhi3_BaseKasanTani_m1.Enabled = Not IsNothing(bdtd1) And ps3.IsDetails
                            End If
                            If blnBase1 Then
                                'バックカラー設定(白)
                                inm_Kouhi3_BaseKasanTani_m1.BackColor = Color.White
                            End If
                            If blnBase1 Then
                                'バックカラー設定
                                inm_Kouhi3_BaseKasanTani_m1.DisabledBackColor = bkColor
                            End If
                            If blnBase2 Then
                                inm_Kouhi3_BaseKasanTani_m2.Enabled = Not IsNothing(bdtd2) And ps3.IsDetails
                            End If
                            If blnBase2 Then
                                'バックカラー設定(白)
                                inm_Kouhi3_BaseKasanTani_m2.BackColor = Color.White
                            End If
                            If blnBase2 Then
                                'バックカラー設定
                                inm_Kouhi3_BaseKasanTani_m2.DisabledBackColor = bkColor
                            End If
                            If blnBase3 Then
                                inm_Kouhi3_BaseKasanTani_m3.Enabled = Not IsNothing(bdtd3) And ps3.IsDetails
                            End If
                            If blnBase3 Then
                                'バックカラー設定(白)
                                inm_Kouhi3_BaseKasanTani_m3.BackColor = Color.White
                            End If
                            If blnBase3 Then
                                'バックカラー設定
                                inm_Kouhi3_BaseKasanTani_m3.DisabledBackColor = bkColor
                            End If
                        End If

                        '加算
                        icmb_Kasan_m1.Enabled = False
                        ' The Kasan and TktKasan combos are closed only after every field above
                        ' has read their Enabled state. Closing them earlier would leave all those
                        ' fields shut. The BaseKasan combos are not touched.
                        icmb_Kasan_m2.Enabled = False
                        icmb_Kasan_m3.Enabled = False
                        icmb_TktKasan_m1.Enabled = False
                        icmb_TktKasan_m2.Enabled = False
                        icmb_TktKasan_m3.Enabled = False

                    ' Process 12 only resets the correction button's label and keeps the button
                    ' enabled. Because the reset at the top closed every unit-count field, they
                    ' all stay closed, and tableProcessTotal is not changed.
                    Case 12 '単位数補正中
                        btn_SyGuReviseButton.Text = "単位数 補正"
                        btn_SyGuReviseButton.Enabled = True
                End Select
            End If

        End Sub

#End Region

    End Class
End Namespace
