Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports System.Drawing
Imports UI.Invoice.StyleInvoice
Imports Business.Invoice.TO
Imports UI.ConstController
Imports UI.Invoice.Common
Imports Business
Imports Business.Master.TO
Imports Business.Ledger.User.TO
Imports Business.Ledger.Insurance.TO
Imports Business.Ledger.Office.TO
Imports Business.Printing.Invoice
Imports Business.Printing
Imports Business.Ledger.User


Namespace UI.Invoice

    Partial Public Class SyukeiShisetsuControl
        Inherits System.Windows.Forms.UserControl

#Region "Processing"

        ''' <summary>
        ''' コントロールの使用設定
        ''' </summary>
        Private Sub SetControlsEnableValue(ByVal process As Integer, ByVal i As Integer)

            ' ctrlData is used only in steps 1 and 2, for the funder burden lookup.
            Dim ctrlData As Controller.Invoice.DataController = New Controller.Invoice.DataController


            ' i must be a valid index into totalInfoList and into entries 1 to 3 of each detail
            ' list. The items at i may be Nothing, which the checks below treat as no detail row
            ' for that slot.
            Dim info As TotalInfo = CType(totalInfoList.Item(i), TotalInfo)
            '明細情報(保険)
            Dim detailInfoHoken_m1 As Business.Invoice.TO.DetailInfo = CType(detailInfoList(1).Item(i), Business.Invoice.TO.DetailInfo)
            ' Row m2 reads index 2 of each detail list at the same row i. Index 0 is never read in
            ' this method, so add-on rows m1 to m3 map to list indices 1 to 3 in that order.
            Dim detailInfoHoken_m2 As Business.Invoice.TO.DetailInfo = CType(detailInfoList(2).Item(i), Business.Invoice.TO.DetailInfo)
            Dim detailInfoHoken_m3 As Business.Invoice.TO.DetailInfo = CType(detailInfoList(3).Item(i), Business.Invoice.TO.DetailInfo)
            '明細情報(中重訪問)
            Dim tktDetailInfoHoken_m1 As Business.Invoice.TO.DetailInfo = CType(tktDetailInfoList(1).Item(i), Business.Invoice.TO.DetailInfo)
            ' The Tkt entries are used only by step 11. Each one decides whether the Hoken and
            ' Kouhi TktKasanTani fields of its row can open, on top of the Tkt combo's state.
            Dim tktDetailInfoHoken_m2 As Business.Invoice.TO.DetailInfo = CType(tktDetailInfoList(2).Item(i), Business.Invoice.TO.DetailInfo)
            Dim tktDetailInfoHoken_m3 As Business.Invoice.TO.DetailInfo = CType(tktDetailInfoList(3).Item(i), Business.Invoice.TO.DetailInfo)
            '明細情報(基準適用加算)
            Dim baseDetailInfoHoken_m1 As Business.Invoice.TO.DetailInfo = CType(baseUpDetailInfoList(1).Item(i), Business.Invoice.TO.DetailInfo)
            ' The base entries gate the BaseKasanTani fields in step 11. Unlike the other two
            ' groups, those rows are picked by the base combo's text, not by whether the combo is
            ' enabled.
            Dim baseDetailInfoHoken_m2 As Business.Invoice.TO.DetailInfo = CType(baseUpDetailInfoList(2).Item(i), Business.Invoice.TO.DetailInfo)
            Dim baseDetailInfoHoken_m3 As Business.Invoice.TO.DetailInfo = CType(baseUpDetailInfoList(3).Item(i), Business.Invoice.TO.DetailInfo)
            ' canceledColor is built from the ARGB components 192, 255, 192. It is the disabled
            ' background put on every Kouhi add-on field in the reset below, and step 11 keeps it
            ' for funders whose service reports details.
            Dim canceledColor As Color = Color.FromArgb(192, 255, 192)
            ' Silver is applied only in step 11, as the disabled background of a configured funder
            ' whose service reports no details.
            Dim defaultColor As Color = Color.Silver

            '保険明細の入力項目-----------------------------
            '加算項目 单位数--------------------------------
            inm_Hoken_KasanTani_m1.Enabled = False
            ' Only the Kouhi columns take part in the colour rules. The Hoken field just above is
            ' only disabled, and this method never sets its DisabledBackColor.
            inm_Kouhi1_KasanTani_m1.Enabled = False
            inm_Kouhi2_KasanTani_m1.Enabled = False
            inm_Kouhi3_KasanTani_m1.Enabled = False
            ' The reset runs on every call, so it undoes any Silver that step 11 put on a funder
            ' column. A funder that is no longer configured therefore shows canceledColor again.
            ' BackColor is never reset, so White set by step 11 stays.
            inm_Kouhi1_KasanTani_m1.DisabledBackColor = canceledColor
            inm_Kouhi2_KasanTani_m1.DisabledBackColor = canceledColor
            inm_Kouhi3_KasanTani_m1.DisabledBackColor = canceledColor

            ' Rows m2 and m3 get the same reset. Every row must start locked because step 11 opens
            ' fields row by row and relies on the rows it skips staying locked.
            inm_Hoken_KasanTani_m2.Enabled = False
            inm_Kouhi1_KasanTani_m2.Enabled = False
            inm_Kouhi2_KasanTani_m2.Enabled = False
            inm_Kouhi3_KasanTani_m2.Enabled = False
            inm_Kouhi1_KasanTani_m2.DisabledBackColor = canceledColor
            inm_Kouhi2_KasanTani_m2.DisabledBackColor = canceledColor
            inm_Kouhi3_KasanTani_m2.DisabledBackColor = canceledColor

            inm_Hoken_KasanTani_m3.Enabled = False
            inm_Kouhi1_KasanTani_m3.Enabled = False
            inm_Kouhi2_KasanTani_m3.Enabled = False
            inm_Kouhi3_KasanTani_m3.Enabled = False
            inm_Kouhi1_KasanTani_m3.DisabledBackColor = canceledColor
            inm_Kouhi2_KasanTani_m3.DisabledBackColor = canceledColor
            inm_Kouhi3_KasanTani_m3.DisabledBackColor = canceledColor
            '加算項目 中重訪問住宅改修加算数--------------------------------
            inm_Hoken_TktKasanTani_m1.Enabled = False
            ' The Tkt group is reset in the same pattern as the unit group: the Hoken field and
            ' all three funder columns of each row are locked, and the funder columns get
            ' canceledColor.
            inm_Kouhi1_TktKasanTani_m1.Enabled = False
            inm_Kouhi2_TktKasanTani_m1.Enabled = False
            inm_Kouhi3_TktKasanTani_m1.Enabled = False
            inm_Kouhi1_TktKasanTani_m1.DisabledBackColor = canceledColor
            inm_Kouhi2_TktKasanTani_m1.DisabledBackColor = canceledColor
            inm_Kouhi3_TktKasanTani_m1.DisabledBackColor = canceledColor

            inm_Hoken_TktKasanTani_m2.Enabled = False
            inm_Kouhi1_TktKasanTani_m2.Enabled = False
            inm_Kouhi2_TktKasanTani_m2.Enabled = False
            inm_Kouhi3_TktKasanTani_m2.Enabled = False
            inm_Kouhi1_TktKasanTani_m2.DisabledBackColor = canceledColor
            inm_Kouhi2_TktKasanTani_m2.DisabledBackColor = canceledColor
            inm_Kouhi3_TktKasanTani_m2.DisabledBackColor = canceledColor

            inm_Hoken_TktKasanTani_m3.Enabled = False
            inm_Kouhi1_TktKasanTani_m3.Enabled = False
            inm_Kouhi2_TktKasanTani_m3.Enabled = False
            inm_Kouhi3_TktKasanTani_m3.Enabled = False
            inm_Kouhi1_TktKasanTani_m3.DisabledBackColor = canceledColor
            inm_Kouhi2_TktKasanTani_m3.DisabledBackColor = canceledColor
            inm_Kouhi3_TktKasanTani_m3.DisabledBackColor = canceledColor
            '加算項目 基準適用加算数--------------------------------
            inm_Hoken_BaseKasanTani_m1.Enabled = False
            ' The base group is reset the same way. In step 11 it is the only group whose fields
            ' can open while their combo is disabled, because base rows are chosen by combo text.
            inm_Kouhi1_BaseKasanTani_m1.Enabled = False
            inm_Kouhi2_BaseKasanTani_m1.Enabled = False
            inm_Kouhi3_BaseKasanTani_m1.Enabled = False
            inm_Kouhi1_BaseKasanTani_m1.DisabledBackColor = canceledColor
            inm_Kouhi2_BaseKasanTani_m1.DisabledBackColor = canceledColor
            inm_Kouhi3_BaseKasanTani_m1.DisabledBackColor = canceledColor

            inm_Hoken_BaseKasanTani_m2.Enabled = False
            inm_Kouhi1_BaseKasanTani_m2.Enabled = False
            inm_Kouhi2_BaseKasanTani_m2.Enabled = False
            inm_Kouhi3_BaseKasanTani_m2.Enabled = False
            inm_Kouhi1_BaseKasanTani_m2.DisabledBackColor = canceledColor
            inm_Kouhi2_BaseKasanTani_m2.DisabledBackColor = canceledColor
            inm_Kouhi3_BaseKasanTani_m2.DisabledBackColor = canceledColor

            inm_Hoken_BaseKasanTani_m3.Enabled = False
            inm_Kouhi1_BaseKasanTani_m3.Enabled = False
            inm_Kouhi2_BaseKasanTani_m3.Enabled = False
            inm_Kouhi3_BaseKasanTani_m3.Enabled = False
            inm_Kouhi1_BaseKasanTani_m3.DisabledBackColor = canceledColor
            inm_Kouhi2_BaseKasanTani_m3.DisabledBackColor = canceledColor
            inm_Kouhi3_BaseKasanTani_m3.DisabledBackColor = canceledColor
            '----------------------------------------------

            btn_KReviseButton.Enabled = False
            btn_FReviseButton.Enabled = False
            inm_InsuranceAmountClaimed.Enabled = False
            inm_InsuranceUserWeightedAmount.Enabled = False
            inm_PublicExpenseAmountClaimed1.Enabled = False
            inm_PublicExpenseUserWeightedAmount1.Enabled = False
            inm_PublicExpenseAmountClaimed2.Enabled = False
            inm_PublicExpenseUserWeightedAmount2.Enabled = False
            inm_PublicExpenseAmountClaimed3.Enabled = False
            inm_PublicExpenseUserWeightedAmount3.Enabled = False

            ' The trading-volume fields mirror the regular amount fields. Only steps 2 and 3 open
            ' any of them.
            inm_insuranceTradingVolumeAmountClaimed.Enabled = False
            inm_insuranceTradingVolumeUserWeightedAmount.Enabled = False
            inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = False
            inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = False
            inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = False
            inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = False
            inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = False
            inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = False
            '食費負担控除項目
            inm_foodCostUserWeightedTotal.Enabled = False
            ' Reference mode leaves only after every field above is locked, so the food-cost field
            ' stays disabled too. btn_SyGuReviseButton and the add-on combos are not set before
            ' this exit and keep their earlier state.
            If currentMode = PageMode.Reference Then
                Exit Sub
            End If

            ' Every edit-mode step reopens the food-cost field, including values that fall to Case
            ' Else.
            inm_foodCostUserWeightedTotal.Enabled = True
            ' process selects the step. Steps 0 to 3 write the stored step into
            ' tableProcessTotal(i), with the life-insurance exceptions noted below. Steps 11 and
            ' 12 work only on the unit-count button and the add-on fields. Any other value leaves
            ' everything as reset apart from the food-cost field.
            Select Case process
                ' Step 0 is the only step that locks all nine add-on combos before deciding which
                ' to reopen. Steps 1, 2, 3 and 12 leave any combo they do not open in the state an
                ' earlier call left it. Step 11 locks them only after reading their state.
                Case 0
                    ' The button opens when at least one of the three insurance detail entries
                    ' exists. With all three Nothing it stays locked.
                    If Not IsNothing(detailInfoHoken_m1) _
                        Or Not IsNothing(detailInfoHoken_m2) _
                        Or Not IsNothing(detailInfoHoken_m3) Then
                        '単数数確定ボタン使用可
                        btn_SyGuReviseButton.Enabled = True
                    Else
                        '単数数確定ボタン使用不可
                        btn_SyGuReviseButton.Enabled = False
                    End If
                    ' The text is set after the enable check, so the label reads 補正 whether or not
                    ' the button opened.
                    btn_SyGuReviseButton.Text = "単位数 補正"
                    '加算項目 单位数--------------------------------
                    icmb_Kasan_m1.Enabled = False
                    icmb_Kasan_m2.Enabled = False
                    icmb_Kasan_m3.Enabled = False
                    '加算項目 中重訪問住宅改修加算数----------------
                    icmb_TktKasan_m1.Enabled = False
                    icmb_TktKasan_m2.Enabled = False
                    icmb_TktKasan_m3.Enabled = False
                    '加算項目 基準適用加算数------------------------
                    icmb_BaseKasan_m1.Enabled = False
                    ' The base combos are locked here, and no step of this method enables them
                    ' again. Step 11 still reads their text to choose base rows.
                    icmb_BaseKasan_m2.Enabled = False
                    icmb_BaseKasan_m3.Enabled = False
                    '加算項目 单位数
                    If IsOfficeSyoguksn() And (currentMode <> PageMode.Reference) Then
                        ' Only rows whose combo has items are opened. A combo with no items stays
                        ' locked.
                        If icmb_Kasan_m1.Items.Count > 0 Then icmb_Kasan_m1.Enabled = True              '利用者負担加算(5%加算) 
                        If icmb_Kasan_m2.Items.Count > 0 Then icmb_Kasan_m2.Enabled = True
                        If icmb_Kasan_m3.Items.Count > 0 Then icmb_Kasan_m3.Enabled = True
                    End If
                    '加算項目 中重訪問住宅改修加算数
                    If IsOfficeTktSyoguksn() AndAlso currentMode <> PageMode.Reference Then
                        ' A Tkt row whose current selection is "加算なし" stays locked even when it
                        ' has items, so that choice cannot be changed in steps 0 or 1.
                        If icmb_TktKasan_m1.Items.Count > 0 AndAlso Not icmb_TktKasan_m1.Text.Equals("加算なし") Then icmb_TktKasan_m1.Enabled = True              '利用者負担加算(5%加算) 
                        ' Rows m2 and m3 follow the same rule as m1. Reference mode has already
                        ' returned above, so the mode test in these If lines always holds and the
                        ' office checks alone decide.
                        If icmb_TktKasan_m2.Items.Count > 0 AndAlso Not icmb_TktKasan_m2.Text.Equals("加算なし") Then icmb_TktKasan_m2.Enabled = True
                        If icmb_TktKasan_m3.Items.Count > 0 AndAlso Not icmb_TktKasan_m3.Text.Equals("加算なし") Then icmb_TktKasan_m3.Enabled = True
                    End If

                    ' Step 0 always records step 0, whatever the user type.
                    tableProcessTotal(i).process = 0
                ' Step 1 splits on the user's life-insurance flag. Life-insurance users get the
                ' funder claimed fields. Other users get one revise button and the insurance
                ' claimed amount.
                Case 1
                    btn_SyGuReviseButton.Text = "単位数 補正"
                    ' The flag comes from the shared basic info, not from info, so every row i of
                    ' the same user takes the same branch.
                    If StyleInvoice.GetBasicInfo().GetUser.IsLifeInsurance Then
                        ' Worked case: with funder unit prices 100, 0 and 50, slots 1 and 3 open
                        ' their claimed fields and slot 2 stays locked with no lookup. Each opened
                        ' slot then opens its user-weighted field only if the lookup reports
                        ' IsBurden.
                        If info.GetPublicExpenseUnitPrice(1) <> 0 Then
                            inm_PublicExpenseAmountClaimed1.Enabled = True
                            ' The user-weighted field opens only for a funder whose law number
                            ' resolves to IsBurden for the service month. The lookup runs only
                            ' when that slot's unit price is non-zero.
                            If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden Then inm_PublicExpenseUserWeightedAmount1.Enabled = True
                        End If
                        If info.GetPublicExpenseUnitPrice(2) <> 0 Then
                            inm_PublicExpenseAmountClaimed2.Enabled = True
                            If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden Then inm_PublicExpenseUserWeightedAmount2.Enabled = True
                        End If
                        If info.GetPublicExpenseUnitPrice(3) <> 0 Then
                            inm_PublicExpenseAmountClaimed3.Enabled = True
                            If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden Then inm_PublicExpenseUserWeightedAmount3.Enabled = True
                        End If
                        ' Life-insurance users record step 2 here even though step 1 was
                        ' requested, so the stored step can differ from the process argument.
                        tableProcessTotal(i).process = 2
                    Else
                        ' Exactly one revise button opens here: KRevise for a public-expense row,
                        ' FRevise otherwise. Both were locked by the reset, so the other one stays
                        ' locked.
                        If Me.IsPublicExpense(info) Then
                            btn_KReviseButton.Enabled = True
                        Else
                            btn_FReviseButton.Enabled = True
                        End If
                        ' Only non-life-insurance users get the insurance claimed amount in step
                        ' 1. For life-insurance users it stays locked from the reset.
                        inm_InsuranceAmountClaimed.Enabled = True
                        ' For non-life-insurance users the stored step matches the process
                        ' argument.
                        tableProcessTotal(i).process = 1
                    End If
                    '加算項目 单位数
                    If IsOfficeSyoguksn() And (currentMode <> PageMode.Reference) Then
                        ' Unlike step 0, step 1 does not lock the combos first. A combo with no
                        ' items, or an Office check that fails, leaves that combo in whatever
                        ' state an earlier call left it.
                        If icmb_Kasan_m1.Items.Count > 0 Then icmb_Kasan_m1.Enabled = True              '利用者負担加算(5%加算) 
                        If icmb_Kasan_m2.Items.Count > 0 Then icmb_Kasan_m2.Enabled = True
                        If icmb_Kasan_m3.Items.Count > 0 Then icmb_Kasan_m3.Enabled = True
                    End If
                    '加算項目 中重訪問住宅改修加算数
                    If IsOfficeTktSyoguksn() AndAlso currentMode <> PageMode.Reference Then
                        If icmb_TktKasan_m1.Items.Count > 0 AndAlso Not icmb_TktKasan_m1.Text.Equals("加算なし") Then icmb_TktKasan_m1.Enabled = True              '利用者負担加算(5%加算) 
                        If icmb_TktKasan_m2.Items.Count > 0 AndAlso Not icmb_TktKasan_m2.Text.Equals("加算なし") Then icmb_TktKasan_m2.Enabled = True
                        If icmb_TktKasan_m3.Items.Count > 0 AndAlso Not icmb_TktKasan_m3.Text.Equals("加算なし") Then icmb_TktKasan_m3.Enabled = True
                    End If
                    ' Step 1 marks the row terminated for both user types. Step 2 clears the flag
                    ' only for non-life-insurance users, and step 3 sets it again.
                    tableProcessTotal(i).flgTerminate = True
                ' Step 2 opens funder fields for every user type. The life-insurance flag decides
                ' only the revise button, the list lock, the stored step and the terminate flag.
                Case 2
                    ' Slot 1 uses the same price-then-IsBurden rule as the life-insurance branch
                    ' of step 1, with the trading-volume pair added below.
                    If info.GetPublicExpenseUnitPrice(1) <> 0 Then
                        inm_PublicExpenseAmountClaimed1.Enabled = True
                        ' The IsBurden lookup uses that funder's law number from the basic info
                        ' and the service month. Both are read again on each call rather than
                        ' cached.
                        If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden Then inm_PublicExpenseUserWeightedAmount1.Enabled = True
                    End If
                    ' Trading-volume fields are gated on their own unit price, independent of the
                    ' regular claimed amount. A funder with a regular price of 0 and a non-zero
                    ' trading-volume price gets only the trading-volume fields.
                    If info.GetPublicExpenseTradingVolumeUnitPrice(1) <> 0 Then
                        inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = True
                        ' The same lookup runs again for the trading-volume user-weighted field. A
                        ' funder with both prices non-zero is therefore looked up twice with the
                        ' same arguments.
                        If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden Then inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = True
                    End If

                    If info.GetPublicExpenseUnitPrice(2) <> 0 Then
                        inm_PublicExpenseAmountClaimed2.Enabled = True
                        If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden Then inm_PublicExpenseUserWeightedAmount2.Enabled = True
                    End If
                    If info.GetPublicExpenseTradingVolumeUnitPrice(2) <> 0 Then
                        inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = True
                        If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden Then inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = True
                    End If

                    If info.GetPublicExpenseUnitPrice(3) <> 0 Then
                        inm_PublicExpenseAmountClaimed3.Enabled = True
                        If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden Then inm_PublicExpenseUserWeightedAmount3.Enabled = True
                    End If
                    If info.GetPublicExpenseTradingVolumeUnitPrice(3) <> 0 Then
                        inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = True
                        If ctrlData.GetPublicExpense(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3).GetLawNo, StyleInvoice.GetServiceYmm).IsBurden Then inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = True
                    End If

                    ' Life-insurance users in step 2 get the funder fields but no revise button,
                    ' no list lock and no stored step.
                    If StyleInvoice.GetBasicInfo().GetUser.IsLifeInsurance = False Then
                        ' FRevise is the only revise button step 2 opens. KRevise stays locked
                        ' from the reset whatever IsPublicExpense would report.
                        btn_FReviseButton.Enabled = True
                        ' The list and code selector are locked in step 2 for non-life-insurance
                        ' users. Within this method only step 3 unlocks them again.
                        spr_List.Enabled = False
                        icmb_Code.Enabled = False
                        tableProcessTotal(i).process = 2
                    End If
                    ' These screen-switch buttons are enabled in step 2 for every user. This
                    ' method never disables them, not even in the reset at the top or in reference
                    ' mode.
                    ctrl_ScreenSwitchControl.btn_KinkyuEnabled = True
                    ctrl_ScreenSwitchControl.btn_TokuteiEnabled = True
                    ' For life-insurance users the terminate flag is left unchanged, so after step
                    ' 1 it remains True.
                    If StyleInvoice.GetBasicInfo().GetUser.IsLifeInsurance = False Then
                        tableProcessTotal(i).flgTerminate = False
                    End If

                ' Step 3 reverses step 2's lock for every user type. It reopens the list and code
                ' selector and marks the row terminated again.
                Case 3
                    ' Step 3 opens KRevise only for public-expense rows. Unlike step 1, it never
                    ' opens FRevise.
                    If Me.IsPublicExpense(info) Then
                        ' Whether KRevise opens depends on IsPublicExpense(info) for row i.
                        ' FRevise stays locked from the reset in step 3.
                        btn_KReviseButton.Enabled = True
                    End If
                    ' Step 3 opens only the insurance user-weighted amounts. Funder fields opened
                    ' in step 2 stay locked from the reset.
                    inm_InsuranceUserWeightedAmount.Enabled = True
                    inm_insuranceTradingVolumeUserWeightedAmount.Enabled = True
                    ' Step 3 stores 3 for every user type. Unlike steps 1 and 2, it has no
                    ' life-insurance split.
                    tableProcessTotal(i).process = 3
                    spr_List.Enabled = True
                    icmb_Code.Enabled = True
                    tableProcessTotal(i).flgTerminate = True
                ' Step 11 relies on the combo Enabled states left by an earlier call, normally
                ' step 0 or 1, because the reset at the top never touches the combos. A Kasan or
                ' Tkt unit field can open only in a row whose combo was enabled on entry.
                Case 11
                    ' Step 11 is the only step that labels the button "単位数 確定". Steps 0, 1 and 12
                    ' set it back to "単位数 補正", and steps 2 and 3 leave the text unchanged.
                    btn_SyGuReviseButton.Text = "単位数 確定"
                    ' The button is enabled here unconditionally, unlike step 0, which needs at
                    ' least one insurance detail entry.
                    btn_SyGuReviseButton.Enabled = True
                    ' The list is fetched by the row's service kind code, so the three funder
                    ' services belong to the service of totalInfoList item i.
                    Dim publicExpenses As IList = StyleInvoice.GetUsePublicExpenseServiceList(info.GetServiceKindCode())
                    ' Funder slot n is read at index n-1. All three entries are cast before any
                    ' funder check, so the list must hold at least three items even when fewer
                    ' funders are set.
                    Dim ExpenseService1 As PublicExpenseService = CType(publicExpenses(0), PublicExpenseService)
                    Dim ExpenseService2 As PublicExpenseService = CType(publicExpenses(1), PublicExpenseService)
                    Dim ExpenseService3 As PublicExpenseService = CType(publicExpenses(2), PublicExpenseService)

                    '保険単位数
                    '加算項目 单位数--------------------------------
                    If icmb_Kasan_m1.Enabled Then
                        ' Worked case: with icmb_Kasan_m1 enabled and detailInfoHoken_m1 Nothing,
                        ' the field stays disabled but its BackColor still turns White. Nothing in
                        ' this method sets BackColor back.
                        inm_Hoken_KasanTani_m1.Enabled = Not IsNothing(detailInfoHoken_m1)
                        inm_Hoken_KasanTani_m1.BackColor = Color.White
                    End If
                    If icmb_Kasan_m2.Enabled Then
                        inm_Hoken_KasanTani_m2.Enabled = Not IsNothing(detailInfoHoken_m2)
                        inm_Hoken_KasanTani_m2.BackColor = Color.White
                    End If
                    If icmb_Kasan_m3.Enabled Then
                        inm_Hoken_KasanTani_m3.Enabled = Not IsNothing(detailInfoHoken_m3)
                        inm_Hoken_KasanTani_m3.BackColor = Color.White
                    End If
                    '加算項目 中重訪問住宅改修加算数-----------------------------
                    If icmb_TktKasan_m1.Enabled Then
                        inm_Hoken_TktKasanTani_m1.Enabled = Not IsNothing(tktDetailInfoHoken_m1)
                        inm_Hoken_TktKasanTani_m1.BackColor = Color.White
                    End If
                    If icmb_TktKasan_m2.Enabled Then
                        inm_Hoken_TktKasanTani_m2.Enabled = Not IsNothing(tktDetailInfoHoken_m2)
                        inm_Hoken_TktKasanTani_m2.BackColor = Color.White
                    End If
                    If icmb_TktKasan_m3.Enabled Then
                        inm_Hoken_TktKasanTani_m3.Enabled = Not IsNothing(tktDetailInfoHoken_m3)
                        inm_Hoken_TktKasanTani_m3.BackColor = Color.White
                    End If
                    '加算項目 基準適用加算数
                    Dim baseKaM1 As Boolean = If(Not IsNothing(icmb_BaseKasan_m1.Items), icmb_BaseKasan_m1.Text.Equals("加算あり"), False)
                    Dim baseKaM2 As Boolean = If(Not IsNothing(icmb_BaseKasan_m2.Items), icmb_BaseKasan_m2.Text.Equals("加算あり"), False)
                    Dim baseKaM3 As Boolean = If(Not IsNothing(icmb_BaseKasan_m3.Items), icmb_BaseKasan_m3.Text.Equals("加算あり"), False)
                    If baseKaM1 Then
                        ' A base row with text 加算あり but a Nothing base detail entry keeps its
                        ' Hoken field locked, though its BackColor still turns White.
                        inm_Hoken_BaseKasanTani_m1.Enabled = Not IsNothing(baseDetailInfoHoken_m1)
                        inm_Hoken_BaseKasanTani_m1.BackColor = Color.White
                    End If
                    If baseKaM2 Then
                        inm_Hoken_BaseKasanTani_m2.Enabled = Not IsNothing(baseDetailInfoHoken_m2)
                        inm_Hoken_BaseKasanTani_m2.BackColor = Color.White
                    End If
                    If baseKaM3 Then
                        inm_Hoken_BaseKasanTani_m3.Enabled = Not IsNothing(baseDetailInfoHoken_m3)
                        inm_Hoken_BaseKasanTani_m3.BackColor = Color.White
                    End If
                    '----------------------------------------------

                    '公費単位数
                    If StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1) IsNot Nothing _
                        AndAlso Not StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1).GetLawNo = String.Empty Then
                        ' Worked case: a configured funder whose service IsDetails is False gets
                        ' its fields locked on a Silver background. An unconfigured funder keeps
                        ' canceledColor, so the two locked states look different on screen.
                        Dim kouhi1Color As Color = CType(IIf(ExpenseService1.IsDetails(), canceledColor, defaultColor), Color)
                        '加算項目 单位数--------------------------------
                        If icmb_Kasan_m1.Enabled Then
                            ' The field opens only when a detail row exists and the funder service
                            ' has details. And evaluates both sides, so IsDetails runs even when
                            ' the row is Nothing.
                            inm_Kouhi1_KasanTani_m1.Enabled = Not IsNothing(detailInfoHoken_m1) And ExpenseService1.IsDetails()
                            ' BackColor and DisabledBackColor are set even when the field stays
                            ' locked. In that case the field shows kouhi1Color: canceledColor if
                            ' the service has details, Silver otherwise.
                            inm_Kouhi1_KasanTani_m1.BackColor = Color.White
                            inm_Kouhi1_KasanTani_m1.DisabledBackColor = kouhi1Color
                        End If
                        If icmb_Kasan_m2.Enabled Then
                            inm_Kouhi1_KasanTani_m2.Enabled = Not IsNothing(detailInfoHoken_m2) And ExpenseService1.IsDetails()
                            inm_Kouhi1_KasanTani_m2.BackColor = Color.White
                            inm_Kouhi1_KasanTani_m2.DisabledBackColor = kouhi1Color
                        End If
                        If icmb_Kasan_m3.Enabled Then
                            inm_Kouhi1_KasanTani_m3.Enabled = Not IsNothing(detailInfoHoken_m3) And ExpenseService1.IsDetails()
                            inm_Kouhi1_KasanTani_m3.BackColor = Color.White
                            inm_Kouhi1_KasanTani_m3.DisabledBackColor = kouhi1Color
                        End If
                        '加算項目 中重訪問住宅改修加算数-----------------------------
                        If icmb_TktKasan_m1.Enabled Then
                            ' Funder 1's Tkt rows use the same rule, gated on the Tkt combo's
                            ' entry state and the Tkt detail entry of the same row.
                            inm_Kouhi1_TktKasanTani_m1.Enabled = Not IsNothing(tktDetailInfoHoken_m1) And ExpenseService1.IsDetails()
                            inm_Kouhi1_TktKasanTani_m1.BackColor = Color.White
                            inm_Kouhi1_TktKasanTani_m1.DisabledBackColor = kouhi1Color
                        End If
                        If icmb_TktKasan_m2.Enabled Then
                            inm_Kouhi1_TktKasanTani_m2.Enabled = Not IsNothing(tktDetailInfoHoken_m2) And ExpenseService1.IsDetails()
                            inm_Kouhi1_TktKasanTani_m2.BackColor = Color.White
                            inm_Kouhi1_TktKasanTani_m2.DisabledBackColor = kouhi1Color
                        End If
                        If icmb_TktKasan_m3.Enabled Then
                            inm_Kouhi1_TktKasanTani_m3.Enabled = Not IsNothing(tktDetailInfoHoken_m3) And ExpenseService1.IsDetails()
                            inm_Kouhi1_TktKasanTani_m3.BackColor = Color.White
                            inm_Kouhi1_TktKasanTani_m3.DisabledBackColor = kouhi1Color
                        End If
                        '加算項目 基準適用加算数-----------------------------
                        If baseKaM1 Then
                            ' Funder 1's base rows are gated on the baseKaM flags computed above,
                            ' not on any combo's Enabled state.
                            inm_Kouhi1_BaseKasanTani_m1.Enabled = Not IsNothing(baseDetailInfoHoken_m1) And ExpenseService1.IsDetails()
                            inm_Kouhi1_BaseKasanTani_m1.BackColor = Color.White
                            inm_Kouhi1_BaseKasanTani_m1.DisabledBackColor = kouhi1Color
                        End If
                        If baseKaM2 Then
                            inm_Kouhi1_BaseKasanTani_m2.Enabled = Not IsNothing(baseDetailInfoHoken_m2) And ExpenseService1.IsDetails()
                            inm_Kouhi1_BaseKasanTani_m2.BackColor = Color.White
                            inm_Kouhi1_BaseKasanTani_m2.DisabledBackColor = kouhi1Color
                        End If
                        If baseKaM3 Then
                            inm_Kouhi1_BaseKasanTani_m3.Enabled = Not IsNothing(baseDetailInfoHoken_m3) And ExpenseService1.IsDetails()
                            inm_Kouhi1_BaseKasanTani_m3.BackColor = Color.White
                            inm_Kouhi1_BaseKasanTani_m3.DisabledBackColor = kouhi1Color
                        End If
                    End If
                    '------------------

                    If StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2) IsNot Nothing _
                        AndAlso Not StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2).GetLawNo = String.Empty Then
                        ' Funder 2 repeats funder 1's logic with ExpenseService2 and kouhi2Color.
                        ' Its configuration test is independent, so funder 2's fields can open
                        ' while funder 1 is unconfigured.
                        Dim kouhi2Color As Color = CType(IIf(ExpenseService2.IsDetails(), canceledColor, defaultColor), Color)
                        '加算項目 单位数--------------------------------
                        If icmb_Kasan_m1.Enabled Then
                            inm_Kouhi2_KasanTani_m1.Enabled = Not IsNothing(detailInfoHoken_m1) And ExpenseService2.IsDetails()
                            inm_Kouhi2_KasanTani_m1.BackColor = Color.White
                            inm_Kouhi2_KasanTani_m1.DisabledBackColor = kouhi2Color
                        End If
                        If icmb_Kasan_m2.Enabled Then
                            inm_Kouhi2_KasanTani_m2.Enabled = Not IsNothing(detailInfoHoken_m2) And ExpenseService2.IsDetails()
                            inm_Kouhi2_KasanTani_m2.BackColor = Color.White
                            inm_Kouhi2_KasanTani_m2.DisabledBackColor = kouhi2Color
                        End If
                        If icmb_Kasan_m3.Enabled Then
                            inm_Kouhi2_KasanTani_m3.Enabled = Not IsNothing(detailInfoHoken_m3) And ExpenseService2.IsDetails()
                            inm_Kouhi2_KasanTani_m3.BackColor = Color.White
                            inm_Kouhi2_KasanTani_m3.DisabledBackColor = kouhi2Color
                        End If
                        '加算項目 中重訪問住宅改修加算数-----------------------------
                        If icmb_TktKasan_m1.Enabled Then
                            inm_Kouhi2_TktKasanTani_m1.Enabled = Not IsNothing(tktDetailInfoHoken_m1) And ExpenseService2.IsDetails()
                            inm_Kouhi2_TktKasanTani_m1.BackColor = Color.White
                            inm_Kouhi2_TktKasanTani_m1.DisabledBackColor = kouhi2Color
                        End If
                        If icmb_TktKasan_m2.Enabled Then
                            inm_Kouhi2_TktKasanTani_m2.Enabled = Not IsNothing(tktDetailInfoHoken_m2) And ExpenseService2.IsDetails()
                            inm_Kouhi2_TktKasanTani_m2.BackColor = Color.White
                            inm_Kouhi2_TktKasanTani_m2.DisabledBackColor = kouhi2Color
                        End If
                        If icmb_TktKasan_m3.Enabled Then
                            inm_Kouhi2_TktKasanTani_m3.Enabled = Not IsNothing(tktDetailInfoHoken_m3) And ExpenseService2.IsDetails()
                            inm_Kouhi2_TktKasanTani_m3.BackColor = Color.White
                            inm_Kouhi2_TktKasanTani_m3.DisabledBackColor = kouhi2Color
                        End If
                        '加算項目 基準適用加算数-----------------------------
                        If baseKaM1 Then
                            inm_Kouhi2_BaseKasanTani_m1.Enabled = Not IsNothing(baseDetailInfoHoken_m1) And ExpenseService2.IsDetails()
                            inm_Kouhi2_BaseKasanTani_m1.BackColor = Color.White
                            inm_Kouhi2_BaseKasanTani_m1.DisabledBackColor = kouhi2Color
                        End If
                        If baseKaM2 Then
                            inm_Kouhi2_BaseKasanTani_m2.Enabled = Not IsNothing(baseDetailInfoHoken_m2) And ExpenseService2.IsDetails()
                            inm_Kouhi2_BaseKasanTani_m2.BackColor = Color.White
                            inm_Kouhi2_BaseKasanTani_m2.DisabledBackColor = kouhi2Color
                        End If
                        If baseKaM3 Then
                            inm_Kouhi2_BaseKasanTani_m3.Enabled = Not IsNothing(baseDetailInfoHoken_m3) And ExpenseService2.IsDetails()
                            inm_Kouhi2_BaseKasanTani_m3.BackColor = Color.White
                            inm_Kouhi2_BaseKasanTani_m3.DisabledBackColor = kouhi2Color
                        End If
                    End If
                    '------------------

                    If StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3) IsNot Nothing _
                        AndAlso Not StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3).GetLawNo = String.Empty Then
                        ' Funder 3 follows the same pattern with ExpenseService3 and kouhi3Color.
                        ' An unconfigured funder 3 keeps the reset state of locked fields on
                        ' canceledColor.
                        Dim kouhi3Color As Color = CType(IIf(ExpenseService3.IsDetails(), canceledColor, defaultColor), Color)
                        '加算項目 单位数--------------------------------
                        If icmb_Kasan_m1.Enabled Then
                            inm_Kouhi3_KasanTani_m1.Enabled = Not IsNothing(detailInfoHoken_m1) And ExpenseService3.IsDetails()
                            inm_Kouhi3_KasanTani_m1.BackColor = Color.White
                            inm_Kouhi3_KasanTani_m1.DisabledBackColor = kouhi3Color
                        End If
                        If icmb_Kasan_m2.Enabled Then
                            inm_Kouhi3_KasanTani_m2.Enabled = Not IsNothing(detailInfoHoken_m2) And ExpenseService3.IsDetails()
                            inm_Kouhi3_KasanTani_m2.BackColor = Color.White
                            inm_Kouhi3_KasanTani_m2.DisabledBackColor = kouhi3Color
                        End If
                        If icmb_Kasan_m3.Enabled Then
                            inm_Kouhi3_KasanTani_m3.Enabled = Not IsNothing(detailInfoHoken_m3) And ExpenseService3.IsDetails()
                            inm_Kouhi3_KasanTani_m3.BackColor = Color.White
                            inm_Kouhi3_KasanTani_m3.DisabledBackColor = kouhi3Color
                        End If
                        '加算項目 中重訪問住宅改修加算数-----------------------------
                        If icmb_TktKasan_m1.Enabled Then
                            inm_Kouhi3_TktKasanTani_m1.Enabled = Not IsNothing(tktDetailInfoHoken_m1) And ExpenseService3.IsDetails()
                            inm_Kouhi3_TktKasanTani_m1.BackColor = Color.White
                            inm_Kouhi3_TktKasanTani_m1.DisabledBackColor = kouhi3Color
                        End If
                        If icmb_TktKasan_m2.Enabled Then
                            inm_Kouhi3_TktKasanTani_m2.Enabled = Not IsNothing(tktDetailInfoHoken_m2) And ExpenseService3.IsDetails()
                            inm_Kouhi3_TktKasanTani_m2.BackColor = Color.White
                            inm_Kouhi3_TktKasanTani_m2.DisabledBackColor = kouhi3Color
                        End If
                        If icmb_TktKasan_m3.Enabled Then
                            inm_Kouhi3_TktKasanTani_m3.Enabled = Not IsNothing(tktDetailInfoHoken_m3) And ExpenseService3.IsDetails()
                            inm_Kouhi3_TktKasanTani_m3.BackColor = Color.White
                            inm_Kouhi3_TktKasanTani_m3.DisabledBackColor = kouhi3Color
                        End If
                        '加算項目 基準適用加算数-----------------------------
                        If baseKaM1 Then
                            inm_Kouhi3_BaseKasanTani_m1.Enabled = Not IsNothing(baseDetailInfoHoken_m1) And ExpenseService3.IsDetails()
                            inm_Kouhi3_BaseKasanTani_m1.BackColor = Color.White
                            inm_Kouhi3_BaseKasanTani_m1.DisabledBackColor = kouhi3Color
                        End If
                        If baseKaM2 Then
                            inm_Kouhi3_BaseKasanTani_m2.Enabled = Not IsNothing(baseDetailInfoHoken_m2) And ExpenseService3.IsDetails()
                            inm_Kouhi3_BaseKasanTani_m2.BackColor = Color.White
                            inm_Kouhi3_BaseKasanTani_m2.DisabledBackColor = kouhi3Color
                        End If
                        If baseKaM3 Then
                            inm_Kouhi3_BaseKasanTani_m3.Enabled = Not IsNothing(baseDetailInfoHoken_m3) And ExpenseService3.IsDetails()
                            inm_Kouhi3_BaseKasanTani_m3.BackColor = Color.White
                            inm_Kouhi3_BaseKasanTani_m3.DisabledBackColor = kouhi3Color
                        End If
                    End If
                    '------------------

                    '加算項目 单位数--------------------------------
                    icmb_Kasan_m1.Enabled = False
                    icmb_Kasan_m2.Enabled = False
                    icmb_Kasan_m3.Enabled = False
                    '加算項目 中重訪問住宅改修加算数-----------------------------
                    icmb_TktKasan_m1.Enabled = False
                    icmb_TktKasan_m2.Enabled = False
                    icmb_TktKasan_m3.Enabled = False
                    '----------------------------------------------

                Case 12
                    ' Step 12 reopens only the button. Every add-on unit field stays locked from
                    ' the reset above. Steps 11 and 12 never update tableProcessTotal(i).process.
                    btn_SyGuReviseButton.Text = "単位数 補正"
                    ' The combos stay as the previous call left them. After step 11 they remain
                    ' locked until step 0 or 1 reopens them.
                    btn_SyGuReviseButton.Enabled = True

                ' Any other value falls through with only the food-cost field opened. The button,
                ' combos, list, code selector and stored step keep the state an earlier call left
                ' them in.
                Case Else

            End Select
        End Sub
#End Region

    End Class

End Namespace
