' Decides which input fields, buttons and add-on selectors on the invoice aggregation control can
' be edited for one row of totalInfoList, based on a step number passed by the caller.
' SetControlsEnableValue first closes every amount and add-on unit field. It then opens only what
' the step, the user's insurance type and the row's nonzero public-expense unit prices allow. It
' also records the step and a finished flag for that row in tableProcessTotal.
' SetScreenSwitchControl reads those finished flags through EndedAutoCalc to open the next or end
' button, so it reflects the state left by earlier SetControlsEnableValue calls. IsPublicExpense,
' SetSyahukuArea and ValidateData1 apply smaller button, visibility and required-field rules based
' on the row's service kind code and unit prices.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.BO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice.UIConst
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice.PrintCommon
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice.StyleInvoice
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice.UIControls
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice.UIConst.MsgID
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice.UIConst.ErrLevel
Imports Solratra.Zalvaria.Jigyosyo.Common
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.LibOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.BO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "画面項目制御等 変更メソッド"

    ''' <summary>
    ''' コントロール活性制御処理
    ''' </summary>
    ''' <param name="process"></param>
    ''' <param name="i"></param>
    ''' <remarks></remarks>
    Private Sub SetControlsEnableValue(ByVal process As Integer, ByVal i As Integer)
        ' Used only to look up public expense definitions by law number and service month, so the
        ' user-weighted amount fields can be opened just for burden types.
        Dim dController As New DataController
        ' Row i must exist in totalInfoList and in each of detailInfoList(1) to (3). A detail
        ' entry may be Nothing, which keeps that add-on row's unit fields closed in step 11 and
        ' affects the unit correction button in step 0.
        Dim total As TotalInfo = totalInfoList.Item(i)
        Dim detail1 As DetailInfo = Nothing
        Dim detail2 As DetailInfo = Nothing
        Dim detail3 As DetailInfo = Nothing
        detail1 = detailInfoList(1)(i)
        detail2 = detailInfoList(2)(i)
        detail3 = detailInfoList(3)(i)
        ' The light green color marks closed public-expense add-on fields whose service allows
        ' details. Silver, chosen only in step 11, marks those whose service has no details.
        Dim DisableColor1 As Color = Color.FromArgb(192, 255, 192)
        Dim DisableColor2 As Color = Color.Silver

        '画面初期状態
        btn_SyGuReviseButton.Enabled = False
        ' Every add-on unit field and amount field is closed on each call, so a step only has to
        ' open what it permits. The add-on selectors, spr_List, icmb_Code and btn_KinkyuTokutei
        ' are not reset here and keep whatever state an earlier call gave them.
        inm_Hoken_KasanTani_m1.Enabled = False
        inm_Kouhi1_KasanTani_m1.Enabled = False
        inm_Kouhi2_KasanTani_m1.Enabled = False
        inm_Kouhi3_KasanTani_m1.Enabled = False

        ' Restores the light green disabled color on the public-expense add-on fields, undoing a
        ' silver color set by a previous step 11.
        inm_Kouhi1_KasanTani_m1.DisabledBackColor = DisableColor1
        inm_Kouhi2_KasanTani_m1.DisabledBackColor = DisableColor1
        inm_Kouhi3_KasanTani_m1.DisabledBackColor = DisableColor1

        inm_Hoken_KasanTani_m2.Enabled = False
        inm_Kouhi1_KasanTani_m2.Enabled = False
        inm_Kouhi2_KasanTani_m2.Enabled = False
        inm_Kouhi3_KasanTani_m2.Enabled = False

        inm_Kouhi1_KasanTani_m2.DisabledBackColor = DisableColor1
        inm_Kouhi2_KasanTani_m2.DisabledBackColor = DisableColor1
        inm_Kouhi3_KasanTani_m2.DisabledBackColor = DisableColor1

        inm_Hoken_KasanTani_m3.Enabled = False
        inm_Kouhi1_KasanTani_m3.Enabled = False
        inm_Kouhi2_KasanTani_m3.Enabled = False
        inm_Kouhi3_KasanTani_m3.Enabled = False

        inm_Kouhi1_KasanTani_m3.DisabledBackColor = DisableColor1
        inm_Kouhi2_KasanTani_m3.DisabledBackColor = DisableColor1
        inm_Kouhi3_KasanTani_m3.DisabledBackColor = DisableColor1

        btn_AutoButton.Enabled = False
        btn_KReviseButton.Enabled = False
        btn_FReviseButton.Enabled = False
        inm_IKeikakuTani.Enabled = False
        inm_InsuranceAmountClaimed.Enabled = False
        inm_InsuranceUserWeightedAmount.Enabled = False
        inm_PublicExpenseAmountClaimed1.Enabled = False
        inm_PublicExpenseUserWeightedAmount1.Enabled = False
        inm_PublicExpenseAmountClaimed2.Enabled = False
        inm_PublicExpenseUserWeightedAmount2.Enabled = False
        inm_PublicExpenseAmountClaimed3.Enabled = False
        inm_PublicExpenseUserWeightedAmount3.Enabled = False
        '交通費
        inm_insuranceTradingVolumeAmountClaimed.Enabled = False
        inm_insuranceTradingVolumeUserWeightedAmount.Enabled = False
        inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = False
        inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = False
        inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = False
        inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = False
        inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = False
        inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = False
        '食材料
        inm_foodCostUserWeightedTotal.Enabled = False
        ' In reference mode everything stays closed after the reset, and tableProcessTotal is not
        ' updated for the row.
        If currentMode = PageMode.Reference Then
            Exit Sub
        End If

        '食材料
        inm_foodCostUserWeightedTotal.Enabled = True


        ' Step numbers: 0 opens btn_AutoButton and the plan unit field; 1 and 2 open claimed and
        ' user-weighted amounts; 3 opens the insurance user-weighted amounts; 11 opens add-on unit
        ' fields for confirmation; 12 only restores the correction button. Any other value leaves
        ' the reset state.
        Select Case process
            Case 0
                btn_AutoButton.Enabled = True
                inm_IKeikakuTani.Enabled = True
                ' The unit correction button opens when at least one of the three detail rows
                ' exists. If all three are Nothing, it stays closed.
                If Not IsNothing(detail1) Or Not IsNothing(detail2) Or Not IsNothing(detail3) Then
                    btn_SyGuReviseButton.Enabled = True
                Else
                    btn_SyGuReviseButton.Enabled = False
                End If
                ' Resets the caption so a "単位数 確定" caption left by an earlier step 11 does not
                ' remain.
                btn_SyGuReviseButton.Text = "単位数 補正"
                icmb_Kasan_m1.Enabled = False
                icmb_Kasan_m2.Enabled = False
                icmb_Kasan_m3.Enabled = False
                ' Add-on selectors open only for service months from 201204 onward and only when
                ' IsOfficeSyoguksn is true, and each one also needs at least one item. For
                ' example, a service month of "201203" gives 201203 < 201204, so all three stay
                ' closed. CInt requires GetServiceYmm to return a numeric string.
                If (CInt(StyleInvoice.GetBasicInfo().GetServiceYmm()) >= 201204) And (IsOfficeSyoguksn()) And Not currentMode = PageMode.Reference Then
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
                ' Records step 0 for row i. flgTerminate is left unchanged, so the row's finished
                ' state is whatever an earlier step set.
                tableProcessTotal(i).process = 0
            Case 1
                ' Life insurance users skip the insurance claimed field and go straight to the
                ' public-expense amounts, so the row is recorded as step 2 rather than 1. For
                ' example, unit prices of 10, 0 and 0 open only the first claimed field, plus its
                ' user-weighted field when the first public expense is a burden type.
                If StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then
                    If total.GetPublicExpenseUnitPrice(1) <> 0 Then
                        inm_PublicExpenseAmountClaimed1.Enabled = True
                        ' The burden flag comes from the public expense found by the first basic
                        ' public expense's law number and the service month. Only burden types let
                        ' the user-weighted amount be edited.
                        If dController.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1).GetLawNo(), StyleInvoice.GetServiceYmm()).IsBurden Then
                            inm_PublicExpenseUserWeightedAmount1.Enabled = True
                        End If
                    End If

                    If total.GetPublicExpenseUnitPrice(2) <> 0 Then
                        inm_PublicExpenseAmountClaimed2.Enabled = True
                        If dController.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2).GetLawNo(), StyleInvoice.GetServiceYmm()).IsBurden Then
                            inm_PublicExpenseUserWeightedAmount2.Enabled = True
                        End If
                    End If
                    If total.GetPublicExpenseUnitPrice(3) <> 0 Then
                        inm_PublicExpenseAmountClaimed3.Enabled = True
                        If dController.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3).GetLawNo(), StyleInvoice.GetServiceYmm()).IsBurden Then
                            inm_PublicExpenseUserWeightedAmount3.Enabled = True
                        End If
                    End If
                    tableProcessTotal(i).process = 2
                Else
                    ' Rows with any nonzero public-expense unit price get btn_KReviseButton, and
                    ' all other rows get btn_FReviseButton. Non-life-insurance users edit the
                    ' insurance claimed amount in this step.
                    If IsPublicExpense(total) Then
                        btn_KReviseButton.Enabled = True
                    Else
                        btn_FReviseButton.Enabled = True
                    End If
                    inm_InsuranceAmountClaimed.Enabled = True
                    tableProcessTotal(i).process = 1
                End If

                ' btn_KinkyuTokutei follows IsTradingVolume for the invoice style number, whatever
                ' the user's insurance type.
                btn_KinkyuTokutei.Enabled = IsTradingVolume(StyleInvoice.GetBasicInfo().GetStyleNo())

                icmb_Kasan_m1.Enabled = False
                icmb_Kasan_m2.Enabled = False
                icmb_Kasan_m3.Enabled = False

                ' Step 1 marks the row finished, so EndedAutoCalc can count it toward opening the
                ' next or end button.
                tableProcessTotal(i).flgTerminate = True

            Case 2
                ' Each of the three public expenses opens its normal and trading-volume claimed
                ' fields separately, based on its own unit price. The matching user-weighted field
                ' also needs the burden flag.
                If total.GetPublicExpenseUnitPrice(1) <> 0 Then
                    inm_PublicExpenseAmountClaimed1.Enabled = True
                    If dController.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1).GetLawNo(), StyleInvoice.GetServiceYmm()).IsBurden Then
                        inm_PublicExpenseUserWeightedAmount1.Enabled = True
                    End If
                End If
                If total.GetPublicExpenseTradingVolumeUnitPrice(1) <> 0 Then
                    inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = True
                    If dController.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1).GetLawNo(), StyleInvoice.GetServiceYmm()).IsBurden Then
                        inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = True
                    End If
                End If
                If total.GetPublicExpenseUnitPrice(2) <> 0 Then
                    inm_PublicExpenseAmountClaimed2.Enabled = True
                    If dController.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2).GetLawNo(), StyleInvoice.GetServiceYmm()).IsBurden Then
                        inm_PublicExpenseUserWeightedAmount2.Enabled = True
                    End If
                End If
                If total.GetPublicExpenseTradingVolumeUnitPrice(2) <> 0 Then
                    inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = True
                    If dController.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2).GetLawNo(), StyleInvoice.GetServiceYmm()).IsBurden Then
                        inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = True
                    End If
                End If
                If total.GetPublicExpenseUnitPrice(3) <> 0 Then
                    inm_PublicExpenseAmountClaimed3.Enabled = True
                    If dController.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3).GetLawNo(), StyleInvoice.GetServiceYmm()).IsBurden Then
                        inm_PublicExpenseUserWeightedAmount3.Enabled = True
                    End If
                End If
                If total.GetPublicExpenseTradingVolumeUnitPrice(3) <> 0 Then
                    inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = True
                    If dController.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3).GetLawNo(), StyleInvoice.GetServiceYmm()).IsBurden Then
                        inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = True
                    End If
                End If
                ' For non-life-insurance users, the list and code selector are locked while the
                ' row is in step 2, and step 3 opens them again.
                If Not StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then
                    btn_FReviseButton.Enabled = True
                    spr_List.Enabled = False
                    icmb_Code.Enabled = False
                    tableProcessTotal(i).process = 2
                End If

                btn_KinkyuTokutei.Enabled = False


                ' Non-life-insurance rows are marked unfinished here, which keeps the next or end
                ' button closed until step 3. Life insurance rows keep their earlier flag.
                If Not StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then
                    tableProcessTotal(i).flgTerminate = False
                End If

            ' Step 3 reopens the list and code selector locked by step 2 and marks the row
            ' finished again.
            Case 3
                If IsPublicExpense(total) Then
                    btn_KReviseButton.Enabled = True
                End If
                inm_InsuranceUserWeightedAmount.Enabled = True
                inm_insuranceTradingVolumeUserWeightedAmount.Enabled = True
                tableProcessTotal(i).process = 3
                spr_List.Enabled = True
                icmb_Code.Enabled = True
                tableProcessTotal(i).flgTerminate = True
            ' Step 11 relies on the add-on selector states left by step 0. Only rows whose
            ' selector is currently open get their unit fields opened, and the selectors are
            ' closed only at the end of this step.
            Case 11
                btn_SyGuReviseButton.Text = "単位数 確定"
                btn_SyGuReviseButton.Enabled = True '単位数 確定

                ' The service list for the row's service kind code is read at indexes 0 to 2, one
                ' per public expense, so it must hold at least three entries for these casts to
                ' succeed.
                Dim serviceList As IList = StyleInvoice.GetUsePublicExpenseServiceList(total.GetServiceKindCode)
                Dim pes1 As PublicExpenseService = CType(serviceList(0), PublicExpenseService)
                Dim pes2 As PublicExpenseService = CType(serviceList(1), PublicExpenseService)
                Dim pes3 As PublicExpenseService = CType(serviceList(2), PublicExpenseService)
                ' For each add-on row whose selector is open, the insurance unit field opens only
                ' if that row's detail exists, and its background is set to white.
                If icmb_Kasan_m1.Enabled = True Then
                    inm_Hoken_KasanTani_m1.Enabled = Not IsNothing(detail1)
                End If
                If icmb_Kasan_m1.Enabled = True Then inm_Hoken_KasanTani_m1.BackColor = Color.White
                If icmb_Kasan_m2.Enabled = True Then
                    inm_Hoken_KasanTani_m2.Enabled = Not IsNothing(detail2)
                End If
                If icmb_Kasan_m2.Enabled = True Then inm_Hoken_KasanTani_m2.BackColor = Color.White
                If icmb_Kasan_m3.Enabled = True Then
                    inm_Hoken_KasanTani_m3.Enabled = Not IsNothing(detail3)
                End If
                If icmb_Kasan_m3.Enabled = True Then inm_Hoken_KasanTani_m3.BackColor = Color.White

                ' A public expense takes part only when it exists and has a non-empty law number.
                ' Otherwise its add-on fields stay closed with the light green color from the
                ' reset.
                If Not StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1) Is Nothing Then
                    Dim bpub As BasicPublicExpense = StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1)
                    If bpub.GetLawNo() <> String.Empty Then
                        ' When the public expense service has no details, its fields stay closed
                        ' and show silver. When it has details but the detail row is missing, they
                        ' show light green while closed.
                        Dim drc1 As Color = IIf(pes1.IsDetails(), DisableColor1, DisableColor2)
                        If icmb_Kasan_m1.Enabled = True Then
                            ' The field opens only when both the detail row exists and the service
                            ' allows details, and VB's And evaluates both sides. For example, if
                            ' detail1 is present but IsDetails is false, the field stays closed
                            ' and silver.
                            inm_Kouhi1_KasanTani_m1.Enabled = Not IsNothing(detail1) And pes1.IsDetails()
                        End If
                        If icmb_Kasan_m1.Enabled = True Then inm_Kouhi1_KasanTani_m1.BackColor = Color.White
                        If icmb_Kasan_m1.Enabled = True Then inm_Kouhi1_KasanTani_m1.DisabledBackColor = drc1
                        If icmb_Kasan_m2.Enabled = True Then
                            inm_Kouhi1_KasanTani_m2.Enabled = Not IsNothing(detail2) And pes1.IsDetails()
                        End If
                        If icmb_Kasan_m2.Enabled = True Then inm_Kouhi1_KasanTani_m2.BackColor = Color.White
                        If icmb_Kasan_m2.Enabled = True Then inm_Kouhi1_KasanTani_m2.DisabledBackColor = drc1
                        If icmb_Kasan_m3.Enabled = True Then
                            inm_Kouhi1_KasanTani_m3.Enabled = Not IsNothing(detail3) And pes1.IsDetails()
                        End If
                        If icmb_Kasan_m3.Enabled = True Then inm_Kouhi1_KasanTani_m3.BackColor = Color.White
                        If icmb_Kasan_m3.Enabled = True Then inm_Kouhi1_KasanTani_m3.DisabledBackColor = drc1
                    End If
                End If

                If Not StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2) Is Nothing Then
                    Dim bpub As BasicPublicExpense = StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2)
                    If bpub.GetLawNo() <> String.Empty Then
                        Dim drc2 As Color = IIf(pes2.IsDetails(), DisableColor1, DisableColor2)
                        If icmb_Kasan_m1.Enabled = True Then
                            inm_Kouhi2_KasanTani_m1.Enabled = Not IsNothing(detail1) And pes2.IsDetails()
                        End If
                        If icmb_Kasan_m1.Enabled = True Then inm_Kouhi2_KasanTani_m1.BackColor = Color.White
                        If icmb_Kasan_m1.Enabled = True Then inm_Kouhi2_KasanTani_m1.DisabledBackColor = drc2
                        If icmb_Kasan_m2.Enabled = True Then
                            inm_Kouhi2_KasanTani_m2.Enabled = Not IsNothing(detail2) And pes2.IsDetails()
                        End If
                        If icmb_Kasan_m2.Enabled = True Then inm_Kouhi2_KasanTani_m2.BackColor = Color.White
                        If icmb_Kasan_m2.Enabled = True Then inm_Kouhi2_KasanTani_m2.DisabledBackColor = drc2
                        If icmb_Kasan_m3.Enabled = True Then
                            inm_Kouhi2_KasanTani_m3.Enabled = Not IsNothing(detail3) And pes2.IsDetails()
                        End If
                        If icmb_Kasan_m3.Enabled = True Then inm_Kouhi2_KasanTani_m3.BackColor = Color.White
                        If icmb_Kasan_m3.Enabled = True Then inm_Kouhi2_KasanTani_m3.DisabledBackColor = drc2
                    End If
                End If

                If Not StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3) Is Nothing Then
                    Dim bpub As BasicPublicExpense = StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3)
                    If bpub.GetLawNo() <> String.Empty Then
                        Dim drc3 As Color = IIf(pes3.IsDetails(), DisableColor1, DisableColor2)
                        If icmb_Kasan_m1.Enabled = True Then
                            inm_Kouhi3_KasanTani_m1.Enabled = Not IsNothing(detail1) And pes3.IsDetails()
                        End If
                        If icmb_Kasan_m1.Enabled = True Then inm_Kouhi3_KasanTani_m1.BackColor = Color.White
                        If icmb_Kasan_m1.Enabled = True Then inm_Kouhi3_KasanTani_m1.DisabledBackColor = drc3
                        If icmb_Kasan_m2.Enabled = True Then
                            inm_Kouhi3_KasanTani_m2.Enabled = Not IsNothing(detail2) And pes3.IsDetails()
                        End If
                        If icmb_Kasan_m2.Enabled = True Then inm_Kouhi3_KasanTani_m2.BackColor = Color.White
                        If icmb_Kasan_m2.Enabled = True Then inm_Kouhi3_KasanTani_m2.DisabledBackColor = drc3
                        If icmb_Kasan_m3.Enabled = True Then
                            inm_Kouhi3_KasanTani_m3.Enabled = Not IsNothing(detail3) And pes3.IsDetails()
                        End If
                        If icmb_Kasan_m3.Enabled = True Then inm_Kouhi3_KasanTani_m3.BackColor = Color.White
                        If icmb_Kasan_m3.Enabled = True Then inm_Kouhi3_KasanTani_m3.DisabledBackColor = drc3
                    End If
                End If

                ' The selectors are closed last because every check above reads their Enabled
                ' state. Closing them earlier would leave every add-on field closed.
                icmb_Kasan_m1.Enabled = False
                icmb_Kasan_m2.Enabled = False
                icmb_Kasan_m3.Enabled = False

            ' Step 12 only switches the button back to its correction caption. The add-on fields
            ' stay closed from the reset.
            Case 12 '単位数補正
                btn_SyGuReviseButton.Text = "単位数 補正"
                btn_SyGuReviseButton.Enabled = True '単位数 補正
        End Select


    End Sub

    ''' <summary>
    ''' Returns True when any of the three public-expense unit prices or the three trading-volume
    ''' unit prices is nonzero. For example, all six zero gives False, while only trading-volume
    ''' price 2 equal to 5 gives True.
    ''' </summary>
    Private Function IsPublicExpense(ByVal total As TotalInfo) As Boolean
        If total.GetPublicExpenseUnitPrice(1) = 0 And total.GetPublicExpenseUnitPrice(2) = 0 And total.GetPublicExpenseUnitPrice(3) = 0 _
        And total.GetPublicExpenseTradingVolumeUnitPrice(1) = 0 And total.GetPublicExpenseTradingVolumeUnitPrice(2) = 0 And total.GetPublicExpenseTradingVolumeUnitPrice(3) = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Shows grp_TKRiyosyaFtnGaku only for service kind codes "21" and "24", and only when the
    ''' office service for that code and the service month reports IsSocialWelfareReduction. Every
    ''' other case hides it. The row used is the one selected in icmb_Code, whose SelectedIndex must
    ''' point into totalInfoList.
    ''' </summary>
    Private Sub SetSyahukuArea(ByVal i As Integer)
        If (CType(totalInfoList(icmb_Code.SelectedIndex), TotalInfo).GetServiceKindCode() = "21" OrElse _
            CType(totalInfoList(icmb_Code.SelectedIndex), TotalInfo).GetServiceKindCode() = "24") Then
            Dim con As New DataController()
            Dim offsrv As OfficeService = con.GetOfficeService(CType(totalInfoList(icmb_Code.SelectedIndex), TotalInfo).GetServiceKindCode(), StyleInvoice.GetBasicInfo().GetServiceYmm())
            If offsrv.IsSocialWelfareReduction() Then
                grp_TKRiyosyaFtnGaku.Visible = True
            Else
                grp_TKRiyosyaFtnGaku.Visible = False
            End If
        Else
            grp_TKRiyosyaFtnGaku.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' 移動ボタン制御処理
    ''' </summary>
    ''' <remarks>
    ''' 「次の利用者」または「終了」ボタンの活性状態を制御
    ''' 全利用者の「終了」フラグが為されている場合に活性状態とする
    ''' </remarks>
    Private Sub SetScreenSwitchControl()

        ' When maxPage is 3 the end button is controlled, otherwise the next button. Either one
        ' opens only when EndedAutoCalc reports every row finished.
        If maxPage = 3 Then
            ctrl_ScreenSwitchControl.btn_EndEnabled = EndedAutoCalc()
        Else
            ctrl_ScreenSwitchControl.btn_NextEnabled = EndedAutoCalc()
        End If

    End Sub

    ''' <summary>
    ''' Returns False at the first row whose flgTerminate is not set, and an empty tableProcessTotal
    ''' returns True. SetControlsEnableValue sets the flags in steps 1 and 3 and clears them in step
    ''' 2 for non-life-insurance users.
    ''' </summary>
    Private Function EndedAutoCalc() As Boolean
        For i As Integer = 0 To tableProcessTotal.Length - 1
            If Not tableProcessTotal(i).flgTerminate Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' The plan unit field is required for every service kind code except "31" and "81". How a
    ''' missing value is reported is left to UIDataValidator.CheckRequire.
    ''' </summary>
    Private Sub ValidateData1(ByVal i As Integer)
        If Not CType(totalInfoList(i), TotalInfo).GetServiceKindCode() = "31" And Not CType(totalInfoList(i), TotalInfo).GetServiceKindCode() = "81" Then
            UIDataValidator.CheckRequire(inm_IKeikakuTani)
        End If

    End Sub


#End Region
End Class
End Namespace
