' Sets which amount, unit and correction controls are editable for one entry of the service table,
' based on how far the automatic calculation has got. SetControlsEnableValue first disables every
' amount and unit field. Outside reference mode it then re-enables a subset chosen by the process
' code, and records that stage and a completion flag in tableProcessTotal for the entry.
' EndedAutoCalc scans those flags so that SetScreenSwitchControl enables the End or Next
' navigation button only once every entry is flagged. CheckProcess1 runs these steps in order
' after the insurance calculation and then reports the calculation status, while SetSyahukuArea
' shows or hides the grp_TKRiyosyaFtnGaku panel.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.ListSetting.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits UserControl
    Implements IInvoiceDataOperation

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     自動計算処理されたデータをコントロールセットする
    ''' </summary>
    ''' <param name="process">処理プロセス</param>
    '''  <param name="i">サービス表No</param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub SetControlsEnableValue(ByVal process As Integer, ByVal i As Integer)

        Dim toTotalInfo As TotalInfo
        Dim tDetailInfo1 As DetailInfo
        Dim tDetailInfo2 As DetailInfo
        Dim tDetailInfo3 As DetailInfo
        ' Looks up the public expense setting for a law number and service month, whose IsBurden
        ' decides whether a user weighted amount field can be edited.
        Dim cntr As New DataController
        Dim detailInfoDisplay As DetailInfo
        Dim backColorPER As Color
        ' Silver is the disabled background used in case 11 when a public expense service has no
        ' details; light green is the default disabled background otherwise.
        Dim backColorPERDefault As Color = Color.Silver
        Dim backColorPERValidDefault As Color = Color.FromArgb(192, 255, 192)

        ' The same index i selects the entry in totalInfoList and in each of detailInfoList(1) to
        ' detailInfoList(3), which hold the rows m1 to m3. A row may be Nothing, and a Nothing row
        ' keeps its unit fields disabled.
        toTotalInfo = CType(totalInfoList(i), TotalInfo)

        tDetailInfo1 = CType(detailInfoList(1)(i), DetailInfo)
        tDetailInfo2 = CType(detailInfoList(2)(i), DetailInfo)
        tDetailInfo3 = CType(detailInfoList(3)(i), DetailInfo)

        '保険部分
        inm_Hoken_KasanTani_m1.Enabled = False
        ' Every unit addition field starts disabled and only case 11 can turn them back on, so any
        ' other process code leaves them locked.
        inm_Kouhi1_KasanTani_m1.Enabled = False
        inm_Kouhi2_KasanTani_m1.Enabled = False
        inm_Kouhi3_KasanTani_m1.Enabled = False

        ' Resets the disabled background on each call, because case 11 may have switched it to
        ' silver for an earlier entry.
        inm_Kouhi1_KasanTani_m1.DisabledBackColor = backColorPERValidDefault
        inm_Kouhi2_KasanTani_m1.DisabledBackColor = backColorPERValidDefault
        inm_Kouhi3_KasanTani_m1.DisabledBackColor = backColorPERValidDefault

        inm_Hoken_KasanTani_m2.Enabled = False
        inm_Kouhi1_KasanTani_m2.Enabled = False
        inm_Kouhi2_KasanTani_m2.Enabled = False
        inm_Kouhi3_KasanTani_m2.Enabled = False

        inm_Kouhi1_KasanTani_m2.DisabledBackColor = backColorPERValidDefault
        inm_Kouhi2_KasanTani_m2.DisabledBackColor = backColorPERValidDefault
        inm_Kouhi3_KasanTani_m2.DisabledBackColor = backColorPERValidDefault

        inm_Hoken_KasanTani_m3.Enabled = False
        inm_Kouhi1_KasanTani_m3.Enabled = False
        inm_Kouhi2_KasanTani_m3.Enabled = False
        inm_Kouhi3_KasanTani_m3.Enabled = False

        inm_Kouhi1_KasanTani_m3.DisabledBackColor = backColorPERValidDefault
        inm_Kouhi2_KasanTani_m3.DisabledBackColor = backColorPERValidDefault
        inm_Kouhi3_KasanTani_m3.DisabledBackColor = backColorPERValidDefault

        ' Both correction buttons start disabled; cases 1, 2 and 3 enable at most one of them.
        btn_KReviseButton.Enabled = False
        btn_FReviseButton.Enabled = False


        ' The amount fields are reset on every call so that enabled state from an earlier process
        ' code or entry does not carry over; the cases below only ever enable them.
        inm_InsuranceAmountClaimed.Enabled = False
        inm_InsuranceUserWeightedAmount.Enabled = False
        '公費部分
        inm_PublicExpenseAmountClaimed1.Enabled = False
        inm_PublicExpenseUserWeightedAmount1.Enabled = False
        inm_PublicExpenseAmountClaimed2.Enabled = False
        inm_PublicExpenseUserWeightedAmount2.Enabled = False
        inm_PublicExpenseAmountClaimed3.Enabled = False
        inm_PublicExpenseUserWeightedAmount3.Enabled = False


        '取引量部分
        inm_insuranceTradingVolumeAmountClaimed.Enabled = False
        inm_insuranceTradingVolumeUserWeightedAmount.Enabled = False
        '公費部分
        inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = False
        inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = False
        inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = False
        inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = False
        inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = False
        inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = False

        '食材料費計
        inm_foodCostUserWeightedTotal.Enabled = False

        ' In reference mode everything reset above stays disabled and tableProcessTotal is not
        ' touched. btn_SyGuReviseButton and the icmb_Kasan combos were not reset, so they keep
        ' whatever state they had before.
        If currentMode = PageMode.Reference Then
            Exit Sub
        End If


        ' Outside reference mode the food cost total is editable for every process code, including
        ' codes that match no Case below.
        inm_foodCostUserWeightedTotal.Enabled = True
        ' The handled codes are 0, 1, 2, 3, 11 and 12; any other value leaves only the resets
        ' above and the food cost field.
        Select Case process
            Case 0 '以降のデータ無し
                ' The unit correction button is enabled if at least one of the three detail rows
                ' exists. For example, only tDetailInfo2 present gives enabled, and all three
                ' Nothing gives disabled.
                If Not IsNothing(tDetailInfo1) Or _
                 Not IsNothing(tDetailInfo2) Or _
                 Not IsNothing(tDetailInfo3) Then
                    btn_SyGuReviseButton.Enabled = True
                Else
                    btn_SyGuReviseButton.Enabled = False
                End If
                btn_SyGuReviseButton.Text = "単位数 補正"
                ' The addition combos are disabled first and reopened only when the condition
                ' below holds; a combo with no items stays disabled either way.
                icmb_Kasan_m1.Enabled = False
                icmb_Kasan_m2.Enabled = False
                icmb_Kasan_m3.Enabled = False
                ' The service year-month is converted with CInt and compared as an integer with
                ' 201204; IsOfficeSyoguksn must also return True.
                If CInt(StyleInvoice.GetBasicInfo.GetServiceYmm) >= 201204 And IsOfficeSyoguksn() And Not (currentMode = PageMode.Reference) Then 'ADD 2011/12/02
                    If icmb_Kasan_m1.Items.Count > 0 Then
                        icmb_Kasan_m1.Enabled = True
                    End If
                    If icmb_Kasan_m2.Items.Count > 0 Then
                        icmb_Kasan_m2.Enabled = True
                    End If
                    If icmb_Kasan_m3.Items.Count > 0 Then
                        icmb_Kasan_m3.Enabled = True
                    End If
                End If
                '処理プロセスをコントロールに持たせる
                tableProcessTotal(i).process = 0
            ' A life insurance user records process 2 here, not 1, and only public expense claimed
            ' fields open; other users get the insurance claimed fields.
            Case 1 '保険算定済み,公費算定 or 完了
                If StyleInvoice.GetBasicInfo().GetUser.IsLifeInsurance Then
                    ' For each public expense slot 1 to 3 with a nonzero unit price, the claimed
                    ' amount opens, and the user weighted amount opens only when that slot's law
                    ' number and service month give IsBurden.
                    If toTotalInfo.GetPublicExpenseUnitPrice(1) <> 0 Then
                        inm_PublicExpenseAmountClaimed1.Enabled = True
                        If cntr.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo, _
                        StyleInvoice.GetServiceYmm).IsBurden Then
                            inm_PublicExpenseUserWeightedAmount1.Enabled = True
                        End If
                    End If
                    If toTotalInfo.GetPublicExpenseUnitPrice(2) <> 0 Then
                        inm_PublicExpenseAmountClaimed2.Enabled = True
                        If cntr.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo, _
                        StyleInvoice.GetServiceYmm).IsBurden Then
                            inm_PublicExpenseUserWeightedAmount2.Enabled = True
                        End If
                    End If

                    If toTotalInfo.GetPublicExpenseUnitPrice(3) <> 0 Then
                        inm_PublicExpenseAmountClaimed3.Enabled = True
                        If cntr.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo, _
                        StyleInvoice.GetServiceYmm).IsBurden Then
                            inm_PublicExpenseUserWeightedAmount3.Enabled = True
                        End If
                    End If

                    '処理プロセスをコントロールに持たせる
                    '生命保険の場合
                    tableProcessTotal(i).process = 2
                Else
                    ' Exactly one correction button opens: K when any of the six public expense
                    ' prices is nonzero, otherwise F.
                    If IsPublicExpense(toTotalInfo) Then
                        btn_KReviseButton.Enabled = True
                    Else
                        btn_FReviseButton.Enabled = True
                    End If
                    inm_InsuranceAmountClaimed.Enabled = True
                    inm_insuranceTradingVolumeAmountClaimed.Enabled = True
                    '処理プロセスをコントロールに持たせる
                    tableProcessTotal(i).process = 1
                End If
                ' Same combo reopening as case 0, applied after either branch; the entry is then
                ' flagged as finished so EndedAutoCalc can count it.
                If CInt(StyleInvoice.GetBasicInfo.GetServiceYmm) >= 201204 And IsOfficeSyoguksn() And Not (currentMode = PageMode.Reference) Then 'ADD 2011/12/02
                    If icmb_Kasan_m1.Items.Count > 0 Then
                        icmb_Kasan_m1.Enabled = True
                    End If
                    If icmb_Kasan_m2.Items.Count > 0 Then
                        icmb_Kasan_m2.Enabled = True
                    End If
                    If icmb_Kasan_m3.Items.Count > 0 Then
                        icmb_Kasan_m3.Enabled = True
                    End If
                End If

                '入力開始制御フラグをTrueにする

                tableProcessTotal(i).flgTerminate = True
            ' Each slot opens its claimed field when its unit price is nonzero, and its trading
            ' volume claimed field when its trading volume price is nonzero; each weighted partner
            ' also needs IsBurden. Example: slot 2 with unit price 0 and trading volume price 10
            ' opens only the slot 2 trading volume fields.
            Case 2  '公費算定済み,保険or完了
                If toTotalInfo.GetPublicExpenseUnitPrice(1) <> 0 Then
                    inm_PublicExpenseAmountClaimed1.Enabled = True
                    If cntr.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo, _
                    StyleInvoice.GetServiceYmm).IsBurden Then
                        inm_PublicExpenseUserWeightedAmount1.Enabled = True
                    End If
                End If

                ' The setting for slot 1 is looked up a second time here; the arguments are the
                ' same as in the lookup above.
                If toTotalInfo.GetPublicExpenseTradingVolumeUnitPrice(1) <> 0 Then
                    inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = True
                    If cntr.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo, _
                    StyleInvoice.GetServiceYmm).IsBurden Then
                        inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = True
                    End If
                End If


                If toTotalInfo.GetPublicExpenseUnitPrice(2) <> 0 Then
                    inm_PublicExpenseAmountClaimed2.Enabled = True
                    If cntr.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo, _
                    StyleInvoice.GetServiceYmm).IsBurden Then
                        inm_PublicExpenseUserWeightedAmount2.Enabled = True
                    End If
                End If
                If toTotalInfo.GetPublicExpenseTradingVolumeUnitPrice(2) <> 0 Then
                    inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = True
                    If cntr.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo, _
                    StyleInvoice.GetServiceYmm).IsBurden Then
                        inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = True
                    End If
                End If

                If toTotalInfo.GetPublicExpenseUnitPrice(3) <> 0 Then
                    inm_PublicExpenseAmountClaimed3.Enabled = True
                    If cntr.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo, _
                    StyleInvoice.GetServiceYmm).IsBurden Then
                        inm_PublicExpenseUserWeightedAmount3.Enabled = True
                    End If
                End If
                If toTotalInfo.GetPublicExpenseTradingVolumeUnitPrice(3) <> 0 Then
                    inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = True
                    If cntr.GetPublicExpense(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo, _
                    StyleInvoice.GetServiceYmm).IsBurden Then
                        inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = True
                    End If
                End If

                ' For non life insurance users the list and code combo are locked until case 3
                ' unlocks them. Process 2 is recorded, and flgTerminate is set False below, which
                ' keeps navigation disabled through EndedAutoCalc. For life insurance users the
                ' stored process and flag keep their previous values.
                If Not StyleInvoice.GetBasicInfo.GetUser().IsLifeInsurance Then
                    btn_FReviseButton.Enabled = True
                    spr_List.Enabled = False
                    icmb_Code.Enabled = False
                    tableProcessTotal(i).process = 2
                Else
                    '生命保険の場合は最後の場合があるため
                End If

                ' This button is disabled only here, and no case in this method enables it again.
                btn_KinkyuTokutei.Enabled = False

                If Not StyleInvoice.GetBasicInfo.GetUser().IsLifeInsurance Then
                    tableProcessTotal(i).flgTerminate = False
                End If
            ' Final stage: insurance user weighted fields open, and K correction opens only when a
            ' public expense price is nonzero. The list and code combo are unlocked, undoing case
            ' 2, and the entry is flagged finished.
            Case 3 '保険算定済み,完了
                '請求額計の補正を行う金額がある
                If IsPublicExpense(toTotalInfo) Then
                    btn_KReviseButton.Enabled = True
                End If
                inm_InsuranceUserWeightedAmount.Enabled = True
                '取引金額
                inm_insuranceTradingVolumeUserWeightedAmount.Enabled = True

                tableProcessTotal(i).process = 3 '全て入力完了

                spr_List.Enabled = True
                icmb_Code.Enabled = True

                tableProcessTotal(i).flgTerminate = True
            ' Switches the button to confirm mode and opens unit fields row by row. The icmb_Kasan
            ' combos are not changed before this point in this case, so their enabled state comes
            ' from an earlier call, such as case 0 or 1.
            Case 11 '単位数 確定

                btn_SyGuReviseButton.Text = "単位数 確定"
                btn_SyGuReviseButton.Enabled = True

                Dim syogukusn As IList
                ' Slots 1 to 3 are read from indexes 0 to 2, so the list for this service kind
                ' must hold at least three PublicExpenseService entries.
                syogukusn = StyleInvoice.GetUsePublicExpenseServiceList(toTotalInfo.GetServiceKindCode())
                Dim syogukusn1, syogukusn2, syogukusn3 As PublicExpenseService
                syogukusn1 = DirectCast(syogukusn(0), PublicExpenseService)
                syogukusn2 = DirectCast(syogukusn(1), PublicExpenseService)
                syogukusn3 = DirectCast(syogukusn(2), PublicExpenseService)
                ' The insurance unit field of a row opens only if that row's combo is enabled and
                ' the row has a DetailInfo; it turns white only while the combo is enabled.
                If icmb_Kasan_m1.Enabled Then
                    inm_Hoken_KasanTani_m1.Enabled = Not IsNothing(tDetailInfo1)
                End If
                If icmb_Kasan_m1.Enabled Then inm_Hoken_KasanTani_m1.BackColor = Color.White
                If icmb_Kasan_m2.Enabled Then
                    inm_Hoken_KasanTani_m2.Enabled = Not IsNothing(tDetailInfo2)
                End If
                If icmb_Kasan_m2.Enabled Then inm_Hoken_KasanTani_m2.BackColor = Color.White
                If icmb_Kasan_m3.Enabled Then
                    inm_Hoken_KasanTani_m3.Enabled = Not IsNothing(tDetailInfo3)
                End If
                If icmb_Kasan_m3.Enabled Then inm_Hoken_KasanTani_m3.BackColor = Color.White
                ' A public expense slot is handled only when its BasicPublicExpense exists and its
                ' law number is not empty; otherwise its unit fields keep the light green disabled
                ' background from the reset.
                If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1) Is Nothing Then
                    Dim pubexpense As BasicPublicExpense
                    pubexpense = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1)
                    If pubexpense.GetLawNo <> String.Empty Then

                        ' IsDetails decides both whether the slot's unit fields may open and their
                        ' disabled colour. Example: IsDetails False, combo m2 enabled and
                        ' tDetailInfo2 present gives inm_Kouhi1_KasanTani_m2 disabled with a
                        ' silver disabled background.
                        backColorPER = IIf(syogukusn1.IsDetails, backColorPERValidDefault, backColorPERDefault)

                        If icmb_Kasan_m1.Enabled Then
                            ' The field opens only when the row exists and the service has
                            ' details; VB evaluates both sides of And.
                            inm_Kouhi1_KasanTani_m1.Enabled = Not IsNothing(tDetailInfo1) And syogukusn1.IsDetails
                        End If
                        If icmb_Kasan_m1.Enabled Then inm_Kouhi1_KasanTani_m1.BackColor = Color.White
                        If icmb_Kasan_m1.Enabled Then inm_Kouhi1_KasanTani_m1.DisabledBackColor = backColorPER

                        If icmb_Kasan_m2.Enabled Then
                            inm_Kouhi1_KasanTani_m2.Enabled = Not IsNothing(tDetailInfo2) And syogukusn1.IsDetails
                        End If
                        If icmb_Kasan_m2.Enabled Then inm_Kouhi1_KasanTani_m2.BackColor = Color.White
                        If icmb_Kasan_m2.Enabled Then inm_Kouhi1_KasanTani_m2.DisabledBackColor = backColorPER

                        If icmb_Kasan_m3.Enabled Then
                            inm_Kouhi1_KasanTani_m3.Enabled = Not IsNothing(tDetailInfo3) And syogukusn1.IsDetails
                        End If
                        If icmb_Kasan_m3.Enabled Then inm_Kouhi1_KasanTani_m3.BackColor = Color.White
                        If icmb_Kasan_m3.Enabled Then inm_Kouhi1_KasanTani_m3.DisabledBackColor = backColorPER

                    End If

                End If

                If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2) Is Nothing Then
                    Dim pubexpense As BasicPublicExpense
                    pubexpense = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2)
                    If pubexpense.GetLawNo <> String.Empty Then

                        backColorPER = IIf(syogukusn2.IsDetails, backColorPERValidDefault, backColorPERDefault)

                        If icmb_Kasan_m1.Enabled Then
                            inm_Kouhi2_KasanTani_m1.Enabled = Not IsNothing(tDetailInfo1) And syogukusn2.IsDetails
                        End If
                        If icmb_Kasan_m1.Enabled Then inm_Kouhi2_KasanTani_m1.BackColor = Color.White
                        If icmb_Kasan_m1.Enabled Then inm_Kouhi2_KasanTani_m1.DisabledBackColor = backColorPER

                        If icmb_Kasan_m2.Enabled Then
                            inm_Kouhi2_KasanTani_m2.Enabled = Not IsNothing(tDetailInfo2) And syogukusn2.IsDetails
                        End If
                        If icmb_Kasan_m2.Enabled Then inm_Kouhi2_KasanTani_m2.BackColor = Color.White
                        If icmb_Kasan_m2.Enabled Then inm_Kouhi2_KasanTani_m2.DisabledBackColor = backColorPER

                        If icmb_Kasan_m3.Enabled Then
                            inm_Kouhi2_KasanTani_m3.Enabled = Not IsNothing(tDetailInfo3) And syogukusn2.IsDetails
                        End If
                        If icmb_Kasan_m3.Enabled Then inm_Kouhi2_KasanTani_m3.BackColor = Color.White
                        If icmb_Kasan_m3.Enabled Then inm_Kouhi2_KasanTani_m3.DisabledBackColor = backColorPER

                    End If
                End If
                If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3) Is Nothing Then
                    Dim pubexpense As BasicPublicExpense
                    pubexpense = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3)
                    If pubexpense.GetLawNo <> String.Empty Then

                        backColorPER = IIf(syogukusn3.IsDetails, backColorPERValidDefault, backColorPERDefault)

                        If icmb_Kasan_m1.Enabled Then
                            inm_Kouhi3_KasanTani_m1.Enabled = Not IsNothing(tDetailInfo1) And syogukusn3.IsDetails
                        End If
                        If icmb_Kasan_m1.Enabled Then inm_Kouhi3_KasanTani_m1.BackColor = Color.White
                        If icmb_Kasan_m1.Enabled Then inm_Kouhi3_KasanTani_m1.DisabledBackColor = backColorPER

                        If icmb_Kasan_m2.Enabled Then
                            inm_Kouhi3_KasanTani_m2.Enabled = Not IsNothing(tDetailInfo2) And syogukusn3.IsDetails
                        End If
                        If icmb_Kasan_m2.Enabled Then inm_Kouhi3_KasanTani_m2.BackColor = Color.White
                        If icmb_Kasan_m2.Enabled Then inm_Kouhi3_KasanTani_m2.DisabledBackColor = backColorPER

                        If icmb_Kasan_m3.Enabled Then
                            inm_Kouhi3_KasanTani_m3.Enabled = Not IsNothing(tDetailInfo3) And syogukusn3.IsDetails
                        End If
                        If icmb_Kasan_m3.Enabled Then inm_Kouhi3_KasanTani_m3.BackColor = Color.White
                        If icmb_Kasan_m3.Enabled Then inm_Kouhi3_KasanTani_m3.DisabledBackColor = backColorPER

                    End If
                End If
                ' Locking the combos must come last, because every condition above reads
                ' icmb_Kasan_mN.Enabled; disabling them earlier would keep all unit fields closed.
                icmb_Kasan_m1.Enabled = False
                icmb_Kasan_m2.Enabled = False
                icmb_Kasan_m3.Enabled = False
            ' Restores the correction label and enables the button; unit fields stay disabled from
            ' the reset, and the combos are left as they are.
            Case 12

                btn_SyGuReviseButton.Text = "単位数 補正"
                btn_SyGuReviseButton.Enabled = True
        End Select

    End Sub


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     公費が存在するかどうかをします
    ''' </summary>
    ''' <param name="toTotalinfo">TotalInfo</param>
    ''' <returns>True:公費が存在する
    '''          False:公費が存在しない</returns>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Function IsPublicExpense(ByVal toTotalinfo As TotalInfo) As Boolean
        ' Returns True if any of the six prices is nonzero. For example, all zero except slot 3's
        ' trading volume price still gives True.
        If toTotalinfo.GetPublicExpenseUnitPrice(1) = 0 And _
        toTotalinfo.GetPublicExpenseUnitPrice(2) = 0 And _
        toTotalinfo.GetPublicExpenseUnitPrice(3) = 0 And _
        toTotalinfo.GetPublicExpenseTradingVolumeUnitPrice(1) = 0 And _
        toTotalinfo.GetPublicExpenseTradingVolumeUnitPrice(2) = 0 And _
        toTotalinfo.GetPublicExpenseTradingVolumeUnitPrice(3) = 0 Then
            Return False
        End If
        Return True

    End Function

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     社保エリアを表示・非表示にします
    ''' </summary>
    ''' <param name="i"></param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub SetSyahukuArea(ByVal i As Integer)
        ' The entry read is the one at icmb_Code.SelectedIndex. Only service kind codes "51" and
        ' "54" can show the panel; every other code hides it.
        If CType(totalInfoList(icmb_Code.SelectedIndex), TotalInfo).GetServiceKindCode = "51" _
            OrElse CType(totalInfoList(icmb_Code.SelectedIndex), TotalInfo).GetServiceKindCode = "54" _
        Then
            Dim cont As New DataController
            Dim oService As OfficeService

            ' The office service is found by service kind code and service year-month, and its
            ' IsSocialWelfareReduction decides whether the panel is visible.
            oService = cont.GetOfficeService(CType(totalInfoList(icmb_Code.SelectedIndex), TotalInfo).GetServiceKindCode, StyleInvoice.GetBasicInfo.GetServiceYmm())

            If oService.IsSocialWelfareReduction Then
                Me.grp_TKRiyosyaFtnGaku.Visible = True
            Else
                Me.grp_TKRiyosyaFtnGaku.Visible = False
            End If
        Else
            ' それ以外は非表示
            Me.grp_TKRiyosyaFtnGaku.Visible = False
        End If
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     画面遷移ボタンにイベントを結び付ける
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub SetScreenSwitchControl()
        ' When maxPage is 3 only the End button's enabled state is set, otherwise only the Next
        ' button's; the other button is left as it was.
        If maxPage = 3 Then
            ctrl_ScreenSwitchControl.btn_EndEnabled = EndedAutoCalc()
        Else
            ctrl_ScreenSwitchControl.btn_NextEnabled = EndedAutoCalc()
        End If
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     自動計算処理が終了したかどうか
    ''' </summary>
    ''' <returns>True:終了,False:未終了</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------------------------------------
    Private Function EndedAutoCalc() As Boolean
        ' Stops at the first entry whose flgTerminate is False. An empty table gives True. Cases 1
        ' and 3 set the flag True, and case 2 sets it False for non life insurance users.
        For index As Integer = 0 To tableProcessTotal.Length - 1
            If tableProcessTotal(index).flgTerminate = False Then
                Return False
            End If
        Next
        Return True
    End Function


    ''' <summary>
    ''' 処理１（保険算定）のチェック
    ''' </summary>
    ''' <remarks>
    ''' 
    ''' </remarks>
    Private Sub CheckProcess1(ByVal i As Integer)
        Dim toTotal As TotalInfo

        toTotal = CType(totalInfoList(i), TotalInfo)

        totalInfoList(i) = toTotal

        ' Entry i's values are put into the controls before SetControlsEnableValue enables them
        ' for stage 1, which also marks the entry finished.
        SetDataToControl2(i)

        SetControlsEnableValue(1, i)

        ' Column 2 of the list row at the combo's selected index gets the mark. Navigation is
        ' refreshed after the flag was set, so it counts this entry.
        spr_List_Sheet1.Cells(icmb_Code.SelectedIndex, 2).Value = "○"
        SetScreenSwitchControl()

        ' A status of 1 shows message N078 and 2 shows N079; any other status shows no dialog.
        Select Case toTotal.GetCalcStatus()
            Case 1
                MessageBoxViewer.ShowDialog("N078")
            Case 2
                MessageBoxViewer.ShowDialog("N079")
        End Select

    End Sub

End Class
End Namespace
