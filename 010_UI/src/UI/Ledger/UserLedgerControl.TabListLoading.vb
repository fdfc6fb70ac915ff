' Loads a selected user's data into the ledger form's detail tabs and sets which controls are
' enabled for that user. Changing the name combo runs icmb_Name_SelectTextChanged, which either
' reloads in reference mode, or asks to discard pending edits, checks for untransmitted data and
' reloads in update mode. Each list tab is filled the same way: the grid is emptied, given one row
' per record with display text, and the record object is kept in a trailing cell; then the first
' row is selected and the row buttons are enabled. SetUserService fills the service tab, then the
' two SetKyotakuServiceEnabled overloads decide which service fields apply and blank the rest,
' sometimes also in currentUser's service object. The shared state is currentUser, the strIsRef
' mode flag and the isNew/editting flags.
Namespace UI.Ledger
Partial Public Class UserLedgerControl
    Inherits System.Windows.Forms.Form
    Implements IMenuClosingHandler

    ''' <summary>
    ''' Handles a change of user in the name combo. In reference mode it just reloads. Otherwise,
    ''' pending edits need confirmation first; answering No puts the combo back on the row for the
    ''' user still being edited and exits without reloading.
    ''' </summary>
    Private Sub icmb_Name_SelectTextChanged() Handles icmb_Name.SelectTextChanged

        ' Recorded before any revert below, so it holds the index that was picked even if the
        ' choice is undone.
        perSelectedIndex = icmb_Name.SelectedIndex

        ' Both exits from this handler call ResumeLayout, on the early-exit path and at the end,
        ' so layout is never left suspended.
        Me.SuspendLayout()

        If strIsRef = True Then

            ' Saves the user-list tab index before the reload.
            oldSelectedTab = tab_Users.SelectedIndex

            ClearUserInfo(True)
            SetUserData()

            SetReferenceMode()

            Set_spr_HokenList_ScrollBar()

            Me.ActiveControl = tab_Main
            Me.ActiveControl.Focus()
        Else
            If isNew OrElse editting Then

                ' Only a No answer keeps the edit. Any other answer falls through and loads the
                ' new user, discarding the edits.
                Dim check As DialogResult = MessageBoxViewer.ShowDialog("QKC002")

                If check = Windows.Forms.DialogResult.No Then
                    ' Detached so that setting SelectedIndex in the loop below does not re-enter
                    ' this handler or TextClear. Both are attached again right after the loop,
                    ' whether or not a row matched.
                    RemoveHandler icmb_Name.SelectTextChanged, AddressOf icmb_Name_SelectTextChanged
                    RemoveHandler icmb_Name.TextClear, AddressOf icmb_Name_TextClear
                    ' Tab 0 rebuilds the combo list from currentUsers, the other tabs from the
                    ' values of GetUsersEdit. Each is copied into a new ArrayList.
                    If tab_Users.SelectedIndex = 0 Then
                        SetSelectedUserList(New ArrayList(currentUsers))
                    Else
                        SetSelectedUserList(New ArrayList(GetUsersEdit.Values))
                    End If
                    Dim value1 As String = ied_HihokensyaNo.Text
                    Dim value2 As String = ""
                    ' value2 becomes the selected insurer number as it is compared against column
                    ' 3 of listViewData. An 8-character entry loses its first two characters, so
                    ' "AB123456" becomes "123456"; other lengths are used as they are.
                    If icmb_HokensyaNo.SelectedIndex >= 0 Then
                        If CStr(icmb_HokensyaNo.SubItems.Item(icmb_HokensyaNo.SelectedIndex)).Length = 8 Then
                            value2 = CStr(icmb_HokensyaNo.SubItems.Item(icmb_HokensyaNo.SelectedIndex)).Substring(2)
                        Else
                            value2 = CStr(icmb_HokensyaNo.SubItems.Item(icmb_HokensyaNo.SelectedIndex))
                        End If
                    End If
                    ' Finds the first row whose column 0 equals the insured number in
                    ' ied_HihokensyaNo and whose column 3 equals value2, and selects it in the
                    ' combo.
                    For i As Integer = 0 To listViewData.Rows.Count - 1
                        If listViewData.Rows(i).Item(0).ToString.Equals(value1) AndAlso listViewData.Rows(i).Item(3).ToString.Equals(value2) Then
                            icmb_Name.SelectedIndex = i
                            Exit For
                        End If
                    Next
                    AddHandler icmb_Name.SelectTextChanged, AddressOf icmb_Name_SelectTextChanged
                    AddHandler icmb_Name.TextClear, AddressOf icmb_Name_TextClear

                    Me.ResumeLayout()

                    Me.ActiveControl = icmb_Name
                    Me.ActiveControl.Focus()
                    ' Leaving here skips the update of cmbName_OldSelectedIndex below, so that
                    ' field still refers to the user being edited.
                    Exit Sub
                End If
            End If
            oldSelectedTab = tab_Users.SelectedIndex

            Dim userController As New Controller.Ledger.UserLedgerController()
            Dim errorData As String = String.Empty
            ' HasUntransmission checks the selected users and fills errorData with the details.
            ' When it is true, WKW045 is shown with those details, the user is still loaded in
            ' update mode, but the register button is disabled.
            If userController.HasUntransmission(GetSelectedUsers, errorData) Then
                MessageBoxViewer.ShowDialog("WKW045", errorData, "利用者")
                ClearUserInfo(True)
                SetUserData()
                SetUpdateMode()
                btn_Touroku.Enabled = False

            Else
                ClearUserInfo(True)
                SetUserData()
                SetUpdateMode()
            End If
            ' In update mode the input focus starts on the name field.
            Me.ActiveControl = ied_Name
        End If

        ' Updated only after a user has actually been loaded, in either mode.
        cmbName_OldSelectedIndex = icmb_Name.SelectedIndex
        Set_spr_HokenList_ScrollBar()

        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Sets the insurance editing flag, then fills the grid from the user's insurance list through
    ''' the IList overload.
    ''' </summary>
    Private Sub SetUserInsurances(ByVal user As Business.Ledger.MUser.TO.User)
        Me.userInsurancesEditting = True
        Me.SetUserInsurances(user.GetUserInsurances)
    End Sub

    Private Sub SetUserInsurances(ByVal userInsurances As IList)

        ' Setting RowCount to zero first drops every existing row, so no old cell values survive
        ' even when the new count equals the old one.
        Me.spr_HokenList.RowCount = 0
        Me.spr_HokenList.RowCount = userInsurances.Count
        For i As Integer = 0 To Me.spr_HokenList.RowCount - 1
            Dim userInsurance As Business.Ledger.MUser.TO.UserInsurance = userInsurances(i)
            ' Columns 0 to 2 are display text. Column 3 keeps the UserInsurance object so the
            ' record can be read back from the row. The rate is divided by 100 because the "%"
            ' format multiplies by 100, so a stored 90 becomes 0.9 and is shown as "90%".
            Me.spr_HokenList.Rows(i).Cells(0).Value = Util.DateUtil.ToJapaneseMonth(userInsurance.GetStartMonth)
            Me.spr_HokenList.Rows(i).Cells(1).Value = Util.DateUtil.ToJapaneseMonth(userInsurance.GetEndMonth)
            Me.spr_HokenList.Rows(i).Cells(2).Value = Format(userInsurance.GetBenefitRate() / 100, "##0%")
            Me.spr_HokenList.Rows(i).Cells(3).Value = userInsurance
        Next
        ' With rows present, row 0 is selected and both buttons are enabled. With none, both are
        ' disabled so they cannot act on an empty grid.
        If Me.spr_HokenList.RowCount > 0 Then
            Me.SelectUserInsuranceRow(0)
            Me.btn_Up.Enabled = True
            Me.btn_Delete.Enabled = True
        Else
            Me.btn_Up.Enabled = False
            Me.btn_Delete.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Selects one row, makes its first cell current and scrolls so that row is the first one
    ''' displayed. Delete is enabled only for row 0. rowIndex must be a valid row, because
    ''' Rows(rowIndex) throws for an index out of range.
    ''' </summary>
    Private Sub SelectUserInsuranceRow(ByVal rowIndex As Integer)
        spr_HokenList.ClearSelection()
        Me.spr_HokenList.Rows(rowIndex).Selected = True
        Me.spr_HokenList.Rows(rowIndex).Cells(0).Selected = True
        ' ClearSelection above leaves the row just chosen as the only selected one, so
        ' SelectedRows(0) is that row.
        Me.spr_HokenList.FirstDisplayedScrollingRowIndex = Me.spr_HokenList.SelectedRows.Item(0).Index
        If rowIndex <= 0 Then
            Me.btn_Delete.Enabled = True
        Else
            Me.btn_Delete.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the care-state grid from currentUser's care states. Dates are shown as full Japanese
    ''' dates rather than months, and column 3 keeps the UserCareState object.
    ''' </summary>
    Private Sub SetUserCareState(ByVal user As Business.Ledger.MUser.TO.User)

        Dim userCareStates As IList = Me.currentUser.GetUserCareStates

        Me.spr_KaigoList.RowCount = 0
        Me.spr_KaigoList.RowCount = userCareStates.Count
        For i As Integer = 0 To userCareStates.Count - 1
            Dim userCareState As Business.Ledger.MUser.TO.UserCareState = userCareStates(i)
            Me.spr_KaigoList.Rows(i).Cells(0).Value = Util.DateUtil.ToJapaneseDate(userCareState.GetStartDate)
            Me.spr_KaigoList.Rows(i).Cells(1).Value = Util.DateUtil.ToJapaneseDate(userCareState.GetEndDate)
            Me.spr_KaigoList.Rows(i).Cells(2).Value = userCareState.GetCareStateName()
            Me.spr_KaigoList.Rows(i).Cells(3).Value = userCareState
        Next
        ' SelectUserCareStateRow does not change btn_Delete2, so delete stays enabled for
        ' whichever row is selected.
        If Me.spr_KaigoList.RowCount > 0 Then
            Me.SelectUserCareStateRow(0)
            Me.btn_Up2.Enabled = True
            Me.btn_Delete2.Enabled = True
        Else
            Me.btn_Up2.Enabled = False
            Me.btn_Delete2.Enabled = False
        End If
    End Sub

    Private Sub SelectUserCareStateRow(ByVal rowIndex As Integer)
        spr_KaigoList.ClearSelection()
        Me.spr_KaigoList.Rows(rowIndex).Selected = True
        Me.spr_KaigoList.Rows(rowIndex).Cells(0).Selected = True
        Me.spr_KaigoList.FirstDisplayedScrollingRowIndex = Me.spr_KaigoList.SelectedRows.Item(0).Index
    End Sub

    ''' <summary>
    ''' Copies the user's service settings into the form: the target-form check boxes, the
    ''' old-measure radio button, the creation-type and support-office combos and the two dates. It
    ''' then applies the enable rules in both SetKyotakuServiceEnabled overloads, the parameter
    ''' overload first.
    ''' </summary>
    Private Sub SetUserService(ByVal user As Business.Ledger.MUser.TO.User)
        Dim userService As Business.Ledger.MUser.TO.UserService = user.GetUserService
        chk_KyufuKanrihyo.Checked = userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form1)
        chk_Yoshiki2.Checked = userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form2)
        chk_Yoshiki3.Checked = userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form3)
        chk_Yoshiki4.Checked = userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form4)
        chk_Yoshiki5.Checked = userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form5)
        chk_Yoshiki6.Checked = userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form6)
        chk_Yoshiki8.Checked = userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form8)
        chk_Yoshiki9.Checked = userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form9)
        chk_Yoshiki10.Checked = userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form10)

        rdo_Tokurei.Checked = userService.IsOldMeasure()

        ' The combo item lists must be filled before the loops below match codes against their
        ' SubItems.
        Me.SetCreationTypeData()
        Me.SetSupportOfficeData()

        ' The search starts at index 1, so item 0 is never matched. If no code matches, the combo
        ' keeps whatever selection it already had.
        For i As Integer = 1 To Me.icmb_KubunNo.Items.Count - 1
            If CType(icmb_KubunNo.SubItems.Item(i), Business.ControlMaster.TO.CodeName).GetCode.Equals(userService.GetCreationType) Then
                icmb_KubunNo.SelectedIndex = i
                Exit For
            End If
        Next
        ' Matches on office number, starting from index 0. The first match wins.
        For i As Integer = 0 To Me.icmb_Jigyosyo.Items.Count - 1
            If CType(icmb_Jigyosyo.SubItems.Item(i), Business.Ledger.MOffice.TO.Office).GetOfficeNo.Equals(userService.GetSupportOfficeNo) Then
                icmb_Jigyosyo.SelectedIndex = i
                Exit For
            End If
        Next

        ' The dates are set before SetKyotakuServiceEnabled runs, because that call may blank them
        ' again when they do not apply.
        Me.idt_Nengappi.JapaneseDate = Util.DateUtil.ToJapaneseDate(userService.GetCreationDate)
        Me.idt_KeiyakuBi.JapaneseDate = Util.DateUtil.ToJapaneseDate(userService.GetContractDate)

        Me.SetKyotakuServiceEnabled(userService)
        If strIsRef = False Then
            ' AndAlso binds tighter than OrElse. The label is highlighted in bold lime when Form1
            ' applies and the insured number does not start with "H", or when Form3, Form4 or
            ' Form5 applies. For example, Form1 alone with insured number "H001" gets the plain
            ' pale-cyan style. The whole check is skipped in reference mode.
            If userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form1) AndAlso Not currentUser.GetInsuredNo.StartsWith("H") OrElse _
            userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form3) OrElse _
            userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form4) OrElse _
            userService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form5) Then
                lbl_Kubun.BackColor = System.Drawing.Color.Lime
                lbl_Kubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75, System.Drawing.FontStyle.Bold)
            Else
                lbl_Kubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                lbl_Kubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75)
            End If
        End If

        ' Runs the creation-type mode handler, then the check-box rules. The check-box rules may
        ' clear values in currentUser's service object.
        Me.icmb_KubunNo_ChangedMode()

        Me.SetKyotakuServiceEnabled()

    End Sub

    ''' <summary>
    ''' Applies the rules that depend on the check boxes. With the benefit-management form checked,
    ''' only the group is enabled. With any of forms 2 to 6 checked, the group stays enabled but
    ''' both dates are cleared. With none of these checked, the group is disabled and creation type,
    ''' support office and both dates are cleared. Forms 8 to 10 do not enter this decision.
    ''' </summary>
    Private Sub SetKyotakuServiceEnabled()
        If chk_KyufuKanrihyo.Checked Then
            ' 給付管理票に対象の場合
            grp_KyotakuService.Enabled = True

        ElseIf chk_Yoshiki2.Checked OrElse chk_Yoshiki3.Checked OrElse chk_Yoshiki4.Checked OrElse _
               chk_Yoshiki5.Checked OrElse chk_Yoshiki6.Checked Then

            grp_KyotakuService.Enabled = True
            ' These setters write to currentUser's service object, so the blanks also reach the
            ' stored user data and not only the screen.
            currentUser.GetUserService.SetCreationDate(String.Empty)
            currentUser.GetUserService.SetContractDate(String.Empty)

            Me.idt_Nengappi.DominicalDate = String.Empty
            Me.idt_KeiyakuBi.DominicalDate = String.Empty
            ' Setting the era selector to index 1 is done together with blanking each date, here
            ' and in the other branches.
            Me.idt_Nengappi.Gengou.SelectedIndex = 1
            Me.idt_KeiyakuBi.Gengou.SelectedIndex = 1

        Else
            grp_KyotakuService.Enabled = False
            Me.icmb_KubunNo.Enabled = False

            ' Clears all four service values in the model before resetting the matching controls
            ' below.
            currentUser.GetUserService.SetCreationType(String.Empty)
            currentUser.GetUserService.SetSupportOfficeNo(String.Empty)
            currentUser.GetUserService.SetCreationDate(String.Empty)
            currentUser.GetUserService.SetContractDate(String.Empty)


            Me.icmb_KubunNo.SelectedIndex = -1
            Me.icmb_Jigyosyo.SelectedIndex = -1
            Me.idt_Nengappi.DominicalDate = String.Empty
            Me.idt_KeiyakuBi.DominicalDate = String.Empty
            Me.idt_Nengappi.Gengou.SelectedIndex = 1
            Me.idt_KeiyakuBi.Gengou.SelectedIndex = 1

        End If

        ' Same highlight rule as in SetUserService, but it reads currentUser's service object, so
        ' it reflects any clearing done above.
        If strIsRef = False Then
            If currentUser.GetUserService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form1) AndAlso Not currentUser.GetInsuredNo.StartsWith("H") OrElse _
                currentUser.GetUserService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form3) OrElse _
                currentUser.GetUserService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form4) OrElse _
                currentUser.GetUserService.IsTargetForm(Business.Ledger.MUser.TO.UserService.TargetForm.Form5) Then
                lbl_Kubun.BackColor = System.Drawing.Color.Lime
                lbl_Kubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75, System.Drawing.FontStyle.Bold)
            Else
                lbl_Kubun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                lbl_Kubun.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the service controls' background to white and then enables fields from the current
    ''' control values. The plan-creation date is enabled only when the insured number does not
    ''' start with "H" and the benefit-management form is checked. The contract date is enabled only
    ''' when that form is checked. Each disabled date is blanked with its era reset to index 1.
    ''' </summary>
    Private Sub SetKyotakuServiceEnabled(ByVal userService As Business.Ledger.MUser.TO.UserService)

        Me.SetUserServiceAllControlBackColor(Color.White)

        If currentUser.GetInsuredNo.StartsWith("H") = False AndAlso chk_KyufuKanrihyo.Checked Then
            Me.icmb_KubunNo.Enabled = True
            Me.icmb_Jigyosyo.Enabled = True
            Me.idt_Nengappi.Enabled = True
        Else
            Me.icmb_KubunNo.Enabled = True
            Me.icmb_Jigyosyo.Enabled = True
            Me.idt_Nengappi.Enabled = False
            Me.idt_Nengappi.DominicalDate = String.Empty
            Me.idt_Nengappi.Gengou.SelectedIndex = 1
        End If
        If chk_KyufuKanrihyo.Checked Then
            Me.idt_KeiyakuBi.Enabled = True
        Else
            Me.idt_KeiyakuBi.Enabled = False
            Me.idt_KeiyakuBi.DominicalDate = String.Empty
            Me.idt_KeiyakuBi.Gengou.SelectedIndex = 1
        End If

        ' With no creation type selected, the office combo is disabled and cleared and the method
        ' returns early. The date states decided above are kept.
        If String.IsNullOrEmpty(icmb_KubunNo.SelectedItem) Then
            Me.icmb_Jigyosyo.Enabled = False
            Me.icmb_Jigyosyo.SelectedIndex = -1

            Me.SetComboBoxBackColor(Color.White, icmb_KubunNo)
            Me.SetComboBoxBackColor(Color.White, icmb_Jigyosyo)

            Exit Sub
        End If

        ' The combo's SubItems hold CodeName objects, so the code of the selected entry decides
        ' the rest.
        Dim kubunNo As Business.ControlMaster.TO.CodeName = icmb_KubunNo.SubItems.Item(icmb_KubunNo.SelectedIndex)
        ' Code "2" needs no office and no creation date, so both are disabled and blanked.
        If kubunNo.GetCode.Equals("2") Then
            Me.icmb_Jigyosyo.Enabled = False
            Me.icmb_Jigyosyo.SelectedIndex = -1

            Me.idt_Nengappi.Enabled = False
            Me.idt_Nengappi.JapaneseDate = String.Empty
            Me.idt_Nengappi.Gengou.SelectedIndex = 1

        ElseIf kubunNo.GetCode.Equals("1") OrElse kubunNo.GetCode.Equals("3") Then

            Me.icmb_Jigyosyo.Enabled = True

        Else
            Me.icmb_Jigyosyo.Enabled = False
            Me.icmb_Jigyosyo.SelectedIndex = -1

            Me.idt_Nengappi.Enabled = False
            Me.idt_Nengappi.JapaneseDate = String.Empty
            Me.idt_Nengappi.Gengou.SelectedIndex = 1
        End If

        Me.SetComboBoxBackColor(Color.White, icmb_KubunNo)
        Me.SetComboBoxBackColor(Color.White, icmb_Jigyosyo)

    End Sub

    ''' <summary>
    ''' Fills the public-expense grid from currentUser. Columns 0 to 6 hold the law number, start
    ''' and end months, defrayer and beneficiary numbers, benefit rate and own-burden amount. Column
    ''' 7 keeps the UserPublicExpense object.
    ''' </summary>
    Private Sub SetUserPublicExpense(ByVal user As Business.Ledger.MUser.TO.User)

        Dim userPublicExpenses As IList = Me.currentUser.GetUserPublicExpenses

        Me.spr_KouhiList.RowCount = 0
        Me.spr_KouhiList.RowCount = userPublicExpenses.Count
        For i As Integer = 0 To userPublicExpenses.Count - 1
            Dim userPublicExpense As Business.Ledger.MUser.TO.UserPublicExpense = userPublicExpenses(i)
            Me.spr_KouhiList.Rows(i).Cells(0).Value = userPublicExpense.GetPublicExpense.GetLawNo
            Me.spr_KouhiList.Rows(i).Cells(1).Value = Util.DateUtil.ToJapaneseMonth(userPublicExpense.GetStartMonth())
            Me.spr_KouhiList.Rows(i).Cells(2).Value = Util.DateUtil.ToJapaneseMonth(userPublicExpense.GetEndMonth())
            Me.spr_KouhiList.Rows(i).Cells(3).Value = userPublicExpense.GetDefrayerNo
            Me.spr_KouhiList.Rows(i).Cells(4).Value = userPublicExpense.GetBeneficiaryNo
            ' The rate is shown the same way as insurance rates: a stored 90 is shown as "90%".
            Me.spr_KouhiList.Rows(i).Cells(5).Value = Format(userPublicExpense.GetBenefitRate() / 100, "##0%")
            Me.spr_KouhiList.Rows(i).Cells(6).Value = Format(userPublicExpense.GetOwnBurdenAmount, Me.FormatPattern)
            Me.spr_KouhiList.Rows(i).Cells(7).Value = userPublicExpense
        Next
        ' Selecting row 0 goes through IsRecentService, which returns True for row 0, so delete
        ' starts enabled.
        If Me.spr_KouhiList.RowCount > 0 Then
            Me.SelectUserPublicExpenseRow(0)
            Me.btn_Up3.Enabled = True
            Me.btn_Delete3.Enabled = True
        Else
            Me.btn_Up3.Enabled = False
            Me.btn_Delete3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Selects and scrolls to the row. Delete is enabled only when IsRecentService accepts that
    ''' row.
    ''' </summary>
    Private Sub SelectUserPublicExpenseRow(ByVal rowIndex As Integer)
        spr_KouhiList.ClearSelection()
        Me.spr_KouhiList.Rows(rowIndex).Selected = True
        Me.spr_KouhiList.Rows(rowIndex).Cells(0).Selected = True
        Me.spr_KouhiList.FirstDisplayedScrollingRowIndex = Me.spr_KouhiList.SelectedRows.Item(0).Index

        If Me.IsRecentService(rowIndex) Then
            Me.btn_Delete3.Enabled = True
        Else
            Me.btn_Delete3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Finds the first row whose law number and start month both match the given record and selects
    ''' it. The displayed start month is converted back to a western month string before comparing.
    ''' If no row matches, the selection is unchanged.
    ''' </summary>
    Private Sub SelectUserPublicExpenseRow(ByVal userPublicExpense As Business.Ledger.MUser.TO.UserPublicExpense)
        For i As Integer = 0 To Me.spr_KouhiList.RowCount - 1
            Dim lawNo As String = CStr(Me.spr_KouhiList.Rows(i).Cells(0).Value)
            Dim startMonth As String = Util.DateUtil.ToDominicalMonth(CStr(Me.spr_KouhiList.Rows(i).Cells(1).Value))
            If lawNo.Equals(userPublicExpense.GetPublicExpense.GetLawNo) AndAlso _
               startMonth.Equals(userPublicExpense.GetStartMonth) Then
                Me.SelectUserPublicExpenseRow(i)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Row 0 always counts as recent. For any other row, the result is False when column 0, which
    ''' holds the law number, equals the row above. Example: law numbers "12", "12", "21" give True,
    ''' False, True.
    ''' </summary>
    Private Function IsRecentService(ByVal index As Integer) As Boolean

        If index <= 0 Then Return True

        Dim startMoth As String = Me.spr_KouhiList.Rows(index).Cells(0).Value.ToString
        Dim prevStartMoth As String = Me.spr_KouhiList.Rows(index - 1).Cells(0).Value.ToString

        If startMoth.Equals(prevStartMoth) Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Fills the cost-limit grid from currentUser. Columns 0 and 1 are the months, and columns 2 to
    ''' 12 hold eleven limit costs. Each cost column shows the formatted cost when its IsTarget is
    ''' true, and "－" otherwise.
    ''' </summary>
    Private Sub SetUserFoodResidenceCost(ByVal user As Business.Ledger.MUser.TO.User)

        Dim userFoodResidenceCosts As IList = Me.currentUser.GetUserFoodResidenceCosts

        Me.spr_FutanList.RowCount = 0
        Me.spr_FutanList.RowCount = userFoodResidenceCosts.Count
        For i As Integer = 0 To userFoodResidenceCosts.Count - 1
            Dim userFoodResidenceCost As Business.Ledger.MUser.TO.UserFoodResidenceCost = userFoodResidenceCosts(i)
            Me.spr_FutanList.Rows(i).Cells(0).Value = Util.DateUtil.ToJapaneseMonth(userFoodResidenceCost.GetStartMonth)
            Me.spr_FutanList.Rows(i).Cells(1).Value = Util.DateUtil.ToJapaneseMonth(userFoodResidenceCost.GetEndMonth)
            If userFoodResidenceCost.GetFoodLimitCost().IsTarget Then
                Me.spr_FutanList.Rows(i).Cells(2).Value = Format(userFoodResidenceCost.GetFoodLimitCost().GetCost(), FormatPattern)
            Else
                Me.spr_FutanList.Rows(i).Cells(2).Value = "－"
            End If
            If userFoodResidenceCost.GetFoodShisetsuLimitCost().IsTarget Then
                Me.spr_FutanList.Rows(i).Cells(3).Value = Format(userFoodResidenceCost.GetFoodShisetsuLimitCost().GetCost(), FormatPattern)
            Else
                Me.spr_FutanList.Rows(i).Cells(3).Value = "－"
            End If
            If userFoodResidenceCost.GetFoodTankiLimitCost().IsTarget Then
                Me.spr_FutanList.Rows(i).Cells(4).Value = Format(userFoodResidenceCost.GetFoodTankiLimitCost().GetCost(), FormatPattern)
            Else
                Me.spr_FutanList.Rows(i).Cells(4).Value = "－"
            End If
            If userFoodResidenceCost.GetUnitPrivateRoomLimitCost().IsTarget Then
                Me.spr_FutanList.Rows(i).Cells(5).Value = Format(userFoodResidenceCost.GetUnitPrivateRoomLimitCost().GetCost(), FormatPattern)
            Else
                Me.spr_FutanList.Rows(i).Cells(5).Value = "－"
            End If
            If userFoodResidenceCost.GetUnitSemiprivateRoomLimitCost().IsTarget Then
                Me.spr_FutanList.Rows(i).Cells(6).Value = Format(userFoodResidenceCost.GetUnitSemiprivateRoomLimitCost().GetCost(), FormatPattern)
            Else
                Me.spr_FutanList.Rows(i).Cells(6).Value = "－"
            End If
            If userFoodResidenceCost.GetPrivateTokuyouLimitCost().IsTarget Then
                Me.spr_FutanList.Rows(i).Cells(7).Value = Format(userFoodResidenceCost.GetPrivateTokuyouLimitCost().GetCost(), FormatPattern)
            Else
                Me.spr_FutanList.Rows(i).Cells(7).Value = "－"
            End If
            If userFoodResidenceCost.GetPrivateRoukenLimitCost().IsTarget Then
                Me.spr_FutanList.Rows(i).Cells(8).Value = Format(userFoodResidenceCost.GetPrivateRoukenLimitCost().GetCost(), FormatPattern)
            Else
                Me.spr_FutanList.Rows(i).Cells(8).Value = "－"
            End If

            If userFoodResidenceCost.GetLargeRoomLimitCost().IsTarget Then
                Me.spr_FutanList.Rows(i).Cells(9).Value = Format(userFoodResidenceCost.GetLargeRoomLimitCost().GetCost(), FormatPattern)
            Else
                Me.spr_FutanList.Rows(i).Cells(9).Value = "－"
            End If
            If userFoodResidenceCost.GetLargeRoomLimitCost1().IsTarget Then
                Me.spr_FutanList.Rows(i).Cells(10).Value = Format(userFoodResidenceCost.GetLargeRoomLimitCost1().GetCost(), FormatPattern)
            Else
                Me.spr_FutanList.Rows(i).Cells(10).Value = "－"
            End If
            If userFoodResidenceCost.GetLargeRoomLimitCost2().IsTarget Then
                Me.spr_FutanList.Rows(i).Cells(11).Value = Format(userFoodResidenceCost.GetLargeRoomLimitCost2().GetCost(), FormatPattern)
            Else
                Me.spr_FutanList.Rows(i).Cells(11).Value = "－"
            End If
            If userFoodResidenceCost.GetLargeRoomLimitCost3().IsTarget Then
                Me.spr_FutanList.Rows(i).Cells(12).Value = Format(userFoodResidenceCost.GetLargeRoomLimitCost3().GetCost(), FormatPattern)
            Else
                Me.spr_FutanList.Rows(i).Cells(12).Value = "－"
            End If
            ' Column 14 keeps the UserFoodResidenceCost object. Column 13 is not written here.
            Me.spr_FutanList.Rows(i).Cells(14).Value = userFoodResidenceCost
        Next
        If Me.spr_FutanList.RowCount > 0 Then
            Me.SelectUserFoodResidenceCostRow(0)
            Me.btn_Up4.Enabled = True
            Me.btn_Delete4.Enabled = True
        Else
            Me.btn_Up4.Enabled = False
            Me.btn_Delete4.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' As with the insurance grid, delete is enabled only when row 0 is selected.
    ''' </summary>
    Private Sub SelectUserFoodResidenceCostRow(ByVal rowIndex As Integer)
        spr_FutanList.ClearSelection()
        Me.spr_FutanList.Rows(rowIndex).Selected = True
        Me.spr_FutanList.Rows(rowIndex).Cells(0).Selected = True
        Me.spr_FutanList.FirstDisplayedScrollingRowIndex = Me.spr_FutanList.SelectedRows.Item(0).Index
        If rowIndex <= 0 Then
            Me.btn_Delete4.Enabled = True
        Else
            Me.btn_Delete4.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Matches on start month alone, after converting the displayed month back to a western month
    ''' string. The first match is selected.
    ''' </summary>
    Private Sub SelectUserFoodResidenceCostRow(ByVal userFoodResidenceCost As Business.Ledger.MUser.TO.UserFoodResidenceCost)
        For i As Integer = 0 To Me.spr_FutanList.RowCount - 1
            Dim startMonth As String = Util.DateUtil.ToDominicalMonth(CStr(Me.spr_FutanList.Rows(i).Cells(0).Value))
            If startMonth.Equals(userFoodResidenceCost.GetStartMonth) Then
                Me.SelectUserFoodResidenceCostRow(i)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies currentUser's records into a typed list, which throws if an element is not a
    ''' UserJusyochi. The list is sorted in descending order of start value, then descending end
    ''' value, then ascending insurer code, and the grid is filled in that order. Column 4 keeps the
    ''' record object.
    ''' </summary>
    Private Sub SetUserJusyochiInfo(ByVal user As Business.Ledger.MUser.TO.User)

        Dim userJusyochiInfos As IList = Me.currentUser.GetUserJusyochiInfos

        Dim userJusyochiList As List(Of Business.Ledger.MUser.TO.UserJusyochi) = New List(Of Business.Ledger.MUser.TO.UserJusyochi)

        For Each jusyochi As Object In userJusyochiInfos
            userJusyochiList.Add(CType(jusyochi, Business.Ledger.MUser.TO.UserJusyochi))
        Next

        userJusyochiList = (From obj In userJusyochiList Order By obj.GetNinteiStart2Date Descending, _
                            obj.GetNinteiEnd2Date Descending, _
                            obj.GetSSHokensyaCD _
                            ).ToList

        Me.spr_JusyochiList.RowCount = 0
        Me.spr_JusyochiList.RowCount = userJusyochiList.Count

        ' The loop bound uses the original list's count. That equals the sorted list's count
        ' because every element was copied.
        For i As Integer = 0 To userJusyochiInfos.Count - 1
            Dim userJusyochiInfo As Business.Ledger.MUser.TO.UserJusyochi = userJusyochiList(i)
            Me.spr_JusyochiList.Rows(i).Cells(0).Value = Util.DateUtil.ToJapaneseMonth(userJusyochiInfo.GetNinteiStart2Date)
            Me.spr_JusyochiList.Rows(i).Cells(1).Value = Util.DateUtil.ToJapaneseMonth(userJusyochiInfo.GetNinteiEnd2Date)
            Me.spr_JusyochiList.Rows(i).Cells(2).Value = userJusyochiInfo.GetSSHokensyaCD
            Me.spr_JusyochiList.Rows(i).Cells(3).Value = userJusyochiInfo.GetHokensyaName
            Me.spr_JusyochiList.Rows(i).Cells(4).Value = userJusyochiInfo
        Next
        If Me.spr_JusyochiList.RowCount > 0 Then
            Me.SelectUserJusyochiInfoRow(0)
            Me.btn_Up6.Enabled = True
            Me.btn_Delete6.Enabled = True
        Else
            Me.btn_Up6.Enabled = False
            Me.btn_Delete6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Selects and scrolls to the row. It does not change btn_Delete6.
    ''' </summary>
    Private Sub SelectUserJusyochiInfoRow(ByVal rowIndex As Integer)
        spr_JusyochiList.ClearSelection()
        Me.spr_JusyochiList.Rows(rowIndex).Selected = True
        Me.spr_JusyochiList.Rows(rowIndex).Cells(0).Selected = True
        Me.spr_JusyochiList.FirstDisplayedScrollingRowIndex = Me.spr_JusyochiList.SelectedRows.Item(0).Index
    End Sub

End Class
End Namespace
