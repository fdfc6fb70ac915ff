' Lets a user's public-expense entries be listed, added, edited and deleted inside a WinForms user
' control, working directly on the User object it is given. SetUserPublicExpense must run before
' SetPublicExpenseData, because filling the combo asks the stored user whether it is life
' insurance. The grid shows one row per entry and keeps the entry object itself in column 5, which
' is read back for editing, deleting and checking. The editting flag, switched by SetDefaultMode
' and SetUpdateMode, decides whether saving adds or modifies, which validation rules apply, and
' whether the start month auto-fills the end month. Each change to the user rebuilds the whole
' grid from the user's list.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Public Class UserPublicExpenseInfoControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' True while an existing row is loaded for update (SetUpdateMode) and false after
    ''' SetDefaultMode; the save handler, CheckData, the start-month Validated handler and
    ''' IsEditting all branch on it.
    ''' </summary>
    Private editting As Boolean = False
    ''' <summary>
    ''' Set only by SetUserPublicExpense; every add, modify and remove goes straight to this object,
    ''' and the grid is then rebuilt from it.
    ''' </summary>
    Private currentUser As User
    ''' <summary>
    ''' Filled by SetPublicExpenseData and used as the combo source when the user is not life
    ''' insurance.
    ''' </summary>
    Private currentPublicExpenses As IList
    ''' <summary>
    ''' Holds periods of every law number, so one law number can appear several times with different
    ''' start and end months; the range checks and the end-month auto-fill search it.
    ''' </summary>
    Private allPublicExpenses As IList

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Saves the inputs: validates them, warns on a defrayer mismatch, builds a UserPublicExpense,
    ''' then adds it or, in update mode after confirmation, modifies it, rebuilds the grid and
    ''' returns to add mode.
    ''' </summary>
    Private Sub btn_Down3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down3.Click
        Try
            ' Runs first so the required and CheckDigitNumber(…, 8) checks on ied_FutansyaNo come
            ' before Substring(2, 2) is applied to it below.
            CheckData()

            Dim lowNo As String
            Dim publicExpense As PublicExpense
            Dim insuranceNo As String
            Dim startMonth As String

            ' Compares characters 2–3 of the entered number with characters 2–3 of the user's
            ' insurance number; e.g. insurance "0134…" gives defrayerCode "34…", so an entry
            ' "1234xxxx" matches. A mismatch is only a warning: any answer but No keeps saving.
            Dim defrayerCode As String = currentUser.GetInsuranceNo.Substring(2)
            If (Not ied_FutansyaNo.Text.Substring(2, 2).Equals(defrayerCode.Substring(0, 2))) Then
                ied_FutansyaNo.BackColor = System.Drawing.Color.Pink
                If (MessageBoxViewer.ShowDialog("C052") = System.Windows.Forms.DialogResult.No) Then
                    Exit Sub
                Else
                    ied_FutansyaNo.BackColor = System.Drawing.Color.White
                End If
            Else
                ied_FutansyaNo.BackColor = System.Drawing.Color.White
            End If

            publicExpense = GetSelectedPublicExpense()
            ' The law number, start month and entered number form the new entry; the combo text
            ' itself is not stored.
            lowNo = publicExpense.GetLawNo()
            startMonth = DateUtil.ToDominicalMonth(idt_SToshitsuki.Text)
            insuranceNo = ied_FutansyaNo.Text
            Dim userPublicExpense As UserPublicExpense = New UserPublicExpense(lowNo, startMonth, insuranceNo)
            userPublicExpense.SetEndMonth(DateUtil.ToDominicalMonth(idt_EToshitsuki.Text))
            userPublicExpense.SetBeneficiaryNo(ied_JukyusyaNo.Text)
            userPublicExpense.SetBenefitRate(lbl_Kyufuritsu2.Text)
            ' An empty burden field stores Nothing; IIf evaluates both branches, so Value is read
            ' either way.
            userPublicExpense.SetOwnBurdenAmount(IIf(inm_HonninFutangaku.Text = "", Nothing, inm_HonninFutangaku.Value))
            ' Adding needs no confirmation; modifying asks with C009 and leaves everything
            ' unchanged on refusal.
            If (editting) Then
                If (MessageBoxViewer.ShowDialog("C009") = System.Windows.Forms.DialogResult.Yes) Then
                    currentUser.ModifyUserPublicExpense(userPublicExpense)
                Else
                    Exit Sub
                End If
            Else
                currentUser.AddUserPublicExpense(userPublicExpense)
            End If
            ' Rebuilding selects row 0, so the saved entry is reselected by law number and start
            ' month before SetDefaultMode clears the inputs.
            SetUserPublicExpense(currentUser)
            SelectUserPublicExpenseRow(userPublicExpense)
            SetDefaultMode()
            spr_KouhiList.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
        Catch ex As InvalidDataException 'データチェック時例外処理
            ' Shows the message for the exception's code and moves focus to the control it
            ' carries, if any.
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If (Not ex.GetControl() Is Nothing) Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException 'DBアクセス時例外処理
            ' A BusinessException skips the grid rebuild and the mode reset, so the inputs stay
            ' for another try.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Switches to update mode for the active grid row; when already updating, C002 confirms
    ''' dropping the current edits. SetUpdateMode clears the inputs, so it must run before
    ''' SetUserPublicExpenseData fills them.
    ''' </summary>
    Private Sub btn_Up3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up3.Click
        If (editting) Then
            If (MessageBoxViewer.ShowDialog("C002") = System.Windows.Forms.DialogResult.Yes) Then
                SetUpdateMode()
            Else
                Exit Sub
            End If
        Else
            SetUpdateMode()
        End If
        SetUserPublicExpenseData()
    End Sub

    ''' <summary>
    ''' Removes the entry held in column 5 of the active row after C003 confirmation; the grid
    ''' handlers disable this button for rows IsRecentService rejects.
    ''' </summary>
    Private Sub btn_Delete3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete3.Click
        If (MessageBoxViewer.ShowDialog("C003") = System.Windows.Forms.DialogResult.Yes) Then
            currentUser.RemoveUserPublicExpense(GetSelectedUserPublicExpense())
            SetUserPublicExpense(currentUser)
            SetDefaultMode()
        End If
    End Sub

    ''' <summary>
    ''' Checks the inputs in order and stops at the first failure by exception, colouring the
    ''' failing control pink where this method does so. After the generic required, half-space,
    ''' digit-count and order checks, it applies the period table, the law-number prefix and the
    ''' overlap rules against existing rows.
    ''' </summary>
    Private Sub CheckData()
        ' Clears pink marks left by an earlier failed save.
        SetAllControlBackColor(System.Drawing.Color.White)

        UIDataValidator.CheckRequire(icmb_Select)
        UIDataValidator.CheckRequire(idt_SToshitsuki)
        UIDataValidator.CheckRequire(idt_EToshitsuki)

        UIDataValidator.CheckRequire(ied_FutansyaNo)
        UIDataValidator.CheckRequire(ied_JukyusyaNo)
        UIDataValidator.CheckContainHalfSpace(ied_FutansyaNo)
        UIDataValidator.CheckContainHalfSpace(ied_JukyusyaNo)

        UIDataValidator.CheckDigitNumber(ied_FutansyaNo, 8)
        UIDataValidator.CheckDigitNumber(ied_JukyusyaNo, 7)
        UIDataValidator.CheckRange(idt_SToshitsuki, idt_EToshitsuki)


        Dim publicExpense As PublicExpense = GetSelectedPublicExpense()
        Dim startmonth As String = DateUtil.ToDominicalMonth(idt_SToshitsuki.Text)
        ' The start month must fall inside some period of the selected law number, both ends
        ' inclusive, or N002 is raised.
        If (Not IsSelctedPublicExpenseRange(publicExpense.GetLawNo, startmonth)) Then
            idt_SToshitsuki.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("N002", idt_SToshitsuki)
        Else
            Dim pe As PublicExpense
            ' For every period containing the start month, the end month may not pass that
            ' period's end, and life-insurance users may only use periods flagged
            ' IsOnlyLifeInsuranceWithPublicExpense (N125).
            For Each pe In Me.allPublicExpenses
                ' Months are compared with String.CompareTo, so the result follows the text order
                ' of the converted month strings.
                If (publicExpense.GetLawNo().Equals(pe.GetLawNo()) AndAlso _
                   startmonth.CompareTo(pe.GetStartMonth()) >= 0 AndAlso _
                   pe.GetEndMonth.CompareTo(startmonth) >= 0) Then
                    ' The first 8 characters of the period end's numeric form are passed as the
                    ' limit.
                    UIDataValidator.CheckEndRange(idt_EToshitsuki, DateUtil.ToNumberDate(pe.GetEndMonth, False).ToString.Substring(0, 8))

                    If (currentUser.IsLifeInsurance() AndAlso Not pe.IsOnlyLifeInsuranceWithPublicExpense) Then
                        idt_SToshitsuki.BackColor = System.Drawing.Color.Pink
                        idt_EToshitsuki.BackColor = System.Drawing.Color.Pink
                        Throw New InvalidDataException("N125", idt_SToshitsuki)
                    End If
                End If
            Next
        End If


        ' The entered number must begin with the law number, e.g. law "12" accepts "12xxxxxx" and
        ' rejects "21xxxxxx" with N023.
        If (Not ied_FutansyaNo.Text.StartsWith(publicExpense.GetLawNo())) Then
            ied_FutansyaNo.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("N023", ied_FutansyaNo)
        Else
            ied_FutansyaNo.BackColor = System.Drawing.Color.White
        End If

        ' Compares against existing grid rows of the same law number: column 0 is the law number,
        ' 1 and 2 the displayed start and end months, 5 the stored entry.
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_KouhiList_Sheet1.Models.Data
        Dim i As Integer
        Dim sToushitsuMonth As String
        Dim sToushitsuDate As String
        Dim eToushitsuDate As String
        Dim e As UserPublicExpense

        For i = 0 To model.RowCount - 1
            If (publicExpense.GetLawNo().Equals(model.GetValue(i, 0).ToString())) Then
                sToushitsuMonth = DateUtil.ToDominicalMonth(model.GetValue(i, 1).ToString())
                sToushitsuDate = DateUtil.ToDominicalDate(model.GetValue(i, 1).ToString(), True)
                eToushitsuDate = DateUtil.ToDominicalDate(model.GetValue(i, 2).ToString(), False)
                e = model.GetValue(i, 5)

                ' 住医療独自のデータチェック
                If (publicExpense.GetLawNo().Equals("12")) Then

                    ' When adding under law number 12, a row with the same start month is rejected
                    ' (N002), and overlap is checked only against rows with the same defrayer
                    ' number.
                    If (Not editting) Then
                        '開始年月チェック
                        If (DateUtil.ToDominicalMonth(idt_SToshitsuki.Text).Equals(sToushitsuMonth)) Then
                            idt_SToshitsuki.BackColor = System.Drawing.Color.Pink
                            Throw New InvalidDataException("N002", idt_SToshitsuki)
                        End If

                        ' 負担者チェック
                        If (ied_FutansyaNo.Text.Equals(e.GetDefrayerNo())) Then
                            ' OkNo1
                        Else
                            Continue For
                        End If

                    Else
                        ' 負担者チェック
                        If (Not ied_FutansyaNo.Text.Equals(e.GetDefrayerNo())) Then
                            ' When updating, only rows carrying the entered defrayer number are
                            ' checked, and those matching the selected row's defrayer are skipped,
                            ' so an entry whose number is unchanged is never compared with itself.
                            Continue For
                        ElseIf (ied_FutansyaNo.Text.Equals(GetSelectedUserPublicExpense.GetDefrayerNo())) Then
                            ' OkNo2    現在選択されている行と同じ場合
                            Continue For
                        End If
                    End If

                    ' 期間重複チェック
                    UIDataValidator.CheckOverlapping( _
                        idt_SToshitsuki, idt_EToshitsuki, _
                        sToushitsuDate, eToushitsuDate, _
                        "W014")
                Else
                    ' Other law numbers check overlap only when adding; in update mode they skip
                    ' the overlap check altogether.
                    If (Not editting) Then
                        UIDataValidator.CheckOverlapping(idt_SToshitsuki, idt_EToshitsuki, _
                                                         sToushitsuDate, eToushitsuDate, "W014")
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Takes the user, rebuilds every grid row from its entry list and selects row 0; with no rows
    ''' the edit and delete buttons are disabled. Must be called before SetPublicExpenseData.
    ''' </summary>
    Friend Sub SetUserPublicExpense(ByVal user As User)
        currentUser = user
        Dim userPublicExpenses As IList = currentUser.GetUserPublicExpenses()
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_KouhiList_Sheet1.Models.Data
        ' Setting RowCount to 0 first drops all earlier rows before resizing to the new count.
        model.RowCount = 0
        model.RowCount = userPublicExpenses.Count
        Dim i As Integer
        Dim userPublicExpense As UserPublicExpense
        For i = 0 To userPublicExpenses.Count - 1
            userPublicExpense = userPublicExpenses(i)
            model.SetValue(i, 0, userPublicExpense.GetPublicExpense.GetLawNo())
            model.SetValue(i, 1, DateUtil.ToJapaneseMonth(userPublicExpense.GetStartMonth))
            model.SetValue(i, 2, DateUtil.ToJapaneseMonth(userPublicExpense.GetEndMonth))
            ' The rate is held as a whole percentage; e.g. 90 becomes 0.9, which the % format
            ' shows as "90%".
            model.SetValue(i, 3, Format(userPublicExpense.GetBenefitRate / 100, "##0%"))
            model.SetValue(i, 4, userPublicExpense.GetOwnBurdenAmount())
            ' Column 5 holds the entry object; it lies outside the 5-column selection and is what
            ' editing, deleting and the checks read back.
            model.SetValue(i, 5, userPublicExpense) 'setHidden
        Next

        If model.RowCount > 0 Then
            SelectUserPublicExpenseRow(0)
            btn_Up3.Enabled = True
            btn_Delete3.Enabled = True
        Else
            btn_Up3.Enabled = False
            btn_Delete3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Selects columns 0–4 of one row and makes it active, so ActiveRowIndex drives
    ''' GetSelectedUserPublicExpense; the delete button follows IsRecentService.
    ''' </summary>
    Private Sub SelectUserPublicExpenseRow(ByVal rowIndex As Integer)
        spr_KouhiList_Sheet1.ClearSelection()
        spr_KouhiList_Sheet1.ActiveRowIndex = rowIndex
        spr_KouhiList_Sheet1.AddSelection(rowIndex, 0, 1, 5)

        If (IsRecentService(rowIndex)) Then
            btn_Delete3.Enabled = True
        Else
            btn_Delete3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Empties the inputs and the grid but keeps currentUser and the combo items.
    ''' </summary>
    Friend Sub ClearUserPublicExpenseInfo()
        ClearData()

        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel
        model = spr_KouhiList_Sheet1.Models.Data
        model.RowCount = 0
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to -1 raises SelectedIndexChanged, which exits early because no item
    ''' is selected.
    ''' </summary>
    Friend Sub ClearData()
        SetAllControlBackColor(System.Drawing.Color.White)
        icmb_Select.SelectedIndex = -1
        idt_SToshitsuki.Value = Nothing
        idt_EToshitsuki.Value = Nothing
        ied_FutansyaNo.Text = String.Empty
        ied_JukyusyaNo.Text = String.Empty
        lbl_Kyufuritsu2.Text = String.Empty
        inm_HonninFutangaku.Value = Nothing
    End Sub

    ''' <summary>
    ''' Touches only the input controls, not lbl_Kyufuritsu2 or the grid.
    ''' </summary>
    Friend Sub SetAllControlBackColor(ByVal color As System.Drawing.Color)
        icmb_Select.BackColor = color
        idt_SToshitsuki.BackColor = color
        idt_EToshitsuki.BackColor = color
        ied_FutansyaNo.BackColor = color
        ied_JukyusyaNo.BackColor = color
        inm_HonninFutangaku.BackColor = color
    End Sub

    ''' <summary>
    ''' Loads the combo items from a new UserLedgerDataController; it needs currentUser already set,
    ''' since it asks whether the user is life insurance.
    ''' </summary>
    Friend Sub SetPublicExpenseData()
        Dim userLedgerDataController As UserLedgerDataController = New UserLedgerDataController()

        'コントロールにセットを行うデータを取得する
        Dim publicExpenses As IList = userLedgerDataController.GetPublicExpenses()
        Dim allExpenses As IList = userLedgerDataController.GetAllPublicExpenses()

        currentPublicExpenses = publicExpenses
        allPublicExpenses = allExpenses

        icmb_Select.Items.Clear()
        If (currentUser.IsLifeInsurance()) Then ' 生命保険であればallからselect

            Dim currentExp As PublicExpense = Nothing
            Dim e As PublicExpense
            ' Life-insurance users get one item per run of consecutive flagged periods with the
            ' same law number; currentExp holds the last added one, so e.g. flagged periods 12,
            ' 12, 21 give two items.
            For Each e In allExpenses
                If (e.IsOnlyLifeInsuranceWithPublicExpense) Then
                    If (currentExp Is Nothing OrElse Not currentExp.GetLawNo.Equals(e.GetLawNo)) Then
                        Dim text As String = e.GetLawNo() & ":" & e.GetName()
                        Dim index As Integer = icmb_Select.Items.Add(text)
                        ' The PublicExpense is attached as a sub-item and read back as SubItems(1)
                        ' by GetSelectedPublicExpense and SetUserPublicExpenseData.
                        icmb_Select.Items(index).SubItems.Add(e)
                        currentExp = e
                    End If
                End If
            Next

        Else                                        ' それ以外であれば必要分
            Dim text As String
            Dim index As Integer
            Dim publicExpense As PublicExpense
            ' Other users get one item per entry of the narrower list, without any merging.
            For Each publicExpense In publicExpenses
                text = publicExpense.GetLawNo() & ":" & publicExpense.GetName()
                index = icmb_Select.Items.Add(text)
                icmb_Select.Items(index).SubItems.Add(publicExpense)
            Next

        End If
    End Sub

    ''' <summary>
    ''' Add mode: clears the inputs, unlocks the combo, both months and the burden field, and puts
    ''' the grid back in tab order; the delete button is left to the grid selection.
    ''' </summary>
    Friend Sub SetDefaultMode()
        ClearData()
        idt_SToshitsuki.Enabled = True
        idt_EToshitsuki.Enabled = True
        icmb_Select.Enabled = True
        inm_HonninFutangaku.Enabled = True
        editting = False
        spr_KouhiList.TabStop = True
    End Sub

    ''' <summary>
    ''' Update mode: the combo is locked so the law number cannot change, delete is off and the grid
    ''' leaves tab order; the month fields are locked or unlocked afterwards by
    ''' SetUserPublicExpenseData.
    ''' </summary>
    Private Sub SetUpdateMode()
        ClearData()
        icmb_Select.Enabled = False
        btn_Delete3.Enabled = False
        editting = True
        spr_KouhiList.TabStop = False
    End Sub

    Private Sub icmb_Select_SelectedIndexChanged(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) _
                                                 Handles icmb_Select.SelectedIndexChanged
        ' Also raised when ClearData sets SelectedIndex to -1; then there is nothing to load.
        If (icmb_Select.SelectedItem Is Nothing) Then
            Exit Sub
        End If
        SetAllControlBackColor(System.Drawing.Color.White)
        Dim publicExpense As PublicExpense = GetSelectedPublicExpense()
        ' Shows the selected item's rate; the burden field is open only when the expense reports
        ' IsBurden, otherwise it is emptied.
        lbl_Kyufuritsu2.Text = publicExpense.GetBenefitsRate()

        If (publicExpense.IsBurden()) Then
            inm_HonninFutangaku.Enabled = True
        Else
            inm_HonninFutangaku.Enabled = False
            inm_HonninFutangaku.Value = Nothing

        End If

        ' Changing the law number empties both numbers, so SetUserPublicExpenseData must select
        ' the combo before filling them or they would be wiped.
        ied_FutansyaNo.Text = String.Empty
        ied_JukyusyaNo.Text = String.Empty

    End Sub

    ''' <summary>
    ''' In add mode, once a start month is entered with a law number selected, the first period of
    ''' that law number containing it supplies the end month, the rate and the burden setting.
    ''' </summary>
    Private Sub idt_SToshitsuki_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idt_SToshitsuki.Validated
        If (Not editting) Then
            If (icmb_Select.Text.Equals(String.Empty)) Then
                Exit Sub
            End If
            Dim startMonth As Nullable(Of Date) = idt_SToshitsuki.Value
            ' Equals(Nothing) is true here when the nullable holds no value.
            If (startMonth.Equals(Nothing)) Then
                Exit Sub
            End If
            Dim publicExpense As PublicExpense = GetSelectedPublicExpense()

            For Each pe As PublicExpense In allPublicExpenses
                If (publicExpense.GetLawNo().Equals(pe.GetLawNo())) Then
                    Dim s As String = pe.GetStartMonth
                    Dim d As String = pe.GetEndMonth
                    Dim n As String = DateUtil.ToDominicalMonth(idt_SToshitsuki.Text)
                    If (n.CompareTo(s) >= 0 AndAlso d.CompareTo(n) >= 0) Then
                        idt_EToshitsuki.Number = DateUtil.ToNumberDate(pe.GetEndMonth)
                        lbl_Kyufuritsu2.Text = pe.GetBenefitsRate()

                        If (pe.IsBurden()) Then
                            inm_HonninFutangaku.Enabled = True
                        Else
                            inm_HonninFutangaku.Enabled = False
                            inm_HonninFutangaku.Value = Nothing
                        End If
                        Exit Sub
                    End If
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' True when any period of the selected law number contains the start month, both ends
    ''' inclusive; the law number and month are taken from the combo and the start-month control.
    ''' </summary>
    Private Function IsSelctedPublicExpenseRange(ByVal lowNo As String, ByVal startmonth As String) As Boolean
        Dim publicExpense As PublicExpense = GetSelectedPublicExpense()

        For Each pe As PublicExpense In allPublicExpenses
            If (publicExpense.GetLawNo().Equals(pe.GetLawNo())) Then
                Dim n As String = DateUtil.ToDominicalMonth(idt_SToshitsuki.Text)
                If (n.CompareTo(pe.GetStartMonth()) >= 0 AndAlso pe.GetEndMonth.CompareTo(n) >= 0) Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Needs a selected combo item; the PublicExpense is the sub-item at index 1.
    ''' </summary>
    Private Function GetSelectedPublicExpense() As PublicExpense
        Return icmb_Select.SelectedItem.SubItems(1).Value
    End Function

    ''' <summary>
    ''' Reads the entry object kept in column 5 of the active row.
    ''' </summary>
    Private Function GetSelectedUserPublicExpense() As UserPublicExpense
        Dim rowIndex As Integer = spr_KouhiList_Sheet1.ActiveRowIndex
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel
        model = spr_KouhiList_Sheet1.Models.Data
        Return model.GetValue(rowIndex, 5)
    End Function

    ''' <summary>
    ''' Fills the inputs from the active row for update.
    ''' </summary>
    Private Sub SetUserPublicExpenseData()
        Dim rowIndex As Integer = spr_KouhiList_Sheet1.ActiveRowIndex
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel
        model = spr_KouhiList_Sheet1.Models.Data
        Dim userPublicExpense As UserPublicExpense = model.GetValue(rowIndex, 5)
        Dim i As Integer
        Dim publicExpense As PublicExpense
        ' Selecting the combo item raises SelectedIndexChanged, which empties both numbers, so
        ' this has to come before they are set.
        For i = 0 To icmb_Select.Items.Count - 1
            publicExpense = icmb_Select.Items(i).SubItems(1).Value
            If (userPublicExpense.GetPublicExpense().GetLawNo().Equals(publicExpense.GetLawNo())) Then
                icmb_Select.SelectedIndex = i
                Exit For
            End If
        Next

        ' The grid shows Japanese-style months, so they are converted back before going into the
        ' date controls.
        Dim startMonth As String = DateUtil.ToDominicalMonth(model.GetValue(rowIndex, 1).ToString)
        Dim endMonth As String = DateUtil.ToDominicalMonth(model.GetValue(rowIndex, 2).ToString)
        idt_SToshitsuki.Number = DateUtil.ToNumberDate(startMonth)
        idt_EToshitsuki.Number = DateUtil.ToNumberDate(endMonth)
        ied_FutansyaNo.Text = userPublicExpense.GetDefrayerNo()
        ied_JukyusyaNo.Text = userPublicExpense.GetBeneficiaryNo()
        lbl_Kyufuritsu2.Text = userPublicExpense.GetBenefitRate().ToString()
        inm_HonninFutangaku.Value = userPublicExpense.GetOwnBurdenAmount()

        ' Same test as IsRecentService: for the first row of a run of equal law numbers only the
        ' end month may change; any later row has both months locked and focus goes to
        ' ied_FutansyaNo.
        If (rowIndex.ToString().Equals("0") OrElse _
            Not model.GetValue(rowIndex, 0).ToString().Equals(model.GetValue(rowIndex - 1, 0).ToString())) Then
            idt_SToshitsuki.Enabled = False
            idt_EToshitsuki.Enabled = True
            idt_EToshitsuki.Focus()
        Else
            idt_SToshitsuki.Enabled = False
            idt_EToshitsuki.Enabled = False
            ied_FutansyaNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when not in update mode and every input is empty; any entered value, or
    ''' update mode itself, counts as unsaved work.
    ''' </summary>
    Friend Function IsEditting() As Boolean
        If (Not editting) Then
            If (icmb_Select.Text.Equals(String.Empty)) Then
                Dim startMonth As Nullable(Of Date) = idt_SToshitsuki.Value
                If (Not startMonth.HasValue) Then
                    Dim endMonth As Nullable(Of Date) = idt_EToshitsuki.Value
                    If (Not endMonth.HasValue) Then
                        If (ied_FutansyaNo.Text.Equals(String.Empty) AndAlso _
                            ied_JukyusyaNo.Text.Equals(String.Empty)) Then
                            Dim honninFutangaku As Nullable(Of Decimal) = inm_HonninFutangaku.Value
                            If (honninFutangaku.Equals(Nothing)) Then
                                Return False
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Delete in the combo clears all inputs, not only the selection.
    ''' </summary>
    Private Sub icmb_Select_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Select.KeyDown
        If (e.KeyCode = Windows.Forms.Keys.Delete) Then
            ClearData()
        End If
    End Sub

    ''' <summary>
    ''' The control starts in add mode.
    ''' </summary>
    Private Sub UserPublicExpensInfoControl_Load(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) Handles MyBase.Load
        SetDefaultMode()
    End Sub

    ''' <summary>
    ''' Reselects the first row whose law number and converted start month match the entry; with no
    ''' match, the selection from the last rebuild stays.
    ''' </summary>
    Private Sub SelectUserPublicExpenseRow(ByVal userPublicExpense As UserPublicExpense)
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel
        model = spr_KouhiList_Sheet1.Models.Data
        Dim i As Integer
        Dim lowNo As String
        Dim startMonth As String
        For i = 0 To model.RowCount - 1
            lowNo = model.GetValue(i, 0).ToString()
            startMonth = DateUtil.ToDominicalMonth(model.GetValue(i, 1).ToString())
            If (lowNo.Equals(userPublicExpense.GetPublicExpense.GetLawNo) AndAlso _
                startMonth.Equals(userPublicExpense.GetStartMonth())) Then
                SelectUserPublicExpenseRow(i)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keeps the delete button in step with the newly selected row; e.Range.Row is the first row of
    ''' the selected range.
    ''' </summary>
    Public Sub spr_KouhiList_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles spr_KouhiList.SelectionChanged
        If (spr_KouhiList_Sheet1.RowCount() <= 0) Then
            Exit Sub
        End If

        Dim rowIndex As Integer = e.Range.Row

        If (IsRecentService(rowIndex)) Then
            btn_Delete3.Enabled = True
        Else
            btn_Delete3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' True for row 0 and for any row whose law number differs from the row above, that is the
    ''' first row of each run; e.g. law numbers 12, 12, 21 give True, False, True. The delete button
    ''' is enabled only for such rows.
    ''' </summary>
    Private Function IsRecentService(ByVal index As Integer) As Boolean
        If (index <= 0) Then
            Return True
        Else
            Dim model As FarPoint.Win.Spread.Model.ISheetDataModel
            Dim currentLawNo As String
            Dim previousLawNo As String
            model = spr_KouhiList_Sheet1.Models.Data
            currentLawNo = model.GetValue(index, 0).ToString()
            previousLawNo = model.GetValue(index - 1, 0).ToString()
            If (currentLawNo.Equals(previousLawNo)) Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' A header click moves focus to the save button. A row click in update mode asks C002: on Yes
    ''' the mode is reset and the grid rebuilt, which selects row 0, so the clicked row is selected
    ''' again by hand; on No the click is cancelled. In add mode a click just clears the inputs.
    ''' </summary>
    Private Sub spr_KouhiList_Click(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_KouhiList.CellClick
        If (e.ColumnHeader) Then
            Me.ActiveControl = btn_Down3
        Else
            If (editting) Then
                If (MessageBoxViewer.ShowDialog("C002") = System.Windows.Forms.DialogResult.Yes) Then
                    SetDefaultMode()
                    SetUserPublicExpense(currentUser)
                    Dim rowIndex As Integer = e.Row
                    spr_KouhiList_Sheet1.ClearSelection()
                    spr_KouhiList_Sheet1.ActiveRowIndex = rowIndex
                    spr_KouhiList_Sheet1.AddSelection(rowIndex, 0, 1, 5)
                    If (IsRecentService(rowIndex)) Then
                        btn_Delete3.Enabled = True
                    Else
                        btn_Delete3.Enabled = False
                    End If
                Else
                    e.Cancel = True
                    Exit Sub
                End If
            Else
                SetDefaultMode()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a row runs the edit button's path, then cancels the spread's own handling of
    ''' the event.
    ''' </summary>
    Private Sub spr_KouhiList_DoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_KouhiList.CellDoubleClick
        If (e.ColumnHeader) Then
            Me.ActiveControl = btn_Down3
        Else
            btn_Up3_Click(sender, e)
            e.Cancel = True
        End If
    End Sub
End Class
End Namespace
