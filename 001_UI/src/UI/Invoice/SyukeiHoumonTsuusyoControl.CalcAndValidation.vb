' Code-behind for a totals control that lets the user calculate, check and reset the invoice
' totals of one service kind at a time. The selected icmb_Code item, and the spr_List row that
' double-clicking selects, share an index. That index addresses totalInfoList, flgSyoguksnNothing,
' tableProcessTotal and the grid row. CheckProcess1 copies screen inputs into the selected
' TotalInfo, looks up that code's entries in the three detail lists, and may recalculate add-on
' details before styleInvoice.CalcTotalInfo produces the totals that are written back and
' redisplayed. The ValidateData methods run an InvoiceDataValidator check and then copy enabled
' amount boxes into the matching totals, while CheckSyoguksnService and its helpers warn once per
' row about missing add-on details. The reset button restores the invoice's own totals for the
' selected kind.
Imports Business.Invoice.TO
Imports Commons
Imports Commons.KaigoKyufuKojoManager

Namespace UI.Invoice
Partial Public Class SyukeiHoumonTsuusyoControl
    Inherits UserControl
    Implements IInvoiceDataOperation

#Region "抽象的な処理を実行するメソッド（オーバーライドする）"
    ''' <summary>
    ''' StyleSubFormのConfirmProcessの前に行う処理を定義する。
    ''' StyleSubFormから呼び出される。
    ''' </summary>
    ''' <param name="i">一覧選択されている行番号</param>
    ''' <remarks></remarks>
    Private Sub CheckProcess1(ByVal i As Integer)

        ' Every step sits inside this Try: an InvalidDataException shows its own message code, an
        ' InvoiceException shows a warning, and anything else shows an error dialog. If any step
        ' throws, the composite-disability check near the end is skipped.
        Try
            Dim ServiceKindCodeNow As String

            '○生支加算
            If styleInvoice.GetBasicInfo.GetStyleNo() = "03" OrElse _
               styleInvoice.GetBasicInfo.GetStyleNo() = "14" OrElse _
               styleInvoice.GetBasicInfo.GetStyleNo() = "27" OrElse _
               styleInvoice.GetBasicInfo.GetStyleNo() = "28" Then

                ' The code comes from the combo's current selection while the total comes from
                ' index i, so callers must pass the selected index for the two to refer to the
                ' same service kind.
                ServiceKindCodeNow = CStr(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex))
                Dim totalInfoNow As TotalInfo = totalInfoList(i)
                ' The master lookup is keyed by service kind code, service year-month and style
                ' number together.
                Dim currentServiceKind As Business.Master.TO.ServiceKind = Business.Master.ServiceKindMaster.GetInstance(). _
                       GetServiceKind(ServiceKindCodeNow, styleInvoice.GetBasicInfo.GetServiceYmm(), styleInvoice.GetBasicInfo.GetStyleNo())

                ' A unit price typed in an enabled box is stored times 100 as an integer, e.g.
                ' 11.4 becomes 1140.
                If Me.inm_Tanka.Enabled = True Then
                    totalInfoNow.SetUnitPrice(CInt(CDbl(Me.inm_Tanka.Value) * 100))
                End If

                ' For these style numbers CalcTotalInfoProcess performs the calculation, and none
                ' of the checks or recalculations below run.
                CalcTotalInfoProcess(i, totalInfoNow, currentServiceKind)
            Else

                Dim currentTotalInfo As TotalInfo = totalInfoList(i)
                ServiceKindCodeNow = CStr(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex))
                Dim detailInfoNow As DetailInfo = Nothing
                Dim tktDetailInfoNow As DetailInfo = Nothing
                Dim baseUpDetInfoNow As DetailInfo = Nothing
                ' None of the three lookups exits early, so when several entries share the code
                ' the last one wins. Nothing entries are skipped, and a code with no entry leaves
                ' the variable Nothing.
                For m As Integer = 0 To Me.detailInfoList.Count - 1
                    If Not IsNothing(Me.detailInfoList(m)) AndAlso ServiceKindCodeNow = DirectCast(detailInfoList(m), DetailInfo).GetServiceKindCode Then
                        detailInfoNow = DirectCast(detailInfoList(m), DetailInfo)
                    End If
                Next

                For m As Integer = 0 To Me.tktDetailInfoList.Count - 1
                    If Not IsNothing(Me.tktDetailInfoList(m)) AndAlso ServiceKindCodeNow = DirectCast(tktDetailInfoList(m), DetailInfo).GetServiceKindCode Then
                        tktDetailInfoNow = DirectCast(tktDetailInfoList(m), DetailInfo)
                    End If
                Next

                For m As Integer = 0 To Me.baseUpDetailInfoList.Count - 1
                    If Not IsNothing(Me.baseUpDetailInfoList(m)) AndAlso ServiceKindCodeNow = DirectCast(baseUpDetailInfoList(m), DetailInfo).GetServiceKindCode Then
                        baseUpDetInfoNow = DirectCast(baseUpDetailInfoList(m), DetailInfo)
                    End If
                Next

                ' Service days and plan units are narrowed to Int16 and Int64, so an out-of-range
                ' box value throws here, before any calculation.
                currentTotalInfo.SetServiceDays(CType(Me.inm_ServiceDays.Value, Int16))
                currentTotalInfo.SetPlanUnits(CType(Me.inm_IKeikakuTani.Value, Int64))
                ' The combo price is applied first. An enabled price box then overrides it, e.g.
                ' combo 9.8 gives 980 unless the box holds another value.
                If Me.icmb_GTanka.Items.Count > 0 Then
                    currentTotalInfo.SetUnitPrice(CInt(CDbl(Me.icmb_GTanka.Text) * 100))
                End If

                If Me.inm_Tanka.Enabled = True Then
                    currentTotalInfo.SetUnitPrice(CInt(CDbl(Me.inm_Tanka.Value) * 100))
                End If
                currentTotalInfo.SetFoodCostUserWeightedTotal(CType(Me.inm_foodCostUserWeightedTotal.Value, Int64))
                ' 効力管理ではない時（減算は除く）
                If (currentTotalInfo.GetPlanUnits < currentTotalInfo.GetUnitsLimitAmountManagement) AndAlso currentTotalInfo.GetPlanUnits + currentTotalInfo.GetUnitsLimitAmountManagementOff < 0 Then
                    Throw New InvalidDataException("WK0039")
                End If
                ' 効力管理の時（減算は除く）
                If (currentTotalInfo.GetPlanUnits > currentTotalInfo.GetUnitsLimitAmountManagement) AndAlso currentTotalInfo.GetPlanUnits + currentTotalInfo.GetUnitsLimitAmountManagementOff < 0 Then
                    Throw New InvalidDataException("WK0039")
                End If

                ' The base, specific and base-up recalculations use the same routine, each with
                ' its own detail entry. Each raises autoFlag, refreshes the controls and warns
                ' only when an entry for the code already existed.
                If IsReCalcSyoguksn() Then
                    styleInvoice.CalcDetailInfoForSyoguksnPtn1(currentTotalInfo, styleInvoice.GetBasicInfo, detailInfoNow)
                    autoFlag = True
                    SetDataToControl3(i)
                    If Not IsNothing(detailInfoNow) Then
                        MessageBoxViewer.ShowDialog("IKI012")
                        'アラーム１：警告出力（する） 'アラーム２：警告文言（「算定要件の人員配置等に変更があります。内容を確認してください。」）
                    End If
                    SetDataToControl1(i)
                End If

                ' Year-months are six-digit strings, so string comparison orders them correctly.
                ' This recalculation runs only strictly between the two bounds.
                If styleInvoice.GetBasicInfo.GetServiceYmm() > "201909" AndAlso IsReCalcTktSyoguksn() AndAlso styleInvoice.GetBasicInfo.GetServiceYmm() < "202406" Then
                    styleInvoice.CalcDetailInfoForSyoguksnPtn1(currentTotalInfo, styleInvoice.GetBasicInfo, tktDetailInfoNow)
                    autoFlag = True
                    SetDataToControl3(i)
                    If Not IsNothing(tktDetailInfoNow) Then
                        MessageBoxViewer.ShowDialog("IKI012")
                        'アラーム１：警告出力（する） 'アラーム２：警告文言（「算定要件の人員配置等に変更があります。内容を確認してください。」）
                    End If
                    SetDataToControl1(i)
                End If

                ' This follows the same pattern as the specific recalculation, but with a later
                ' lower bound.
                If styleInvoice.GetBasicInfo.GetServiceYmm() > "202209" AndAlso IsReCalcBaseUpksn() AndAlso styleInvoice.GetBasicInfo.GetServiceYmm() < "202406" Then
                    styleInvoice.CalcDetailInfoForSyoguksnPtn1(currentTotalInfo, styleInvoice.GetBasicInfo, baseUpDetInfoNow)
                    autoFlag = True
                    SetDataToControl3(i)
                    If Not IsNothing(baseUpDetInfoNow) Then
                        MessageBoxViewer.ShowDialog("IKI012")
                        'アラーム１：警告出力（する） 'アラーム２：警告文言（「算定要件の人員配置等に変更があります。内容を確認してください。」）
                    End If
                    SetDataToControl1(i)
                End If

                ' Any of the three detail entries may be Nothing here when the code has no entry
                ' in that list.
                currentTotalInfo = styleInvoice.CalcTotalInfo(currentTotalInfo, detailInfoNow, tktDetailInfoNow, baseUpDetInfoNow)

                ' The result is stored back before redisplay so that the refresh calls and later
                ' validations read the calculated totals.
                totalInfoList(i) = currentTotalInfo

                SetDataToControl2(i)
                SetDataToControl1(i)
                SetControlsEnableValue(1, i)
                ' The row is chosen by combo index, so grid rows and combo items must stay in the
                ' same order. The reset button clears this mark.
                Me.spr_List.Rows(Me.icmb_Code.SelectedIndex).Cells(2).Value = "○"
                '画面推移スイッチの切替
                SetScreenSwitchControl()

                ' The totals have already been stored, so an error status only produces a message
                ' and does not roll the calculation back.
                Select Case currentTotalInfo.GetCalcStatus
                    Case Business.Invoice.StyleInvoice.CalcStatus.UNIT_ERROR
                        MessageBoxViewer.ShowDialog("IKN078")
                    Case Business.Invoice.StyleInvoice.CalcStatus.LIMIT_AMOUNT_EXCEEDED
                        MessageBoxViewer.ShowDialog("IKN079")
                    Case Else
                        ' 何もしない

                End Select
            End If


            '障害福祉サービスの複合障害対応
            Dim totalInfoX As TotalInfo = totalInfoList(i)

            ' This check runs after either branch. It warns when the processor returns more than
            ' one group total for this row and the code is not flagged by IsSogoTeigaku.
            If New Business.Invoice.JutokuInfoProcessor().GetAllSecondGroupTotalInfoList(totalInfoX).Count > 1 AndAlso ServiceKindInfo.IsSogoTeigaku(totalInfoX.GetServiceKindCode) = False Then
                MessageBoxViewer.ShowDialog("WKN181")
            End If

        Catch ex As InvalidDataException
            ' For example, the WK0039 code raised by the plan-unit checks above is shown here.
            MessageBoxViewer.ShowDialog(ex.GetCode())
        Catch ex As InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex) 'アラーム処理
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' 入力チェックを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ValidateData2(ByVal i As Integer)

        ' The price comes from the numeric box when it is visible and otherwise from the combo
        ' text, which Visual Basic converts to Double implicitly.
        Dim currentTanka As Double
        If Me.inm_Tanka.Visible Then
            currentTanka = Me.inm_Tanka.Value
        Else
            currentTanka = Me.icmb_GTanka.Text
        End If
        ' The total unitage label text is converted to Int64 and checked against the insurance
        ' claimed amount together with the price and insuranceTotalMoney.
        InvoiceDataValidator.CheckInsuranceAmountClaimed(Me.inm_InsuranceAmountClaimed, _
            CType(Me.lbl_TotalUnitage.Text, Int64), currentTanka, Me.insuranceTotalMoney, Me.styleInvoice.GetBasicInfo.GetStyleNo) '被保険者請求額のチェック

        ' The screen values reach the totals only after the check returns, so a check that throws
        ' leaves the totals unchanged.
        SetInputDataToTO1(i)
    End Sub

    ''' <summary>
    ''' StyleSubFormのConfirmProcessの前に行う処理を定義する。
    ''' StyleSubFormから呼び出される。
    ''' </summary>
    ''' <param name="i">一覧選択されている行番号</param>
    ''' <remarks></remarks>
    Private Sub CheckProcess2(ByVal i As Integer)

        ' This step only sets the control enable state, using step 2, and then the screen
        ' switches.
        SetControlsEnableValue(2, i)
        '画面推移スイッチの切替
        SetScreenSwitchControl()
    End Sub

    ''' <summary>
    ''' 入力チェックを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ValidateData3(ByVal i As Integer)

        ' The price source is chosen exactly as in ValidateData2.
        Dim currentTanka As Double
        If Me.inm_Tanka.Visible Then
            currentTanka = Me.inm_Tanka.Value
        Else
            currentTanka = Me.icmb_GTanka.Text
        End If
        '公費請求単位数、金額チェック
        InvoiceDataValidator.CheckExpenseAmountClaimed(Me.inm_PublicExpenseAmountClaimed1, Me.inm_PublicExpenseUserWeightedAmount1, Me.inm_PublicExpenseAmountClaimed2, _
            Me.inm_PublicExpenseUserWeightedAmount2, Me.inm_PublicExpenseAmountClaimed3, Me.inm_PublicExpenseUserWeightedAmount3, Me.inm_InsuranceAmountClaimed, CType(Me.lbl_TotalUnitage.Text, Int64), currentTanka, Me.insuranceTotalMoney, Me.styleInvoice.GetBasicInfo.GetStyleNo)

        SetInputDataToTO1(i)
    End Sub

    ''' <summary>
    ''' StyleSubFormのConfirmProcessの前に行う処理を定義する。
    ''' StyleSubFormから呼び出される。
    ''' </summary>
    ''' <param name="i">一覧選択されている行番号</param>
    ''' <remarks></remarks>
    Private Sub CheckProcess3(ByVal i As Integer)

        ' This step only sets the control enable state, using step 3, and then the screen
        ' switches.
        SetControlsEnableValue(3, i)
        '画面推移スイッチの切替
        SetScreenSwitchControl()
    End Sub

    ''' <summary>
    ''' 入力チェックを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ValidateData4(ByVal i As Integer)

        Dim currentTanka As Double
        If Me.inm_Tanka.Visible Then
            currentTanka = Me.inm_Tanka.Value
        Else
            currentTanka = Me.icmb_GTanka.Text
        End If
        '被保険者充当額のチェック
        InvoiceDataValidator.CheckInsuranceUserWeightedAmount(Me.inm_InsuranceUserWeightedAmount, Me.inm_InsuranceAmountClaimed, CType(Me.lbl_TotalUnitage.Text, Int64), currentTanka, Me.insuranceTotalMoney, Me.styleInvoice.GetBasicInfo.GetStyleNo)

        SetInputDataToTO1(i)
    End Sub

    ''' <summary>
    ''' 全項目の入力チェックを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ValidateDataAll(ByVal i As Integer)

        Dim currentTanka As Double
        If Me.inm_Tanka.Visible Then
            currentTanka = Me.inm_Tanka.Value
        Else
            currentTanka = Me.icmb_GTanka.Text
        End If

        ' This runs every amount check in one call, so it covers what ValidateData2, 3 and 4 check
        ' one at a time.
        InvoiceDataValidator.CheckAmount(Me.inm_InsuranceAmountClaimed, Me.inm_InsuranceUserWeightedAmount, _
            Me.inm_PublicExpenseAmountClaimed1, Me.inm_PublicExpenseUserWeightedAmount1, Me.inm_PublicExpenseAmountClaimed2, Me.inm_PublicExpenseUserWeightedAmount2, _
            Me.inm_PublicExpenseAmountClaimed3, Me.inm_PublicExpenseUserWeightedAmount3, CType(Me.lbl_TotalUnitage.Text, Int64), currentTanka, Me.insuranceTotalMoney, Me.styleInvoice.GetBasicInfo.GetStyleNo)

        SetInputDataToTO1(i)

    End Sub

    ''' <summary>
    ''' コンボボックスのTOと画面上のコントロールの入力内容をTotalInfoTOに設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInputDataToTO1(ByVal i As Integer)
        ' Every total whose code matches is updated, because the loop does not exit after the
        ' first match.
        Dim ServiceKindCodeNow As String = Me.icmb_Code.SubItems(i).ToString()
        Dim targetTotalInfo As New TotalInfo
        For m As Integer = 0 To totalInfoList.Count - 1
            If ServiceKindCodeNow = DirectCast(totalInfoList(m), TotalInfo).GetServiceKindCode Then 'コードが一致した合計情報を更新
                targetTotalInfo = DirectCast(totalInfoList(m), TotalInfo)
                ' Disabled boxes are skipped, so values filled in by the calculation are not
                ' overwritten with screen contents.
                If Me.inm_InsuranceAmountClaimed.Enabled Then
                    ' An empty box stores Nothing rather than zero. IIf evaluates both arms, so
                    ' Value is still read when the text is empty.
                    targetTotalInfo.SetInsuranceAmountClaimed(IIf(Me.inm_InsuranceAmountClaimed.Text = "", Nothing, Me.inm_InsuranceAmountClaimed.Value))
                End If

                If Me.inm_InsuranceUserWeightedAmount.Enabled Then
                    targetTotalInfo.SetInsuranceUserWeightedAmount(IIf(Me.inm_InsuranceUserWeightedAmount.Text = "", Nothing, Me.inm_InsuranceUserWeightedAmount.Value))
                End If
                If Me.inm_PublicExpenseAmountClaimed1.Enabled Then
                    ' The second argument selects public-expense slot 1, 2 or 3, matching the
                    ' box's suffix.
                    targetTotalInfo.SetPublicExpenseAmountClaimed(IIf(Me.inm_PublicExpenseAmountClaimed1.Text = "", Nothing, Me.inm_PublicExpenseAmountClaimed1.Value), 1)
                End If
                If Me.inm_PublicExpenseUserWeightedAmount1.Enabled Then
                    targetTotalInfo.SetPublicExpenseUserWeightedAmount(IIf(Me.inm_PublicExpenseUserWeightedAmount1.Text = "", Nothing, Me.inm_PublicExpenseUserWeightedAmount1.Value), 1)
                End If
                If Me.inm_PublicExpenseAmountClaimed2.Enabled Then
                    targetTotalInfo.SetPublicExpenseAmountClaimed(IIf(Me.inm_PublicExpenseAmountClaimed2.Text = "", Nothing, Me.inm_PublicExpenseAmountClaimed2.Value), 2)
                End If
                If Me.inm_PublicExpenseUserWeightedAmount2.Enabled Then
                    targetTotalInfo.SetPublicExpenseUserWeightedAmount(IIf(Me.inm_PublicExpenseUserWeightedAmount2.Text = "", Nothing, Me.inm_PublicExpenseUserWeightedAmount2.Value), 2)
                End If
                If Me.inm_PublicExpenseAmountClaimed3.Enabled Then
                    targetTotalInfo.SetPublicExpenseAmountClaimed(IIf(Me.inm_PublicExpenseAmountClaimed3.Text = "", Nothing, Me.inm_PublicExpenseAmountClaimed3.Value), 3)
                End If
                If Me.inm_PublicExpenseUserWeightedAmount3.Enabled Then
                    targetTotalInfo.SetPublicExpenseUserWeightedAmount(IIf(Me.inm_PublicExpenseUserWeightedAmount3.Text = "", Nothing, Me.inm_PublicExpenseUserWeightedAmount3.Value), 3)
                End If

                If Me.inm_foodCostUserWeightedTotal.Enabled Then
                    targetTotalInfo.SetFoodCostUserWeightedTotal(IIf(Me.inm_foodCostUserWeightedTotal.Text = "", Nothing, Me.inm_foodCostUserWeightedTotal.Value))
                End If
                ' The change flag is set on each matching total even when every box is disabled.
                targetTotalInfo.SetChangeFlag(True)
            End If
        Next

    End Sub

    ''' <summary>
    ''' 表示詳細処理（一覧ダブルクリック）
    ''' </summary>
    Private Sub spr_List_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Row index -1 is the column header, which is ignored.
        If e.RowIndex <> -1 Then
            Me.spr_List.Rows(e.RowIndex).Cells(0).Selected = True ' 選択行をアクティブセル行にする
            ' Only a row whose first cell holds a value changes the combo selection, which depends
            ' on grid row index equalling combo index.
            If Me.spr_List.Rows(Me.spr_List.SelectedRows(0).Index).Cells(0).Value IsNot Nothing Then
                Me.icmb_Code.SelectedIndex = Me.spr_List.SelectedRows(0).Index
            End If
            SetLabelColor()
        End If
    End Sub

    ''' <summary>
    ''' サービスコードより生活支援加算かそうでないかを確認
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckSyoguksnService()

        ' In Reference mode no lookup is made and no warning is shown.
        If currentMode <> PageMode.Reference Then
            Dim office As Business.Ledger.MOffice.TO.OfficeService
            '基本情報取得
            Dim currentBasicInfo As Business.Invoice.TO.BasicInfo = styleInvoice.GetBasicInfo

            ' 表示されているサービスコードからTotalInfoTOを取得するための情報を取得
            Dim ServiceKindCodeNow As String = CStr(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex))

            '処理対象の加算TOを取得
            Dim targetTotalInfo As New TotalInfo
            ' This lookup stops at the first match. If nothing matches, a new TotalInfo is used,
            ' and its code determines the office lookup.
            For m As Integer = 0 To totalInfoList.Count - 1
                If ServiceKindCodeNow = DirectCast(totalInfoList(m), TotalInfo).GetServiceKindCode Then 'コードが一致した合計情報を更新
                    targetTotalInfo = DirectCast(totalInfoList(m), TotalInfo)
                    Exit For
                End If
            Next

            '加算TOに紐づいている種類区分TOを取得
            Dim totalInfoNow As TotalInfo = targetTotalInfo
            Dim detailInfoNow As DetailInfo = Nothing
            ' As in CheckProcess1, the last matching base detail entry wins, and no match leaves
            ' it Nothing.
            For m As Integer = 0 To Me.detailInfoList.Count - 1
                If Not IsNothing(Me.detailInfoList(m)) AndAlso ServiceKindCodeNow = DirectCast(detailInfoList(m), DetailInfo).GetServiceKindCode Then
                    detailInfoNow = DirectCast(detailInfoList(m), DetailInfo)
                End If
            Next

            '処理対象のTOから事業所情報を取得（生活支援加算かどうか）
            office = currentBasicInfo.GetOffice().GetOfficeService(totalInfoNow.GetServiceKindCode(), currentBasicInfo.GetServiceYmm())

            '旧検索で取得していたサービスは1つなので初回画面表示時のみ生活支援がない場合メッセージを表示する
            If flgScreenInitialize(Me.icmb_Code.SelectedIndex) Then
                flgSyoguksnNothing.Clear()
                For j As Integer = 0 To totalInfoList.Count - 1
                    flgSyoguksnNothing.Add(True)
                Next
            End If

            '事業所情報が生活支援加算だった場合、かつ加算種類の明細情報が一つもない時
            If office.IsSyogukaizen Then
                ' From the later year-month onward, only a missing base detail entry triggers
                ' WKN158.
                If currentBasicInfo.GetServiceYmm > "202405" Then
                    If IsNothing(detailInfoNow) AndAlso CBool(flgSyoguksnNothing(Me.icmb_Code.SelectedIndex)) Then
                        MessageBoxViewer.ShowDialog("WKN158")
                        flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                    End If
                Else
                    ' Before that, WKN158 covers only offices with neither the specific nor the
                    ' base-up flag. Offices with either flag are handled by the helpers below,
                    ' each gated by its own year-month bound.
                    If (IsNothing(detailInfoNow) AndAlso Not office.IsTokuteiSyogukaizen AndAlso Not office.IsBaseupSienkaizen) And CBool(flgSyoguksnNothing(Me.icmb_Code.SelectedIndex)) Then
                        MessageBoxViewer.ShowDialog("WKN158")
                        flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                    End If

                    '処遇改善特定期間対応
                    If currentBasicInfo.GetServiceYmm > "202209" Then
                        If office.IsTokuteiSyogukaizen AndAlso office.IsBaseupSienkaizen Then
                            CheckAllSyogukaizenData(detailInfoNow)
                        End If
                    End If

                    If currentBasicInfo.GetServiceYmm > "201909" Then
                        If office.IsTokuteiSyogukaizen AndAlso Not office.IsBaseupSienkaizen Then
                            CheckSyogukaizenData(detailInfoNow)
                        End If
                    End If

                    If currentBasicInfo.GetServiceYmm > "202209" Then
                        If office.IsBaseupSienkaizen AndAlso Not office.IsTokuteiSyogukaizen Then
                            CheckBaseUpkaizenData(detailInfoNow)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 生活支援特定加算を算定するの明細があるか確認
    ''' </summary>
    ''' <param name="detail"></param>
    ''' <remarks></remarks>
    Private Sub CheckSyogukaizenData(ByVal detail As DetailInfo)
        '表示されているサービスコードからTotalInfoTOを取得するための情報を取得
        Dim ServiceKindCodeNow As String = CStr(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex))

        ' The office service is looked up again from the selected code and month instead of being
        ' passed in by the caller.
        Dim office As Business.Ledger.MOffice.TO.OfficeService
        '基本情報取得
        Dim currentBasicInfo As Business.Invoice.TO.BasicInfo = styleInvoice.GetBasicInfo
        office = currentBasicInfo.GetOffice.GetOfficeService(ServiceKindCodeNow, currentBasicInfo.GetServiceYmm)
        If office.IsSyogukaizen OrElse office.IsTokuteiSyogukaizen Then
            '特定加算を算定するの明細があるか確認
            Dim info2 As DetailInfo = Nothing
            ' The last matching specific-add-on detail entry wins.
            For m As Integer = 0 To Me.tktDetailInfoList.Count - 1
                If Not IsNothing(Me.tktDetailInfoList(m)) AndAlso ServiceKindCodeNow = DirectCast(tktDetailInfoList(m), DetailInfo).GetServiceKindCode Then
                    info2 = DirectCast(tktDetailInfoList(m), DetailInfo)
                End If
            Next

            '旧検索で取得していたサービスは1つなので初回画面表示時のみ生活支援がない場合メッセージを表示する
            If flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) Then
                If IsNothing(detail) AndAlso IsNothing(info2) Then
                    MessageBoxViewer.ShowDialog("WK0054")
                    flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                    Return
                ElseIf IsNothing(info2) Then
                    MessageBoxViewer.ShowDialog("WK0055")
                    flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                ElseIf IsNothing(detail) Then
                    MessageBoxViewer.ShowDialog("WK0056")
                    flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 生活支援加算を算定するない場合の確認処理
    ''' </summary>
    ''' <param name="detail"></param>
    Private Sub CheckAllSyogukaizenData(ByVal detail As DetailInfo)

        '表示されているサービスコードからTotalInfoTOを取得するための情報を取得
        Dim ServiceKindCodeNow As String = CStr(Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex))

        Dim office As Business.Ledger.MOffice.TO.OfficeService
        '基本情報取得
        Dim currentBasicInfo As Business.Invoice.TO.BasicInfo = styleInvoice.GetBasicInfo
        office = currentBasicInfo.GetOffice.GetOfficeService(ServiceKindCodeNow, currentBasicInfo.GetServiceYmm)
        ' This runs only when the office has all three add-on flags, the combination
        ' CheckSyoguksnService passes in.
        If office.IsSyogukaizen AndAlso office.IsTokuteiSyogukaizen AndAlso office.IsBaseupSienkaizen Then
            Dim info2 As DetailInfo = Nothing
            Dim info3 As DetailInfo = Nothing

            For m As Integer = 0 To Me.tktDetailInfoList.Count - 1
                If Not IsNothing(Me.tktDetailInfoList(m)) AndAlso ServiceKindCodeNow = DirectCast(tktDetailInfoList(m), DetailInfo).GetServiceKindCode Then
                    info2 = DirectCast(tktDetailInfoList(m), DetailInfo)
                End If
            Next

            ' The base-up detail entry is found the same way, with the last match winning.
            For m As Integer = 0 To Me.baseUpDetailInfoList.Count - 1
                If Not IsNothing(Me.baseUpDetailInfoList(m)) AndAlso ServiceKindCodeNow = DirectCast(baseUpDetailInfoList(m), DetailInfo).GetServiceKindCode Then
                    info3 = DirectCast(baseUpDetailInfoList(m), DetailInfo)
                End If
            Next

            ' The branches cover seven of the eight present/absent combinations of base, specific
            ' and base-up entries. When all three exist, no message is shown and the flag stays
            ' True.
            If flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) Then

                If IsNothing(detail) AndAlso IsNothing(info2) AndAlso IsNothing(info3) Then
                    MessageBoxViewer.ShowDialog("WK0088")
                    flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                    Return
                ElseIf IsNothing(detail) AndAlso IsNothing(info2) AndAlso Not IsNothing(info3) Then
                    MessageBoxViewer.ShowDialog("WK0089")
                    flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                ElseIf IsNothing(detail) AndAlso Not IsNothing(info2) AndAlso IsNothing(info3) Then
                    MessageBoxViewer.ShowDialog("WK0090")
                    flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                ElseIf IsNothing(detail) AndAlso Not IsNothing(info2) AndAlso Not IsNothing(info3) Then
                    MessageBoxViewer.ShowDialog("WK0091")
                    flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                ElseIf Not IsNothing(detail) AndAlso IsNothing(info2) AndAlso IsNothing(info3) Then
                    MessageBoxViewer.ShowDialog("WK0092")
                    flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                ElseIf Not IsNothing(detail) AndAlso IsNothing(info2) AndAlso Not IsNothing(info3) Then
                    ' Base and base-up are present but specific is missing. This uses the same
                    ' code CheckSyogukaizenData shows when only the specific entry is missing.
                    MessageBoxViewer.ShowDialog("WK0055")
                    flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                ElseIf Not IsNothing(detail) AndAlso Not IsNothing(info2) AndAlso IsNothing(info3) Then
                    MessageBoxViewer.ShowDialog("WK0093")
                    flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                End If
            End If
        End If
    End Sub

#End Region


#Region "イベント"

    ''' <summary>
    ''' 画面ロード時の処理
    ''' </summary>
    ''' <remarks>一覧のダブルクリックで表示するサービス種類を切り替える</remarks>
    Private Sub SyukeiHoumonTsuusyoControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The double-click handler is attached at load time instead of through a Handles clause.
        AddHandler Me.spr_List.CellDoubleClick, AddressOf spr_List_CellDoubleClick
    End Sub

    ''' <summary>
    ''' リセットボタンクリック時の処理
    ''' </summary>
    ''' <remarks>選択中のサービス種類の集計情報を請求書の集計情報に戻し、自動計算前から入力し直す</remarks>
    Private Sub btn_ReSetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ReSetButton.Click
        Try
            Dim i As Integer = Me.icmb_Code.SelectedIndex
            Dim ServiceKindCodeNow As String = CStr(Me.icmb_Code.SubItems(i))
            ' The second argument is inserted into the confirmation text. Answering No leaves
            ' everything unchanged.
            If MessageBoxViewer.ShowDialog("QK0006", "計画単位数") = DialogResult.No Then
                Exit Sub
            End If

            ' 同じサービス種類の請求書の集計情報に戻す（限度額管理対象外単位数は画面のものを残す）
            Dim managementOff As Long = DirectCast(totalInfoList(i), TotalInfo).GetUnitsLimitAmountManagementOff
            ' The first invoice total with the same code replaces the row's entry. If none
            ' matches, the entry stays as it was but still receives the saved units.
            For Each total As TotalInfo In styleInvoice.GetTotalInfoList()
                If ServiceKindCodeNow = total.GetServiceKindCode Then
                    totalInfoList(i) = total
                    Exit For
                End If
            Next
            DirectCast(totalInfoList(i), TotalInfo).SetUnitsLimitAmountManagementOff(managementOff)

            ' 自動計算前の状態に戻す
            tableProcessTotal(i).process = 0
            tableProcessTotal(i).flgTerminate = False
            Me.spr_List.Rows(i).Cells(2).Value = String.Empty
            SetDataToControl1(i)
            SetDataToControl2(i)
            SetControlsEnableValue(0, i)
            '画面推移スイッチの切替
            SetScreenSwitchControl()
            SetLabelColor()
        Catch ex As Exception
            ' Any failure during the reset, including the lookups and the refresh, is shown as an
            ' error dialog.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

#End Region

End Class
End Namespace
