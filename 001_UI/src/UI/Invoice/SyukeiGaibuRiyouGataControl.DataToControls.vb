' Fills the invoice summary control for one row index from four parallel lists: totals, detail,
' tkt detail and base-up detail. It also sets which inputs and buttons the user may use at each
' processing step. SetDataToControl1 and SetDataToControl2 read entry i from every list and write
' formatted unit counts, prices, rates and amounts into labels and numeric inputs.
' SetControlsEnableValue first disables everything and then enables controls according to the
' process number and the page mode. It records the step reached and a finished flag in
' tableProcessTotal(i), and EndedAutoCalc reads those flags across all rows. All methods share
' styleInvoice, the current page mode and lists that must hold an entry at index i.
Option Explicit On
Option Strict On

Imports Business

Namespace UI.Invoice

    Partial Public Class SyukeiGaibuRiyouGataControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

#Region "請求書一覧⇔外部利用型請求書画面の相互参照で受渡すデータ設定部品"

        '*******************************************************************************
        '*　機能：コントロールへデータを設定する
        '*　引数：Integer：インデックス
        '*　戻値：なし
        '*******************************************************************************
        Private Sub SetDataToControl1(ByVal i As Integer)

            ' 詳細情報
            Dim sDetailInfo As Business.Invoice.TO.DetailInfo = _
                    CType(detailInfoList(i), Business.Invoice.TO.DetailInfo)
            ' The three detail lists are indexed by the same i as detailInfoList and
            ' totalInfoList, so every list needs an entry at i. An entry may be Nothing; CType
            ' then yields Nothing, and the checks below treat that as no detail of that kind.
            Dim tktDetailInfo As Business.Invoice.TO.DetailInfo = _
                                CType(tktDetailInfoList(i), Business.Invoice.TO.DetailInfo)
            ' Like the tkt detail, a Nothing base-up detail is allowed and only contributes units
            ' when present.
            Dim baseUpDetailInfo As Business.Invoice.TO.DetailInfo = _
                                CType(baseUpDetailInfoList(i), Business.Invoice.TO.DetailInfo)

            ' 支給限度基準額
            If Not String.IsNullOrEmpty(gaibuKyufuLimit) Then
                ' 外部利用型を選択しているまたは、メンテナンスかつ外部利用型の請求(確定)を表示している場合
                inm_GaibuKyufuLimit.Text = gaibuKyufuLimit
            Else
                ' それ以外は単位数を設定
                inm_GaibuKyufuLimit.Text = (CType(totalInfoList(i), Business.Invoice.TO.TotalInfo)) _
                                            .GetPlanUnits().ToString()
            End If

            ' 限度額管理対象単位数
            lbl_GaibuLimitKanriTaisyo.Text = _
                Format((CType(totalInfoList(i), Business.Invoice.TO.TotalInfo)).GetUnitsLimitAmountManagement(), "#,0")
            ' 限度額管理対象外単位数
            lbl_GaibuLimitKanriTaisyoGai.Text = Format(0, "#,0")

            ' Starts from the total's units outside limit management; the label was set to "0"
            ' just above and is overwritten with this running sum at the end of the method.
            Dim WsKanrigai As Decimal = _
                CDec((CType(totalInfoList(i), Business.Invoice.TO.TotalInfo)).GetUnitsLimitAmountManagementOff())

            ' 加算単位集計業務に該当する場合、該当加算業務の単位を加算する
            If styleInvoice.ExistsExternalServiceDetail() AndAlso Not CurrentMode = PageMode.Reference Then
                ' The main detail's unitage is added only outside Reference mode and only when the
                ' invoice has external service detail; otherwise the label shows the total's value
                ' unchanged.
                If Not IsNothing(sDetailInfo) Then
                    WsKanrigai += CDec(sDetailInfo.GetServiceUnitage())
                End If
                ' The tkt and base-up units count only when the main detail also exists. Example:
                ' off-management 100, detail 20, tkt 5, base-up 3 gives 128; with the main detail
                ' Nothing the result stays 100 even if tkt is present.
                If (Not IsNothing(sDetailInfo) AndAlso Not IsNothing(tktDetailInfo)) Then
                    WsKanrigai += CDec(tktDetailInfo.GetServiceUnitage())
                End If
                ' Same dependency on the main detail as the tkt addition above.
                If (Not IsNothing(sDetailInfo) AndAlso Not IsNothing(baseUpDetailInfo)) Then
                    WsKanrigai += CDec(baseUpDetailInfo.GetServiceUnitage())
                End If
            End If
            ' "#,0" rounds to a whole number and inserts group separators, so 1234 shows as
            ' "1,234".
            lbl_GaibuLimitKanriTaisyoGai.Text = Format(WsKanrigai, "#,0")
            ' 単価
            lbl_UnitPrice.Text = Format((CType(totalInfoList(i), Business.Invoice.TO.TotalInfo)) _
                                    .GetUnitPrice / 100, "#0.00")

        End Sub

        ''' <summary>
        ''' Shows this row's unit price, total unitage, insurance rate and amounts, and up to three
        ''' public expense blocks. Each public expense block is skipped entirely when its unit price
        ''' in the totals is 0, so its controls keep whatever text they held before.
        ''' </summary>
        Private Sub SetDataToControl2(ByVal i As Integer)

            ' 集計情報（今回請求分）
            Dim wToTotalInfo As Business.Invoice.TO.TotalInfo = _
                CType(totalInfoList(i), Business.Invoice.TO.TotalInfo)
            ' The main detail decides whether any additive units are shown; when it is Nothing, or
            ' in Reference mode, only the total's own unitage appears.
            Dim wToDetailInfo As Business.Invoice.TO.DetailInfo = _
                CType(detailInfoList(i), Business.Invoice.TO.DetailInfo)
            ' Used only when the main detail is present and the page is not in Reference mode.
            Dim tktDetailInfo As Business.Invoice.TO.DetailInfo = _
                                CType(tktDetailInfoList(i), Business.Invoice.TO.DetailInfo)
            ' Used only together with the main detail, like the tkt detail.
            Dim baseUpDetailInfo As Business.Invoice.TO.DetailInfo = _
                                 CType(baseUpDetailInfoList(i), Business.Invoice.TO.DetailInfo)

            ' 単価
            lbl_UnitPrice.Text = Format((CType(totalInfoList(i), Business.Invoice.TO.TotalInfo)) _
                                    .GetUnitPrice / 100, "#0.00")
            ' 利用単位数（事後請求分にて加算業務対象がある場合、加算月次情報の合計を算出する。）
            If (Not (IsNothing(wToDetailInfo)) And Not CurrentMode = PageMode.Reference) Then
                ' First writes total plus main detail, then overwrites the label when tkt or
                ' base-up details exist. Example: total 500, detail 30, tkt 10, no base-up gives
                ' 540 shown as "540".
                lbl_totalUnitage.Text = _
                    Format(wToTotalInfo.GetTotalUnitage() + wToDetailInfo.GetServiceUnitage(), "#,0")
                ' Four combinations: both extra details, only tkt, only base-up, or neither; the
                ' last keeps the value written just above.
                If (Not (IsNothing(tktDetailInfo))) Then
                    If (Not (IsNothing(baseUpDetailInfo))) Then
                        ' All four sources summed: total, main detail, tkt and base-up.
                        lbl_totalUnitage.Text = _
                            Format(wToTotalInfo.GetTotalUnitage() + wToDetailInfo.GetServiceUnitage() _
                                     + tktDetailInfo.GetServiceUnitage() _
                                     + baseUpDetailInfo.GetServiceUnitage(), "#,0")
                    Else
                        ' Tkt present and base-up absent.
                        lbl_totalUnitage.Text = _
                            Format(wToTotalInfo.GetTotalUnitage() + wToDetailInfo.GetServiceUnitage() _
                                   + tktDetailInfo.GetServiceUnitage(), "#,0")
                    End If
                ElseIf (Not (IsNothing(baseUpDetailInfo))) Then
                    ' Base-up present and tkt absent.
                    lbl_totalUnitage.Text = _
                        Format(wToTotalInfo.GetTotalUnitage() + wToDetailInfo.GetServiceUnitage() _
                               + baseUpDetailInfo.GetServiceUnitage(), "#,0")
                End If
            Else
                ' Reference mode or no main detail: the stored total unitage is shown without
                ' additions.
                lbl_totalUnitage.Text = _
                    Format(wToTotalInfo.GetTotalUnitage(), "#,0")
            End If

            '保険分
            ' 給付率
            lbl_GRituHkn.Text = styleInvoice.GetBasicInfo().GetInsureBenefitRate().ToString()
            ' 利用者請求額
            inm_InsuranceAmountClaimed.Text = _
                wToTotalInfo.GetInsuranceAmountClaimed().ToString()
            ' 利用者負担額
            inm_InsuranceUserWeightedAmount.Text = _
                wToTotalInfo.GetInsuranceUserWeightedAmount().ToString()

            '公費１
            If (Not wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_1) = 0) Then
                ' 単価
                If (Not (IsNothing(wToDetailInfo)) And Not CurrentMode = PageMode.Reference) Then
                    ' 公費１単価 + 公費１加算単価
                    lbl_publicExpenseUnitPrice1.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_1) _
                                                                                         + wToDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_1), "#,0")
                    ' The same four-way choice as the total unitage, applied to public expense 1's
                    ' unitage from each detail; the sum written just above stands when neither
                    ' extra detail exists.
                    If (Not (IsNothing(tktDetailInfo))) Then
                        ' Both extra details present: all four values are summed.
                        If (Not (IsNothing(baseUpDetailInfo))) Then
                            ' 公費１単価 + 公費１加算単価 + 公費１特加単価 + 公費１基準引上単価
                            lbl_publicExpenseUnitPrice1.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_1) _
                                                                                         + wToDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_1) _
                                                                                         + tktDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_1) _
                                                                                         + baseUpDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_1), "#,0")
                        Else
                            ' 公費１単価 + 公費１加算単価 + 公費１特加単価
                            lbl_publicExpenseUnitPrice1.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_1) _
                                                                                         + wToDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_1) _
                                                                                         + tktDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_1), "#,0")
                        End If
                    ElseIf Not IsNothing(baseUpDetailInfo) Then
                        ' 公費１単価 + 公費１加算単価 + 公費１基準引上単価
                        lbl_publicExpenseUnitPrice1.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_1) _
                                                                                     + wToDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_1) _
                                                                                     + baseUpDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_1), "#,0")
                    End If
                Else
                    ' Reference mode or no main detail: the public expense 1 unit price from the
                    ' totals is shown alone.
                    lbl_publicExpenseUnitPrice1.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_1), "#,0")
                End If

                ' 給付率１
                If Not styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_1) Is Nothing Then
                    ' The rate is written only when the public expense entry exists and its law
                    ' number is not empty; otherwise lbl_GRituKh1 keeps its previous text.
                    If styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_1).GetLawNo() <> String.Empty Then

                        ' The benefit rate comes from the invoice's basic info, not from the row
                        ' totals, so it is the same for every index.
                        lbl_GRituKh1.Text = styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_1).GetBenefitRate().ToString()

                    End If
                End If
                ' 利用者請求額１
                inm_PublicExpenseAmountClaimed1.Text = _
                    wToTotalInfo.GetPublicExpenseAmountClaimed(ServiceCode.PUBLIC_EXPENSE_NO_1).ToString()
                ' 利用者負担額１
                inm_PublicExpenseUserWeightedAmount1.Text = _
                    wToTotalInfo.GetPublicExpenseUserWeightedAmount(ServiceCode.PUBLIC_EXPENSE_NO_1).ToString()

            End If

            '公費２
            If (Not wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_2) = 0) Then
                ' 単価
                If (Not (IsNothing(wToDetailInfo)) And Not (CurrentMode = PageMode.Reference)) Then
                    ' Public expense 2 follows the same rules as public expense 1: main detail
                    ' first, then tkt and base-up additions.
                    lbl_publicExpenseUnitPrice2.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_2) _
                                                                                         + wToDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_2), "#,0")
                    ' Tkt and base-up combinations for public expense 2, matching the public
                    ' expense 1 block.
                    If (Not (IsNothing(tktDetailInfo))) Then
                        If (Not (IsNothing(baseUpDetailInfo))) Then
                            ' Public expense 2 with both extra details.
                            lbl_publicExpenseUnitPrice2.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_2) _
                                                                                         + wToDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_2) _
                                                                                         + tktDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_2) _
                                                                                         + baseUpDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_2), "#,0")
                        Else
                            ' Public expense 2 with tkt only.
                            lbl_publicExpenseUnitPrice2.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_2) _
                                                                                         + wToDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_2) _
                                                                                         + tktDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_2), "#,0")
                        End If
                    ElseIf Not IsNothing(baseUpDetailInfo) Then
                        ' Public expense 2 with base-up only.
                        lbl_publicExpenseUnitPrice2.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_2) _
                                                                                     + wToDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_2) _
                                                                                     + baseUpDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_2), "#,0")
                    End If
                Else
                    ' Reference mode or no main detail: public expense 2 unit price alone.
                    lbl_publicExpenseUnitPrice2.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_2), "#,0")
                End If

                ' 給付率２
                If Not styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_2) Is Nothing Then
                    ' A missing entry or an empty law number leaves lbl_GRituKh2 unchanged.
                    If styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_2).GetLawNo() <> String.Empty Then
                        ' Rate taken from the invoice's basic info, not from this row.
                        lbl_GRituKh2.Text = styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_2).GetBenefitRate().ToString()
                    End If
                End If
                ' 利用者請求額２
                inm_PublicExpenseAmountClaimed2.Text = _
                    wToTotalInfo.GetPublicExpenseAmountClaimed(ServiceCode.PUBLIC_EXPENSE_NO_2).ToString()
                ' 利用者負担額２
                inm_PublicExpenseUserWeightedAmount2.Text = _
                    wToTotalInfo.GetPublicExpenseUserWeightedAmount(ServiceCode.PUBLIC_EXPENSE_NO_2).ToString()

            End If

            '公費３
            If (Not wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_3) = 0) Then
                ' 単価
                If (Not (IsNothing(wToDetailInfo)) And Not (CurrentMode = PageMode.Reference)) Then
                    ' Public expense 3 repeats the same additive-unit rules as public expenses 1
                    ' and 2.
                    lbl_publicExpenseUnitPrice3.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_3) _
                                                                                         + wToDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_3), "#,0")
                    ' Tkt and base-up combinations for public expense 3.
                    If (Not (IsNothing(tktDetailInfo))) Then
                        If (Not (IsNothing(baseUpDetailInfo))) Then
                            ' Public expense 3 with both extra details.
                            lbl_publicExpenseUnitPrice3.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_3) _
                                                                                         + wToDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_3) _
                                                                                         + tktDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_3) _
                                                                                         + baseUpDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_3), "#,0")
                        Else
                            ' Public expense 3 with tkt only.
                            lbl_publicExpenseUnitPrice3.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_3) _
                                                                                         + wToDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_3) _
                                                                                         + tktDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_3), "#,0")
                        End If
                    ElseIf Not IsNothing(baseUpDetailInfo) Then
                        ' Public expense 3 with base-up only.
                        lbl_publicExpenseUnitPrice3.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_3) _
                                                                                     + wToDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_3) _
                                                                                     + baseUpDetailInfo.GetPublicExpenseServiceUnitage(ServiceCode.PUBLIC_EXPENSE_NO_3), "#,0")
                    End If
                Else
                    ' Reference mode or no main detail: public expense 3 unit price alone.
                    lbl_publicExpenseUnitPrice3.Text = Format(wToTotalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_3), "#,0")
                End If

                ' 給付率３
                If Not styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_3) Is Nothing Then
                    ' A missing entry or an empty law number leaves lbl_GRituKh3 unchanged.
                    If styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_3).GetLawNo() <> String.Empty Then
                        ' Rate taken from the invoice's basic info, not from this row.
                        lbl_GRituKh3.Text = styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_3).GetBenefitRate().ToString()
                    End If
                End If
                ' 利用者請求額３
                inm_PublicExpenseAmountClaimed3.Text = _
                    wToTotalInfo.GetPublicExpenseAmountClaimed(ServiceCode.PUBLIC_EXPENSE_NO_3).ToString()
                ' 利用者負担額３
                inm_PublicExpenseUserWeightedAmount3.Text = _
                    wToTotalInfo.GetPublicExpenseUserWeightedAmount(ServiceCode.PUBLIC_EXPENSE_NO_3).ToString()
            End If

        End Sub

#End Region

#Region "Usedプロパティの変更により、使用・未使用コントロールのrechageの設定・解除に使用"
        '*******************************************************************************
        '*　機能：プロセス番号ごとにコントロールの使用可能不可を設定する
        '*　引数：Integer：プロセス番号、Integer：インデックス
        '*　戻値：なし
        '*******************************************************************************
        Private Sub SetControlsEnableValue(ByVal process As Integer, ByVal i As Integer)

            ' The controller is used in cases 1 and 2 to look up the public expense by law number
            ' and service year-month, and to decide whether the user-weighted amount may be
            ' entered.
            Dim controller As Controller.Invoice.DataController = New Controller.Invoice.DataController()

            ' 集計情報（今回請求分）
            Dim wToToutalInfo As Business.Invoice.TO.TotalInfo = _
                    CType(totalInfoList(i), Business.Invoice.TO.TotalInfo)
            ' The main detail gates the unit-correction button in case 0 and the additive-unit
            ' inputs in case 11.
            Dim wToDetailInfo As Business.Invoice.TO.DetailInfo = _
                    CType(detailInfoList(i), Business.Invoice.TO.DetailInfo)
            ' The tkt detail gates the tkt additive-unit inputs in case 11.
            Dim tktDetailInfo As Business.Invoice.TO.DetailInfo = _
                    CType(tktDetailInfoList(i), Business.Invoice.TO.DetailInfo)
            ' The base-up detail gates the base-up additive-unit inputs in case 11.
            Dim baseUpDetailInfo As Business.Invoice.TO.DetailInfo = _
                    CType(baseUpDetailInfoList(i), Business.Invoice.TO.DetailInfo)


            ' 規定単位まで、加算単位を考慮しない。もともとの設定に戻すため規定単位④と確定ボタンについては、ここで考慮する
            ' 駆動設定可
            Dim enebleColor As Color = Color.FromArgb(192, 255, 192)
            ' 駆動設定不可
            Dim disableColor As Color = Color.Silver

            ' Everything starts disabled so that each case below only has to enable what its step
            ' allows; in Reference mode nothing is re-enabled.
            btn_SyGuReviseButton.Enabled = False

            ' The reset button is hidden by default; cases 1, 2 and 3 show it again.
            btn_ReSetButton.Visible = False
            ' The insurance and public expense additive-unit inputs are re-enabled only in case
            ' 11.
            inm_Hoken_KasanTani.Enabled = False
            inm_Kouhi1_KasanTani.Enabled = False
            inm_Kouhi2_KasanTani.Enabled = False
            ' Last of the four main additive-unit inputs that case 11 may re-enable.
            inm_Kouhi3_KasanTani.Enabled = False


            ' The default disabled colour for public expense additive inputs is the light green
            ' enebleColor; case 11 replaces it with silver when a service does not allow details.
            inm_Kouhi1_KasanTani.DisabledBackColor = enebleColor
            inm_Kouhi2_KasanTani.DisabledBackColor = enebleColor
            inm_Kouhi3_KasanTani.DisabledBackColor = enebleColor

            ' The tkt additive-unit inputs are disabled the same way as the main additive inputs.
            inm_Hoken_TktKasanTani.Enabled = False
            inm_Kouhi1_TktKasanTani.Enabled = False
            inm_Kouhi2_TktKasanTani.Enabled = False
            inm_Kouhi3_TktKasanTani.Enabled = False

            ' Same default disabled colour for the tkt public expense inputs.
            inm_Kouhi1_TktKasanTani.DisabledBackColor = enebleColor
            inm_Kouhi2_TktKasanTani.DisabledBackColor = enebleColor
            inm_Kouhi3_TktKasanTani.DisabledBackColor = enebleColor

            ' The base-up additive-unit inputs are disabled the same way.
            inm_Hoken_BaseKasanTani.Enabled = False
            inm_Kouhi1_BaseKasanTani.Enabled = False
            inm_Kouhi2_BaseKasanTani.Enabled = False
            inm_Kouhi3_BaseKasanTani.Enabled = False

            ' Same default disabled colour for the base-up public expense inputs.
            inm_Kouhi1_BaseKasanTani.DisabledBackColor = enebleColor
            inm_Kouhi2_BaseKasanTani.DisabledBackColor = enebleColor
            inm_Kouhi3_BaseKasanTani.DisabledBackColor = enebleColor


            ' Only case 0 re-enables the auto button.
            btn_AutoButton.Enabled = False

            ' Only cases 1 and 3 re-enable btn_KReviseButton, and only when IsPublicExpense finds
            ' a nonzero public expense price.
            btn_KReviseButton.Enabled = False

            ' Re-enabled in case 1 when no public expense price exists, or in case 2 for users who
            ' are not IsLifeInsurance.
            btn_FReviseButton.Enabled = False

            ' 外部利用型の場合
            inm_GaibuKyufuLimit.Enabled = False

            ' Insurance amounts: cases 1 and 3 re-enable the claimed and user-weighted inputs
            ' respectively.
            inm_InsuranceAmountClaimed.Enabled = False
            inm_InsuranceUserWeightedAmount.Enabled = False

            ' Public expense amount inputs are re-enabled only in cases 1 and 2, and only for an
            ' expense whose unit price is nonzero.
            inm_PublicExpenseAmountClaimed1.Enabled = False
            inm_PublicExpenseUserWeightedAmount1.Enabled = False

            ' Same rule for public expense 2.
            inm_PublicExpenseAmountClaimed2.Enabled = False
            inm_PublicExpenseUserWeightedAmount2.Enabled = False

            ' Same rule for public expense 3.
            inm_PublicExpenseAmountClaimed3.Enabled = False
            inm_PublicExpenseUserWeightedAmount3.Enabled = False

            ' In Reference mode the Select is skipped: every control stays disabled and
            ' tableProcessTotal(i) is not updated. Process values not listed below also leave only
            ' the defaults above.
            If currentMode <> PageMode.Reference Then
                Select Case process
                    ' Step 0 is the starting state: auto calculation is offered and no amount
                    ' inputs are open.
                    Case 0
                        btn_AutoButton.Enabled = True
                        btn_AutoButton.Visible = True
                        btn_ReSetButton.Visible = False
                        ' 集計情報があれば単位数補正を可に
                        lbl_Comment1.Visible = True
                        ' Unit correction needs a main detail for this row.
                        If Not IsNothing(wToDetailInfo) Then
                            btn_SyGuReviseButton.Enabled = True
                        Else
                            btn_SyGuReviseButton.Enabled = False
                        End If
                        ' Case 11 renames this button to its confirm label and case 12 restores
                        ' this one, so the text must be reset here too.
                        btn_SyGuReviseButton.Text = "単位数 補正"
                        ' 外部利用型の場合：支給量を使用する
                        If styleInvoice.ExistsExternalServiceDetail() Then
                            ' The benefit-limit input opens only when the invoice has external
                            ' service detail.
                            inm_GaibuKyufuLimit.Enabled = True
                        End If
                        ' Recording step 0 without touching flgTerminate leaves the row's finished
                        ' flag as it was.
                        tableProcessTotal(i).process = 0

                    ' Step 1 branches on IsLifeInsurance. Life-insurance users get the public
                    ' expense amount inputs and are recorded as step 2. Other users get the
                    ' insurance claimed input and a revise button, and are recorded as step 1.
                    ' Both paths mark the row finished.
                    Case 1
                        If styleInvoice.GetBasicInfo().GetUser.IsLifeInsurance() Then

                            ' GetBasicPublicExpense is used here without a Nothing check, so a
                            ' nonzero unit price relies on a basic public expense entry existing
                            ' for that number.
                            If wToToutalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_1) <> 0 Then
                                ' 利用者請求額入力可
                                inm_PublicExpenseAmountClaimed1.Enabled = True
                                ' 公費負担区分：負担ありの場合、利用者負担額入力可
                                If controller.GetPublicExpense(styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_1).GetLawNo, _
                                    styleInvoice.GetServiceYmm).IsBurden() Then
                                    ' IsBurden on the looked-up public expense decides whether a
                                    ' user-weighted amount can be entered at all.
                                    inm_PublicExpenseUserWeightedAmount1.Enabled = True
                                End If
                            End If

                            ' Public expense 2 opens under the same conditions as public expense
                            ' 1.
                            If wToToutalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_2) <> 0 Then
                                ' 利用者請求額入力可
                                inm_PublicExpenseAmountClaimed2.Enabled = True
                                ' 公費負担区分：負担ありの場合、利用者負担額入力可
                                If controller.GetPublicExpense(styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_2).GetLawNo, _
                                    styleInvoice.GetServiceYmm).IsBurden() Then
                                    ' User-weighted amount 2 opens only when IsBurden is true.
                                    inm_PublicExpenseUserWeightedAmount2.Enabled = True
                                End If
                            End If

                            ' Public expense 3 opens under the same conditions.
                            If wToToutalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_3) <> 0 Then
                                ' 利用者請求額入力可
                                inm_PublicExpenseAmountClaimed3.Enabled = True
                                ' 公費負担区分：負担ありの場合、利用者負担額入力可
                                If controller.GetPublicExpense(styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_3).GetLawNo, _
                                    styleInvoice.GetServiceYmm).IsBurden() Then
                                    ' User-weighted amount 3 opens only when IsBurden is true.
                                    inm_PublicExpenseUserWeightedAmount3.Enabled = True
                                End If
                            End If

                            ' Recorded as step 2 even though step 1 was requested, so later logic
                            ' sees this row as past the public expense step.
                            tableProcessTotal(i).process = 2
                        Else
                            ' 公費価格による金額再計算処理を可
                            If IsPublicExpense(wToToutalInfo) Then
                                ' Any nonzero public expense price, per IsPublicExpense, selects
                                ' the K revise button; otherwise the F revise button is offered.
                                btn_KReviseButton.Enabled = True
                            Else
                                ' No public expense price at all: only the F revise path applies.
                                btn_FReviseButton.Enabled = True
                            End If
                            ' 利用者請求額入力可
                            inm_InsuranceAmountClaimed.Enabled = True
                            ' Non-life-insurance users stay at step 1.
                            tableProcessTotal(i).process = 1
                        End If
                        ' From step 1 onward the auto button is hidden and reset is shown instead.
                        btn_AutoButton.Visible = False
                        btn_ReSetButton.Visible = True
                        lbl_Comment1.Visible = False
                        ' Marks this row finished for EndedAutoCalc.
                        tableProcessTotal(i).flgTerminate = True

                    ' Step 2 opens the public expense amount inputs under the same nonzero-price
                    ' and IsBurden rules as case 1.
                    Case 2
                        ' Opening public expense 1 relies on its basic public expense entry
                        ' existing, as in case 1.
                        If wToToutalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_1) <> 0 Then
                            ' 利用者請求額入力可
                            inm_PublicExpenseAmountClaimed1.Enabled = True
                            ' 公費負担区分：負担ありの場合、利用者負担額入力可
                            If controller.GetPublicExpense(styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_1).GetLawNo, _
                                  styleInvoice.GetServiceYmm).IsBurden() Then
                                ' User-weighted amount 1 opens only when IsBurden is true.
                                inm_PublicExpenseUserWeightedAmount1.Enabled = True
                            End If
                        End If

                        ' Same conditions for public expense 2.
                        If wToToutalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_2) <> 0 Then
                            ' 利用者請求額入力可
                            inm_PublicExpenseAmountClaimed2.Enabled = True
                            ' 公費負担区分：負担ありの場合、利用者負担額入力可
                            If controller.GetPublicExpense(styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_2).GetLawNo, _
                                  styleInvoice.GetServiceYmm).IsBurden() Then
                                ' User-weighted amount 2 opens only when IsBurden is true.
                                inm_PublicExpenseUserWeightedAmount2.Enabled = True
                            End If
                        End If

                        ' Same conditions for public expense 3.
                        If wToToutalInfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_3) <> 0 Then
                            ' 利用者請求額入力可
                            inm_PublicExpenseAmountClaimed3.Enabled = True
                            ' 公費負担区分：負担ありの場合、利用者負担額入力可
                            If controller.GetPublicExpense(styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_3).GetLawNo, _
                                  styleInvoice.GetServiceYmm).IsBurden() Then
                                ' User-weighted amount 3 opens only when IsBurden is true.
                                inm_PublicExpenseUserWeightedAmount3.Enabled = True
                            End If
                        End If

                        ' For users who are not IsLifeInsurance, the list and code combo are
                        ' locked while this step is open; case 3 unlocks them again.
                        If Not styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance() Then
                            ' The F revise button is offered at this step only to users who are
                            ' not IsLifeInsurance.
                            btn_FReviseButton.Enabled = True
                            ' spr_List stays disabled until case 3 re-enables it.
                            Me.spr_List.Enabled = False
                            Me.icmb_Code.Enabled = False
                            ' Life-insurance users leave tableProcessTotal(i).process unchanged at
                            ' this step.
                            tableProcessTotal(i).process = 2
                        End If

                        ' Clearing the flag makes EndedAutoCalc return False until case 3 or case
                        ' 1 sets it again.
                        If Not styleInvoice.GetBasicInfo().GetUser.IsLifeInsurance() Then
                            tableProcessTotal(i).flgTerminate = False
                        End If

                        ' The auto button stays hidden and reset visible at this step.
                        btn_AutoButton.Visible = False
                        btn_ReSetButton.Visible = True
                        lbl_Comment1.Visible = False
                    ' Step 3 finishes the row: insurance user-weighted input opens, the list and
                    ' combo locked in case 2 are re-enabled, and the row is flagged finished.
                    Case 3
                        ' 公費価格による金額再計算処理を可
                        If IsPublicExpense(wToToutalInfo) Then
                            ' K revise is offered only when some public expense price is nonzero;
                            ' there is no F fallback here.
                            btn_KReviseButton.Enabled = True
                        End If

                        ' 利用者負担額入力可
                        inm_InsuranceUserWeightedAmount.Enabled = True

                        ' Records that this row reached step 3.
                        tableProcessTotal(i).process = 3
                        'エンド 入力可
                        Me.spr_List.Enabled = True
                        ' Undoes the lock placed in case 2.
                        Me.icmb_Code.Enabled = True
                        ' With this flag set, EndedAutoCalc counts the row as finished.
                        tableProcessTotal(i).flgTerminate = True

                        ' Same auto/reset visibility as steps 1 and 2.
                        btn_AutoButton.Visible = False
                        btn_ReSetButton.Visible = True
                        lbl_Comment1.Visible = False
                    ' Step 11 opens the additive-unit inputs for editing and turns the correction
                    ' button into a confirm button; it does not update tableProcessTotal.
                    Case 11 ' 要注意
                        ' Case 12 restores the correction label.
                        btn_SyGuReviseButton.Text = "単位数 確定"
                        btn_SyGuReviseButton.Enabled = True

                        ' The public expense service list for the row's service kind is read by
                        ' position, so it needs at least three entries; items 0, 1 and 2 map to
                        ' public expenses 1, 2 and 3.
                        Dim list As IList
                        ' 加算単位数検索
                        list = styleInvoice.GetUsePublicExpenseServiceList(wToToutalInfo.GetServiceKindCode)
                        ' All three items are cast here even if a public expense is later skipped,
                        ' so every entry must be Nothing or a PublicExpenseService.
                        Dim d1Srvc As Master.TO.PublicExpenseService = _
                                CType(list.Item(0), Master.TO.PublicExpenseService)
                        Dim d2Srvc As Master.TO.PublicExpenseService = _
                                CType(list.Item(1), Master.TO.PublicExpenseService)
                        Dim d3Srvc As Master.TO.PublicExpenseService = _
                                CType(list.Item(2), Master.TO.PublicExpenseService)

                        ' 保険加算単位
                        inm_Hoken_KasanTani.Enabled = Not IsNothing(wToDetailInfo)
                        ' Insurance additive inputs open only when the matching detail exists; the
                        ' background is reset to white whether or not they open.
                        inm_Hoken_KasanTani.BackColor = Color.White

                        ' The tkt insurance input opens only when a tkt detail exists.
                        inm_Hoken_TktKasanTani.Enabled = Not IsNothing(tktDetailInfo)
                        ' Background reset to white whether or not the input opens.
                        inm_Hoken_TktKasanTani.BackColor = Color.White

                        ' The base-up insurance input opens only when a base-up detail exists.
                        inm_Hoken_BaseKasanTani.Enabled = Not IsNothing(baseUpDetailInfo)
                        ' Background reset to white whether or not the input opens.
                        inm_Hoken_BaseKasanTani.BackColor = Color.White

                        ' 公費加算単位
                        If Not (styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_1) Is Nothing) Then
                            ' A public expense with no entry or an empty law number keeps the
                            ' defaults set at the top: disabled, with the light green disabled
                            ' colour.
                            If styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_1).GetLawNo() <> String.Empty Then
                                ' IIf evaluates both colours and returns an Object, hence the
                                ' CType. Light green when the service IsDetails, silver otherwise,
                                ' so a disabled field shows whether the service accepts details.
                                Dim d1BackColor As Color = CType(IIf(d1Srvc.IsDetails(), enebleColor, disableColor), Color)

                                ' Enabled only when a main detail exists and the service
                                ' IsDetails. Example: detail present but IsDetails False gives a
                                ' disabled silver field.
                                inm_Kouhi1_KasanTani.Enabled = Not IsNothing(wToDetailInfo) And d1Srvc.IsDetails
                                ' White is the enabled background; the disabled colour set next is
                                ' what shows if the input stays off.
                                inm_Kouhi1_KasanTani.BackColor = Color.White
                                inm_Kouhi1_KasanTani.DisabledBackColor = d1BackColor

                                ' The tkt input for public expense 1 needs both a tkt detail and
                                ' IsDetails.
                                inm_Kouhi1_TktKasanTani.Enabled = Not IsNothing(tktDetailInfo) And d1Srvc.IsDetails
                                ' Enabled background reset to white.
                                inm_Kouhi1_TktKasanTani.BackColor = Color.White
                                ' Same disabled colour as the main public expense 1 input.
                                inm_Kouhi1_TktKasanTani.DisabledBackColor = d1BackColor


                                ' The base-up input for public expense 1 needs both a base-up
                                ' detail and IsDetails.
                                inm_Kouhi1_BaseKasanTani.Enabled = Not IsNothing(baseUpDetailInfo) And d1Srvc.IsDetails
                                ' Enabled background reset to white.
                                inm_Kouhi1_BaseKasanTani.BackColor = Color.White
                                ' Same disabled colour as the main public expense 1 input.
                                inm_Kouhi1_BaseKasanTani.DisabledBackColor = d1BackColor


                            End If
                        End If

                        ' Public expense 2 uses item 1 of the service list, with the same checks
                        ' as public expense 1.
                        If Not (styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_2) Is Nothing) Then
                            ' An empty law number leaves public expense 2 at its defaults.
                            If styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_2).GetLawNo() <> String.Empty Then
                                ' Colour follows d2Srvc.IsDetails: light green when true, silver
                                ' otherwise.
                                Dim d2BackColor As Color = CType(IIf(d2Srvc.IsDetails(), enebleColor, disableColor), Color)

                                ' Needs a main detail and d2Srvc.IsDetails.
                                inm_Kouhi2_KasanTani.Enabled = Not IsNothing(wToDetailInfo) And d2Srvc.IsDetails
                                ' Enabled background reset to white.
                                inm_Kouhi2_KasanTani.BackColor = Color.White
                                ' Disabled colour follows d2Srvc.IsDetails.
                                inm_Kouhi2_KasanTani.DisabledBackColor = d2BackColor

                                ' Needs a tkt detail and d2Srvc.IsDetails.
                                inm_Kouhi2_TktKasanTani.Enabled = Not IsNothing(tktDetailInfo) And d2Srvc.IsDetails
                                ' Enabled background reset to white.
                                inm_Kouhi2_TktKasanTani.BackColor = Color.White
                                ' Disabled colour follows d2Srvc.IsDetails.
                                inm_Kouhi2_TktKasanTani.DisabledBackColor = d2BackColor

                                ' Needs a base-up detail and d2Srvc.IsDetails.
                                inm_Kouhi2_BaseKasanTani.Enabled = Not IsNothing(baseUpDetailInfo) And d2Srvc.IsDetails
                                ' Enabled background reset to white.
                                inm_Kouhi2_BaseKasanTani.BackColor = Color.White
                                ' Disabled colour follows d2Srvc.IsDetails.
                                inm_Kouhi2_BaseKasanTani.DisabledBackColor = d2BackColor
                            End If
                        End If

                        ' Public expense 3 uses item 2 of the service list, with the same checks.
                        If Not (styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_3) Is Nothing) Then
                            ' An empty law number leaves public expense 3 at its defaults.
                            If styleInvoice.GetBasicInfo().GetBasicPublicExpense(ServiceCode.PUBLIC_EXPENSE_NO_3).GetLawNo() <> String.Empty Then
                                ' Colour follows d3Srvc.IsDetails: light green when true, silver
                                ' otherwise.
                                Dim d3BackColor As Color = CType(IIf(d3Srvc.IsDetails(), enebleColor, disableColor), Color)

                                ' Needs a main detail and d3Srvc.IsDetails.
                                inm_Kouhi3_KasanTani.Enabled = Not IsNothing(wToDetailInfo) And d3Srvc.IsDetails
                                ' Enabled background reset to white.
                                inm_Kouhi3_KasanTani.BackColor = Color.White
                                ' Disabled colour follows d3Srvc.IsDetails.
                                inm_Kouhi3_KasanTani.DisabledBackColor = d3BackColor

                                ' Needs a tkt detail and d3Srvc.IsDetails.
                                inm_Kouhi3_TktKasanTani.Enabled = Not IsNothing(tktDetailInfo) And d3Srvc.IsDetails
                                ' Enabled background reset to white.
                                inm_Kouhi3_TktKasanTani.BackColor = Color.White
                                ' Disabled colour follows d3Srvc.IsDetails.
                                inm_Kouhi3_TktKasanTani.DisabledBackColor = d3BackColor

                                ' Needs a base-up detail and d3Srvc.IsDetails.
                                inm_Kouhi3_BaseKasanTani.Enabled = Not IsNothing(baseUpDetailInfo) And d3Srvc.IsDetails
                                ' Enabled background reset to white.
                                inm_Kouhi3_BaseKasanTani.BackColor = Color.White
                                ' Disabled colour follows d3Srvc.IsDetails.
                                inm_Kouhi3_BaseKasanTani.DisabledBackColor = d3BackColor
                            End If
                        End If

                    ' Step 12 only restores the correction label and enables the button; the
                    ' additive inputs stay disabled from the reset at the top.
                    Case 12 ' 要注意
                        btn_SyGuReviseButton.Text = "単位数 補正"
                        ' The correction button is enabled here even when the row has no main
                        ' detail.
                        btn_SyGuReviseButton.Enabled = True
                End Select
            End If

        End Sub

        '*******************************************************************************
        '*　機能：集計情報（今回請求分）から公費価格の存在を調べる
        '*　引数：Business.Invoice.TO.TotalInfo
        '*　戻値：Boolean
        '*******************************************************************************
        Private Function IsPublicExpense(ByVal toTotalinfo As Business.Invoice.TO.TotalInfo) As Boolean

            ' True when any of the six public expense values, the three unit prices and the three
            ' trading-volume unit prices, is nonzero. Example: all zero except trading-volume
            ' price 2 = 50 gives True.
            Dim result As Boolean
            ' And is not short-circuiting, so all six getters run even after one nonzero value is
            ' found.
            If toTotalinfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_1) = 0 And _
                toTotalinfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_2) = 0 And _
                    toTotalinfo.GetPublicExpenseUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_3) = 0 And _
                        toTotalinfo.GetPublicExpenseTradingVolumeUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_1) = 0 And _
                            toTotalinfo.GetPublicExpenseTradingVolumeUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_2) = 0 And _
                                toTotalinfo.GetPublicExpenseTradingVolumeUnitPrice(ServiceCode.PUBLIC_EXPENSE_NO_3) = 0 Then

                ' All six values are zero, so the row has no public expense price.
                result = False
            Else
                ' At least one of the six values is nonzero.
                result = True
            End If
            ' Cases 1 and 3 of SetControlsEnableValue use this result to choose the K revise
            ' button.
            Return result

        End Function

        '*******************************************************************************
        '*　機能：自動計算終了を調べる
        '*　引数：なし
        '*　戻値：Boolean
        '*******************************************************************************
        Private Function EndedAutoCalc() As Boolean
            ' True only when every row in tableProcessTotal has flgTerminate set; an empty array
            ' also gives True.
            Dim i As Integer
            ' The array must already be created; rows are checked from index 0 upward.
            For i = 0 To tableProcessTotal.Length - 1
                ' Case 2 clears this flag for users who are not IsLifeInsurance, so one such row
                ' holds the result at False.
                If Not tableProcessTotal(i).flgTerminate Then
                    ' Returns at the first unfinished row without checking the rest.
                    Return False
                End If
            Next i
            ' No row was unfinished, so automatic calculation is treated as complete.
            Return True
        End Function

#End Region

    End Class
End Namespace
