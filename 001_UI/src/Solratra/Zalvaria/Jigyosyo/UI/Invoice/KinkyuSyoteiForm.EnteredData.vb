Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Util


Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class KinkyuSyoteiForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only when all 36 detail inputs are blank: six wound names, six date controls,
    ''' twenty summary lines and the two institution/day pairs.
    ''' </summary>
    Private Function IsMeisaiNothing() As Boolean

        ' Text fields are trimmed, so a field holding only spaces counts as blank. AndAlso stops
        ' at the first filled field, and the method then returns False.
        If ied_Syoubyou1.Text.Trim = String.Empty _
            AndAlso ied_Syoubyou2.Text.Trim = String.Empty _
            AndAlso ied_Syoubyou3.Text.Trim = String.Empty _
            AndAlso ied_ShoteSyoubyou1.Text.Trim = String.Empty _
            AndAlso ied_ShoteSyoubyou2.Text.Trim = String.Empty _
            AndAlso ied_ShoteSyoubyou3.Text.Trim = String.Empty _
            AndAlso idt_CDate1.Value.Equals(Nothing) _
            AndAlso idt_CDate2.Value.Equals(Nothing) _
            AndAlso idt_CDate3.Value.Equals(Nothing) _
            AndAlso idt_ShoteCDate1.Value.Equals(Nothing) _
            AndAlso idt_ShoteCDate2.Value.Equals(Nothing) _
            AndAlso idt_ShoteCDate3.Value.Equals(Nothing) _
            AndAlso ied_Tekiyo1.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo2.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo3.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo4.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo5.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo6.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo7.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo8.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo9.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo10.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo11.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo12.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo13.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo14.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo15.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo16.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo17.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo18.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo19.Text.Trim = String.Empty _
            AndAlso ied_Tekiyo20.Text.Trim = String.Empty _
            AndAlso ied_OMedical.Text.Trim = String.Empty _
            AndAlso inm_ODate.Text.Trim = String.Empty _
            AndAlso ied_TMedical.Text.Trim = String.Empty _
            AndAlso inm_TDate.Text.Trim = String.Empty _
        Then
            Return True

        End If
        Return False
    End Function


    Private Function AssembleMeisaiData() As RecuperationEmergencySyoteiDetail
        ' Starts from the object returned by GetDisplayMeisaiObj, so any member not set below
        ' keeps its value from that object. Every slot handled here is overwritten, and blank
        ' controls overwrite it with empty values.
        Dim detail As RecuperationEmergencySyoteiDetail = GetDisplayMeisaiObj()

        '所定
        detail.SetSyoteiWoundName(ied_ShoteSyoubyou1.Text, 1)
        detail.SetSyoteiWoundName(ied_ShoteSyoubyou2.Text, 2)
        detail.SetSyoteiWoundName(ied_ShoteSyoubyou3.Text, 3)

        ' An empty date control stores String.Empty for that slot instead of converting its text,
        ' so the slot is cleared rather than left unchanged. The same rule applies to all six date
        ' slots.
        If Not idt_ShoteCDate1.Value Is Nothing Then
            detail.SetSyoteiStartDate(DateUtil.ToDominicalDate(idt_ShoteCDate1.Text), 1)
        Else
            detail.SetSyoteiStartDate(String.Empty, 1)
        End If
        If Not idt_ShoteCDate2.Value Is Nothing Then
            detail.SetSyoteiStartDate(DateUtil.ToDominicalDate(idt_ShoteCDate2.Text), 2)
        Else
            detail.SetSyoteiStartDate(String.Empty, 2)
        End If
        If Not idt_ShoteCDate3.Value Is Nothing Then
            detail.SetSyoteiStartDate(DateUtil.ToDominicalDate(idt_ShoteCDate3.Text), 3)
        Else
            detail.SetSyoteiStartDate(String.Empty, 3)
        End If

        '明細部
        detail.SetWoundName(ied_Syoubyou1.Text, 1)
        detail.SetWoundName(ied_Syoubyou2.Text, 2)
        detail.SetWoundName(ied_Syoubyou3.Text, 3)
        If Not idt_CDate1.Value Is Nothing Then
            detail.SetStartDate(DateUtil.ToDominicalDate(idt_CDate1.Text), 1)
        Else
            detail.SetStartDate(String.Empty, 1)
        End If
        If Not idt_CDate2.Value Is Nothing Then
            detail.SetStartDate(DateUtil.ToDominicalDate(idt_CDate2.Text), 2)
        Else
            detail.SetStartDate(String.Empty, 2)
        End If
        If Not idt_CDate3.Value Is Nothing Then
            detail.SetStartDate(DateUtil.ToDominicalDate(idt_CDate3.Text), 3)
        Else
            detail.SetStartDate(String.Empty, 3)
        End If

        ' The twenty summary lines map one-to-one onto indices 1 to 20. SetMeisaiData reads them
        ' back with the same indices, so a slot number must change in both places together.
        detail.SetRecapitulation(ied_Tekiyo1.Text, 1)
        detail.SetRecapitulation(ied_Tekiyo2.Text, 2)
        detail.SetRecapitulation(ied_Tekiyo3.Text, 3)
        detail.SetRecapitulation(ied_Tekiyo4.Text, 4)
        detail.SetRecapitulation(ied_Tekiyo5.Text, 5)
        detail.SetRecapitulation(ied_Tekiyo6.Text, 6)
        detail.SetRecapitulation(ied_Tekiyo7.Text, 7)
        detail.SetRecapitulation(ied_Tekiyo8.Text, 8)
        detail.SetRecapitulation(ied_Tekiyo9.Text, 9)
        detail.SetRecapitulation(ied_Tekiyo10.Text, 10)
        detail.SetRecapitulation(ied_Tekiyo11.Text, 11)
        detail.SetRecapitulation(ied_Tekiyo12.Text, 12)
        detail.SetRecapitulation(ied_Tekiyo13.Text, 13)
        detail.SetRecapitulation(ied_Tekiyo14.Text, 14)
        detail.SetRecapitulation(ied_Tekiyo15.Text, 15)
        detail.SetRecapitulation(ied_Tekiyo16.Text, 16)
        detail.SetRecapitulation(ied_Tekiyo17.Text, 17)
        detail.SetRecapitulation(ied_Tekiyo18.Text, 18)
        detail.SetRecapitulation(ied_Tekiyo19.Text, 19)
        detail.SetRecapitulation(ied_Tekiyo20.Text, 20)

        detail.SetHouseCallMedicalInstitutionName(ied_OMedical.Text)
        ' IIf always evaluates both branches, so inm_ODate.Value is read even when the text is
        ' blank. A blank field passes Nothing and a filled one passes the control's value.
        detail.SetHouseCallDays(IIf(inm_ODate.Text = "", Nothing, inm_ODate.Value))
        detail.SetMedicalInstitutionHospitalName(ied_TMedical.Text)
        detail.SetHospitalDays(IIf(inm_TDate.Text = "", Nothing, inm_TDate.Value))

        Return detail
    End Function

    '明細データをセット
    Private Sub SetMeisaiData(ByVal detail As RecuperationEmergencySyoteiDetail)
        '所定
        ied_ShoteSyoubyou1.Text = detail.GetSyoteiWoundName(1)
        ied_ShoteSyoubyou2.Text = detail.GetSyoteiWoundName(2)
        ied_ShoteSyoubyou3.Text = detail.GetSyoteiWoundName(3)

        idt_ShoteCDate1.Text = DateUtil.ToJapaneseDate(detail.GetSyoteiStartDate(1))
        idt_ShoteCDate2.Text = DateUtil.ToJapaneseDate(detail.GetSyoteiStartDate(2))
        idt_ShoteCDate3.Text = DateUtil.ToJapaneseDate(detail.GetSyoteiStartDate(3))

        ied_Syoubyou1.Text = detail.GetWoundName(1)
        ied_Syoubyou2.Text = detail.GetWoundName(2)
        ied_Syoubyou3.Text = detail.GetWoundName(3)

        idt_CDate1.Text = DateUtil.ToJapaneseDate(detail.GetStartDate(1))
        idt_CDate2.Text = DateUtil.ToJapaneseDate(detail.GetStartDate(2))
        idt_CDate3.Text = DateUtil.ToJapaneseDate(detail.GetStartDate(3))

        ied_Tekiyo1.Text = detail.GetRecapitulation(1)
        ied_Tekiyo2.Text = detail.GetRecapitulation(2)
        ied_Tekiyo3.Text = detail.GetRecapitulation(3)
        ied_Tekiyo4.Text = detail.GetRecapitulation(4)
        ied_Tekiyo5.Text = detail.GetRecapitulation(5)
        ied_Tekiyo6.Text = detail.GetRecapitulation(6)
        ied_Tekiyo7.Text = detail.GetRecapitulation(7)
        ied_Tekiyo8.Text = detail.GetRecapitulation(8)
        ied_Tekiyo9.Text = detail.GetRecapitulation(9)
        ied_Tekiyo10.Text = detail.GetRecapitulation(10)
        ied_Tekiyo11.Text = detail.GetRecapitulation(11)
        ied_Tekiyo12.Text = detail.GetRecapitulation(12)
        ied_Tekiyo13.Text = detail.GetRecapitulation(13)
        ied_Tekiyo14.Text = detail.GetRecapitulation(14)
        ied_Tekiyo15.Text = detail.GetRecapitulation(15)
        ied_Tekiyo16.Text = detail.GetRecapitulation(16)
        ied_Tekiyo17.Text = detail.GetRecapitulation(17)
        ied_Tekiyo18.Text = detail.GetRecapitulation(18)
        ied_Tekiyo19.Text = detail.GetRecapitulation(19)
        ied_Tekiyo20.Text = detail.GetRecapitulation(20)
        ' nullValue is never assigned, so it has no value, and assigning it empties a numeric day
        ' control.
        Dim nullValue As System.Nullable(Of Decimal)
        ' The day count is shown only when the matching institution name is non-empty. For
        ' example, a stored name of "" with 5 house-call days leaves both ied_OMedical and
        ' inm_ODate empty.
        If detail.GetHouseCallMedicalInstitutionName.Equals(String.Empty) Then
            ied_OMedical.Text = String.Empty
            inm_ODate.Value = nullValue
        Else
            ied_OMedical.Text = detail.GetHouseCallMedicalInstitutionName
            ' CDec converts the stored day count to the Decimal type the numeric control takes.
            inm_ODate.Value = CDec(detail.GetHouseCallDays)
        End If
        If detail.GetMedicalInstitutionHospitalName.Equals(String.Empty) Then
            ied_TMedical.Text = String.Empty
            inm_TDate.Value = nullValue
        Else
            ied_TMedical.Text = detail.GetMedicalInstitutionHospitalName
            inm_TDate.Value = CDec(detail.GetHospitalDays)
        End If

    End Sub


    '明細データ合計チェック
    Private Sub CheckSyuyakuData()

        ' Resetting every control to white first keeps pink marks from an earlier failed check
        ' from lingering.
        SetAllControlBackColor(Drawing.Color.White)

        Dim syuyakuTokuteiTotal As Long = GetTreatmentTotal()
        Dim syuyakuKohiTotal As Long = GetExpenseTotal()
        ' A total above TreatmentTotalMax marks all five unit fields pink. It then throws W039
        ' with inm_Tokutei1 as the control and skips the checks below.
        If syuyakuTokuteiTotal > TreatmentTotalMax Then
            inm_Tokutei1.BackColor = Drawing.Color.Pink
            inm_Tokutei2.BackColor = Drawing.Color.Pink
            inm_Tokutei3.BackColor = Drawing.Color.Pink
            inm_Tokutei4.BackColor = Drawing.Color.Pink
            inm_Tokutei5.BackColor = Drawing.Color.Pink
            Throw New InvalidDataException("W039", inm_Tokutei1)
        End If
        ' Reached only when the total is within the limit, so the five unit fields are cleared of
        ' pink.
        inm_Tokutei1.BackColor = Drawing.Color.White
        inm_Tokutei2.BackColor = Drawing.Color.White
        inm_Tokutei3.BackColor = Drawing.Color.White
        inm_Tokutei4.BackColor = Drawing.Color.White
        inm_Tokutei5.BackColor = Drawing.Color.White

        ' Each enabled public-expense field may not exceed the treatment total, and disabled
        ' fields are skipped. The fields are checked in the order 1, 2, 3, so only the first
        ' offender is marked and reported. For example, a total of 1200 with field 1 at 1300
        ' throws W024 on inm_TokuteiKouhi1.
        If inm_TokuteiKouhi1.Enabled AndAlso CType(inm_TokuteiKouhi1.Value, Long) > syuyakuTokuteiTotal Then
            inm_TokuteiKouhi1.BackColor = Drawing.Color.Pink
            Throw New InvalidDataException("W024", inm_TokuteiKouhi1)
        End If

        If inm_TokuteiKouhi2.Enabled AndAlso CType(inm_TokuteiKouhi2.Value, Long) > syuyakuTokuteiTotal Then
            inm_TokuteiKouhi2.BackColor = Drawing.Color.Pink
            Throw New InvalidDataException("W024", inm_TokuteiKouhi2)
        End If

        If inm_TokuteiKouhi3.Enabled AndAlso CType(inm_TokuteiKouhi3.Value, Long) > syuyakuTokuteiTotal Then
            inm_TokuteiKouhi3.BackColor = Drawing.Color.Pink
            Throw New InvalidDataException("W024", inm_TokuteiKouhi3)
        End If

        ' With two law numbers of "12", the expense total must equal the treatment total exactly.
        ' For example, a treatment total of 1000 against an expense total of 900 marks fields 1
        ' and 2 pink and throws N128.
        If IsDoubleLifePublicExpense() Then
            If syuyakuTokuteiTotal.Equals(syuyakuKohiTotal) = False Then
                inm_TokuteiKouhi1.BackColor = Drawing.Color.Pink
                inm_TokuteiKouhi2.BackColor = Drawing.Color.Pink
                Throw New InvalidDataException("N128", inm_TokuteiKouhi1)
            End If
        End If
    End Sub

    '生保で公費がないか
    Private Function IsOnlyLifePublicExpense() As Boolean

        ' True only when the user IsLifeInsurance, law number 1 is "12", and law numbers 2 and 3
        ' are empty.
        If styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance( _
            ) AndAlso styleInvoice.GetBasicInfo.GetLawNo(1).Equals("12") _
            AndAlso styleInvoice.GetBasicInfo.GetLawNo(2).Equals(String.Empty) _
            AndAlso styleInvoice.GetBasicInfo.GetLawNo(3).Equals(String.Empty) Then

            Return True
        End If

        Return False

    End Function

    '生保で公費2つか
    Private Function IsDoubleLifePublicExpense() As Boolean

        ' Same test as IsOnlyLifePublicExpense, except that law number 2 must also be "12".
        If styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance( _
            ) AndAlso styleInvoice.GetBasicInfo.GetLawNo(1).Equals("12") _
            AndAlso styleInvoice.GetBasicInfo.GetLawNo(2).Equals("12") _
            AndAlso styleInvoice.GetBasicInfo.GetLawNo(3).Equals(String.Empty) Then

            Return True
        End If

        Return False
    End Function

    Private Sub SetRecuperationEmergency()
        ' Fills the invoice's existing RecuperationEmergencySyotei and hands it back through
        ' SetRecuperationEmergencySyotei at the end. A blank unit field is stored as Nothing
        ' rather than as the control's value.
        Dim recuperation As RecuperationEmergencySyotei = styleInvoice.GetRecuperationEmergencySyotei
        recuperation.SetRehabilitationUnits(IIf(inm_Tokutei1.Text = "", Nothing, inm_Tokutei1.Value))
        recuperation.SetTreatmentUnits(IIf(inm_Tokutei2.Text = "", Nothing, inm_Tokutei2.Value))
        recuperation.SetOperationUnits(IIf(inm_Tokutei3.Text = "", Nothing, inm_Tokutei3.Value))
        recuperation.SetAnesthetizingUnits(IIf(inm_Tokutei4.Text = "", Nothing, inm_Tokutei4.Value))
        recuperation.SetRadiationTherapyUnits(IIf(inm_Tokutei5.Text = "", Nothing, inm_Tokutei5.Value))
        ' The stored total comes from GetTreatmentTotal, the same source CheckSyuyakuData
        ' validates, so the saved total matches the checked one.
        Dim syuyakuTokuteiTotal As Long = GetTreatmentTotal()
        recuperation.SetTreatmentEmergencyTotal(syuyakuTokuteiTotal)

        '２７．１０．０９ 公費２の表示・タブ選択不具合 ----------------------------ここから）
        recuperation.SetPublicExpenseServiceUnits(IIf(inm_TokuteiKouhi1.Text = "", Nothing, inm_TokuteiKouhi1.Value), 1)
        recuperation.SetPublicExpenseServiceUnits(IIf(inm_TokuteiKouhi2.Text = "", Nothing, inm_TokuteiKouhi2.Value), 2)
        recuperation.SetPublicExpenseServiceUnits(IIf(inm_TokuteiKouhi3.Text = "", Nothing, inm_TokuteiKouhi3.Value), 3)
        '２７．１０．０９ 公費２の表示・タブ選択不具合 ----------------------------ここまで）
        styleInvoice.SetRecuperationEmergencySyotei(recuperation)
    End Sub

End Class
End Namespace
