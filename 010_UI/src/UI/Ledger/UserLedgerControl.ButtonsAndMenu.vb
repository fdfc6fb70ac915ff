' Drives the user ledger form's name list, toolbar buttons and reference menu. GetUsersEdit and
' SetSelectedUserList build the name combo's table from currentUsers, filtered by the selected
' kana tab. The register, cancel and text-clear handlers move the form between edit and default
' modes through SetDefaultMode. The shared flags editting, isNew, isSaveBtn, strIsRef and eventCtl
' decide whether a handler prompts, rebinds or returns early. Handlers are detached around
' programmatic selection changes so that those changes do not re-enter the same logic.
Namespace UI.Ledger
Partial Public Class UserLedgerControl
    Inherits System.Windows.Forms.Form
    Implements IMenuClosingHandler

    ''' <summary>
    ''' Returns the users whose first furigana character falls in the row of the selected tab, keyed
    ''' for sorting. Tab 11 collects every other initial, and tab 0 matches no case, so on tab 0 the
    ''' result is empty.
    ''' </summary>
    Private Function GetUsersEdit() As SortedList

        Dim result As New SortedList

        Dim user As Business.Ledger.MUser.TO.User
        Dim hurigana As String
        Dim header As String
        For index As Integer = 0 To currentUsers.Count - 1

            user = DirectCast(currentUsers(index), Business.Ledger.MUser.TO.User)

            ' Users with empty furigana keep this header, reach Case Else and appear only on tab
            ' 11.
            header = "Z"

            If Not user.GetHurigana().Equals(String.Empty) Then
                ' Half-width voiced kana such as ｶﾞ are two characters, so Substring(0, 1) yields
                ' the base ｶ and the user lands on the ｶ tab.
                header = user.GetHurigana().Substring(0, 1)
            End If

            ' The key is the furigana padded to 24 characters, then the insured number and the
            ' insurance number. For example "ｱｲ" plus 22 spaces, then "123", then "456". Users
            ' with equal furigana therefore sort by number. SortedList.Add throws
            ' ArgumentException if two users produce the same key.
            hurigana = user.GetHurigana().PadRight(24) & user.GetInsuredNo() & user.GetInsuranceNo()

            Select Case header
                Case "ｱ", "ｲ", "ｳ", "ｴ", "ｵ"
                    If Me.tab_Users.SelectedIndex = 1 Then
                        result.Add(hurigana, user)
                    End If
                Case "ｶ", "ｷ", "ｸ", "ｹ", "ｺ"
                    If Me.tab_Users.SelectedIndex = 2 Then
                        result.Add(hurigana, user)
                    End If
                Case "ｻ", "ｼ", "ｽ", "ｾ", "ｿ"
                    If Me.tab_Users.SelectedIndex = 3 Then
                        result.Add(hurigana, user)
                    End If
                Case "ﾀ", "ﾁ", "ﾂ", "ﾃ", "ﾄ"
                    If Me.tab_Users.SelectedIndex = 4 Then
                        result.Add(hurigana, user)
                    End If
                Case "ﾅ", "ﾆ", "ﾇ", "ﾈ", "ﾉ"
                    If Me.tab_Users.SelectedIndex = 5 Then
                        result.Add(hurigana, user)
                    End If
                Case "ﾊ", "ﾋ", "ﾌ", "ﾍ", "ﾎ"
                    If Me.tab_Users.SelectedIndex = 6 Then
                        result.Add(hurigana, user)
                    End If
                Case "ﾏ", "ﾐ", "ﾑ", "ﾒ", "ﾓ"
                    If Me.tab_Users.SelectedIndex = 7 Then
                        result.Add(hurigana, user)
                    End If
                Case "ﾔ", "ﾕ", "ﾖ"
                    If Me.tab_Users.SelectedIndex = 8 Then
                        result.Add(hurigana, user)
                    End If
                Case "ﾗ", "ﾘ", "ﾙ", "ﾚ", "ﾛ"
                    If Me.tab_Users.SelectedIndex = 9 Then
                        result.Add(hurigana, user)
                    End If
                Case "ﾜ", "ｦ", "ﾝ"
                    If Me.tab_Users.SelectedIndex = 10 Then
                        result.Add(hurigana, user)
                    End If
                Case Else
                    If Me.tab_Users.SelectedIndex = 11 Then
                        result.Add(hurigana, user)
                    End If
            End Select

        Next

        Return result

    End Function

    ''' <summary>
    ''' 選択された事業所の中から指定された被保険者のレコードを検索
    ''' </summary>
    ''' <param name="users">選択された事業所の被保険者リスト</param>
    ''' <remarks></remarks>
    Private Sub SetSelectedUserList(ByVal users As IList)

        ' Rebuilt on every call. Columns are addressed later by index: 0 insured number, 1 name, 2
        ' furigana, 3 insurance number.
        listViewData = New DataTable

        listViewData.Columns.Add("被保険者番号")
        listViewData.Columns.Add("氏名")
        listViewData.Columns.Add("フリガナ")
        listViewData.Columns.Add("証記載保険者番号")

        Dim row As DataRow

        ' Stays -1 unless the form is editing and a row matches currentUser on both numbers. If
        ' several rows match, the last one wins.
        Dim index2 As Integer = -1
        For index As Integer = 0 To users.Count - 1

            Dim user As Business.Ledger.MUser.TO.User = _
                DirectCast(users(index), Business.Ledger.MUser.TO.User)

            row = listViewData.NewRow
            row.Item("被保険者番号") = user.GetInsuredNo()
            row.Item("氏名") = user.GetName()
            row.Item("フリガナ") = user.GetHurigana()
            ' Drops the first two characters, the same way the insurance ledger menu and
            ' icmb_Name_TextClear trim the combo code.
            row.Item("証記載保険者番号") = user.GetInsuranceNo.Substring(2)
            listViewData.Rows.Add(row)

            If Me.editting = True Then
                If Me.currentUser.GetInsuredNo().Equals(user.GetInsuredNo()) Then
                    If Me.currentUser.GetInsuranceNo().Equals(user.GetInsuranceNo()) Then
                        index2 = index
                    End If
                End If
            End If

        Next

        Me.icmb_Name.Clear()
        Me.icmb_Name.Separator = ":"
        Me.icmb_Name.SetDataTable(listViewData)
        Me.icmb_Name.BindDataTB(listViewData, 1, 3)

        ' The kana radio button decides which of columns 1 and 3 SetData receives first.
        ' rdo_Kana_CheckedChanged and rdo_Hokensya_CheckedChanged apply the same orders.
        If Me.rdo_Kana.Checked = True Then
            Me.icmb_Name.SetData(3, 1)
        Else
            Me.icmb_Name.SetData(1, 3)
        End If

        ' Delete is enabled only if SelectUserRow leaves a row selected, so passing -1 disables
        ' it.
        SelectUserRow(index2)

        If Me.icmb_Name.SelectedIndex >= 0 Then
            Me.tlb_btn_Delete.Enabled = True
        Else
            Me.tlb_btn_Delete.Enabled = False
        End If

        ' Clearing printIsEnable here is persistent, so Print stays disabled after this call until
        ' the field is set elsewhere.
        If isNew Then
            printIsEnable = False
        End If

        If printIsEnable Then
            tlb_btn_Print.Enabled = True
        Else
            tlb_btn_Print.Enabled = False
        End If


    End Sub

    Private Sub ied_Name_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' yomiConv runs only while the name field has focus.
        yomiConv.Enabled = True
    End Sub

    Private Sub ied_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Turns reading conversion off before the sender's text is checked for Unicode characters.
        yomiConv.Enabled = False
        Dim obj As Object = sender
        UIDataValidator.CheckUnicodeCharacterInclude2(obj)
    End Sub

    ''' <summary>
    ''' 事業所台帳
    ''' </summary>
    Private Sub tsiOfficeLedger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsiOfficeLedger.Click
        ' Disposes any reference windows opened earlier before a new one is created.
        ReferenceModeClose()
        ToolStripMenuItem.DropDown.Close()
        Dim tmp As Business.Ledger.MOffice.TO.Office = _
            Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice()
        Dim info As New CommonInfo()
        info.IsReference = True

        ' Without a login office, the office ledger opens with an empty office number.
        If Not IsNothing(tmp) Then
            info.JigyoshoNo = tmp.GetOfficeNo()
        Else
            info.JigyoshoNo = ""
        End If

        offLeader = New OfficeLedgerControl
        offLeader.Show(Me.Owner, info, Me)

    End Sub

    ''' <summary>
    ''' 保険者台帳
    ''' </summary>
    Private Sub tsiInsuranceLedger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsiInsuranceLedger.Click

        ReferenceModeClose()
        ToolStripMenuItem.DropDown.Close()
        Dim info As New CommonInfo()
        info.IsReference = True

        Dim index As Integer = Me.icmb_HokensyaNo.SelectedIndex
        Dim code As String = ""

        If index >= 0 Then
            ' Uses the combo's sub-item for the selected insurer without its first two characters.
            ' With no selection the code stays empty.
            code = CStr(Me.icmb_HokensyaNo.SubItems(Me.icmb_HokensyaNo.SelectedIndex)).Substring(2)
        End If

        info.InsuranceCode = code
        insuranceLedgerControl = New InsuranceLedgerControl()
        insuranceLedgerControl.Show(Me.Owner, info, Me)

    End Sub

    ''' <summary>
    ''' 台帳参照オブジェクトを削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReferenceModeClose()

        ' Both fields keep the disposed instance until the next menu click replaces it.
        If Not IsNothing(offLeader) Then
            offLeader.Dispose()
        End If

        If Not IsNothing(insuranceLedgerControl) Then
            insuranceLedgerControl.Dispose()
        End If

    End Sub

    Private Sub btn_Touroku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            ' CheckData and the insurance check below report failures by throwing
            ' InvalidDataException, which the catch turns into a dialog and a focus move.
            Me.CheckData()

            If Me.currentUser.IsLifeInsurance() Then
                Me.HasPublicExpenseLifeProtection()
            End If

            ' A user who is not life insurance needs at least one user insurance before saving.
            If Not Me.currentUser.IsLifeInsurance() Then
                If Me.currentUser.GetUserInsurances.Count = 0 Then
                    Throw New InvalidDataException("WKN093", Me.btn_kakutei)
                End If
            End If

            Dim userType As UserLedgerControl.UserEditType = Me.GetUserEditting()

            ' Registration goes ahead without asking when GetUserEditting returns NONE. Otherwise
            ' a No answer returns before anything is saved.
            If userType <> UserLedgerControl.UserEditType.NONE Then
                Dim result As DialogResult = _
                    MessageBoxViewer.ShowDialog("QKC024", Me.GetUserEdittingName(userType))
                If result = Windows.Forms.DialogResult.No Then
                    Return
                End If
            End If

            ' While this is True, icmb_Name_TextClear skips its discard prompt, so list changes
            ' made during RegistUser do not ask the user.
            isSaveBtn = True

            '処理の軽減化のため、画面に抹消者を表示するための変数null化
            Me.listAllViewData = Nothing

            Me.RegistUser()
            Me.SetDefaultMode(True)

            isSaveBtn = False

        Catch ex As Business.Invoice.TO.InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)

        Catch ex As InvalidDataException

            ' The message is shown with parameters only when the exception carries at least one.
            If Not IsNothing(ex.GetParams) AndAlso ex.GetParams.Count > 0 Then
                MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams)
            Else
                MessageBoxViewer.ShowDialog(ex.GetCode())
            End If

            If Not ex.GetControl Is Nothing Then
                ex.GetControl().Focus()
            End If

        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)

        Finally
            ' Resets the flag even when RegistUser throws, so later text clears prompt again.
            isSaveBtn = False

        End Try

    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.DoCancel()

        ' Focus passes through the name combo before settling on the toolbar, so the combo gains
        ' and then loses focus.
        Me.ActiveControl = Me.icmb_Name
        Me.ActiveControl.Focus()
        Me.ActiveControl = Me.tlb_Menu
        Me.ActiveControl.Focus()

        '保険者番号の背景をリセットする
        Me.SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo)

    End Sub

    Private Sub DoCancel()
        ' In reference mode no prompt is shown. The list is restored from the full table and the
        ' selection is cleared.
        If Me.strIsRef = True Then

            Me.SetDefaultMode(True)

            If Not IsNothing(Me.listViewData) AndAlso Not IsNothing(Me.listAllViewData) Then

                ' Clone copies only the schema, so each row is imported from listAllViewData.
                ' Afterwards the two tables hold separate rows.
                Me.listViewData = Me.listAllViewData.Clone()

                For intCnt As Integer = 0 To Me.listAllViewData.Rows.Count - 1
                    Me.listViewData.ImportRow(Me.listAllViewData.Rows(intCnt))
                Next

            End If

            Me.icmb_Name.SelectedIndex = -1
            Me.perSelectedIndex = -1
            Me.cmbName_OldSelectedIndex = -1

            ' The combo is rebound only when rows exist. An empty table leaves the combo's
            ' previous binding in place.
            If Me.listViewData.Rows.Count > 0 Then
                Me.icmb_Name.Separator = ":"
                Me.icmb_Name.SetDataTable(Me.listViewData)
                Me.icmb_Name.BindDataTB(Me.listViewData, 1, 3)

                If Me.rdo_Kana.Checked = True Then
                    Me.icmb_Name.SetData(3, 1)
                Else
                    Me.icmb_Name.SetData(1, 3)
                End If

            End If

            Return
        End If


        If Me.editting Then

            Dim result As DialogResult = MessageBoxViewer.ShowDialog("QKC002")

            ' Any answer other than Yes keeps the edit in progress.
            If result <> Windows.Forms.DialogResult.Yes Then
                Return
            End If

            ' Enables the radio handlers, which return early while eventCtl is False.
            eventCtl = True
            ' Detached so that clearing the selection does not raise icmb_Name_TextClear and show
            ' the discard prompt a second time.
            RemoveHandler Me.icmb_Name.TextClear, AddressOf Me.icmb_Name_TextClear
            Me.icmb_Name.SelectedIndex = -1
            Me.perSelectedIndex = -1
            Me.cmbName_OldSelectedIndex = -1
            AddHandler Me.icmb_Name.TextClear, AddressOf Me.icmb_Name_TextClear

            Me.SetDefaultMode(True)

        Else

            eventCtl = True
            Me.icmb_Name.SelectedIndex = -1

            Me.perSelectedIndex = -1
            Me.cmbName_OldSelectedIndex = -1

            Me.SetDefaultMode(True)

        End If

        ' Both the editing and non-editing branches end here.
        Me.UpdateUserList(Me.currentUser)

    End Sub

    Private Sub rdo_Kana_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_Kana.CheckedChanged
        If Not eventCtl Then
            Return
        End If

        ' Switching radios raises CheckedChanged on both buttons, so each handler rebinds only
        ' when its own button became checked.
        If Me.rdo_Kana.Checked = True Then
            Me.icmb_Name.BindDataTB(Me.listViewData, 3, 1)
            Me.icmb_Name.SetData(3, 1)
        End If

    End Sub

    Private Sub rdo_Hokensya_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_Hokensya.CheckedChanged
        If Not eventCtl Then
            Return
        End If

        If Me.rdo_Hokensya.Checked Then
            Me.icmb_Name.BindDataTB(Me.listViewData, 1, 3)
            Me.icmb_Name.SetData(1, 3)
        End If
    End Sub

    Private Sub icmb_Name_TextClear() Handles icmb_Name.TextClear

        ' In reference mode, clearing the name leaves edit mode without a prompt and bounces focus
        ' back to the combo.
        If strIsRef = True Then

            oldSelectedTab = tab_Users.SelectedIndex
            Me.SetDefaultMode(False)

            Me.ActiveControl = Me.lbl_Title
            Me.ActiveControl.Focus()
            Me.ActiveControl = Me.icmb_Name
            Me.ActiveControl.Focus()

        Else

            ' No prompt appears during a save from btn_Touroku_Click, or when nothing is being
            ' added or edited.
            If Not isSaveBtn Then
                If Me.isNew OrElse Me.editting Then

                    Dim result As DialogResult = MessageBoxViewer.ShowDialog("QKC002")

                    '「いいえ」が選択された場合、メソッドを終了する。
                    If result = DialogResult.No Then
                        '選択可能なテキスト変更イベントを無効にする
                        RemoveHandler Me.icmb_Name.SelectTextChanged, AddressOf Me.icmb_Name_SelectTextChanged
                        ' Both combo handlers are detached while the list is rebuilt and
                        ' reselected, so these changes do not re-enter this method.
                        RemoveHandler Me.icmb_Name.TextClear, AddressOf Me.icmb_Name_TextClear

                        If tab_Users.SelectedIndex = 0 Then
                            SetSelectedUserList(New ArrayList(currentUsers))
                        Else
                            SetSelectedUserList(New ArrayList(GetUsersEdit.Values))
                        End If

                        Dim hihokensyaNo As String = Me.ied_HihokensyaNo.Text
                        Dim hokensyaNo As String = ""
                        If Me.icmb_HokensyaNo.SelectedIndex >= 0 Then
                            Dim code As String = CStr(Me.icmb_HokensyaNo.SubItems(Me.icmb_HokensyaNo.SelectedIndex))

                            ' A code loses its first two characters to match column 3 as built in
                            ' SetSelectedUserList. Codes shorter than that are compared as they are.
                            If code.Length() >= 2 Then
                                hokensyaNo = code.Substring(2)
                            Else
                                hokensyaNo = code
                            End If

                        End If
                        ' Selects the first row whose insured number matches the text box and
                        ' whose column 3 matches the trimmed insurer code. If none matches, the
                        ' selection stays as SetSelectedUserList left it.
                        For index As Integer = 0 To Me.listViewData.Rows.Count - 1
                            If Me.listViewData.Rows(index).Item(0).ToString.Equals(hihokensyaNo) AndAlso _
                                Me.listViewData.Rows(index).Item(3).ToString.Equals(hokensyaNo) Then
                                Me.icmb_Name.SelectedIndex = index
                                Exit For
                            End If
                        Next

                        'タブ変更を無効
                        RemoveHandler Me.tab_Users.Selecting, AddressOf tab_Users_Selecting
                        ' The Selecting handler is detached so that going back to the remembered
                        ' tab does not run the tab change logic.
                        Me.tab_Users.SelectedIndex = oldSelectedTab
                        AddHandler Me.tab_Users.Selecting, AddressOf tab_Users_Selecting

                        '選択可能なテキスト変更イベントを再開始する
                        AddHandler Me.icmb_Name.SelectTextChanged, AddressOf Me.icmb_Name_SelectTextChanged
                        AddHandler Me.icmb_Name.TextClear, AddressOf Me.icmb_Name_TextClear

                        ' Returns early and leaves the current edit untouched.
                        Me.ResumeLayout()
                        Return

                    End If

                    '「はい」が選択された場合、編集の中止となる。
                    Me.isNew = False
                    ' Answering Yes drops the new or edited user and falls through to the default
                    ' mode.
                    Me.editting = False

                End If
            End If

            Me.SetDefaultMode(False)

        End If

        '現在のタブを記憶する
        oldSelectedTab = tab_Users.SelectedIndex

        ' The list is rebuilt only when the combo text is empty. Tab 0 shows every user, and any
        ' other tab shows the GetUsersEdit subset sorted by its key.
        If "".Equals(Me.icmb_Name.Text) Then

            '事業所に登録されている被保険者一覧を取得
            If tab_Users.SelectedIndex = 0 Then
                SetSelectedUserList(New ArrayList(currentUsers))
            Else
                SetSelectedUserList(New ArrayList(GetUsersEdit.Values))
            End If

            Me.ActiveControl = Me.icmb_Name
            Me.ActiveControl.Focus()
            Me.ActiveControl = Me.tab_Users
            Me.ActiveControl.Focus()

            ' Resets the remembered selection so the next selection counts as a change.
            Me.cmbName_OldSelectedIndex = -1

        End If

        UpdateUserList2(currentUser)

    End Sub
End Class
End Namespace
