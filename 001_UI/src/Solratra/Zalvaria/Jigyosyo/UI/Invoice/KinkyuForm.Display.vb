' Moves the emergency-treatment summary between the RecuperationEmergency object held by
' styleInvoice and the form's numeric boxes, fills the header from the invoice's basic info and
' public-expense services, and manages paging through the detail pages. It also clears, recolors
' and enables the input controls. SetRecuperationEmergency reads the boxes back into the object,
' and SetSyukeiData pushes the object's values into the boxes. SetDisplayHeader decides which
' public-expense boxes are enabled, and SetSyukeiData then fills only those, so the header should
' be set up first. The shared state is styleInvoice, currentIndex, currentMode and
' defaultRecuperation.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.UI.Common
Imports GrapeCity.Win.Editors
Imports GrapeCity.Win.Editors.Fields
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class KinkyuForm
    Inherits System.Windows.Forms.Form

#Region "処理"

#Region "Set"
    Private Sub SetRecuperationEmergency()
        ' The object is passed back through SetRecuperationEmergency at the end, so the changes
        ' are stored whether the getter returns a shared instance or a copy.
        Dim recuperation As RecuperationEmergency = styleInvoice.GetRecuperationEmergency

        ' An empty box passes Nothing rather than 0. IIf evaluates both arguments, so Value is
        ' read even when Text is empty.
        recuperation.SetRehabilitationUnits(IIf(inm_Tokutei1.Text = "", Nothing, inm_Tokutei1.Value))
        recuperation.SetTreatmentUnits(IIf(inm_Tokutei2.Text = "", Nothing, inm_Tokutei2.Value))
        recuperation.SetOperationUnits(IIf(inm_Tokutei3.Text = "", Nothing, inm_Tokutei3.Value))
        recuperation.SetAnesthetizingUnits(IIf(inm_Tokutei4.Text = "", Nothing, inm_Tokutei4.Value))
        recuperation.SetRadiationTherapyUnits(IIf(inm_Tokutei5.Text = "", Nothing, inm_Tokutei5.Value))
        ' The stored total comes from the controls through GetTreatmentTotal, not from the values
        ' just set, with empty boxes counted as 0.
        Dim treatmentEmergencyTotal As Long = GetTreatmentTotal()
        recuperation.SetTreatmentEmergencyTotal(treatmentEmergencyTotal)
        ' The second argument selects public-expense slot 1 to 3, matching inm_TokuteiKouhi1 to 3
        ' and the law numbers GetLawNo(1) to GetLawNo(3) in SetDisplayHeader.
        recuperation.SetPublicExpenseServiceUnits(IIf(inm_TokuteiKouhi1.Text = "", Nothing, inm_TokuteiKouhi1.Value), 1)
        recuperation.SetPublicExpenseServiceUnits(IIf(inm_TokuteiKouhi2.Text = "", Nothing, inm_TokuteiKouhi2.Value), 2)
        recuperation.SetPublicExpenseServiceUnits(IIf(inm_TokuteiKouhi3.Text = "", Nothing, inm_TokuteiKouhi3.Value), 3)

        styleInvoice.SetRecuperationEmergency(recuperation)
    End Sub

    Private Sub SetSyukeiData(ByVal recuperation As RecuperationEmergency)

        ' These three labels only display the object's emergency units, days and subtotal; they
        ' are never read back in SetRecuperationEmergency.
        lbl_KinkyuTani.Text = recuperation.GetTreatMentEmergencyUnits.ToString
        lbl_KinkyuDays.Text = recuperation.GetTreatmentEmergencyDays.ToString
        ' "#,##0" adds thousands separators and drops decimals, e.g. 12345 is shown as "12,345".
        lbl_KinkyuSum.Text = Format(recuperation.GetTreatmentEmergencySubTotal, "#,##0")

        inm_Tokutei1.Value = recuperation.GetRehabilitationUnits
        inm_Tokutei2.Value = recuperation.GetTreatmentUnits
        inm_Tokutei3.Value = recuperation.GetOperationUnits
        inm_Tokutei4.Value = recuperation.GetAnesthetizingUnits
        inm_Tokutei5.Value = recuperation.GetRadiationTherapyUnits
        ' Disabled public-expense boxes are skipped and keep whatever value they already hold, so
        ' the Enabled state from SetDisplayHeader decides which slots are loaded.
        If inm_TokuteiKouhi1.Enabled Then
            inm_TokuteiKouhi1.Value = recuperation.GetPublicExpenseServiceUnits(1)
        End If
        If inm_TokuteiKouhi2.Enabled Then
            inm_TokuteiKouhi2.Value = recuperation.GetPublicExpenseServiceUnits(2)
        End If
        If inm_TokuteiKouhi3.Enabled Then
            inm_TokuteiKouhi3.Value = recuperation.GetPublicExpenseServiceUnits(3)
        End If
    End Sub

#End Region

#Region "単位数計算"

    Private Function GetTreatmentTotal() As Long
        ' An empty box yields IIf's Nothing, and CLng(Nothing) is 0. For example, 100, empty, 250,
        ' empty, empty sums to 350.
        Dim sum As Long = CLng(IIf(inm_Tokutei1.Text = "", Nothing, inm_Tokutei1.Value)) + CLng(IIf(inm_Tokutei2.Text = "", Nothing, inm_Tokutei2.Value)) + _
                    CLng(IIf(inm_Tokutei3.Text = "", Nothing, inm_Tokutei3.Value)) + CLng(IIf(inm_Tokutei4.Text = "", Nothing, inm_Tokutei4.Value)) + _
                    CLng(IIf(inm_Tokutei5.Text = "", Nothing, inm_Tokutei5.Value))

        Return sum
    End Function

    Private Function GetExpenseTotal() As Long

        ' Same rule for the three public-expense boxes: 500, empty, 20 gives 520.
        Dim total As Long = CLng(IIf(inm_TokuteiKouhi1.Text = "", Nothing, inm_TokuteiKouhi1.Value)) + _
                            CLng(IIf(inm_TokuteiKouhi2.Text = "", Nothing, inm_TokuteiKouhi2.Value)) + _
                            CLng(IIf(inm_TokuteiKouhi3.Text = "", Nothing, inm_TokuteiKouhi3.Value))

        Return total

    End Function
#End Region

#Region "画面制御"
    Private Sub SetDisplayHeader()
        Dim entity As BasicInfo = styleInvoice.GetBasicInfo
        ' The title control gets the service month and name from BasicInfo, and the style name
        ' from the identification number.
        ctrl_Title.SetProvisionMonth(entity.GetServiceYmm)
        ctrl_Title.SetUserName(entity.GetName)
        ctrl_Title.SetStyleName(styleInvoice.GetIdentificationNo.GetStyleName)
        lbl_KinkyuTani.Text = styleInvoice.GetRecuperationEmergency.GetTreatMentEmergencyUnits.ToString
        lbl_KinkyuDays.Text = styleInvoice.GetRecuperationEmergency.GetTreatmentEmergencyDays.ToString
        ' Unlike SetSyukeiData, the subtotal is shown with plain ToString, so 12345 appears as
        ' "12345" until SetSyukeiData reformats it.
        lbl_KinkyuSum.Text = styleInvoice.GetRecuperationEmergency.GetTreatmentEmergencySubTotal.ToString
        Dim totalInfoList As IList = styleInvoice.GetTotalInfoList
        ' Only the first TotalInfo entry is used, so the list must hold at least one item. Its
        ' service kind code selects the public-expense services.
        Dim total As TotalInfo = CType(totalInfoList(0), TotalInfo)
        Dim serviceList As IList = styleInvoice.GetUsePublicExpenseServiceList(total.GetServiceKindCode)
        ' The service list must have at least three entries. Positions 0, 1 and 2 drive boxes
        ' inm_TokuteiKouhi1, 2 and 3.
        Dim pub1 As PublicExpenseService = CType(serviceList(0), PublicExpenseService)
        Dim pub2 As PublicExpenseService = CType(serviceList(1), PublicExpenseService)
        Dim pub3 As PublicExpenseService = CType(serviceList(2), PublicExpenseService)
        ' An empty law number blanks the slot's label and disables its box. Otherwise the label
        ' shows "法：" followed by the number.
        If Not styleInvoice.GetBasicInfo.GetLawNo(1).Equals(String.Empty) Then
            lbl_Kouhi1.Text = "法：" + styleInvoice.GetBasicInfo.GetLawNo(1)
        Else
            lbl_Kouhi1.Text = String.Empty
            inm_TokuteiKouhi1.Enabled = False
        End If
        ' The urgency check runs separately from the law-number check, so a box stays usable only
        ' when its law number is present and its service is urgent. Nothing here sets Enabled back
        ' to True.
        If pub1.IsUrgent = False Then
            inm_TokuteiKouhi1.Enabled = False
        End If
        If Not styleInvoice.GetBasicInfo.GetLawNo(2).Equals(String.Empty) Then
            lbl_Kouhi2.Text = "法：" + styleInvoice.GetBasicInfo.GetLawNo(2)
        Else
            lbl_Kouhi2.Text = String.Empty
            inm_TokuteiKouhi2.Enabled = False
        End If
        If pub2.IsUrgent = False Then
            inm_TokuteiKouhi2.Enabled = False
        End If
        If Not styleInvoice.GetBasicInfo.GetLawNo(3).Equals(String.Empty) Then
            lbl_Kouhi3.Text = "法：" + styleInvoice.GetBasicInfo.GetLawNo(3)
        Else
            lbl_Kouhi3.Text = String.Empty
            inm_TokuteiKouhi3.Enabled = False
        End If
        If pub3.IsUrgent = False Then
            inm_TokuteiKouhi3.Enabled = False
        End If

        '単位数制御追加

        Dim eMaxCost As NumberIntegerPartDisplayField
        Dim eValid As GcNumberValidator.InvalidRange

        '支給量等
        If IsOnlyLifePublicExpense() = True Then
            ' In this case inm_TokuteiKouhi1 is not typed into. The Tokutei ValueChanged handlers
            ' fill it with the five-box total, so it is widened to 7 digits.
            inm_TokuteiKouhi1.Enabled = False
            ' The integer part and its display field both get the same grouping, so a 7-digit
            ' value such as 1234567 can show two separators.
            inm_TokuteiKouhi1.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
            inm_TokuteiKouhi1.Fields.IntegerPart.MaxDigits = 7
            eMaxCost = CType(inm_TokuteiKouhi1.DisplayFields(0), NumberIntegerPartDisplayField)
            eMaxCost.GroupSizes = New Integer() {3, 3, 0}
            eMaxCost.MinDigits = 0
            ' Only the first validation item registered for inm_TokuteiKouhi1 on
            ' GcNumberValidator1 is adjusted, so one must exist.
            eValid = GcNumberValidator1.GetValidateItems(inm_TokuteiKouhi1)(0)

            ' The validator range 0 to 9999999 matches the 7-digit limit set above.
            eValid.MaxValue = 9999999
            eValid.MinValue = 0
        Else
            ' The box keeps its Enabled state from the law and urgency checks and is limited to 6
            ' digits with a single group separator.
            inm_TokuteiKouhi1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
            inm_TokuteiKouhi1.Fields.IntegerPart.MaxDigits = 6
            eMaxCost = CType(inm_TokuteiKouhi1.DisplayFields(0), NumberIntegerPartDisplayField)
            eMaxCost.GroupSizes = New Integer() {3, 0}
            eMaxCost.MinDigits = 0
            eValid = GcNumberValidator1.GetValidateItems(inm_TokuteiKouhi1)(0)

            ' The upper bound here is TreatmentTotalMax rather than the 7-digit ceiling used in
            ' the other branch.
            eValid.MaxValue = TreatmentTotalMax
            eValid.MinValue = 0
        End If
    End Sub

    Private Sub SetDisplayPageNo()
        ' currentIndex is shown as the page number as is, so detail pages count from 1. The total
        ' is the size of the detail list.
        lbl_CurrentPage.Text = currentIndex.ToString
        lbl_TotalPage.Text = styleInvoice.GetRecuperationEmergencyDetailList.Count.ToString
    End Sub

    Private Function GetDisplayMeisaiObj() As RecuperationEmergencyDetail
        ' The same currentIndex that is shown as the page number is passed unchanged to the detail
        ' lookup.
        Dim RecuperationEmergencyDetail As RecuperationEmergencyDetail = styleInvoice.GetRecuperationEmergencyDetail(currentIndex)
        Return RecuperationEmergencyDetail
    End Function

    Private Sub SetDefaltTreatmentInfo()
        Dim rec As RecuperationEmergency = styleInvoice.GetRecuperationEmergency
        ' Only the emergency units, days and subtotal are reset from defaultRecuperation. The five
        ' unit fields and the public-expense units are left as they are.
        rec.SetTreatmentEmergencyUnits(defaultRecuperation.GetTreatMentEmergencyUnits)
        rec.SetTreatmentEmergencyDays(defaultRecuperation.GetTreatmentEmergencyDays)
        rec.SetTreatmentEmergencySubTotal(defaultRecuperation.GetTreatmentEmergencySubTotal)
        styleInvoice.SetRecuperationEmergency(rec)
    End Sub

    Private Sub SetPageBottonMode()
        ' The branches are tested in order and the first match wins. currentIndex 0 means no
        ' detail page is shown, so only Add, Confirm and Back are usable. If no branch matches,
        ' for example currentIndex beyond the count, the buttons keep their previous state.
        If currentIndex = 0 Then
            btn_AddPage.Enabled = True
            btn_DeletePage.Enabled = False
            btn_BeforePage.Enabled = False
            btn_NextPage.Enabled = False
            btn_Kakutei.Enabled = True
            btn_Back.Enabled = True
            'ページ数が１ページの場合
        ElseIf currentIndex = 1 AndAlso styleInvoice.GetRecuperationEmergencyDetailList.Count = 1 Then
            ' A single page can be deleted, but there is nowhere to move, so Before and Next are
            ' off.
            btn_AddPage.Enabled = True
            btn_DeletePage.Enabled = True
            btn_BeforePage.Enabled = False
            btn_NextPage.Enabled = False
            btn_Kakutei.Enabled = True
            btn_Back.Enabled = True
            'ページ数が１ページ以上99ページ以下の場合
        ElseIf currentIndex = 1 AndAlso styleInvoice.GetRecuperationEmergencyDetailList.Count > 1 AndAlso _
               styleInvoice.GetRecuperationEmergencyDetailList.Count < 99 Then
            ' On the first of 2 to 98 pages, only Next is offered for navigation. The middle and
            ' last-page branches below enable Before, and the last page turns Next off.
            btn_AddPage.Enabled = True
            btn_DeletePage.Enabled = True
            btn_BeforePage.Enabled = False
            btn_NextPage.Enabled = True
            btn_Kakutei.Enabled = True
            btn_Back.Enabled = True
            'ページ数が１ページ以上の場合
        ElseIf currentIndex > 1 AndAlso currentIndex < styleInvoice.GetRecuperationEmergencyDetailList.Count AndAlso _
            styleInvoice.GetRecuperationEmergencyDetailList.Count < 99 Then
            btn_AddPage.Enabled = True
            btn_DeletePage.Enabled = True
            btn_BeforePage.Enabled = True
            btn_NextPage.Enabled = True
            btn_Kakutei.Enabled = True
            btn_Back.Enabled = True
            'ページ数が１ページ以上の場合
        ElseIf currentIndex > 0 AndAlso currentIndex = styleInvoice.GetRecuperationEmergencyDetailList.Count AndAlso _
            styleInvoice.GetRecuperationEmergencyDetailList.Count < 99 Then
            btn_AddPage.Enabled = True
            btn_DeletePage.Enabled = True
            btn_BeforePage.Enabled = True
            btn_NextPage.Enabled = False
            btn_Kakutei.Enabled = True
            btn_Back.Enabled = True
        ElseIf currentIndex = 1 AndAlso styleInvoice.GetRecuperationEmergencyDetailList.Count > 1 AndAlso _
               styleInvoice.GetRecuperationEmergencyDetailList.Count >= 99 Then
            ' From 99 pages on, Add is disabled. For example, a count of 99 with currentIndex 1
            ' fails every "< 99" branch above and lands here; with currentIndex 99 it reaches the
            ' final branch.
            btn_AddPage.Enabled = False
            btn_DeletePage.Enabled = True
            btn_BeforePage.Enabled = False
            btn_NextPage.Enabled = True
            btn_Kakutei.Enabled = True
            btn_Back.Enabled = True
            'ページ数が99ページ以上の場合
        ElseIf currentIndex > 1 AndAlso currentIndex < styleInvoice.GetRecuperationEmergencyDetailList.Count AndAlso _
               styleInvoice.GetRecuperationEmergencyDetailList.Count >= 99 Then
            btn_AddPage.Enabled = False
            btn_DeletePage.Enabled = True
            btn_BeforePage.Enabled = True
            btn_NextPage.Enabled = True
            btn_Kakutei.Enabled = True
            btn_Back.Enabled = True
            '99ページ目を表示している場合
        ElseIf currentIndex > 1 AndAlso currentIndex = styleInvoice.GetRecuperationEmergencyDetailList.Count AndAlso _
               styleInvoice.GetRecuperationEmergencyDetailList.Count >= 99 Then
            btn_AddPage.Enabled = False
            btn_DeletePage.Enabled = True
            btn_BeforePage.Enabled = True
            btn_NextPage.Enabled = False
            btn_Kakutei.Enabled = True
            btn_Back.Enabled = True
        End If

        ' This runs after the page ladder, so Reference mode overrides it: Add, Delete and Confirm
        ' are always off and Back reads "閉じる". Creation and Open label Back "キャンセル", and any other
        ' mode leaves the text unchanged.
        If currentMode = PageMode.Creation Then
            btn_Back.Text = "キャンセル"
        ElseIf currentMode = PageMode.Open Then
            btn_Back.Text = "キャンセル"
        ElseIf currentMode = PageMode.Reference Then
            btn_Back.Text = "閉じる"
            btn_AddPage.Enabled = False
            btn_DeletePage.Enabled = False
            btn_Kakutei.Enabled = False
        End If

    End Sub
#End Region

#End Region

#Region "イベント"

    Private Sub inm_Tokutei1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles inm_Tokutei1.ValueChanged
        ' An emptied field counts as zero in inm_TokuteiKouhi1. For example, with 100 and 200
        ' entered it shows 300, and clearing the 200 field leaves 100.
        If inm_Tokutei1.Value Is Nothing Then
            ' The cleared branch and the filled branch recompute the same total, so the result is
            ' the same either way. Nothing happens unless IsOnlyLifePublicExpense is true.
            If IsOnlyLifePublicExpense() = True Then
                inm_TokuteiKouhi1.Value = GetTreatmentTotal()
            End If
            Return
        End If

        If IsOnlyLifePublicExpense() = True Then
            inm_TokuteiKouhi1.Value = GetTreatmentTotal()
        End If
    End Sub
    ''' <summary>
    ''' Same behavior as the inm_Tokutei1 handler. Any of the five boxes changing refreshes
    ''' inm_TokuteiKouhi1 from all five.
    ''' </summary>
    Private Sub inm_Tokutei2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles inm_Tokutei2.ValueChanged
        If inm_Tokutei2.Value Is Nothing Then
            If IsOnlyLifePublicExpense() = True Then
                inm_TokuteiKouhi1.Value = GetTreatmentTotal()
            End If
            Return
        End If

        If IsOnlyLifePublicExpense() = True Then
            inm_TokuteiKouhi1.Value = GetTreatmentTotal()
        End If
    End Sub
    ''' <summary>
    ''' Same as the handlers above, for the third box.
    ''' </summary>
    Private Sub inm_Tokutei3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles inm_Tokutei3.ValueChanged
        If inm_Tokutei3.Value Is Nothing Then
            If IsOnlyLifePublicExpense() = True Then
                inm_TokuteiKouhi1.Value = GetTreatmentTotal()
            End If
            Return
        End If

        If IsOnlyLifePublicExpense() = True Then
            inm_TokuteiKouhi1.Value = GetTreatmentTotal()
        End If
    End Sub
    ''' <summary>
    ''' Same as the handlers above, for the fourth box.
    ''' </summary>
    Private Sub inm_Tokutei4_ValueChanged(sender As System.Object, e As System.EventArgs) Handles inm_Tokutei4.ValueChanged
        If inm_Tokutei4.Value Is Nothing Then
            If IsOnlyLifePublicExpense() = True Then
                inm_TokuteiKouhi1.Value = GetTreatmentTotal()
            End If
            Return
        End If

        If IsOnlyLifePublicExpense() = True Then
            inm_TokuteiKouhi1.Value = GetTreatmentTotal()
        End If
    End Sub
    ''' <summary>
    ''' Same as the handlers above, for the fifth box.
    ''' </summary>
    Private Sub inm_Tokutei5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles inm_Tokutei5.ValueChanged
        If inm_Tokutei5.Value Is Nothing Then
            If IsOnlyLifePublicExpense() = True Then
                inm_TokuteiKouhi1.Value = GetTreatmentTotal()
            End If
            Return
        End If

        If IsOnlyLifePublicExpense() = True Then
            inm_TokuteiKouhi1.Value = GetTreatmentTotal()
        End If
    End Sub


#End Region

#Region "クリア"

    ''' <summary>
    ''' Resets only the per-page detail inputs: three Syoubyou/CDate pairs, the twenty Tekiyo lines,
    ''' and both medical/day pairs. Text boxes get empty strings and the numeric day boxes get
    ''' Nothing.
    ''' </summary>
    Private Sub ClearMeisaiData()
        ied_Syoubyou1.Text = String.Empty
        ied_Syoubyou2.Text = String.Empty
        ied_Syoubyou3.Text = String.Empty
        idt_CDate1.Text = String.Empty
        idt_CDate2.Text = String.Empty
        idt_CDate3.Text = String.Empty
        ied_Tekiyo1.Text = String.Empty
        ied_Tekiyo2.Text = String.Empty
        ied_Tekiyo3.Text = String.Empty
        ied_Tekiyo4.Text = String.Empty
        ied_Tekiyo5.Text = String.Empty
        ied_Tekiyo6.Text = String.Empty
        ied_Tekiyo7.Text = String.Empty
        ied_Tekiyo8.Text = String.Empty
        ied_Tekiyo9.Text = String.Empty
        ied_Tekiyo10.Text = String.Empty
        ied_Tekiyo11.Text = String.Empty
        ied_Tekiyo12.Text = String.Empty
        ied_Tekiyo13.Text = String.Empty
        ied_Tekiyo14.Text = String.Empty
        ied_Tekiyo15.Text = String.Empty
        ied_Tekiyo16.Text = String.Empty
        ied_Tekiyo17.Text = String.Empty
        ied_Tekiyo18.Text = String.Empty
        ied_Tekiyo19.Text = String.Empty
        ied_Tekiyo20.Text = String.Empty
        ied_OMedical.Text = String.Empty
        inm_ODate.Value = Nothing
        ied_TMedical.Text = String.Empty
        inm_TDate.Value = Nothing

    End Sub

    ''' <summary>
    ''' Clears the eight summary unit boxes, including public-expense boxes that SetDisplayHeader
    ''' disabled. Detail inputs are left to ClearMeisaiData.
    ''' </summary>
    Private Sub ClearSyukeiData()

        inm_Tokutei1.Value = Nothing
        inm_Tokutei2.Value = Nothing
        inm_Tokutei3.Value = Nothing
        inm_Tokutei4.Value = Nothing
        inm_Tokutei5.Value = Nothing
        inm_TokuteiKouhi1.Value = Nothing
        inm_TokuteiKouhi2.Value = Nothing
        inm_TokuteiKouhi3.Value = Nothing

    End Sub

#End Region

#Region "コントロール制御"


    ''' <summary>
    ''' Recolors the date, medical and day boxes and all eight unit boxes. The Syoubyou and Tekiyo
    ''' text boxes are not recolored here.
    ''' </summary>
    Private Sub SetAllControlBackColor(ByVal color As Color)

        idt_CDate1.BackColor = color
        idt_CDate2.BackColor = color
        idt_CDate3.BackColor = color
        ied_OMedical.BackColor = color
        inm_ODate.BackColor = color
        ied_TMedical.BackColor = color
        inm_TDate.BackColor = color

        inm_Tokutei1.BackColor = color
        inm_Tokutei2.BackColor = color
        inm_Tokutei3.BackColor = color
        inm_Tokutei4.BackColor = color
        inm_Tokutei5.BackColor = color
        inm_TokuteiKouhi1.BackColor = color
        inm_TokuteiKouhi2.BackColor = color
        inm_TokuteiKouhi3.BackColor = color

    End Sub

    ''' <summary>
    ''' In Reference mode each input is toggled one by one and the group boxes are left alone. In
    ''' the other modes the five group boxes are toggled as a whole, which in WinForms also makes
    ''' their child controls unusable when disabled.
    ''' </summary>
    Private Sub SetAllControlMode(ByVal mode As Boolean)

        If currentMode = PageMode.Reference Then
            ied_Syoubyou1.Enabled = mode
            ied_Syoubyou2.Enabled = mode
            ied_Syoubyou3.Enabled = mode
            idt_CDate1.Enabled = mode
            idt_CDate2.Enabled = mode
            idt_CDate3.Enabled = mode
            ied_OMedical.Enabled = mode
            ied_TMedical.Enabled = mode
            inm_ODate.Enabled = mode
            inm_TDate.Enabled = mode
            ied_Tekiyo1.Enabled = mode
            ied_Tekiyo2.Enabled = mode
            ied_Tekiyo3.Enabled = mode
            ied_Tekiyo4.Enabled = mode
            ied_Tekiyo5.Enabled = mode
            ied_Tekiyo6.Enabled = mode
            ied_Tekiyo7.Enabled = mode
            ied_Tekiyo8.Enabled = mode
            ied_Tekiyo9.Enabled = mode
            ied_Tekiyo10.Enabled = mode
            ied_Tekiyo11.Enabled = mode
            ied_Tekiyo12.Enabled = mode
            ied_Tekiyo13.Enabled = mode
            ied_Tekiyo14.Enabled = mode
            ied_Tekiyo15.Enabled = mode
            ied_Tekiyo16.Enabled = mode
            ied_Tekiyo17.Enabled = mode
            ied_Tekiyo18.Enabled = mode
            ied_Tekiyo19.Enabled = mode
            ied_Tekiyo20.Enabled = mode
            inm_Tokutei1.Enabled = mode
            inm_Tokutei2.Enabled = mode
            inm_Tokutei3.Enabled = mode
            inm_Tokutei4.Enabled = mode
            inm_Tokutei5.Enabled = mode
            ' Passing True here enables all three public-expense boxes, including any that
            ' SetDisplayHeader disabled for a missing law number or a non-urgent service.
            inm_TokuteiKouhi1.Enabled = mode
            inm_TokuteiKouhi2.Enabled = mode
            inm_TokuteiKouhi3.Enabled = mode
        Else
            grp_Info.Enabled = mode
            grp_Other.Enabled = mode
            grp_Kinkyu.Enabled = mode
            grp_Tokutei.Enabled = mode
            grp_Code.Enabled = mode
        End If

    End Sub

#End Region

#Region "終了処理"
    ''' <summary>
    ''' Returns cancelFlag as is; nothing in this method changes it.
    ''' </summary>
    Public Function IsCancel() As Boolean
        Return cancelFlag
    End Function

#End Region

    ''' <summary>
    ''' One handler serves 25 text boxes: the twenty Tekiyo lines, the three Syoubyou boxes and both
    ''' medical boxes.
    ''' </summary>
    Private Sub ied_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ied_Tekiyo20.Leave, ied_Tekiyo19.Leave, ied_Tekiyo18.Leave, ied_Tekiyo17.Leave, _
            ied_Tekiyo16.Leave, ied_Tekiyo15.Leave, ied_Tekiyo14.Leave, ied_Tekiyo12.Leave, ied_Tekiyo13.Leave, _
            ied_Tekiyo11.Leave, ied_Tekiyo10.Leave, ied_Tekiyo9.Leave, ied_Tekiyo8.Leave, ied_Tekiyo6.Leave, _
            ied_Tekiyo7.Leave, ied_Tekiyo5.Leave, ied_Tekiyo4.Leave, ied_Tekiyo3.Leave, ied_Tekiyo2.Leave, ied_Tekiyo1.Leave, _
            ied_Syoubyou3.Leave, ied_Syoubyou2.Leave, ied_Syoubyou1.Leave, ied_TMedical.Leave, ied_OMedical.Leave

        ' The control losing focus is passed as sender, so the check applies to whichever of these
        ' boxes was just left.
        UIDataValidator.CheckUnicodeCharacterInclude(sender)

    End Sub

End Class
End Namespace
