' Drives this ledger form's start-up, toolbar commands and its screen modes: default (no user
' being edited), insert (new user), update (existing user), reference (read-only) and the mode set
' by SetKakuteiMode, which loads every detail list for currentUser. The Load handler fills the
' insurance and user lists, in an order that depends on strIsRef, and applies reference mode when
' strIsRef is set. Each mode method rewrites the same shared flags (editting, isNew, isKakutei,
' checkFlag, printIsEnable), the toolbar buttons, tab colours and key-field label styles. Other
' handlers, such as the toolbar's new-user and print commands, read those flags.
Option Strict Off
Option Explicit On

Imports Business.Ledger.MUser
Imports Business.MType.Mark
Imports Business.MUser
Imports Business.Ledger
Imports Business.Normalization
Imports Business.Ledger.Office
Imports Business.Ledger.Insurance
Imports Business.Ledger.User
Imports Business.Ledger.User.TO
Imports Business.Ledger.Office.TO

Namespace UI.Ledger
Partial Public Class UserLedgerControl
    Inherits Form
    Implements IMenuClosingHandler

    ''';<summary>
    ''';初期表示制御処理
    ''';</summary>
    ''';<remarks></remarks>
    Private Sub UserLedgerControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The reading listener is built on the name and furigana boxes and switched off at
            ' once; nothing in this method turns it back on.
            yomiConv = New ImeListener(Me.ied_Name, Me.ied_Furigana)

            yomiConv.Enabled = False

            'strCommInfoを設定する
            strCommInfo.GamenName = UI.FormName.FormName_RYS
            'タイトルの設定
            Me.Text = UI.Hlp.SetFormTitle.SetTitle(strCommInfo)

            'ヘルプ情報の設定
            UI.Hlp.SetFormHelp.SetFormHelp(Me, ToolStripMenuItem)

            'タブコントロール内で使用中のタブへ
            Me.tab_Main.SelectedIndex = 0
            ' Tab page 2 is selected briefly so it is shown once before lbl_Kyufuritsu2 is
            ' disabled. The main tab then goes back to page 0 and stays disabled until a mode
            ' method enables it.
            Me.tab_Main.SelectedIndex = 2
            Me.lbl_Kyufuritsu2.Enabled = False
            Me.tab_Main.SelectedIndex = 0
            Me.tab_Main.Enabled = False

            ' In reference mode the insurance data is loaded before the user list; in edit mode
            ' the order is reversed. SetReferenceMode must run after SetUserList because it reads
            ' icmb_Name.SelectedIndex.
            If strIsRef Then
                yomiConv.Enabled = False

                SetInsuranceData()

                SetUserList()
                SetReferenceMode()

                ' Centres the form in the working area, then shifts it 50 pixels right and down.
                ' Example: a 1920-wide area and a 1000-wide form give (920 / 2) + 50 = 510.
                Dim posx As Integer = CInt((SystemInformation.WorkingArea.Width - Me.Size.Width) / 2) + 50
                Dim posy As Integer = CInt((SystemInformation.WorkingArea.Height - Me.Size.Height) / 2) + 50
                ' Manual start position is needed, or the form's default start position would
                ' override the Location set below.
                Me.StartPosition = FormStartPosition.Manual
                Me.Location = New Point(posx, posy)

                Me.lbl_Remarks.Visible = True
                Me.lbl_Remarks.BringToFront()

            Else
                SetUserList()

                SetInsuranceData()
                Me.lbl_Remarks.Visible = False
                ' In edit mode Cancel starts disabled; SetInsertMode and SetUpdateMode enable it
                ' later.
                Me.btn_Cancel.Enabled = False
            End If

            ' Set only after the lists and the mode have been loaded.
            eventCtl = True

            Call spr_HokenList_ScrollBar_Load(spr_HokenList)
            Me.ActiveControl = Me.icmb_Name
            Me.ActiveControl.Focus()
            '前回選択されていたタブページ
            oldSelectedTab = 0

            Call SetAll_Click(Me)

            '入力スコープ設定処理
            SetInputScope(ied_Furigana.Handle, New IntPtr(45))

        Catch ex As Business.BusinessException
            ' Only BusinessException is caught here; any other exception leaves the Load handler.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Focus moves to icmb_Name, then to the toolbar, then back to icmb_Name. This makes the
    ''' control that was being edited raise its leave events before the command runs, and leaves the
    ''' caret on the name combo.
    ''' </summary>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        Me.ActiveControl = Me.icmb_Name
        Me.ActiveControl.Focus()
        Me.ActiveControl = Me.tlb_Menu
        Me.ActiveControl.Focus()
        Me.ActiveControl = Me.icmb_Name
        Me.ActiveControl.Focus()
        ' Dispatch depends on the button's position in tlb_Menu.Buttons. Indexes 1, 3, 5 and 7 do
        ' nothing here.
        Select Case Me.tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0
                DoReturn()
            Case 1
            Case 2
                ' While a record is being edited, the user must confirm. Yes drops currentUser and
                ' goes on to create a new user; No leaves everything unchanged.
                If editting Then
                    If MessageBoxViewer.ShowDialog("QKC002") = System.Windows.Forms.DialogResult.Yes Then
                        Me.currentUser = Nothing
                    Else
                        Exit Sub
                    End If
                End If
                ' After the new user is created, the insurance list's scroll bar is rebuilt and
                ' refreshed, and focus goes to the name box for typing.
                Call CreateNewUser()
                Call spr_HokenList_ScrollBar_Load(Me.spr_HokenList)
                Call Set_spr_HokenList_ScrollBar()
                Me.ActiveControl = Me.ied_Name
                Me.ActiveControl.Focus()
            Case 3
            Case 4

                ' A BusinessException from RemoveUser is shown as a dialog and does not stop the
                ' form.
                Try
                    RemoveUser()
                Catch ex As Business.BusinessException
                    MessageBoxViewer.ShowErrorDialog(ex)
                End Try
            Case 5
            Case 6

                '印刷処理
                Dim id As String = ""
                ' id and srcID stay at their initial values if no view row matches, and they are
                ' passed to the print form like that.
                Dim srcID As String = ""
                Dim insNumber As String = Me.ied_HihokensyaNo.Text
                Dim hokenstyaNum As String = ""
                ' With no insurer selected (index -1), hokenstyaNum stays at its initial value. An
                ' 8-character sub-item loses its first two characters, so "12345678" becomes
                ' "345678". Shorter or longer sub-items are used unchanged.
                If Me.icmb_HokensyaNo.SelectedIndex >= 0 Then
                    If (CStr(Me.icmb_HokensyaNo.SubItems.Item(Me.icmb_HokensyaNo.SelectedIndex)).Length = 8) Then
                        hokenstyaNum = CStr(Me.icmb_HokensyaNo.SubItems.Item(Me.icmb_HokensyaNo.SelectedIndex)).Substring(2)
                    Else
                        hokenstyaNum = Me.icmb_HokensyaNo.SubItems.Item(Me.icmb_HokensyaNo.SelectedIndex)
                    End If
                End If

                Dim selectRowViewData As Integer = -1
                ' Scans listAllViewData for the first row whose column 0 equals the insured-person
                ' number and whose column 3 equals the insurer number. Comparisons are ordinal on
                ' ToString values.
                For r As Integer = 0 To Me.listAllViewData.Rows.Count - 1
                    If Me.listAllViewData.Rows(r)(0).ToString().Equals(insNumber) AndAlso Me.listAllViewData.Rows(r)(3).ToString().Equals(hokenstyaNum) Then
                        selectRowViewData = r
                        Exit For
                    End If
                Next
                If selectRowViewData >= 0 Then
                    id = CStr(Me.listAllViewData.Rows(selectRowViewData)(0))
                    ' srcID is column 3 with "00" placed in front. A match on "345678" gives
                    ' "00345678", whatever two characters the 8-character sub-item started with.
                    srcID = "00" & CStr(Me.listAllViewData.Rows(selectRowViewData)(3))
                End If

                ' A new print form is created for each print request and shown modally with this
                ' form as owner.
                Me.printForm = New UserPrintForm()
                '印刷フォームを表示する
                Me.printForm.ShowDialog(Me, id, srcID)

            Case 7
            Case 8
                'ヘルプ
                UI.Hlp.SetFormHelp.DoManual("UserLedgerForm")
        End Select
    End Sub

    ''';<summary>
    ''';原簿メモをクリックした時の処理
    Private Sub btn_Memo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Uses the same focus round-trip as the toolbar handler, but it ends on btn_Memo.
        Me.ActiveControl = Me.icmb_Name
        Me.ActiveControl.Focus()
        Me.ActiveControl = Me.btn_Memo
        Me.ActiveControl.Focus()

        addressForm = New UserLedgerAddressForm
        ' Opens the address dialog modally with currentUser's address, passing strIsRef on to the
        ' dialog.
        addressForm.ShowDialog(Me, currentUser.GetAddress, strIsRef)

    End Sub

    Private Sub ied_UserName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Emptying the name also clears the furigana; any other name edit leaves the furigana as
        ' it is.
        If Me.ied_Name.Text.Length = 0 Then
            Me.ied_Furigana.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Returns the screen to the state with no user being edited. When isNeedChangeTabUser is True,
    ''' the user-list tab is reset to its first page.
    ''' </summary>
    Private Sub SetDefaultMode(ByVal isNeedChangeTabUser As Boolean)
        Call ClearUserInfo(False)

        If isNeedChangeTabUser Then
            ' Both tab handlers are detached while SelectedIndex is forced to 0, so the reset does
            ' not run tab_Users_Selecting or tab_Users_SelectedIndexChanged. They are attached
            ' again afterwards.
            RemoveHandler Me.tab_Users.Selecting, AddressOf Me.tab_Users_Selecting
            RemoveHandler Me.tab_Users.SelectedIndexChanged, AddressOf Me.tab_Users_SelectedIndexChanged
            Me.tab_Users.SelectedIndex = 0
            AddHandler Me.tab_Users.SelectedIndexChanged, AddressOf Me.tab_Users_SelectedIndexChanged
            AddHandler Me.tab_Users.Selecting, AddressOf Me.tab_Users_Selecting

        End If

        ' The detail tabs are locked on page 0. Every section's inputs return to a white
        ' background, and all tab captions are greyed out.
        Me.tab_Main.SelectedIndex = 0
        Me.tab_Main.Enabled = False
        Me.btn_Cancel.Enabled = False
      
        Call SetAllControlBackColor(Color.White)
        Call SetUserInsuranceAllControlBackColor2(Color.White)
        Call SetUserCareStateAllControlBackColor(Color.White)
        Call SetUserPublicExpenseAllControlBackColor(Color.White)
        Call SetUserCostAllControlBackColor(Color.White)
        Call SetUserJusyochiAllControlBackColor(Color.White)
        Call SetUserSyahukuAllControlBackColor(Color.White)
        Me.tab_p1_kihonInfo.ForeColor = Color.Gray
        Me.tab_p2_kouhiInfo.ForeColor = Color.Gray
        Me.tab_p3_kaigoInfo.ForeColor = Color.Gray
        Me.tab_p4_serviceInfo.ForeColor = Color.Gray
        Me.tab_p5_syahukuInfo.ForeColor = Color.Gray
        Me.tab_p6_JusyochiInfo.ForeColor = Color.Gray
        Me.tab_p7_futanInfo.ForeColor = Color.Gray
        ' The button's font and caption are reset, and isKakutei is cleared together with it.
        Me.btn_kakutei.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Me.btn_kakutei.Text = "確定"
        Me.btn_kakutei.Enabled = False
        Me.isKakutei = False
        Me.rdo_Kana.Checked = True
        Me.btn_Touroku.Enabled = False
        Me.tlb_btn_Delete.Enabled = False

        ' isNew is read here before it is reset below. Coming back from insert mode, Print
        ' therefore stays disabled even when listAllViewData has rows.
        If Me.isNew Then
            Me.printIsEnable = False
            Me.tlb_btn_Print.Enabled = False
        ElseIf listAllViewData.Rows.Count > 0 Then
            Me.printIsEnable = True
            Me.tlb_btn_Print.Enabled = True
        Else
            Me.printIsEnable = False
            Me.tlb_btn_Print.Enabled = False
        End If

        ' The user panel is disabled and both edit flags are cleared, so the new-user command will
        ' not ask for confirmation.
        Me.pnl_UserInsuranceInfo.Enabled = False
        Me.editting = False
        Me.isNew = False

        ' The four key-field labels go back to the plain background and regular weight; the insert
        ' and update modes make them lime and bold.
        Me.lbl_Name.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_Name.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Birthday.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_Birthday.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Hihokensya.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_Hihokensya.Font = New Font("ＭＳ ゴシック", 9.75!)
        Me.lbl_Hokensya.BackColor = Color.FromArgb(192, 255, 255)
        Me.lbl_Hokensya.Font = New Font("ＭＳ ゴシック", 9.75!)

        ' The guide panel shows the reference-mode text, and the insurer combo is repainted white.
        Call SetReferenceModeGuideLeft()
        Call SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo)

    End Sub

    ''' <summary>
    ''' Prepares the form to enter a new user. Only the basic-info tab caption is black, and the
    ''' insured-person and insurer number inputs are unlocked.
    ''' </summary>
    Private Sub SetInsertMode()
        Me.pnl_UserInsuranceInfo.Enabled = True
        Me.tlb_btn_Delete.Enabled = False
        Me.tlb_btn_Print.Enabled = False
        Me.btn_kakutei.Enabled = True
        Me.btn_kakutei.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Me.btn_kakutei.Text = "確定"
        ' tab_Main is enabled so page 0 and the tab order can be set. It is disabled again further
        ' down, so insert mode ends with the detail tabs locked.
        Me.tab_Main.Enabled = True
        Me.tab_Main.SelectedIndex = 0
        Me.tab_Main.TabIndex = 0
        Me.rdo_Kana.Checked = True
        Me.rdo_Hokensya.Checked = False
        Me.ied_HihokensyaNo.Enabled = True
        Me.icmb_HokensyaNo.Enabled = True
        Me.isKakutei = False
        Call SetAllControlBackColor(Color.White)
        Call SetUserInsuranceAllControlBackColor(Color.White)
        Call SetUserCareStateAllControlBackColor(Color.White)
        Call SetUserPublicExpenseAllControlBackColor(Color.White)
        Call SetUserCostAllControlBackColor(Color.White)
        Call SetUserJusyochiAllControlBackColor(Color.White)
        Call SetUserSyahukuAllControlBackColor(Color.White)
        Call SetUserServiceAllControlBackColor(Color.White)

        Me.tab_Main.Enabled = False
        Me.tab_p1_kihonInfo.ForeColor = Color.Black
        Me.tab_p2_kouhiInfo.ForeColor = Color.Gray
        Me.tab_p3_kaigoInfo.ForeColor = Color.Gray
        Me.tab_p4_serviceInfo.ForeColor = Color.Gray
        Me.tab_p5_syahukuInfo.ForeColor = Color.Gray
        Me.tab_p6_JusyochiInfo.ForeColor = Color.Gray
        Me.tab_p7_futanInfo.ForeColor = Color.Gray
        Me.btn_Touroku.Enabled = True
        ' editting and isNew are both True; checkFlag is False here, while update mode sets it to
        ' True.
        Me.editting = True
        Me.checkFlag = False
        Me.isNew = True
        Me.btn_Cancel.Enabled = True
        ' As in SetDefaultMode, the tab handlers are detached while the first user tab is
        ' selected. The list is refilled from a new ArrayList copied from currentUsers, so the
        ' callee gets its own list object.
        RemoveHandler Me.tab_Users.Selecting, AddressOf Me.tab_Users_Selecting
        RemoveHandler Me.tab_Users.SelectedIndexChanged, AddressOf Me.tab_Users_SelectedIndexChanged
        Me.tab_Users.SelectedIndex = 0
        Call SetSelectedUserList(New ArrayList(currentUsers))
        AddHandler Me.tab_Users.SelectedIndexChanged, AddressOf Me.tab_Users_SelectedIndexChanged
        AddHandler Me.tab_Users.Selecting, AddressOf Me.tab_Users_Selecting

        ' Outside reference mode, all four key-field labels are highlighted lime and bold.
        If Not strIsRef Then
            Me.lbl_Name.BackColor = Color.Lime
            Me.lbl_Name.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            Me.lbl_Birthday.BackColor = Color.Lime
            Me.lbl_Birthday.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            Me.lbl_Hihokensya.BackColor = Color.Lime
            Me.lbl_Hihokensya.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            Me.lbl_Hokensya.BackColor = Color.Lime
            Me.lbl_Hokensya.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        End If

        ' The insert-mode guide is shown, and every combo box in the detail sections is repainted
        ' white.
        Call SetInsertModeGuideLeft()

        Call SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo)
        Call SetComboBoxBackColor(Color.White, Me.icmb_KaigoCondition)
        Call SetComboBoxBackColor(Color.White, Me.icmb_KubunNo)
        Call SetComboBoxBackColor(Color.White, Me.icmb_Jigyosyo)
        Call SetComboBoxBackColor(Color.White, Me.icmb_Select)
        Call SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo_Touroku)
        Call SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo_Syahuku)
    End Sub

    ''' <summary>
    ''' Prepares the form to edit an existing user. All detail tabs are active, but the
    ''' insured-person and insurer numbers are locked.
    ''' </summary>
    Private Sub SetUpdateMode()
        Me.pnl_UserInsuranceInfo.Enabled = True

        ' Delete and Cancel are enabled only while a name is selected in icmb_Name.
        If Me.icmb_Name.SelectedIndex >= 0 Then
            Me.tlb_btn_Delete.Enabled = True
            Me.btn_Cancel.Enabled = True
        Else
            Me.tlb_btn_Delete.Enabled = False
            Me.btn_Cancel.Enabled = False
        End If

        ' Print availability follows whether listAllViewData has rows. The result is kept in
        ' printIsEnable so that SetReferenceMode can reuse it.
        If listAllViewData.Rows.Count > 0 Then
            Me.printIsEnable = True
            Me.tlb_btn_Print.Enabled = True
        Else
            Me.printIsEnable = False
            Me.tlb_btn_Print.Enabled = False
        End If

        Me.tab_Main.Enabled = True
        Me.btn_kakutei.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Me.btn_kakutei.Text = "確定"
        ' The button keeps its caption but is disabled in this mode.
        Me.btn_kakutei.Enabled = False
        Me.ied_HihokensyaNo.Enabled = False
        Me.icmb_HokensyaNo.Enabled = False
        Call SetAllControlBackColor(Color.White)
        Call SetUserInsuranceAllControlBackColor(Color.White)
        Call SetUserCareStateAllControlBackColor(Color.White)
        Call SetUserPublicExpenseAllControlBackColor(Color.White)
        Call SetUserCostAllControlBackColor(Color.White)
        Call SetUserJusyochiAllControlBackColor(Color.White)
        Call SetUserSyahukuAllControlBackColor(Color.White)

        Me.tab_Main.Enabled = True
        Me.tab_p1_kihonInfo.ForeColor = Color.Black
        Me.tab_p2_kouhiInfo.ForeColor = Color.Black
        Me.tab_p3_kaigoInfo.ForeColor = Color.Black
        Me.tab_p4_serviceInfo.ForeColor = Color.Black
        Me.tab_p5_syahukuInfo.ForeColor = Color.Black
        Me.tab_p6_JusyochiInfo.ForeColor = Color.Black
        Me.tab_p7_futanInfo.ForeColor = Color.Black
        Me.tab_Main.SelectedIndex = 0
        Me.btn_Touroku.Enabled = True
        Me.editting = True
        ' checkFlag is True here but False in insert mode; isNew is cleared, so the form is in
        ' edit state with an existing user.
        Me.checkFlag = True
        Me.isNew = False
        ' Name and birthday stay highlighted as editable. The two number labels return to the
        ' plain style because their inputs are locked above.
        If Not strIsRef Then
            Me.lbl_Name.BackColor = Color.Lime
            Me.lbl_Name.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            Me.lbl_Birthday.BackColor = Color.Lime
            Me.lbl_Birthday.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            Me.lbl_Hihokensya.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Hihokensya.Font = New Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_Hokensya.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Hokensya.Font = New Font("ＭＳ ゴシック", 9.75!)
        End If

        ' The guide text follows strIsRef, so reference mode keeps its own guide even on this
        ' path.
        If Me.strIsRef Then
            Call SetReferenceModeGuideLeft()

        Else
            Call SetUpdateModeGuideLeft()

        End If

        Call SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo)
        Call SetComboBoxBackColor(Color.White, Me.icmb_KaigoCondition)
        Call SetComboBoxBackColor(Color.White, Me.icmb_KubunNo)
        Call SetComboBoxBackColor(Color.White, Me.icmb_Jigyosyo)
        Call SetComboBoxBackColor(Color.White, Me.icmb_Select)
        Call SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo_Touroku)
        Call SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo_Syahuku)
    End Sub

    ''';<summary>
    ''';参照モードに画面を設定する
    Private Sub SetReferenceMode()

        ' Reference mode hides the two ledger menu items, the new and delete buttons with their
        ' separators, and the register button, and shows the reference title instead of the normal
        ' one.
        Me.tsiInsuranceLedger.Visible = False
        Me.tsiOfficeLedger.Visible = False

        'データの有無により更新ボタンの制御
        If Me.icmb_Name.SelectedIndex >= 0 Then
            Me.tab_Main.Enabled = True
        Else
            Me.tab_Main.Enabled = False
        End If

        Me.tab_Main.SelectedIndex = 0
        Me.btn_Touroku.Visible = False
        Me.lbl_Title.Visible = False
        Me.lbl_TitleSansyou.Visible = True
        Me.lbl_TitleSansyou.BringToFront()
        Me.tlb_btn_New.Visible = False
        Me.tlb_Sep5.Visible = False
        Me.tlb_btn_Delete.Visible = False
        Me.tlb_Sep2.Visible = False

        ' The panel itself stays enabled because its children cannot be used while it is disabled.
        ' Each child except btn_Memo is then disabled one by one, so the memo stays usable in
        ' read-only mode.
        Me.pnl_UserInsuranceInfo.Enabled = True

        For Each Control As Control In Me.pnl_UserInsuranceInfo.Controls
            If Not Control.Name = btn_Memo.Name Then Control.Enabled = False

        Next

        ' The memo opens currentUser's address, so it is enabled only while a name is selected.
        If Me.icmb_Name.SelectedIndex < 0 Then
            Me.btn_Memo.Enabled = False
        Else
            Me.btn_Memo.Enabled = True
        End If


        'データの有無により印刷ボタンの制御
        If Me.printIsEnable Then
            Me.tlb_btn_Print.Enabled = True
        Else
            Me.tlb_btn_Print.Enabled = False
        End If

        Call SetReferenceModeGuideLeft()

        Me.tab_p1_kihonInfo.ForeColor = Color.Black
        Me.tab_p2_kouhiInfo.ForeColor = Color.Black
        Me.tab_p3_kaigoInfo.ForeColor = Color.Black
        Me.tab_p4_serviceInfo.ForeColor = Color.Black
        Me.tab_p5_syahukuInfo.ForeColor = Color.Black
        Me.tab_p6_JusyochiInfo.ForeColor = Color.Black
        Me.tab_p7_futanInfo.ForeColor = Color.Black
        ' All add, move-down and delete buttons are hidden. The move-up buttons stay but switch to
        ' the reference-mode image.
        Me.btn_kakutei.Visible = False
        Me.btn_Down.Visible = False
        Me.btn_Down2.Visible = False
        Me.btn_Down3.Visible = False
        Me.btn_Down4.Visible = False
        Me.btn_Down5.Visible = False
        Me.btn_Down6.Visible = False
        Me.btn_Up.Image = My.Resources.btn_up_sansyo
        Me.btn_Up2.Image = My.Resources.btn_up_sansyo
        Me.btn_Up3.Image = My.Resources.btn_up_sansyo
        Me.btn_Up4.Image = My.Resources.btn_up_sansyo
        Me.btn_Up5.Image = My.Resources.btn_up_sansyo
        Me.btn_Up6.Image = My.Resources.btn_up_sansyo
        Me.btn_Delete.Visible = False
        Me.btn_Delete2.Visible = False
        Me.btn_Delete3.Visible = False
        Me.btn_Delete4.Visible = False
        Me.btn_Delete5.Visible = False
        Me.btn_Delete6.Visible = False

        '参照画面では、一覧のスクロールを許可する

        Me.grp_HokenInfo.Enabled = False
        Me.spr_HokenList.Enabled = True
        Me.grp_TourokuInfo.Enabled = False
        Me.spr_KaigoList.Enabled = True
        Me.grp_Youshiki.Enabled = False
        Me.grp_KyotakuService.Enabled = False
        Me.grp_Daihachi.Enabled = False

        Me.grp_Kohi.Enabled = False
        Me.spr_KouhiList.Enabled = True
        Me.grp_Futan.Enabled = False
        Me.spr_FutanList.Enabled = True
        Me.grp_JusyochiInfo.Enabled = False
        Me.spr_JusyochiList.Enabled = True
        Me.grp_Syahuku.Enabled = False
        Me.spr_SyahukuList.Enabled = True
        ' These labels and the Go/Back buttons stay enabled so the user can still move between
        ' detail tabs in read-only mode.
        Me.Label13.Enabled = True
        Me.Label62.Enabled = True
        Me.Label84.Enabled = True
        Me.Label129.Enabled = True
        Me.Label117.Enabled = True
        Me.Label110.Enabled = True
        Me.btn_GoKaigo.Enabled = True
        Me.btn_BackHoken.Enabled = True
        Me.btn_GoService.Enabled = True
        Me.btn_BackKaigo.Enabled = True
        Me.btn_GoKouhi.Enabled = True
        Me.btn_BackService.Enabled = True
        Me.btn_GoFutan.Enabled = True
        Me.btn_BackKouhi.Enabled = True
        Me.btn_GoJusyochi.Enabled = True
        Me.btn_BackFutan.Enabled = True
        Me.btn_GoSyahuku.Enabled = True
        Me.btn_BackJusyochi.Enabled = True

        ' Each Up button is enabled only if its list has rows: Up for the insurance list, Up2
        ' care, Up3 public expense, Up4 cost, Up5 welfare reduction and Up6 residence. Example: a
        ' user with two insurance rows and no cost rows gets Up enabled and Up4 disabled.
        If Me.icmb_Name.SelectedIndex < 0 Then
            Me.btn_Up.Enabled = False
            Me.btn_Up2.Enabled = False
            Me.btn_Up3.Enabled = False
            Me.btn_Up4.Enabled = False
            Me.btn_Up5.Enabled = False
            Me.btn_Up6.Enabled = False
            Me.btn_Cancel.Enabled = False

        Else
            If Me.spr_HokenList.RowCount > 0 Then
                Me.btn_Up.Enabled = True
            Else
                Me.btn_Up.Enabled = False
            End If
            If Me.spr_KaigoList.RowCount > 0 Then
                Me.btn_Up2.Enabled = True
            Else
                Me.btn_Up2.Enabled = False
            End If
            If Me.spr_KouhiList.RowCount > 0 Then
                Me.btn_Up3.Enabled = True
            Else
                Me.btn_Up3.Enabled = False
            End If
            If Me.spr_FutanList.RowCount > 0 Then
                Me.btn_Up4.Enabled = True
            Else
                Me.btn_Up4.Enabled = False
            End If
            If Me.spr_SyahukuList.RowCount > 0 Then
                Me.btn_Up5.Enabled = True
            Else
                Me.btn_Up5.Enabled = False
            End If
            If Me.spr_JusyochiList.RowCount > 0 Then
                Me.btn_Up6.Enabled = True
            Else
                Me.btn_Up6.Enabled = False
            End If

            Me.btn_Cancel.Enabled = True
        End If

        Call SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo)
        Call SetComboBoxBackColor(Color.White, Me.icmb_KaigoCondition)
        Call SetComboBoxBackColor(Color.White, Me.icmb_KubunNo)
        Call SetComboBoxBackColor(Color.White, Me.icmb_Jigyosyo)
        Call SetComboBoxBackColor(Color.White, Me.icmb_Select)
        Call SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo_Touroku)
        Call SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo_Syahuku)
    End Sub

    ''' <summary>
    ''' Locks the two number inputs, unlocks every detail tab and reloads all of currentUser's
    ''' detail lists. currentUser must be set before this is called.
    ''' </summary>
    Private Sub SetKakuteiMode()
        Me.tlb_btn_Delete.Enabled = False
        Me.tlb_btn_Print.Enabled = False
        Me.ied_HihokensyaNo.Enabled = False
        Me.icmb_HokensyaNo.Enabled = False
        Call SetAllControlBackColor(Color.White)
        Call SetUserInsuranceAllControlBackColor(Color.White)
        Call SetUserCareStateAllControlBackColor(Color.White)
        Call SetUserPublicExpenseAllControlBackColor(Color.White)
        Call SetUserCostAllControlBackColor(Color.White)
        Call SetUserJusyochiAllControlBackColor(Color.White)
        Call SetUserSyahukuAllControlBackColor(Color.White)

        Me.tab_Main.Enabled = True
        Me.tab_Main.SelectedIndex = 0

        Me.tab_p1_kihonInfo.ForeColor = Color.Black
        Me.tab_p2_kouhiInfo.ForeColor = Color.Black
        Me.tab_p3_kaigoInfo.ForeColor = Color.Black
        Me.tab_p4_serviceInfo.ForeColor = Color.Black
        Me.tab_p5_syahukuInfo.ForeColor = Color.Black
        Me.tab_p6_JusyochiInfo.ForeColor = Color.Black
        Me.tab_p7_futanInfo.ForeColor = Color.Black
        '担当していないレコードへの更新を禁止
        If currentUser.IsLifeInsurance() Then
            '担当外レコードへのアクセス禁止
            '介護保険登録情報（介護条件）ﾀﾌﾞへ移す　ボタン以外のコントロールをdisableにする
            For Each control1 As Control In Me.tab_p1_kihonInfo.Controls
                If Not control1.Name = btn_GoKaigo.Name Then control1.Enabled = False
            Next
            Me.btn_Up4.Enabled = False
            Me.btn_Down4.Enabled = False
            Me.btn_Delete4.Enabled = False

            Me.grp_Futan.Enabled = False
            Me.spr_FutanList.Enabled = False

        Else
            '担当者の場合
            For Each control2 As Control In Me.tab_p1_kihonInfo.Controls
                control2.Enabled = True
            Next
            Me.btn_Up4.Enabled = True
            Me.btn_Down4.Enabled = True
            Me.btn_Delete4.Enabled = True

            Me.grp_Futan.Enabled = True
            Me.spr_FutanList.Enabled = True
            Call SetUserInsurances(currentUser)
            Call SetUserFoodResidenceCost(currentUser)

        End If

        ' The remaining per-user lists are filled on both paths, followed by the choice data for
        ' the combos, and finally each section's default display mode.
        Call SetUserPublicExpense(currentUser)

        Call SetUserCareState(currentUser)

        Call SetUserService(currentUser)
        Call SetUserSocialWelfareReduction(currentUser)
        Call SetUserJusyochiInfo(currentUser)

        Call SetKyufuritsu()
        Call SetCareStateData()
        Call SetPublicExpenseData()
        Call SetClaimInsuranceData()
        Call SetHokensyaNoData()
        Call SetCreationTypeData()

        Call SetSupportOfficeData()

        Call SetUserInsuranceDefaultMode() '「被保険者情報」リストの選択時の表示モードを制御する 
        Call SetUserCareStateDefaultMode() '「介護登録情報（介護条件）」リストの選択時の表示モードを制御する 
        Call SetUserPublicExpenseDefaultMode()
        Call SetUserServiceDefaultMode()
        Call SetSyahukuDefaultMode()
        Call SetUserJusyochiDefaultMode()
        Call SetUserCostDefaultMode()

        ' Only the insurer combo is repainted here; the other combos keep their current colours.
        Call SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo)
    End Sub

End Class
End Namespace
