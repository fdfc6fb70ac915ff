' Runs the per-row workflow of an invoice totals screen. SetControlsEnableValue takes a stage code
' and a row index, enables only the amount fields and buttons that stage allows, and records the
' stage and a completion flag in tableProcessTotal for that row. The check and validate methods
' read the numeric inputs, validate them through InvoiceDataValidator, copy the enabled fields
' into the row's TotalInfo, then move the row to its next stage and recompute whether the end
' button may be used. totalInfoList, detailInfoList, tableProcessTotal and flgSyoguksnNothing are
' all indexed by the same row index, which callers take from icmb_Code.SelectedIndex. The
' addition-unit button switches between adjust and confirm according to its own caption text.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiGaibuRiyouGataControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "各処理ごと制御"

#Region "画面初期表示とその制御処理"

    ''' <summary>
    ''' Every amount field and button is disabled first, so each stage case only has to enable what
    ''' it allows; any control a case does not touch stays locked. Both list items are read before
    ''' the Reference-mode exit, so i must be a valid row index even when the screen is read-only.
    ''' </summary>
    Private Sub SetControlsEnableValue(ByVal process As Integer, ByVal i As Integer)

        Dim controller As New DataController
        Dim toTotalinfo As TotalInfo = CType(totalInfoList.Item(i), TotalInfo)
        Dim toDetailinfo As DetailInfo = CType(detailInfoList.Item(i), DetailInfo)

        ' Disabled background for addition-unit fields whose public-expense service has details;
        ' Silver marks slots without details, so the two cases look different while locked.
        Dim bakColorDisabled1 As Color = Color.FromArgb(CInt(&HC0), CInt(&HFF), CInt(&HC0))
        Dim bakColorDisabled2 As Color = Color.Silver


        btn_SyGuReviseButton.Enabled = False

        inm_Hoken_KasanTani.Enabled = False
        inm_Kouhi1_KasanTani.Enabled = False
        inm_Kouhi2_KasanTani.Enabled = False
        inm_Kouhi3_KasanTani.Enabled = False

        ' Resets the disabled colour, because the addition-unit stage may have set Silver on an
        ' earlier call.
        inm_Kouhi1_KasanTani.DisabledBackColor = bakColorDisabled1
        inm_Kouhi2_KasanTani.DisabledBackColor = bakColorDisabled1
        inm_Kouhi3_KasanTani.DisabledBackColor = bakColorDisabled1

        btn_AutoButton.Enabled = False
        btn_KReviseButton.Enabled = False
        btn_FReviseButton.Enabled = False

        inm_GaibuKyufuLimit.Enabled = False
        inm_InsuranceAmountClaimed.Enabled = False
        inm_InsuranceUserWeightedAmount.Enabled = False
        inm_PublicExpenseAmountClaimed1.Enabled = False
        inm_PublicExpenseUserWeightedAmount1.Enabled = False
        inm_PublicExpenseAmountClaimed2.Enabled = False
        inm_PublicExpenseUserWeightedAmount2.Enabled = False
        inm_PublicExpenseAmountClaimed3.Enabled = False
        inm_PublicExpenseUserWeightedAmount3.Enabled = False

        ' In Reference mode the screen stays fully locked and tableProcessTotal is not updated for
        ' the row.
        If currentMode = PageMode.Reference Then
            Exit Sub
        End If

        Select Case process
            Case ProcessSyukeiSienGaibuRiyouGata.AUTO

                btn_AutoButton.Enabled = True

                ' The adjust button is only usable when the row has detail information to adjust.
                If Not IsNothing(toDetailinfo) Then
                    btn_SyGuReviseButton.Enabled = True
                Else
                    btn_SyGuReviseButton.Enabled = False
                End If
                ' CheckProcess11 compares against this exact caption to choose the adjust branch,
                ' so the text must match there.
                btn_SyGuReviseButton.Text = "単位数 補正"

                If styleInvoice.ExistsExternalServiceDetail() Then
                    inm_GaibuKyufuLimit.Enabled = True
                End If
                tableProcessTotal(i).process = ProcessSyukeiSienGaibuRiyouGata.AUTO

            Case ProcessSyukeiSienGaibuRiyouGata.FIXED

                ' For life-insurance users the stage jumps straight to public-expense entry and is
                ' recorded as REVISES. Other users get the insurance claimed amount and one revise
                ' button, and the row is recorded as FIXED. In both cases the row is then marked
                ' as finished.
                If styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                    'グループホームの場合(全ての法定外公費入力)
                    If toTotalinfo.GetPublicExpenseUnitPrice(1) <> 0 Then
                        inm_PublicExpenseAmountClaimed1.Enabled = True
                        If controller.GetPublicExpense(styleInvoice.GetBasicInfo.GetBasicPublicExpense(BasicPublicExpense.SEQ1).GetLawNo, styleInvoice.GetServiceYmm()).IsBurden Then
                            inm_PublicExpenseUserWeightedAmount1.Enabled = True
                        End If
                    End If

                    If toTotalinfo.GetPublicExpenseUnitPrice(2) <> 0 Then
                        inm_PublicExpenseAmountClaimed2.Enabled = True
                        If controller.GetPublicExpense(styleInvoice.GetBasicInfo.GetBasicPublicExpense(BasicPublicExpense.SEQ2).GetLawNo, styleInvoice.GetServiceYmm()).IsBurden Then
                            inm_PublicExpenseUserWeightedAmount2.Enabled = True
                        End If
                    End If

                    If toTotalinfo.GetPublicExpenseUnitPrice(3) <> 0 Then
                        inm_PublicExpenseAmountClaimed3.Enabled = True
                        If controller.GetPublicExpense(styleInvoice.GetBasicInfo.GetBasicPublicExpense(BasicPublicExpense.SEQ3).GetLawNo, styleInvoice.GetServiceYmm()).IsBurden Then
                            inm_PublicExpenseUserWeightedAmount3.Enabled = True
                        End If
                    End If
                    tableProcessTotal(i).process = ProcessSyukeiSienGaibuRiyouGata.REVISES
                Else
                    ' IsPublicExpense decides which of the two revise buttons is offered.
                    If IsPublicExpense(toTotalinfo) Then
                        btn_KReviseButton.Enabled = True
                    Else
                        btn_FReviseButton.Enabled = True
                    End If
                    inm_InsuranceAmountClaimed.Enabled = True
                    tableProcessTotal(i).process = ProcessSyukeiSienGaibuRiyouGata.FIXED
                End If
                tableProcessTotal(i).flgTerminate = True

            ' Public-expense slots are enabled here with the same unit-price and IsBurden rules as
            ' the life-insurance branch of FIXED.
            Case ProcessSyukeiSienGaibuRiyouGata.REVISES
                If toTotalinfo.GetPublicExpenseUnitPrice(1) <> 0 Then
                    inm_PublicExpenseAmountClaimed1.Enabled = True
                    If controller.GetPublicExpense(styleInvoice.GetBasicInfo.GetBasicPublicExpense(BasicPublicExpense.SEQ1).GetLawNo, styleInvoice.GetServiceYmm()).IsBurden Then
                        inm_PublicExpenseUserWeightedAmount1.Enabled = True
                    End If
                End If

                If toTotalinfo.GetPublicExpenseUnitPrice(2) <> 0 Then
                    inm_PublicExpenseAmountClaimed2.Enabled = True
                    If controller.GetPublicExpense(styleInvoice.GetBasicInfo.GetBasicPublicExpense(BasicPublicExpense.SEQ2).GetLawNo, styleInvoice.GetServiceYmm()).IsBurden Then
                        inm_PublicExpenseUserWeightedAmount2.Enabled = True
                    End If
                End If

                If toTotalinfo.GetPublicExpenseUnitPrice(3) <> 0 Then
                    inm_PublicExpenseAmountClaimed3.Enabled = True
                    If controller.GetPublicExpense(styleInvoice.GetBasicInfo.GetBasicPublicExpense(BasicPublicExpense.SEQ3).GetLawNo, styleInvoice.GetServiceYmm()).IsBurden Then
                        inm_PublicExpenseUserWeightedAmount3.Enabled = True
                    End If
                End If

                ' For non-life-insurance users the spreadsheet and row combo are locked, so the
                ' row cannot change while it is being revised.
                If Not styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                    btn_FReviseButton.Enabled = True
                    spr_List.Enabled = False
                    icmb_Code.Enabled = False
                    tableProcessTotal(i).process = ProcessSyukeiSienGaibuRiyouGata.REVISES
                End If
                ' Clearing the flag makes EndedAutoCalc return False until the row reaches FIXES.
                ' For life-insurance users both the stage and the flag are left as they were.
                If Not styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                    tableProcessTotal(i).flgTerminate = False
                End If

            ' Final stage: the user-weighted insurance amount becomes editable, row selection is
            ' unlocked again, and the row counts as finished.
            Case ProcessSyukeiSienGaibuRiyouGata.FIXES
                If IsPublicExpense(toTotalinfo) Then
                    btn_KReviseButton.Enabled = True
                End If
                inm_InsuranceUserWeightedAmount.Enabled = True
                tableProcessTotal(i).process = ProcessSyukeiSienGaibuRiyouGata.FIXES
                spr_List.Enabled = True
                icmb_Code.Enabled = True
                tableProcessTotal(i).flgTerminate = True

            Case ProcessSyukeiSienGaibuRiyouGata.SYOGUEVAL
                ' The caption change makes the next click of this button take the confirm branch
                ' in CheckProcess11.
                btn_SyGuReviseButton.Text = "単位数 確定"
                btn_SyGuReviseButton.Enabled = True

                '使用した公費を取得
                Dim tmp As IList = styleInvoice.GetUsePublicExpenseServiceList(toTotalinfo.GetServiceKindCode)
                Dim tmp1 As PublicExpenseService = CType(tmp(0), PublicExpenseService)
                Dim tmp2 As PublicExpenseService = CType(tmp(1), PublicExpenseService)
                Dim tmp3 As PublicExpenseService = CType(tmp(2), PublicExpenseService)

                Dim tmpBasePublicExpense As BasicPublicExpense

                ' The insurance addition units are editable only when the row has detail
                ' information.
                inm_Hoken_KasanTani.Enabled = Not IsNothing(toDetailinfo)
                inm_Hoken_KasanTani.BackColor = Color.White

                Dim tmpColorDis1 As Color
                Dim tmpColorDis2 As Color
                Dim tmpColorDis3 As Color

                '公費
                If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(BasicPublicExpense.SEQ1) Is Nothing Then
                    tmpBasePublicExpense = styleInvoice.GetBasicInfo.GetBasicPublicExpense(BasicPublicExpense.SEQ1)
                    If tmpBasePublicExpense.GetLawNo <> String.Empty Then
                        tmpColorDis1 = CType(IIf(tmp1.IsDetails(), bakColorDisabled1, bakColorDisabled2), System.Drawing.Color)
                        ' Both operands of And are always evaluated. The field opens only when
                        ' detail information exists and the slot's service reports details.
                        inm_Kouhi1_KasanTani.Enabled = Not IsNothing(toDetailinfo) And (tmp1.IsDetails)
                        inm_Kouhi1_KasanTani.BackColor = Color.White
                        inm_Kouhi1_KasanTani.DisabledBackColor = tmpColorDis1
                    End If
                End If

                If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(BasicPublicExpense.SEQ2) Is Nothing Then
                    tmpBasePublicExpense = styleInvoice.GetBasicInfo.GetBasicPublicExpense(BasicPublicExpense.SEQ2)
                    If tmpBasePublicExpense.GetLawNo <> String.Empty Then
                        tmpColorDis2 = CType(IIf(tmp2.IsDetails(), bakColorDisabled1, bakColorDisabled2), System.Drawing.Color)
                        inm_Kouhi2_KasanTani.Enabled = Not IsNothing(toDetailinfo) And (tmp2.IsDetails)
                        inm_Kouhi2_KasanTani.BackColor = Color.White
                        inm_Kouhi2_KasanTani.DisabledBackColor = tmpColorDis2
                    End If
                End If

                If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(BasicPublicExpense.SEQ3) Is Nothing Then
                    tmpBasePublicExpense = styleInvoice.GetBasicInfo.GetBasicPublicExpense(BasicPublicExpense.SEQ3)
                    If tmpBasePublicExpense.GetLawNo <> String.Empty Then
                        tmpColorDis3 = CType(IIf(tmp3.IsDetails(), bakColorDisabled1, bakColorDisabled2), System.Drawing.Color)
                        inm_Kouhi3_KasanTani.Enabled = Not IsNothing(toDetailinfo) And (tmp3.IsDetails)
                        inm_Kouhi3_KasanTani.BackColor = Color.White
                        inm_Kouhi3_KasanTani.DisabledBackColor = tmpColorDis3
                    End If
                End If

            ' Only restores the caption. In CheckProcess11 this case is followed by AUTO, which
            ' resets every control again.
            Case ProcessSyukeiSienGaibuRiyouGata.CANCEL
                btn_SyGuReviseButton.Text = "単位数 補正"
                btn_SyGuReviseButton.Enabled = True
        End Select

    End Sub
#End Region

#Region "自動計算"
    ''' <summary>
    ''' 公費適用区分を判定します
    ''' </summary>
    ''' <param name="toTotalinfo">判定するデータ</param>
    ''' <returns>公費対象判定</returns>
    ''' <remarks></remarks>
    Private Function IsPublicExpense(ByVal toTotalinfo As TotalInfo) As Boolean
        ' Returns True when any of the six prices is nonzero. For example, unit prices 0, 0, 0
        ' with trading-volume unit price 2 equal to 5 gives True. Because And does not
        ' short-circuit, all six getters are always called.
        If toTotalinfo.GetPublicExpenseUnitPrice(1) = 0 And toTotalinfo.GetPublicExpenseUnitPrice(2) = 0 And toTotalinfo.GetPublicExpenseUnitPrice(3) = 0 And
            toTotalinfo.GetPublicExpenseTradingVolumeUnitPrice(1) = 0 And toTotalinfo.GetPublicExpenseTradingVolumeUnitPrice(2) = 0 And toTotalinfo.GetPublicExpenseTradingVolumeUnitPrice(3) = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 自動計算が完了しているかチェックします
    ''' </summary>
    ''' <returns>完了ならtrue / 未了ならfalse</returns>
    ''' <remarks></remarks>
    Private Function EndedAutoCalc() As Boolean
        ' True only when every row has finished. An empty table also returns True.
        For i As Integer = 0 To tableProcessTotal.Length - 1
            If Not tableProcessTotal(i).flgTerminate Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' 利用者負担額を自動計算します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalcInsuranceUserWeightedAmount()
        ' The result is floor(unit price × total units) minus the insurance claimed amount and all
        ' six public-expense amounts. A blank field counts as 0 because Nothing converts to 0 in
        ' CLng. For example, unit price 10.5 and 1000 units give 10500; subtracting claimed 9450
        ' and public claimed 500 gives 550. IIf evaluates both branches, so each Value is read
        ' even when its text is blank.
        inm_InsuranceUserWeightedAmount.Value = System.Math.Floor(CDbl(lbl_UnitPrice.Text) * CLng(lbl_totalUnitage.Text)) - CLng(IIf(inm_InsuranceAmountClaimed.Text = "", Nothing, inm_InsuranceAmountClaimed.Value)) - CLng(IIf(inm_PublicExpenseAmountClaimed1.Text = "", Nothing, inm_PublicExpenseAmountClaimed1.Value)) - CLng(IIf(inm_PublicExpenseAmountClaimed2.Text = "", Nothing, inm_PublicExpenseAmountClaimed2.Value)) - CLng(IIf(inm_PublicExpenseAmountClaimed3.Text = "", Nothing, inm_PublicExpenseAmountClaimed3.Value)) - CLng(IIf(inm_PublicExpenseUserWeightedAmount1.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount1.Value)) - CLng(IIf(inm_PublicExpenseUserWeightedAmount2.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount2.Value)) - CLng(IIf(inm_PublicExpenseUserWeightedAmount3.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount3.Value))
    End Sub

#End Region

#Region "フォーカス処理"
    ''' <summary>
    ''' フォーカスは入力可能な金額項目に自動で移る
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetFocasInputArea()
        ' Focus goes to the first enabled field in this fixed order, which follows the on-screen
        ' entry order. If none is enabled, focus does not move.
        If inm_GaibuKyufuLimit.Enabled Then
            inm_GaibuKyufuLimit.Focus()
        ElseIf inm_InsuranceAmountClaimed.Enabled Then
            inm_InsuranceAmountClaimed.Focus()
        ElseIf inm_InsuranceUserWeightedAmount.Enabled Then
            inm_InsuranceUserWeightedAmount.Focus()
        ElseIf inm_PublicExpenseAmountClaimed1.Enabled Then
            inm_PublicExpenseAmountClaimed1.Focus()
        ElseIf inm_PublicExpenseUserWeightedAmount1.Enabled Then
            inm_PublicExpenseUserWeightedAmount1.Focus()
        ElseIf inm_PublicExpenseAmountClaimed2.Enabled Then
            inm_PublicExpenseAmountClaimed2.Focus()
        ElseIf inm_PublicExpenseUserWeightedAmount2.Enabled Then
            inm_PublicExpenseUserWeightedAmount2.Focus()
        ElseIf inm_PublicExpenseAmountClaimed3.Enabled Then
            inm_PublicExpenseAmountClaimed3.Focus()
        ElseIf inm_PublicExpenseUserWeightedAmount3.Enabled Then
            inm_PublicExpenseUserWeightedAmount3.Focus()
        End If
    End Sub

#End Region

    '自動計算処理中までのデータ取得
#Region "自動計算"
#Region "チェック処理"
    ''' <summary>
    ''' Runs the automatic calculation for row i. It stores the external limit, optionally
    ''' recalculates detail info, recalculates the totals and writes them back to the list. It then
    ''' refreshes the display, moves the row to FIXED, marks it calculated in the spreadsheet,
    ''' updates the end button and reports the calculation status.
    ''' </summary>
    Private Sub CheckProcess1(ByVal i As Integer)
        Dim ToTotalinfo As TotalInfo = CType(totalInfoList.Item(i), TotalInfo)
        Dim ToDetailinfo As DetailInfo = CType(detailInfoList.Item(i), DetailInfo)

        ' The limit is stored before CalcTotalInfo so the calculation uses the value just entered.
        ToTotalinfo.SetExternalSupplyUpperBound(CLng(inm_GaibuKyufuLimit.Value))

        '画面で外部利用型情報が存在する場合
        If styleInvoice.ExistsExternalServiceDetail() And IsReCalcSyoguksn() Then
            styleInvoice.CalcDetailInfoForSyoguksnPtn3(ToTotalinfo, styleInvoice.GetBasicInfo, ToDetailinfo)
            Me.SetDataToControl3(i)
            If Not IsNothing(ToDetailinfo) Then
                MessageBoxViewer.ShowDialog("I017")
            End If
            Me.SetDataToControl1(i)
        End If

        ToTotalinfo = styleInvoice.CalcTotalInfo(ToTotalinfo, ToDetailinfo)

        ' The returned object replaces the list entry, so later reads and SetInputDataToTO1 work
        ' on the recalculated totals.
        totalInfoList.Item(i) = ToTotalinfo

        SetDataToControl2(i)

        SetControlsEnableValue(ProcessSyukeiSienGaibuRiyouGata.FIXED, i)

        ' Uses the combo's selected index rather than i, so callers must pass the selected row.
        spr_List_Sheet1.Cells(icmb_Code.SelectedIndex, 2).Value = "○" '計算完了チェックボックスを"○"にする

        ctrl_ScreenSwitchControl.btn_EndEnabled = EndedAutoCalc()

        ' Status 1 shows N078 and status 2 shows N079. Any other status shows no message.
        Select Case ToTotalinfo.GetCalcStatus()
            Case 1
                MessageBoxViewer.ShowDialog("N078")
            Case 2
                MessageBoxViewer.ShowDialog("N079")
        End Select

    End Sub

#End Region

#Region "固定化処理"
    ''' <summary>
    ''' If the validator throws, the copy into the TotalInfo is skipped and the row keeps its
    ''' previous values.
    ''' </summary>
    Private Sub ValidateData2(ByVal i As Integer)
        InvoiceDataValidator.CheckInsuranceAmountClaimed(inm_InsuranceAmountClaimed, CLng(lbl_totalUnitage.Text), CDbl(lbl_UnitPrice.Text), 0, "")
        SetInputDataToTO1(i)
    End Sub

    ''' <summary>
    ''' Moves the row to REVISES. For non-life-insurance users this clears the finished flag, so the
    ''' end button is disabled again.
    ''' </summary>
    Private Sub CheckProcess2(ByVal i As Integer)
        SetControlsEnableValue(ProcessSyukeiSienGaibuRiyouGata.REVISES, i)

        ctrl_ScreenSwitchControl.btn_EndEnabled = EndedAutoCalc()
    End Sub

    Private Sub ValidateData3(ByVal i As Integer)
        ' Checks the public-expense amounts against the insurance claimed amount and total units ×
        ' unit price before they are copied.
        InvoiceDataValidator.CheckExpenseAmountClaimed(inm_PublicExpenseAmountClaimed1, inm_PublicExpenseUserWeightedAmount1, inm_PublicExpenseAmountClaimed2, inm_PublicExpenseUserWeightedAmount2, inm_PublicExpenseAmountClaimed3, inm_PublicExpenseUserWeightedAmount3, inm_InsuranceAmountClaimed, CLng(lbl_totalUnitage.Text), CDbl(lbl_UnitPrice.Text), 0, "")
        SetInputDataToTO1(i)
    End Sub

    ''' <summary>
    ''' Moves the row to FIXES, which marks it finished, so the end button may become enabled.
    ''' </summary>
    Private Sub CheckProcess3(ByVal i As Integer)
        SetControlsEnableValue(ProcessSyukeiSienGaibuRiyouGata.FIXES, i)

        ctrl_ScreenSwitchControl.btn_EndEnabled = EndedAutoCalc()
    End Sub

    Private Sub ValidateData4(ByVal i As Integer)
        InvoiceDataValidator.CheckInsuranceUserWeightedAmount(inm_InsuranceUserWeightedAmount, inm_InsuranceAmountClaimed, CLng(lbl_totalUnitage.Text), CDbl(lbl_UnitPrice.Text), 0, "")
        SetInputDataToTO1(i)
    End Sub

    ''' <summary>
    ''' Validates all eight amount fields together against total units × unit price, then copies the
    ''' enabled ones.
    ''' </summary>
    Private Sub ValidateDataAll(ByVal i As Integer)
        InvoiceDataValidator.CheckAmount(inm_InsuranceAmountClaimed, inm_InsuranceUserWeightedAmount, inm_PublicExpenseAmountClaimed1, inm_PublicExpenseUserWeightedAmount1, inm_PublicExpenseAmountClaimed2, inm_PublicExpenseUserWeightedAmount2, inm_PublicExpenseAmountClaimed3, inm_PublicExpenseUserWeightedAmount3, CLng(lbl_totalUnitage.Text), CDbl(lbl_UnitPrice.Text), 0, "")
        SetInputDataToTO1(i)
    End Sub

#End Region

#End Region

#Region "各項目のセットデータ"
    '画面上よりバインドオブジェクトへのデータセットの定型文
    'バインドオブジェクト.ｾｯﾄﾒｿｯﾄﾞ(CLng(画面項目.Value))
    Private Sub SetInputDataToTO1(ByVal i As Integer)
        ' Only enabled fields are copied, so values that are shown but locked at the current stage
        ' are never written back. Each public-expense value is stored under its own SEQ slot.
        Dim tobj As TotalInfo = CType(totalInfoList.Item(i), TotalInfo)
        If inm_InsuranceAmountClaimed.Enabled Then
            tobj.SetInsuranceAmountClaimed(CLng(inm_InsuranceAmountClaimed.Value))
        End If
        If inm_InsuranceUserWeightedAmount.Enabled Then
            tobj.SetInsuranceUserWeightedAmount(CLng(inm_InsuranceUserWeightedAmount.Value))
        End If
        If inm_PublicExpenseAmountClaimed1.Enabled Then
            tobj.SetPublicExpenseAmountClaimed(CLng(inm_PublicExpenseAmountClaimed1.Value), BasicPublicExpense.SEQ1)
        End If
        If inm_PublicExpenseUserWeightedAmount1.Enabled Then
            tobj.SetPublicExpenseUserWeightedAmount(CLng(inm_PublicExpenseUserWeightedAmount1.Value), BasicPublicExpense.SEQ1)
        End If
        If inm_PublicExpenseAmountClaimed2.Enabled Then
            tobj.SetPublicExpenseAmountClaimed(CLng(inm_PublicExpenseAmountClaimed2.Value), BasicPublicExpense.SEQ2)
        End If
        If inm_PublicExpenseUserWeightedAmount2.Enabled Then
            tobj.SetPublicExpenseUserWeightedAmount(CLng(inm_PublicExpenseUserWeightedAmount2.Value), BasicPublicExpense.SEQ2)
        End If
        If inm_PublicExpenseAmountClaimed3.Enabled Then
            tobj.SetPublicExpenseAmountClaimed(CLng(inm_PublicExpenseAmountClaimed3.Value), BasicPublicExpense.SEQ3)
        End If
        If inm_PublicExpenseUserWeightedAmount3.Enabled Then
            tobj.SetPublicExpenseUserWeightedAmount(CLng(inm_PublicExpenseUserWeightedAmount3.Value), BasicPublicExpense.SEQ3)
        End If
    End Sub
#End Region

#Region "スプレッドダブルクリックしてもセルが編集モードにならないように"
    ''' <summary>
    ''' Cancelling the event keeps the list read-only, because rows are chosen only for navigation.
    ''' </summary>
    Private Sub spr_List_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_List.CellDoubleClick
        '編集モードを開始させない.
        e.Cancel = True
    End Sub
#End Region

#Region "詳細情報を確認"
    'サービス提供の内容に初期登録された総事業所に対して詳細情報がない場合
    Private Sub CheckSyoguksnService()
        ' Shows message N158 once per row when that row has no detail information but the office
        ' service's GetSyogukaizen is "2" to "5". Read-only screens are skipped.
        If currentMode = PageMode.Reference Then
            Exit Sub
        End If

        Dim toBasicinfo As BasicInfo = styleInvoice.GetBasicInfo()
        Dim toTotalinfo As TotalInfo = CType(totalInfoList.Item(icmb_Code.SelectedIndex), TotalInfo)
        Dim toDetailinfo As DetailInfo = CType(detailInfoList.Item(icmb_Code.SelectedIndex), DetailInfo)

        Dim toService As OfficeService = toBasicinfo.GetOffice.GetOfficeService(toTotalinfo.GetServiceKindCode, toBasicinfo.GetServiceYmm)

        '対象年月が201204以降の場合
        If CInt(toBasicinfo.GetServiceYmm) < 201204 Then Exit Sub

        '画面初期化時に全てtrueにするフラグの初期化
        If CType(flgScreenInitialize.Item(icmb_Code.SelectedIndex), Boolean) Then
            flgSyoguksnNothing.Clear()
            For i As Integer = 0 To totalInfoList.Count - 1
                flgSyoguksnNothing.Add(True)
            Next
        End If

        '処遇改善が2~5の場合
        If toService.GetSyogukaizen = "2" Or toService.GetSyogukaizen = "3" Or
            toService.GetSyogukaizen = "4" Or toService.GetSyogukaizen = "5" Then
            Dim tmp As Boolean
            tmp = CType(flgSyoguksnNothing.Item(icmb_Code.SelectedIndex), Boolean)

            ' After the message the row's flag is cleared, so changing rows and returning does not
            ' repeat it until the flags are reset.
            If IsNothing(toDetailinfo) And tmp Then
                MessageBoxViewer.ShowDialog("N158")
                flgSyoguksnNothing.Item(icmb_Code.SelectedIndex) = False
            End If
        End If
    End Sub
#End Region

#Region "単位数 補正/確定ボタン押下時処理"

    Private Sub btn_SyGuReviseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SyGuReviseButton.Click
        ' On an InvalidDataException the message uses the exception's code and parameters, and
        ' focus moves to the offending control if one is given. Focus moves to the insurance
        ' addition units only when no exception occurs.
        Try
            CheckProcess11(icmb_Code.SelectedIndex)
            '保険の加算単位数にフォーカスを移動する
            inm_Hoken_KasanTani.Focus()

        Catch exInvalid As InvalidDataException
            MessageBoxViewer.ShowDialog(exInvalid.GetCode(), exInvalid.GetParams())
            If Not (exInvalid.GetControl() Is Nothing) Then
                exInvalid.GetControl().Focus()
            End If
        Catch exValid As InvoiceException
            MessageBoxViewer.ShowWarningDialog(exValid)
        Catch exOther As Exception
            MessageBoxViewer.ShowErrorDialog(exOther)
        End Try

    End Sub

    ''' <summary>
    ''' The button caption selects the action. "単位数 補正" opens the addition-unit fields through
    ''' SYOGUEVAL; any other caption validates through ValidateData12 and then closes them again.
    ''' </summary>
    Private Sub CheckProcess11(ByVal i As Integer)
        Dim toTotalinfo As TotalInfo = CType(Me.totalInfoList.Item(i), TotalInfo)
        If btn_SyGuReviseButton.Text = "単位数 補正" Then
            '補正
            SetControlsEnableValue(ProcessSyukeiSienGaibuRiyouGata.SYOGUEVAL, i)
        Else
            '確定
            ValidateData12(i)

            ' CANCEL restores the caption, then AUTO relocks every field and re-enables the
            ' AUTO-stage controls. AUTO rewrites the row's stage but leaves its finished flag
            ' unchanged. If ValidateData12 throws, neither call runs and the fields stay open.
            SetControlsEnableValue(ProcessSyukeiSienGaibuRiyouGata.CANCEL, i)
            SetControlsEnableValue(ProcessSyukeiSienGaibuRiyouGata.AUTO, i)

            'セット計算処理
            SetDataToControl1(icmb_Code.SelectedIndex)
        End If
    End Sub

#End Region
#End Region

End Class
End Namespace
