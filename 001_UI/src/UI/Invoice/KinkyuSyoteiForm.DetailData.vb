' Moves the emergency treatment detail entries between the form's controls and a
' RecuperationEmergencySyoteiDetail object, and checks the form's totals before they are accepted.
' AssembleMeisaiData reads the controls into the object returned by GetDisplayMeisaiObj, and
' SetMeisaiData writes such an object back into the same controls, so the two must cover the same
' fields in the same slots. IsMeisaiNothing reports whether every detail control is blank.
' CheckSyuyakuData first resets every control's background to white, then marks offending fields
' pink and throws InvalidDataException with a message code at the first failed check.
' IsOnlyLifePublicExpense and IsDoubleLifePublicExpense count the public expense slots whose law
' number is "12" or "54".
Imports Business.Invoice
Imports Util

Namespace UI.Invoice
''' <summary>
''' KinkyuSyoteiForm
''' </summary>
''' <remarks></remarks>
Partial Public Class KinkyuSyoteiForm
    Inherits System.Windows.Forms.Form

#Region "変数定義"

#End Region

#Region "明細データチェック＆取得"

    ''' <summary>
    ''' 詳細：明細が１件も入力されていないかどうかを判定する
    ''' </summary>
    ''' <returns>True:入力全項目空 False:空項目なし</returns>
    ''' <remarks></remarks>
    Private Function IsMeisaiNothing() As Boolean

        '空であればTrue
        '空でなければFalse
        If ied_Syoubyou1.Text.Trim = String.Empty AndAlso _
           ied_Syoubyou2.Text.Trim = String.Empty AndAlso _
           ied_Syoubyou3.Text.Trim = String.Empty AndAlso _
           ied_ShoteSyoubyou1.Text.Trim = String.Empty AndAlso _
           ied_ShoteSyoubyou2.Text.Trim = String.Empty AndAlso _
           ied_ShoteSyoubyou3.Text.Trim = String.Empty AndAlso _
           idt_CDate1.DominicalDate = String.Empty AndAlso _
           idt_CDate2.DominicalDate = String.Empty AndAlso _
           idt_CDate3.DominicalDate = String.Empty AndAlso _
           idt_ShoteCDate1.DominicalDate = String.Empty AndAlso _
           idt_ShoteCDate2.DominicalDate = String.Empty AndAlso _
           idt_ShoteCDate3.DominicalDate = String.Empty AndAlso _
           ied_Tekiyo1.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo2.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo3.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo4.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo5.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo6.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo7.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo8.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo9.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo10.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo11.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo12.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo13.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo14.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo15.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo16.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo17.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo18.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo19.Text.Trim = String.Empty AndAlso _
           ied_Tekiyo20.Text.Trim = String.Empty AndAlso _
           ied_OMedical.Text.Trim = String.Empty AndAlso _
           inm_ODate.Text.Trim = String.Empty AndAlso _
           ied_TMedical.Text.Trim = String.Empty AndAlso _
           inm_TDate.Text.Trim = String.Empty Then Return True

        ' Reached when even one of the 36 checked controls has content. Text boxes are trimmed
        ' first, so a box holding only spaces still counts as blank. Date controls are tested on
        ' DominicalDate without trimming.
        Return False
    End Function

    ''' <summary>
    ''' 詳細：画面で入力されている明細内容をBusinessオブジェクトへ反映する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function AssembleMeisaiData() As [TO].RecuperationEmergencySyoteiDetail

        ' The object comes from GetDisplayMeisaiObj, so any field not overwritten below keeps the
        ' value that call gave it. Each setter takes a slot number, and these slots must match the
        ' ones read back in SetMeisaiData.
        Dim detail As [TO].RecuperationEmergencySyoteiDetail = GetDisplayMeisaiObj()

        '施術傷病名
        detail.SetSyoteiWoundName(ied_ShoteSyoubyou1.Text, 1)
        detail.SetSyoteiWoundName(ied_ShoteSyoubyou2.Text, 2)
        detail.SetSyoteiWoundName(ied_ShoteSyoubyou3.Text, 3)

        '施術開始日
        If Not String.IsNullOrEmpty(idt_ShoteCDate1.DominicalDate) Then
            detail.SetSyoteiStartDate(DateUtil.ToDominicalDate(idt_ShoteCDate1.JapaneseDate), 1)
        Else
            detail.SetSyoteiStartDate(String.Empty, 1)
        End If
        If Not String.IsNullOrEmpty(idt_ShoteCDate2.DominicalDate) Then
            detail.SetSyoteiStartDate(DateUtil.ToDominicalDate(idt_ShoteCDate2.JapaneseDate), 2)
        Else
            detail.SetSyoteiStartDate(String.Empty, 2)
        End If
        If Not String.IsNullOrEmpty(idt_ShoteCDate3.DominicalDate) Then
            detail.SetSyoteiStartDate(DateUtil.ToDominicalDate(idt_ShoteCDate3.JapaneseDate), 3)
        Else
            detail.SetSyoteiStartDate(String.Empty, 3)
        End If

        '傷病名
        detail.SetWoundName(ied_Syoubyou1.Text, 1)
        detail.SetWoundName(ied_Syoubyou2.Text, 2)
        detail.SetWoundName(ied_Syoubyou3.Text, 3)

        '初検年月日
        If Not String.IsNullOrEmpty(idt_CDate1.DominicalDate) Then
            ' Same empty-or-convert pattern as the treatment start dates, applied to the
            ' first-examination dates in slots 1 to 3.
            detail.SetStartDate(DateUtil.ToDominicalDate(idt_CDate1.JapaneseDate), 1)
        Else
            detail.SetStartDate(String.Empty, 1)
        End If
        If Not String.IsNullOrEmpty(idt_CDate2.DominicalDate) Then
            detail.SetStartDate(DateUtil.ToDominicalDate(idt_CDate2.JapaneseDate), 2)
        Else
            detail.SetStartDate(String.Empty, 2)
        End If
        If Not String.IsNullOrEmpty(idt_CDate3.DominicalDate) Then
            detail.SetStartDate(DateUtil.ToDominicalDate(idt_CDate3.JapaneseDate), 3)
        Else
            detail.SetStartDate(String.Empty, 3)
        End If

        '摘要
        detail.SetRecapitulation(ied_Tekiyo1.Text, 1)
        ' The 20 summary lines map one to one onto slots 1 to 20. The text is passed untrimmed, so
        ' leading and trailing spaces are kept.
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
        ' Slot 20 is the last summary line; SetMeisaiData reads the same 20 slots back.
        detail.SetRecapitulation(ied_Tekiyo20.Text, 20)

        '往診医療機関名
        detail.SetHouseCallMedicalInstitutionName(ied_OMedical.Text)

        '往診日数
        detail.SetHouseCallDays(CShort(IIf(inm_ODate.Text = "", Nothing, inm_ODate.Value)))

        '入院医療機関名
        detail.SetMedicalInstitutionHospitalName(ied_TMedical.Text)

        '入院日数
        detail.SetHospitalDays(CShort(IIf(inm_TDate.Text = "", Nothing, inm_TDate.Value)))

        ' Both day counts above go through CShort. An empty text gives IIf's Nothing, which CShort
        ' turns into 0. IIf evaluates both branches, so Value is read even when the text is empty.
        Return detail

    End Function

    ''' <summary>
    ''' 詳細：明細出力項目をコントロールへセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetMeisaiData(ByVal detail As [TO].RecuperationEmergencySyoteiDetail)

        '施術傷病名
        ied_ShoteSyoubyou1.Text = detail.GetSyoteiWoundName(1)
        ' Reverse of AssembleMeisaiData: each slot read here is written back to the control it
        ' came from.
        ied_ShoteSyoubyou2.Text = detail.GetSyoteiWoundName(2)
        ied_ShoteSyoubyou3.Text = detail.GetSyoteiWoundName(3)

        ''施術開始日
        If detail.GetSyoteiStartDate(1).Equals(String.Empty) Then
            ' A stored empty string clears the control and sets its Gengou combo to index 1. Any
            ' other value is converted by DateUtil.ToJapaneseDate and assigned through
            ' JapaneseDate.
            idt_ShoteCDate1.DominicalDate = String.Empty
            idt_ShoteCDate1.Gengou.SelectedIndex = 1
        Else
            idt_ShoteCDate1.JapaneseDate = DateUtil.ToJapaneseDate(detail.GetSyoteiStartDate(1))
        End If
        If detail.GetSyoteiStartDate(2).Equals(String.Empty) Then
            idt_ShoteCDate2.DominicalDate = String.Empty
            idt_ShoteCDate2.Gengou.SelectedIndex = 1
        Else
            idt_ShoteCDate2.JapaneseDate = DateUtil.ToJapaneseDate(detail.GetSyoteiStartDate(2))
        End If
        If detail.GetSyoteiStartDate(3).Equals(String.Empty) Then
            idt_ShoteCDate3.DominicalDate = String.Empty
            idt_ShoteCDate3.Gengou.SelectedIndex = 1
        Else
            idt_ShoteCDate3.JapaneseDate = DateUtil.ToJapaneseDate(detail.GetSyoteiStartDate(3))
        End If

        '傷病名
        ied_Syoubyou1.Text = detail.GetWoundName(1)
        ied_Syoubyou2.Text = detail.GetWoundName(2)
        ied_Syoubyou3.Text = detail.GetWoundName(3)

        '初検年月日
        If detail.GetStartDate(1).Equals(String.Empty) Then
            ' Same empty-or-convert pattern for the first-examination dates.
            idt_CDate1.DominicalDate = String.Empty
            idt_CDate1.Gengou.SelectedIndex = 1
        Else
            idt_CDate1.JapaneseDate = DateUtil.ToJapaneseDate(detail.GetStartDate(1))
        End If
        If detail.GetStartDate(2).Equals(String.Empty) Then
            idt_CDate2.DominicalDate = String.Empty
            idt_CDate2.Gengou.SelectedIndex = 1
        Else
            idt_CDate2.JapaneseDate = DateUtil.ToJapaneseDate(detail.GetStartDate(2))
        End If
        If detail.GetStartDate(3).Equals(String.Empty) Then
            idt_CDate3.DominicalDate = String.Empty
            idt_CDate3.Gengou.SelectedIndex = 1
        Else
            idt_CDate3.JapaneseDate = DateUtil.ToJapaneseDate(detail.GetStartDate(3))
        End If

        '摘要
        ied_Tekiyo1.Text = detail.GetRecapitulation(1)
        ' Summary slots 1 to 20 go back into ied_Tekiyo1 to ied_Tekiyo20 in order.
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

        '往診医療機関名
        If detail.GetHouseCallMedicalInstitutionName().Equals(String.Empty) Then
            ' The day count is shown only when the institution name is non-empty. For example, a
            ' stored name of "" with 3 days leaves both boxes blank, so the next
            ' AssembleMeisaiData stores 0 days.
            ied_OMedical.Text = String.Empty

            '往診日数
            inm_ODate.Text = Nothing
        Else
            ied_OMedical.Text = detail.GetHouseCallMedicalInstitutionName()

            '往診日数
            inm_ODate.Text = detail.GetHouseCallDays().ToString()
        End If

        ''入院医療機関名
        If detail.GetMedicalInstitutionHospitalName().Equals(String.Empty) Then
            ' Same rule for hospital stays: an empty hospital name also clears the day count.
            ied_TMedical.Text = String.Empty

            ''入院日数
            inm_TDate.Text = Nothing
        Else
            ied_TMedical.Text = detail.GetMedicalInstitutionHospitalName()

            ''入院日数
            inm_TDate.Text = detail.GetHospitalDays().ToString()
        End If

    End Sub

    ''' <summary>
    ''' 各種必須チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckSyuyakuData()

        ' Every control starts white, so only the field that fails the check below stays pink. The
        ' checks run in order, and the first failure throws and ends the method.
        SetAllControlBackColor(Color.White)

        ' Both totals are computed once and reused by every comparison below.
        Dim treatmentTotal As Long = GetTreatmentTotal()    '療養費合計
        Dim expenseTotal As Long = GetExpenseTotal()        '請求金額合計

        '療養費合計＞999,999
        If treatmentTotal > TreatmentTotalMax Then
            ' All five Tokutei amount fields are marked pink together, because the excess is in
            ' their combined total rather than in one field. Focus goes to inm_Tokutei1 through
            ' the exception.
            inm_Tokutei1.BackColor = Color.Pink
            inm_Tokutei2.BackColor = Color.Pink
            inm_Tokutei3.BackColor = Color.Pink
            inm_Tokutei4.BackColor = Color.Pink
            inm_Tokutei5.BackColor = Color.Pink
            Throw New InvalidDataException("WKW039", inm_Tokutei1)
        End If
        ' The total check passed, so the five fields go back to white.
        inm_Tokutei1.BackColor = Color.White
        inm_Tokutei2.BackColor = Color.White
        inm_Tokutei3.BackColor = Color.White
        inm_Tokutei4.BackColor = Color.White
        inm_Tokutei5.BackColor = Color.White

        '特定財源負担額１＞療養費合計
        If inm_TokuteiKouhi1.Enabled AndAlso Convert.ToInt64(inm_TokuteiKouhi1.Value) > treatmentTotal Then
            ' Only an enabled burden field is compared. Convert.ToInt64 of a null Value gives 0,
            ' which never exceeds a non-negative total. For example, a treatment total of 5,000
            ' with 6,000 entered fails here with WKW024.
            inm_TokuteiKouhi1.BackColor = Color.Pink
            Throw New InvalidDataException("WKW024", inm_TokuteiKouhi1)
        End If

        '特定財源負担額２＞療養費合計
        If inm_TokuteiKouhi2.Enabled AndAlso Convert.ToInt64(inm_TokuteiKouhi2.Value) > treatmentTotal Then
            ' Same rule and message code as the first burden field, for the second slot.
            inm_TokuteiKouhi2.BackColor = Color.Pink
            Throw New InvalidDataException("WKW024", inm_TokuteiKouhi2)
        End If

        '特定財源負担額３＞療養費合計
        If inm_TokuteiKouhi3.Enabled AndAlso Convert.ToInt64(inm_TokuteiKouhi3.Value) > treatmentTotal Then
            ' Same rule and message code, for the third slot.
            inm_TokuteiKouhi3.BackColor = Color.Pink
            Throw New InvalidDataException("WKW024", inm_TokuteiKouhi3)
        End If

        '２公の法別入力したら
        '療養費総額＝特定財源の法適応の請求金額
        If IsDoubleLifePublicExpense() AndAlso _
           Not treatmentTotal.Equals(expenseTotal) Then

            '警告対象項目を選択する
            If inm_TokuteiKouhi1.Enabled Then
                ' Only enabled fields whose label reads "法：12" or "法：54" are highlighted. For
                ' example, with two such slots, a treatment total of 10,000 and a billed total of
                ' 9,000, both matching fields turn pink. WKN128 is then thrown without a control
                ' to focus.
                If lbl_Kouhi1.Text.Equals("法：12") OrElse _
                   lbl_Kouhi1.Text.Equals("法：54") Then
                    inm_TokuteiKouhi1.BackColor = Color.Pink
                End If
            End If
            ' Same label test for the second slot.
            If inm_TokuteiKouhi2.Enabled Then
                If lbl_Kouhi2.Text.Equals("法：12") OrElse _
                   lbl_Kouhi2.Text.Equals("法：54") Then
                    inm_TokuteiKouhi2.BackColor = Color.Pink
                End If
            End If
            ' Same label test for the third slot.
            If inm_TokuteiKouhi3.Enabled Then
                If lbl_Kouhi3.Text.Equals("法：12") OrElse _
                   lbl_Kouhi3.Text.Equals("法：54") Then
                    inm_TokuteiKouhi3.BackColor = Color.Pink
                End If
            End If
            '入力エラー
            Throw New InvalidDataException("WKN128")
        End If

    End Sub

    ''' <summary>
    ''' 生保単一かチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsOnlyLifePublicExpense() As Boolean
        ' Without the user's IsLifeInsurance flag the answer is False, whatever law numbers are
        ' set.
        If Me.styleInvoice.GetBasicInfo.GetUser().IsLifeInsurance Then
            Dim cnt As Integer = 0
            ' Visits every public expense slot from 1 to PublicExpenseMaxCount and counts those
            ' whose law number is "12" or "54".
            For lngI As Short = 1 To [TO].DetailInfo.PublicExpenseMaxCount
                If Me.styleInvoice.GetBasicInfo.GetLawNo(lngI).Equals("12") OrElse _
                 Me.styleInvoice.GetBasicInfo.GetLawNo(lngI).Equals("54") Then
                    cnt = cnt + 1
                End If
            Next

            ' Exactly one match gives True. Zero matches, or two or more, give False.
            If cnt = 1 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 生保二項目かチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsDoubleLifePublicExpense() As Boolean
        ' Same gate and counting loop as IsOnlyLifePublicExpense, but the result is True for a
        ' count above one. CheckSyuyakuData uses this result to require the treatment total to
        ' equal the billed total.
        If Me.styleInvoice.GetBasicInfo.GetUser().IsLifeInsurance Then
            Dim cnt As Integer = 0
            For lngI As Short = 1 To [TO].DetailInfo.PublicExpenseMaxCount
                If Me.styleInvoice.GetBasicInfo.GetLawNo(lngI).Equals("12") OrElse _
                 Me.styleInvoice.GetBasicInfo.GetLawNo(lngI).Equals("54") Then
                    cnt = cnt + 1
                End If
            Next

            ' For example, slots holding "12", "54" and "" give a count of 2, so the result is
            ' True.
            If cnt > 1 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
#End Region

End Class
End Namespace
