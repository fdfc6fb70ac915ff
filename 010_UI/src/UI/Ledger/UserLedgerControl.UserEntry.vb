' Manages the user ledger form's user list and the editing of one user: loading, validating,
' assembling, saving and deleting. SetUserList fetches users through UserLedgerController, keeps
' them in currentUsers, copies them into the listViewData table and binds that table to the name
' combo. A chosen row is loaded by SetUserData into currentUser and the editor controls. The
' confirm button runs CheckData and then AssembleUser, which writes the controls back into
' currentUser; RegistUser then saves it and UpdateUserList reloads the list and reselects it.
' Insurance numbers carry a "00" prefix in User objects and combo sub-items but not in list rows,
' so every comparison adds or strips those two characters.
Imports UI.Util
Imports UI.Util.Resource

Imports UI.Controller.Ledger
Imports Business.Common
Imports Business.ControlMaster.TO
Imports Business.Invoice.TO
Imports Business.Ledger.MInsurance.TO
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MUser
Imports Business.Ledger.MUser.ExtendTO
Imports Business.Ledger.MUser.TO

Namespace UI.Ledger
    Partial Public Class UserLedgerControl
        Inherits System.Windows.Forms.Form
        Implements UI.IMenuClosingHandler

#Region "メソッド"
#Region "初期化"

        ''' <summary>
        ''' 利用者一覧をセットする
        ''' </summary>
        Private Sub SetUserList()
            ' A new controller is created on each call, so the list always reflects the latest
            ' stored users. currentUsers keeps the raw User objects because CheckData uses them
            ' for its duplicate check.
            Dim ledgerController As New UI.Controller.Ledger.UserLedgerController()
            Dim users As IList = ledgerController.GetListViewUsers
            Me.currentUsers = users
            listViewData = New DataTable
            listViewData.Columns.Add("被保険者番号")
            listViewData.Columns.Add("氏名")
            listViewData.Columns.Add("フリガナ")
            listViewData.Columns.Add("証記載保険者番号")

            ' Each element must be a User, or CType throws InvalidCastException. Row columns 0 to
            ' 3 are, in order, insured number, name, kana and insurance number, and later code
            ' reads rows by these indexes.
            For i As Integer = 0 To users.Count - 1
                Dim listUser As Business.Ledger.MUser.TO.User = CType(users(i), Business.Ledger.MUser.TO.User)
                Dim row As DataRow = listViewData.NewRow()

                row("被保険者番号") = listUser.GetInsuredNo()
                row("氏名") = listUser.GetName()
                row("フリガナ") = listUser.GetHurigana()
                ' The stored number drops its first two characters for display. For example,
                ' "00131011" becomes "131011". A stored value shorter than two characters would
                ' make Substring throw.
                row("証記載保険者番号") = listUser.GetInsuranceNo().Substring(2)
                listViewData.Rows.Add(row)
            Next

            ' listAllViewData is filled only while it is Nothing, so it holds the first full list
            ' until RemoveUser clears it. Reloads after saving do not refresh it.
            If IsNothing(listAllViewData) Then
                listAllViewData = New DataTable
                listAllViewData = listViewData.Clone
                For i As Integer = 0 To listViewData.Rows.Count - 1
                    listAllViewData.ImportRow(listViewData.Rows(i))
                Next
            End If
            ' The TextClear handler is detached while the combo is cleared, so clearing does not
            ' run icmb_Name_TextClear. It is reattached immediately afterwards.
            RemoveHandler Me.icmb_Name.TextClear, AddressOf icmb_Name_TextClear


            Me.icmb_Name.Clear()
            AddHandler Me.icmb_Name.TextClear, AddressOf icmb_Name_TextClear

            ' The combo is bound only when there is at least one user. With an empty list it stays
            ' cleared.
            If listViewData.Rows.Count > 0 Then
                icmb_Name.Separator = ":"
                icmb_Name.SetDataTable(listViewData)
                icmb_Name.BindDataTB(listViewData, New Integer() {1, 3})

                ' The kana radio button only changes the column index order passed to SetData,
                ' {3,1} instead of {1,3}.
                If rdo_Kana.Checked Then
                    icmb_Name.SetData(New Integer() {3, 1})
                Else
                    icmb_Name.SetData(New Integer() {1, 3})
                End If
            End If

            '参照モードの場合

            If strIsRef Then
                ' In reference mode the user is chosen from strRiyousyaCode and strIsuranceCode
                ' rather than by the operator. strIsuranceCode is compared with column 3, so it
                ' must be in the unprefixed form. If either code is empty, no search runs,
                ' selectedRow stays -1 and the form falls back to SetReferenceMode.
                Dim selectedRow As Integer = -1
                If Not strRiyousyaCode.Equals(String.Empty) AndAlso Not strIsuranceCode.Equals(String.Empty) Then
                    For i As Integer = 0 To listViewData.Rows.Count - 1
                        If listViewData.Rows(i)(0).ToString.Equals(strRiyousyaCode) AndAlso _
                           listViewData.Rows(i)(3).ToString.Equals(strIsuranceCode) Then
                            selectedRow = i
                            Exit For
                        End If
                    Next

                    ' SelectedIndex is set even when no row matched, which gives -1.
                    ' perSelectedIndex tracks the same value.
                    Me.icmb_Name.SelectedIndex = selectedRow
                    perSelectedIndex = selectedRow
                End If

                If selectedRow >= 0 Then
                    SetUserData()
                Else
                    SetReferenceMode()

                End If

                ' Focus is given to the name combo first and then to the toolbar, so the toolbar
                ' ends up focused.
                Me.ActiveControl = icmb_Name
                Me.ActiveControl.Focus()

                Me.ActiveControl = tlb_Menu
                Me.ActiveControl.Focus()
            End If

            ' 印刷ボタンを使用可にする
            If printIsEnable = False Then
                ' The print flag is only ever raised here, and only when it was false and the list
                ' has rows. Once it is true it stays true through later reloads, unless isNew
                ' forces it off below.
                If Me.listViewData.Rows.Count > 0 Then
                    printIsEnable = True
                Else
                    printIsEnable = False
                End If
            End If

            ' SelectUserRow does nothing in reference mode, so this sets row 0 only in normal
            ' mode. The delete button follows whether a row is selected.
            If icmb_Name.SelectedIndex >= 0 Then
                SelectUserRow(0)
                tlb_btn_Delete.Enabled = True
            Else
                tlb_btn_Delete.Enabled = False
            End If

            ' While a new user is being entered, printing is disabled whatever the list holds. For
            ' example, with printIsEnable false and three rows, the flag becomes true and then
            ' false again, so the print button ends up disabled.
            If isNew = True Then
                printIsEnable = False
            End If

            If printIsEnable = True Then
                tlb_btn_Print.Enabled = True
            Else
                tlb_btn_Print.Enabled = False
            End If

            ' The register button always starts disabled after a reload.
            Me.btn_Touroku.Enabled = False

        End Sub

        ''' <summary>
        ''' 利用者情報をセットする
        ''' </summary>
        Private Sub SetUserData()

            ' 選択分の利用者情報を取得する
            Dim idx As Integer = icmb_Name.SelectedIndex

            ' The row is read at the combo's SelectedIndex, so combo items must stay in
            ' listViewData row order. An index of -1 would throw here, outside the Try.
            Dim userNo As String = CStr(listViewData.Rows(idx).Item(0))
            ' The "00" that SetUserList stripped is put back, because GetUser is looked up with
            ' the full stored number.
            Dim insuranceNo As String = "00" + CStr(listViewData.Rows(idx).Item(3))

            Try
                Dim ledgerController As New UI.Controller.Ledger.UserLedgerController()
                ' Only BusinessException is caught below. Any other failure in this chain
                ' propagates to the caller, and the controls may be left partly filled.
                currentUser = ledgerController.GetUser(userNo, insuranceNo)
                Me.ied_Name.Text = currentUser.GetName
                Me.ied_Furigana.Text = currentUser.GetHurigana
                Me.rdo_Male.Checked = currentUser.IsMan
                Me.rdo_Female.Checked = Not currentUser.IsMan
                Me.idt_Birthday.DominicalDate = currentUser.GetBirthDay
                Me.ied_HihokensyaNo.Text = currentUser.GetInsuredNo
                ' 保険者番号
                For i As Integer = 0 To Me.icmb_HokensyaNo.Items.Count - 1
                    ' Combo sub-items hold "00"-prefixed numbers (see SetInsuranceData), so they
                    ' match the user's stored number directly. If nothing matches, the previous
                    ' selection is kept.
                    If CType(Me.icmb_HokensyaNo.SubItems(i), String).Equals(currentUser.GetInsuranceNo()) Then
                        Me.icmb_HokensyaNo.SelectedIndex = i
                        Exit For
                    End If
                Next

                ' For users whose IsLifeInsurance is true, every control on the basic-info tab
                ' except btn_GoKaigo is disabled, as are the burden-list buttons and grid. The
                ' Else branch re-enables all of them, because the same controls are reused for the
                ' next user. Both branches load the food and residence cost.
                If currentUser.IsLifeInsurance() Then
                    For Each ctrl As Control In tab_p1_kihonInfo.Controls
                        If Not ctrl.Name = btn_GoKaigo.Name Then
                            ctrl.Enabled = False
                        End If
                    Next

                    btn_Up4.Enabled = False
                    btn_Down4.Enabled = False
                    btn_Delete4.Enabled = False

                    grp_Futan.Enabled = False
                    spr_FutanList.Enabled = False

                    SetUserFoodResidenceCost(currentUser)
                Else
                    For Each ctrl As Control In tab_p1_kihonInfo.Controls
                        ctrl.Enabled = True
                    Next
                    btn_Up4.Enabled = True
                    btn_Down4.Enabled = True
                    btn_Delete4.Enabled = True

                    grp_Futan.Enabled = True
                    spr_FutanList.Enabled = True
                    SetUserFoodResidenceCost(currentUser)
                End If

                ' 利用者保険情報を設定する
                SetUserInsurances(currentUser)

                ' 利用者公費情報
                SetUserPublicExpense(currentUser)

                ' 利用者要介護情報
                SetUserCareState(currentUser)

                ' 利用者サービス事業所情報
                SetUserService(currentUser)

                '社福軽減情報
                SetUserSocialWelfareReduction(currentUser)

                '住所地特例情報
                SetUserJusyochiInfo(currentUser)

                ' 給付率を設定する
                SetKyufuritsu()

                ' DataGridViewにセットする
                SetCareStateData()

                ' DataGridViewにセットする
                SetPublicExpenseData()

                ' The grid fills and default-mode setters run only after each section has been
                ' handed currentUser above.
                SetClaimInsuranceData()

                SetHokensyaNoData()

                ' 保険のデフォルト画面を設定する
                SetUserInsuranceDefaultMode()

                ' 要介護情報のデフォルト画面を設定する
                SetUserCareStateDefaultMode()

                ' 公費情報のデフォルト画面を設定する
                SetUserPublicExpenseDefaultMode()

                ' 事業所情報のデフォルト画面を設定する
                SetUserServiceDefaultMode()

                '　社福軽減情報のデフォルト画面を設定する
                SetSyahukuDefaultMode()

                ' 住所地情報のデフォルト画面を設定する
                SetUserJusyochiDefaultMode()

                SetUserCostDefaultMode()

            Catch ex As Business.BusinessException
                ' エラーダイアログを表示
                UI.MessageBoxViewer.ShowErrorDialog(ex)
                ' After an error dialog the method ends, leaving whatever was already loaded on
                ' screen.
                Exit Sub
            End Try

        End Sub

        ''' <summary>
        ''' The list is reloaded from storage, and then the row with the same insured number and
        ''' prefixed insurance number is selected. Tab-change handlers are detached while the tab is
        ''' forced to index 0, so they do not fire. With Nothing, row 0 is selected instead. If no
        ''' row matches, only the selection made by SetUserList remains.
        ''' </summary>
        Private Sub UpdateUserList(ByVal targetUser As Business.Ledger.MUser.TO.User)
            SetUserList()
            If targetUser Is Nothing Then
                SelectUserRow(0)
                RemoveHandler tab_Users.Selecting, AddressOf tab_Users_Selecting
                RemoveHandler Me.tab_Users.SelectedIndexChanged, AddressOf Me.tab_Users_SelectedIndexChanged
                tab_Users.SelectedIndex = 0
                AddHandler Me.tab_Users.SelectedIndexChanged, AddressOf Me.tab_Users_SelectedIndexChanged
                AddHandler tab_Users.Selecting, AddressOf tab_Users_Selecting
                Exit Sub
            End If
            For i As Integer = 0 To listViewData.Rows.Count - 1
                Dim userNo As String = listViewData.Rows(i)(0)
                Dim insuranceNo As String = "00" + CStr(listViewData.Rows(i)(3))
                If userNo.Equals(targetUser.GetInsuredNo()) AndAlso _
                   insuranceNo.Equals(targetUser.GetInsuranceNo()) Then
                    SelectUserRow(i)
                    RemoveHandler tab_Users.Selecting, AddressOf tab_Users_Selecting
                    RemoveHandler Me.tab_Users.SelectedIndexChanged, AddressOf Me.tab_Users_SelectedIndexChanged
                    tab_Users.SelectedIndex = 0
                    AddHandler Me.tab_Users.SelectedIndexChanged, AddressOf Me.tab_Users_SelectedIndexChanged
                    AddHandler tab_Users.Selecting, AddressOf tab_Users_Selecting
                    Exit Sub
                End If
            Next
        End Sub
        ''' <summary>
        ''' The same as UpdateUserList's matching step, except that the list is not reloaded and a
        ''' Nothing argument does nothing.
        ''' </summary>
        Private Sub UpdateUserList2(ByVal targetUser As Business.Ledger.MUser.TO.User)
            If targetUser IsNot Nothing Then
                For i As Integer = 0 To listViewData.Rows.Count - 1
                    Dim userNo As String = listViewData.Rows(i)(0)
                    Dim insuranceNo As String = "00" + CStr(listViewData.Rows(i)(3))
                    If userNo.Equals(targetUser.GetInsuredNo()) AndAlso _
                       insuranceNo.Equals(targetUser.GetInsuranceNo()) Then
                        SelectUserRow(i)
                        RemoveHandler tab_Users.Selecting, AddressOf tab_Users_Selecting
                        RemoveHandler Me.tab_Users.SelectedIndexChanged, AddressOf Me.tab_Users_SelectedIndexChanged
                        tab_Users.SelectedIndex = 0
                        AddHandler Me.tab_Users.SelectedIndexChanged, AddressOf Me.tab_Users_SelectedIndexChanged
                        AddHandler tab_Users.Selecting, AddressOf tab_Users_Selecting
                        Exit Sub
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Each insurer is shown as "number:name", and its "00"-prefixed number is stored as a
        ''' sub-item under the index the item received. For example, insurer 131011 is displayed as
        ''' "131011:…" with sub-item "00131011". SetUserData, CheckData and AssembleUser all read
        ''' these sub-items.
        ''' </summary>
        Private Sub SetInsuranceData()
            Dim ctrler As New Controller.Ledger.UserLedgerDataController()
            Dim insurances As IList = ctrler.GetSingleInsurances()

            Me.icmb_HokensyaNo.Clear()
            For i = 0 To insurances.Count - 1
                Dim insuranceItem As Insurance = CType(insurances(i), Insurance)
                Dim insuranceString As String = insuranceItem.GetInsuranceNo & ":" & insuranceItem.GetInsuranceName
                Dim index As Integer = Me.icmb_HokensyaNo.Items.Add(insuranceString)
                Me.icmb_HokensyaNo.SubItems.Add(index, "00" + insuranceItem.GetInsuranceNo())
            Next
            ' The list starts with no insurer selected, so CheckData's require check fails until
            ' the operator chooses one.
            Me.icmb_HokensyaNo.SelectedIndex = -1

        End Sub

        ''' <summary>
        ''' 利用者一覧の行を選択する
        ''' </summary>
        ''' <param name="rowIndex">行の番号</param>
        Private Sub SelectUserRow(ByVal rowIndex As Integer)
            ' In reference mode the selection is fixed by SetUserList, so programmatic row
            ' selection is ignored.
            If Not strIsRef Then
                Me.icmb_Name.SelectedIndex = rowIndex
            End If
        End Sub

        ''' <summary>
        ''' 利用者の情報をクリアする
        ''' </summary>
        Private Sub ClearUserInfo(Optional ByVal selectUserFlag As Boolean = False)
            ' With selectUserFlag True, the name combo selection and the stored indexes are kept,
            ' and only the detail fields are reset.
            Me.ied_Name.Text = String.Empty
            Me.ied_Furigana.Text = String.Empty
            If selectUserFlag = False Then
                ' The TextClear handler is detached so that resetting the selection does not
                ' trigger it.
                RemoveHandler Me.icmb_Name.TextClear, AddressOf icmb_Name_TextClear
                Me.icmb_Name.SelectedIndex = -1
                perSelectedIndex = -1
                cmbName_OldSelectedIndex = -1
                AddHandler Me.icmb_Name.TextClear, AddressOf icmb_Name_TextClear
            End If
            Me.idt_Birthday.DominicalDate = String.Empty
            ' The era combo is reset to index 2 and the gender to male.
            Me.idt_Birthday.Gengou.SelectedIndex = 2
            Me.rdo_Male.Checked = True
            Me.ied_HihokensyaNo.Text = String.Empty
            Me.icmb_HokensyaNo.SelectedIndex = -1
            If Not IsNothing(addressForm) Then
                addressForm.ClearAddress()
            End If
            ' Every per-section editing flag is cleared before each section clears its own
            ' controls, so none of the sections is reported as being edited afterwards.
            publicExpenseIpdateing = False
            userServiceEditting = False
            userInsurancesEditting = False
            userCareStateEditting = False
            userPublicExpenseEditting = False
            syahukuEditting = False
            userJusyochiEditting = False
            userCostEditting = False
            userPublicExpenseUpdateing = False

            ClearUserInsuranceInfo()
            ClearUserCareStateInfo()
            ClearUserPublicExpenseInfo()
            ClearUserServiceInfo()
            ClearUserFoodResidenceCostInfo()
            ClearUserSocialWelfareReductionInfo()
            ClearUserJusyochiInfoInfo()
        End Sub

        ''' <summary>
        ''' 各コントロールのBackColorを設定する
        ''' </summary>
        Private Sub SetAllControlBackColor(ByVal color As System.Drawing.Color)

            ' CheckData calls this with white to remove earlier pink error highlights before
            ' validating again. The date control is recoloured through ComboColor rather than
            ' BackColor.
            Me.ied_Name.BackColor = color
            Me.ied_Furigana.BackColor = color
            Me.idt_Birthday.ComboColor = color
            Me.ied_HihokensyaNo.BackColor = color
            Me.icmb_HokensyaNo.BackColor = color
            Me.icmb_HokensyaNo.BackColor = color

        End Sub

        ''' <summary>
        ''' 新規利用者を作成する
        ''' </summary>
        Private Sub CreateNewUser()
            ' currentUser is replaced by an empty User before the screen is cleared, and each
            ' section is bound to that empty object. isNew is not changed here.
            currentUser = New Business.Ledger.MUser.TO.User()
            ClearUserInfo()
            SetInsertMode()

            SetUserInsurances(currentUser)

            SetUserCareState(currentUser)

            SetUserPublicExpense(currentUser)

            SetUserService(currentUser)

            SetUserSocialWelfareReduction(currentUser)

            SetUserJusyochiInfo(currentUser)

            ' The tab tracking index is reset so that later tab handling starts from the first
            ' tab.
            Me.oldSelectedTab = 0
            SetInsertModeGuideLeft()
        End Sub

        ''' <summary>
        ''' 確定ボタン押下処理
        ''' </summary>

        Private Sub btn_kakutei_Click(ByVal sender As Object, ByVal e As System.EventArgs)

            ' One button serves two purposes, and its caption decides the branch. The "確定" caption
            ' validates and assembles, then switches the caption to "クリア"; the "クリア" caption asks
            ' for confirmation and starts a new user.
            Try
                If btn_kakutei.Text = "確定" Then

                    ' データの妥当性チェック
                    CheckData()
                    ' The caption and isKakutei change only after CheckData has passed. A
                    ' validation failure jumps to the Catch, so the button stays in confirm mode.
                    Me.btn_kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                    btn_kakutei.Text = "クリア"
                    isKakutei = True

                    ' データを組み立てる処理
                    AssembleUser()
                    SetKakuteiMode()
                    SetInsertModeGuideLeft()
                    ' Each grid's scrollbar is reloaded after confirmation, and then the insurance
                    ' grid's bar is adjusted.
                    spr_HokenList_ScrollBar_Load(Me.spr_HokenList)
                    spr_KaigoList_ScrollBar_Load(Me.spr_KaigoList)
                    spr_KouhiList_ScrollBar_Load(Me.spr_KouhiList)
                    spr_FutanList_ScrollBar_Load(Me.spr_FutanList)
                    spr_JusyochiList_ScrollBar_Load(Me.spr_JusyochiList)
                    spr_SyahukuList_ScrollBar_Load(Me.spr_SyahukuList)

                    'スクロールバー調整
                    Set_spr_HokenList_ScrollBar()
                Else
                    ' 「入力をクリアします。…」のダイアログを表示する
                    Select Case MessageBoxViewer.ShowDialog("QKC002")
                        ' Only Yes resets the form. Any other answer leaves the entered data and
                        ' the clear caption unchanged.
                        Case Windows.Forms.DialogResult.Yes
                            Me.tab_Main.SelectedIndex = 0
                            'ファンクションキーの関連でスクロールバーが表示されなくなったので加装
                            isKakutei = False
                            Me.btn_kakutei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                            btn_kakutei.Text = "確定"
                            CreateNewUser()
                        Case Else
                            Exit Sub
                    End Select
                End If

                ' The insurer combo highlight is reset to white only on successful paths. On a
                ' validation error it keeps the colour CheckData gave it.
                SetComboBoxBackColor(System.Drawing.Color.White, icmb_HokensyaNo)
            Catch ex As InvalidDataException
                ' エラーダイアログを表示する
                If Not IsNothing(ex.GetParams()) AndAlso _
                ex.GetParams.Count > 0 Then
                    ' The message parameters are passed only when the exception carries a
                    ' non-empty list. Focus then moves to the offending control, if one was
                    ' attached.
                    MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
                Else
                    MessageBoxViewer.ShowDialog(ex.GetCode)
                End If
                If ex.GetControl IsNot Nothing Then
                    ex.GetControl.Focus()
                End If
                Exit Sub
            End Try

        End Sub

        ''' <summary>
        ''' The first vertical scrollbar inside the insurance grid is stored in spr_HokenListVsBar.
        ''' When all rows fit, it is kept visible but disabled. For example, with a height of 200, a
        ''' header of 40 and rows of 20, Int(160/20) gives 8 rows, so 5 rows give a disabled bar and
        ''' 10 leave it untouched.
        ''' </summary>
        Friend Sub Set_spr_HokenList_ScrollBar()
            For Each ctrl As Control In Me.spr_HokenList.Controls
                If TypeOf ctrl Is VScrollBar Then

                    spr_HokenListVsBar = CType(ctrl, VScrollBar)

                    ' OrElse stops before Rows(0) is read when the grid is empty, so the empty
                    ' case does not index a missing row.
                    If Me.spr_HokenList.RowCount <= 0 OrElse _
                        (Me.spr_HokenList.RowCount <= _
                         Int(((Me.spr_HokenList.Height - Me.spr_HokenList.ColumnHeadersHeight) / (Me.spr_HokenList.Rows(0).Height)))) Then
                        spr_HokenListVsBar.Visible = True
                        spr_HokenListVsBar.Enabled = False
                    End If
                    Exit For
                End If
            Next
        End Sub
#End Region

#Region "登録・削除"

        ''' <summary>
        ''' Registers a new user or modifies the existing one, then reloads the list. The reduction
        ''' checks run before any save, so a thrown InvoiceException prevents saving.
        ''' </summary>
        Private Sub RegistUser()

            Dim ledgerController As New UserLedgerController()
            ' The form values are written into currentUser first, so the checks below see what is
            ' on screen.
            AssembleUser()

            Dim userSocialWelfareReductionList As IList = Me.currentUser.GetUserSocialWelfareReductions
            For ustl As Integer = 0 To userSocialWelfareReductionList.Count - 1
                Dim userSocialWelfareReduction As Business.Ledger.MUser.TO.UserSocialWelfareReduction = CType(userSocialWelfareReductionList(ustl), Business.Ledger.MUser.TO.UserSocialWelfareReduction)
                Dim ustlStartMonth As String = userSocialWelfareReduction.GetStartMonth
                Dim ustlEndMonth As String = userSocialWelfareReduction.GetEndMonth

                '厚生労働省通知：社会福祉法人軽減制度の対象サービスについて（負担額30％）「平成２３年４月からの軽減」指示分の追加対応
                '負担割合30％軽減の制度スタート ＝ BB155:平成23年(2011年)4月以降 
                If ustlEndMonth.CompareTo("201104") >= 0 Then
                    ' When a public expense with law number "12" or "25" falls in the reduction
                    ' period, a warning is shown if the service is neither format4 nor create1.
                    ' That case does not stop the save; a reduction rate other than 1000 does.
                    If currentUser.CheckUserPublicExpenses("12", ustlStartMonth, ustlEndMonth) OrElse _
                       currentUser.CheckUserPublicExpenses("25", ustlStartMonth, ustlEndMonth) Then
                        If currentUser.GetUserService.IsTargetForm(UserService.TargetForm.format4) = False AndAlso _
                           currentUser.GetUserService.IsTargetForm(UserService.TargetForm.create1) = False Then
                            MessageBoxViewer.ShowWarningDialog(New Business.BusinessException(Resource.UIMessageResource.GetInstance.GetUIMessage("WKB067").GetMessage))
                        End If
                        If Not CType(userSocialWelfareReductionList(ustl), Business.Ledger.MUser.TO.UserSocialWelfareReduction).GetReductionRate.Equals(1000) Then
                            Throw New Business.Invoice.TO.InvoiceException(Resource.UIMessageResource.GetInstance.GetUIMessage("WKB066").GetMessage, New Exception)
                        End If

                    End If
                End If

            Next

            ' isNew is cleared only after RegistUser returns, so a failed registration is tried
            ' again as a new user.
            If isNew Then
                ledgerController.RegistUser(currentUser)
                isNew = False
            Else
                ledgerController.ModifyUser(currentUser)
            End If

            ' The saved user is reselected after the reload, using the "00"-prefixed number that
            ' AssembleUser stored.
            UpdateUserList(currentUser)

        End Sub

        Private Sub RemoveUser()
            Dim ledgerController As New UserLedgerController()
            Dim message As String = String.Empty
            ' Deletion is refused while the controller reports untransmitted data. The controller
            ' fills message, and it is shown as the second parameter.
            If ledgerController.HasUntransmission(GetSelectedUser(), message) Then
                MessageBoxViewer.ShowDialog("WKW019", {"利用者", message})
                Exit Sub
            End If
            If MessageBoxViewer.ShowDialog("QKC061") = Windows.Forms.DialogResult.Yes Then
                ledgerController.RemoveUser(GetSelectedUser())
                ' Clearing listAllViewData makes the next SetUserList rebuild the full-list copy
                ' without the deleted user.
                Me.listAllViewData = Nothing
                UpdateUserList(Nothing)
                SetDefaultMode(True)
            End If
        End Sub

#End Region

#Region "チェック"

        ''' <summary>
        ''' The checks run in order and stop at the first failure with an InvalidDataException
        ''' naming the control, which btn_kakutei_Click reports. Highlights are reset to white
        ''' first, so only the current failure shows pink.
        ''' </summary>
        Private Sub CheckData()
            Me.SetAllControlBackColor(Color.White)
            Me.SetUserServiceAllControlBackColor(Color.White)

            SetComboBoxBackColor(Color.White, Me.icmb_KubunNo)
            SetComboBoxBackColor(Color.White, Me.icmb_Jigyosyo)
            SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo)


            '利用者名
            UIDataValidator.CheckRequire(Me.ied_Name)

            '生年月日
            UIDataValidator.CheckRequire(Me.idt_Birthday)
            ' 2012/11追加対応
            UIDataValidator.CheckEndRange2(idt_Birthday, "19890108")

            '被保険者番号有り
            UIDataValidator.CheckRequire(Me.ied_HihokensyaNo)
            UIDataValidator.CheckContainHalfSpace(Me.ied_HihokensyaNo)

            ' The length is checked before the character loop, so indexes 0 to 9 always exist.
            Dim wks As Integer = Me.ied_HihokensyaNo.Text.Length
            If Not wks.Equals(10) Then
                Me.ied_HihokensyaNo.BackColor = Color.Pink

                Throw New InvalidDataException("WKW016", ied_HihokensyaNo)
            End If
            Me.ied_HihokensyaNo.BackColor = Color.White
            Me.ied_HihokensyaNo.BackColor = Color.White

            ' The first character must be a digit or 'H', and the other nine must be digits. For
            ' example, "H123456789" passes, while "1234A67890" fails at index 4 with WKN135.
            For i As Integer = 0 To 9
                Dim tmpchr As Char = Me.ied_HihokensyaNo.Text.ToCharArray()(i)

                If (i = 0 AndAlso Not (Char.IsDigit(tmpchr)) AndAlso _
                    Not tmpchr.Equals("H"c)) Then
                    Me.ied_HihokensyaNo.BackColor = Color.Pink

                    Throw New InvalidDataException("WKN017", ied_HihokensyaNo)
                ElseIf (i <> 0 AndAlso Not Char.IsDigit(tmpchr)) Then
                    Me.ied_HihokensyaNo.BackColor = Color.Pink

                    Throw New InvalidDataException("WKN135", ied_HihokensyaNo)
                End If
            Next

            ' checkFlag only chooses which message the insurer require check reports.
            If Me.checkFlag Then
                '証記載保険者番号有り
                UIDataValidator.CheckRequire(Me.icmb_HokensyaNo, "WKN131")
            Else
                '証記載保険者番号有り
                UIDataValidator.CheckRequire(Me.icmb_HokensyaNo)
            End If

            SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo)
            ' The duplicate check applies only to new users and runs against currentUsers as
            ' loaded by SetUserList. It reads the sub-item at SelectedIndex, relying on the
            ' require check above having rejected an empty selection.
            If isNew Then
                ' 同じ保険者に同じ被保険者番号が存在する場合
                Dim insuredNo As String = Me.ied_HihokensyaNo.Text
                Dim insuranceNo As String = CType(Me.icmb_HokensyaNo.SubItems(Me.icmb_HokensyaNo.SelectedIndex), String)

                For i As Integer = 0 To currentUsers.Count - 1
                    Dim insured As User = CType(currentUsers(i), User)
                    Dim insuredNoUI As String = insured.GetInsuredNo()
                    Dim insuranceNoUI As String = insured.GetInsuranceNo()
                    If insuredNo.Equals(insuredNoUI) AndAlso insuranceNo.Equals(insuranceNoUI) Then
                        Me.ied_HihokensyaNo.BackColor = Color.Pink
                        Throw New InvalidDataException("WKN018", Me.ied_HihokensyaNo)
                    Else
                        Me.ied_HihokensyaNo.BackColor = Color.White
                    End If
                Next
            End If

            Dim service As New UserService()

            ' The service is assembled from the current controls, so these checks use unsaved
            ' input.
            service = Me.AssembleUserService()

            If service.IsTargetForm(UserService.TargetForm.insurance) OrElse _
                service.IsTargetForm(UserService.TargetForm.format4) OrElse _
                service.IsTargetForm(UserService.TargetForm.format5) OrElse _
                service.IsTargetForm(UserService.TargetForm.format7) Then
                '区分番号
                UIDataValidator.CheckFirstSpeceRequire(Me.icmb_KubunNo)
            End If
            ' The office must be given whenever its combo is enabled. For creation type "2", no
            ' office-kind check follows.
            If Me.icmb_Jigyosyo.Enabled() Then
                UIDataValidator.CheckRequire(Me.icmb_Jigyosyo)
                Dim cdna As CodeName = CType(Me.icmb_KubunNo.SubItems(Me.icmb_KubunNo.SelectedIndex), CodeName)
                ' 空白以外の場合
                If Not cdna.GetCode().Equals("2") Then
                    Dim soffce As UserLedgerDataController = New Controller.Ledger.UserLedgerDataController()
                    Dim support As Office = soffce.GetSupportOffice(CType(Me.icmb_Jigyosyo.SubItems(Me.icmb_Jigyosyo.SelectedIndex), Office).GetOfficeNo())

                    ' The service-code checks apply only to offices whose kind is "1". Any other
                    ' kind passes.
                    If support.GetOfficeKind().Equals("1") Then
                        ' 事業者種別が「介護支援事業所」の場合
                        ' 作成区分が「1:居宅」の場合
                        If cdna.GetCode().Equals("1") Then
                            ' 居宅支援、小規模多機能型居宅介護、複合型サービスを行っていない場合
                            If (Not support.HasOfficeService("43")) AndAlso _
                                (Not support.HasOfficeService("73")) AndAlso _
                                (Not support.HasOfficeService("77")) Then
                                Me.icmb_Jigyosyo.BackColor = Color.Pink
                                Dim params1 As String = "「43:居宅支援」「73:小規模多機能」「77:複合型看小」のいずれも"
                                Dim params2 As String = "「" + cdna.GetName() + "」"
                                Throw New InvalidDataException("WKW050", New String() {params1, params2}, Me.icmb_Jigyosyo)
                            End If
                            ' 作成区分が「3:予防」の場合
                        ElseIf cdna.GetCode().Equals("3") Then
                            ' 予防支援、予防多機能型、予防ケアマネを行っていない場合
                            If (Not support.HasOfficeService("46")) AndAlso _
                                (Not support.HasOfficeService("75")) AndAlso _
                                (Not support.HasOfficeService("AF")) Then
                                Me.icmb_Jigyosyo.BackColor = Color.Pink
                                Dim params1 As String = "「46:予防支援」「75:予防多機能型」「AF:予防ケアマネ」のいずれも"
                                Dim params2 As String = "「" + cdna.GetName() + "」"
                                Throw New InvalidDataException("WKW050", New String() {params1, params2}, Me.icmb_Jigyosyo)
                            End If
                        End If
                    End If
                End If
            End If

            ' 年月日
            If Me.idt_Nengappi.Enabled AndAlso _
                Not Me.idt_Nengappi.JapaneseDate.Equals("") Then

                UIDataValidator.CheckStartRange(Me.idt_Nengappi, "19990401")
            End If


            '給付管理票ありの場合
            '様式3の場合

            If Me.chk_KyufuKanrihyo.Checked = True OrElse _
                Me.chk_Yoshiki3.Checked = True OrElse _
                Me.chk_Yoshiki4.Checked = True OrElse _
                Me.chk_Yoshiki5.Checked = True Then

                Me.CheckServiceData(service)

            End If

        End Sub

        Private Sub CheckServiceData(ByVal service As UserService)

            ' An empty creation type is rejected with WKN029, which has no control attached, so no
            ' control gets focus.
            If service.GetCreationType.Equals(String.Empty) Then
                Throw New InvalidDataException("WKN029")
            End If
        End Sub

        ''' <summary>
        ''' Returns normally as soon as one public expense has law number "12". Otherwise, including
        ''' when the list is empty, it throws WKN090.
        ''' </summary>
        Private Sub HasPublicExpenseLifeProtection()

            Dim userPublicExpenses As IList = Me.currentUser.GetUserPublicExpenses

            For Each publicExpense As UserPublicExpense In userPublicExpenses

                If publicExpense.GetPublicExpense.GetLawNo.Equals("12") Then
                    Return
                End If
            Next
            Throw New InvalidDataException("WKN090")
        End Sub

        ''' <summary>
        ''' The first section whose editing check is true decides the result, in this order:
        ''' insurance, public expense, care state, cost, social welfare reduction, residence. When
        ''' none is true, the result is UserUnmodified.
        ''' </summary>
        Private Function GetUserEditting() As UserEditType

            If Me.IsInsurancesEditting() Then

                Return UserEditType.UserInsurance

            ElseIf Me.IsPublicExpenseEditting() Then

                Return UserEditType.UserPublicExpense

            ElseIf Me.IsCareStateEditting() Then

                Return UserEditType.UserCareState

            ElseIf Me.IsCostEditting() Then

                Return UserEditType.UserFoodResidenceCost

            ElseIf Me.IsSyahukuEditting() Then

                Return UserEditType.UserSocialWelfareReduction

            ElseIf Me.IsJusyochiEditting Then

                Return UserEditType.UserJusyochiInfo

            Else

                Return UserEditType.UserUnmodified

            End If

        End Function

        ''' <summary>
        ''' Maps each edit type to its section label. UserUnmodified and any other value give an
        ''' empty string.
        ''' </summary>
        Private Function GetUserEdittingName(ByVal editType As UserEditType) As String

            If editType = UserEditType.UserInsurance Then

                Return "保険情報"

            ElseIf editType = UserEditType.UserPublicExpense Then

                Return "公費情報"

            ElseIf editType = UserEditType.UserCareState Then

                Return "要介護情報"

            ElseIf editType = UserEditType.UserFoodResidenceCost Then

                Return "負担限度額情報"

            ElseIf editType = UserEditType.UserSocialWelfareReduction Then

                Return "社福軽減情報"

            ElseIf editType = UserEditType.UserJusyochiInfo Then

                Return "住所地特例情報"

            Else

                Return String.Empty

            End If

        End Function
#End Region

#Region "組み立て"

        ''' <summary>
        ''' The current control values are written into the existing currentUser, and the same
        ''' object is returned, so callers and the form share it. An insurer must be selected,
        ''' because the sub-item is read at SelectedIndex.
        ''' </summary>
        Private Function AssembleUser() As Business.Ledger.MUser.TO.User

            With Me.currentUser
                '被保険者番号
                .SetInsuredNo(Me.ied_HihokensyaNo.Text)
                '証記載保険者番号
                ' 保険者
                .SetInsuranceNo(CType(Me.icmb_HokensyaNo.SubItems(Me.icmb_HokensyaNo.SelectedIndex), String))
                ' 氏名
                .SetName(Me.ied_Name.Text)
                ' フリガナ
                .SetHurigana(Me.ied_Furigana.Text)
                ' 生年月日
                .SetBirthDay(DateUtil.ToDominicalDate(Me.idt_Birthday.JapaneseDate))
                '性別
                If rdo_Male.Checked = True Then
                    .SetGender(User.Gender.male)
                Else
                    .SetGender(User.Gender.female)
                End If
                .SetHurigana(Me.ied_Furigana.Text)

                '利用者サービス
                .SetUserService(Me.AssembleUserService())

            End With

            Return currentUser

        End Function

#End Region
#End Region
    End Class
End Namespace
