' Drives the invoice tally screen's step-by-step automatic calculation by switching which input
' boxes and buttons are usable for the selected service kind. SetControlsEnableValue takes a step
' number and the index of that service's row in the shared tableProcessTotal array, first disables
' everything, and then enables only what that step needs. It also records in that row which step
' was reached and whether the service is finished. EndedAutoCalc reads the finished flags across
' all rows, and SetScreenSwitchControl uses the result to unlock the next or end button.
' CalcInsuranceUserWeightedAmount and SetFocasInputArea recompute the user's insurance share and
' place focus on the first usable box.
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.Iface
Imports Solratra.Zalvaria.Jigyosyo.Interface.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Common.Constants

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    Partial Public Class SyukeiHoumonTsuusyoControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

#Region " 定数・フィールド "



        '2012/12/18  整備　印刷用データセット作り変え

#End Region

#Region "  自動計算メソッド用"

        ''' <summary>
        ''' process selects the step: 0 service days, 1 insurance claim, 2 public expense after step
        ''' 1, 3 insurance benefit, 11 unit-correction editing, and 12 leaving it. i indexes
        ''' tableProcessTotal for the service kind now picked in icmb_Code. Callers must pass an i
        ''' that matches that selection, because the step and finished flag are written into that
        ''' row.
        ''' </summary>
        Private Sub SetControlsEnableValue(ByVal process As Integer, ByVal i As Integer)
            ' 利用票データ登録後のコントロール活性化処理。

            '2012/12/11 利用者負担計算式変更に伴い、処理順追加
            Dim ctl As New DataController

            ' 利用票からデータ取得


            Dim currentServiceKindCode As String = CType(icmb_Code.SelectedItem.SubItems(1).Value, String)

            '２次元配列をキーとして取らせるためListで利用票情報を取得
            Dim totalinfo As Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.TotalInfo
            ' Starts as an empty TotalInfo, so if no entry in totalInfoList has the selected
            ' service kind code, the later checks read that empty object and not Nothing.
            totalinfo = New TotalInfo
            ' Takes the first entry whose service kind code matches and stops there, so a later
            ' duplicate entry with the same code is ignored.
            For j As Integer = 0 To totalInfoList.Count - 1
                If currentServiceKindCode = CType(totalInfoList(j), TotalInfo).GetServiceKindCode Then
                    totalinfo = CType(totalInfoList(j), TotalInfo)

                    Exit For
                End If
            Next

            ' Stays Nothing when no detail row carries the selected code, and that turns off the
            ' unit-correction button in step 0 and the add-on unit boxes in step 11. Null entries
            ' in detailInfoList are skipped.
            Dim detailinfo As DetailInfo = Nothing
            Dim totalUnitage As Integer = 0
            ' Keeps scanning to the end, so detailinfo ends up as the last matching row. The code
            ' after this loop only tests whether detailinfo is Nothing.
            For k As Integer = 0 To detailInfoList.Count - 1
                If Not IsNothing(CType(detailInfoList(k), DetailInfo)) Then
                    If currentServiceKindCode = CType(detailInfoList(k), DetailInfo).GetServiceKindCode Then
                        totalUnitage += CType(detailInfoList(k), DetailInfo).GetServiceUnitage()
                        detailinfo = CType(detailInfoList(k), DetailInfo)
                    End If
                End If

            Next
            ' The BasicInfo supplies each public expense slot's law number, which is then used to
            ' ask DataController whether that expense carries a user burden.
            Dim basicInfo As BasicInfo = styleInvoice.GetBasicInfo


            '2012/12/06 システムメモ【D1/14】　呼び出し元でモード判定処理
            Dim unableBackColor As Color = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(192, Byte))
            ' Silver is the disabled background for add-on unit boxes whose public expense service
            ' has no details. The light green colour above is used when it does.
            Dim enableBackColor As Color = Color.Silver

            ' This button is off in every state unless step 0, 11 or 12 turns it back on below.
            btn_SyGuReviseButton.Enabled = False  '2010/07/01 サービス単位数・補正Non

            '2012/10/01 高機能化対応
            inm_Hoken_KasanTani.Enabled = False '親項目は常に使用不可
            inm_Kouhi1_KasanTani.Enabled = False '親項目は常に使用不可
            inm_Kouhi2_KasanTani.Enabled = False '親項目は常に使用不可
            inm_Kouhi3_KasanTani.Enabled = False '親項目は常に使用不可
            ' The public expense add-on unit boxes get the light green disabled background by
            ' default. Step 11 may change it per slot.
            inm_Kouhi1_KasanTani.DisabledBackColor = unableBackColor
            inm_Kouhi2_KasanTani.DisabledBackColor = unableBackColor
            inm_Kouhi3_KasanTani.DisabledBackColor = unableBackColor

            ' Every button and amount box starts disabled, so each case below only has to list
            ' what it turns on, and nothing stays enabled from the previous step.
            btn_AutoButton.Enabled = False
            btn_KReviseButton.Enabled = False
            btn_FReviseButton.Enabled = False
            inm_ServiceDays.Enabled = False
            inm_IKeikakuTani.Enabled = False
            ' Focus is cleared here and is not given back by this method, except in step 2.
            ' Callers such as SetFocasInputArea pick the next box.
            Me.ActiveControl = Nothing

            icmb_GTanka.Enabled = False
            inm_Tanka.Enabled = False
            inm_InsuranceAmountClaimed.Enabled = False
            inm_InsuranceUserWeightedAmount.Enabled = False
            inm_PublicExpenseAmountClaimed1.Enabled = False
            inm_PublicExpenseUserWeightedAmount1.Enabled = False
            inm_PublicExpenseAmountClaimed2.Enabled = False
            inm_PublicExpenseUserWeightedAmount2.Enabled = False
            inm_PublicExpenseAmountClaimed3.Enabled = False
            inm_PublicExpenseUserWeightedAmount3.Enabled = False
            inm_foodCostUserWeightedTotal.Enabled = False
            ' In reference mode the method stops with everything disabled, including the food cost
            ' box, and tableProcessTotal is left unchanged.
            If currentMode = PageMode.Reference Then
                Return
            End If

            ' The food cost box is usable in every editable state, whatever the step.
            inm_foodCostUserWeightedTotal.Enabled = True

            Select Case process

                ' Step 0 opens service-day entry and the auto button. It records step 0 but leaves
                ' the row's finished flag as it was.
                Case 0 '① サービス日数                '2013/01/10 Redmine#3603 Start

                    btn_AutoButton.Enabled = True
                    inm_ServiceDays.Enabled = True

                    If Not IsNothing(detailinfo) Then
                        ' Unit correction is offered only when a detail row exists for the
                        ' selected service kind.
                        btn_SyGuReviseButton.Enabled = True           '2010/06/30 サービス単位数・補正Non
                    Else
                        btn_SyGuReviseButton.Enabled = False
                    End If
                    btn_SyGuReviseButton.Text = "単位数 補正"
                    ' For these listed service kind codes the plan-unit box stays locked. For any
                    ' other code, including the empty code of an unmatched TotalInfo, it is
                    ' enabled.
                    If totalinfo.GetServiceKindCode = "31" Or totalinfo.GetServiceKindCode = "34" Or totalinfo.GetServiceKindCode = "81" Or _
                    totalinfo.GetServiceKindCode = "A9" Or totalinfo.GetServiceKindCode = "AA" Or totalinfo.GetServiceKindCode = "AB" Or _
                    totalinfo.GetServiceKindCode = "AC" Or totalinfo.GetServiceKindCode = "AD" Or totalinfo.GetServiceKindCode = "AE" Then
                        inm_IKeikakuTani.Enabled = False
                    Else
                        inm_IKeikakuTani.Enabled = True
                    End If
                    '特定事業所サービス単位
                    If totalinfo.GetServiceKindCode = "81" Then
                        ' The direct unit-price box is opened only for code "81". Every other kind
                        ' gets its price from the icmb_GTanka list.
                        inm_Tanka.Enabled = True
                    Else
                        inm_Tanka.Enabled = False
                    End If
                    '保険給付単位金額
                    If icmb_GTanka.Items.Count > 0 Then
                        ' An empty price list leaves the combo disabled, since the reset above
                        ' already turned it off.
                        icmb_GTanka.Enabled = True
                    End If
                    tableProcessTotal(i).process = 0

                ' When the user has life insurance, this step goes straight to the public expense
                ' boxes and records step 2. Otherwise it opens the insurance claim box plus one
                ' revise button and records step 1. Either way the service is marked finished.
                Case 1 '② 利用者負担の範囲外（保険請求額）の算定


                    '生命保険は公費１～３使用可
                    If styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance = True Then
                        ' A public expense slot opens only when its unit price on the totals is
                        ' non-zero. Its user-burden box also needs the expense found by law number
                        ' and service month to report IsBurden.
                        If totalinfo.GetPublicExpenseUnitPrice(CType(1, Short)) <> 0 Then
                            inm_PublicExpenseAmountClaimed1.Enabled = True
                            If ctl.GetPublicExpense(basicInfo.GetBasicPublicExpense(CType(1, Short)).GetLawNo, styleInvoice.GetServiceYmm).IsBurden Then
                                inm_PublicExpenseUserWeightedAmount1.Enabled = True
                            End If
                        End If

                        If totalinfo.GetPublicExpenseUnitPrice(CType(2, Short)) <> 0 Then
                            inm_PublicExpenseAmountClaimed2.Enabled = True
                            If ctl.GetPublicExpense(basicInfo.GetBasicPublicExpense(CType(2, Short)).GetLawNo, styleInvoice.GetServiceYmm).IsBurden Then
                                inm_PublicExpenseUserWeightedAmount2.Enabled = True
                            End If
                        End If

                        If totalinfo.GetPublicExpenseUnitPrice(CType(3, Short)) <> 0 Then
                            inm_PublicExpenseAmountClaimed3.Enabled = True
                            If ctl.GetPublicExpense(basicInfo.GetBasicPublicExpense(CType(3, Short)).GetLawNo, styleInvoice.GetServiceYmm).IsBurden Then
                                inm_PublicExpenseUserWeightedAmount3.Enabled = True
                            End If
                        End If

                        tableProcessTotal(i).process = 2

                    Else
                        ' If any of the three public expense slots has a unit price, the K revise
                        ' button is offered. If none has, the F revise button is offered instead.
                        If IsPablicExpense(totalinfo) Then
                            btn_KReviseButton.Enabled = True
                        Else
                            btn_FReviseButton.Enabled = True
                        End If
                        inm_InsuranceAmountClaimed.Enabled = True

                        tableProcessTotal(i).process = 1
                    End If
                    ' Both branches mark the service finished, so EndedAutoCalc can return True
                    ' after step 1 even before steps 2 and 3 run.
                    tableProcessTotal(i).flgTerminate = True

                Case 2 '③ ②の完了後
                    ' The same per-slot rule as the life insurance branch of step 1 decides which
                    ' public expense boxes open.
                    If totalinfo.GetPublicExpenseUnitPrice(CType(1, Short)) <> 0 Then
                        inm_PublicExpenseAmountClaimed1.Enabled = True
                        If ctl.GetPublicExpense(basicInfo.GetBasicPublicExpense(CType(1, Short)).GetLawNo, styleInvoice.GetServiceYmm).IsBurden Then
                            inm_PublicExpenseUserWeightedAmount1.Enabled = True
                        End If
                    End If

                    If totalinfo.GetPublicExpenseUnitPrice(CType(2, Short)) <> 0 Then
                        inm_PublicExpenseAmountClaimed2.Enabled = True
                        If ctl.GetPublicExpense(basicInfo.GetBasicPublicExpense(CType(2, Short)).GetLawNo, styleInvoice.GetServiceYmm).IsBurden Then
                            inm_PublicExpenseUserWeightedAmount2.Enabled = True
                        End If
                    End If

                    If totalinfo.GetPublicExpenseUnitPrice(CType(3, Short)) <> 0 Then
                        inm_PublicExpenseAmountClaimed3.Enabled = True
                        If ctl.GetPublicExpense(basicInfo.GetBasicPublicExpense(CType(3, Short)).GetLawNo, styleInvoice.GetServiceYmm).IsBurden Then
                            inm_PublicExpenseUserWeightedAmount3.Enabled = True
                        End If
                    End If
                    '生命保険計算なら移行
                    If Not basicInfo.GetUser.IsLifeInsurance Then
                        ' Without life insurance, the list and the service combo are locked so the
                        ' selection cannot change mid-calculation. Focus goes to the first public
                        ' expense box, and the service is marked unfinished until step 3 sets the
                        ' flag again.
                        btn_FReviseButton.Enabled = True
                        spr_List.Enabled = False
                        Me.ActiveControl = inm_PublicExpenseAmountClaimed1
                        icmb_Code.Enabled = False       '2010/06/30 サービス単位数・補正Non
                        tableProcessTotal(i).process = 2
                    End If '2010.09.22 end    

                    '生命保険計算ならここで終了
                    If Not basicInfo.GetUser.IsLifeInsurance Then
                        tableProcessTotal(i).flgTerminate = False
                    End If

                ' Step 3 opens the user insurance share box, unlocks the list and combo that step
                ' 2 locked, and marks the service finished.
                Case 3 '④ 保険給付費の算定
                    If IsPablicExpense(totalinfo) Then
                        btn_KReviseButton.Enabled = True
                    End If

                    inm_InsuranceUserWeightedAmount.Enabled = True
                    tableProcessTotal(i).process = 3
                    spr_List.Enabled = True         '2010/06/30 サービス単位数・補正Non
                    icmb_Code.Enabled = True        '2010/06/30 サービス単位数・補正Non
                    tableProcessTotal(i).flgTerminate = True

                    '2010/07/02 Start
                Case 11 '2010/07/02
                    btn_SyGuReviseButton.Text = "単位数 確定"
                    btn_SyGuReviseButton.Enabled = True

                    ' This expects the list to hold at least three entries, with items 0 to 2
                    ' matching public expense slots 1 to 3.
                    Dim publicExpenseServiceList As IList = styleInvoice.GetUsePublicExpenseServiceList(totalinfo.GetServiceKindCode)
                    Dim KouhiService1 As PublicExpenseService = CType(publicExpenseServiceList.Item(0), PublicExpenseService)
                    Dim KouhiService2 As PublicExpenseService = CType(publicExpenseServiceList.Item(1), PublicExpenseService)
                    Dim KouhiService3 As PublicExpenseService = CType(publicExpenseServiceList.Item(2), PublicExpenseService)

                    '2011/12/19 insert start JL-069
                    '2012/12/07 システムメモ【B16】　加算単位を編集可とする。親項目を入力可に。
                    inm_Hoken_KasanTani.Enabled = Not IsNothing(detailinfo)
                    inm_Hoken_KasanTani.BackColor = Color.White

                    '公費１
                    If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(CType(1, Short)) Is Nothing Then
                        Dim basicPublicExpense As Business.Invoice.TO.BasicPublicExpense = styleInvoice.GetBasicInfo.GetBasicPublicExpense(CType(1, Short))

                        ' A slot counts only when its BasicPublicExpense exists and has a
                        ' non-empty law number. Otherwise its box keeps the locked state and light
                        ' green colour from the reset.
                        If basicPublicExpense.GetLawNo() <> String.Empty Then

                            ' The disabled colour records whether the slot's service has details:
                            ' light green if it does, silver if it does not. This stays visible if
                            ' the box is later locked again.
                            Dim backUnitageColor As Color = IIf(KouhiService1.IsDetails, unableBackColor, enableBackColor)
                            '2011/12/19 insert end JL-069
                            inm_Kouhi1_KasanTani.Enabled = Not IsNothing(detailinfo) And KouhiService1.IsDetails()

                            '2012/10/01 高機能化対応
                            '2011/12/20 insert start JL-074
                            inm_Kouhi1_KasanTani.BackColor = Color.White
                            inm_Kouhi1_KasanTani.DisabledBackColor = backUnitageColor
                            '2011/12/20 insert end JL-074
                        End If
                    End If
                    '公費２
                    If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(CType(2, Short)) Is Nothing Then
                        Dim basicPublicExpense As Business.Invoice.TO.BasicPublicExpense = styleInvoice.GetBasicInfo.GetBasicPublicExpense(CType(2, Short))

                        If basicPublicExpense.GetLawNo() <> String.Empty Then

                            Dim backUnitageColor As Color = IIf(KouhiService2.IsDetails, unableBackColor, enableBackColor)
                            '2011/12/19 insert end JL-069
                            inm_Kouhi2_KasanTani.Enabled = Not IsNothing(detailinfo) And KouhiService2.IsDetails()

                            '2012/10/01 高機能化対応
                            '2011/12/20 insert start JL-074
                            inm_Kouhi2_KasanTani.BackColor = Color.White
                            inm_Kouhi2_KasanTani.DisabledBackColor = backUnitageColor
                            '2011/12/20 insert end JL-074
                        End If
                    End If

                    '公費３
                    If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(CType(3, Short)) Is Nothing Then
                        Dim basicPublicExpense As Business.Invoice.TO.BasicPublicExpense = styleInvoice.GetBasicInfo.GetBasicPublicExpense(CType(3, Short))

                        If basicPublicExpense.GetLawNo() <> String.Empty Then

                            Dim backUnitageColor As Color = IIf(KouhiService3.IsDetails, unableBackColor, enableBackColor)
                            '2011/12/19 insert end JL-069
                            inm_Kouhi3_KasanTani.Enabled = Not IsNothing(detailinfo) And KouhiService3.IsDetails()

                            '2012/10/01 高機能化対応
                            '2011/12/20 insert start JL-074
                            inm_Kouhi3_KasanTani.BackColor = Color.White
                            inm_Kouhi3_KasanTani.DisabledBackColor = backUnitageColor
                            '2011/12/20 insert end JL-074
                        End If
                    End If

                ' Step 12 puts back the normal correction caption and keeps the button usable. It
                ' leaves the add-on unit boxes as they are.
                Case 12 '2010/07/07
                    btn_SyGuReviseButton.Text = "単位数 補正"
                    btn_SyGuReviseButton.Enabled = True
                    '2010/07/02 End
            End Select


        End Sub

        ''' <summary>
        ''' Returns False only when all three slot unit prices are zero. For example, prices 0, 0
        ''' and 10 give True.
        ''' </summary>
        Private Function IsPablicExpense(ByVal toTotalinfo As Business.Invoice.TO.TotalInfo) As Boolean
            If toTotalinfo.GetPublicExpenseUnitPrice(CType(1, Short)) = 0 And _
            toTotalinfo.GetPublicExpenseUnitPrice(CType(2, Short)) = 0 And _
            toTotalinfo.GetPublicExpenseUnitPrice(CType(3, Short)) = 0 Then Return False

            Return True
        End Function

        ''' <summary>
        ''' An empty tableProcessTotal gives True, because the loop never runs.
        ''' </summary>
        Private Function EndedAutoCalc() As Boolean
            '全てのサービスの処理終了でTRUE
            For i = 0 To tableProcessTotal.Length - 1
                ' One unfinished service is enough to return False.
                If tableProcessTotal(i).flgTerminate = False Then
                    Return False
                End If
            Next

            Return True
        End Function




        '2012/10/01 高機能化対応
        '2011/12/12 insert start 保険請求額を再計算するメソッド
        Private Sub CalcInsuranceUserWeightedAmount()

            ' For these two style numbers the user share is the stored insuranceTotalMoney less
            ' the insurance claim and all six public expense amounts. A blank box counts as zero
            ' because IIf yields Nothing there, and the result is not clipped at zero.
            If styleInvoice.GetBasicInfo.GetStyleNo = "03" _
             OrElse styleInvoice.GetBasicInfo.GetStyleNo = "14" Then
                Dim amount As Decimal = insuranceTotalMoney - IIf(inm_InsuranceAmountClaimed.Text = "", Nothing, inm_InsuranceAmountClaimed.Value) _
                                                 - IIf(inm_PublicExpenseAmountClaimed1.Text = "", Nothing, inm_PublicExpenseAmountClaimed1.Value) _
                                                 - IIf(inm_PublicExpenseAmountClaimed2.Text = "", Nothing, inm_PublicExpenseAmountClaimed2.Value) _
                                                 - IIf(inm_PublicExpenseAmountClaimed3.Text = "", Nothing, inm_PublicExpenseAmountClaimed3.Value) _
                                                 - IIf(inm_PublicExpenseUserWeightedAmount1.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount1.Value) _
                                                 - IIf(inm_PublicExpenseUserWeightedAmount2.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount2.Value) _
                                                 - IIf(inm_PublicExpenseUserWeightedAmount3.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount3.Value)
                inm_InsuranceUserWeightedAmount.Value = amount

                '金額の時は請求額も入力する場合
            ElseIf styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                ' For this style the base is one tenth of insuranceTotalMoney. For example, 50000
                ' gives 5000, and a claim of 3000 with no public expense leaves 2000.
                Dim amount As Decimal = insuranceTotalMoney * 0.1 - IIf(inm_InsuranceAmountClaimed.Text = "", Nothing, inm_InsuranceAmountClaimed.Value) _
                                                    - IIf(inm_PublicExpenseAmountClaimed1.Text = "", Nothing, inm_PublicExpenseAmountClaimed1.Value) _
                                                    - IIf(inm_PublicExpenseAmountClaimed2.Text = "", Nothing, inm_PublicExpenseAmountClaimed2.Value) _
                                                    - IIf(inm_PublicExpenseAmountClaimed3.Text = "", Nothing, inm_PublicExpenseAmountClaimed3.Value) _
                                                    - IIf(inm_PublicExpenseUserWeightedAmount1.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount1.Value) _
                                                    - IIf(inm_PublicExpenseUserWeightedAmount2.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount2.Value) _
                                                    - IIf(inm_PublicExpenseUserWeightedAmount3.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount3.Value)

                ' Only this style clips a negative result to zero.
                If amount < 0 Then amount = 0
                inm_InsuranceUserWeightedAmount.Value = amount
            Else
                '金額の時は請求額も入力する場合
                Dim tanka As Integer
                ' Any other style rebuilds the amount from unit price times total units. The price
                ' is scaled by 100 into an Integer so that the floor after dividing back drops
                ' fractions of a yen.
                If inm_Tanka.Visible Then
                    tanka = System.Convert.ToDouble(inm_Tanka.Value) * 100
                Else
                    tanka = CType(icmb_GTanka.Text, Double) * 100
                End If
                ' With a price of 10.72 the scaled value is 1072. With 500 units that gives 536000
                ' / 100 = 5360, and any leftover fraction would be floored away.
                Dim temp As Double = Math.Floor((tanka * CType(lbl_TotalUnitage.Text, Long)) / 100)

                ' The claim and public expense amounts are subtracted from that product without
                ' clipping at zero.
                Dim amount As Decimal = temp - IIf(inm_InsuranceAmountClaimed.Text = "", Nothing, inm_InsuranceAmountClaimed.Value) _
                                                       - IIf(inm_PublicExpenseAmountClaimed1.Text = "", Nothing, inm_PublicExpenseAmountClaimed1.Value) _
                                                       - IIf(inm_PublicExpenseAmountClaimed2.Text = "", Nothing, inm_PublicExpenseAmountClaimed2.Value) _
                                                       - IIf(inm_PublicExpenseAmountClaimed3.Text = "", Nothing, inm_PublicExpenseAmountClaimed3.Value) _
                                                       - IIf(inm_PublicExpenseUserWeightedAmount1.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount1.Value) _
                                                       - IIf(inm_PublicExpenseUserWeightedAmount2.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount2.Value) _
                                                       - IIf(inm_PublicExpenseUserWeightedAmount3.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount3.Value)

                ' Writing Value here may raise the box's own change handling, if it has any.
                inm_InsuranceUserWeightedAmount.Value = amount
            End If
        End Sub
        '2011/12/20  insert end

        Private Sub SetFocasInputArea()
            'Funcキー制御のため-->それぞれのSubへ移動
            Me.ActiveControl = Nothing

            ' Focus goes to the first enabled box in this fixed order: service days, plan units,
            ' insurance, then public expense slots 1 to 3. If none is enabled, focus stays
            ' cleared.
            If inm_ServiceDays.Enabled Then
                inm_ServiceDays.Focus()
            ElseIf inm_IKeikakuTani.Enabled Then
                inm_IKeikakuTani.Focus()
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

        ''' <summary>
        ''' The social-welfare reduction group is shown only for the listed service kind codes, and
        ''' only when the office's setting for that code and service month has the reduction
        ''' switched on. Every other code hides it.
        ''' </summary>
        Private Sub SetSyahukuArea(ByVal i As Integer)

            Dim taishoServiceKindCode As String = CType(icmb_Code.SelectedItem.SubItems(1).Value, String)
            Select Case taishoServiceKindCode
                '短期入所系（介護）                                                                '2012/12/12 2012年度改修 対応No. 40
                Case "15", "72", "65", "73", "75", "77", "74", "68", "69", "79"
                    '設定を取得するため
                    Dim ctl As New DataController
                    ' Reads the office service setting through a fresh DataController, keyed by
                    ' service kind code and the invoice's service month.
                    Dim office As Business.Ledger.MOffice.TO.OfficeService = ctl.GetOfficeService _
                            (taishoServiceKindCode, styleInvoice.GetBasicInfo.GetServiceYmm)
                    If office.IsSocialWelfareReduction = True Then
                        grp_TKRiyosyaFtnGaku.Visible = True
                    Else
                        grp_TKRiyosyaFtnGaku.Visible = False
                    End If
                Case Else
                    ' Codes outside the list always hide the group, whatever the office setting
                    ' is.
                    grp_TKRiyosyaFtnGaku.Visible = False
            End Select
        End Sub

        ''' <summary>
        ''' Once every service's finished flag is set, the screen switch control's forward button is
        ''' enabled. It is the end button when maxPage is 3 and the next button otherwise. It is
        ''' disabled again whenever any service is unfinished.
        ''' </summary>
        Private Sub SetScreenSwitchControl()
            If Me.maxPage = 3 Then
                Me.ctrl_ScreenSwitchControl.btn_EndEnabled = Me.EndedAutoCalc()

            Else
                Me.ctrl_ScreenSwitchControl.btn_NextEnabled = Me.EndedAutoCalc()

            End If
        End Sub


#End Region

    End Class
End Namespace
