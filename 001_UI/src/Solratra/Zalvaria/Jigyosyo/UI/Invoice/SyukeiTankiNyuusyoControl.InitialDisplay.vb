' Builds the initial display of this invoice summary control and fills its summary fields for a
' chosen row. SetInitialControl clears the spread list and the service-kind combo, then fills both
' from totalInfoList. It also shows the law number, benefit rate and own-burden amount for up to
' three public-expense slots, disables the add-unit inputs and selects the first combo entry.
' SetDataToControl1 and SetDataToControl2 both take an index i that must address the same row in
' totalInfoList and in detailInfoList(1) to detailInfoList(3). Outside reference mode they add the
' detail service units to the stored totals before showing them; in reference mode they show the
' stored totals only.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.UI.Common
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Resources
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Master
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Util.Common
Imports Solratra.Zalvaria.Jigyosyo.Info
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Collections.Generic


Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice

    Partial Public Class SyukeiTankiNyuusyoControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

        '画面モード：通常/参照/修正

        '前回選択したサービス種類コード

        ''' <summary>
        ''' 初期制御を行います。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetInitialControl()

            ' Tooltips depend only on the style number and service month, so they can be set
            ' before any list data is shown.
            SetToolTips()

            Dim basicinfo As BasicInfo
            Dim publicExpense As BasicPublicExpense
            ' Resolves each service kind code to its name for the current service month; both the
            ' spread and the combo use it.
            Dim dController As New Controller.Invoice.DataController

            ' Opens the service tab first, so the screen starts on the list that is filled below.
            tab_List.SelectedTab = tab_p_Service
            basicinfo = StyleInvoice.GetBasicInfo

            '利用者名、サービス提供年月の設定
            ctrl_Title.SetProvisionMonth(basicinfo.GetServiceYmm)
            ' The title shows the service month, user name and style name from the current invoice
            ' before any row is chosen.
            ctrl_Title.SetUserName(basicinfo.GetName)
            ctrl_Title.SetStyleName(StyleInvoice.GetIdentificationNo().GetStyleName())

            ' Clearing the combo first keeps a repeat call from adding each service kind twice.
            icmb_Code.Items.Clear()
            spr_List_Sheet1.RowCount = 0
            ' Setting the row count to 0 and then 15 drops old cell values and leaves exactly 15
            ' blank rows, however many rows were there before.
            spr_List_Sheet1.RowCount = 15


            ' Row i of the spread and entry i of the combo both come from entry i of
            ' totalInfoList, so combo positions match list rows.
            For i As Integer = 0 To totalInfoList.Count - 1

                ' Only rows past the 15 pre-created ones are appended, one per entry, so row i
                ' exists before it is written. With 17 entries, indices 15 and 16 each add a row
                ' and the sheet ends with 17 rows.
                If i > 14 Then
                    spr_List.Sheets(0).AddRows(spr_List.Sheets(0).RowCount, 1)
                End If

                '総合事業：一覧の設定
                spr_List.Sheets(0).Cells(i, 0).Value = CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetServiceKindCode
                ' The name lookup uses the invoice's service month, so the same code can show a
                ' different name for another month.
                spr_List.Sheets(0).Cells(i, 1).Value = dController.GetServiceKind(CType(totalInfoList.Item(i), _
                         Business.Invoice.TO.TotalInfo).GetServiceKindCode, StyleInvoice.GetBasicInfo.GetServiceYmm).GetServiceKindName()

                ' In reference mode every listed row is marked in column 2. In other modes that
                ' column stays blank.
                If currentMode = PageMode.Reference Then
                    spr_List.Sheets(0).Cells(i, 2).Value = "○"
                End If

                '単位管理：サービス種類コンボボックスの設定
                Dim index As Integer = icmb_Code.Items.Add(CType(totalInfoList.Item(i), _
                         Business.Invoice.TO.TotalInfo).GetServiceKindCode + ":" + dController.GetServiceKind(CType(totalInfoList.Item(i), _
                         Business.Invoice.TO.TotalInfo).GetServiceKindCode, StyleInvoice.GetBasicInfo.GetServiceYmm).GetServiceKindName)
                ' The bare service kind code is stored as a sub-item next to the "code:name"
                ' display text, so the code can be read without splitting the text.
                icmb_Code.Items.Item(index).SubItems.Add(CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetServiceKindCode)
            Next

            '取引高管理：非表示／区分支給限度額の事業対象外フラグをfalse（退避項目）に設定する
            grp_TradingVolume.Visible = False
            ' The trading-volume group is hidden and its flag cleared together, so the saved flag
            ' stays false while the group cannot be edited.
            flgTradingVolume = False

            'パブリックコメント対応
            '公費変更時、情報（上段）の法：****を変更登録単位中の「法：」ラベルの***修正
            '第1公費****
            If Not (StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1)) Is Nothing Then
                ' A slot fills its labels only when it exists and has a non-empty law number.
                ' Otherwise its labels keep whatever text they already had. The same law number
                ' goes to the total, specific-total and add-unit labels.
                publicExpense = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1)
                If Not publicExpense.GetLawNo = String.Empty Then
                    lbl_LawNo1.Text = "法:" & publicExpense.GetLawNo
                    lbl_BenefitRate1.Text = publicExpense.GetBenefitRate.ToString
                    ' "#,0" adds thousands separators and drops decimals, so 12345 shows as
                    ' "12,345".
                    lbl_OwnBurdenAmount1.Text = Format(publicExpense.GetOwnBurdenAmount, "#,0")
                    lbl_TotalLawNo1.Text = "法:" & publicExpense.GetLawNo
                    lbl_TokuteiTotalLawNo1.Text = "法:" & publicExpense.GetLawNo
                    lbl_Kouhi1_Kasan.Text = "法:" & publicExpense.GetLawNo
                End If
            End If

            '第2公費****
            If Not (StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2)) Is Nothing Then
                ' The second slot follows the same rules as the first and writes to the labels
                ' numbered 2.
                publicExpense = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2)
                If Not publicExpense.GetLawNo = String.Empty Then
                    lbl_LawNo2.Text = "法:" & publicExpense.GetLawNo
                    lbl_BenefitRate2.Text = publicExpense.GetBenefitRate.ToString
                    lbl_OwnBurdenAmount2.Text = Format(publicExpense.GetOwnBurdenAmount, "#,0")
                    lbl_TotalLawNo2.Text = "法:" & publicExpense.GetLawNo
                    lbl_TokuteiTotalLawNo2.Text = "法:" & publicExpense.GetLawNo
                    lbl_Kouhi2_Kasan.Text = "法:" & publicExpense.GetLawNo
                End If
            End If

            '第3公費****
            If Not (StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3)) Is Nothing Then
                ' The third slot follows the same rules and writes to the labels numbered 3.
                publicExpense = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3)
                If Not publicExpense.GetLawNo = String.Empty Then
                    lbl_LawNo3.Text = "法:" & publicExpense.GetLawNo
                    lbl_BenefitRate3.Text = publicExpense.GetBenefitRate.ToString
                    lbl_OwnBurdenAmount3.Text = Format(publicExpense.GetOwnBurdenAmount, "#,0")
                    lbl_TotalLawNo3.Text = "法:" & publicExpense.GetLawNo
                    lbl_TokuteiTotalLawNo3.Text = "法:" & publicExpense.GetLawNo
                    lbl_Kouhi3_Kasan.Text = "法:" & publicExpense.GetLawNo
                End If
            End If

            ' 第X公費　加算単位（必須ではない）　読み取り専用
            inm_Hoken_KasanTani_m1.Enabled = False
            ' All add-unit inputs, for insurance and for each public-expense slot, are disabled
            ' here. They serve as read-only display, whatever their group is called.
            inm_Kouhi1_KasanTani_m1.Enabled = False
            inm_Kouhi2_KasanTani_m1.Enabled = False
            inm_Kouhi3_KasanTani_m1.Enabled = False
            ' 第X公費　加算単位　(必須）　
            inm_Hoken_KasanTani_m2.Enabled = False
            inm_Kouhi1_KasanTani_m2.Enabled = False
            inm_Kouhi2_KasanTani_m2.Enabled = False
            inm_Kouhi3_KasanTani_m2.Enabled = False
            inm_Hoken_KasanTani_m3.Enabled = False
            inm_Kouhi1_KasanTani_m3.Enabled = False
            inm_Kouhi2_KasanTani_m3.Enabled = False
            inm_Kouhi3_KasanTani_m3.Enabled = False

            ' Only when nothing is selected does the first service kind become the default. It is
            ' also recorded as the last selection, so change tracking starts from index 0.
            If icmb_Code.SelectedIndex = -1 Then
                icmb_Code.SelectedIndex = 0
                lastSelectedIndex = 0
            End If

        End Sub

        ''' <summary>
        ''' ボタンのマウスオーバー時のtooltip設定
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetToolTips()
            'ボタンのマウスオーバーtooltip設定
            ttp_Buttons.SetToolTip(btn_TokuteiNyusyo, "特定入所者介護サービス費等情報")
            ' The style number picks the tooltip of btn_KinkyuTokutei. For any style number not
            ' matched below, that button gets no tooltip.
            Dim styleNo As String = StyleInvoice.GetBasicInfo.GetStyleNo
            If styleNo.Equals("05") OrElse styleNo.Equals("16") Then
                ttp_Buttons.SetToolTip(btn_KinkyuTokutei, "緊急時施設療養情報")
                ' Appending "01" turns the service year-month into the first day of that month.
                ' From the fixed cutoff month onward, the first tooltip is replaced.
                If DateUtil.ToDate("20080501") <= DateUtil.ToDate(StyleInvoice.GetBasicInfo.GetServiceYmm & "01") Then
                    ttp_Buttons.SetToolTip(btn_KinkyuTokutei, "出来高選択")
                End If
            ElseIf styleNo.Equals("06") OrElse styleNo.Equals("17") Then
                ttp_Buttons.SetToolTip(btn_KinkyuTokutei, "特定診療費情報")
            End If
        End Sub

        ''' <summary>
        ''' 明細情報(計画単位数を取得)の集計結果を画面に表示します。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDataToControl1(ByVal i As Integer)

            ' These names are shifted by one from the lists they read: dInfo2 reads
            ' detailInfoList(1), dInfo3 reads list 2 and dInfo4 reads list 3. Any of the three may
            ' be Nothing.
            Dim dInfo2 As DetailInfo
            Dim dInfo3 As DetailInfo
            Dim dInfo4 As DetailInfo

            ' Each detail list must hold an entry, even Nothing, at index i. Otherwise Item(i)
            ' fails before any display is updated.
            dInfo2 = detailInfoList(1).Item(i)
            dInfo3 = detailInfoList(2).Item(i)
            dInfo4 = detailInfoList(3).Item(i)

            ' Collects the service units of the detail rows that are present; rows that are
            ' Nothing add 0.
            Dim defaultvalue As Integer = 0

            ''計画単位数
            inm_IKeikakuTani.Value = CDec(CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetPlanUnits)

            ''区分支給限度額の対象外
            lbl_ILmtIn.Text = Format(CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetUnitsLimitAmountManagement, "#,0")

            ''区分支給限度額の事業対象外
            defaultvalue = 0

            If Not IsNothing(dInfo2) Then
                defaultvalue += dInfo2.GetServiceUnitage()
            End If
            If Not IsNothing(dInfo3) Then
                defaultvalue += dInfo3.GetServiceUnitage()
            End If
            If Not IsNothing(dInfo4) Then
                defaultvalue += dInfo4.GetServiceUnitage()
            End If

            ' Detail units are added only when at least one detail row exists and the page is not
            ' in reference mode. Example: a stored off-limit total of 100 with detail units 20,
            ' none and 5 shows "125"; in reference mode it shows "100".
            If (Not IsNothing(dInfo2) Or Not IsNothing(dInfo3) Or Not IsNothing(dInfo4)) And Not currentMode = PageMode.Reference Then
                lbl_ILmtOut.Text = Format(CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetUnitsLimitAmountManagementOff + defaultvalue, "#,0")
            Else
                lbl_ILmtOut.Text = Format(CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetUnitsLimitAmountManagementOff, "#,0")
            End If

            ''単位数単価
            lbl_UnitPrice.Text = Format(CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetUnitPrice / 100, "#0.00")

            ''食費利用者負担額
            inm_foodCostUserWeightedTotal.Value = CDec(CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetFoodCostUserWeightedTotal)

        End Sub

        ''' <summary>
        ''' 明細情報(基本項目)の集計結果を画面に表示します。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDataToControl2(ByVal i As Integer)

            ' Here dInfo1 to dInfo3 read detailInfoList(1) to (3) directly. Index i must be valid
            ' in all four lists.
            Dim tInfo As TotalInfo = totalInfoList.Item(i)
            Dim dInfo1 As DetailInfo = detailInfoList(1).Item(i)
            Dim dInfo2 As DetailInfo = detailInfoList(2).Item(i)
            Dim dInfo3 As DetailInfo = detailInfoList(3).Item(i)

            ' A Long is used because this total adds several unit sources together.
            Dim intTemp As Long = 0
            ''単位数単価
            lbl_UnitPrice.Text = Format(CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo).GetUnitPrice / 100, "#0.00")

            ''保険サービス

            ''単位数(保険請求計99)
            intTemp = 0
            If Not IsNothing(dInfo1) Then
                intTemp += dInfo1.GetServiceUnitage()
            End If
            If Not IsNothing(dInfo2) Then
                intTemp += dInfo2.GetServiceUnitage()
            End If
            If Not IsNothing(dInfo3) Then
                intTemp += dInfo3.GetServiceUnitage()
            End If

            ' The first part of the total is the detail units plus the stored off-limit units
            ' outside reference mode, or the off-limit units alone in reference mode.
            If (Not IsNothing(dInfo1) Or Not IsNothing(dInfo2) Or Not IsNothing(dInfo3)) And Not currentMode = PageMode.Reference Then
                intTemp = intTemp + tInfo.GetUnitsLimitAmountManagementOff
            Else
                intTemp = tInfo.GetUnitsLimitAmountManagementOff
            End If
            ' The plan units are capped at the limit-managed units before being added. Example:
            ' detail 30, off-limit 100, plan 900, limit 800 gives 130 + 800 = "930". With plan 700
            ' it gives 130 + 700 = "830".
            If tInfo.GetPlanUnits > tInfo.GetUnitsLimitAmountManagement Then
                intTemp = intTemp + tInfo.GetUnitsLimitAmountManagement
            Else
                intTemp = intTemp + tInfo.GetPlanUnits
            End If
            lbl_totalUnitage.Text = Format(intTemp, "#,0")
            ' The same total appears in both the summary and the specific-total insurance labels,
            ' so they always match after this call.
            lbl_TokuteiGRituHkn.Text = Format(intTemp, "#,0")
            ' The insurance benefit rate comes from the invoice's basic information, not from the
            ' row, so it is the same for every i.
            lbl_GRituHkn.Text = StyleInvoice.GetBasicInfo.GetInsureBenefitRate.ToString

            ''利用者負担上限額管理の対象となる利用者負担額の計(保険給付対象)
            inm_InsuranceAmountClaimed.Value = CDec(tInfo.GetInsuranceAmountClaimed)

            ''利用者負担額（９割）（保険給付対象）
            inm_InsuranceUserWeightedAmount.Value = CDec(tInfo.GetInsuranceUserWeightedAmount)

            ''公費サービス     ※公費が設定されており、かつ単位数単価が０出ない時
            ''                      集計した公費毎の情報の設定
            If tInfo.GetPublicExpenseUnitPrice(1) <> 0 Then

                ''単位数(公費請求計)
                intTemp = 0
                ' This runs only when the slot 1 public-expense value for the row is nonzero. With
                ' zero, the slot 1 controls keep their previous values, which may come from an
                ' earlier row.
                If Not IsNothing(dInfo1) Then
                    intTemp += dInfo1.GetPublicExpenseServiceUnitage(1)
                End If
                If Not IsNothing(dInfo2) Then
                    intTemp += dInfo2.GetPublicExpenseServiceUnitage(1)
                End If
                If Not IsNothing(dInfo3) Then
                    intTemp += dInfo3.GetPublicExpenseServiceUnitage(1)
                End If
                ' The detail units for slot 1 follow the same reference-mode rule as the insurance
                ' total, added to the stored slot 1 value. There is no plan-unit cap here.
                If (Not IsNothing(dInfo1) Or Not IsNothing(dInfo2) Or Not IsNothing(dInfo3)) And Not currentMode = PageMode.Reference Then
                    lbl_publicExpenseUnitPrice1.Text = Format(tInfo.GetPublicExpenseUnitPrice(1) + intTemp, "#,0")
                Else
                    lbl_publicExpenseUnitPrice1.Text = Format(tInfo.GetPublicExpenseUnitPrice(1), "#,0")
                End If

                ''給付率
                If Not (StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1)) Is Nothing AndAlso _
                    Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo = String.Empty Then
                    ' The benefit rate label is updated only when basic slot 1 exists and has a
                    ' law number. Otherwise it keeps its earlier text.
                    lbl_GRituKh1.Text = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetBenefitRate.ToString
                End If

                ''公費名に対して利用者負担額の計上（公費毎）
                inm_PublicExpenseAmountClaimed1.Value = CDec(tInfo.GetPublicExpenseAmountClaimed(1))

                ''利用者負担額（９割）（実際に負担）
                inm_PublicExpenseUserWeightedAmount1.Value = CDec(tInfo.GetPublicExpenseUserWeightedAmount(1))

            End If
            ''帳票上で必須の設定を行っているが、
            ''業務上、第2第3公費は存在しないケースがあるため、必須は設定しない方針となる
            If tInfo.GetPublicExpenseUnitPrice(2) <> 0 Then

                ''単位数(公費請求計)
                intTemp = 0
                ' Slot 2 repeats the slot 1 steps with index 2 and runs only when its value is
                ' nonzero.
                If Not IsNothing(dInfo1) Then
                    intTemp += dInfo1.GetPublicExpenseServiceUnitage(2)
                End If
                If Not IsNothing(dInfo2) Then
                    intTemp += dInfo2.GetPublicExpenseServiceUnitage(2)
                End If
                If Not IsNothing(dInfo3) Then
                    intTemp += dInfo3.GetPublicExpenseServiceUnitage(2)
                End If
                ' Outside reference mode the slot 2 detail units are added to the stored slot 2
                ' value; in reference mode the stored value alone is shown.
                If (Not IsNothing(dInfo1) Or Not IsNothing(dInfo2) Or Not IsNothing(dInfo3)) And Not currentMode = PageMode.Reference Then
                    lbl_publicExpenseUnitPrice2.Text = Format(tInfo.GetPublicExpenseUnitPrice(2) + intTemp, "#,0")
                Else
                    lbl_publicExpenseUnitPrice2.Text = Format(tInfo.GetPublicExpenseUnitPrice(2), "#,0")
                End If

                ''給付率
                If Not (StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2)) Is Nothing AndAlso _
                    Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo = String.Empty Then
                    ' The slot 2 benefit rate is shown only when basic slot 2 exists with a law
                    ' number.
                    lbl_GRituKh2.Text = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetBenefitRate.ToString
                End If

                ''公費名に対して利用者負担額の計上（公費毎）
                inm_PublicExpenseAmountClaimed2.Value = CDec(tInfo.GetPublicExpenseAmountClaimed(2))

                ''利用者負担額（９割）（実際に負担）
                inm_PublicExpenseUserWeightedAmount2.Value = CDec(tInfo.GetPublicExpenseUserWeightedAmount(2))
            End If
            ' Slot 3 repeats the same steps with index 3. A zero value leaves every slot 3 control
            ' untouched.
            If tInfo.GetPublicExpenseUnitPrice(3) <> 0 Then

                ''単位数(公費請求計)
                intTemp = 0
                ' Missing detail rows add nothing to the slot 3 unit sum.
                If Not IsNothing(dInfo1) Then
                    intTemp += dInfo1.GetPublicExpenseServiceUnitage(3)
                End If
                If Not IsNothing(dInfo2) Then
                    intTemp += dInfo2.GetPublicExpenseServiceUnitage(3)
                End If
                If Not IsNothing(dInfo3) Then
                    intTemp += dInfo3.GetPublicExpenseServiceUnitage(3)
                End If
                ' The same reference-mode rule decides whether the slot 3 detail units are added
                ' to the stored slot 3 value.
                If (Not IsNothing(dInfo1) Or Not IsNothing(dInfo2) Or Not IsNothing(dInfo3)) And Not currentMode = PageMode.Reference Then
                    lbl_publicExpenseUnitPrice3.Text = Format(tInfo.GetPublicExpenseUnitPrice(3) + intTemp, "#,0")
                Else
                    lbl_publicExpenseUnitPrice3.Text = Format(tInfo.GetPublicExpenseUnitPrice(3), "#,0")
                End If

                ''給付率
                If Not (StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3)) Is Nothing AndAlso _
                    Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo = String.Empty Then
                    ' The slot 3 benefit rate comes from the invoice's basic information and needs
                    ' a non-empty law number, as in the other slots.
                    lbl_GRituKh3.Text = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetBenefitRate.ToString
                End If

                ''公費名に対して利用者負担額の計上（公費毎）
                inm_PublicExpenseAmountClaimed3.Value = CDec(tInfo.GetPublicExpenseAmountClaimed(3))

                ''利用者負担額（９割）（実際に負担）
                inm_PublicExpenseUserWeightedAmount3.Value = CDec(tInfo.GetPublicExpenseUserWeightedAmount(3))
            End If

        End Sub

    End Class

End Namespace
