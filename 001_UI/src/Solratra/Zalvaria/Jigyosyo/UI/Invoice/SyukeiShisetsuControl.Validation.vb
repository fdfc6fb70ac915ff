' Shows one total record, selected by index i, on this control and writes the user's edits back
' into it. SetDataToControl2 and SetTradingVolume read a TotalInfo and its detail rows from
' StyleInvoice and fill the labels and numeric inputs for insurance and for up to three
' public-expense slots. The ValidateDataN and ValidateDataAll methods run an InvoiceDataValidator
' check on the regular fields and then copy them back with SetInputDataToTO1. When
' flgTradingVolume is set, they repeat the check on the trading-volume fields and copy those back
' with SetInputDataToTO2. CalcInsuranceUserWeightedAmount recomputes the user amounts from the
' displayed figures. The checks and the calculation read unitage and unit price from label text,
' so they work on whatever the two Set methods last displayed.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    Partial Public Class SyukeiShisetsuControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation


#Region "Method"

        ''' <summary>
        ''' Fills the regular summary fields for total record i. The unitage shown is built from the
        ''' up to three detail rows returned by GetDetailInfoListForSyoguksn(1..3), each taken at
        ''' position i. A detail row that is Nothing adds nothing. Each public-expense slot is
        ''' filled only when its unit price is non-zero. Slots with a zero unit price are not
        ''' cleared here, so they keep their previous contents.
        ''' </summary>
        Private Sub SetDataToControl2(ByVal i As Integer)

            Dim totalInfo As [TO].TotalInfo = StyleInvoice.GetTotalInfoList(i)
            Dim detail0 As [TO].DetailInfo = StyleInvoice.GetDetailInfoListForSyoguksn(1)(i)
            Dim detail1 As [TO].DetailInfo = StyleInvoice.GetDetailInfoListForSyoguksn(2)(i)
            Dim detail2 As [TO].DetailInfo = StyleInvoice.GetDetailInfoListForSyoguksn(3)(i)
            Dim totalUnitage As Long = 0

            ' The unit price is held in hundredths and shown with two decimals, so 1072 displays
            ' as "10.72". CalcInsuranceUserWeightedAmount multiplies this text back by 100. This
            ' line reads from totalInfoList at i rather than from the local totalInfo.
            lbl_UnitPrice.Text() = Format(totalInfoList.Item(i).GetUnitPrice() / 100, "#0.00")

            totalUnitage = 0
            If Not IsNothing(detail0) Then
                totalUnitage = totalUnitage + detail0.GetServiceUnitage
            End If
            If Not IsNothing(detail1) Then
                totalUnitage = totalUnitage + detail1.GetServiceUnitage
            End If
            If Not IsNothing(detail2) Then
                totalUnitage = totalUnitage + detail2.GetServiceUnitage
            End If
            ' Outside Reference mode, when at least one detail row exists, the detail unitages are
            ' added on top of the record's own total. Otherwise the record's total is shown alone.
            ' Example: details 100, Nothing and 50 with a stored total of 1000 give 1150 in edit
            ' mode and 1000 in Reference mode.
            If (Not IsNothing(detail0) Or Not IsNothing(detail1) Or Not IsNothing(detail2)) And _
            Not currentMode = PageMode.Reference Then
                totalUnitage = totalUnitage + totalInfo.GetTotalUnitage
            Else
                totalUnitage = totalInfo.GetTotalUnitage
            End If
            ' The "#,0" format adds thousands separators and no decimals. Later methods read this
            ' label back as a number.
            lbl_totalUnitage.Text() = Format(totalUnitage, "#,0")

            lbl_GRituHkn.Text() = (StyleInvoice.GetBasicInfo.GetInsureBenefitRate()).ToString
            inm_InsuranceAmountClaimed.Value = totalInfo.GetInsuranceAmountClaimed
            inm_InsuranceUserWeightedAmount.Value = totalInfo.GetInsuranceUserWeightedAmount

            ' Slot 1 is considered in use only when its unit price is non-zero. The insurance
            ' unitage has already been written to its label, so the totalUnitage variable can be
            ' reused here for the slot's detail unitage.
            If totalInfo.GetPublicExpenseUnitPrice(1) <> 0 Then
                totalUnitage = 0
                If Not IsNothing(detail0) Then
                    totalUnitage = totalUnitage + detail0.GetPublicExpenseServiceUnitage(1)
                End If
                If Not IsNothing(detail1) Then
                    totalUnitage = totalUnitage + detail1.GetPublicExpenseServiceUnitage(1)
                End If
                If Not IsNothing(detail2) Then
                    totalUnitage = totalUnitage + detail2.GetPublicExpenseServiceUnitage(1)
                End If
                If (Not IsNothing(detail0) Or Not IsNothing(detail1) Or Not IsNothing(detail2)) And _
                Not currentMode = PageMode.Reference Then
                    ' The figure shown is the slot's unit price plus the slot-1 unitage of the
                    ' detail rows, under the same mode rule as the insurance total. Example: price
                    ' 800 and details 30 and 20 in edit mode display "850".
                    lbl_publicExpenseUnitPrice1.Text = Format(totalInfo.GetPublicExpenseUnitPrice(1) + totalUnitage, "#,0")
                Else
                    lbl_publicExpenseUnitPrice1.Text = Format(totalInfo.GetPublicExpenseUnitPrice(1), "#,0")
                End If
                ' The benefit rate is shown only if the basic info has a public-expense entry 1
                ' and that entry's law number is non-empty. Otherwise the rate label keeps its
                ' earlier text.
                If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1) Is Nothing Then
                    If StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo <> String.Empty Then
                        lbl_GRituKh1.Text() = (StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetBenefitRate).ToString()
                    End If
                End If
                inm_PublicExpenseAmountClaimed1.Value = totalInfo.GetPublicExpenseAmountClaimed(1)
                inm_PublicExpenseUserWeightedAmount1.Value = totalInfo.GetPublicExpenseUserWeightedAmount(1)
            End If
            ' Slot 2 follows the same steps as slot 1, using index 2 in every getter and the
            ' slot-2 controls.
            If totalInfo.GetPublicExpenseUnitPrice(2) <> 0 Then
                totalUnitage = 0
                If Not IsNothing(detail0) Then
                    totalUnitage = totalUnitage + detail0.GetPublicExpenseServiceUnitage(2)
                End If
                If Not IsNothing(detail1) Then
                    totalUnitage = totalUnitage + detail1.GetPublicExpenseServiceUnitage(2)
                End If
                If Not IsNothing(detail2) Then
                    totalUnitage = totalUnitage + detail2.GetPublicExpenseServiceUnitage(2)
                End If
                If (Not IsNothing(detail0) Or Not IsNothing(detail1) Or Not IsNothing(detail2)) And _
                Not currentMode = PageMode.Reference Then
                    lbl_publicExpenseUnitPrice2.Text = Format(totalInfo.GetPublicExpenseUnitPrice(2) + totalUnitage, "#,0")
                Else
                    lbl_publicExpenseUnitPrice2.Text = Format(totalInfo.GetPublicExpenseUnitPrice(2), "#,0")
                End If
                If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2) Is Nothing Then
                    If StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo <> String.Empty Then
                        lbl_GRituKh2.Text() = (StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetBenefitRate).ToString()
                    End If
                End If
                inm_PublicExpenseAmountClaimed2.Value = totalInfo.GetPublicExpenseAmountClaimed(2)
                inm_PublicExpenseUserWeightedAmount2.Value = totalInfo.GetPublicExpenseUserWeightedAmount(2)
            End If
            ' Slot 3 follows the same steps as slot 1, using index 3 in every getter and the
            ' slot-3 controls.
            If totalInfo.GetPublicExpenseUnitPrice(3) <> 0 Then
                totalUnitage = 0
                If Not IsNothing(detail0) Then
                    totalUnitage = totalUnitage + detail0.GetPublicExpenseServiceUnitage(3)
                End If
                If Not IsNothing(detail1) Then
                    totalUnitage = totalUnitage + detail1.GetPublicExpenseServiceUnitage(3)
                End If
                If Not IsNothing(detail2) Then
                    totalUnitage = totalUnitage + detail2.GetPublicExpenseServiceUnitage(3)
                End If
                If (Not IsNothing(detail0) Or Not IsNothing(detail1) Or Not IsNothing(detail2)) And _
                Not currentMode = PageMode.Reference Then
                    lbl_publicExpenseUnitPrice3.Text = Format(totalInfo.GetPublicExpenseUnitPrice(3) + totalUnitage, "#,0")
                Else
                    lbl_publicExpenseUnitPrice3.Text = Format(totalInfo.GetPublicExpenseUnitPrice(3), "#,0")
                End If
                If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3) Is Nothing Then
                    If StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo <> String.Empty Then
                        lbl_GRituKh3.Text() = (StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetBenefitRate).ToString()
                    End If
                End If
                inm_PublicExpenseAmountClaimed3.Value = totalInfo.GetPublicExpenseAmountClaimed(3)
                inm_PublicExpenseUserWeightedAmount3.Value = totalInfo.GetPublicExpenseUserWeightedAmount(3)
            End If

            ' The food-cost amount is read from totalInfoList at i, cast to TotalInfo, and is
            ' shown whatever the public-expense slots contain.
            inm_foodCostUserWeightedTotal.Value = CType(totalInfoList.Item(i), [TO].TotalInfo).GetFoodCostUserWeightedTotal

        End Sub

        ''' <summary>
        ''' Fills the trading-volume fields for total record i. Every field is blanked first, so a
        ''' slot whose trading-volume unit price is zero ends up empty instead of showing values
        ''' from an earlier record. Unlike SetDataToControl2, no detail-row unitage is added, and
        ''' the benefit rate is shown without checking the law number.
        ''' </summary>
        Private Sub SetTradingVolume(ByVal i As Integer)
            Dim totalInfo As [TO].TotalInfo = StyleInvoice.GetTotalInfoList(i)

            '' set statical text label 
            lbl_insuranceTradingVolumeUnitPrice.Text = String.Empty
            lbl_TokuteiGRituHkn.Text = String.Empty
            inm_insuranceTradingVolumeAmountClaimed.Text = String.Empty
            inm_insuranceTradingVolumeUserWeightedAmount.Text = String.Empty
            lbl_publicExpenseTradingVolumeUnitPrice1.Text = String.Empty
            lbl_publicExpenseTradingVolumeUnitPrice2.Text = String.Empty
            lbl_publicExpenseTradingVolumeUnitPrice3.Text = String.Empty
            lbl_TokuteiGRituKh1.Text = String.Empty
            lbl_TokuteiGRituKh2.Text = String.Empty
            lbl_TokuteiGRituKh3.Text = String.Empty
            inm_publicExpenseTradingVolumeAmountClaimed1.Text = String.Empty
            inm_publicExpenseTradingVolumeAmountClaimed2.Text = String.Empty
            inm_publicExpenseTradingVolumeAmountClaimed3.Text = String.Empty
            inm_publicExpenseTradingVolumeUserWeightedAmount1.Text = String.Empty
            inm_publicExpenseTradingVolumeUserWeightedAmount2.Text = String.Empty
            inm_publicExpenseTradingVolumeUserWeightedAmount3.Text = String.Empty


            '' set value after modify
            lbl_insuranceTradingVolumeUnitPrice.Text = Format(totalInfo.GetInsuranceTradingVolumeUnitPrice, "#,0")
            ' The insurance rate and amounts are always written. Only the public-expense slots
            ' depend on a non-zero unit price.
            lbl_TokuteiGRituHkn.Text() = (StyleInvoice.GetBasicInfo.GetInsureBenefitRate).ToString()
            inm_insuranceTradingVolumeAmountClaimed.Value = totalInfo.GetInsuranceTradingVolumeAmountClaimed
            inm_insuranceTradingVolumeUserWeightedAmount.Value = totalInfo.GetInsuranceTradingVolumeUserWeightedAmount

            ' A slot's rate label is filled only when its basic public-expense entry exists. Its
            ' unit price and amounts are written whenever that unit price is non-zero.
            If totalInfo.GetPublicExpenseTradingVolumeUnitPrice(1) <> 0 Then
                If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1) Is Nothing Then
                    lbl_TokuteiGRituKh1.Text() = (StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetBenefitRate).ToString()
                End If
                lbl_publicExpenseTradingVolumeUnitPrice1.Text() = Format(totalInfo.GetPublicExpenseTradingVolumeUnitPrice(1), "#,0")
                inm_publicExpenseTradingVolumeAmountClaimed1.Value = totalInfo.GetPublicExpenseTradingVolumeAmountClaimed(1)
                inm_publicExpenseTradingVolumeUserWeightedAmount1.Value = totalInfo.GetPublicExpenseTradingVolumeUserWeightedAmount(1)
            End If
            If totalInfo.GetPublicExpenseTradingVolumeUnitPrice(2) <> 0 Then
                If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2) Is Nothing Then
                    lbl_TokuteiGRituKh2.Text() = (StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetBenefitRate).ToString()
                End If
                lbl_publicExpenseTradingVolumeUnitPrice2.Text() = Format(totalInfo.GetPublicExpenseTradingVolumeUnitPrice(2), "#,0")
                inm_publicExpenseTradingVolumeAmountClaimed2.Value = totalInfo.GetPublicExpenseTradingVolumeAmountClaimed(2)
                inm_publicExpenseTradingVolumeUserWeightedAmount2.Value = totalInfo.GetPublicExpenseTradingVolumeUserWeightedAmount(2)
            End If
            If totalInfo.GetPublicExpenseTradingVolumeUnitPrice(3) <> 0 Then
                If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3) Is Nothing Then
                    lbl_TokuteiGRituKh3.Text() = (StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetBenefitRate).ToString()
                End If
                lbl_publicExpenseTradingVolumeUnitPrice3.Text() = Format(totalInfo.GetPublicExpenseTradingVolumeUnitPrice(3), "#,0")
                inm_publicExpenseTradingVolumeAmountClaimed3.Value = totalInfo.GetPublicExpenseTradingVolumeAmountClaimed(3)
                inm_publicExpenseTradingVolumeUserWeightedAmount3.Value = totalInfo.GetPublicExpenseTradingVolumeUserWeightedAmount(3)
            End If

        End Sub

        ''' <summary>
        ''' Checks the insurance claimed amount against the displayed unitage and unit price, then
        ''' stores the inputs. The check's result is not inspected, so the write-back runs whenever
        ''' the check returns normally. In the trading-volume call, the trading-volume unit-price
        ''' label goes where the unitage text normally goes, and the tradingVolumeUnitPrice field
        ''' goes where the unit price normally goes.
        ''' </summary>
        Private Sub ValidateData2(ByVal i As Integer)

            InvoiceDataValidator.CheckInsuranceAmountClaimed( _
            inm_InsuranceAmountClaimed, lbl_totalUnitage.Text, lbl_UnitPrice.Text, 0, "")
            SetInputDataToTO1(i)

            ' trading volume
            If flgTradingVolume Then

                InvoiceDataValidator.CheckInsuranceAmountClaimed( _
                inm_insuranceTradingVolumeAmountClaimed, lbl_insuranceTradingVolumeUnitPrice.Text, tradingVolumeUnitPrice, 0, "")
                SetInputDataToTO2(i)
            End If
        End Sub
        ''' <summary>
        ''' Recomputes which inputs are enabled, with 2 as the first argument, and then updates the
        ''' screen-switch state. This matters for saving, because SetInputDataToTO1 copies only
        ''' enabled inputs.
        ''' </summary>
        Private Sub CheckProcess2(ByVal i As Integer)

            SetControlsEnableValue(2, i)
            SetScreenSwitchControl()

        End Sub
        ''' <summary>
        ''' Checks all three public-expense claimed and user amounts together with the insurance
        ''' claimed amount, then stores the inputs. The trading-volume set gets the same check when
        ''' flgTradingVolume is set.
        ''' </summary>
        Private Sub ValidateData3(ByVal i As Integer)

            InvoiceDataValidator.CheckExpenseAmountClaimed( _
            inm_PublicExpenseAmountClaimed1, inm_PublicExpenseUserWeightedAmount1, _
            inm_PublicExpenseAmountClaimed2, inm_PublicExpenseUserWeightedAmount2, _
            inm_PublicExpenseAmountClaimed3, inm_PublicExpenseUserWeightedAmount3, _
            inm_InsuranceAmountClaimed, lbl_totalUnitage.Text, lbl_UnitPrice.Text, 0, "")
            SetInputDataToTO1(i)

            ' trading volume
            If flgTradingVolume Then

                InvoiceDataValidator.CheckExpenseAmountClaimed( _
                inm_publicExpenseTradingVolumeAmountClaimed1, inm_publicExpenseTradingVolumeUserWeightedAmount1, _
                inm_publicExpenseTradingVolumeAmountClaimed2, inm_publicExpenseTradingVolumeUserWeightedAmount2, _
                inm_publicExpenseTradingVolumeAmountClaimed3, inm_publicExpenseTradingVolumeUserWeightedAmount3, _
                inm_insuranceTradingVolumeAmountClaimed, lbl_insuranceTradingVolumeUnitPrice.Text, tradingVolumeUnitPrice, 0, "")
                SetInputDataToTO2(i)
            End If

        End Sub
        ''' <summary>
        ''' Same as CheckProcess2, but passes 3 to SetControlsEnableValue.
        ''' </summary>
        Private Sub CheckProcess3(ByVal i As Integer)

            SetControlsEnableValue(3, i)
            SetScreenSwitchControl()

        End Sub
        ''' <summary>
        ''' Checks the insurance user amount against the insurance claimed amount, the unitage and
        ''' the unit price, then stores the inputs. The trading-volume fields follow when
        ''' flgTradingVolume is set.
        ''' </summary>
        Private Sub ValidateData4(ByVal i As Integer)

            InvoiceDataValidator.CheckInsuranceUserWeightedAmount( _
            inm_InsuranceUserWeightedAmount, inm_InsuranceAmountClaimed, lbl_totalUnitage.Text, lbl_UnitPrice.Text, 0, "")
            SetInputDataToTO1(i)

            ' trading volume
            If flgTradingVolume Then

                InvoiceDataValidator.CheckInsuranceUserWeightedAmount( _
                inm_insuranceTradingVolumeUserWeightedAmount, inm_insuranceTradingVolumeAmountClaimed, lbl_insuranceTradingVolumeUnitPrice.Text, tradingVolumeUnitPrice, 0, "")
                SetInputDataToTO2(i)
            End If

        End Sub

        ''' <summary>
        ''' hoken kagaku shikyu gaku juryo wo keisan
        ''' </summary>
        Private Sub CalcInsuranceUserWeightedAmount()

            Dim Syoryu As Integer

            ' The "10.72"-style label is converted back to hundredths. Assigning the product to an
            ' Integer rounds it, which removes floating-point noise such as 1072.0000000000002.
            Syoryu = lbl_UnitPrice.Text * 100
            ' The user amount is the floored cost, Syoryu times unitage divided by 100, minus
            ' every other claimed and user amount. A blank input contributes CLng(Nothing), which
            ' is 0. Example: unit price 10.72 and unitage 950 give Int(1072*950/100) = 10184. With
            ' insurance claimed 9165, public expense 1 claimed 500 and the rest blank, the result
            ' is 10184 - 9165 - 500 = 519.
            inm_InsuranceUserWeightedAmount.Value = _
            Int(Syoryu * CLng(lbl_totalUnitage.Text) / 100) - _
            CLng(IIf(inm_InsuranceAmountClaimed.Text = "", Nothing, inm_InsuranceAmountClaimed.Value)) - _
            CLng(IIf(inm_PublicExpenseAmountClaimed1.Text = "", Nothing, inm_PublicExpenseAmountClaimed1.Value)) - _
            CLng(IIf(inm_PublicExpenseAmountClaimed2.Text = "", Nothing, inm_PublicExpenseAmountClaimed2.Value)) - _
            CLng(IIf(inm_PublicExpenseAmountClaimed3.Text = "", Nothing, inm_PublicExpenseAmountClaimed3.Value)) - _
            CLng(IIf(inm_PublicExpenseUserWeightedAmount1.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount1.Value)) - _
            CLng(IIf(inm_PublicExpenseUserWeightedAmount2.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount2.Value)) - _
            CLng(IIf(inm_PublicExpenseUserWeightedAmount3.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount3.Value))

            ' trading volume
            If flgTradingVolume Then

                ' The trading-volume cost is tradingVolumeUnitPrice times the trading-volume
                ' unit-price label, taken through CDec and Int with no division by 100. The same
                ' seven amounts are then subtracted, and blank inputs count as 0.
                inm_insuranceTradingVolumeUserWeightedAmount.Value = _
                Int(CDec(tradingVolumeUnitPrice * CLng(lbl_insuranceTradingVolumeUnitPrice.Text))) - _
                CLng(IIf(inm_insuranceTradingVolumeAmountClaimed.Text = "", Nothing, inm_insuranceTradingVolumeAmountClaimed.Value)) - _
                CLng(IIf(inm_publicExpenseTradingVolumeAmountClaimed1.Text = "", Nothing, inm_publicExpenseTradingVolumeAmountClaimed1.Value)) - _
                CLng(IIf(inm_publicExpenseTradingVolumeAmountClaimed2.Text = "", Nothing, inm_publicExpenseTradingVolumeAmountClaimed2.Value)) - _
                CLng(IIf(inm_publicExpenseTradingVolumeAmountClaimed3.Text = "", Nothing, inm_publicExpenseTradingVolumeAmountClaimed3.Value)) - _
                CLng(IIf(inm_publicExpenseTradingVolumeUserWeightedAmount1.Text = "", Nothing, inm_publicExpenseTradingVolumeUserWeightedAmount1.Value)) - _
                CLng(IIf(inm_publicExpenseTradingVolumeUserWeightedAmount2.Text = "", Nothing, inm_publicExpenseTradingVolumeUserWeightedAmount2.Value)) - _
                CLng(IIf(inm_publicExpenseTradingVolumeUserWeightedAmount3.Text = "", Nothing, inm_publicExpenseTradingVolumeUserWeightedAmount3.Value))

            End If

        End Sub
        ''' <summary>
        ''' Runs the combined CheckAmount over all eight regular amounts with the displayed unitage
        ''' and unit price, then stores the inputs. The trading-volume set is passed to the same
        ''' check in the same order when flgTradingVolume is set.
        ''' </summary>
        Private Sub ValidateDataAll(ByVal i As Integer)

            InvoiceDataValidator.CheckAmount( _
            inm_InsuranceAmountClaimed, inm_InsuranceUserWeightedAmount, _
            inm_PublicExpenseAmountClaimed1, inm_PublicExpenseUserWeightedAmount1, _
            inm_PublicExpenseAmountClaimed2, inm_PublicExpenseUserWeightedAmount2, _
            inm_PublicExpenseAmountClaimed3, inm_PublicExpenseUserWeightedAmount3, _
            lbl_totalUnitage.Text, lbl_UnitPrice.Text, 0, "")
            SetInputDataToTO1(i)

            ' trading volume
            If flgTradingVolume Then

                InvoiceDataValidator.CheckAmount( _
                inm_insuranceTradingVolumeAmountClaimed, inm_insuranceTradingVolumeUserWeightedAmount, _
                inm_publicExpenseTradingVolumeAmountClaimed1, inm_publicExpenseTradingVolumeUserWeightedAmount1, _
                inm_publicExpenseTradingVolumeAmountClaimed2, inm_publicExpenseTradingVolumeUserWeightedAmount2, _
                inm_publicExpenseTradingVolumeAmountClaimed3, inm_publicExpenseTradingVolumeUserWeightedAmount3, _
                lbl_insuranceTradingVolumeUnitPrice.Text, tradingVolumeUnitPrice, 0, "")
                SetInputDataToTO2(i)
            End If

        End Sub
        ''' <summary>
        ''' Copies the regular inputs into totalInfoList at i. Only enabled controls are copied, so
        ''' a disabled field leaves the stored value as it was. A blank input passes Nothing, which
        ''' VB turns into the parameter type's default, 0 for a numeric type.
        ''' </summary>
        Private Sub SetInputDataToTO1(ByVal i As Integer)

            If inm_InsuranceAmountClaimed.Enabled Then
                totalInfoList.Item(i).SetInsuranceAmountClaimed(IIf(inm_InsuranceAmountClaimed.Text = "", Nothing, inm_InsuranceAmountClaimed.Value))
            End If
            If inm_InsuranceUserWeightedAmount.Enabled Then
                totalInfoList.Item(i).SetInsuranceUserWeightedAmount(IIf(inm_InsuranceUserWeightedAmount.Text = "", Nothing, inm_InsuranceUserWeightedAmount.Value))
            End If
            If inm_PublicExpenseAmountClaimed1.Enabled Then
                totalInfoList.Item(i).SetPublicExpenseAmountClaimed(IIf(inm_PublicExpenseAmountClaimed1.Text = "", Nothing, inm_PublicExpenseAmountClaimed1.Value), 1)
            End If
            If inm_PublicExpenseUserWeightedAmount1.Enabled Then
                totalInfoList.Item(i).SetPublicExpenseUserWeightedAmount(IIf(inm_PublicExpenseUserWeightedAmount1.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount1.Value), 1)
            End If
            If inm_PublicExpenseAmountClaimed2.Enabled Then
                totalInfoList.Item(i).SetPublicExpenseAmountClaimed(IIf(inm_PublicExpenseAmountClaimed2.Text = "", Nothing, inm_PublicExpenseAmountClaimed2.Value), 2)
            End If
            If inm_PublicExpenseUserWeightedAmount2.Enabled Then
                totalInfoList.Item(i).SetPublicExpenseUserWeightedAmount(IIf(inm_PublicExpenseUserWeightedAmount2.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount2.Value), 2)
            End If
            If inm_PublicExpenseAmountClaimed3.Enabled Then
                totalInfoList.Item(i).SetPublicExpenseAmountClaimed(IIf(inm_PublicExpenseAmountClaimed3.Text = "", Nothing, inm_PublicExpenseAmountClaimed3.Value), 3)
            End If
            If inm_PublicExpenseUserWeightedAmount3.Enabled Then
                totalInfoList.Item(i).SetPublicExpenseUserWeightedAmount(IIf(inm_PublicExpenseUserWeightedAmount3.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount3.Value), 3)
            End If
            ' The food-cost input is written back as well, although none of the checks in this
            ' class part examine it.
            If inm_foodCostUserWeightedTotal.Enabled Then
                totalInfoList.Item(i).SetFoodCostUserWeightedTotal _
                (IIf(inm_foodCostUserWeightedTotal.Text = "", Nothing, inm_foodCostUserWeightedTotal.Value))
            End If

        End Sub

#End Region

    End Class
End Namespace
