' Handles paging, deletion, confirmation and cancellation for a form that edits the emergency
' detail records held by styleInvoice, one record per page, with currentIndex naming the page on
' screen and 0 meaning there is no record. Before it leaves a page or confirms, the form checks
' the controls, copies them into a detail object with AssembleMeisaiData and writes that object
' back with UpdateRecuperationEmergencyDetail. SetMeisaiData then loads the target record into the
' controls. Checks report a failure by throwing InvalidDataException with a message code and the
' offending control, which is painted pink. Each handler catches it, shows the message and focuses
' that control. Cancelling restores the saveRecuperation and saveDetailList backups.
Option Strict Off
Imports System.Text
Imports UI.Invoice
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Util

Namespace UI.Invoice
Partial Public Class KinkyuForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the record on the current page after the user confirms QKC012, then picks which page
    ''' to show next, or empties the screen when no records remain.
    ''' </summary>
    Private Sub btn_DeletePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                Handles btn_DeletePage.Click
        Try
            If MessageBoxViewer.ShowDialog("QKC012") = System.Windows.Forms.DialogResult.Yes Then
                Me.styleInvoice.RemoveRecuperationEmergencyDetail(Me.GetDisplayMeisaiObj())

                ' Pages are counted from 1 here. Example: with three records and page 3 shown, the
                ' list drops to 2 after the delete, so 3 > 2 and the index steps back to 2. If a
                ' middle page is deleted, the index stays the same and shows whatever record now
                ' sits at that position.
                If (Me.currentIndex > Me.styleInvoice.GetRecuperationEmergencyDetailList().Count) Then
                    Me.currentIndex -= 1
                End If

                If (Me.styleInvoice.GetRecuperationEmergencyDetailList().Count > 0) Then
                    Me.SetMeisaiData(Me.styleInvoice.GetRecuperationEmergencyDetail(Me.currentIndex))
                    Me.SetAllControlBackColor(Color.White)
                Else
                    ' With no records left, the index returns to the "no record" value 0, the
                    ' controls are cleared and then disabled.
                    currentIndex = 0
                    Me.ClearMeisaiData()
                    Me.ClearSyukeiData()
                    Me.SetAllControlMode(False)
                End If

                Me.SetDisplayPageNo()
                Me.SetPageBottonMode()
                Me.ied_Tekiyo1.Focus()

            End If

        Catch ioe As InvalidDataException
            MessageBoxViewer.ShowDialog(ioe.GetCode())
            If ioe.GetControl() IsNot Nothing Then
                ioe.GetControl().Focus()
            End If
        Catch ex As System.Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        Finally
            ' Finally runs on every path, including a declined dialog and after the catch blocks
            ' have focused a control, so focus always ends on ied_Syoubyou1.
            Me.ied_Syoubyou1.Focus()
        End Try
    End Sub

    Private Sub btn_BeforePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                Handles btn_BeforePage.Click
        ' The literal -1 becomes the Short parameter through implicit conversion, which Option
        ' Strict Off permits.
        Me.ChangePage(-1)
    End Sub

    Private Sub btn_NextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                Handles btn_NextPage.Click
        Me.ChangePage(1)
    End Sub

    ''' <summary>
    ''' Checks and saves the current page before moving. If any check throws, nothing is written and
    ''' currentIndex is left unchanged, so the user stays on the faulty page.
    ''' </summary>
    Private Sub ChangePage(ByVal relativeIndex As Short)
        Try
            '緊急請求書の一件目(0)の追加時は、入力が何もない状態で次のページへの移動を許可する
            'それ以外の場合、入力が何もないとワーニング
            If Me.currentIndex <> 0 AndAlso Me.IsMeisaiNothing() Then
                Me.SetAllControlBackColor(Color.White)
                ' An empty page is rejected except on page 0, which lets the first record be added
                ' from a blank screen.
                Throw New InvalidDataException("WKW023", ied_Syoubyou1)
            End If

            'チェック処理
            Me.CheckMeisaiData()

            '既存の緊急請求書(新規に追加された内容も含む)を更新する
            Dim updateDetail As RecuperationEmergencyDetail = Me.AssembleMeisaiData()
            ' The write-back must happen before currentIndex changes, because AssembleMeisaiData
            ' fills the object that GetDisplayMeisaiObj returns for the page being left.
            Me.styleInvoice.UpdateRecuperationEmergencyDetail(updateDetail)

            '次ページのインデックスを設定し、該当データをセットする
            Me.currentIndex += relativeIndex
            ' The relative step is added directly, so -1 and +1 move one page back or forward. The
            ' shown code does not clamp the result.
            Me.SetMeisaiData(Me.styleInvoice.GetRecuperationEmergencyDetail(Me.currentIndex))

            '画面のフォーマットを整える
            Me.SetDisplayPageNo()
            Me.SetPageBottonMode()
            lbl_Header1.Focus()
            ied_Syoubyou1.Focus()

        Catch ioe As InvalidDataException
            ' The error stays on screen, and focus moves to the control carried by the exception
            ' when it has one.
            MessageBoxViewer.ShowDialog(ioe.GetCode())
            If ioe.GetControl() IsNot Nothing Then
                ioe.GetControl().Focus()
            End If

        Catch ex As System.Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Confirms the whole emergency invoice. Page 0 removes it; any other page checks, saves and
    ''' recalculates totals before closing. kyufuwariaiVal is the fixed argument 1 passed to
    ''' CalcTradingVolumeTotal on both paths.
    ''' </summary>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                Handles btn_Kakutei.Click
        Try
            Dim kyufuwariaiVal As Short = 1

            '緊急請求書の一件目(0)の追加時は、入力が何もない状態で次のページへの移動を許可する
            'それ以外の場合、入力が何もないとワーニング
            If Me.currentIndex <> 0 AndAlso Me.IsMeisaiNothing() Then
                Me.SetAllControlBackColor(Color.White)
                Throw New InvalidDataException("WKW023", ied_Syoubyou1)
            End If

            ' Index 0 means no detail record was entered, so the emergency invoice is removed and
            ' totals are cleared and rebuilt without it.
            If Me.currentIndex = 0 Then
                '緊急請求書０件目なら緊急請求書削除
                Me.styleInvoice.RemoveRecuperationEmergencyInvoice()
                Me.styleInvoice.ClearTradingVolumeTotal()
                Me.styleInvoice.CalcTradingVolumeTotal(kyufuwariaiVal)
                Me.Close()
            Else
                'あはき画面データチェック
                Me.CheckSyuyakuData()
                'チェック処理
                Me.CheckMeisaiData()

                '既存の緊急請求書(新規に追加された内容も含む)を更新する
                Dim updateDetail As RecuperationEmergencyDetail = Me.AssembleMeisaiData()
                Me.styleInvoice.UpdateRecuperationEmergencyDetail(updateDetail)

                ' Totals are recalculated only after the current page is saved and
                ' SetRecuperationEmergency has run, so they include the latest edits.
                Me.SetRecuperationEmergency()
                Me.styleInvoice.CalcTradingVolumeTotal(kyufuwariaiVal)
                Me.Close()
            End If

            Me.ied_Syoubyou1.Focus()

        Catch ioe As InvalidDataException
            MessageBoxViewer.ShowDialog(ioe.GetCode())
            If ioe.GetControl() IsNot Nothing Then
                ioe.GetControl().Focus()
            End If

        Catch iex As InvoiceException
            ' For a failure whose message starts with [WKB047], every enabled public-expense
            ' amount whose slot 1–3 has a benefit rate of 100 is marked pink. Either way a warning
            ' is shown.
            If iex.Message.StartsWith("[WKB047]") Then
                If inm_TokuteiKouhi1.Enabled = True Then
                    If Me.styleInvoice.GetBasicInfo().GetBenefitRate(1) = 100 Then
                        Me.inm_TokuteiKouhi1.BackColor = Color.Pink
                    End If
                End If
                If inm_TokuteiKouhi2.Enabled = True Then
                    If Me.styleInvoice.GetBasicInfo().GetBenefitRate(2) = 100 Then
                        Me.inm_TokuteiKouhi2.BackColor = Color.Pink
                    End If
                End If
                If inm_TokuteiKouhi3.Enabled = True Then
                    If Me.styleInvoice.GetBasicInfo().GetBenefitRate(3) = 100 Then
                        Me.inm_TokuteiKouhi3.BackColor = Color.Pink
                    End If
                End If

                MessageBoxViewer.ShowWarningDialog(iex)
            Else
                MessageBoxViewer.ShowWarningDialog(iex)
            End If
            '失敗したら追加したはり請求書削除
            Me.styleInvoice.RemoveRecuperationEmergency()
            'バックアップをセットに戻す
            Me.styleInvoice.SetRecuperationEmergency(Me.saveRecuperation)
        Catch ex As System.Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub


	''' <summary>
	''' Closes the form without saving. In Reference mode it closes at once; otherwise it asks
	''' QKC002 first, and declining keeps the form open.
	''' </summary>
	Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
												Handles btn_Back.Click
		Try
			If Me.currentMode.Equals(PageMode.Reference) Then
				Me.cancelFlag = True
				Me.Close()
			ElseIf MessageBoxViewer.ShowDialog("QKC002").Equals(Windows.Forms.DialogResult.Yes) Then
				' Rollback order: drop the current emergency invoice, restore the saved header,
				' then re-add each saved detail in its saved order.
				Me.styleInvoice.RemoveRecuperationEmergencyInvoice()
				Me.styleInvoice.SetRecuperationEmergency(Me.saveRecuperation)

				' 緊急請求書明細退避リストから再設定
				For Each detail As RecuperationEmergencyDetail In Me.saveDetailList
					Me.styleInvoice.AddRecuperationEmergencyDetail(detail)
				Next

				' cancelFlag is set on both closing paths, so the flag separates a cancel from a
				' confirm.
				Me.cancelFlag = True
				Me.Close()
			End If
		Catch ioe As InvalidDataException
			MessageBoxViewer.ShowDialog(ioe.GetCode())
			If ioe.GetControl() IsNot Nothing Then
				ioe.GetControl().Focus()
			End If

		Catch ex As System.Exception
			MessageBoxViewer.ShowErrorDialog(ex)
		End Try
	End Sub

	''' <summary>
	''' データチェック処理（明細部分）
	''' </summary>
	''' <remarks></remarks>
	Private Sub CheckMeisaiData()
		' Every colour is reset first, so earlier pink marks vanish. Checks then run in order and
		' stop at the first failure with a throw.
		Me.SetAllControlBackColor(Color.White)

		Dim serviceYmD As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(Me.styleInvoice.GetServiceYmm), False)

		'負傷名欄に日付が記入されており、かつ日付部が未記入の場合
		'日付部のチェックは無くなったため、負傷名欄を未記入とした項目に関してはチェックを行わないように修正

		If Not String.IsNullOrEmpty(idt_CDate1.DominicalDate) Then
			' A start date later than the service month fails with WKW026. A blank date field is
			' skipped entirely.
			If serviceYmD < DateUtil.ToDominicalDate(idt_CDate1.JapaneseDate) Then
				idt_CDate1.ComboColor = Color.Pink
				Throw New InvalidDataException("WKW026", idt_CDate1)
			End If
			' A date that passes is set back to white.
			idt_CDate1.ComboColor = Color.White
		End If
		If Not String.IsNullOrEmpty(idt_CDate2.DominicalDate) Then
			If serviceYmD < DateUtil.ToDominicalDate(idt_CDate2.JapaneseDate) Then
				idt_CDate2.ComboColor = Color.Pink
				Throw New InvalidDataException("WKW026", idt_CDate2)
			End If
			idt_CDate2.ComboColor = Color.White
		End If
		If Not String.IsNullOrEmpty(idt_CDate3.DominicalDate) Then
			If serviceYmD < DateUtil.ToDominicalDate(idt_CDate3.JapaneseDate) Then
				idt_CDate3.ComboColor = Color.Pink
				Throw New InvalidDataException("WKW026", idt_CDate3)
			End If
			idt_CDate3.ComboColor = Color.White
		End If

		' Each name and day-count pair must be filled together. IIf evaluates both branches, and
		' CInt(Nothing) is 0, so a blank count counts as 0. Example: an empty name with 3 days
		' fails here on the name. A filled name with a blank count reads as 0 and fails on the
		' count below.
		If Me.ied_OMedical.Text.Trim.Equals(String.Empty) AndAlso _
			   CInt(IIf(Me.inm_ODate.Text = "", Nothing, Me.inm_ODate.Value)) <> 0 Then
			Me.ied_OMedical.BackColor = Color.Pink
			Throw New InvalidDataException("WKN001", Me.ied_OMedical)
		End If

		If Not Me.ied_OMedical.Text.Trim.Equals(String.Empty) AndAlso _
			   CInt(IIf(Me.inm_ODate.Text = "", Nothing, Me.inm_ODate.Value)) = 0 Then
			Me.inm_ODate.BackColor = Color.Pink
			Throw New InvalidDataException("WKN001", Me.inm_ODate)
		End If

		' The same pairing rule as above, for the second name and day-count pair.
		If Me.ied_TMedical.Text.Trim.Equals(String.Empty) AndAlso _
			   CInt(IIf(Me.inm_TDate.Text = "", Nothing, Me.inm_TDate.Value)) <> 0 Then
			Me.ied_TMedical.BackColor = Color.Pink
			Throw New InvalidDataException("WKN001", Me.ied_TMedical)
		End If

		If Not Me.ied_TMedical.Text.Trim.Equals(String.Empty) AndAlso _
			   CInt(IIf(Me.inm_TDate.Text = "", Nothing, Me.inm_TDate.Value)) = 0 Then
			Me.inm_TDate.BackColor = Color.Pink
			Throw New InvalidDataException("WKN001", Me.inm_TDate)
		End If

	End Sub

	''' <summary>
	''' 明細部が全て未入力かどうかチェックします
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function IsMeisaiNothing() As Boolean
		' Returns True only when all three names, all three start dates, all twenty summary lines
		' and both name and day pairs are blank. Text boxes are trimmed first; date fields are
		' compared as they are.
		Dim returnVal As Boolean
		If Me.ied_Syoubyou1.Text.Trim = String.Empty AndAlso _
				  Me.ied_Syoubyou2.Text.Trim = String.Empty AndAlso _
				  Me.ied_Syoubyou3.Text.Trim = String.Empty AndAlso idt_CDate1.DominicalDate = String.Empty AndAlso _
				  idt_CDate2.DominicalDate = String.Empty AndAlso idt_CDate3.DominicalDate = String.Empty AndAlso _
				  Me.ied_Tekiyo1.Text.Trim = String.Empty AndAlso Me.ied_Tekiyo2.Text.Trim = String.Empty AndAlso _
				  Me.ied_Tekiyo3.Text.Trim = String.Empty AndAlso Me.ied_Tekiyo4.Text.Trim = String.Empty AndAlso _
				  Me.ied_Tekiyo5.Text.Trim = String.Empty AndAlso Me.ied_Tekiyo6.Text.Trim = String.Empty AndAlso _
				  Me.ied_Tekiyo7.Text.Trim = String.Empty AndAlso Me.ied_Tekiyo8.Text.Trim = String.Empty AndAlso _
				  Me.ied_Tekiyo9.Text.Trim = String.Empty AndAlso Me.ied_Tekiyo10.Text.Trim = String.Empty AndAlso _
				  Me.ied_Tekiyo11.Text.Trim = String.Empty AndAlso Me.ied_Tekiyo12.Text.Trim = String.Empty AndAlso _
				  Me.ied_Tekiyo13.Text.Trim = String.Empty AndAlso Me.ied_Tekiyo14.Text.Trim = String.Empty AndAlso _
				  Me.ied_Tekiyo15.Text.Trim = String.Empty AndAlso Me.ied_Tekiyo16.Text.Trim = String.Empty AndAlso _
				  Me.ied_Tekiyo17.Text.Trim = String.Empty AndAlso Me.ied_Tekiyo18.Text.Trim = String.Empty AndAlso _
				  Me.ied_Tekiyo19.Text.Trim = String.Empty AndAlso Me.ied_Tekiyo20.Text.Trim = String.Empty AndAlso _
				  Me.ied_OMedical.Text.Trim = String.Empty AndAlso _
				  Me.inm_ODate.Text.Trim = String.Empty AndAlso Me.ied_TMedical.Text.Trim = String.Empty AndAlso _
				  Me.inm_TDate.Text.Trim = String.Empty Then
			returnVal = True
		Else
			returnVal = False
		End If

		Return returnVal
	End Function

	''' <summary>
	''' 画面で入力された明細データをTOに設定する
	''' </summary>
	''' <remarks></remarks>
	Private Function AssembleMeisaiData() As RecuperationEmergencyDetail
		' Sets every field on the object from GetDisplayMeisaiObj and returns that same object,
		' which the callers pass to UpdateRecuperationEmergencyDetail.
		Dim displayMeisaiObj As RecuperationEmergencyDetail = Me.GetDisplayMeisaiObj()

		displayMeisaiObj.SetWoundName(Me.ied_Syoubyou1.Text, 1)
		displayMeisaiObj.SetWoundName(Me.ied_Syoubyou2.Text, 2)
		displayMeisaiObj.SetWoundName(Me.ied_Syoubyou3.Text, 3)

		' A blank date is stored as an empty string. Otherwise the Japanese-era value goes through
		' the same conversion that CheckMeisaiData compared.
		If Not String.IsNullOrEmpty(idt_CDate1.DominicalDate) Then
			displayMeisaiObj.SetStartDate(DateUtil.ToDominicalDate(idt_CDate1.JapaneseDate), 1)
		Else
			displayMeisaiObj.SetStartDate(String.Empty, 1)
		End If

		If Not String.IsNullOrEmpty(idt_CDate2.DominicalDate) Then
			displayMeisaiObj.SetStartDate(DateUtil.ToDominicalDate(idt_CDate2.JapaneseDate), 2)
		Else
			displayMeisaiObj.SetStartDate(String.Empty, 2)
		End If

		If Not String.IsNullOrEmpty(idt_CDate3.DominicalDate) Then
			displayMeisaiObj.SetStartDate(DateUtil.ToDominicalDate(idt_CDate3.JapaneseDate), 3)
		Else
			displayMeisaiObj.SetStartDate(String.Empty, 3)
		End If

		displayMeisaiObj.SetRecapitulation(ied_Tekiyo1.Text, 1)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo2.Text, 2)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo3.Text, 3)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo4.Text, 4)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo5.Text, 5)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo6.Text, 6)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo7.Text, 7)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo8.Text, 8)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo9.Text, 9)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo10.Text, 10)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo11.Text, 11)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo12.Text, 12)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo13.Text, 13)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo14.Text, 14)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo15.Text, 15)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo16.Text, 16)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo17.Text, 17)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo18.Text, 18)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo19.Text, 19)
		displayMeisaiObj.SetRecapitulation(ied_Tekiyo20.Text, 20)

		displayMeisaiObj.SetHouseCallMedicalInstitutionName(CStr(Me.ied_OMedical.Text))
		' A blank day count becomes Nothing, and CShort(Nothing) is 0, so blank and zero are
		' stored alike.
		displayMeisaiObj.SetHouseCallDays(CShort(IIf(Me.inm_ODate.Text = "", Nothing, Me.inm_ODate.Value)))
		displayMeisaiObj.SetMedicalInstitutionHospitalName(CStr(Me.ied_TMedical.Text))
		displayMeisaiObj.SetHospitalDays(CShort(IIf(Me.inm_TDate.Text = "", Nothing, Me.inm_TDate.Value)))

		Return displayMeisaiObj
	End Function

	''' <summary>
	''' 明細データを画面にセットする
	''' </summary>
	''' <param name="detail"></param>
	''' <remarks></remarks>
	Private Sub SetMeisaiData(ByVal detail As RecuperationEmergencyDetail)
		' Loads a record into the controls, reversing AssembleMeisaiData.
		ied_Syoubyou1.Text = detail.GetWoundName(1)
		ied_Syoubyou2.Text = detail.GetWoundName(2)
		ied_Syoubyou3.Text = detail.GetWoundName(3)

		'日付区分
		If detail.GetStartDate(1).Equals(String.Empty) Then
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

		'摘要1～20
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

		' When the name is empty, the day box is blanked whatever count is stored. Otherwise the
		' count is shown as its number text, so a stored 0 appears as "0".
		If detail.GetHouseCallMedicalInstitutionName().Equals(String.Empty) Then
			Me.ied_OMedical.Text = String.Empty
			Me.inm_ODate.Text = Nothing
		Else
			Me.ied_OMedical.Text = detail.GetHouseCallMedicalInstitutionName()
			Me.inm_ODate.Text = detail.GetHouseCallDays().ToString()
		End If

		If detail.GetMedicalInstitutionHospitalName().Equals(String.Empty) Then
			Me.ied_TMedical.Text = String.Empty
			Me.inm_TDate.Text = Nothing
		Else
			Me.ied_TMedical.Text = detail.GetMedicalInstitutionHospitalName()
			Me.inm_TDate.Text = detail.GetHospitalDays().ToString()
		End If
	End Sub

	''' <summary>
	''' データチェック処理（繰越請求額・初検年月日以外）
	''' </summary>
	''' <remarks></remarks>
	Private Sub CheckSyuyakuData()
		' Checks the summary amounts. Colours are reset first, and the checks stop at the first
		' failure.
		Me.SetAllControlBackColor(Color.White)

		' Both totals are read once and reused by every check below.
		Dim TreatmentTotal As Long = Me.GetTreatmentTotal()
		Dim ExpenseTotal As Long = Me.GetExpenseTotal()
		' When the treatment total exceeds TreatmentTotalMax, all five treatment amount fields are
		' marked, because the total spans them. Focus goes to the first one.
		If TreatmentTotal > TreatmentTotalMax Then
			Me.inm_Tokutei1.BackColor = Color.Pink()
			Me.inm_Tokutei2.BackColor = Color.Pink()
			Me.inm_Tokutei3.BackColor = Color.Pink()
			Me.inm_Tokutei4.BackColor = Color.Pink()
			Me.inm_Tokutei5.BackColor = Color.Pink()
			Throw New InvalidDataException("WKW039", Me.inm_Tokutei1)
		Else
			Me.inm_Tokutei1.BackColor = Color.White
			Me.inm_Tokutei2.BackColor = Color.White
			Me.inm_Tokutei3.BackColor = Color.White
			Me.inm_Tokutei4.BackColor = Color.White
			Me.inm_Tokutei5.BackColor = Color.White
		End If

		' Each enabled public-expense amount must not exceed the treatment total. Disabled slots
		' are skipped.
		If inm_TokuteiKouhi1.Enabled = True Then
			If System.Convert.ToInt64(inm_TokuteiKouhi1.Value) > TreatmentTotal Then
				Me.inm_TokuteiKouhi1.BackColor = Color.Pink()
				Throw New InvalidDataException("WKW024", Me.inm_TokuteiKouhi1)
			End If
		End If

		If inm_TokuteiKouhi2.Enabled = True Then
			If System.Convert.ToInt64(inm_TokuteiKouhi2.Value) > TreatmentTotal Then
				Me.inm_TokuteiKouhi2.BackColor = Color.Pink()
				Throw New InvalidDataException("WKW024", Me.inm_TokuteiKouhi2)
			End If
		End If

		If inm_TokuteiKouhi3.Enabled = True Then
			If System.Convert.ToInt64(inm_TokuteiKouhi3.Value) > TreatmentTotal Then
				Me.inm_TokuteiKouhi3.BackColor = Color.Pink()
				Throw New InvalidDataException("WKW024", Me.inm_TokuteiKouhi3)
			End If
		End If

		'「単項目」と「二項目」にエラーが無かったら、続けて「相関項目」にエラーは無いか調べる
		'単項目と相関項目は到達順で優先順位をつけた

		'二重、自費範囲ではない場合処理を行わない
		If IsDoubleLifePublicExpense() Then
			If Not TreatmentTotal.Equals(ExpenseTotal) Then
				If inm_TokuteiKouhi1.Enabled = True Then
					Dim Kouhi1Gengou = lbl_Kouhi1.Text
					If Kouhi1Gengou.Equals("法：12") OrElse Kouhi1Gengou.Equals("法：54") Then
						Me.inm_TokuteiKouhi1.BackColor = Color.Pink()
					End If
				End If
				If inm_TokuteiKouhi2.Enabled = True Then
					Dim Kouhi2Gengou = lbl_Kouhi2.Text
					If Kouhi2Gengou.Equals("法：12") OrElse Kouhi2Gengou.Equals("法：54") Then
						Me.inm_TokuteiKouhi2.BackColor = Color.Pink()
					End If
				End If
				If inm_TokuteiKouhi3.Enabled = True Then
					Dim Kouhi3Gengou = lbl_Kouhi3.Text
					If Kouhi3Gengou.Equals("法：12") OrElse Kouhi3Gengou.Equals("法：54") Then
						Me.inm_TokuteiKouhi3.BackColor = Color.Pink()
					End If
				End If

				' This exception is built with a code only. The catch blocks focus a control only
				' when GetControl returns one.
				Throw New InvalidDataException("WKN128")
			End If
		End If
	End Sub

End Class
End Namespace
