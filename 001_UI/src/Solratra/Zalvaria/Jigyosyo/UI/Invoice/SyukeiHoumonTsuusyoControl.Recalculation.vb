' Recomputes the invoice totals for the service kind selected in icmb_Code and shows the results
' on the control. CalcTotalInfoProcess drives the work: it sets unit prices and summary patterns
' on the total tree, picks the matching detail item with SyoguKasanProcess, and may rerun the
' syoguksn calculation when IsReCalcSyoguksn says the plan units fall short. It then calls the
' fixed or regular total calculation, writes the screen and marks the row as done. The methods
' share detailInfoList, masterInfoList, styleInvoice and tableProcessTotal, and several of them
' read the current icmb_Code selection, so a service kind must be selected before they run.
Option Explicit On
Option Strict On

Imports System.Collections.Generic
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.UI.MessageBoxViewer
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice.FUK00090_SyukeiHoumonTsuusyo.ClassSyukeiHoumonTsuusyou
Imports ServiceKindInfo
Imports UserInfo

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    Partial Public Class SyukeiHoumonTsuusyoControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

#Region "Windows フォーム デザイナで生成されたコード "


#End Region


        ''' <summary>
        ''' 保険外併用療養費の組み合わせチェック
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckPublicExpenseCombination()
            ' The combo's SelectedIndex is used directly as the position in detailInfoList, so
            ' both lists must be in the same order; this lookup sits outside the Try, so a failure
            ' here never reaches the Catch below.
            Dim index As Integer
            index = icmb_Code.SelectedIndex
            Dim svk As DetailInfo = CType(detailInfoList(index), DetailInfo)

            ' A scratch DetailInfo that receives copies of the selected item's base unit count and
            ' its three public-expense unit counts, so the check gets the same four numbers that
            ' SetSyoguksnMaster copies.
            Dim sgkInfoDmy As DetailInfo = New DetailInfo
            Dim Unitage As Long = 0

            Try
                If IsNothing(svk) Then Return

                '単位数
                Unitage = 0
                If Not IsNothing(svk) Then
                    Unitage += svk.GetServiceUnitage()
                End If
                ' Narrowing a Long to Integer with CType throws OverflowException if the sum is
                ' outside the Integer range.
                sgkInfoDmy.SetServiceUnitage(CType(Unitage, Integer))
                'TECH - START
                '20141007
                Unitage = 0
                If Not IsNothing(svk) Then
                    Unitage += svk.GetPublicExpenseServiceUnitage(1)
                End If
                sgkInfoDmy.SetPublicExpenseServiceUnitage(CType(Unitage, Integer), 1)
                Unitage = 0
                If Not IsNothing(svk) Then
                    Unitage += svk.GetPublicExpenseServiceUnitage(2)
                End If
                sgkInfoDmy.SetPublicExpenseServiceUnitage(CType(Unitage, Integer), 2)
                Unitage = 0
                If Not IsNothing(svk) Then
                    Unitage += svk.GetPublicExpenseServiceUnitage(3)
                End If
                sgkInfoDmy.SetPublicExpenseServiceUnitage(CType(Unitage, Integer), 3)
                'TECH - END

                Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
                ' If the check returns normally, all three public-expense unit fields are reset to
                ' white; if it throws, the Catch colours the offending one. The final argument 4
                ' is passed through unchanged.
                styleInvoice.CheckPublicExpenseCombination(basic, sgkInfoDmy.GetServiceUnitage(), sgkInfoDmy.GetPublicExpenseServiceUnitage(1), sgkInfoDmy.GetPublicExpenseServiceUnitage(2), sgkInfoDmy.GetPublicExpenseServiceUnitage(3), 4)
                If Not IsNothing(svk) Then
                    Me.inm_Kouhi1_KasanTani.BackColor = Color.White
                End If
                If Not IsNothing(svk) Then
                    Me.inm_Kouhi2_KasanTani.BackColor = Color.White
                End If
                If Not IsNothing(svk) Then
                    Me.inm_Kouhi3_KasanTani.BackColor = Color.White
                End If
            Catch ex As Exception
                ' Every exception reaching here is expected to carry, in Data under key 1, a list
                ' whose first element is the failing slot number; values 1 to 3 turn that field
                ' pink, and any other value leaves the colours unchanged.
                Select Case CType(CType(ex.Data.Item(1), ArrayList)(0), Integer)
                    Case 1
                        If Not IsNothing(svk) Then
                            Me.inm_Kouhi1_KasanTani.BackColor = Color.Pink
                        End If
                    Case 2
                        If Not IsNothing(svk) Then
                            Me.inm_Kouhi2_KasanTani.BackColor = Color.Pink
                        End If
                    Case 3
                        If Not IsNothing(svk) Then
                            Me.inm_Kouhi3_KasanTani.BackColor = Color.Pink
                        End If
                End Select
                ' The exception is rethrown after highlighting, so callers still see the check
                ' fail.
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' 保険外併用療養費の組み合わせチェック 減算用
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub TurningExpenseCombination(ByRef syoguksn As DetailInfo)
            ' Runs the same check on the given item, but instead of reporting a failure it
            ' corrects it. The exception's Data entry under key 1 supplies the slot and the
            ' excess, and the excess is taken off that slot's units and saved back; the exception
            ' is not rethrown.
            Try
                If IsNothing(syoguksn) Then Return

                Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
                styleInvoice.CheckPublicExpenseCombination _
                                (basic, syoguksn.GetServiceUnitage(),
                                 syoguksn.GetPublicExpenseServiceUnitage(1),
                                 syoguksn.GetPublicExpenseServiceUnitage(2),
                                 syoguksn.GetPublicExpenseServiceUnitage(3), 4)
                'TECH - START
                '20141007
            Catch ex As Exception
                ' Element 0 of the list is the slot number (1 to 3), and element 1 is the amount
                ' by which that slot exceeds what is allowed.
                Dim ss As Short = CType(CType(ex.Data.Item(1), IList).Item(0), Short)
                Dim tt As Long = CType(CType(ex.Data.Item(1), IList).Item(1), Long)

                ' Example: slot 2 holds 500 units and the excess is 120, so slot 2 is set to 380
                ' before the item is written back.
                Dim tmd2 As Long = syoguksn.GetPublicExpenseServiceUnitage(ss) - tt
                syoguksn.SetPublicExpenseServiceUnitage(CType(tmd2, Integer), ss)
                ' The corrected item is pushed back into styleInvoice so that later total
                ' calculations use the reduced units.
                styleInvoice.UpdateDetailInfo(syoguksn)
            Finally

            End Try
            'TECH - END
        End Sub

        ''' <summary>
        ''' 諸加算のマスタ項目を再設定
        ''' </summary>
        ''' <param name="i"></param>
        ''' <remarks>20110225 Add</remarks>
        Private Sub SetSyoguksnMaster(ByVal i As Integer)
            ' Rebuilds masterInfoList from styleInvoice's syoguksn detail items that belong to the
            ' selected service kind.
            Dim tmpSgkn As DetailInfo = Nothing
            Dim tmpSvk As IList = styleInvoice.GetDetailInfoListForSyoguksn()
            tmpSgkn = Nothing
            ' Clearing keeps the same list instance, so any other reference to masterInfoList sees
            ' the new contents.
            If Not IsNothing(masterInfoList) Then
                masterInfoList.Clear()
            Else
                masterInfoList = New ArrayList
            End If

            ' Column 1 of the combo item holds the service kind code (see ENUM_ICMB_Code).
            Dim nowSvkCode As String = CType(icmb_Code.SelectedItem.SubItems(1).Value, String)
            ' Only non-null items with the selected code and a care service are copied. Each copy
            ' is a new DetailInfo holding just the base units and the three public-expense units;
            ' every other field keeps its default.
            For j As Integer = 0 To tmpSvk.Count - 1
                If Not IsNothing(tmpSvk(j)) Then
                    '初期化時、現在のサービス種類と一致
                    If CType(tmpSvk(j), DetailInfo).GetServiceKindCode() = nowSvkCode Then
                        If Not IsNothing(CType(tmpSvk(j), DetailInfo).GetCareService()) Then
                            tmpSgkn = New DetailInfo
                            tmpSgkn.SetServiceUnitage(CType(tmpSvk(j), DetailInfo).GetServiceUnitage())
                            tmpSgkn.SetPublicExpenseServiceUnitage(CType(CType(tmpSvk(j), DetailInfo).GetPublicExpenseServiceUnitage(1), Integer), 1)
                            tmpSgkn.SetPublicExpenseServiceUnitage(CType(CType(tmpSvk(j), DetailInfo).GetPublicExpenseServiceUnitage(2), Integer), 2)
                            tmpSgkn.SetPublicExpenseServiceUnitage(CType(CType(tmpSvk(j), DetailInfo).GetPublicExpenseServiceUnitage(3), Integer), 3)
                            masterInfoList.Add(tmpSgkn)
                        End If
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' 諸加算を再計算すべきかどうか判定
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function IsReCalcSyoguksn() As Boolean
            ' Returns True only when a detail item exists for the selected service kind and the
            ' planned units are below the lower limit shown in lbl_ILmtIn.
            Dim index As Integer
            index = icmb_Code.SelectedIndex
            Dim lifeMinilimit As Long = 0
            Dim svkCode As String = CType(icmb_Code.SelectedItem.SubItems(1).Value, String)
            Dim svk As DetailInfo = Nothing
            ' No Exit For is used, so when several items share the code, the last match is the one
            ' kept.
            For i As Integer = 0 To detailInfoList.Count - 1
                If Not IsNothing(CType(detailInfoList(i), DetailInfo)) Then
                    If svkCode = CType(detailInfoList(i), DetailInfo).GetServiceKindCode() Then
                        svk = CType(detailInfoList(i), DetailInfo)
                    End If
                End If
            Next
            If Not IsNothing(svk) Then
                ' The label text must be numeric; otherwise the conversion throws
                ' InvalidCastException.
                lifeMinilimit = CType(Me.lbl_ILmtIn.Text, Long)
                ' Example: 900 planned units against a limit of 1000 returns True; a plan of
                ' exactly 1000 returns False.
                If CType(Me.inm_IKeikakuTani.Value, Long) < lifeMinilimit Then
                    Return True
                End If
            End If
            Return False
        End Function

        ''' <summary>
        ''' 集計項目データからサービス種類ごとのデータ リストを作成する
        ''' </summary>
        ''' <param name="totalInfoList">集計項目データリスト</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <remarks></remarks>
        Private Function creatTotallist(ByVal totalInfoList As IList, ByVal serviceKindCode As String) As ArrayList
            ' Groups the totals by service kind code into a Hashtable of ArrayLists, keeping input
            ' order within each group. It returns the group for the requested code, or Nothing
            ' when no total has that code.
            Dim total As TotalInfo
            Dim prepareElement As ArrayList = Nothing

            Dim totallist As New Hashtable
            Dim hashflg As Boolean
            ' Every element must be a TotalInfo, or the loop variable assignment throws
            ' InvalidCastException.
            For Each total In totalInfoList
                hashflg = totallist.ContainsKey(total.GetServiceKindCode())

                If hashflg Then
                    CType(totallist.Item(total.GetServiceKindCode()), ArrayList).Add(total)
                Else
                    prepareElement = New ArrayList
                    prepareElement.Add(total)
                    totallist.Add(total.GetServiceKindCode(), prepareElement)
                End If
            Next

            Return CType(totallist.Item(serviceKindCode), ArrayList)
        End Function

        ''' <summary>
        ''' 集計計算処理
        ''' </summary>
        ''' <param name="serviceKindComboIndex"></param>
        ''' <param name="serviceKindTotalData"></param>
        ''' <remarks></remarks>
        Private Sub CalcTotalInfoProcess(ByVal serviceKindComboIndex As Integer, ByVal serviceKindTotalData As TotalInfo, ByVal serviceKindMasters As ServiceKind)
            ' Steps run in a fixed order: prices and patterns, syoguksn selection, input values,
            ' optional syoguksn recalculation, total calculation, status dialogs, screen refresh,
            ' and finally the completion marks.
            Dim serviceKindCode As String = icmb_Code.SelectedItem.SubItems(1).Value.ToString()
            Dim planUnits As Long = CType(Me.inm_IKeikakuTani.Value, Long)
            Dim syoedList As ArrayList = New ArrayList
            Dim jutokuProcessor As JutokuInfoProcessor = New JutokuInfoProcessor()
            ' For satellite totals, the price in the combo text is scaled by 100 and applied to
            ' every second-group total, every first-group total and the top total. For example,
            ' "10.72" becomes 1072; CType from Double rounds half to even.
            If serviceKindTotalData.GetSatellite() Then
                Dim tanka_i As Integer = CType(CType(icmb_GTanka.Text, Double) * 100, Integer)


                For Each it As TotalInfo In jutokuProcessor.GetAllSecondGroupTotalInfoList(serviceKindTotalData)
                    it.SetUnitPrice(tanka_i)
                Next

                For Each it As TotalInfo In jutokuProcessor.GetAllFirstGroupTotalInfoList(serviceKindTotalData)
                    it.SetUnitPrice(tanka_i)
                Next
                serviceKindTotalData.SetUnitPrice(tanka_i)
            End If

            ' The master's summary pattern is copied to all three levels of the tree, so every
            ' level is calculated with the same pattern.
            serviceKindTotalData.SetSummaryPattern(serviceKindMasters.GetSummaryPattern())
            For Each firstGroup As TotalInfo In serviceKindTotalData.GetSubTotalInfoList()
                firstGroup.SetSummaryPattern(serviceKindMasters.GetSummaryPattern())
                For Each secondGroup As TotalInfo In firstGroup.GetSubTotalInfoList()
                    secondGroup.SetSummaryPattern(serviceKindMasters.GetSummaryPattern())
                Next
            Next
            ' 諸加算計算処理
            Dim syoguksn As DetailInfo = Nothing
            ' syoedList starts empty on every call, so this returns the last detail item with the
            ' selected code, or Nothing.
            syoguksn = SyoguKasanProcess(serviceKindTotalData, syoedList, serviceKindCode)

            '20140411 年間計画及び計画単位数を用いて計算するため代入。
            serviceKindTotalData.SetServiceDays(CType(Me.inm_ServiceDays.Value, Short))
            serviceKindTotalData.SetPlanUnits(planUnits)

            '20141114 在宅追加修正--start
            If Me.icmb_GTanka.Items.Count > 0 Then
                serviceKindTotalData.SetUnitPrice(CType(CType(Me.icmb_GTanka.Text, Double) * 100, Integer))
            End If

            If Me.inm_Tanka.Enabled Then
                serviceKindTotalData.SetUnitPrice(CType(CType(Me.inm_Tanka.Value, Double) * 100, Integer))
            End If
            '20141114 在宅追加修正--end

            serviceKindTotalData.SetFoodCostUserWeightedTotal(CType(Me.inm_foodCostUserWeightedTotal.Value, Long))
            '諸加算区分の再計算
            If IsReCalcSyoguksn() Then

                ' Recalculates syoguksn against the total before the main calculation. The screen
                ' is then refreshed, and dialog I017 appears only when a syoguksn item exists.
                styleInvoice.CalcDetailInfoForSyoguksnPtn1(serviceKindTotalData, styleInvoice.GetBasicInfo(), syoguksn)

                '画面にSet
                SetDataToControl3(serviceKindComboIndex)
                If Not IsNothing(syoguksn) Then
                    ShowDialog("I017")
                End If
                '画面を更新する
                SetDataToControl1(serviceKindComboIndex, Nothing)
            End If

            ' The regular path alone gets the IsLifeInsurance adjustment. That adjustment works on
            ' the same TotalInfo object, so its changes reach the screen through
            ' serviceKindTotalData.
            If IsSogoTeigaku(serviceKindCode) Then
                serviceKindTotalData = styleInvoice.CalcTotalInfoFixed(serviceKindTotalData, syoguksn)
            Else
                serviceKindTotalData = styleInvoice.CalcTotalInfo(serviceKindTotalData, syoguksn)
                ReCalcIsLifeInsurance(serviceKindTotalData, syoguksn)
            End If

            ' 保険対象合計額をセット
            Me.insuranceTotalMoney = serviceKindTotalData.GetInsuranceTotalMoney()

            ' 表示項目計算
            For Each tmpTotal As TotalInfo In jutokuProcessor.GetAllSecondGroupTotalInfoList(serviceKindTotalData)
                ' Only the first second-group total with status 1, 2 or 3 raises a dialog, after
                ' which the loop stops; any other status is skipped silently.
                Select Case tmpTotal.GetCalcStatus()
                    Case 1
                        ShowDialog("N078")
                        Exit For
                    Case 2
                        ShowDialog("N079")
                        Exit For
                    Case 3
                        '20121126　計画単位数
                        ShowDialog("N180")
                        Exit For
                End Select
            Next

            ' 画面にセット
            SetDataToControl2(serviceKindComboIndex)

            SetDataToControl1(serviceKindComboIndex, serviceKindTotalData)

            ' 画面コントロールの変更
            SetControlsEnableValue(1, serviceKindComboIndex)

            ' 集計結果の記録
            Me.spr_List_Sheet1.Cells(Me.icmb_Code.SelectedIndex, 2).Value = "○"


            ' ProcessTotal is a structure, so this in-place assignment relies on tableProcessTotal
            ' giving direct element access, as an array does.
            tableProcessTotal(serviceKindComboIndex).flgTerminate = True

            SetScreenSwitchControl()
        End Sub

        ''' <summary>
        ''' 再集計計算で生命保険の区分が1の場合、金額の再計算を行う
        ''' </summary>
        ''' <param name="serviceKindTotalInfo"></param>
        ''' <param name="syoguksn"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ReCalcIsLifeInsurance(ByRef serviceKindTotalInfo As TotalInfo, ByRef syoguksn As DetailInfo) As TotalInfo
            ' Returns the input unchanged unless the user's IsLifeInsurance flag is set. Otherwise
            ' it rewrites each first-level subtotal's amounts and stores them back through
            ' JutokuInfoProcessor; the returned value is the same object that was passed in.
            If Not styleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then Return serviceKindTotalInfo

            Dim model As TotalInfo = Nothing
            model = serviceKindTotalInfo

            ' 再集計計算で計算した情報を初期化
            JutokuInfoProcessor.ClearBeforeReaggregateCalcResult(serviceKindTotalInfo)

            For Each tmp As TotalInfo In serviceKindTotalInfo.GetSubTotalInfoList
                Dim tmpPublicExpenseTotalUnitage As Long = 0
                '単位数
                If tmp.GetSatellite AndAlso (Not IsNothing(syoguksn)) Then
                    tmpPublicExpenseTotalUnitage = CType(syoguksn.GetPublicExpenseServiceUnitage(1), Long)
                    '20140616 追加
                ElseIf Not tmp.GetSatellite AndAlso (Not IsNothing(syoguksn)) AndAlso tmp.GetUnitPrice = syoguksn.GetUnitPrice Then
                    tmpPublicExpenseTotalUnitage = CType(syoguksn.GetPublicExpenseServiceUnitage(1), Long)
                End If
                '一般保険対象額（切捨）
                tmp.SetInsuranceTotalMoney(CType(Math.Floor((tmp.GetTotalUnitage + tmpPublicExpenseTotalUnitage) * tmp.GetUnitPrice / 100), Long))

                ' The slot-1 claimed amount is set equal to the full insurance total just
                ' computed.
                tmp.SetPublicExpenseAmountClaimed(tmp.GetInsuranceTotalMoney(), 1)
                '保険対象額（生命保険分）※　単位数による再計算を行う
                Dim tmpGaigoheiyou As Long
                tmpGaigoheiyou = (tmp.GetPublicExpenseAmountClaimed(1) + tmp.GetPublicExpenseAmountClaimed(2) + tmp.GetPublicExpenseAmountClaimed(3))
                '生命保険分ユーザー負担額
                tmp.SetInsuranceUserWeightedAmount(tmp.GetInsuranceTotalMoney - tmp.GetInsuranceAmountClaimed - tmpGaigoheiyou)

                JutokuInfoProcessor.UpdateTotalInfo(serviceKindTotalInfo, tmp)
            Next
            Return model
        End Function


        ''' <summary>
        ''' 諸加算計算処理実行
        ''' </summary>
        ''' <param name="total">集計項目</param>
        ''' <param name="syoedList">設定済み諸加算項目詳細情報</param>
        ''' <returns>処理で使用した詳細情報</returns>
        ''' <remarks>
        ''' 設定可能な諸加算区分のみであり、単位入力欄が存在する場合
        ''' </remarks>
        Private Function SyoguKasanProcess(ByVal total As TotalInfo, ByVal syoedList As ArrayList, ByVal serviceKindCode As String) As DetailInfo
            ' Returns the last detail item whose code equals serviceKindCode and is not already in
            ' syoedList, or Nothing if there is none. Every such item is appended to syoedList, so
            ' the caller's list grows as a side effect.
            Dim index As Integer
            Dim syoguksn As DetailInfo = Nothing
            ' The branch is chosen by the total's own code, while the items are filtered by the
            ' serviceKindCode argument.
            Select Case total.GetServiceKindCode()
                Case "A4", "A8", "AA", "AC", "AE"
                    For index = 0 To detailInfoList.Count - 1
                        If Not IsNothing(CType(detailInfoList(index), DetailInfo)) Then
                            If serviceKindCode = CType(detailInfoList(index), DetailInfo).GetServiceKindCode() Then
                                If Not syoedList.Contains(CType(detailInfoList(index), DetailInfo)) Then
                                    syoguksn = CType(detailInfoList(index), DetailInfo)
                                    syoedList.Add(syoguksn)
                                End If
                            End If
                        End If
                    Next
                Case Else
                    For index = 0 To detailInfoList.Count - 1
                        If Not IsNothing(CType(detailInfoList(index), DetailInfo)) Then
                            If serviceKindCode = CType(detailInfoList(index), DetailInfo).GetServiceKindCode() Then
                                If Not syoedList.Contains(CType(detailInfoList(index), DetailInfo)) Then
                                    syoguksn = CType(detailInfoList(index), DetailInfo)
                                    syoedList.Add(syoguksn)
                                End If
                            End If
                        End If
                    Next
            End Select

            Return syoguksn
        End Function


        ''' <summary> プロセス </summary>
        ''' <remarks></remarks>
        Public Structure ProcessTotal
            ''' <summary>
            ''' process holds a DataProcess stage; flgTerminate is set to True by
            ''' CalcTotalInfoProcess once that row's totals have been computed.
            ''' </summary>
            Public process As Short     ' プロセス
            Public flgTerminate As Boolean
        End Structure

        ''' <summary>
        ''' ProcessTotal.process の段階（SetControlsEnableValue の 1:自動計算で保険請求額を算定した後、3:負担額を補正した後）
        ''' </summary>
        Private Enum DataProcess As Short
            Auto = 1
            Manual = 3
        End Enum

        ''' <summary>
        ''' サービス種類コンボ（icmb_Code）の項目の列（0:コード:名称、1:サービス種類コード）
        ''' </summary>
        Private Enum ENUM_ICMB_Code
            ServiceKindCode = 1
        End Enum
    End Class

End Namespace
