' Calculates and validates the per-row invoice breakdown on this control. Each row index i
' addresses the same slot in totalInfoList, detailInfoList, tktDetailInfoList,
' baseUpDetailInfoList and flgSyoguksnNothing, and is usually icmb_Code.SelectedIndex. Screen
' values reach the TotalInfo objects in three ways: the focus-change validators, which copy
' enabled fields after their check; the automatic recalculation, which also rebuilds the three
' addition detail rows and the totals; and the unit-correction button, which toggles between
' opening the addition-unit fields and validating them. The presence checks compare the service
' year-month as YYYYMM strings and use flgSyoguksnNothing so that most warnings appear only once
' per row.
Option Strict On

Imports UI.Common
Imports UI.Common.ExceptionHelper
Imports UI.Common.FileUtility
Imports UI.Common.DateUtility
Imports UI.Common.ApplicationInfo
Imports UI.Common.ValidateUtility
Imports UI.Resources
Imports UI.Common.User
Imports UI.Logging

Imports Business.Common
Imports Business.Common.Resources
Imports Business.Common.Invoice
Imports Business.Master
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MUser
Imports Business.Master.TO
Imports Business.Invoice.TO
Imports Business.Invoice


Namespace UI.Invoice
Partial Public Class SyukeiGaibuRiyouGataControl
    Inherits UserControl
    Implements IInvoiceDataOperation

#Region "個別計算欄の計算（計算ボタンクリック時）"

#Region "自社保険金請求額算出"
    ''' <summary>
    ''' Own-company amount is the floor of unit price times total units, less the insurance claim
    ''' and the three public-expense claims and three public-expense burdens. A blank field gives
    ''' Nothing, which CLng turns into 0. IIf evaluates both branches, so each Value is read even
    ''' when its text is blank, and only the choice of result depends on the text. Example: 10.72 ×
    ''' 1234 = 13228.48, floored to 13228; less an insurance claim of 11905 with the rest blank,
    ''' this gives 1323.
    ''' </summary>
    Private Sub CalcInsuranceUserWeightedAmount()
        '自社計上金額=(◆単位数単価*合計単位数)-保険金請求額-公費請求額1-公費請求額2-公費請求額3-公費引受額1-公費引受額2-公費引受額3

        inm_InsuranceUserWeightedAmount.Text = _
                                          CDec(Math.Floor(CDbl(lbl_UnitPrice.Text) * CLng(lbl_totalUnitage.Text)) - _
                                          CLng(IIf(inm_InsuranceAmountClaimed.Text = "", Nothing, inm_InsuranceAmountClaimed.Value)) - _
                                          CLng(IIf(inm_PublicExpenseAmountClaimed1.Text = "", Nothing, inm_PublicExpenseAmountClaimed1.Value)) - _
                                          CLng(IIf(inm_PublicExpenseAmountClaimed2.Text = "", Nothing, inm_PublicExpenseAmountClaimed2.Value)) - _
                                          CLng(IIf(inm_PublicExpenseAmountClaimed3.Text = "", Nothing, inm_PublicExpenseAmountClaimed3.Value)) - _
                                          CLng(IIf(inm_PublicExpenseUserWeightedAmount1.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount1.Value)) - _
                                          CLng(IIf(inm_PublicExpenseUserWeightedAmount2.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount2.Value)) - _
                                          CLng(IIf(inm_PublicExpenseUserWeightedAmount3.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount3.Value))).ToString()

    End Sub
#End Region

#End Region


#Region "フォーカス操作"

    ''' <summary>
    ''' 請求内訳データ入力欄のフォーカス取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetFocasInputArea()
        ' Focus goes to the first enabled field in this fixed order: limit, insurance claim, own
        ' amount, then each public-expense claim and burden pair 1 to 3. If none is enabled, focus
        ' stays where it is.
        If inm_GaibuKyufuLimit.Enabled = True Then
            Me.inm_GaibuKyufuLimit.Focus()

        ElseIf inm_InsuranceAmountClaimed.Enabled = True Then
            Me.inm_InsuranceAmountClaimed.Focus()

        ElseIf inm_InsuranceUserWeightedAmount.Enabled = True Then
            Me.inm_InsuranceUserWeightedAmount.Focus()

        ElseIf inm_PublicExpenseAmountClaimed1.Enabled = True Then
            Me.inm_PublicExpenseAmountClaimed1.Focus()

        ElseIf inm_PublicExpenseUserWeightedAmount1.Enabled = True Then
            Me.inm_PublicExpenseUserWeightedAmount1.Focus()

        ElseIf inm_PublicExpenseAmountClaimed2.Enabled = True Then
            Me.inm_PublicExpenseAmountClaimed2.Focus()

        ElseIf inm_PublicExpenseUserWeightedAmount2.Enabled = True Then
            Me.inm_PublicExpenseUserWeightedAmount2.Focus()

        ElseIf inm_PublicExpenseAmountClaimed3.Enabled = True Then
            Me.inm_PublicExpenseAmountClaimed3.Focus()

        ElseIf inm_PublicExpenseUserWeightedAmount3.Enabled = True Then
            Me.inm_PublicExpenseUserWeightedAmount3.Focus()
        End If

    End Sub

#End Region

#Region "選択行自動計算"

    ''' <summary>
    ''' 選択行自動計算処理
    ''' </summary>
    ''' <param name="i">計算行インデックス</param>
    ''' <remarks></remarks>
    Private Sub CheckProcess1(ByVal i As Integer)

        'TOをリストから取得
        Dim total As TotalInfo = CType(totalInfoList.Item(i), TotalInfo)

        '表示されている情報をTOにコピーする
        SetInputSyoguDataToTO1(i)
        ' With the call above, copies the three addition sections from the screen into the TOs, so
        ' the recalculations below start from what is displayed.
        SetInputTktSyoguDataToTO1(i)
        SetInputBaseUpDataToTO1(i)

        ' May be Nothing when the row has no such detail. The recalculation below still runs in
        ' that case, but it does not count toward the notice message.
        Dim detail As DetailInfo = CType(detailInfoList(i), DetailInfo)
        '総合事業請求額上限値を設定
        total.SetExternalSupplyUpperBound(CLng(inm_GaibuKyufuLimit.Value))

        '特定入所者介護関連の再計算が必要かどうかを格納する変数
        Dim isNeedRecalcSyogukaizen As Boolean = False
        ' One flag per addition category. Any of them being set triggers a single IKI012 notice
        ' after all three blocks have run.
        Dim isNeedRecalcTktSyogukaizen As Boolean = False
        Dim isNeedRecalcBaseUpSyogukaizen As Boolean = False

        '総合事業関連

        'サービス費が入力されている場合
        If styleInvoice.ExistsExternalServiceDetail() And IsReCalcSyoguksn() Then

            '請求額行を再計算する
            styleInvoice.CalcDetailInfoForSyoguksnPtn3(total, styleInvoice.GetBasicInfo, detail)
            '請求額行の再計算
            Me.SetDataToControl3(i)

            ' The flag is raised only when a detail row actually exists. A recalculation against
            ' Nothing stays silent.
            If Not IsNothing(detail) Then
                isNeedRecalcSyogukaizen = True

            End If

            '自社請求額・公費請求額・公費引受額　控除額を再計算
            SetDataToControl1(i)

        End If

        'サービス費が入力されている場合
        Dim tktdetail As DetailInfo = CType(tktDetailInfoList(i), DetailInfo)
        ' As in the block above, And evaluates both calls, so the recalc check runs even when no
        ' external service detail exists. Each block refreshes the claim row and then the
        ' deduction fields through SetDataToControl1.
        If styleInvoice.ExistsExternalServiceDetail() And IsReCalcTktSyoguksn() Then

            '請求額行を再計算する
            Me.styleInvoice.CalcDetailInfoForTktSyoguksnPtn3(total, styleInvoice.GetBasicInfo, tktdetail)
            '請求額行の再計算
            Me.SetTktDataToControl3(i)

            If Not IsNothing(tktdetail) Then
                isNeedRecalcTktSyogukaizen = True
            End If

            '自社請求額・公費請求額・公費引受額　控除額を再計算
            SetDataToControl1(i)

        End If

        'ベースアップ加算が入力されている場合
        Dim basedetail As DetailInfo = CType(baseUpDetailInfoList(i), DetailInfo)
        ' Base-up block, with the same shape as the other two. SetDataToControl1 may therefore run
        ' up to three times, each time with the latest state.
        If styleInvoice.ExistsExternalServiceDetail() And IsReCalcBaseUpksn() Then

            '請求額行を再計算する
            Me.styleInvoice.CalcDetailInfoFoBaseUpksnPtn3(total, styleInvoice.GetBasicInfo, basedetail)
            '請求額行の再計算
            Me.SetBaseUpDataToControl3(i)

            If Not IsNothing(basedetail) Then
                isNeedRecalcBaseUpSyogukaizen = True
            End If

            '自社請求額・公費請求額・公費引受額　控除額を再計算
            SetDataToControl1(i)

        End If

        '再計算の対象になった場合
        If isNeedRecalcSyogukaizen OrElse isNeedRecalcTktSyogukaizen OrElse isNeedRecalcBaseUpSyogukaizen Then

            'メッセージ　特定入所者介護サービス費・特別地域加算等・中山間地域等における小規模事業所加算について、計算を自動で行いました

            MessageBoxViewer.ShowDialog("IKI012")

        End If


        ' Totals are rebuilt only after all three detail rows have been recalculated, so they
        ' include every change. The result replaces the list entry for row i.
        total = Me.styleInvoice.CalcTotalInfo(total, detail, tktdetail, basedetail)

        '合計行の関連の値を設定する
        totalInfoList.Item(i) = total

        ' Redisplays the total row from the entry just stored.
        Me.SetDataToControl2(i)

        ' Mode 1 is the value used on the automatic-recalculation path. Modes 2, 3, 11, 12 and 0
        ' are used by the other steps in this file.
        SetControlsEnableValue(1, i)

        ' The grid row is taken from the combo selection, not from i, so callers must pass the
        ' selected index. Column 2 then marks the row as calculated.
        DirectCast(spr_List.Rows(icmb_Code.SelectedIndex).Cells(2), DataGridViewCell).Value = "○"

        'サービス終了ボタンの使用可否設定
        ctrl_ScreenSwitchControl.btn_EndEnabled = Me.EndedAutoCalc

        '計算の結果
        Select Case total.GetCalcStatus()
            ' Only FIXED_OVER and FIXED_LESS produce a message. Every other status passes
            ' silently.
            Case TotalInfo.Status.FIXED_OVER
                'ERROR_INPUT_02
                MessageBoxViewer.ShowDialog("IKN078")
            Case TotalInfo.Status.FIXED_LESS
                'ERROR_INPUT_03
                MessageBoxViewer.ShowDialog("IKN079")
        End Select

    End Sub
#End Region

#Region "入力内容チェック処理2（フォーカス移動時）"

    ''' <summary>
    ''' Checks the insurance claim against the total units and unit price shown on screen. If the
    ''' check raises an exception, the copy below is skipped and the TO keeps its previous values.
    ''' </summary>
    Private Sub ValidateData2(ByVal i As Integer)
        InvoiceDataValidator.CheckInsuranceAmountClaimed(inm_InsuranceAmountClaimed, _
                                                                CLng(Me.lbl_totalUnitage.Text), _
                                                                CDbl(Me.lbl_UnitPrice.Text), _
                                                                0, _
                                                                "")

        ' Copy runs only after the check has returned.
        SetInputDataToTO1(i)
    End Sub

#End Region

#Region "合計行再計算（フォーカス移動時）"
    'フォーカス遷移時の再計算処理
    Private Sub CheckProcess2(ByVal i As Integer)

        ' Mode 2 follows the insurance-claim focus change. Afterwards the end button is re-enabled
        ' according to EndedAutoCalc.
        SetControlsEnableValue(2, i)

        'サービス終了ボタンの使用可否設定
        ctrl_ScreenSwitchControl.btn_EndEnabled = Me.EndedAutoCalc

    End Sub

#End Region

#Region "入力内容チェック処理3（フォーカス移動時）"

    ''' <summary>
    ''' Checks all three public-expense claim and burden pairs together with the insurance claim,
    ''' against the same units and unit price.
    ''' </summary>
    Private Sub ValidateData3(ByVal i As Integer)
        InvoiceDataValidator.CheckExpenseAmountClaimed(inm_PublicExpenseAmountClaimed1, inm_PublicExpenseUserWeightedAmount1, _
                                                                   inm_PublicExpenseAmountClaimed2, inm_PublicExpenseUserWeightedAmount2, _
                                                                   inm_PublicExpenseAmountClaimed3, inm_PublicExpenseUserWeightedAmount3, _
                                                                   inm_InsuranceAmountClaimed, CLng(Me.lbl_totalUnitage.Text), CDbl(Me.lbl_UnitPrice.Text), 0, "")

        SetInputDataToTO1(i)
    End Sub

#End Region

#Region "合計行再計算（フォーカス移動時）"
    'フォーカス遷移時の再計算処理
    Private Sub CheckProcess3(ByVal i As Integer)

        ' Mode 3 follows the public-expense focus change.
        SetControlsEnableValue(3, i)

        'サービス終了ボタンの使用可否設定
        ctrl_ScreenSwitchControl.btn_EndEnabled = Me.EndedAutoCalc

    End Sub

#End Region

#Region "入力内容チェック処理9（フォーカス移動時）"

    ''' <summary>
    ''' Checks the own-company amount against the insurance claim, units and unit price.
    ''' </summary>
    Private Sub ValidateData4(ByVal i As Integer)
        InvoiceDataValidator.CheckInsuranceUserWeightedAmount(inm_InsuranceUserWeightedAmount, inm_InsuranceAmountClaimed, _
                                                                        CLng(Me.lbl_totalUnitage.Text), CDbl(Me.lbl_UnitPrice.Text), 0, "")

        SetInputDataToTO1(i)
    End Sub

#End Region

#Region "入力内容チェック処理全体"

    ''' <summary>
    ''' Runs the combined check over all eight amount fields before copying.
    ''' </summary>
    Private Sub ValidateDataAll(ByVal i As Integer)
        InvoiceDataValidator.CheckAmount(inm_InsuranceAmountClaimed, inm_InsuranceUserWeightedAmount, inm_PublicExpenseAmountClaimed1, inm_PublicExpenseUserWeightedAmount1, _
                                                   inm_PublicExpenseAmountClaimed2, inm_PublicExpenseUserWeightedAmount2, inm_PublicExpenseAmountClaimed3, inm_PublicExpenseUserWeightedAmount3, _
                                                   CLng(Me.lbl_totalUnitage.Text), CDbl(Me.lbl_UnitPrice.Text), 0, "")

        SetInputDataToTO1(i)
    End Sub

#End Region

#Region "入力されたデータをリストに保存する"

    ''' <summary>
    ''' Only enabled fields are written, so a disabled field leaves the TO's stored value untouched.
    ''' The trailing 1, 2 or 3 selects the public-expense slot.
    ''' </summary>
    Private Sub SetInputDataToTO1(ByVal i As Integer)
        ' Each field is checked and copied on its own, so a mixed enabled/disabled state copies
        ' only part of the data.
        If Me.inm_InsuranceAmountClaimed.Enabled Then
            CType(totalInfoList(i), TotalInfo).SetInsuranceAmountClaimed(CLng(Me.inm_InsuranceAmountClaimed.Value))
        End If

        If Me.inm_InsuranceUserWeightedAmount.Enabled Then
            CType(totalInfoList(i), TotalInfo).SetInsuranceUserWeightedAmount(CLng(Me.inm_InsuranceUserWeightedAmount.Value))
        End If

        If Me.inm_PublicExpenseAmountClaimed1.Enabled Then
            CType(totalInfoList(i), TotalInfo).SetPublicExpenseAmountClaimed(CLng(Me.inm_PublicExpenseAmountClaimed1.Value), 1)
        End If

        If Me.inm_PublicExpenseUserWeightedAmount1.Enabled Then
            CType(totalInfoList(i), TotalInfo).SetPublicExpenseUserWeightedAmount(CLng(Me.inm_PublicExpenseUserWeightedAmount1.Value), 1)
        End If

        If Me.inm_PublicExpenseAmountClaimed2.Enabled Then
            CType(totalInfoList(i), TotalInfo).SetPublicExpenseAmountClaimed(CLng(Me.inm_PublicExpenseAmountClaimed2.Value), 2)
        End If

        If Me.inm_PublicExpenseUserWeightedAmount2.Enabled Then
            CType(totalInfoList(i), TotalInfo).SetPublicExpenseUserWeightedAmount(CLng(Me.inm_PublicExpenseUserWeightedAmount2.Value), 2)
        End If

        If Me.inm_PublicExpenseAmountClaimed3.Enabled Then
            CType(totalInfoList(i), TotalInfo).SetPublicExpenseAmountClaimed(CLng(Me.inm_PublicExpenseAmountClaimed3.Value), 3)
        End If

        If Me.inm_PublicExpenseUserWeightedAmount3.Enabled Then
            CType(totalInfoList(i), TotalInfo).SetPublicExpenseUserWeightedAmount(CLng(Me.inm_PublicExpenseUserWeightedAmount3.Value), 3)
        End If
    End Sub

    ''' <summary>
    ''' 介護給付費のセルダブルクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_List_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles spr_List.CellDoubleClick

    End Sub

    ''' <summary>
    ''' Warns when the selected service expects addition detail rows that are missing. Both the
    ''' service lookup and the rules depend on the service year-month.
    ''' </summary>
    Private Sub CheckSyoguksnService()

        '参照モードの場合は処理しない
        If currentMode = PageMode.Reference Then
            Exit Sub
        End If

        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        ' Total and detail come from the selected row, and the service kind code comes from the
        ' total.
        Dim total As TotalInfo = CType(totalInfoList(icmb_Code.SelectedIndex), TotalInfo)
        Dim detail As DetailInfo = CType(detailInfoList(icmb_Code.SelectedIndex), DetailInfo)

        ' The office service is resolved for this kind code and month, and its flags drive every
        ' branch below.
        Dim service As OfficeService = basic.GetOffice.GetOfficeService(total.GetServiceKindCode, basic.GetServiceYmm)

        ' On a row's first display, every row's once-only flag is reset to True, one entry per
        ' total row.
        If CBool(flgScreenInitialize.Item(Me.icmb_Code.SelectedIndex)) Then
            flgSyoguksnNothing.Clear()
            For i As Integer = 0 To totalInfoList.Count - 1
                flgSyoguksnNothing.Add(True)
            Next
        End If

        'サービスは特定入所者介護サービス提供がある場合
        If service.IsSyogukaizen Then
            '請求年月が202406（介護報酬改定）以降の場合
            If basic.GetServiceYmm > "202405" Then
                ' From 202406 ("202406" > "202405"), a missing detail always shows WKN158. The
                ' flag is set here but not tested, so the warning repeats on every call.
                If (IsNothing(detail)) Then
                    MessageBoxViewer.ShowDialog("WKN158")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                End If
            Else
                ' Before 202406, the warning applies only when the service has neither the special
                ' nor the base-up flag, and only once per row.
                If IsNothing(detail) AndAlso Not service.IsTokuteiSyogukaizen AndAlso Not service.IsBaseupSienkaizen() Then
                    If CBool(flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex)) Then
                        MessageBoxViewer.ShowDialog("WKN158")
                        flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                    End If
                End If
            End If

            '請求年月が202406（介護報酬改定）前の場合
            If styleInvoice.GetBasicInfo().GetServiceYmm() < "202406" Then
                ' Year-months are fixed six-digit strings, so string comparison orders them
                ' correctly. For example, "202301" with both flags goes to the three-way check.
                If basic.GetServiceYmm() > "202209" Then
                    If service.IsTokuteiSyogukaizen AndAlso service.IsBaseupSienkaizen Then

                        CheckAllSyogukaizenData(detail)

                    End If
                End If

                ' After 201909 with the special flag only, the two-way check runs. The flag tests
                ' keep this from overlapping the block above.
                If basic.GetServiceYmm() > "201909" Then
                    If service.IsTokuteiSyogukaizen AndAlso Not service.IsBaseupSienkaizen Then

                        CheckSyogukaizenData(detail)

                    End If
                End If
                ' After 202209 with the base-up flag only, the base-up check runs. For "202101",
                ' neither this block nor the three-way block applies.
                If basic.GetServiceYmm() > "202209" Then
                    If service.IsBaseupSienkaizen AndAlso Not service.IsTokuteiSyogukaizen Then
                        CheckBaseUpkaizenData(detail)
                    End If
                End If
            End If


        End If

    End Sub

    ''' <summary>
    ''' The kind code is taken from the combo sub-item, not from the total. The special detail row
    ''' is fetched by the same index.
    ''' </summary>
    Private Sub CheckSyogukaizenData(ByVal detail As DetailInfo)

        '介護給付用の状態を取得
        Dim serviceKindCode As String = CStr(icmb_Code.SubItems(icmb_Code.SelectedIndex))
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        Dim service As OfficeService = basic.GetOffice.GetOfficeService(serviceKindCode, basic.GetServiceYmm)

        ' Requires at least one of the two service flags.
        If service.IsSyogukaizen OrElse service.IsTokuteiSyogukaizen Then
            Dim tktdetail As DetailInfo = CType(tktDetailInfoList(icmb_Code.SelectedIndex), DetailInfo)
            If CBool(flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex)) Then
                ' Both rows missing gives WK0054, only the special row missing gives WK0055, and
                ' only the main detail missing gives WK0056. Each lowers the once-only flag.
                If IsNothing(detail) AndAlso IsNothing(tktdetail) Then
                    MessageBoxViewer.ShowDialog("WK0054")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                ElseIf IsNothing(tktdetail) Then
                    MessageBoxViewer.ShowDialog("WK0055")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                ElseIf IsNothing(detail) Then
                    MessageBoxViewer.ShowDialog("WK0056")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Used only when all three service flags are set. The special and base-up detail rows are
    ''' found by matching the kind code, not by index.
    ''' </summary>
    Private Sub CheckAllSyogukaizenData(ByVal detail As DetailInfo)

        '介護給付用の状態を取得
        Dim serviceKindCode As String = CStr(icmb_Code.SubItems(icmb_Code.SelectedIndex))
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        Dim service As OfficeService = basic.GetOffice.GetOfficeService(serviceKindCode, basic.GetServiceYmm)

        If service.IsSyogukaizen AndAlso service.IsTokuteiSyogukaizen AndAlso service.IsBaseupSienkaizen Then

            Dim tktdetail As DetailInfo = Nothing
            ' Scans every entry and skips Nothing. If several entries match, the last match wins.
            For i As Integer = 0 To tktDetailInfoList.Count - 1
                If Not (IsNothing(DirectCast(tktDetailInfoList(i), DetailInfo))) Then
                    If serviceKindCode = DirectCast(tktDetailInfoList(i), DetailInfo).GetServiceKindCode Then
                        tktdetail = DirectCast(tktDetailInfoList(i), DetailInfo)
                    End If
                End If
            Next

            ' Same scan for the base-up rows.
            Dim baseUpdetail As DetailInfo = Nothing
            For i As Integer = 0 To baseUpDetailInfoList.Count - 1
                If Not (IsNothing(DirectCast(baseUpDetailInfoList(i), DetailInfo))) Then
                    If serviceKindCode = DirectCast(baseUpDetailInfoList(i), DetailInfo).GetServiceKindCode Then
                        baseUpdetail = DirectCast(baseUpDetailInfoList(i), DetailInfo)
                    End If
                End If
            Next


            ' Each of the seven combinations with at least one row missing shows its own code.
            ' When all three rows are present, nothing is shown.
            If CBool(flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex)) Then
                ' Order matters only for readability here, because the conditions are mutually
                ' exclusive.
                If IsNothing(detail) AndAlso IsNothing(tktdetail) AndAlso IsNothing(baseUpdetail) Then
                    MessageBoxViewer.ShowDialog("WK0088")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                ElseIf IsNothing(detail) AndAlso IsNothing(tktdetail) AndAlso Not (IsNothing(baseUpdetail)) Then
                    MessageBoxViewer.ShowDialog("WK0089")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                ElseIf IsNothing(detail) AndAlso Not (IsNothing(tktdetail)) AndAlso IsNothing(baseUpdetail) Then
                    MessageBoxViewer.ShowDialog("WK0090")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                ElseIf IsNothing(detail) AndAlso Not (IsNothing(tktdetail)) AndAlso Not (IsNothing(baseUpdetail)) Then
                    MessageBoxViewer.ShowDialog("WK0091")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                ElseIf Not (IsNothing(detail)) AndAlso IsNothing(tktdetail) AndAlso IsNothing(baseUpdetail) Then
                    MessageBoxViewer.ShowDialog("WK0092")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                ElseIf Not (IsNothing(detail)) AndAlso IsNothing(tktdetail) AndAlso Not (IsNothing(baseUpdetail)) Then
                    MessageBoxViewer.ShowDialog("WK0055")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                ElseIf Not (IsNothing(detail)) AndAlso Not (IsNothing(tktdetail)) AndAlso IsNothing(baseUpdetail) Then
                    MessageBoxViewer.ShowDialog("WK0093")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Base-up counterpart of the two-way check. The base-up row is found by kind-code scan, while
    ''' the main detail is passed in.
    ''' </summary>
    Private Sub CheckBaseUpkaizenData(ByVal detail As DetailInfo)

        '介護給付用の状態を取得
        Dim serviceKindCode As String = CStr(icmb_Code.SubItems(icmb_Code.SelectedIndex))
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        Dim service As OfficeService = basic.GetOffice.GetOfficeService(serviceKindCode, basic.GetServiceYmm)

        If service.IsSyogukaizen OrElse service.IsBaseupSienkaizen Then

            Dim Basedetail As DetailInfo = Nothing
            ' Last matching non-Nothing entry wins.
            For i As Integer = 0 To baseUpDetailInfoList.Count - 1
                If Not (IsNothing(DirectCast(baseUpDetailInfoList(i), DetailInfo))) Then
                    If serviceKindCode = DirectCast(baseUpDetailInfoList(i), DetailInfo).GetServiceKindCode Then
                        Basedetail = DirectCast(baseUpDetailInfoList(i), DetailInfo)
                    End If
                End If
            Next
            ' Both rows missing gives WK0094, only the base-up row missing gives WK0093, and only
            ' the main detail missing gives WK0095.
            If CBool(flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex)) Then
                If IsNothing(detail) AndAlso IsNothing(Basedetail) Then
                    MessageBoxViewer.ShowDialog("WK0094")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                ElseIf IsNothing(Basedetail) Then
                    MessageBoxViewer.ShowDialog("WK0093")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                ElseIf IsNothing(detail) Then
                    MessageBoxViewer.ShowDialog("WK0095")
                    flgSyoguksnNothing.Item(Me.icmb_Code.SelectedIndex) = False
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Focus move and label color reset run only if CheckProcess11 completes. A validation
    ''' exception skips them.
    ''' </summary>
    Private Sub btn_SyGuReviseButton_Click(sender As Object, e As EventArgs) Handles btn_SyGuReviseButton.Click

        ' InvalidDataException carries the message code, its parameters and the offending control.
        ' Other invoice errors show as a warning, and anything else as an error dialog.
        Try
            '１１再計算処理
            CheckProcess11(icmb_Code.SelectedIndex)

            '単位数 加算欄にフォーカスを移動させる
            Me.inm_Hoken_KasanTani.Focus()

            'ラベルの色をもとに戻す
            Me.SetLabelColor()

        Catch iDE As InvalidDataException
            '現在、エラーを生じているコントロールのエラーメッセージを表示
            MessageBoxViewer.ShowDialog(iDE.GetCode(), iDE.GetParams())
            'エラーを生じているコントロールにフォーカスをセット
            If iDE.GetControl IsNot Nothing Then
                ' Returns the user to the field that failed, which ValidateData12 has already
                ' colored pink.
                iDE.GetControl.Focus()
            End If

        Catch iE As InvoiceException
            'データ保存時エラー
            MessageBoxViewer.ShowWarningDialog(iE)
        Catch ex As Exception
            'その他エラー
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub


#End Region

#Region "選択行自動計算"

    ''' <summary>
    ''' 選択行自動計算処理
    ''' </summary>
    ''' <param name="i">計算行インデックス</param>
    ''' <remarks></remarks>
    Private Sub CheckProcess11(ByVal i As Integer)

        'TOをリストから取得
        Dim total As TotalInfo = CType(totalInfoList.Item(i), TotalInfo)

        ' The button caption selects the step. While it reads "単位数 補正", mode 11 opens the
        ' correction fields. Otherwise the entered addition units are validated and applied.
        If Me.btn_SyGuReviseButton.Text = "単位数 補正" Then

            SetControlsEnableValue(11, i)

        Else
            ' Throws on the first invalid addition-unit field, which stops the modes and the
            ' redisplay below.
            ValidateData12(i)

            '特定入所者介護サービス費・特別地域加算等
            '請求年月が202406前の場合
            If styleInvoice.GetBasicInfo().GetServiceYmm() < "202406" Then
                ' The special and base-up sections are validated only for service months before
                ' 202406.
                ValidateTktData12(i)
                ValidateBaseUpData12(i)
            End If

            ' Mode 12 runs first, then mode 0. The order is kept as written.
            SetControlsEnableValue(12, i)

            SetControlsEnableValue(0, i)

            '画面の計算結果を表示する　介護給付費
            Me.SetDataToControl1(icmb_Code.SelectedIndex)

        End If

    End Sub

#End Region

#Region "相マスタのデータを元に、登録できるかをチェック"

    ''' <summary>
    ''' 相の整合性をチェックする
    ''' </summary>
    ''' <param name="i">対象となるデータが表示された行のインデックス</param>
    ''' <remarks></remarks>
    Private Sub ValidateData12(ByVal i As Integer)

        ' Dim params(1) creates two slots, used for the field label and the formatted unit limit.
        Dim params(1) As String

        '合計行
        Dim total As TotalInfo = CType(totalInfoList(i), TotalInfo)

        '介護給付費_被保険者
        Dim detail As DetailInfo = CType(masterInfoList(0), DetailInfo)

        '------------------------------------------------------------------
        ' 背景色を白に設定
        '------------------------------------------------------------------
        inm_Hoken_KasanTani.BackColor = Color.White
        ' Clears earlier pink highlighting before revalidating, so only the field that fails now
        ' stays marked.
        inm_Kouhi1_KasanTani.BackColor = Color.White
        inm_Kouhi2_KasanTani.BackColor = Color.White
        inm_Kouhi3_KasanTani.BackColor = Color.White

        '------------------------------------------------------------------
        ' 単位数 加算の入力値チェック
        '   - 単位数 加算の値が単位数を超える場合、エラーとする
        ' 単位数 加算（公費）の入力値チェック
        '   - 単位数 加算（公費）の値が同じ行の単位数 加算を超える場合、エラーとする
        '------------------------------------------------------------------
        '単位数
        Dim sum As Int64 = 0

        ' The limit is the service units of the first master detail entry, not of row i. If that
        ' entry is Nothing, the limit stays 0.
        If Not IsNothing(detail) Then
            sum += detail.GetServiceUnitage
        End If

        '単位数　加算
        'inm_Hoken_KasanTani.Valueがdetail.GetServiceUnitageの値より大きい場合エラー
        Dim sumKasan As Int64 = 0
        ' A blank field leaves sumKasan at 0.
        If Not IsNothing(inm_Hoken_KasanTani.Value) Then
            sumKasan += CInt(inm_Hoken_KasanTani.Value)
        End If

        '単位数 加算
        If Not IsNothing(detail) Then
            ' Example: service units 500 and addition entry 600 turn the field pink and raise
            ' WKN152 with the label and "500".
            If Not String.IsNullOrEmpty(inm_Hoken_KasanTani.Text) Then
                If (sum < sumKasan) Then

                    inm_Hoken_KasanTani.BackColor = Color.Pink

                    params(0) = lbl_Hoken_Kasan.Text
                    params(1) = sum.ToString("#,##0")

                    Throw New InvalidDataException("WKN152", params, inm_Hoken_KasanTani)

                End If
            End If

            ' Each public-expense addition must not exceed the insurance addition. Example:
            ' insurance 300 and public expense 1 at 350 raises WKN052 on public expense 1. The
            ' checks stop at the first failure.
            If Not String.IsNullOrEmpty(inm_Kouhi1_KasanTani.Text) Then
                If Not String.IsNullOrEmpty(inm_Hoken_KasanTani.Text) Then
                    If CInt(inm_Hoken_KasanTani.Value) < CInt(inm_Kouhi1_KasanTani.Value) Then

                        inm_Kouhi1_KasanTani.BackColor = Color.Pink

                        Throw New InvalidDataException("WKN052", inm_Kouhi1_KasanTani)

                    End If
                End If
            End If

            ' Same rule for public expense 2. It is checked only when both it and the insurance
            ' addition are non-blank.
            If Not String.IsNullOrEmpty(inm_Kouhi2_KasanTani.Text) Then
                If Not String.IsNullOrEmpty(inm_Hoken_KasanTani.Text) Then
                    If CInt(inm_Hoken_KasanTani.Value) < CInt(inm_Kouhi2_KasanTani.Value) Then

                        inm_Kouhi2_KasanTani.BackColor = Color.Pink

                        Throw New InvalidDataException("WKN052", inm_Kouhi2_KasanTani)

                    End If
                End If
            End If

            ' Same rule for public expense 3.
            If Not String.IsNullOrEmpty(inm_Kouhi3_KasanTani.Text) Then
                If Not String.IsNullOrEmpty(inm_Hoken_KasanTani.Text) Then
                    If CInt(inm_Hoken_KasanTani.Value) < CInt(inm_Kouhi3_KasanTani.Value) Then

                        inm_Kouhi3_KasanTani.BackColor = Color.Pink

                        Throw New InvalidDataException("WKN052", inm_Kouhi3_KasanTani)

                    End If
                End If
            End If

            '取得して設定
            SetInputSyoguDataToTO1(i)

            '個別計算欄を設定する
            Me.CheckPublicExpenseCombination()
        End If

    End Sub

#End Region

End Class
End Namespace
